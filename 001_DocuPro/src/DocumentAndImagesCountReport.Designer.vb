<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentAndImagesCountReport
    Inherits DataDynamics.ActiveReports.ActiveReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.

#Region "ActiveReports Designer generated code"
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents ReportDetail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentAndImagesCountReport))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.CountyLabel = New DataDynamics.ActiveReports.Label
        Me.CurrentDateLabel = New DataDynamics.ActiveReports.Label
        Me.TitileDividerLine = New DataDynamics.ActiveReports.Line
        Me.GroupFieldHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.TitleLabel = New DataDynamics.ActiveReports.Label
        Me.DocumentsCountHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.PrivateImagesCountHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.PublicImagesCountHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.ImagesCountHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.CriteriaTextBox = New DataDynamics.ActiveReports.TextBox
        Me.YearHeaderLabel = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.ReportDetail = New DataDynamics.ActiveReports.Detail
        Me.DeptNameLabel = New DataDynamics.ActiveReports.Label
        Me.DocumentsCountLabel = New DataDynamics.ActiveReports.Label
        Me.PrivateImagesCountLabel = New DataDynamics.ActiveReports.Label
        Me.PublicImagesCountLabel = New DataDynamics.ActiveReports.Label
        Me.ImagesCountLabel = New DataDynamics.ActiveReports.Label
        Me.YearLabel = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.DepartmentGroupHeader = New DataDynamics.ActiveReports.GroupHeader
        Me.DepartmentGroupFooter = New DataDynamics.ActiveReports.GroupFooter
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox10 = New DataDynamics.ActiveReports.TextBox
        Me.ReportHeader1 = New DataDynamics.ActiveReports.ReportHeader
        Me.ReportFooter1 = New DataDynamics.ActiveReports.ReportFooter
        Me.Line4 = New DataDynamics.ActiveReports.Line
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
        Me.Line5 = New DataDynamics.ActiveReports.Line
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox12 = New DataDynamics.ActiveReports.TextBox
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupFieldHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentsCountHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrivateImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PublicImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YearHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeptNameLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentsCountLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrivateImagesCountLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PublicImagesCountLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImagesCountLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.YearLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.CountyLabel, Me.CurrentDateLabel, Me.TitileDividerLine, Me.GroupFieldHeaderLabel, Me.TitleLabel, Me.DocumentsCountHeaderLabel, Me.PrivateImagesCountHeaderLabel, Me.PublicImagesCountHeaderLabel, Me.Line1, Me.ImagesCountHeaderLabel, Me.CriteriaTextBox, Me.YearHeaderLabel, Me.Label1})
        Me.PageHeader1.Height = 0.937639!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'CountyLabel
        '
        Me.CountyLabel.Height = 0.1875!
        Me.CountyLabel.HyperLink = Nothing
        Me.CountyLabel.Left = 4.853!
        Me.CountyLabel.Name = "CountyLabel"
        Me.CountyLabel.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.CountyLabel.Text = "County"
        Me.CountyLabel.Top = 0.147!
        Me.CountyLabel.Width = 2.5625!
        '
        'CurrentDateLabel
        '
        Me.CurrentDateLabel.Height = 0.1875!
        Me.CurrentDateLabel.HyperLink = Nothing
        Me.CurrentDateLabel.Left = 4.853499!
        Me.CurrentDateLabel.Name = "CurrentDateLabel"
        Me.CurrentDateLabel.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.CurrentDateLabel.Text = "Current Date"
        Me.CurrentDateLabel.Top = 0.3345!
        Me.CurrentDateLabel.Width = 2.5625!
        '
        'TitileDividerLine
        '
        Me.TitileDividerLine.Height = 0.0!
        Me.TitileDividerLine.Left = 0.0!
        Me.TitileDividerLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TitileDividerLine.LineWeight = 4.0!
        Me.TitileDividerLine.Name = "TitileDividerLine"
        Me.TitileDividerLine.Top = 0.584!
        Me.TitileDividerLine.Width = 7.5!
        Me.TitileDividerLine.X1 = 0.0!
        Me.TitileDividerLine.X2 = 7.5!
        Me.TitileDividerLine.Y1 = 0.584!
        Me.TitileDividerLine.Y2 = 0.584!
        '
        'GroupFieldHeaderLabel
        '
        Me.GroupFieldHeaderLabel.Height = 0.15625!
        Me.GroupFieldHeaderLabel.HyperLink = Nothing
        Me.GroupFieldHeaderLabel.Left = 0.04!
        Me.GroupFieldHeaderLabel.Name = "GroupFieldHeaderLabel"
        Me.GroupFieldHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.GroupFieldHeaderLabel.Text = "Department"
        Me.GroupFieldHeaderLabel.Top = 0.7490001!
        Me.GroupFieldHeaderLabel.Width = 1.76!
        '
        'TitleLabel
        '
        Me.TitleLabel.Height = 0.25!
        Me.TitleLabel.HyperLink = Nothing
        Me.TitleLabel.Left = 0.04!
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.TitleLabel.Text = "Document and Image Counts Report"
        Me.TitleLabel.Top = 0.08450001!
        Me.TitleLabel.Width = 4.3125!
        '
        'DocumentsCountHeaderLabel
        '
        Me.DocumentsCountHeaderLabel.Height = 0.15625!
        Me.DocumentsCountHeaderLabel.HyperLink = Nothing
        Me.DocumentsCountHeaderLabel.Left = 2.445!
        Me.DocumentsCountHeaderLabel.Name = "DocumentsCountHeaderLabel"
        Me.DocumentsCountHeaderLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.DocumentsCountHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.DocumentsCountHeaderLabel.Text = "Documents"
        Me.DocumentsCountHeaderLabel.Top = 0.7490001!
        Me.DocumentsCountHeaderLabel.Width = 0.75!
        '
        'PrivateImagesCountHeaderLabel
        '
        Me.PrivateImagesCountHeaderLabel.Height = 0.29!
        Me.PrivateImagesCountHeaderLabel.HyperLink = Nothing
        Me.PrivateImagesCountHeaderLabel.Left = 3.392!
        Me.PrivateImagesCountHeaderLabel.Name = "PrivateImagesCountHeaderLabel"
        Me.PrivateImagesCountHeaderLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.PrivateImagesCountHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
            "rtical-align: top; ddo-char-set: 0"
        Me.PrivateImagesCountHeaderLabel.Text = "Private Images"
        Me.PrivateImagesCountHeaderLabel.Top = 0.614!
        Me.PrivateImagesCountHeaderLabel.Width = 0.813!
        '
        'PublicImagesCountHeaderLabel
        '
        Me.PublicImagesCountHeaderLabel.Height = 0.29!
        Me.PublicImagesCountHeaderLabel.HyperLink = Nothing
        Me.PublicImagesCountHeaderLabel.Left = 4.412!
        Me.PublicImagesCountHeaderLabel.Name = "PublicImagesCountHeaderLabel"
        Me.PublicImagesCountHeaderLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.PublicImagesCountHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.PublicImagesCountHeaderLabel.Text = "Public Images"
        Me.PublicImagesCountHeaderLabel.Top = 0.623!
        Me.PublicImagesCountHeaderLabel.Width = 0.813!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.913!
        Me.Line1.Width = 7.5!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.5!
        Me.Line1.Y1 = 0.913!
        Me.Line1.Y2 = 0.913!
        '
        'ImagesCountHeaderLabel
        '
        Me.ImagesCountHeaderLabel.Height = 0.29!
        Me.ImagesCountHeaderLabel.HyperLink = Nothing
        Me.ImagesCountHeaderLabel.Left = 6.553!
        Me.ImagesCountHeaderLabel.Name = "ImagesCountHeaderLabel"
        Me.ImagesCountHeaderLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.ImagesCountHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.ImagesCountHeaderLabel.Text = "Total Images"
        Me.ImagesCountHeaderLabel.Top = 0.614!
        Me.ImagesCountHeaderLabel.Width = 0.813!
        '
        'CriteriaTextBox
        '
        Me.CriteriaTextBox.Height = 0.2!
        Me.CriteriaTextBox.Left = 0.04!
        Me.CriteriaTextBox.Name = "CriteriaTextBox"
        Me.CriteriaTextBox.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"
        Me.CriteriaTextBox.Text = "Criteria"
        Me.CriteriaTextBox.Top = 0.334!
        Me.CriteriaTextBox.Width = 4.541999!
        '
        'YearHeaderLabel
        '
        Me.YearHeaderLabel.Height = 0.15625!
        Me.YearHeaderLabel.HyperLink = Nothing
        Me.YearHeaderLabel.Left = 1.865!
        Me.YearHeaderLabel.Name = "YearHeaderLabel"
        Me.YearHeaderLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.YearHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.YearHeaderLabel.Text = "Year"
        Me.YearHeaderLabel.Top = 0.748!
        Me.YearHeaderLabel.Width = 0.5209999!
        '
        'Label1
        '
        Me.Label1.Height = 0.29!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 5.449!
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.Label1.Text = "Extra Images"
        Me.Label1.Top = 0.614!
        Me.Label1.Width = 0.813!
        '
        'ReportDetail
        '
        Me.ReportDetail.ColumnSpacing = 0.0!
        Me.ReportDetail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.DeptNameLabel, Me.DocumentsCountLabel, Me.PrivateImagesCountLabel, Me.PublicImagesCountLabel, Me.ImagesCountLabel, Me.YearLabel, Me.Label2})
        Me.ReportDetail.Height = 0.22!
        Me.ReportDetail.Name = "ReportDetail"
        '
        'DeptNameLabel
        '
        Me.DeptNameLabel.DataField = "DeptName"
        Me.DeptNameLabel.Height = 0.15625!
        Me.DeptNameLabel.HyperLink = Nothing
        Me.DeptNameLabel.Left = 0.04!
        Me.DeptNameLabel.Name = "DeptNameLabel"
        Me.DeptNameLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.DeptNameLabel.Text = "DeptName"
        Me.DeptNameLabel.Top = 0.02!
        Me.DeptNameLabel.Width = 1.76!
        '
        'DocumentsCountLabel
        '
        Me.DocumentsCountLabel.DataField = "DocumentsCount"
        Me.DocumentsCountLabel.Height = 0.15625!
        Me.DocumentsCountLabel.HyperLink = Nothing
        Me.DocumentsCountLabel.Left = 2.445!
        Me.DocumentsCountLabel.Name = "DocumentsCountLabel"
        Me.DocumentsCountLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.DocumentsCountLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " & _
            "ddo-char-set: 0"
        Me.DocumentsCountLabel.Text = "DocumentsCount"
        Me.DocumentsCountLabel.Top = 0.02!
        Me.DocumentsCountLabel.Width = 0.75!
        '
        'PrivateImagesCountLabel
        '
        Me.PrivateImagesCountLabel.DataField = "PrivateImagesCount"
        Me.PrivateImagesCountLabel.Height = 0.156!
        Me.PrivateImagesCountLabel.HyperLink = Nothing
        Me.PrivateImagesCountLabel.Left = 3.225!
        Me.PrivateImagesCountLabel.Name = "PrivateImagesCountLabel"
        Me.PrivateImagesCountLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.PrivateImagesCountLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " & _
            "ddo-char-set: 0"
        Me.PrivateImagesCountLabel.Text = "PrivateImagesCount"
        Me.PrivateImagesCountLabel.Top = 0.02!
        Me.PrivateImagesCountLabel.Width = 0.98!
        '
        'PublicImagesCountLabel
        '
        Me.PublicImagesCountLabel.DataField = "PublicImagesCount"
        Me.PublicImagesCountLabel.Height = 0.156!
        Me.PublicImagesCountLabel.HyperLink = Nothing
        Me.PublicImagesCountLabel.Left = 4.245!
        Me.PublicImagesCountLabel.Name = "PublicImagesCountLabel"
        Me.PublicImagesCountLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.PublicImagesCountLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; " & _
            "ddo-char-set: 0"
        Me.PublicImagesCountLabel.Text = "PublicImagesCount"
        Me.PublicImagesCountLabel.Top = 0.02!
        Me.PublicImagesCountLabel.Width = 0.98!
        '
        'ImagesCountLabel
        '
        Me.ImagesCountLabel.DataField = "ImagesCount"
        Me.ImagesCountLabel.Height = 0.156!
        Me.ImagesCountLabel.HyperLink = Nothing
        Me.ImagesCountLabel.Left = 6.262!
        Me.ImagesCountLabel.Name = "ImagesCountLabel"
        Me.ImagesCountLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.ImagesCountLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; d" & _
            "do-char-set: 0"
        Me.ImagesCountLabel.Text = "ImagesCount"
        Me.ImagesCountLabel.Top = 0.02!
        Me.ImagesCountLabel.Width = 1.104!
        '
        'YearLabel
        '
        Me.YearLabel.DataField = "ImageYear"
        Me.YearLabel.Height = 0.15625!
        Me.YearLabel.HyperLink = Nothing
        Me.YearLabel.Left = 1.865!
        Me.YearLabel.Name = "YearLabel"
        Me.YearLabel.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.YearLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.YearLabel.Text = "Year"
        Me.YearLabel.Top = 0.02!
        Me.YearLabel.Width = 0.5209999!
        '
        'Label2
        '
        Me.Label2.DataField = "ExtraImagesCount"
        Me.Label2.Height = 0.156!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 5.265!
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; dd" & _
            "o-char-set: 0"
        Me.Label2.Text = "ExtraImagesCount"
        Me.Label2.Top = 0.02!
        Me.Label2.Width = 0.98!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter1.Height = 0.4375!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.HyperLink = Nothing
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.174!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPage.Text = "X:CurrentPage"
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.9160004!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 3.09!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = "Y:PageCount"
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.9160001!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.1875!
        Me.txtPageOf.Left = 5.0625!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = "Page X of Y"
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 2.375!
        '
        'DepartmentGroupHeader
        '
        Me.DepartmentGroupHeader.DataField = "DeptName"
        Me.DepartmentGroupHeader.Height = 0.05066659!
        Me.DepartmentGroupHeader.Name = "DepartmentGroupHeader"
        Me.DepartmentGroupHeader.Visible = False
        '
        'DepartmentGroupFooter
        '
        Me.DepartmentGroupFooter.BackColor = System.Drawing.Color.Gainsboro
        Me.DepartmentGroupFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line2, Me.Line3, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox9, Me.TextBox10})
        Me.DepartmentGroupFooter.Height = 0.258!
        Me.DepartmentGroupFooter.Name = "DepartmentGroupFooter"
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 2.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.25!
        Me.Line2.Width = 7.5!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.5!
        Me.Line2.Y1 = 0.25!
        Me.Line2.Y2 = 0.25!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0!
        Me.Line3.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line3.LineWeight = 2.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.0!
        Me.Line3.Width = 7.5!
        Me.Line3.X1 = 0.0!
        Me.Line3.X2 = 7.5!
        Me.Line3.Y1 = 0.0!
        Me.Line3.Y2 = 0.0!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "PrivateImagesCount"
        Me.TextBox1.Height = 0.156!
        Me.TextBox1.Left = 3.225!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox1.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox1.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox1.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox1.Text = "PrivateImagesCount"
        Me.TextBox1.Top = 0.04!
        Me.TextBox1.Width = 0.9800003!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "PublicImagesCount"
        Me.TextBox2.Height = 0.156!
        Me.TextBox2.Left = 4.245!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox2.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox2.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox2.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox2.Text = "PublicImagesCount"
        Me.TextBox2.Top = 0.04!
        Me.TextBox2.Width = 0.98!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "ExtraImagesCount"
        Me.TextBox3.Height = 0.156!
        Me.TextBox3.Left = 5.265!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox3.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox3.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox3.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox3.Text = "ExtraImagesCount"
        Me.TextBox3.Top = 0.04!
        Me.TextBox3.Width = 0.973!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "=DeptName + "" Totals:"""
        Me.TextBox4.Height = 0.156!
        Me.TextBox4.Left = 0.03999996!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Padding = New DataDynamics.ActiveReports.PaddingEx(10, 0, 0, 0)
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox4.Text = "=DeptName & "" Totals:"""
        Me.TextBox4.Top = 0.04!
        Me.TextBox4.Width = 2.27!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "DocumentsCount"
        Me.TextBox9.Height = 0.156!
        Me.TextBox9.Left = 2.386!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox9.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox9.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox9.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox9.Text = "DocumentsCount"
        Me.TextBox9.Top = 0.04!
        Me.TextBox9.Width = 0.809!
        '
        'TextBox10
        '
        Me.TextBox10.DataField = "ImagesCount"
        Me.TextBox10.Height = 0.156!
        Me.TextBox10.Left = 6.262!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox10.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox10.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox10.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox10.Text = "ImagesCount"
        Me.TextBox10.Top = 0.04!
        Me.TextBox10.Width = 1.104!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Height = 0.25!
        Me.ReportHeader1.Name = "ReportHeader1"
        Me.ReportHeader1.Visible = False
        '
        'ReportFooter1
        '
        Me.ReportFooter1.BackColor = System.Drawing.Color.Silver
        Me.ReportFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.Line5, Me.TextBox11, Me.TextBox12})
        Me.ReportFooter1.Height = 0.257!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0!
        Me.Line4.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line4.LineWeight = 2.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.25!
        Me.Line4.Width = 7.5!
        Me.Line4.X1 = 0.0!
        Me.Line4.X2 = 7.5!
        Me.Line4.Y1 = 0.25!
        Me.Line4.Y2 = 0.25!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "ExtraImagesCount"
        Me.TextBox5.Height = 0.156!
        Me.TextBox5.Left = 5.265!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox5.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox5.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TextBox5.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.TextBox5.Text = "ExtraImagesCount"
        Me.TextBox5.Top = 0.04!
        Me.TextBox5.Width = 0.973!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "PublicImagesCount"
        Me.TextBox6.Height = 0.156!
        Me.TextBox6.Left = 4.245!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox6.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox6.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TextBox6.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.TextBox6.Text = "PublicImagesCount"
        Me.TextBox6.Top = 0.04!
        Me.TextBox6.Width = 0.98!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "PrivateImagesCount"
        Me.TextBox7.Height = 0.156!
        Me.TextBox7.Left = 3.225!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox7.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox7.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TextBox7.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.TextBox7.Text = "PrivateImagesCount"
        Me.TextBox7.Top = 0.04!
        Me.TextBox7.Width = 0.9800003!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "=""Totals:"""
        Me.TextBox8.Height = 0.156!
        Me.TextBox8.Left = 0.04!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Padding = New DataDynamics.ActiveReports.PaddingEx(10, 0, 0, 0)
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox8.Text = "="" Totals:"""
        Me.TextBox8.Top = 0.04!
        Me.TextBox8.Width = 2.27!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 0.0!
        Me.Line5.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line5.LineWeight = 2.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.0!
        Me.Line5.Width = 7.5!
        Me.Line5.X1 = 0.0!
        Me.Line5.X2 = 7.5!
        Me.Line5.Y1 = 0.0!
        Me.Line5.Y2 = 0.0!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "DocumentsCount"
        Me.TextBox11.Height = 0.156!
        Me.TextBox11.Left = 2.386!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox11.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox11.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TextBox11.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.TextBox11.Text = "DocumentsCount"
        Me.TextBox11.Top = 0.04!
        Me.TextBox11.Width = 0.809!
        '
        'TextBox12
        '
        Me.TextBox12.DataField = "ImagesCount"
        Me.TextBox12.Height = 0.156!
        Me.TextBox12.Left = 6.262!
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Padding = New DataDynamics.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 1"
        Me.TextBox12.SummaryGroup = "DepartmentGroupHeader"
        Me.TextBox12.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TextBox12.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal
        Me.TextBox12.Text = "ImagesCount"
        Me.TextBox12.Top = 0.04!
        Me.TextBox12.Width = 1.104!
        '
        'DocumentAndImagesCountReport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.DepartmentGroupHeader)
        Me.Sections.Add(Me.ReportDetail)
        Me.Sections.Add(Me.DepartmentGroupFooter)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.ShowParameterUI = False
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupFieldHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentsCountHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrivateImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PublicImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagesCountHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YearHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeptNameLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentsCountLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrivateImagesCountLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PublicImagesCountLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImagesCountLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.YearLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents CountyLabel As DataDynamics.ActiveReports.Label
    Private WithEvents CurrentDateLabel As DataDynamics.ActiveReports.Label
    Private WithEvents TitleLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents TitileDividerLine As DataDynamics.ActiveReports.Line
    Private WithEvents GroupFieldHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents DocumentsCountHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents PrivateImagesCountHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents PublicImagesCountHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents ImagesCountHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents DeptNameLabel As DataDynamics.ActiveReports.Label
    Private WithEvents DocumentsCountLabel As DataDynamics.ActiveReports.Label
    Private WithEvents PrivateImagesCountLabel As DataDynamics.ActiveReports.Label
    Private WithEvents PublicImagesCountLabel As DataDynamics.ActiveReports.Label
    Private WithEvents ImagesCountLabel As DataDynamics.ActiveReports.Label
    Private WithEvents CriteriaTextBox As DataDynamics.ActiveReports.TextBox
    Private WithEvents DepartmentGroupHeader As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents DepartmentGroupFooter As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents YearHeaderLabel As DataDynamics.ActiveReports.Label
    Private WithEvents YearLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents ReportHeader1 As DataDynamics.ActiveReports.ReportHeader
    Private WithEvents ReportFooter1 As DataDynamics.ActiveReports.ReportFooter
    Private WithEvents Line4 As DataDynamics.ActiveReports.Line
    Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox6 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox7 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox8 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line5 As DataDynamics.ActiveReports.Line
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents TextBox9 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox12 As DataDynamics.ActiveReports.TextBox
#End Region
End Class
