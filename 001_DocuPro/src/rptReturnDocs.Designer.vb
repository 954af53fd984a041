<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptReturnDocs
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
                                  
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptReturnDocs))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader()
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.lblDate = New DataDynamics.ActiveReports.Label()
        Me.lblCounty = New DataDynamics.ActiveReports.Label()
        Me.lblCriteria = New DataDynamics.ActiveReports.Label()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.Detail1 = New DataDynamics.ActiveReports.Detail()
        Me.txtReturnTo = New DataDynamics.ActiveReports.TextBox()
        Me.txtDocNumber = New DataDynamics.ActiveReports.TextBox()
        Me.txtRecDate = New DataDynamics.ActiveReports.TextBox()
        Me.txtInstrument = New DataDynamics.ActiveReports.TextBox()
        Me.txtBook = New DataDynamics.ActiveReports.TextBox()
        Me.txtPg = New DataDynamics.ActiveReports.TextBox()
        Me.txtReturnDate = New DataDynamics.ActiveReports.TextBox()
        Me.txtValidatedDate = New DataDynamics.ActiveReports.TextBox()
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter()
        Me.Picture = New DataDynamics.ActiveReports.Picture()
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox()
        Me.TxtPage = New DataDynamics.ActiveReports.TextBox()
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox()
        Me.gh1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.Label2 = New DataDynamics.ActiveReports.Label()
        Me.Label3 = New DataDynamics.ActiveReports.Label()
        Me.Label4 = New DataDynamics.ActiveReports.Label()
        Me.Label5 = New DataDynamics.ActiveReports.Label()
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label()
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label()
        Me.Label8 = New DataDynamics.ActiveReports.Label()
        Me.Label9 = New DataDynamics.ActiveReports.Label()
        Me.gf1 = New DataDynamics.ActiveReports.GroupFooter()
        Me.gh2 = New DataDynamics.ActiveReports.GroupHeader()
        Me.txtGroupReturnTo = New DataDynamics.ActiveReports.TextBox()
        Me.gf2 = New DataDynamics.ActiveReports.GroupFooter()
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReturnDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtValidatedDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupReturnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.lblDate, Me.lblCounty, Me.lblCriteria, Me.Line1})
        Me.PageHeader1.Height = 0.5208333!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.25!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Returned Docs Report"
        Me.Label1.Top = 0.0625!
        Me.Label1.Width = 2.5!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 5.0!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.438!
        '
        'lblCounty
        '
        Me.lblCounty.Height = 0.2!
        Me.lblCounty.HyperLink = Nothing
        Me.lblCounty.Left = 4.125!
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblCounty.Text = ""
        Me.lblCounty.Top = 0.0625!
        Me.lblCounty.Width = 3.313!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.25!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 3.9375!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.5!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 7.4375!
        Me.Line1.Y1 = 0.5!
        Me.Line1.Y2 = 0.5!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtReturnTo, Me.txtDocNumber, Me.txtRecDate, Me.txtInstrument, Me.txtBook, Me.txtPg, Me.txtReturnDate, Me.txtValidatedDate})
        Me.Detail1.Height = 0.1979167!
        Me.Detail1.Name = "Detail1"
        '
        'txtReturnTo
        '
        Me.txtReturnTo.DataField = "ReturnTo"
        Me.txtReturnTo.Height = 0.1875!
        Me.txtReturnTo.Left = 0.0625!
        Me.txtReturnTo.Name = "txtReturnTo"
        Me.txtReturnTo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtReturnTo.Text = "TextBox1"
        Me.txtReturnTo.Top = 0!
        Me.txtReturnTo.Width = 1.75!
        '
        'txtDocNumber
        '
        Me.txtDocNumber.DataField = "DocNumber"
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 1.875!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtDocNumber.Text = "TextBox1"
        Me.txtDocNumber.Top = 0!
        Me.txtDocNumber.Width = 0.6875!
        '
        'txtRecDate
        '
        Me.txtRecDate.DataField = "RecordDateTime"
        Me.txtRecDate.Height = 0.1875!
        Me.txtRecDate.Left = 2.625!
        Me.txtRecDate.Name = "txtRecDate"
        Me.txtRecDate.OutputFormat = resources.GetString("txtRecDate.OutputFormat")
        Me.txtRecDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtRecDate.Text = "TextBox1"
        Me.txtRecDate.Top = 0!
        Me.txtRecDate.Width = 0.625!
        '
        'txtInstrument
        '
        Me.txtInstrument.DataField = "Instrument"
        Me.txtInstrument.Height = 0.1875!
        Me.txtInstrument.Left = 3.3125!
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtInstrument.Text = "TextBox1"
        Me.txtInstrument.Top = 0!
        Me.txtInstrument.Width = 1.1245!
        '
        'txtBook
        '
        Me.txtBook.DataField = "Book"
        Me.txtBook.Height = 0.1875!
        Me.txtBook.Left = 4.5!
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtBook.Text = "BBBBBBBBBB"
        Me.txtBook.Top = 0!
        Me.txtBook.Width = 0.6350002!
        '
        'txtPg
        '
        Me.txtPg.DataField = "Page"
        Me.txtPg.Height = 0.1875!
        Me.txtPg.Left = 5.208!
        Me.txtPg.Name = "txtPg"
        Me.txtPg.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtPg.Text = "TextBox1"
        Me.txtPg.Top = 0!
        Me.txtPg.Width = 0.6669998!
        '
        'txtReturnDate
        '
        Me.txtReturnDate.DataField = "DateReturned"
        Me.txtReturnDate.Height = 0.1875!
        Me.txtReturnDate.Left = 5.9375!
        Me.txtReturnDate.Name = "txtReturnDate"
        Me.txtReturnDate.OutputFormat = resources.GetString("txtReturnDate.OutputFormat")
        Me.txtReturnDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtReturnDate.Text = "TextBox1"
        Me.txtReturnDate.Top = 0!
        Me.txtReturnDate.Width = 0.75!
        '
        'txtValidatedDate
        '
        Me.txtValidatedDate.DataField = "ValidatedDate"
        Me.txtValidatedDate.Height = 0.1875!
        Me.txtValidatedDate.Left = 6.75!
        Me.txtValidatedDate.Name = "txtValidatedDate"
        Me.txtValidatedDate.OutputFormat = resources.GetString("txtValidatedDate.OutputFormat")
        Me.txtValidatedDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtValidatedDate.Text = "TextBox1"
        Me.txtValidatedDate.Top = 0!
        Me.txtValidatedDate.Width = 0.75!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPageCount, Me.TxtPage, Me.txtPageOf})
        Me.PageFooter1.Height = 0.4375!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'TxtPage
        '
        Me.TxtPage.Height = 0.2!
        Me.TxtPage.Left = 2.125!
        Me.TxtPage.Name = "TxtPage"
        Me.TxtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.TxtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.TxtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.TxtPage.Text = Nothing
        Me.TxtPage.Top = 0.125!
        Me.TxtPage.Visible = False
        Me.TxtPage.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'gh1
        '
        Me.gh1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.BookReportLabel, Me.PageReportLabel, Me.Label8, Me.Label9})
        Me.gh1.Height = 0.1875!
        Me.gh1.Name = "gh1"
        Me.gh1.RepeatStyle = DataDynamics.ActiveReports.RepeatStyle.OnPage
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Return To"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.9375!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Number"
        Me.Label3.Top = 0!
        Me.Label3.Width = 0.5625!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.625!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Rec Date"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.6875!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.3125!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Instrument"
        Me.Label5.Top = 0!
        Me.Label5.Width = 1.125!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 4.5!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0!
        Me.BookReportLabel.Width = 0.6350002!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 5.208!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0!
        Me.PageReportLabel.Width = 0.6669998!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.9375!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "Returned"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.6875!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 6.75!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label9.Text = "Validated"
        Me.Label9.Top = 0!
        Me.Label9.Width = 0.625!
        '
        'gf1
        '
        Me.gf1.Height = 0.0!
        Me.gf1.Name = "gf1"
        '
        'gh2
        '
        Me.gh2.CanShrink = True
        Me.gh2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtGroupReturnTo})
        Me.gh2.DataField = "ReturnTo"
        Me.gh2.Height = 0.1875!
        Me.gh2.Name = "gh2"
        '
        'txtGroupReturnTo
        '
        Me.txtGroupReturnTo.DataField = "ReturnTo"
        Me.txtGroupReturnTo.Height = 0.1875!
        Me.txtGroupReturnTo.Left = 0.0625!
        Me.txtGroupReturnTo.Name = "txtGroupReturnTo"
        Me.txtGroupReturnTo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtGroupReturnTo.Text = "TextBox1"
        Me.txtGroupReturnTo.Top = 0!
        Me.txtGroupReturnTo.Width = 2.4375!
        '
        'gf2
        '
        Me.gf2.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox1, Me.TextBox2})
        Me.gf2.Height = 0.1875!
        Me.gf2.Name = "gf2"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "Docnumber"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.25!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox1.SummaryFunc = DataDynamics.ActiveReports.SummaryFunc.Count
        Me.TextBox1.SummaryGroup = "gh2"
        Me.TextBox1.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.Group
        Me.TextBox1.SummaryType = DataDynamics.ActiveReports.SummaryType.SubTotal
        Me.TextBox1.Text = "TextBox1"
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 0.4375!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 1.75!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox2.Text = "TextBox2"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 1.3125!
        '
        'rptReturnDocs
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.489583!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.gh1)
        Me.Sections.Add(Me.gh2)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.gf2)
        Me.Sections.Add(Me.gf1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; " & _
                    "font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReturnDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtValidatedDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupReturnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
	Public bGroup As Boolean
	Friend WithEvents Label1 As DataDynamics.ActiveReports.Label
	Friend WithEvents lblDate As DataDynamics.ActiveReports.Label
	Friend WithEvents lblCounty As DataDynamics.ActiveReports.Label
	Friend WithEvents lblCriteria As DataDynamics.ActiveReports.Label
	Friend WithEvents txtReturnTo As DataDynamics.ActiveReports.TextBox
    Friend WithEvents gh1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents gf1 As DataDynamics.ActiveReports.GroupFooter
    Friend WithEvents txtDocNumber As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtRecDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtInstrument As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtBook As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtPg As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtReturnDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtValidatedDate As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Line1 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label2 As DataDynamics.ActiveReports.Label
    Friend WithEvents gh2 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents gf2 As DataDynamics.ActiveReports.GroupFooter
    Friend WithEvents Label3 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label4 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label5 As DataDynamics.ActiveReports.Label
    Friend WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
    Friend WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
    Friend WithEvents Label8 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label9 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtGroupReturnTo As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents TxtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
End Class
