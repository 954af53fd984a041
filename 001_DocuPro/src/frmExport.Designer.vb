<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radSelected = New System.Windows.Forms.RadioButton()
        Me.radDates = New System.Windows.Forms.RadioButton()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.txtEnd = New System.Windows.Forms.TextBox()
        Me.txtFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.chkData = New System.Windows.Forms.CheckBox()
        Me.chkImages = New System.Windows.Forms.CheckBox()
        Me.chkParties = New System.Windows.Forms.CheckBox()
        Me.chkLegals = New System.Windows.Forms.CheckBox()
        Me.chkRelated = New System.Windows.Forms.CheckBox()
        Me.chkExtended = New System.Windows.Forms.CheckBox()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.prgExport = New System.Windows.Forms.ProgressBar()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.radSelected.Text = "The documents found"
        Me.radSelected.Location = New System.Drawing.Point(12, 12)
        Me.radSelected.AutoSize = True
        Me.radDates.Text = "Documents recorded from"
        Me.radDates.Location = New System.Drawing.Point(12, 38)
        Me.radDates.AutoSize = True
        Me.txtStart.Location = New System.Drawing.Point(180, 36)
        Me.txtStart.Size = New System.Drawing.Size(90, 20)
        Dim lblTo As New Label With {.Text = "to", .Location = New System.Drawing.Point(278, 39), .AutoSize = True}
        Me.txtEnd.Location = New System.Drawing.Point(298, 36)
        Me.txtEnd.Size = New System.Drawing.Size(90, 20)
        Dim lblFolder As New Label With {.Text = "Export to folder:", .Location = New System.Drawing.Point(12, 72), .AutoSize = True}
        Me.txtFolder.Location = New System.Drawing.Point(12, 90)
        Me.txtFolder.Size = New System.Drawing.Size(340, 20)
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.Location = New System.Drawing.Point(358, 89)
        Me.btnBrowse.Size = New System.Drawing.Size(30, 22)
        Dim y As Integer = 122
        For Each pair In {Tuple.Create(Me.chkData, "Index data (XML)"), Tuple.Create(Me.chkImages, "Page images"), Tuple.Create(Me.chkParties, "Parties"),
                          Tuple.Create(Me.chkLegals, "Legal descriptions"), Tuple.Create(Me.chkRelated, "Related documents"), Tuple.Create(Me.chkExtended, "Extended fields"),
                          Tuple.Create(Me.chkOverwrite, "Replace files already in the folder")}
            pair.Item1.Text = pair.Item2
            pair.Item1.Location = New System.Drawing.Point(12, y)
            pair.Item1.AutoSize = True
            pair.Item1.Checked = pair.Item1 IsNot Me.chkExtended
            Me.Controls.Add(pair.Item1)
            y += 22
        Next
        Me.prgExport.Location = New System.Drawing.Point(12, y + 6)
        Me.prgExport.Size = New System.Drawing.Size(376, 16)
        Me.btnExport.Text = "&Export"
        Me.btnExport.Location = New System.Drawing.Point(222, y + 32)
        Me.btnExport.Size = New System.Drawing.Size(80, 26)
        Me.btnClose.Text = "Close"
        Me.btnClose.DialogResult = DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(308, y + 32)
        Me.btnClose.Size = New System.Drawing.Size(80, 26)
        Me.Controls.AddRange(New Control() {Me.radSelected, Me.radDates, Me.txtStart, lblTo, Me.txtEnd, lblFolder, Me.txtFolder, Me.btnBrowse, Me.prgExport, Me.btnExport, Me.btnClose})
        Me.AcceptButton = Me.btnExport
        Me.CancelButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, y + 70)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Name = "frmExport"
        Me.Text = "Export Documents"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents radSelected As System.Windows.Forms.RadioButton
    Friend WithEvents radDates As System.Windows.Forms.RadioButton
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents txtEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents chkData As System.Windows.Forms.CheckBox
    Friend WithEvents chkImages As System.Windows.Forms.CheckBox
    Friend WithEvents chkParties As System.Windows.Forms.CheckBox
    Friend WithEvents chkLegals As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelated As System.Windows.Forms.CheckBox
    Friend WithEvents chkExtended As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents prgExport As System.Windows.Forms.ProgressBar
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
