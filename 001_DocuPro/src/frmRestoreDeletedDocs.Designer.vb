<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestoreDeletedDocs
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstDeleted = New System.Windows.Forms.ListBox()
        Me.btnRestore = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim lbl As New Label With {.Text = "Deleted documents (deleted on, by, document ID):", .Location = New System.Drawing.Point(12, 10), .AutoSize = True}
        Me.lstDeleted.Location = New System.Drawing.Point(12, 28)
        Me.lstDeleted.Size = New System.Drawing.Size(456, 300)
        Me.lstDeleted.IntegralHeight = False
        Me.lstDeleted.SelectionMode = SelectionMode.MultiExtended
        Me.lstDeleted.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.btnRestore.Text = "&Restore"
        Me.btnRestore.Location = New System.Drawing.Point(302, 338)
        Me.btnRestore.Size = New System.Drawing.Size(80, 26)
        Me.btnRestore.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(388, 338)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lbl, Me.lstDeleted, Me.btnRestore, Me.btnClose})
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 374)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmRestoreDeletedDocs"
        Me.Text = "Restore Deleted Documents"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstDeleted As System.Windows.Forms.ListBox
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
