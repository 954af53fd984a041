Namespace NDRIN

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Exporter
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
            Me.txtSince = New System.Windows.Forms.TextBox()
            Me.lblFound = New System.Windows.Forms.Label()
            Me.prgExport = New System.Windows.Forms.ProgressBar()
            Me.btnExport = New System.Windows.Forms.Button()
            Me.btnClose = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            Dim lblFolder As New Label With {.Text = "NDRIN export folder:", .Location = New System.Drawing.Point(12, 12), .AutoSize = True}
            Me.txtFolder.Location = New System.Drawing.Point(12, 30)
            Me.txtFolder.Size = New System.Drawing.Size(340, 20)
            Me.btnBrowse.Text = "..."
            Me.btnBrowse.Location = New System.Drawing.Point(358, 29)
            Me.btnBrowse.Size = New System.Drawing.Size(30, 22)
            Dim lblSince As New Label With {.Text = "Documents created or changed since:", .Location = New System.Drawing.Point(12, 62), .AutoSize = True}
            Me.txtSince.Location = New System.Drawing.Point(228, 59)
            Me.txtSince.Size = New System.Drawing.Size(160, 20)
            Me.lblFound.Location = New System.Drawing.Point(12, 88)
            Me.lblFound.Size = New System.Drawing.Size(376, 18)
            Me.prgExport.Location = New System.Drawing.Point(12, 110)
            Me.prgExport.Size = New System.Drawing.Size(376, 16)
            Me.btnExport.Text = "&Export"
            Me.btnExport.Location = New System.Drawing.Point(222, 136)
            Me.btnExport.Size = New System.Drawing.Size(80, 26)
            Me.btnClose.Text = "Close"
            Me.btnClose.DialogResult = DialogResult.Cancel
            Me.btnClose.Location = New System.Drawing.Point(308, 136)
            Me.btnClose.Size = New System.Drawing.Size(80, 26)
            Me.Controls.AddRange(New Control() {lblFolder, Me.txtFolder, Me.btnBrowse, lblSince, Me.txtSince, Me.lblFound, Me.prgExport, Me.btnExport, Me.btnClose})
            Me.CancelButton = Me.btnClose
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(400, 174)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.StartPosition = FormStartPosition.CenterParent
            Me.Name = "Exporter"
            Me.Text = "Export to NDRIN"
            Me.ResumeLayout(False)
        End Sub

        Friend WithEvents txtFolder As System.Windows.Forms.TextBox
        Friend WithEvents btnBrowse As System.Windows.Forms.Button
        Friend WithEvents txtSince As System.Windows.Forms.TextBox
        Friend WithEvents lblFound As System.Windows.Forms.Label
        Friend WithEvents prgExport As System.Windows.Forms.ProgressBar
        Friend WithEvents btnExport As System.Windows.Forms.Button
        Friend WithEvents btnClose As System.Windows.Forms.Button
    End Class

End Namespace
