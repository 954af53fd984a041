<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblFound = New System.Windows.Forms.Label()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.prgImport = New System.Windows.Forms.ProgressBar()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim lblFolder As New Label With {.Text = "Import the documents exported to folder:", .Location = New System.Drawing.Point(12, 12), .AutoSize = True}
        Me.txtFolder.Location = New System.Drawing.Point(12, 30)
        Me.txtFolder.Size = New System.Drawing.Size(340, 20)
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.Location = New System.Drawing.Point(358, 29)
        Me.btnBrowse.Size = New System.Drawing.Size(30, 22)
        Me.lblFound.Location = New System.Drawing.Point(12, 56)
        Me.lblFound.Size = New System.Drawing.Size(376, 18)
        Me.chkOverwrite.Text = "Replace documents already in the database"
        Me.chkOverwrite.Location = New System.Drawing.Point(12, 78)
        Me.chkOverwrite.AutoSize = True
        Me.prgImport.Location = New System.Drawing.Point(12, 106)
        Me.prgImport.Size = New System.Drawing.Size(376, 16)
        Me.btnImport.Text = "&Import"
        Me.btnImport.Location = New System.Drawing.Point(222, 132)
        Me.btnImport.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(308, 132)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.Controls.AddRange(New Control() {lblFolder, Me.txtFolder, Me.btnBrowse, Me.lblFound, Me.chkOverwrite, Me.prgImport, Me.btnImport, Me.btnClose})
        Me.AcceptButton = Me.btnImport
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 170)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmImport"
        Me.Text = "Import Documents"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblFound As System.Windows.Forms.Label
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents prgImport As System.Windows.Forms.ProgressBar
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
