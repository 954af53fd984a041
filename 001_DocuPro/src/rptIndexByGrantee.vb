''' <summary>
''' Report listing recorded documents by grantee, grouped on the first letter of the grantee.
''' Detail_Format runs extra queries for each row to fill the party, related-document and legal
''' sub-reports.
''' </summary>
Public Class rptIndexByGrantee
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Index of the next row to read from the Documents table. It moves forward only when a row is
    ''' actually read, so it stays in step with the detail rows being formatted.
    ''' </summary>
    Dim mRow As Int32 = 0
    ''' <summary>
    ''' Read by Detail_Format and PageHeader_Format. When True, a letter change sets
    ''' GroupHeader1.NewPage to Before, and the letter is shown at the foot of the page. When False,
    ''' txtLetter is blanked.
    ''' </summary>
    Public PageBreakByLetter As Boolean
    ''' <summary>
    ''' When True, each row gets an alternating back colour. When False, Line1 is shown above each
    ''' row instead.
    ''' </summary>
    Public DoShading As Boolean
    ''' <summary>
    ''' Collateral is shown only when this is True and the row's Collateral value is not empty.
    ''' </summary>
    Public ShowCollateralInfo As Boolean
    Public ShowLegals As Boolean
    ''' <summary>
    ''' ReportStart copies this into lblCriteria, so it must be set before the report runs.
    ''' </summary>
    Public CriteriaString As String
    ''' <summary>
    ''' Every change to GroupHeader1.GroupKeepTogether in this class sits inside an If on this flag.
    ''' Without duplex it keeps its designer value, FirstDetail, and the header-hiding in PageStart
    ''' is skipped.
    ''' </summary>
    Public bDuplex As Boolean
    Public bKeepTogether As Boolean = True
    ''' <summary>
    ''' Incremented once for each Documents row that Detail_Format reads.
    ''' </summary>
    Dim iDocCount As Integer
    Dim iPageCount As Integer = 0
    Dim iCurrentPageNumber As Integer = 0
    Dim colGroupStartPages As New Collection
    ''' <summary>
    ''' Set in PageStart from the grantee bound at that moment. Detail_Format then compares it with
    ''' sPrevLetter to detect a letter change.
    ''' </summary>
    Dim sLetter As String
    Dim sPrevLetter As String

    Friend WithEvents Line1 As DataDynamics.ActiveReports.Line
    Friend WithEvents txtCollateral As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblCollateral As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' A page break inside the detail section. Detail_Format disables it at the start of every row
    ''' and enables it only on a letter change under duplex when the page count is even.
    ''' </summary>
    Friend WithEvents pbDuplex As DataDynamics.ActiveReports.PageBreak
    Friend WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Friend WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents BookReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents PageReportLabel As DataDynamics.ActiveReports.Label
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label15 As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents Label13 As DataDynamics.ActiveReports.Label
    Private WithEvents Label14 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' The only control in GroupHeader1. Its text colour is Transparent, so the message takes up
    ''' space in the layout but does not show.
    ''' </summary>
    Friend WithEvents lblBlank As DataDynamics.ActiveReports.Label
    Private WithEvents subLegals As DataDynamics.ActiveReports.SubReport
    Private WithEvents txtVol As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblVol As DataDynamics.ActiveReports.Label

#Region " ActiveReports Designer generated code "

    ''' <summary>
    ''' The section fields are set to Nothing here. InitializeComponent then creates them and adds
    ''' them in this order: page header, group header, detail, group footer, page footer.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        PageHeader = Nothing
        Detail = Nothing
        PageFooter = Nothing

        InitializeComponent()
    End Sub

#Region "PageHeader"
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
#End Region

#Region "Detail"
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private Line As DataDynamics.ActiveReports.Line
    Private Label As DataDynamics.ActiveReports.Label
    Private lblCriteria As DataDynamics.ActiveReports.Label
    Private lblCountyName As DataDynamics.ActiveReports.Label
    Private lblDate As DataDynamics.ActiveReports.Label
    Private txtGrantee As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private TextBox10 As DataDynamics.ActiveReports.TextBox
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private subRelateTo As DataDynamics.ActiveReports.SubReport
    Private SubGrantors As DataDynamics.ActiveReports.SubReport
    ''' <summary>
    ''' Hidden and bound to DocID. Detail_Format reads its Value as the key for every query it runs.
    ''' </summary>
    Private txtDocID As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Hidden and bound to PartyID. Detail_Format uses it to leave this row's own party out of the
    ''' grantee list.
    ''' </summary>
    Private txtPartyID As DataDynamics.ActiveReports.TextBox
    Private subGrantees As DataDynamics.ActiveReports.SubReport
    Private subRelateFrom As DataDynamics.ActiveReports.SubReport
#End Region

#Region "PageFooter"
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private Picture As DataDynamics.ActiveReports.Picture
    Private txtPage As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' A PageCount summary with no running setting, so it holds the report's total pages. It only
    ''' feeds txtPageOf.
    ''' </summary>
    Private txtPageCount As DataDynamics.ActiveReports.TextBox
    Private txtPageOf As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Sits in the page footer but is filled in PageHeader_Format. HideHeader also hides it.
    ''' </summary>
    Private txtLetter As DataDynamics.ActiveReports.TextBox
#End Region

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptIndexByGrantee))
        Me.Detail = New DataDynamics.ActiveReports.Detail()
        Me.txtGrantee = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox10 = New DataDynamics.ActiveReports.TextBox()
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox()
        Me.subRelateTo = New DataDynamics.ActiveReports.SubReport()
        Me.SubGrantors = New DataDynamics.ActiveReports.SubReport()
        Me.txtDocID = New DataDynamics.ActiveReports.TextBox()
        Me.txtPartyID = New DataDynamics.ActiveReports.TextBox()
        Me.subGrantees = New DataDynamics.ActiveReports.SubReport()
        Me.subRelateFrom = New DataDynamics.ActiveReports.SubReport()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.txtCollateral = New DataDynamics.ActiveReports.TextBox()
        Me.lblCollateral = New DataDynamics.ActiveReports.Label()
        Me.pbDuplex = New DataDynamics.ActiveReports.PageBreak()
        Me.subLegals = New DataDynamics.ActiveReports.SubReport()
        Me.txtVol = New DataDynamics.ActiveReports.TextBox()
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader()
        Me.Line = New DataDynamics.ActiveReports.Line()
        Me.Label = New DataDynamics.ActiveReports.Label()
        Me.lblCriteria = New DataDynamics.ActiveReports.Label()
        Me.lblCountyName = New DataDynamics.ActiveReports.Label()
        Me.lblDate = New DataDynamics.ActiveReports.Label()
        Me.Line2 = New DataDynamics.ActiveReports.Line()
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.Label2 = New DataDynamics.ActiveReports.Label()
        Me.Label3 = New DataDynamics.ActiveReports.Label()
        Me.Label4 = New DataDynamics.ActiveReports.Label()
        Me.Label5 = New DataDynamics.ActiveReports.Label()
        Me.Label6 = New DataDynamics.ActiveReports.Label()
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label()
        Me.Label8 = New DataDynamics.ActiveReports.Label()
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label()
        Me.Label11 = New DataDynamics.ActiveReports.Label()
        Me.Label10 = New DataDynamics.ActiveReports.Label()
        Me.Label15 = New DataDynamics.ActiveReports.Label()
        Me.Label12 = New DataDynamics.ActiveReports.Label()
        Me.Label13 = New DataDynamics.ActiveReports.Label()
        Me.Label14 = New DataDynamics.ActiveReports.Label()
        Me.lblVol = New DataDynamics.ActiveReports.Label()
        Me.lblBlank = New DataDynamics.ActiveReports.Label()
        Me.PageFooter = New DataDynamics.ActiveReports.PageFooter()
        Me.Picture = New DataDynamics.ActiveReports.Picture()
        Me.txtPage = New DataDynamics.ActiveReports.TextBox()
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox()
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox()
        Me.txtLetter = New DataDynamics.ActiveReports.TextBox()
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader()
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPartyID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtGrantee, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.subRelateTo, Me.SubGrantors, Me.txtDocID, Me.txtPartyID, Me.subGrantees, Me.subRelateFrom, Me.Line1, Me.txtCollateral, Me.lblCollateral, Me.pbDuplex, Me.subLegals, Me.txtVol})
        Me.Detail.Height = 0.8503333!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'txtGrantee
        '
        Me.txtGrantee.DataField = "Grantee"
        Me.txtGrantee.Height = 0.1875!
        Me.txtGrantee.Left = 0.062!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtGrantee.Text = Nothing
        Me.txtGrantee.Top = 0.01!
        Me.txtGrantee.Width = 1.75!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Type"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 3.352!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = "Type"
        Me.TextBox2.Top = 0.01!
        Me.TextBox2.Width = 1.398!
        '
        'TextBox3
        '
        Me.TextBox3.CanShrink = True
        Me.TextBox3.DataField = "UCCDesc"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 3.625!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox3.Text = "Description"
        Me.TextBox3.Top = 0.198!
        Me.TextBox3.Width = 1.4375!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "DocNumber"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 4.772!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = "DocNumber"
        Me.TextBox4.Top = 0.01!
        Me.TextBox4.Width = 0.9380002!
        '
        'TextBox5
        '
        Me.TextBox5.CanShrink = True
        Me.TextBox5.DataField = "FileNumber"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 5.125!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox5.Text = "FileNumber"
        Me.TextBox5.Top = 0.198!
        Me.TextBox5.Width = 0.6875!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 6.479!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox6.Text = "8888888888"
        Me.TextBox6.Top = 0.01!
        Me.TextBox6.Width = 0.7079997!
        '
        'TextBox7
        '
        Me.TextBox7.CanShrink = True
        Me.TextBox7.DataField = "Consideration"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 5.812!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox7.Text = "Consideration"
        Me.TextBox7.Top = 0.197!
        Me.TextBox7.Width = 0.8850002!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "Page"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 7.25!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox8.Text = "8888888888"
        Me.TextBox8.Top = 0.01!
        Me.TextBox8.Width = 0.6760001!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "DocumentDate"
        Me.TextBox9.Height = 0.1875!
        Me.TextBox9.Left = 8.072001!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox9.Text = "DocDate"
        Me.TextBox9.Top = 0.0!
        Me.TextBox9.Width = 0.75!
        '
        'TextBox10
        '
        Me.TextBox10.CanShrink = True
        Me.TextBox10.DataField = "RecordDateTime"
        Me.TextBox10.Height = 0.1875!
        Me.TextBox10.Left = 6.697001!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox10.Text = "RecDateTime"
        Me.TextBox10.Top = 0.197!
        Me.TextBox10.Width = 1.552999!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "ReleasedBy"
        Me.TextBox11.Height = 0.1875!
        Me.TextBox11.Left = 8.874001!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox11.Text = "RelsdBy"
        Me.TextBox11.Top = 0.01!
        Me.TextBox11.Width = 1.063!
        '
        'subRelateTo
        '
        Me.subRelateTo.CloseBorder = False
        Me.subRelateTo.Height = 0.063!
        Me.subRelateTo.Left = 0.124!
        Me.subRelateTo.Name = "subRelateTo"
        Me.subRelateTo.Report = Nothing
        Me.subRelateTo.Top = 0.408!
        Me.subRelateTo.Width = 4.813!
        '
        'SubGrantors
        '
        Me.SubGrantors.CloseBorder = False
        Me.SubGrantors.Height = 0.156!
        Me.SubGrantors.Left = 1.937!
        Me.SubGrantors.Name = "SubGrantors"
        Me.SubGrantors.Report = Nothing
        Me.SubGrantors.ReportName = "rptSubParty"
        Me.SubGrantors.Top = 0.01!
        Me.SubGrantors.Width = 1.375!
        '
        'txtDocID
        '
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.1875!
        Me.txtDocID.Left = 1.8125!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Style = "ddo-char-set: 0"
        Me.txtDocID.Text = "TextBox"
        Me.txtDocID.Top = 0.0!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.125!
        '
        'txtPartyID
        '
        Me.txtPartyID.DataField = "PartyID"
        Me.txtPartyID.Height = 0.1875!
        Me.txtPartyID.Left = 1.8125!
        Me.txtPartyID.Name = "txtPartyID"
        Me.txtPartyID.Style = "ddo-char-set: 0"
        Me.txtPartyID.Text = "TextBox"
        Me.txtPartyID.Top = 0.1875!
        Me.txtPartyID.Visible = False
        Me.txtPartyID.Width = 0.125!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.1875!
        Me.subGrantees.Left = 0.062!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.ReportName = "rptSubParty"
        Me.subGrantees.Top = 0.167!
        Me.subGrantees.Width = 1.75!
        '
        'subRelateFrom
        '
        Me.subRelateFrom.CloseBorder = False
        Me.subRelateFrom.Height = 0.063!
        Me.subRelateFrom.Left = 5.062!
        Me.subRelateFrom.Name = "subRelateFrom"
        Me.subRelateFrom.Report = Nothing
        Me.subRelateFrom.Top = 0.408!
        Me.subRelateFrom.Width = 4.813!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 9.9375!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'txtCollateral
        '
        Me.txtCollateral.CanShrink = True
        Me.txtCollateral.DataField = "Collateral"
        Me.txtCollateral.Height = 0.1875!
        Me.txtCollateral.Left = 1.062!
        Me.txtCollateral.Name = "txtCollateral"
        Me.txtCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCollateral.Text = Nothing
        Me.txtCollateral.Top = 0.6379999!
        Me.txtCollateral.Width = 8.875!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.1875!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.125!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 0.642!
        Me.lblCollateral.Width = 0.9375!
        '
        'pbDuplex
        '
        Me.pbDuplex.Height = 0.01!
        Me.pbDuplex.Left = 0.0!
        Me.pbDuplex.Name = "pbDuplex"
        Me.pbDuplex.Size = New System.Drawing.SizeF(6.5!, 0.01!)
        Me.pbDuplex.Top = 0.0!
        Me.pbDuplex.Width = 6.5!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.07299993!
        Me.subLegals.Left = 0.125!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.ReportName = ""
        Me.subLegals.Top = 0.501!
        Me.subLegals.Width = 9.75!
        '
        'txtVol
        '
        Me.txtVol.DataField = "VolCert"
        Me.txtVol.Height = 0.187!
        Me.txtVol.Left = 5.75!
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtVol.Text = "8888888888"
        Me.txtVol.Top = 0.0!
        Me.txtVol.Width = 0.6880002!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line, Me.Label, Me.lblCriteria, Me.lblCountyName, Me.lblDate, Me.Line2, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.BookReportLabel, Me.Label8, Me.PageReportLabel, Me.Label11, Me.Label10, Me.Label15, Me.Label12, Me.Label13, Me.Label14, Me.lblVol})
        Me.PageHeader.Height = 0.9479166!
        Me.PageHeader.Name = "PageHeader"
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 9.9375!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        '
        'Label
        '
        Me.Label.Height = 0.3125!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0625!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Index Report By Grantee"
        Me.Label.Top = 0.0!
        Me.Label.Width = 2.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.2!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 7.1875!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo-" & _
    "char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.0625!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.5625!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.9375!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 9.9375!
        Me.Line2.Y1 = 0.9375!
        Me.Line2.Y2 = 0.9375!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Grantee"
        Me.Label1.Top = 0.75!
        Me.Label1.Width = 1.25!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.937!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Grantor"
        Me.Label2.Top = 0.738!
        Me.Label2.Width = 1.375!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.352!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Type"
        Me.Label3.Top = 0.562!
        Me.Label3.Width = 0.6875!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.625!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Description"
        Me.Label4.Top = 0.75!
        Me.Label4.Width = 0.9375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.75!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Doc #"
        Me.Label5.Top = 0.573!
        Me.Label5.Width = 0.6875!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.125!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "FileNo"
        Me.Label6.Top = 0.75!
        Me.Label6.Width = 0.625!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 6.479!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.573!
        Me.BookReportLabel.Width = 0.7710004!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.812!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "Consideration"
        Me.Label8.Top = 0.7500001!
        Me.Label8.Width = 0.875!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 7.25!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.563!
        Me.PageReportLabel.Width = 0.8220005!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 6.697001!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "RecDateTime"
        Me.Label11.Top = 0.7600001!
        Me.Label11.Width = 1.0!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 8.072001!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "DocDate"
        Me.Label10.Top = 0.562!
        Me.Label10.Width = 0.75!
        '
        'Label15
        '
        Me.Label15.Height = 0.1875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 8.25!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Related"
        Me.Label15.Top = 0.7500001!
        Me.Label15.Visible = False
        Me.Label15.Width = 0.5!
        '
        'Label12
        '
        Me.Label12.Height = 0.1875!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 8.874001!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Released By"
        Me.Label12.Top = 0.562!
        Me.Label12.Width = 0.9375!
        '
        'Label13
        '
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 9.0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Book"
        Me.Label13.Top = 0.75!
        Me.Label13.Visible = False
        Me.Label13.Width = 0.5!
        '
        'Label14
        '
        Me.Label14.Height = 0.1875!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 9.625!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Page"
        Me.Label14.Top = 0.75!
        Me.Label14.Visible = False
        Me.Label14.Width = 0.3125!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.176!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 5.75!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblVol.Text = "Volume"
        Me.lblVol.Top = 0.5840001!
        Me.lblVol.Width = 0.7289999!
        '
        'lblBlank
        '
        Me.lblBlank.Height = 0.06200001!
        Me.lblBlank.HyperLink = Nothing
        Me.lblBlank.Left = 2.5!
        Me.lblBlank.Name = "lblBlank"
        Me.lblBlank.Style = "color: Transparent; font-family: Tahoma; font-size: 8.25pt; font-weight: normal; t" & _
    "ext-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.lblBlank.Text = "The next group of records begins on the following page."
        Me.lblBlank.Top = 0.0!
        Me.lblBlank.Width = 5.0!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf, Me.txtLetter})
        Me.PageFooter.Height = 0.4583333!
        Me.PageFooter.Name = "PageFooter"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0625!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = DataDynamics.ActiveReports.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.145833!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPage.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.645833!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 8.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtLetter
        '
        Me.txtLetter.Height = 0.3125!
        Me.txtLetter.Left = 4.75!
        Me.txtLetter.Name = "txtLetter"
        Me.txtLetter.Style = "font-family: Tahoma; font-size: 14.25pt; font-weight: bold; text-align: center; dd" & _
    "o-char-set: 0"
        Me.txtLetter.Text = Nothing
        Me.txtLetter.Top = 0.0625!
        Me.txtLetter.Width = 0.5!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.lblBlank})
        Me.GroupHeader1.DataField = "granteeinitial"
        Me.GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
        Me.GroupHeader1.Height = 0.05208334!
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptIndexByGrantee
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPartyID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' No handling here. Field values come from the DataField bindings on the bound DataSource.
    ''' </summary>
    Private Sub rptIndexByGrantee_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

    End Sub

    Private Sub rptIndexByGrantee_PageEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PageEnd

    End Sub

    Private Sub rptIndexByGrantee_PageStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PageStart
        ' Counts pages as they start. ReportStart resets it to 0, and the duplex logic uses its
        ' parity.
        iCurrentPageNumber = iCurrentPageNumber + 1
        ' The letter comes from txtGrantee when the page starts, so it belongs to the row most
        ' recently bound.
        sLetter = Left(txtGrantee.Text, 1).ToUpper

        ' The first page never passes this test, so PageStart does not call HideHeader for it.
        If bDuplex AndAlso iCurrentPageNumber > 1 Then
            ' With duplex on, an even-numbered page that opens a new letter gets its header
            ' hidden. Every other page gets the header back, because HideHeader(True) would
            ' otherwise carry over to later pages.
            If sLetter <> sPrevLetter AndAlso (iCurrentPageNumber Mod 2) = 0 Then
                HideHeader(True)

            Else
                HideHeader(False)

            End If
        End If

    End Sub

    Private Sub rptIndexByGrantee_ReportEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

    End Sub

    ''' <summary>
    ''' Both relate sub-reports get their instances and titles only here. Detail_Format just sets
    ''' their DataSource, so these assignments must happen before the first detail row.
    ''' </summary>
    Private Sub rptIndexByGrantee_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim oSR As New rptSubFNRRelated
        oSR.SetTitle("Relates To:")
        Me.subRelateTo.Report = oSR
        oSR = New rptSubFNRRelated
        oSR.SetTitle("Relates From:")
        Me.subRelateFrom.Report = oSR

        ' The county caption, like the other options below, comes from GetOption by key.
        lblCountyName.Text = GetOption("county_name")
        ' "Long Date" and "Short Time" are VB named formats, so the output follows the machine's
        ' culture.
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        SubGrantors.Report = New rptSubParty
        subGrantees.Report = New rptSubParty

        ' This first legals instance is replaced in Detail_Format only on rows where legals are
        ' shown. On other rows the sub-report is just hidden.
        subLegals.Report = New rptSubIRLegals
        iCurrentPageNumber = 0

        ' Only the exact string "yes" selects seconds. Any other value, including an empty one,
        ' gives the shorter format.
        If GetOption("use_long_time_format") = "yes" Then
            TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox10.OutputFormat = "M/d/yyyy h:mm tt"
        End If

        ' Only the exact value "yes" shows the Volume column. The header caption then comes from
        ' the volcert_display option.
        If GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        ' The captions of the Book and Page header columns take their text from BookLabel and
        ' PageLabel.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

    End Sub
    ''' <summary>
    ''' Letter change on an odd page restores FirstDetail. On an even page, and on every page with
    ''' the same letter, the group is left at None.
    ''' </summary>
    Private Sub Detail_AfterPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.AfterPrint
        ' sLetter still holds the letter seen when the current page started. The row that was just
        ' printed is compared against it.
        If sLetter <> Left(txtGrantee.Text, 1).ToUpper Then
            If bDuplex Then
                GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
                ' This branch is empty, so on an even page the None set just above stays in place.
                If (iCurrentPageNumber Mod 2) = 0 Then
                Else
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
                End If

            End If

        Else
            If bDuplex Then
                GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
            End If
        End If
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint

    End Sub
    ''' <summary>
    ''' Runs once per detail record. It reads the matching Documents row, fills five tables over one
    ''' connection and binds them to the sub-reports. It then sets the collateral, page-break,
    ''' shading and bookmark state for the row. Finally it records the letter for the next call.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Detail.Format

        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim dtrow As DataRow
        Dim dtGrantor, dtGrantee, dtRelated, dtRelates, dtLegals As New DataTable

        ' CLng works on the bound DocID value, so the row must carry a DocID that converts to a
        ' number.
        Dim lDocID As Long = CLng(txtDocID.Value)
        ' Appending "" turns a Nothing Text into "". Val then returns 0 instead of throwing.
        Dim lPartyID As Long = Val(txtPartyID.Text & "")
        ' Disabled for every row. Only the letter-change branch below turns it back on.
        pbDuplex.Enabled = False
        Dim i As Integer = PageNumber

        ' this prevents some weird blank page after each detail line's data after page breaks
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            ' dtrow is used only for Collateral and DocNumber further down. The query keys come
            ' from the bound hidden text boxes instead.
            dtrow = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)
            iDocCount += 1
            ' A new connection is opened and closed for each detail row, and all of the queries
            ' below share it.
            cn.ConnectionString = DBConStr


            cn.Open()
            cmd.Connection = cn
            ' Drops this row's own PartyID, so the grantee sub-report lists only the other parties
            ' on the document.
            cmd.CommandText = "Select DocID, PartyName From Parties Where DocID = ? And PartyType = 2 AND PartyID <> ? Order by SortOrder"
            ' OLE DB parameters bind by position, not by name. The AddWithValue calls must follow
            ' the order of the ? marks.
            cmd.Parameters.AddWithValue("DocID", lDocID)
            cmd.Parameters.AddWithValue("PartyID", lPartyID)

            da.SelectCommand = cmd
            ' The connection is already open, so Fill leaves it open for the queries that follow.
            da.Fill(dtGrantee)

            ' PartyType 1 rows have no PartyID filter, so every grantor on the document is listed.
            ' SubGrantors sits under the Grantor column heading.
            cmd.CommandText = "Select DocID, PartyName From Parties Where DocID = ? And PartyType = 1 Order by SortOrder"
            ' The command object is reused, so the old parameters must be cleared first. Otherwise
            ' they would bind to the ? marks of the new query.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("DocID", lDocID)

            da.SelectCommand = cmd
            da.Fill(dtGrantor)

            Dim sSQL As String
            ' The first half of the UNION returns related entries that have no linked document
            ' (RelatedDocID <= 0), using their stored number, book and page with an empty
            ' instrument name. The second half joins linked documents to their primary instrument.
            ' UNION drops duplicate rows. This query and the next pass through SQLCompat; the
            ' party and legals queries do not.
            sSQL = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, " & _
            "RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID FROM RelatedDocs WHERE RelatedDocs.DocID = " & _
            "? AND RelatedDocs.RelatedDocID <= 0 UNION SELECT RelatedDocs.DocID, Documents.DocNumber, " & _
            "DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " & _
            "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND " & _
            "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
            "WHERE RelatedDocs.DocID = ?"
            cmd.CommandText = SQLCompat(sSQL)
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("DocID", lDocID)
            ' The UNION has two ? marks, and both take this document's ID. The parameter name has
            ' no effect on binding.
            cmd.Parameters.AddWithValue("RelatedDocID", lDocID)
            da.SelectCommand = cmd
            da.Fill(dtRelated)

            ' RIGHT('000…' + x, 20) left-pads text numbers so they sort by numeric value. For
            ' example, '95' becomes '…0095' and sorts before '…0100'.
            sSQL = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, " & _
            "PrimaryID, RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, " & _
            "RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, " & _
            "RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, " & _
            "RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
            "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND " & _
            "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
            "WHERE RelatedDocs.RelatedDocID IN (?) " & _
            "ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"
            cmd.CommandText = SQLCompat(sSQL)
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("DocID", lDocID)
            da.SelectCommand = cmd
            da.Fill(dtRelates)

            ' The LEFT JOINs keep legals that have no city or subdivision. CityName and
            ' SubdivisionName are then null for those rows.
            cmd.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, " & _
            "Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, Legals.Custom3, Cities.CityName, " & _
            "Subdivisions.SubdivisionName FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN " & _
            "Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID = ? " & _
            "ORDER BY Legals.Sort"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("DocID", lDocID)
            da.SelectCommand = cmd
            da.Fill(dtLegals)

            ' The DataTables keep their rows after the connection closes, because Fill copies the
            ' rows into them.
            cmd.Dispose()
            cn.Close()
            cn.Dispose()

            ' Each row gets new party sub-report instances, bound to that row's tables.
            subGrantees.Report = New rptSubParty
            ' A fresh instance is created for every row rather than rebinding the one from
            ' ReportStart.
            subGrantees.Report.DataSource = dtGrantee

            SubGrantors.Report = New rptSubParty
            SubGrantors.Report.DataSource = dtGrantor
            ' The relate sub-reports keep the instances and titles set in ReportStart. Only their
            ' data changes from row to row.
            subRelateTo.Report.DataSource = dtRelated
            subRelateFrom.Report.DataSource = dtRelates

            ' Legals are shown only when the option is on and rows exist. An empty result hides
            ' the sub-report.
            If ShowLegals AndAlso dtLegals.Rows.Count > 0 Then
                subLegals.Visible = True
                subLegals.Report = New rptSubIRLegals
                subLegals.Report.DataSource = dtLegals
            Else
                subLegals.Visible = False
            End If

            ' Each relate sub-report is hidden when its table is empty, so its title from
            ' ReportStart does not print over an empty list.
            If dtRelated.Rows.Count > 0 Then
                subRelateTo.Visible = True
            Else
                subRelateTo.Visible = False
            End If

            If dtRelates.Rows.Count > 0 Then
                subRelateFrom.Visible = True
            Else
                subRelateFrom.Visible = False
            End If

            ' Advanced only after a row has been read. Skipped calls leave dtrow Nothing, and the
            ' row-dependent parts below are then skipped.
            mRow += 1

        End If

        ' VB's & turns a DBNull Collateral value into "". Null and empty values therefore both
        ' hide the label and the text box.
        If Not dtrow Is Nothing AndAlso (ShowCollateralInfo And dtrow("Collateral") & "" <> "") Then
            Me.txtCollateral.Visible = True
            Me.lblCollateral.Visible = True
        Else
            Me.txtCollateral.Visible = False
            Me.lblCollateral.Visible = False
        End If

        ' group detail lines changed
        If Me.PageBreakByLetter Then
            ' sPrevLetter is updated at the end of every Format. A change is therefore seen only
            ' on the first row formatted after PageStart picks up a new letter.
            If sLetter <> sPrevLetter Then
                ' Nothing in this class sets GroupHeader1.NewPage back. After the first change it
                ' stays Before for later groups.
                GroupHeader1.NewPage = DataDynamics.ActiveReports.NewPage.Before
                If bDuplex Then
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None
                    ' On an even page count the detail's own page break is enabled as well as the
                    ' group's, so the new letter starts one page later.
                    If (iCurrentPageNumber Mod 2) = 0 Then
                        pbDuplex.Enabled = True
                    Else
                        GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.FirstDetail
                    End If

                End If
            Else
                ' This is the only assignment to Detail.NewPage in the class.
                Detail.NewPage = DataDynamics.ActiveReports.NewPage.None
                If bDuplex Then
                    GroupHeader1.GroupKeepTogether = DataDynamics.ActiveReports.GroupKeepTogether.None

                End If
            End If
        End If

        ' here is where alternating coloring for records could be done
        If Me.DoShading Then
            ' Checks whether mRow is even. mRow has already been incremented, so row 1 prints
            ' white, row 2 grey, row 3 white.
            If mRow / 2 = Int(mRow / 2) Then
                ' Every row sets one of the two colours, so no shading carries over from the
                ' previous row.
                Me.Detail.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Me.Detail.BackColor = Color.White
            End If
        Else
            ' Without shading, a rule separates the rows instead. Once it is shown it stays
            ' visible for the rest of the run.
            Line1.Visible = True
        End If
        If Not dtrow Is Nothing Then
            ' One bookmark for each row read, with text such as "Doc #12345" built from DocNumber.
            Me.Detail.AddBookmark("Doc #" & dtrow("DocNumber"))
        End If
        ' Reapplied on every row from bKeepTogether, which defaults to True.
        Me.Detail.KeepTogether = bKeepTogether
        ' Stored so that the next Format call can tell whether PageStart picked up a different
        ' letter.
        sPrevLetter = sLetter

    End Sub
    ''' <summary>
    ''' Shows or hides the header labels and lines, and the footer letter, together. A hidden page
    ''' then prints only the body and the page-number footer.
    ''' </summary>
    Sub HideHeader(ByVal Hide As Boolean)

        ' Sets 22 header and footer controls from one flag. lblVol is not among them, so its
        ' visibility stays as ReportStart set it.
        Label.Visible = Not Hide
        lblDate.Visible = Not Hide
        lblCountyName.Visible = Not Hide
        lblCriteria.Visible = Not Hide
        Line.Visible = Not Hide
        Label1.Visible = Not Hide
        Label2.Visible = Not Hide
        Label3.Visible = Not Hide
        Label4.Visible = Not Hide
        Label5.Visible = Not Hide
        Label6.Visible = Not Hide
        BookReportLabel.Visible = Not Hide
        Label8.Visible = Not Hide
        PageReportLabel.Visible = Not Hide
        Label10.Visible = Not Hide
        Label11.Visible = Not Hide
        Label12.Visible = Not Hide
        ' Label13, Label14 and Label15 start hidden in the designer. Passing False here makes them
        ' visible as well.
        Label13.Visible = Not Hide
        Label14.Visible = Not Hide
        Label15.Visible = Not Hide
        Line2.Visible = Not Hide
        txtLetter.Visible = Not Hide
    End Sub


    ''' <summary>
    ''' This runs before each footer prints, so the text is rebuilt for every page.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter.BeforePrint
        ' txtPage runs across the whole report, and txtPageCount holds the total. Both are hidden
        ' and only feed this text, e.g. "Page 3 of 12".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
        ' Counts the footers printed. Nothing else in this class reads it.
        iPageCount += 1
    End Sub
    Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter.Format

    End Sub
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.BeforePrint
    End Sub
    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.Format
        If PageBreakByLetter Then
            ' The header letter comes from the grantee bound when the header is formatted. Without
            ' letter page breaks it is blank.
            txtLetter.Text = Left(txtGrantee.Text, 1).ToUpper
        Else
            txtLetter.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' There is no Handles clause, so this declaration is not wired to any event.
    ''' </summary>
    Private Sub GroupFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

    End Sub
    ''' <summary>
    ''' The body is empty, so calling this has no effect.
    ''' </summary>
    Public Sub InsertPagesBetweenGroups()

    End Sub
End Class
