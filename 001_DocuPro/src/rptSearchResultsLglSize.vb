''' <summary>
''' Builds a landscape, legal-size search results report with ActiveReports, one detail band per row
''' of the "Documents" table in a DataSet passed in as DataSource. The caller sets the public Show
''' flags, noResults, summary, DoShading, CriteriaString and sTitle before the run. ReportStart
''' reads them once to fill the header, attach the party, legal and related subreports and hide
''' unused columns. Detail1_Format then walks the same rows through mRow, binds each document's
''' child rows, hides empty blocks, moves lower controls up and adds to the totals. GroupFooter1
''' prints those totals, and the page footer events build the page text and the optional disclaimer.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptSearchResultsLglSize
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " ActiveReports Designer generated code "

    ''' <summary>
    ''' Creates the report with the designer layout. Every public flag keeps its default (False or
    ''' Nothing) until the caller sets it before the run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the ActiveReports Designer.
        InitializeComponent()

    End Sub

#End Region

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer. 
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As DataDynamics.ActiveReports.PageHeader
    ''' <summary>
    ''' KeepTogether keeps each document's band on one page, and CanShrink lets the band close up
    ''' when per-row hiding leaves space unused.
    ''' </summary>
    Private WithEvents Detail1 As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter1 As DataDynamics.ActiveReports.PageFooter
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The container is disposed only on an explicit dispose. The base report is always disposed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSearchResultsLglSize))
        Me.PageHeader1 = New DataDynamics.ActiveReports.PageHeader
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.Line4 = New DataDynamics.ActiveReports.Line
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label18 = New DataDynamics.ActiveReports.Label
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label20 = New DataDynamics.ActiveReports.Label
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label24 = New DataDynamics.ActiveReports.Label
        Me.Label25 = New DataDynamics.ActiveReports.Label
        Me.Label26 = New DataDynamics.ActiveReports.Label
        Me.Label27 = New DataDynamics.ActiveReports.Label
        Me.Label28 = New DataDynamics.ActiveReports.Label
        Me.Label29 = New DataDynamics.ActiveReports.Label
        Me.lblCountyNameLgl = New DataDynamics.ActiveReports.Label
        Me.lblDateLgl = New DataDynamics.ActiveReports.Label
        Me.lblCriteriaLgl = New DataDynamics.ActiveReports.Label
        Me.Label5Lgl = New DataDynamics.ActiveReports.Label
        Me.lblNoData = New DataDynamics.ActiveReports.Label
        Me.lblVol = New DataDynamics.ActiveReports.Label
        Me.Detail1 = New DataDynamics.ActiveReports.Detail
        Me.TextBox14 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.txtNotes = New DataDynamics.ActiveReports.TextBox
        Me.subGrantorInfo = New DataDynamics.ActiveReports.SubReport
        Me.subGranteeInfo = New DataDynamics.ActiveReports.SubReport
        Me.subGrantors = New DataDynamics.ActiveReports.SubReport
        Me.subGrantees = New DataDynamics.ActiveReports.SubReport
        Me.subLegals = New DataDynamics.ActiveReports.SubReport
        Me.subRelateTo = New DataDynamics.ActiveReports.SubReport
        Me.subRelateFrom = New DataDynamics.ActiveReports.SubReport
        Me.txtAssessor = New DataDynamics.ActiveReports.TextBox
        Me.lblAssessor = New DataDynamics.ActiveReports.Label
        Me.txtCollateral = New DataDynamics.ActiveReports.TextBox
        Me.lblCollateral = New DataDynamics.ActiveReports.Label
        Me.TextBox13 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.rtfExtended = New DataDynamics.ActiveReports.RichTextBox
        Me.txtVol = New DataDynamics.ActiveReports.TextBox
        Me.PageFooter1 = New DataDynamics.ActiveReports.PageFooter
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtDisclaimer = New DataDynamics.ActiveReports.TextBox
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.txtTotalDocs = New DataDynamics.ActiveReports.TextBox
        Me.Shape1 = New DataDynamics.ActiveReports.Shape
        Me.Label16 = New DataDynamics.ActiveReports.Label
        Me.Label17 = New DataDynamics.ActiveReports.Label
        Me.txtTotalPages = New DataDynamics.ActiveReports.TextBox
        Me.Label13 = New DataDynamics.ActiveReports.Label
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyNameLgl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDateLgl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteriaLgl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5Lgl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line3, Me.Line4, Me.Label10, Me.Label11, Me.Label18, Me.PageReportLabel, Me.Label20, Me.BookReportLabel, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.lblCountyNameLgl, Me.lblDateLgl, Me.lblCriteriaLgl, Me.Label5Lgl, Me.lblNoData, Me.lblVol})
        Me.PageHeader1.Height = 1.141944!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0625!
        Me.Line3.LineColor = System.Drawing.Color.Gray
        Me.Line3.LineWeight = 4.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.6875!
        Me.Line3.Width = 12.8775!
        Me.Line3.X1 = 0.0625!
        Me.Line3.X2 = 12.94!
        Me.Line3.Y1 = 0.6875!
        Me.Line3.Y2 = 0.6875!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0625!
        Me.Line4.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.135!
        Me.Line4.Width = 12.8775!
        Me.Line4.X1 = 0.0625!
        Me.Line4.X2 = 12.94!
        Me.Line4.Y1 = 1.135!
        Me.Line4.Y2 = 1.135!
        '
        'Label10
        '
        Me.Label10.Height = 0.15625!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 11.5625!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Description"
        Me.Label10.Top = 0.75!
        Me.Label10.Width = 1.0!
        '
        'Label11
        '
        Me.Label11.Height = 0.15625!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 10.375!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "Consideration"
        Me.Label11.Top = 0.7500001!
        Me.Label11.Width = 0.875!
        '
        'Label18
        '
        Me.Label18.Height = 0.15625!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 8.530001!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "File #"
        Me.Label18.Top = 0.7500001!
        Me.Label18.Width = 0.4375!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.15625!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 7.542!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.7500001!
        Me.PageReportLabel.Width = 0.9880004!
        '
        'Label20
        '
        Me.Label20.Height = 0.156!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 7.313!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label20.Text = "DocNotes"
        Me.Label20.Top = 0.937!
        Me.Label20.Width = 0.625!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.15625!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 6.146!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.7500001!
        Me.BookReportLabel.Width = 1.031001!
        '
        'Label24
        '
        Me.Label24.Height = 0.15625!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 2.9375!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label24.Text = "Type"
        Me.Label24.Top = 0.75!
        Me.Label24.Width = 1.0!
        '
        'Label25
        '
        Me.Label25.Height = 0.15625!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 3.687!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label25.Text = "Grantee"
        Me.Label25.Top = 0.937!
        Me.Label25.Width = 1.0!
        '
        'Label26
        '
        Me.Label26.Height = 0.15625!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 2.3125!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label26.Text = "Doc Date"
        Me.Label26.Top = 0.75!
        Me.Label26.Width = 0.5625!
        '
        'Label27
        '
        Me.Label27.Height = 0.15625!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 1.125!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label27.Text = "Recorded"
        Me.Label27.Top = 0.75!
        Me.Label27.Width = 1.0!
        '
        'Label28
        '
        Me.Label28.Height = 0.15625!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0625!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label28.Text = "Doc #"
        Me.Label28.Top = 0.75!
        Me.Label28.Width = 1.0!
        '
        'Label29
        '
        Me.Label29.Height = 0.15625!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.1875!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label29.Text = "Grantor"
        Me.Label29.Top = 0.9375!
        Me.Label29.Width = 1.0!
        '
        'lblCountyNameLgl
        '
        Me.lblCountyNameLgl.Height = 0.2!
        Me.lblCountyNameLgl.HyperLink = Nothing
        Me.lblCountyNameLgl.Left = 10.375!
        Me.lblCountyNameLgl.Name = "lblCountyNameLgl"
        Me.lblCountyNameLgl.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.lblCountyNameLgl.Text = "County Name"
        Me.lblCountyNameLgl.Top = 0.0625!
        Me.lblCountyNameLgl.Width = 2.5625!
        '
        'lblDateLgl
        '
        Me.lblDateLgl.Height = 0.2!
        Me.lblDateLgl.HyperLink = Nothing
        Me.lblDateLgl.Left = 10.375!
        Me.lblDateLgl.Name = "lblDateLgl"
        Me.lblDateLgl.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDateLgl.Text = ""
        Me.lblDateLgl.Top = 0.25!
        Me.lblDateLgl.Width = 2.5625!
        '
        'lblCriteriaLgl
        '
        Me.lblCriteriaLgl.Height = 0.375!
        Me.lblCriteriaLgl.HyperLink = Nothing
        Me.lblCriteriaLgl.Left = 0.062!
        Me.lblCriteriaLgl.Name = "lblCriteriaLgl"
        Me.lblCriteriaLgl.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteriaLgl.Text = ""
        Me.lblCriteriaLgl.Top = 0.25!
        Me.lblCriteriaLgl.Width = 6.9375!
        '
        'Label5Lgl
        '
        Me.Label5Lgl.Height = 0.25!
        Me.Label5Lgl.HyperLink = Nothing
        Me.Label5Lgl.Left = 0.062!
        Me.Label5Lgl.Name = "Label5Lgl"
        Me.Label5Lgl.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5Lgl.Text = "Search Results Report"
        Me.Label5Lgl.Top = 0.062!
        Me.Label5Lgl.Width = 3.0625!
        '
        'lblNoData
        '
        Me.lblNoData.Height = 0.1979167!
        Me.lblNoData.HyperLink = Nothing
        Me.lblNoData.Left = 5.113!
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNoData.Text = "No records found for the specified range."
        Me.lblNoData.Top = 0.0!
        Me.lblNoData.Visible = False
        Me.lblNoData.Width = 3.136001!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.1559999!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 4.937!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblVol.Text = "Vol"
        Me.lblVol.Top = 0.7500001!
        Me.lblVol.Width = 0.7709999!
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox14, Me.TextBox7, Me.TextBox6, Me.TextBox5, Me.TextBox2, Me.TextBox1, Me.TextBox, Me.TextBox4, Me.TextBox3, Me.txtNotes, Me.subGrantorInfo, Me.subGranteeInfo, Me.subGrantors, Me.subGrantees, Me.subLegals, Me.subRelateTo, Me.subRelateFrom, Me.txtAssessor, Me.lblAssessor, Me.txtCollateral, Me.lblCollateral, Me.TextBox13, Me.TextBox11, Me.Line1, Me.rtfExtended, Me.txtVol})
        Me.Detail1.Height = 1.197917!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'TextBox14
        '
        Me.TextBox14.CanGrow = False
        Me.TextBox14.CanShrink = True
        Me.TextBox14.DataField = "UCCDesc"
        Me.TextBox14.Height = 0.1875!
        Me.TextBox14.Left = 11.5625!
        Me.TextBox14.MultiLine = False
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.0!
        Me.TextBox14.Width = 1.375!
        '
        'TextBox7
        '
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "Page"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 7.542!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox7.Text = "8888888888"
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.9260001!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 6.146!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 1.101!
        '
        'TextBox5
        '
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "Instrument"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 2.9375!
        Me.TextBox5.MultiLine = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.5625!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "DocumentDate"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 2.3125!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.625!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.125!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.125!
        '
        'TextBox
        '
        Me.TextBox.CanGrow = False
        Me.TextBox.DataField = "DocNumber"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 0.0625!
        Me.TextBox.MultiLine = False
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 1.0!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.188!
        Me.TextBox4.Left = 3.747!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; white-space: inhe" & _
            "rit; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.187!
        Me.TextBox4.Width = 3.5!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 0.1875!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; white-space: inhe" & _
            "rit; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.1875!
        Me.TextBox3.Width = 3.4995!
        '
        'txtNotes
        '
        Me.txtNotes.CanShrink = True
        Me.txtNotes.DataField = "Notes"
        Me.txtNotes.Height = 0.1875!
        Me.txtNotes.Left = 7.313!
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtNotes.Text = Nothing
        Me.txtNotes.Top = 0.1875!
        Me.txtNotes.Width = 5.6245!
        '
        'subGrantorInfo
        '
        Me.subGrantorInfo.CloseBorder = False
        Me.subGrantorInfo.Height = 0.063!
        Me.subGrantorInfo.Left = 0.1875!
        Me.subGrantorInfo.Name = "subGrantorInfo"
        Me.subGrantorInfo.Report = Nothing
        Me.subGrantorInfo.ReportName = "rptSubParty"
        Me.subGrantorInfo.Top = 0.1875!
        Me.subGrantorInfo.Width = 3.5!
        '
        'subGranteeInfo
        '
        Me.subGranteeInfo.CloseBorder = False
        Me.subGranteeInfo.Height = 0.063!
        Me.subGranteeInfo.Left = 3.747!
        Me.subGranteeInfo.Name = "subGranteeInfo"
        Me.subGranteeInfo.Report = Nothing
        Me.subGranteeInfo.ReportName = "rptSubParty"
        Me.subGranteeInfo.Top = 0.187!
        Me.subGranteeInfo.Width = 3.5!
        '
        'subGrantors
        '
        Me.subGrantors.CloseBorder = False
        Me.subGrantors.Height = 0.03125!
        Me.subGrantors.Left = 0.187!
        Me.subGrantors.Name = "subGrantors"
        Me.subGrantors.Report = Nothing
        Me.subGrantors.ReportName = "rptSubParty"
        Me.subGrantors.Top = 0.437!
        Me.subGrantors.Width = 3.5!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.031!
        Me.subGrantees.Left = 3.747!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.ReportName = "rptSubParty"
        Me.subGrantees.Top = 0.437!
        Me.subGrantees.Width = 3.5!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.0625!
        Me.subLegals.Left = 0.1875!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.Top = 0.5!
        Me.subLegals.Width = 12.75!
        '
        'subRelateTo
        '
        Me.subRelateTo.CloseBorder = False
        Me.subRelateTo.Height = 0.063!
        Me.subRelateTo.Left = 0.1875!
        Me.subRelateTo.Name = "subRelateTo"
        Me.subRelateTo.Report = Nothing
        Me.subRelateTo.Top = 0.625!
        Me.subRelateTo.Width = 4.75!
        '
        'subRelateFrom
        '
        Me.subRelateFrom.CloseBorder = False
        Me.subRelateFrom.Height = 0.063!
        Me.subRelateFrom.Left = 7.875!
        Me.subRelateFrom.Name = "subRelateFrom"
        Me.subRelateFrom.Report = Nothing
        Me.subRelateFrom.Top = 0.625!
        Me.subRelateFrom.Width = 4.75!
        '
        'txtAssessor
        '
        Me.txtAssessor.CanShrink = True
        Me.txtAssessor.DataField = "AssessorNumbers"
        Me.txtAssessor.Height = 0.125!
        Me.txtAssessor.Left = 1.0!
        Me.txtAssessor.Name = "txtAssessor"
        Me.txtAssessor.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtAssessor.Text = Nothing
        Me.txtAssessor.Top = 0.75!
        Me.txtAssessor.Width = 11.9375!
        '
        'lblAssessor
        '
        Me.lblAssessor.Height = 0.125!
        Me.lblAssessor.HyperLink = Nothing
        Me.lblAssessor.Left = 0.25!
        Me.lblAssessor.Name = "lblAssessor"
        Me.lblAssessor.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblAssessor.Text = "Assessor #:"
        Me.lblAssessor.Top = 0.75!
        Me.lblAssessor.Width = 0.75!
        '
        'txtCollateral
        '
        Me.txtCollateral.CanShrink = True
        Me.txtCollateral.DataField = "Collateral"
        Me.txtCollateral.Height = 0.125!
        Me.txtCollateral.Left = 1.1875!
        Me.txtCollateral.Name = "txtCollateral"
        Me.txtCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCollateral.Text = Nothing
        Me.txtCollateral.Top = 0.9375!
        Me.txtCollateral.Width = 11.75!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.125!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.25!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 0.9375!
        Me.lblCollateral.Width = 0.9375!
        '
        'TextBox13
        '
        Me.TextBox13.CanGrow = False
        Me.TextBox13.CanShrink = True
        Me.TextBox13.DataField = "Consideration"
        Me.TextBox13.Height = 0.1875!
        Me.TextBox13.Left = 10.375!
        Me.TextBox13.MultiLine = False
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.0!
        Me.TextBox13.Width = 0.875!
        '
        'TextBox11
        '
        Me.TextBox11.CanGrow = False
        Me.TextBox11.DataField = "FileNumber"
        Me.TextBox11.Height = 0.1875!
        Me.TextBox11.Left = 8.530001!
        Me.TextBox11.MultiLine = False
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.0!
        Me.TextBox11.Width = 1.677!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.062!
        Me.Line1.LineColor = System.Drawing.Color.Gray
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 12.8775!
        Me.Line1.X1 = 0.062!
        Me.Line1.X2 = 12.9395!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'rtfExtended
        '
        Me.rtfExtended.AutoReplaceFields = True
        Me.rtfExtended.CanShrink = True
        Me.rtfExtended.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rtfExtended.Height = 0.0625!
        Me.rtfExtended.Left = 0.25!
        Me.rtfExtended.Name = "rtfExtended"
        Me.rtfExtended.RTF = resources.GetString("rtfExtended.RTF")
        Me.rtfExtended.Top = 1.125!
        Me.rtfExtended.Width = 12.6875!
        '
        'txtVol
        '
        Me.txtVol.DataField = "VolCert"
        Me.txtVol.Height = 0.187!
        Me.txtVol.Left = 4.937!
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtVol.Text = Nothing
        Me.txtVol.Top = 0.0!
        Me.txtVol.Width = 1.136!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture, Me.txtDisclaimer})
        Me.PageFooter1.Height = 0.6145833!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 11.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.25!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.0625!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.25!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.25!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.125!
        Me.Picture.Width = 2.0!
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.CanShrink = True
        Me.txtDisclaimer.Height = 0.0625!
        Me.txtDisclaimer.Left = 0.0625!
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtDisclaimer.Text = Nothing
        Me.txtDisclaimer.Top = 0.0!
        Me.txtDisclaimer.Visible = False
        Me.txtDisclaimer.Width = 12.875!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.01041667!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtTotalDocs, Me.Shape1, Me.Label16, Me.Label17, Me.txtTotalPages, Me.Label13})
        Me.GroupFooter1.Height = 1.2!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtTotalDocs
        '
        Me.txtTotalDocs.CanGrow = False
        Me.txtTotalDocs.Height = 0.1875!
        Me.txtTotalDocs.Left = 11.8125!
        Me.txtTotalDocs.MultiLine = False
        Me.txtTotalDocs.Name = "txtTotalDocs"
        Me.txtTotalDocs.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalDocs.Text = Nothing
        Me.txtTotalDocs.Top = 0.625!
        Me.txtTotalDocs.Width = 1.0!
        '
        'Shape1
        '
        Me.Shape1.Height = 0.9375!
        Me.Shape1.Left = 10.5625!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        Me.Shape1.Top = 0.25!
        Me.Shape1.Width = 2.375!
        '
        'Label16
        '
        Me.Label16.Height = 0.1875!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 10.75!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label16.Text = "Total Documents:"
        Me.Label16.Top = 0.625!
        Me.Label16.Width = 1.0625!
        '
        'Label17
        '
        Me.Label17.Height = 0.15625!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 10.75!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label17.Text = "Total Pages:"
        Me.Label17.Top = 0.875!
        Me.Label17.Width = 0.875!
        '
        'txtTotalPages
        '
        Me.txtTotalPages.CanGrow = False
        Me.txtTotalPages.Height = 0.1875!
        Me.txtTotalPages.Left = 11.8125!
        Me.txtTotalPages.MultiLine = False
        Me.txtTotalPages.Name = "txtTotalPages"
        Me.txtTotalPages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalPages.Text = Nothing
        Me.txtTotalPages.Top = 0.875!
        Me.txtTotalPages.Width = 1.0!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 10.75!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Summary"
        Me.Label13.Top = 0.3125!
        Me.Label13.Width = 1.0!
        '
        'rptSearchResultsLglSize
        ' 
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 14.0!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Legal
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 13.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-we" & _
                    "ight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-st" & _
                    "yle: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyNameLgl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDateLgl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteriaLgl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5Lgl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' GroupHeader1 is almost zero height and empty. Together with GroupFooter1 it gives one
    ''' summary block after the last detail band.
    ''' </summary>
    Friend WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    ''' <summary>
    ''' txtPageOf is filled in PageFooter1_BeforePrint from the two hidden page counters.
    ''' </summary>
    Private WithEvents txtPageOf As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageCount As DataDynamics.ActiveReports.TextBox
    Private WithEvents Picture As DataDynamics.ActiveReports.Picture
    ''' <summary>
    ''' txtTotalDocs and txtTotalPages are set in GroupFooter1_Format from the counters built in
    ''' Detail1_Format.
    ''' </summary>
    Private WithEvents txtTotalDocs As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Private WithEvents Label16 As DataDynamics.ActiveReports.Label
    Private WithEvents Label17 As DataDynamics.ActiveReports.Label
    Private WithEvents txtTotalPages As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label13 As DataDynamics.ActiveReports.Label
    Private WithEvents lblCountyName As DataDynamics.ActiveReports.Label
    Private WithEvents lblCriteria As DataDynamics.ActiveReports.Label
    Friend WithEvents Line As DataDynamics.ActiveReports.Line
    Private WithEvents Label As DataDynamics.ActiveReports.Label
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents lblNotes As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents Label14 As DataDynamics.ActiveReports.Label
    Private WithEvents Label15 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents lblDate As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' These text boxes are bound through DataField to Documents columns such as DocNumber,
    ''' RecordDateTime, Instrument, Book, Page and FileNumber, so the engine fills them itself.
    ''' </summary>
    Private WithEvents TextBox14 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox7 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox6 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox4 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' TextBox3 and TextBox4 hold the Grantor and Grantee columns. ReportStart hides them when the
    ''' address subreports show the parties, and the summary flag switches their wrapping per row.
    ''' </summary>
    Private WithEvents TextBox3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtNotes As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' These two get rptSubPartyWithAddress reports in ReportStart whenever ShowAddresses is on.
    ''' Otherwise their Report stays Nothing.
    ''' </summary>
    Private WithEvents subGrantorInfo As DataDynamics.ActiveReports.SubReport
    Private WithEvents subGranteeInfo As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' These get rptSubParty reports only when ShowAllParties is on and ShowAddresses is off.
    ''' </summary>
    Private WithEvents subGrantors As DataDynamics.ActiveReports.SubReport
    Private WithEvents subGrantees As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' subLegals gets a legals report in ReportStart only when ShowLegals is on, and the use_metes
    ''' option picks which one.
    ''' </summary>
    Private WithEvents subLegals As DataDynamics.ActiveReports.SubReport
    Private WithEvents subRelateTo As DataDynamics.ActiveReports.SubReport
    Private WithEvents subRelateFrom As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' The assessor and collateral pairs are shown or hidden per row. Their Top is recomputed in
    ''' Detail1_Format.
    ''' </summary>
    Friend WithEvents txtAssessor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblAssessor As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCollateral As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblCollateral As DataDynamics.ActiveReports.Label
    Private WithEvents TextBox13 As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Friend WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents Line4 As DataDynamics.ActiveReports.Line
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents Label18 As DataDynamics.ActiveReports.Label
    Private WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Label20 As DataDynamics.ActiveReports.Label
    Private WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Label24 As DataDynamics.ActiveReports.Label
    Private WithEvents Label25 As DataDynamics.ActiveReports.Label
    Private WithEvents Label26 As DataDynamics.ActiveReports.Label
    Private WithEvents Label27 As DataDynamics.ActiveReports.Label
    Private WithEvents Label28 As DataDynamics.ActiveReports.Label
    Private WithEvents Label29 As DataDynamics.ActiveReports.Label
    Private WithEvents lblCountyNameLgl As DataDynamics.ActiveReports.Label
    Private WithEvents lblDateLgl As DataDynamics.ActiveReports.Label
    Private WithEvents lblCriteriaLgl As DataDynamics.ActiveReports.Label
    Private WithEvents Label5Lgl As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' rtfExtended is reloaded from the Extended column for each row and sits lowest in the band,
    ''' so every hidden block above moves it up.
    ''' </summary>
    Private WithEvents rtfExtended As DataDynamics.ActiveReports.RichTextBox
    Friend WithEvents txtDisclaimer As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' lblNoData starts hidden. ReportStart shows it and moves it down when noResults is True.
    ''' </summary>
    Friend WithEvents lblNoData As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' The Vol header and column appear only when the show_volcert option is "yes".
    ''' </summary>
    Private WithEvents lblVol As DataDynamics.ActiveReports.Label
    Private WithEvents txtVol As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' This is the index of the next Documents row. It is only advanced in Detail1_Format.
    ''' </summary>
    Dim mRow As Integer = 0
    ''' <summary>
    ''' Each of these flags is read in ReportStart, Detail1_Format or both, so changing one after
    ''' the run starts gives a layout that mixes both states.
    ''' </summary>
    Public ShowAllParties As Boolean
    Public ShowLegals As Boolean
    Public ShowRelated As Boolean
    Public ShowNotes As Boolean
    Public ShowFullReturnTo As Boolean
    Public ShowExtendedFields As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowAssessorInfo As Boolean
    Public ShowAddresses As Boolean
    ''' <summary>
    ''' Shown as-is in the header's criteria label.
    ''' </summary>
    Public CriteriaString As String
    ''' <summary>
    ''' When True, rows alternate between white and gray. When False, a thin top rule separates the
    ''' rows instead.
    ''' </summary>
    Public DoShading As Boolean
    Public sTitle As String = "Search Results Report"
    ''' <summary>
    ''' When True, Detail1_Format does nothing, and ReportStart shows the no-data message and hides
    ''' the assessor and collateral labels.
    ''' </summary>
    Public noResults As Boolean
    ''' <summary>
    ''' Set by the caller. When True, party names stay on one line.
    ''' </summary>
    Public summary As Boolean
    Public ShowConsideration As Boolean
    ''' <summary>
    ''' These totals are built row by row in Detail1_Format and printed in GroupFooter1.
    ''' </summary>
    Dim iDocCount, iPageCount As Integer

    ''' <summary>
    ''' Runs for each detail band before layout. It fetches the row at mRow, binds the child rows to
    ''' the subreports, sets per-row visibility and computes the vertical positions of the lower
    ''' controls.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' first check that the data source actually has records
        If Not noResults Then
            ' mRow walks the Documents table in step with the engine's detail records, so Format
            ' must run once per row and in order. The count check stops an index past the last
            ' row.
            If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then

                Dim dr As DataRow

                ' These offsets are declared inside the row block, so each row starts them at 0.
                ' offset is set only when ShowLegals is on.
                Dim offset As Double
                Dim offsetAssessor, offsetCollateral, offsetExtended As Double

                ' The bound text boxes take their values from the engine's current record. Only
                ' the subreports, the totals and the visibility tests use this separately fetched
                ' row, so both must stay on the same row.
                dr = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

                iDocCount += 1
                ' Appending "" turns a DBNull page count into an empty string, which Val reads as
                ' 0. Text like "12abc" adds 12.
                iPageCount += Val(dr.Item("Pages") & "")
                ' Label11 is a page header control, yet it is toggled here on every row. The value
                ' is the same each time because ShowConsideration does not change during the run.
                If ShowConsideration = False Then
                    Label11.Visible = False
                    TextBox13.Visible = False
                Else
                    Label11.Visible = True
                    TextBox13.Visible = True
                End If

                If ShowAllParties Then
                    If ShowAddresses Then

                        ' These DataSource assignments follow the same
                        ' ShowAllParties/ShowAddresses branches that give each SubReport a Report
                        ' in ReportStart. Any other pairing would hit a Report still left at
                        ' Nothing.
                        subGrantorInfo.Report.DataSource = dr.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = dr.GetChildRows("DocPrimaryGrantee")
                    Else
                        ' The full grantor and grantee lists bind to the DocGrantors and
                        ' DocGrantees relations. These subreports must have been given rptSubParty
                        ' in ReportStart.
                        subGrantors.Report.DataSource = dr.GetChildRows("DocGrantors")
                        subGrantees.Report.DataSource = dr.GetChildRows("DocGrantees")
                    End If
                Else
                    ' With both flags off, no party subreport is bound, and the names come only
                    ' from the plain Grantor and Grantee text boxes.
                    If ShowAddresses Then

                        subGrantorInfo.Report.DataSource = dr.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = dr.GetChildRows("DocPrimaryGrantee")
                    End If
                End If
                Dim selectRows() As DataRow

                ' Example: a document with no legal rows hides subLegals and sets offset to 0.125.
                ' The related subreports then move from 0.625 to 0.5, the slot subLegals would
                ' have used.
                If ShowLegals Then

                    selectRows = dr.GetChildRows("DocLegals")
                    subLegals.Report.DataSource = selectRows

                    If selectRows.Length > 0 Then
                        subLegals.Visible = True
                        offset = 0
                    Else
                        subLegals.Visible = False
                        offset = 0.125
                    End If
                End If


                ' Each relation direction is tested on its own, so a document with only "relates
                ' from" rows shows just that subreport.
                If ShowRelated Then

                    selectRows = dr.GetChildRows("DocRelateTo")
                    subRelateTo.Report.DataSource = selectRows

                    If selectRows.Length > 0 Then
                        subRelateTo.Visible = True
                    Else
                        subRelateTo.Visible = False
                    End If

                    selectRows = dr.GetChildRows("DocRelateFrom")
                    subRelateFrom.Report.DataSource = selectRows

                    If selectRows.Length > 0 Then
                        subRelateFrom.Visible = True
                    Else
                        subRelateFrom.Visible = False
                    End If

                End If


                ' When ShowRelated is off, ReportStart has already hidden both related subreports,
                ' so this adds the 0.125 gap.
                If subRelateTo.Visible Or subRelateFrom.Visible Then
                    offsetAssessor = 0
                Else
                    offsetAssessor = 0.125
                End If

                ' And does not short-circuit. The AssessorNumbers column is read even when
                ' ShowAssessorInfo is off, so the table must have it.
                If ShowAssessorInfo And dr.Item("AssessorNumbers") & "" <> "" Then
                    txtAssessor.Visible = True
                    lblAssessor.Visible = True
                    ' 0.188 is the height of the assessor line that is left out, so the collateral
                    ' line and everything below it move up by that much.
                    offsetCollateral = 0
                Else
                    txtAssessor.Visible = False
                    lblAssessor.Visible = False
                    offsetCollateral = 0.188
                End If

                ' As with the assessor line, the Collateral column must exist whatever
                ' ShowCollateralInfo says.
                If ShowCollateralInfo And dr.Item("Collateral") & "" <> "" Then
                    txtCollateral.Visible = True
                    lblCollateral.Visible = True
                    offsetExtended = 0
                Else
                    txtCollateral.Visible = False
                    lblCollateral.Visible = False
                    offsetExtended = 0.187
                End If


                ' The RTF is loaded before the test because Text gives the plain text behind it.
                ' An empty Extended value leaves the box hidden.
                rtfExtended.RTF = dr.Item("Extended") & ""
                If ShowExtendedFields And rtfExtended.Text <> "" Then
                    rtfExtended.Visible = True
                Else
                    rtfExtended.Visible = False
                End If

                ' Every Top here is computed from fixed base values, not from the current Top, so
                ' the result does not depend on the previous row's positions.
                subRelateTo.Top = 0.625 - offset
                subRelateFrom.Top = 0.625 - offset

                txtAssessor.Top = 0.75 - offset - offsetAssessor
                lblAssessor.Top = 0.75 - offset - offsetAssessor
                ' Example: legals present (offset 0), no related rows (0.125) and no assessor
                ' numbers (0.188) give 0.938 - 0.125 - 0.188 = 0.625 for the collateral line.
                txtCollateral.Top = 0.938 - offset - offsetAssessor - offsetCollateral
                lblCollateral.Top = 0.938 - offset - offsetAssessor - offsetCollateral
                ' Each hidden block above pulls the extended text up by its gap. Example: no
                ' legals (0.125), no related (0.125), no assessor (0.188) and no collateral
                ' (0.187) give 1.125 - 0.625 = 0.5.
                rtfExtended.Top = 1.125 - offset - offsetAssessor - offsetCollateral - offsetExtended


                ' mRow moves on before the shading test. The first row (mRow = 1) prints white,
                ' the second gray, and so on.
                mRow = mRow + 1
            End If

            ' Summary mode keeps party names on one line, so each detail row keeps its fixed
            ' height.
            If summary Then
                ' This runs even when mRow is past the last row, because it sits outside the row
                ' count check.
                TextBox3.WordWrap = False
                TextBox3.CanGrow = False
                TextBox4.WordWrap = False
                TextBox4.CanGrow = False
            Else
                TextBox3.WordWrap = True
                TextBox3.CanGrow = True
                TextBox4.WordWrap = True
                TextBox4.CanGrow = True
            End If

            If DoShading Then
                ' This is true only for even mRow. For example, 4 / 2 = 2 = Int(2).
                If mRow / 2 = Int(mRow / 2) Then
                    ' A light gray, the same value in all three channels.
                    Me.Detail1.BackColor = Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
                Else
                    Me.Detail1.BackColor = Color.White
                End If
            Else
                ' The thin top rule separates rows when shading is off.
                Line1.Visible = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs once before any detail band. It sets the header text and gives each SubReport a report
    ''' object to match the flags that Detail1_Format later uses.
    ''' </summary>
    Private Sub rptSearchResultsLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        ' The county name comes from the county_name option.
        lblCountyNameLgl.Text = GetOption("county_name")
        ' The VB named formats follow the machine's regional date and time settings.
        lblDateLgl.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteriaLgl.Text = CriteriaString
        Label5Lgl.Text = sTitle
        ' This sets the header label once. The matching TextBox13 is only toggled per row in
        ' Detail1_Format.
        Label11.Visible = ShowConsideration

        If noResults Then
            ' The header grows to 2 so the no-data message, placed at 1.5 and about 0.2 tall, fits
            ' inside it.
            PageHeader1.Height = 2
            lblNoData.Visible = True
            lblNoData.Top = 1.5
        End If

        ' The option must equal "yes" exactly. Any other value, including empty, hides the Vol
        ' column.
        If GetOption("show_volcert") = "yes" Then
            ' The column heading text itself comes from the volcert_display option.
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        ' Four cases follow from ShowAllParties and ShowAddresses. Only the cases with
        ' ShowAddresses on give reports to subGrantorInfo and subGranteeInfo.
        If ShowAllParties Then
            If ShowAddresses Then
                ' With addresses on, the primary party subreports show the names, so the plain
                ' Grantor and Grantee boxes are hidden.
                subGrantorInfo.Report = New rptSubPartyWithAddress
                subGranteeInfo.Report = New rptSubPartyWithAddress
                subGrantors.Visible = False
                subGrantees.Visible = False
                TextBox3.Visible = False
                TextBox4.Visible = False

            Else
                TextBox4.Visible = True
                TextBox3.Visible = True

                subGrantorInfo.Visible = False
                subGranteeInfo.Visible = False
                ' Moving these from 0.437 up to 0.375 puts the full party lists right under the
                ' one-line names.
                subGrantors.Report = New rptSubParty
                subGrantors.Top = 0.375
                subGrantees.Report = New rptSubParty
                subGrantees.Top = 0.375
            End If
        Else
            ' With ShowAddresses on, the address subreports take the place of the plain Grantor
            ' and Grantee boxes.
            If ShowAddresses Then
                subGrantorInfo.Visible = True
                subGranteeInfo.Visible = True

                subGrantorInfo.Report = New rptSubPartyWithAddress
                subGranteeInfo.Report = New rptSubPartyWithAddress
                TextBox3.Visible = False
                TextBox4.Visible = False
            Else
                TextBox3.Visible = True
                TextBox3.Visible = True

                subGranteeInfo.Visible = False
                subGrantorInfo.Visible = False
            End If

            ' Without ShowAllParties, the full list subreports stay hidden with no Report, which
            ' matches Detail1_Format never binding them in this case.
            subGrantors.Visible = False
            subGrantees.Visible = False

        End If

        ' legals sub report
        Dim subLegalsReport As rptSubFNRLegalsLglSize
        Dim subLegalsReportMetes As rptSubFNRLegalsLglSizeMetes
        Dim subRelatedReport As rptSubFNRRelated
        ' colName is reused for each custom legal label and then for the assessor label.
        Dim colName As String

        If ShowLegals Then
            ' The same use_metes value is tested again below to choose which variable gets the
            ' custom labels. Both reads must agree, or the chosen variable is still Nothing.
            If GetOption("use_metes") = "yes" Then
                ' Only one of the two legals variables is assigned. The other stays Nothing.
                subLegalsReportMetes = New rptSubFNRLegalsLglSizeMetes
                subLegals.Report = subLegalsReportMetes
            Else
                subLegalsReport = New rptSubFNRLegalsLglSize
                subLegals.Report = subLegalsReport

            End If
        Else
            ' Detail1_Format skips the legals block in this case, so subLegals stays hidden for
            ' every row.
            subLegals.Visible = False
        End If

        If ShowRelated Then
            ' Each SubReport is given its own rptSubFNRRelated instance, each with its own title.
            subRelatedReport = New rptSubFNRRelated
            subRelatedReport.SetTitle("Relates To:")
            subRelateTo.Report = subRelatedReport

            subRelatedReport = New rptSubFNRRelated
            subRelatedReport.SetTitle("Relates From:")
            subRelateFrom.Report = subRelatedReport

        Else
            ' Both stay hidden for the whole run, so in Detail1_Format offsetAssessor is always
            ' 0.125.
            subRelateTo.Visible = False
            subRelateFrom.Visible = False
        End If


        If ShowLegals Then

            ' Each of the three custom column titles comes from its own option, with a generic
            ' name as the fallback.
            colName = GetOption("legal_custom1_label")
            ' A blank option falls back to the generic column name.
            If colName = "" Then colName = "Custom1"
            If GetOption("use_metes") = "yes" Then
                subLegalsReportMetes.SetCustom1Label(colName)
            Else
                subLegalsReport.SetCustom1Label(colName)
            End If

            colName = GetOption("legal_custom2_label")
            If colName = "" Then colName = "Custom2"
            If GetOption("use_metes") = "yes" Then
                subLegalsReportMetes.SetCustom2Label(colName)
            Else
                subLegalsReport.SetCustom2Label(colName)
            End If

            colName = GetOption("legal_custom3_label")
            If colName = "" Then colName = "Custom3"
            If GetOption("use_metes") = "yes" Then
                subLegalsReportMetes.SetCustom3Label(colName)
            Else
                subLegalsReport.SetCustom3Label(colName)
            End If
        End If
        If Not noResults Then
            colName = GetOption("assessor_tab_label")
            ' A configured label gets a colon appended. The default already ends in one.
            If colName = "" Then colName = "Assessor #:" Else colName = colName & ":"

            lblAssessor.Text = colName
        Else
            ' With no rows, the assessor and collateral labels are hidden once here.
            lblAssessor.Visible = False
            lblCollateral.Visible = False
        End If
        ' The empty branch leaves visibility to the per-row Extended test in Detail1_Format.
        If ShowExtendedFields Then
        Else
            rtfExtended.Visible = False
        End If

        ' The Book and Page column headings come from BookLabel and PageLabel, not from the
        ' designer text.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub
    ''' <summary>
    ''' Runs for each page footer just before it prints, after the page counters have values for
    ''' that page.
    ''' </summary>
    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' txtPage is a running PageCount, which gives the current page number. txtPageCount is the
        ' total. Both stay hidden and only feed this text. For example, "Page 3 of 7".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub


    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        ' GroupHeader1 has no group field, so this footer follows the last detail row, once every
        ' document has been counted.
        txtTotalDocs.Text = iDocCount
        ' The Integer totals become text through implicit conversion.
        txtTotalPages.Text = iPageCount
    End Sub

    Private Sub rtfExtended_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfExtended.Disposed

    End Sub

    ''' <summary>
    ''' GetOption is called twice here, once for the test and once for the text, so both calls must
    ''' return the same value.
    ''' </summary>
    Private Sub PageFooter1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' The disclaimer shows only when the option has text. Nothing here sets it back to hidden.
        If GetOption("locate_disclaimer") & "" <> "" Then
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = GetOption("locate_disclaimer")
        End If
    End Sub
End Class
