<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelContracts
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdContracts = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.grdContracts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Dim lbl As New Label With {.Text = "Each row prints a label for documents of an instrument and department (empty: any) when its condition holds (empty: always), e.g. [pages] > 3.",
                                   .Location = New System.Drawing.Point(12, 8), .Size = New System.Drawing.Size(736, 30)}
        Me.grdContracts.Location = New System.Drawing.Point(12, 40)
        Me.grdContracts.Size = New System.Drawing.Size(736, 330)
        Me.grdContracts.AutoGenerateColumns = False
        Me.grdContracts.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.grdContracts.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(582, 380)
        Me.btnOK.Size = New System.Drawing.Size(80, 26)
        Me.btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(668, 380)
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lbl, Me.grdContracts, Me.btnOK, Me.btnCancel})
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 416)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmLabelContracts"
        Me.Text = "Label Settings"
        CType(Me.grdContracts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents grdContracts As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
