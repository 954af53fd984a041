<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseInfo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.grdConnections = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.grdConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblCurrent.Location = New System.Drawing.Point(12, 10)
        Me.lblCurrent.Size = New System.Drawing.Size(476, 48)
        Dim lbl As New Label With {.Text = "Saved connections (the default one is used at the next start):", .Location = New System.Drawing.Point(12, 62), .AutoSize = True}
        Me.grdConnections.Location = New System.Drawing.Point(12, 80)
        Me.grdConnections.Size = New System.Drawing.Size(476, 180)
        Me.grdConnections.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.grdConnections.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(322, 270)
        Me.btnOK.Size = New System.Drawing.Size(80, 26)
        Me.btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.DialogResult = DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(408, 270)
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {Me.lblCurrent, lbl, Me.grdConnections, Me.btnOK, Me.btnCancel})
        Me.CancelButton = Me.btnCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 306)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmDatabaseInfo"
        Me.Text = "Database Server"
        CType(Me.grdConnections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents grdConnections As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
