Option Strict Off
Option Explicit On

''' <summary>
''' Import summary report. The caller sets the five counts, the three detail tables and the criteria
''' text, then runs it.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptImport
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private _imported As Integer
    Private _skipped As Integer
    Private _overwritten As Integer
    Private _images As Integer
    Private _dtImports As DataTable
    Private _dtSkippedDocs As DataTable
    Private _dtOverwrittenDocs As DataTable
    Private _criteriaString As String
    Dim mRow As Integer = 0
    Private _imagesOverwritten As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'ActiveReports Designer will modify this method.
    'Do not change the contents of this method using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptImport))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.txtCriteria = New DataDynamics.ActiveReports.TextBox
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.Line = New DataDynamics.ActiveReports.Line
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.txtImported = New DataDynamics.ActiveReports.TextBox
        Me.txtSkipped = New DataDynamics.ActiveReports.TextBox
        Me.txtOverwritten = New DataDynamics.ActiveReports.TextBox
        Me.txtImages = New DataDynamics.ActiveReports.TextBox
        Me.subImported = New DataDynamics.ActiveReports.SubReport
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.subSkipped = New DataDynamics.ActiveReports.SubReport
        Me.subOverwritten = New DataDynamics.ActiveReports.SubReport
        Me.txtImagesOverwritten = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImported, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSkipped, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOverwritten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImagesOverwritten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label2, Me.txtCriteria, Me.lblCriteria, Me.lblCountyName, Me.lblDate, Me.Line})
        Me.PageHeader1.Height = 0.6879167!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.02!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Import Summary"
        Me.Label2.Top = 0!
        Me.Label2.Width = 2.75!
        '
        'txtCriteria
        '
        Me.txtCriteria.Height = 0.1875!
        Me.txtCriteria.Left = 4.569!
        Me.txtCriteria.Name = "txtCriteria"
        Me.txtCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtCriteria.Text = Nothing
        Me.txtCriteria.Top = 0!
        Me.txtCriteria.Width = 0.1560001!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.406!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.2!
        Me.lblCriteria.Width = 4.132!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.8325!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.322!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 3.073!
        '
        'Line
        '
        Me.Line.Height = 0!
        Me.Line.Left = 0.063!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.657!
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.063!
        Me.Line.X2 = 7.438!
        Me.Line.Y1 = 0.657!
        Me.Line.Y2 = 0.657!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtImported, Me.txtSkipped, Me.txtOverwritten, Me.txtImages, Me.subImported, Me.Line2, Me.subSkipped, Me.subOverwritten, Me.txtImagesOverwritten})
        Me.Detail1.Height = 0.8541664!
        Me.Detail1.Name = "Detail1"
        '
        'txtImported
        '
        Me.txtImported.Height = 0.2083333!
        Me.txtImported.Left = 0.07299995!
        Me.txtImported.Name = "txtImported"
        Me.txtImported.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtImported.Text = Nothing
        Me.txtImported.Top = 0!
        Me.txtImported.Width = 0.9690001!
        '
        'txtSkipped
        '
        Me.txtSkipped.Height = 0.2083333!
        Me.txtSkipped.Left = 1.615!
        Me.txtSkipped.Name = "txtSkipped"
        Me.txtSkipped.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSkipped.Text = Nothing
        Me.txtSkipped.Top = 0!
        Me.txtSkipped.Width = 1.032!
        '
        'txtOverwritten
        '
        Me.txtOverwritten.Height = 0.208!
        Me.txtOverwritten.Left = 3.093!
        Me.txtOverwritten.Name = "txtOverwritten"
        Me.txtOverwritten.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtOverwritten.Text = Nothing
        Me.txtOverwritten.Top = 0!
        Me.txtOverwritten.Width = 1.229!
        '
        'txtImages
        '
        Me.txtImages.Height = 0.208!
        Me.txtImages.Left = 4.974!
        Me.txtImages.Name = "txtImages"
        Me.txtImages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtImages.Text = Nothing
        Me.txtImages.Top = 0!
        Me.txtImages.Width = 0.866!
        '
        'subImported
        '
        Me.subImported.CloseBorder = False
        Me.subImported.Height = 0.05199999!
        Me.subImported.Left = 0.07300001!
        Me.subImported.Name = "subImported"
        Me.subImported.Report = Nothing
        Me.subImported.ReportName = ""
        Me.subImported.Top = 0.333!
        Me.subImported.Width = 7.322001!
        '
        'Line2
        '
        Me.Line2.Height = 0.001000091!
        Me.Line2.Left = 0.02!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.238!
        Me.Line2.Width = 7.375!
        Me.Line2.X1 = 0.02!
        Me.Line2.X2 = 7.395!
        Me.Line2.Y1 = 0.238!
        Me.Line2.Y2 = 0.2390001!
        '
        'subSkipped
        '
        Me.subSkipped.CloseBorder = False
        Me.subSkipped.Height = 0.06300002!
        Me.subSkipped.Left = 0.07300001!
        Me.subSkipped.Name = "subSkipped"
        Me.subSkipped.Report = Nothing
        Me.subSkipped.ReportName = ""
        Me.subSkipped.Top = 0.503!
        Me.subSkipped.Width = 7.322001!
        '
        'subOverwritten
        '
        Me.subOverwritten.CloseBorder = False
        Me.subOverwritten.Height = 0.07300001!
        Me.subOverwritten.Left = 0.07300001!
        Me.subOverwritten.Name = "subOverwritten"
        Me.subOverwritten.Report = Nothing
        Me.subOverwritten.ReportName = ""
        Me.subOverwritten.Top = 0.665!
        Me.subOverwritten.Width = 7.322001!
        '
        'txtImagesOverwritten
        '
        Me.txtImagesOverwritten.Height = 0.1979167!
        Me.txtImagesOverwritten.Left = 6.458333!
        Me.txtImagesOverwritten.Name = "txtImagesOverwritten"
        Me.txtImagesOverwritten.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtImagesOverwritten.Text = Nothing
        Me.txtImagesOverwritten.Top = 0.01041667!
        Me.txtImagesOverwritten.Width = 0.9375!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPageCount, Me.txtPage, Me.Picture})
        Me.PageFooter1.Height = 0.477!
        Me.PageFooter1.Name = "PageFooter1"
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
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.HyperLink = Nothing
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label1, Me.Line1, Me.Label3, Me.Label4, Me.Label5, Me.Label6})
        Me.GroupHeader1.Height = 0.1979167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1770833!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.07299995!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label1.Text = "Docs Imported:"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.9690001!
        '
        'Line1
        '
        Me.Line1.Height = 0.001000002!
        Me.Line1.Left = 0.01999998!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.177!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.01999998!
        Me.Line1.X2 = 7.395!
        Me.Line1.Y1 = 0.178!
        Me.Line1.Y2 = 0.177!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.615!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label3.Text = "Docs Skipped:"
        Me.Label3.Top = 0!
        Me.Label3.Width = 1.032!
        '
        'Label4
        '
        Me.Label4.Height = 0.1666667!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.093!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label4.Text = "Docs Overwritten:"
        Me.Label4.Top = 0!
        Me.Label4.Width = 1.229!
        '
        'Label5
        '
        Me.Label5.Height = 0.15625!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.569!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label5.Text = "Images Imported:"
        Me.Label5.Top = 0!
        Me.Label5.Width = 1.271!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 6.01!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label6.Text = "Images Overwritten:"
        Me.Label6.Top = 0!
        Me.Label6.Width = 1.385833!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptImport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal" & _
                    "; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImported, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSkipped, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOverwritten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImagesOverwritten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents txtCriteria As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Private WithEvents lblDate As DataDynamics.ActiveReports.Label
    Private WithEvents Line As DataDynamics.ActiveReports.Line
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents txtImported As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSkipped As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtOverwritten As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtImages As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents subImported As DataDynamics.ActiveReports.SubReport
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents subSkipped As DataDynamics.ActiveReports.SubReport
    Private WithEvents subOverwritten As DataDynamics.ActiveReports.SubReport
    Private WithEvents txtImagesOverwritten As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label

    ''' <summary>
    ''' Setting these properties alone changes nothing on screen. Detail1_Format reads them when the
    ''' detail section formats.
    ''' </summary>
    Public Property Imported() As Integer
        Get
            Return _imported
        End Get
        Set(ByVal value As Integer)
            _imported = value
        End Set
    End Property

    Public Property Skipped() As Integer
        Get
            Return _skipped
        End Get
        Set(ByVal value As Integer)
            _skipped = value
        End Set
    End Property

    Public Property Overwritten() As Integer
        Get
            Return _overwritten
        End Get
        Set(ByVal value As Integer)
            _overwritten = value
        End Set
    End Property

    Public Property Images() As Integer
        Get
            Return _images
        End Get
        Set(ByVal value As Integer)
            _images = value
        End Set
    End Property

    Public Property ImagesOverWritten() As Integer
        Get
            Return _imagesOverwritten
        End Get
        Set(ByVal value As Integer)
            _imagesOverwritten = value
        End Set
    End Property


    Public Property DtImports() As DataTable
        Get
            Return _dtImports
        End Get
        Set(ByVal value As DataTable)
            _dtImports = value
        End Set
    End Property


    Public Property DtSkippedDocs() As DataTable
        Get
            Return _dtSkippedDocs
        End Get
        Set(ByVal value As DataTable)
            _dtSkippedDocs = value
        End Set
    End Property

    Public Property DtOverwrittenDocs() As DataTable
        Get
            Return _dtOverwrittenDocs
        End Get
        Set(ByVal value As DataTable)
            _dtOverwrittenDocs = value
        End Set
    End Property


    Public Property CriteriaString() As String
        Get
            Return _criteriaString
        End Get
        Set(ByVal value As String)
            _criteriaString = value
        End Set
    End Property

    ''' <summary>
    ''' Header labels are filled once here, before any section prints, so every page header repeats
    ''' the same criteria, county and run time.
    ''' </summary>
    Private Sub rptImport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCriteria.Text = _criteriaString
        lblCountyName.Text = modMain.GetOption("county_name")
        ' The named formats "Long Date" and "Short Time" follow the machine's regional settings.
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' txtPage and txtPageCount are hidden PageCount summaries: txtPage runs over the whole
        ' report, so it holds the current page, and txtPageCount holds the total. With both filled
        ' by the time the footer prints, page 2 of 5 reads "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    ''' <summary>
    ''' Fills the count boxes from the properties, then shows or hides each detail subreport by its
    ''' table's row count.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' Option Strict Off lets these Integer counts convert implicitly to text, so a zero count
        ' prints as "0".
        txtImported.Text = _imported
        txtSkipped.Text = _skipped
        txtOverwritten.Text = _overwritten
        txtImages.Text = _images
        txtImagesOverwritten.Text = _imagesOverwritten


        ' DtImports, DtSkippedDocs and DtOverwrittenDocs must all be set before the report runs,
        ' because Rows is read here without a Nothing check. An empty table hides its subreport,
        ' so only groups with rows get a listing.
        If _dtImports.Rows.Count = 0 Then

            Me.subImported.Visible = False

        Else

            Me.subImported.Visible = True
            ' Each visible group gets its own rptSubImportDetail instance, bound to its table and
            ' titled for that group.
            Dim rptSubChild As New rptSubImportDetail()
            Me.subImported.Report = rptSubChild
            rptSubChild.DataSource = _dtImports
            rptSubChild.sTitle = "Docs Imported"

        End If

        If _dtSkippedDocs.Rows.Count = 0 Then

            Me.subSkipped.Visible = False

        Else

            Me.subSkipped.Visible = True
            Dim rptSubChild As New rptSubImportDetail()
            Me.subSkipped.Report = rptSubChild
            rptSubChild.DataSource = _dtSkippedDocs
            rptSubChild.sTitle = "Docs Skipped"

        End If

        If _dtOverwrittenDocs.Rows.Count = 0 Then

            Me.subOverwritten.Visible = False

        Else

            Me.subOverwritten.Visible = True
            Dim rptSubChild As New rptSubImportDetail()
            Me.subOverwritten.Report = rptSubChild
            rptSubChild.DataSource = _dtOverwrittenDocs
            rptSubChild.sTitle = "Docs Overwritten"

        End If

    End Sub

End Class
