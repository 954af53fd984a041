<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchScan
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.tvPages = New Atalasoft.Imaging.WinControls.ThumbnailView()
        Me.cboDept = New System.Windows.Forms.ComboBox()
        Me.cboInstrument = New System.Windows.Forms.ComboBox()
        Me.nudPagesPerDoc = New System.Windows.Forms.NumericUpDown()
        Me.btnScan = New System.Windows.Forms.Button()
        Me.btnSource = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.lstCreated = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        Dim right As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Right
        Me.lblSource.Location = New System.Drawing.Point(12, 10)
        Me.lblSource.Size = New System.Drawing.Size(500, 18)
        Me.lblSource.AutoEllipsis = True
        Me.lblSource.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.tvPages.Location = New System.Drawing.Point(12, 34)
        Me.tvPages.Size = New System.Drawing.Size(500, 420)
        Me.tvPages.ThumbnailSize = New System.Drawing.Size(120, 120)
        Me.tvPages.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.btnScan.Text = "&Scan"
        Me.btnScan.Location = New System.Drawing.Point(524, 34)
        Me.btnScan.Size = New System.Drawing.Size(96, 26)
        Me.btnScan.Anchor = right
        Me.btnSource.Text = "S&ource..."
        Me.btnSource.Location = New System.Drawing.Point(626, 34)
        Me.btnSource.Size = New System.Drawing.Size(96, 26)
        Me.btnSource.Anchor = right
        Me.btnRemove.Text = "&Remove Page"
        Me.btnRemove.Location = New System.Drawing.Point(524, 66)
        Me.btnRemove.Size = New System.Drawing.Size(96, 26)
        Me.btnRemove.Anchor = right
        Dim lblDept As New Label With {.Text = "Department:", .Location = New System.Drawing.Point(524, 106), .AutoSize = True, .Anchor = right}
        Me.cboDept.Location = New System.Drawing.Point(524, 122)
        Me.cboDept.Size = New System.Drawing.Size(198, 21)
        Me.cboDept.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboDept.Anchor = right
        Dim lblInst As New Label With {.Text = "Instrument (optional):", .Location = New System.Drawing.Point(524, 150), .AutoSize = True, .Anchor = right}
        Me.cboInstrument.Location = New System.Drawing.Point(524, 166)
        Me.cboInstrument.Size = New System.Drawing.Size(198, 21)
        Me.cboInstrument.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cboInstrument.Anchor = right
        Dim lblPages As New Label With {.Text = "Pages per document:", .Location = New System.Drawing.Point(524, 198), .AutoSize = True, .Anchor = right}
        Me.nudPagesPerDoc.Location = New System.Drawing.Point(650, 196)
        Me.nudPagesPerDoc.Size = New System.Drawing.Size(72, 20)
        Me.nudPagesPerDoc.Minimum = 1
        Me.nudPagesPerDoc.Maximum = 999
        Me.nudPagesPerDoc.Value = 1
        Me.nudPagesPerDoc.Anchor = right
        Me.btnCreate.Text = "&Create Documents"
        Me.btnCreate.Location = New System.Drawing.Point(524, 228)
        Me.btnCreate.Size = New System.Drawing.Size(198, 28)
        Me.btnCreate.Anchor = right
        Dim lblCreated As New Label With {.Text = "Documents created (double-click to open):", .Location = New System.Drawing.Point(524, 268), .AutoSize = True, .Anchor = right}
        Me.lstCreated.Location = New System.Drawing.Point(524, 286)
        Me.lstCreated.Size = New System.Drawing.Size(198, 168)
        Me.lstCreated.IntegralHeight = False
        Me.lstCreated.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {Me.lblSource, Me.tvPages, Me.btnScan, Me.btnSource, Me.btnRemove, lblDept, Me.cboDept, lblInst, Me.cboInstrument,
                                            lblPages, Me.nudPagesPerDoc, Me.btnCreate, lblCreated, Me.lstCreated})
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 466)
        Me.Name = "frmBatchScan"
        Me.Text = "Batch Scan"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents tvPages As Atalasoft.Imaging.WinControls.ThumbnailView
    Friend WithEvents cboDept As System.Windows.Forms.ComboBox
    Friend WithEvents cboInstrument As System.Windows.Forms.ComboBox
    Friend WithEvents nudPagesPerDoc As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents btnSource As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents lstCreated As System.Windows.Forms.ListBox
End Class
