<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotificationLog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblStatus.Location = New System.Drawing.Point(12, 10)
        Me.lblStatus.Size = New System.Drawing.Size(536, 32)
        Me.lblStatus.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.lstLog.Location = New System.Drawing.Point(12, 46)
        Me.lstLog.Size = New System.Drawing.Size(536, 280)
        Me.lstLog.IntegralHeight = False
        Me.lstLog.HorizontalScrollbar = True
        Me.lstLog.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.btnClear.Text = "C&lear"
        Me.btnClear.Location = New System.Drawing.Point(382, 334)
        Me.btnClear.Size = New System.Drawing.Size(80, 26)
        Me.btnClear.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(468, 334)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {Me.lblStatus, Me.lstLog, Me.btnClear, Me.btnClose})
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 370)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmNotificationLog"
        Me.Text = "Notification Log"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
