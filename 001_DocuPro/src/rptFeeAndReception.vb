''' <summary>
''' Landscape fee-and-reception report. Callers set the public Show and Do flags and CriteriaString
''' before it runs. ReportStart reads those flags to build the subreports and hide columns, and
''' Detail_Format reads them again for each document row.
''' </summary>
Public Class rptFeeAndReception
    Inherits DataDynamics.ActiveReports.ActiveReport

    'Properties
    Public ShowAllParties As Boolean
    ''' <summary>
    ''' ShowAllParties, ShowAddresses, ShowLegals, ShowRelated, ShowAcctBreakdown, ShowNotes,
    ''' ShowAssessorInfo, ShowCollateralInfo, ShowClasses and ShowExtendedFields are read in both
    ''' ReportStart and Detail_Format. ShowFullReturnTo, ShowConsideration, ShowReturnDate and
    ''' ShowDisclaimer are read only in ReportStart.
    ''' </summary>
    Public ShowLegals As Boolean
    Public ShowRelated As Boolean
    Public ShowNotes As Boolean
    Public ShowFullReturnTo As Boolean
    Public ShowExtendedFields As Boolean
    Public ShowCollateralInfo As Boolean
    Public ShowAssessorInfo As Boolean
    Public ShowAddresses As Boolean
    ''' <summary>
    ''' Copied unchanged into lblCriteria once, in ReportStart.
    ''' </summary>
    Public CriteriaString As String
    Public DoShading As Boolean
    Public ShowDisclaimer As Boolean
    Public ShowClasses As Boolean
    Public ShowAcctBreakdown As Boolean
    ''' <summary>
    ''' When True, ReportStart enlarges the header and skips all column and subreport setup.
    ''' Detail_Format then skips binding, layout and the bookmark, but it still adds each row to the
    ''' totals.
    ''' </summary>
    Public NoResults As Boolean
    Public ShowConsideration As Boolean
    Public ShowReturnDate As Boolean

    ' Keeps track of our current detail
    Private mRow As Integer = 0

    'Track totals
    Dim iDocCount As Integer
    ''' <summary>
    ''' These running totals grow in Detail_Format and are written to the summary box by
    ''' GroupFooter1_Format. Nothing in this class resets them to zero.
    ''' </summary>
    Dim iPageCount As Integer

    ''' <summary>
    ''' InitializeComponent creates and places these controls like the ones below.
    ''' </summary>
    Friend WithEvents txtCollateral As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblCollateral As DataDynamics.ActiveReports.Label
    Friend WithEvents txtAssessor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblAssessor As DataDynamics.ActiveReports.Label
    Friend WithEvents txtDisclaimer As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtClasses As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblClasses As DataDynamics.ActiveReports.Label
    Private WithEvents lblNoData As DataDynamics.ActiveReports.Label
    Private WithEvents subAccounts As DataDynamics.ActiveReports.SubReport
    Private WithEvents txtReturnDate As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label19 As DataDynamics.ActiveReports.Label
    Private WithEvents txtVol As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblVol As DataDynamics.ActiveReports.Label

    ''' <summary>
    ''' Sum of the Fees column, kept as a Double so fractional amounts are not rounded away.
    ''' </summary>
    Dim dTotalFees As Double

    ''' <summary>
    ''' Builds every section and control through InitializeComponent. No flags are read here, so
    ''' callers can set them after construction.
    ''' </summary>
    Public Sub New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' InitializeComponent adds the sections in this order: page header, empty group header,
    ''' detail, the group footer with the totals, then the page footer.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    Private Label As DataDynamics.ActiveReports.Label
    Private Label1 As DataDynamics.ActiveReports.Label
    Private Label2 As DataDynamics.ActiveReports.Label
    Private Label3 As DataDynamics.ActiveReports.Label
    Private Label4 As DataDynamics.ActiveReports.Label
    Private Label5 As DataDynamics.ActiveReports.Label
    Private lblCountyName As DataDynamics.ActiveReports.Label
    Private lblDate As DataDynamics.ActiveReports.Label
    Private lblCriteria As DataDynamics.ActiveReports.Label
    Private Line As DataDynamics.ActiveReports.Line
    Private Label6 As DataDynamics.ActiveReports.Label
    Private BookReportLabel As DataDynamics.ActiveReports.Label
    Private PageReportLabel As DataDynamics.ActiveReports.Label
    Private Label9 As DataDynamics.ActiveReports.Label
    Private Label10 As DataDynamics.ActiveReports.Label
    Private Label11 As DataDynamics.ActiveReports.Label
    Private Label12 As DataDynamics.ActiveReports.Label
    Private Label14 As DataDynamics.ActiveReports.Label
    Private Label15 As DataDynamics.ActiveReports.Label
    Private Line2 As DataDynamics.ActiveReports.Line
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private txtReturnTo As DataDynamics.ActiveReports.TextBox
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private subGrantors As DataDynamics.ActiveReports.SubReport
    Private subGrantees As DataDynamics.ActiveReports.SubReport
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private subLegals As DataDynamics.ActiveReports.SubReport
    Private subRelateTo As DataDynamics.ActiveReports.SubReport
    Private subRelateFrom As DataDynamics.ActiveReports.SubReport
    Private txtNotes As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private TextBox14 As DataDynamics.ActiveReports.TextBox
    Private lblNotes As DataDynamics.ActiveReports.Label
    Private rtfExtended As DataDynamics.ActiveReports.RichTextBox
    Private subGrantorInfo As DataDynamics.ActiveReports.SubReport
    Private subGranteeInfo As DataDynamics.ActiveReports.SubReport
    Private Shape As DataDynamics.ActiveReports.Shape
    Private Label13 As DataDynamics.ActiveReports.Label
    Private Label16 As DataDynamics.ActiveReports.Label
    Private Label17 As DataDynamics.ActiveReports.Label
    Private Label18 As DataDynamics.ActiveReports.Label
    Private txtTotalDocs As DataDynamics.ActiveReports.TextBox
    Private txtTotalPages As DataDynamics.ActiveReports.TextBox
    Private txtTotalFees As DataDynamics.ActiveReports.TextBox
    Private Picture As DataDynamics.ActiveReports.Picture
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtPageCount As DataDynamics.ActiveReports.TextBox
    Private txtPageOf As DataDynamics.ActiveReports.TextBox
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptFeeAndReception))
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.txtReturnTo = New DataDynamics.ActiveReports.TextBox
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
        Me.subGrantors = New DataDynamics.ActiveReports.SubReport
        Me.subGrantees = New DataDynamics.ActiveReports.SubReport
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.subLegals = New DataDynamics.ActiveReports.SubReport
        Me.subRelateTo = New DataDynamics.ActiveReports.SubReport
        Me.subRelateFrom = New DataDynamics.ActiveReports.SubReport
        Me.txtNotes = New DataDynamics.ActiveReports.TextBox
        Me.TextBox13 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox14 = New DataDynamics.ActiveReports.TextBox
        Me.lblNotes = New DataDynamics.ActiveReports.Label
        Me.subGrantorInfo = New DataDynamics.ActiveReports.SubReport
        Me.subGranteeInfo = New DataDynamics.ActiveReports.SubReport
        Me.txtCollateral = New DataDynamics.ActiveReports.TextBox
        Me.lblCollateral = New DataDynamics.ActiveReports.Label
        Me.txtAssessor = New DataDynamics.ActiveReports.TextBox
        Me.lblAssessor = New DataDynamics.ActiveReports.Label
        Me.rtfExtended = New DataDynamics.ActiveReports.RichTextBox
        Me.txtClasses = New DataDynamics.ActiveReports.TextBox
        Me.lblClasses = New DataDynamics.ActiveReports.Label
        Me.subAccounts = New DataDynamics.ActiveReports.SubReport
        Me.txtReturnDate = New DataDynamics.ActiveReports.TextBox
        Me.txtVol = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader
        Me.Label = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.Line = New DataDynamics.ActiveReports.Line
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label12 = New DataDynamics.ActiveReports.Label
        Me.Label14 = New DataDynamics.ActiveReports.Label
        Me.Label15 = New DataDynamics.ActiveReports.Label
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.lblNoData = New DataDynamics.ActiveReports.Label
        Me.Label19 = New DataDynamics.ActiveReports.Label
        Me.lblVol = New DataDynamics.ActiveReports.Label
        Me.PageFooter = New DataDynamics.ActiveReports.PageFooter
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.Shape = New DataDynamics.ActiveReports.Shape
        Me.Label13 = New DataDynamics.ActiveReports.Label
        Me.Label16 = New DataDynamics.ActiveReports.Label
        Me.Label17 = New DataDynamics.ActiveReports.Label
        Me.Label18 = New DataDynamics.ActiveReports.Label
        Me.txtTotalDocs = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalPages = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalFees = New DataDynamics.ActiveReports.TextBox
        Me.txtDisclaimer = New DataDynamics.ActiveReports.TextBox
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReturnDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.TextBox11, Me.txtReturnTo, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.subGrantors, Me.subGrantees, Me.TextBox9, Me.Line1, Me.subLegals, Me.subRelateTo, Me.subRelateFrom, Me.txtNotes, Me.TextBox13, Me.TextBox14, Me.lblNotes, Me.subGrantorInfo, Me.subGranteeInfo, Me.txtCollateral, Me.lblCollateral, Me.txtAssessor, Me.lblAssessor, Me.rtfExtended, Me.txtClasses, Me.lblClasses, Me.subAccounts, Me.txtReturnDate, Me.txtVol})
        Me.Detail.Height = 1.521!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'TextBox11
        '
        Me.TextBox11.CanGrow = False
        Me.TextBox11.DataField = "FileNumber"
        Me.TextBox11.Height = 0.188!
        Me.TextBox11.Left = 6.393!
        Me.TextBox11.MultiLine = False
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.0!
        Me.TextBox11.Width = 1.298!
        '
        'txtReturnTo
        '
        Me.txtReturnTo.DataField = "ReturnTo"
        Me.txtReturnTo.Height = 0.4375!
        Me.txtReturnTo.Left = 7.73!
        Me.txtReturnTo.Name = "txtReturnTo"
        Me.txtReturnTo.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtReturnTo.Text = Nothing
        Me.txtReturnTo.Top = 0.0!
        Me.txtReturnTo.Width = 1.4995!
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
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.062!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.25!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "DocumentDate"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 2.312!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.625!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.188!
        Me.TextBox3.Left = 0.1875!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.1875!
        Me.TextBox3.Width = 2.4!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.188!
        Me.TextBox4.Left = 2.6875!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; vertical-align: middle; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.1875!
        Me.TextBox4.Width = 2.4!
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
        Me.TextBox5.Width = 1.3855!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 5.014!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 0.7179995!
        '
        'TextBox7
        '
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "Page"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 5.741!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.652!
        '
        'TextBox8
        '
        Me.TextBox8.CanGrow = False
        Me.TextBox8.DataField = "Fees"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 9.375!
        Me.TextBox8.MultiLine = False
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.0!
        Me.TextBox8.Width = 0.572917!
        '
        'subGrantors
        '
        Me.subGrantors.CloseBorder = False
        Me.subGrantors.Height = 0.031!
        Me.subGrantors.Left = 0.1875!
        Me.subGrantors.Name = "subGrantors"
        Me.subGrantors.Report = Nothing
        Me.subGrantors.ReportName = "rptSubFNRParty"
        Me.subGrantors.Top = 0.4375!
        Me.subGrantors.Width = 2.4!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.031!
        Me.subGrantees.Left = 2.6875!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.ReportName = "rptSubFNRParty"
        Me.subGrantees.Top = 0.4375!
        Me.subGrantees.Width = 2.4!
        '
        'TextBox9
        '
        Me.TextBox9.CanGrow = False
        Me.TextBox9.DataField = "ReceivedFrom"
        Me.TextBox9.Height = 0.1875!
        Me.TextBox9.Left = 6.753!
        Me.TextBox9.MultiLine = False
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox9.Text = Nothing
        Me.TextBox9.Top = 0.188!
        Me.TextBox9.Width = 0.9379997!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = -2.220446E-16!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = -2.220446E-16!
        Me.Line1.X2 = 9.875!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.047375!
        Me.subLegals.Left = 0.1875!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.Top = 0.5!
        Me.subLegals.Width = 9.5!
        '
        'subRelateTo
        '
        Me.subRelateTo.CloseBorder = False
        Me.subRelateTo.Height = 0.063!
        Me.subRelateTo.Left = 0.188!
        Me.subRelateTo.Name = "subRelateTo"
        Me.subRelateTo.Report = Nothing
        Me.subRelateTo.Top = 0.75!
        Me.subRelateTo.Width = 4.75!
        '
        'subRelateFrom
        '
        Me.subRelateFrom.CloseBorder = False
        Me.subRelateFrom.Height = 0.063!
        Me.subRelateFrom.Left = 4.938!
        Me.subRelateFrom.Name = "subRelateFrom"
        Me.subRelateFrom.Report = Nothing
        Me.subRelateFrom.Top = 0.75!
        Me.subRelateFrom.Width = 4.75!
        '
        'txtNotes
        '
        Me.txtNotes.CanShrink = True
        Me.txtNotes.DataField = "Notes"
        Me.txtNotes.Height = 0.125!
        Me.txtNotes.Left = 0.625!
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtNotes.Text = Nothing
        Me.txtNotes.Top = 0.875!
        Me.txtNotes.Width = 9.313!
        '
        'TextBox13
        '
        Me.TextBox13.CanGrow = False
        Me.TextBox13.CanShrink = True
        Me.TextBox13.DataField = "Consideration"
        Me.TextBox13.Height = 0.1875!
        Me.TextBox13.Left = 5.107!
        Me.TextBox13.MultiLine = False
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.187!
        Me.TextBox13.Width = 0.8125!
        '
        'TextBox14
        '
        Me.TextBox14.CanGrow = False
        Me.TextBox14.CanShrink = True
        Me.TextBox14.DataField = "UCCDesc"
        Me.TextBox14.Height = 0.1875!
        Me.TextBox14.Left = 5.982!
        Me.TextBox14.MultiLine = False
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.187!
        Me.TextBox14.Width = 0.7609997!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.15625!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 0.188!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.Top = 0.85!
        Me.lblNotes.Width = 0.4375!
        '
        'subGrantorInfo
        '
        Me.subGrantorInfo.CloseBorder = False
        Me.subGrantorInfo.Height = 0.063!
        Me.subGrantorInfo.Left = 0.163!
        Me.subGrantorInfo.Name = "subGrantorInfo"
        Me.subGrantorInfo.Report = Nothing
        Me.subGrantorInfo.ReportName = "rptSubFNRParty"
        Me.subGrantorInfo.Top = 0.187!
        Me.subGrantorInfo.Width = 2.4!
        '
        'subGranteeInfo
        '
        Me.subGranteeInfo.CloseBorder = False
        Me.subGranteeInfo.Height = 0.063!
        Me.subGranteeInfo.Left = 2.6875!
        Me.subGranteeInfo.Name = "subGranteeInfo"
        Me.subGranteeInfo.Report = Nothing
        Me.subGranteeInfo.ReportName = "rptSubFNRParty"
        Me.subGranteeInfo.Top = 0.1875!
        Me.subGranteeInfo.Width = 2.4!
        '
        'txtCollateral
        '
        Me.txtCollateral.CanShrink = True
        Me.txtCollateral.DataField = "Collateral"
        Me.txtCollateral.Height = 0.125!
        Me.txtCollateral.Left = 1.188!
        Me.txtCollateral.Name = "txtCollateral"
        Me.txtCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCollateral.Text = Nothing
        Me.txtCollateral.Top = 1.063!
        Me.txtCollateral.Width = 8.75!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.125!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.188!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 1.063!
        Me.lblCollateral.Width = 0.9375!
        '
        'txtAssessor
        '
        Me.txtAssessor.CanShrink = True
        Me.txtAssessor.DataField = "AssessorNumbers"
        Me.txtAssessor.Height = 0.125!
        Me.txtAssessor.Left = 0.9375!
        Me.txtAssessor.Name = "txtAssessor"
        Me.txtAssessor.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtAssessor.Text = Nothing
        Me.txtAssessor.Top = 0.625!
        Me.txtAssessor.Width = 8.9375!
        '
        'lblAssessor
        '
        Me.lblAssessor.Height = 0.125!
        Me.lblAssessor.HyperLink = Nothing
        Me.lblAssessor.Left = 0.1875!
        Me.lblAssessor.Name = "lblAssessor"
        Me.lblAssessor.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblAssessor.Text = "Assessor #"
        Me.lblAssessor.Top = 0.625!
        Me.lblAssessor.Width = 0.75!
        '
        'rtfExtended
        '
        Me.rtfExtended.AutoReplaceFields = True
        Me.rtfExtended.CanShrink = True
        Me.rtfExtended.DataField = "Extended"
        Me.rtfExtended.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rtfExtended.Height = 0.0625!
        Me.rtfExtended.Left = 0.1875!
        Me.rtfExtended.Name = "rtfExtended"
        Me.rtfExtended.RTF = resources.GetString("rtfExtended.RTF")
        Me.rtfExtended.Top = 1.375!
        Me.rtfExtended.Width = 9.75!
        '
        'txtClasses
        '
        Me.txtClasses.CanShrink = True
        Me.txtClasses.DataField = "Classes"
        Me.txtClasses.Height = 0.125!
        Me.txtClasses.Left = 0.8125!
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtClasses.Text = Nothing
        Me.txtClasses.Top = 1.25!
        Me.txtClasses.Width = 9.125!
        '
        'lblClasses
        '
        Me.lblClasses.Height = 0.125!
        Me.lblClasses.HyperLink = Nothing
        Me.lblClasses.Left = 0.1875!
        Me.lblClasses.Name = "lblClasses"
        Me.lblClasses.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblClasses.Text = "Classes:"
        Me.lblClasses.Top = 1.25!
        Me.lblClasses.Width = 0.575!
        '
        'subAccounts
        '
        Me.subAccounts.CloseBorder = False
        Me.subAccounts.Height = 0.01999998!
        Me.subAccounts.Left = 6.95!
        Me.subAccounts.Name = "subAccounts"
        Me.subAccounts.Report = Nothing
        Me.subAccounts.ReportName = "SubReport1"
        Me.subAccounts.Top = 1.501!
        Me.subAccounts.Width = 3.0!
        '
        'txtReturnDate
        '
        Me.txtReturnDate.DataField = "DateReturned"
        Me.txtReturnDate.Height = 0.1666667!
        Me.txtReturnDate.Left = 9.25!
        Me.txtReturnDate.Name = "txtReturnDate"
        Me.txtReturnDate.OutputFormat = resources.GetString("txtReturnDate.OutputFormat")
        Me.txtReturnDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtReturnDate.Text = Nothing
        Me.txtReturnDate.Top = 0.209!
        Me.txtReturnDate.Width = 0.6949997!
        '
        'txtVol
        '
        Me.txtVol.DataField = "VolCert"
        Me.txtVol.Height = 0.176!
        Me.txtVol.Left = 4.323!
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtVol.Text = Nothing
        Me.txtVol.Top = 0.011!
        Me.txtVol.Width = 0.6910004!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.lblCountyName, Me.lblDate, Me.lblCriteria, Me.Line, Me.Label6, Me.BookReportLabel, Me.PageReportLabel, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label14, Me.Label15, Me.Line2, Me.lblNoData, Me.Label19, Me.lblVol})
        Me.PageHeader.Height = 0.9166667!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label
        '
        Me.Label.Height = 0.15625!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0625!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Doc #"
        Me.Label.Top = 0.625!
        Me.Label.Width = 1.0!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.062!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Recorded"
        Me.Label1.Top = 0.625!
        Me.Label1.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.3125!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Doc Date"
        Me.Label2.Top = 0.625!
        Me.Label2.Width = 0.5625!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.1875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Grantor"
        Me.Label3.Top = 0.75!
        Me.Label3.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.6875!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Grantee"
        Me.Label4.Top = 0.75!
        Me.Label4.Width = 1.0!
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0625!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Fee and Reception by Document"
        Me.Label5.Top = 0.0625!
        Me.Label5.Width = 3.0625!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.0625!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.5625!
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
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 2.9375!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Type"
        Me.Label6.Top = 0.625!
        Me.Label6.Width = 1.0!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.15625!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 5.014!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.625!
        Me.BookReportLabel.Width = 0.7180004!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.15625!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 5.741!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.625!
        Me.PageReportLabel.Width = 0.704!
        '
        'Label9
        '
        Me.Label9.Height = 0.15625!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 9.375!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label9.Text = "Fees"
        Me.Label9.Top = 0.625!
        Me.Label9.Width = 0.5625!
        '
        'Label10
        '
        Me.Label10.Height = 0.15625!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 6.753!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Received From"
        Me.Label10.Top = 0.7500001!
        Me.Label10.Width = 1.063!
        '
        'Label11
        '
        Me.Label11.Height = 0.15625!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 7.73!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "Return To"
        Me.Label11.Top = 0.625!
        Me.Label11.Width = 1.0625!
        '
        'Label12
        '
        Me.Label12.Height = 0.15625!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 6.445!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "File #"
        Me.Label12.Top = 0.625!
        Me.Label12.Width = 0.4375!
        '
        'Label14
        '
        Me.Label14.Height = 0.15625!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 5.107!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Consideration"
        Me.Label14.Top = 0.7500001!
        Me.Label14.Width = 0.875!
        '
        'Label15
        '
        Me.Label15.Height = 0.15625!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 6.012!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Descr"
        Me.Label15.Top = 0.7500001!
        Me.Label15.Width = 0.573!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.90625!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 9.9375!
        Me.Line2.Y1 = 0.90625!
        Me.Line2.Y2 = 0.90625!
        '
        'lblNoData
        '
        Me.lblNoData.Height = 0.1979167!
        Me.lblNoData.HyperLink = Nothing
        Me.lblNoData.Left = 3.614!
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNoData.Text = "No records found for the specified range."
        Me.lblNoData.Top = 0.062!
        Me.lblNoData.Visible = False
        Me.lblNoData.Width = 3.136001!
        '
        'Label19
        '
        Me.Label19.Height = 0.1454167!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 9.185!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label19.Text = "Return Date"
        Me.Label19.Top = 0.7500001!
        Me.Label19.Width = 0.7397499!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.156!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 4.323!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblVol.Text = "Vol"
        Me.lblVol.Top = 0.625!
        Me.lblVol.Width = 0.6269999!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter.Height = 0.4472222!
        Me.PageFooter.Name = "PageFooter"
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
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape, Me.Label13, Me.Label16, Me.Label17, Me.Label18, Me.txtTotalDocs, Me.txtTotalPages, Me.txtTotalFees, Me.txtDisclaimer})
        Me.GroupFooter1.Height = 1.4375!
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Shape
        '
        Me.Shape.Height = 1.125!
        Me.Shape.Left = 7.3125!
        Me.Shape.Name = "Shape"
        Me.Shape.RoundingRadius = 9.999999!
        Me.Shape.Top = 0.1875!
        Me.Shape.Width = 2.625!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 7.375!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Summary"
        Me.Label13.Top = 0.25!
        Me.Label13.Width = 1.0!
        '
        'Label16
        '
        Me.Label16.Height = 0.15625!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 7.5625!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label16.Text = "Total Documents:"
        Me.Label16.Top = 0.625!
        Me.Label16.Width = 1.1875!
        '
        'Label17
        '
        Me.Label17.Height = 0.15625!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 7.5625!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label17.Text = "Total Pages:"
        Me.Label17.Top = 0.8125!
        Me.Label17.Width = 0.875!
        '
        'Label18
        '
        Me.Label18.Height = 0.15625!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 7.5625!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "Total Fees:"
        Me.Label18.Top = 1.0!
        Me.Label18.Width = 0.75!
        '
        'txtTotalDocs
        '
        Me.txtTotalDocs.CanGrow = False
        Me.txtTotalDocs.Height = 0.1875!
        Me.txtTotalDocs.Left = 8.75!
        Me.txtTotalDocs.MultiLine = False
        Me.txtTotalDocs.Name = "txtTotalDocs"
        Me.txtTotalDocs.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalDocs.Text = Nothing
        Me.txtTotalDocs.Top = 0.625!
        Me.txtTotalDocs.Width = 1.0!
        '
        'txtTotalPages
        '
        Me.txtTotalPages.CanGrow = False
        Me.txtTotalPages.Height = 0.1875!
        Me.txtTotalPages.Left = 8.75!
        Me.txtTotalPages.MultiLine = False
        Me.txtTotalPages.Name = "txtTotalPages"
        Me.txtTotalPages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalPages.Text = Nothing
        Me.txtTotalPages.Top = 0.8125!
        Me.txtTotalPages.Width = 1.0!
        '
        'txtTotalFees
        '
        Me.txtTotalFees.CanGrow = False
        Me.txtTotalFees.Height = 0.1875!
        Me.txtTotalFees.Left = 8.75!
        Me.txtTotalFees.MultiLine = False
        Me.txtTotalFees.Name = "txtTotalFees"
        Me.txtTotalFees.OutputFormat = resources.GetString("txtTotalFees.OutputFormat")
        Me.txtTotalFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.txtTotalFees.Text = Nothing
        Me.txtTotalFees.Top = 1.0!
        Me.txtTotalFees.Width = 1.0!
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.CanShrink = True
        Me.txtDisclaimer.Height = 0.0625!
        Me.txtDisclaimer.Left = 0.1875!
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtDisclaimer.Text = "TextBox10"
        Me.txtDisclaimer.Top = 1.375!
        Me.txtDisclaimer.Width = 9.75!
        '
        'rptFeeAndReception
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
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClasses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblClasses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReturnDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Raised when the data source yields no rows. It only unhides the message at its design top of
    ''' 0.062. The move below the column headings happens in ReportStart, and only when the caller
    ''' set NoResults.
    ''' </summary>
    Private Sub rptFeeAndReception_NoData(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.NoData

        lblNoData.Visible = True

    End Sub

    ''' <summary>
    ''' Runs before any row is formatted. DataField swaps, visibility and subreport instances must
    ''' be set here so they apply to every detail.
    ''' </summary>
    Private Sub rptFeeAndReception_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        ' Scratch string reused for each configurable label text: first the three legal custom
        ' labels, then the assessor label.
        Dim dtSubLegals As String
        ' Held only long enough to hand to subAccounts. Detail_Format reaches it later through
        ' subAccounts.Report.
        Dim rptSubAcct As rptSubFNRDocAccountBreakdown
        Dim rptSubLegals As rptSubFNRLegals = Nothing
        Dim rptSubLegalsMetes As rptSubFNRLegalsMetes = Nothing

        ' Changing DataField here picks which column binds to the return-to box for the whole run.
        If ShowFullReturnTo Then
            txtReturnTo.DataField = "FullReturnTo"
        Else
            txtReturnTo.DataField = "ReturnTo"
        End If

        ' Only the exact option value "yes" selects the format with seconds. Any other value drops
        ' the seconds.
        If GetOption("use_long_time_format") = "yes" Then
            TextBox1.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox1.OutputFormat = "M/d/yyyy h:mm tt"
        End If
        ' Replaces the designer text "County Name" with the configured name on every run.
        lblCountyName.Text = GetOption("county_name")
        ' Set once, when the report starts, so every page header shows the same timestamp.
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        ' The column headings end near 0.91 inches. Growing the header to 2 inches and moving the
        ' message to 1.5 puts the no-data text below them.
        If NoResults Then
            PageHeader.Height = 2.0!
            lblNoData.Visible = True
            lblNoData.Top = 1.5!

        End If

        ' The volume column and its heading are shown or hidden together, and the heading text
        ' comes from volcert_display.
        If GetOption("show_volcert") = "yes" Then
            lblVol.Visible = True
            lblVol.Text = GetOption("volcert_display")
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If


        ' The Book and Page column headings take their text from BookLabel and PageLabel, not from
        ' the designer text.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel

        ' With NoResults set, none of the setup below runs, so every subreport keeps Report =
        ' Nothing. Detail_Format skips its row logic under the same flag, so it never touches
        ' those empty subreports.
        If Not NoResults Then

            ' The consideration value and its heading toggle as a pair, and so do the return date
            ' box and its heading below.
            If Not ShowConsideration Then
                TextBox13.Visible = False
                Label14.Visible = False
            Else
                TextBox13.Visible = True
                Label14.Visible = True
            End If

            If Not ShowReturnDate Then
                Label19.Visible = False
                txtReturnDate.Visible = False
            Else
                Label19.Visible = True
                txtReturnDate.Visible = True
            End If

            ' Detail_Format fills the party subreports under the same ShowAllParties and
            ' ShowAddresses tests. A subreport it fills must be given its Report instance in the
            ' matching branch here, or its Report is still Nothing when a row is formatted.
            If ShowAllParties Then

                ' All parties with addresses: the address subreports take the place of both the
                ' plain name boxes and the party-list subreports.
                If ShowAddresses Then
                    subGrantorInfo.Report = New rptSubFNRPartyWithAddress
                    subGranteeInfo.Report = New rptSubFNRPartyWithAddress

                    subGrantors.Visible = False
                    subGrantees.Visible = False
                    TextBox3.Visible = False
                    TextBox4.Visible = False
                Else
                    ' All parties without addresses: the name boxes stay, the address subreports
                    ' hide, and the party-list subreports get fresh instances for Detail_Format to
                    ' fill.
                    TextBox4.Visible = True
                    TextBox3.Visible = True
                    subGrantorInfo.Visible = False
                    subGranteeInfo.Visible = False
                    subGrantors.Report = New rptSubFNRParty
                    subGrantees.Report = New rptSubFNRParty
                End If

            Else

                ' Primary parties only. With addresses, the address subreports are shown and the
                ' name boxes hidden. Without addresses, the name boxes carry the names.
                If ShowAddresses Then
                    'Show only DocGrantor and DocGrantee
                    subGrantorInfo.Visible = True
                    subGranteeInfo.Visible = True
                    subGrantorInfo.Report = New rptSubFNRPartyWithAddress
                    subGranteeInfo.Report = New rptSubFNRPartyWithAddress

                    TextBox3.Visible = False
                    TextBox4.Visible = False

                Else
                    TextBox3.Visible = True
                    TextBox3.Visible = True
                    subGranteeInfo.Visible = False
                    subGrantorInfo.Visible = False
                End If

                ' Outside all-parties mode the list subreports never show. Detail_Format therefore
                ' always sees both hidden and pulls every later block up by 0.062.
                subGrantors.Visible = False
                subGrantees.Visible = False

            End If

            ' Only one of rptSubLegals and rptSubLegalsMetes is created, chosen by use_metes. The
            ' other stays Nothing.
            If ShowLegals Then
                If GetOption("use_metes") = "yes" Then
                    'Metes and bounds legal description
                    rptSubLegalsMetes = New rptSubFNRLegalsMetes
                    subLegals.Report = rptSubLegalsMetes
                Else
                    'Show subreport of all legals related to the document
                    rptSubLegals = New rptSubFNRLegals
                    subLegals.Report = rptSubLegals
                End If

            Else
                ' Detail_Format changes subLegals.Visible only when ShowLegals is set. So this
                ' stays hidden for the whole run, and its 0.125 slot is collapsed on every row.
                subLegals.Visible = False
            End If

            If ShowAcctBreakdown Then
                rptSubAcct = New rptSubFNRDocAccountBreakdown
                subAccounts.Report = rptSubAcct
            Else
                ' Hidden for the whole run. Its top is the last offset computed in Detail_Format,
                ' so hiding it moves no other block.
                subAccounts.Visible = False
            End If

            ' Each SubReport control gets its own rptSubFNRRelated instance, so the two keep
            ' separate titles and separate data sources.
            If ShowRelated Then
                Dim rptSubRelate As rptSubFNRRelated
                'relate to
                rptSubRelate = New rptSubFNRRelated
                'Pass in the text for the heading
                rptSubRelate.SetTitle("Relates To:")
                subRelateTo.Report = rptSubRelate

                'relate from
                rptSubRelate = New rptSubFNRRelated
                'Pass in the text for the heading
                rptSubRelate.SetTitle("Relates From:")
                subRelateFrom.Report = rptSubRelate
            Else
                subRelateTo.Visible = False
                subRelateFrom.Visible = False
            End If

            ' The label calls below test use_metes again. They must take the same branch as above,
            ' because that branch decides which legals variable is not Nothing.
            If ShowLegals Then

                ' The custom label texts reach the legals subreport before any row binds, so every
                ' document's legals use the same headings.
                dtSubLegals = GetOption("legal_custom1_label")
                ' An empty option falls back to a generic heading instead of a blank label.
                If dtSubLegals = "" Then
                    dtSubLegals = "Custom1"
                End If

                If GetOption("use_metes") = "yes" Then
                    rptSubLegalsMetes.SetCustom1Label(dtSubLegals)
                Else
                    rptSubLegals.SetCustom1Label(dtSubLegals)
                End If

                dtSubLegals = GetOption("legal_custom2_label")
                If dtSubLegals = "" Then
                    dtSubLegals = "Custom2"
                End If
                If GetOption("use_metes") = "yes" Then
                    rptSubLegalsMetes.SetCustom2Label(dtSubLegals)
                Else
                    rptSubLegals.SetCustom2Label(dtSubLegals)
                End If

                dtSubLegals = GetOption("legal_custom3_label")
                If dtSubLegals = "" Then
                    dtSubLegals = "Custom3"
                End If
                If GetOption("use_metes") = "yes" Then
                    rptSubLegalsMetes.SetCustom3Label(dtSubLegals)
                Else
                    rptSubLegals.SetCustom3Label(dtSubLegals)
                End If

            End If

            ' Read even when ShowAssessorInfo is off. Detail_Format decides for each row whether
            ' the label is visible.
            dtSubLegals = GetOption("assessor_tab_label")

            ' The default text already ends in a colon. A configured label gets one added, so
            ' "Parcel" shows as "Parcel:".
            If dtSubLegals = "" Then
                dtSubLegals = "Assessor #:"
            Else
                dtSubLegals = dtSubLegals & ":"
            End If

            lblAssessor.Text = dtSubLegals

            ' Extended fields need no setup here. Detail_Format sets the RTF text and the
            ' visibility for each row.
            If ShowExtendedFields Then

            Else
                rtfExtended.Visible = False
            End If

        End If

        ' This test sits outside the NoResults check, so the disclaimer text is set even for an
        ' empty report.
        If ShowDisclaimer Then
            txtDisclaimer.Text = GetOption("fnr_disclaimer")
        Else
            txtDisclaimer.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' txtPage is a running page count, so it holds the current page number. txtPageCount holds the
    ''' total. Both are hidden and merged into one line, for example "Page 3 of 12".
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint

        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text

    End Sub

    ''' <summary>
    ''' Each pass binds one document row and places the optional blocks below the fixed top lines.
    ''' Hidden blocks collapse and the blocks below them move up.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        ' The offsets below are in inches. Each *Ht is how far a visible block grew past its
        ' design height. Each dMoveTop* is the space a hidden block gives back. All start at 0.0
        ' for each row.
        Dim rDoc As DataRow
        Dim dHt As Double = 0.0
        Dim dMoveTop As Double = 0.0
        Dim dAssessorHt As Double = 0.0
        Dim dMoveTopAssessor As Double = 0.0
        Dim dLegalsHt As Double = 0.0
        Dim dMoveTopLegals As Double = 0.0
        Dim dRelatedHt As Double = 0.0
        Dim dMoveTopRelated As Double = 0.0
        Dim dNotesHt As Double = 0.0
        Dim dMoveTopNotes As Double = 0.0
        Dim dCollateralHt As Double = 0.0
        Dim dMoveTopCollateral As Double = 0.0
        Dim dClassesHt As Double = 0.0
        Dim dMoveTopClasses As Double = 0.0
        Dim dExtendedHt As Double = 0.0
        Dim dMoveTopExtended As Double = 0.0

        ' Guards against reading past the last Documents row.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then

            ' Rows are fetched by position mRow, so this handler relies on Detail being formatted
            ' once per document, in table order.
            rDoc = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

            ' Counted before the NoResults test, so the totals include rows even when the detail
            ' layout is skipped.
            iDocCount = iDocCount + 1

            ' Appending "" turns a DBNull column into "", and Val gives 0 for "". A missing page
            ' count or fee adds nothing and does not throw. Val also reads only the leading
            ' number, so "12.50" adds 12.5.
            iPageCount = iPageCount + Val(rDoc("Pages") & "")

            ' Unlike iPageCount, whose Double sum is rounded back into an Integer on each
            ' assignment, this total keeps its fractions.
            dTotalFees = dTotalFees + Val(rDoc("Fees") & "")

            If Not NoResults Then

                ' These branches mirror ReportStart. A DataSource is assigned here only to
                ' subreports that received a Report instance there.
                If ShowAllParties Then

                    If ShowAddresses Then
                        ' Each subreport receives only the child rows of this document through the
                        ' named DataSet relations. The relations must exist in the DataSet the
                        ' caller supplies.
                        subGrantorInfo.Report.DataSource = rDoc.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = rDoc.GetChildRows("DocPrimaryGrantee")
                    Else
                        subGrantors.Report.DataSource = rDoc.GetChildRows("DocGrantors")
                        subGrantees.Report.DataSource = rDoc.GetChildRows("DocGrantees")
                    End If

                Else
                    ' Without ShowAllParties and without addresses, no party subreport is bound.
                    ' The Grantor and Grantee text boxes show the row's own fields.
                    If ShowAddresses Then
                        subGrantorInfo.Report.DataSource = rDoc.GetChildRows("DocPrimaryGrantor")
                        subGranteeInfo.Report.DataSource = rDoc.GetChildRows("DocPrimaryGrantee")
                    End If
                End If

                If ShowLegals Then
                    Dim abRows As DataRow()

                    ' Rows come through the DocLegals relation. An empty array binds nothing and
                    ' also hides the subreport.
                    abRows = rDoc.GetChildRows("DocLegals")
                    subLegals.Report.DataSource = abRows
                    ' A document with no legals hides the subreport, so its slot can be collapsed
                    ' in the layout below.
                    If abRows.Length > 0 Then
                        subLegals.Visible = True
                    Else
                        subLegals.Visible = False
                    End If

                End If

                ' The account breakdown follows the same pattern: it is bound through
                ' RevAcctBreakdown and hidden for a document that has none.
                If ShowAcctBreakdown Then
                    Dim abRows As DataRow()

                    abRows = rDoc.GetChildRows("RevAcctBreakdown")
                    subAccounts.Report.DataSource = abRows
                    If abRows.Length > 0 Then
                        subAccounts.Visible = True
                    Else
                        subAccounts.Visible = False
                    End If

                End If

                ' Relates To and Relates From are decided separately, so a document with only one
                ' kind shows just that subreport.
                If ShowRelated Then
                    Dim abRows As DataRow()

                    'Relates To
                    abRows = rDoc.GetChildRows("DocRelateTo")
                    subRelateTo.Report.DataSource = abRows
                    If abRows.Length > 0 Then
                        subRelateTo.Visible = True
                    Else
                        subRelateTo.Visible = False
                    End If

                    'Relates From
                    abRows = rDoc.GetChildRows("DocRelateFrom")
                    subRelateFrom.Report.DataSource = abRows
                    If abRows.Length > 0 Then
                        subRelateFrom.Visible = True
                    Else
                        subRelateFrom.Visible = False
                    End If


                End If

                ' The same "" append lets a DBNull column count as empty. Both the flag and a
                ' non-empty value are needed to show a block.
                If ShowNotes And CStr(rDoc("Notes") & "") <> "" Then
                    txtNotes.Visible = True
                    lblNotes.Visible = True
                Else
                    txtNotes.Visible = False
                    lblNotes.Visible = False
                End If

                ' Each optional text block follows the same rule: it is visible only when its flag
                ' is on and the row's column is non-empty. The label and the value box always
                ' switch together.
                If ShowAssessorInfo And CStr(rDoc("AssessorNumbers") & "") <> "" Then
                    txtAssessor.Visible = True
                    lblAssessor.Visible = True
                Else
                    txtAssessor.Visible = False
                    lblAssessor.Visible = False
                End If

                If ShowCollateralInfo And CStr(rDoc("Collateral") & "") <> "" Then
                    txtCollateral.Visible = True
                    lblCollateral.Visible = True
                Else
                    txtCollateral.Visible = False
                    lblCollateral.Visible = False
                End If

                If ShowClasses And CStr(rDoc("Classes") & "") <> "" Then
                    txtClasses.Visible = True
                    lblClasses.Visible = True
                Else
                    txtClasses.Visible = False
                    lblClasses.Visible = False
                End If

                ' RTF is assigned on every row, even when hidden. A row with no Extended value
                ' then clears the text left from the previous document.
                rtfExtended.RTF = rDoc("Extended") & ""

                If ShowExtendedFields And CStr(rDoc("Extended") & "") <> "" Then
                    rtfExtended.Visible = True
                Else
                    rtfExtended.Visible = False
                End If

                ' dHt is how far the party block grew past its 0.031-inch design height. dMoveTop
                ' is how far it pulls the blocks below up when neither subreport shows. Example: a
                ' subreport 0.5 inches tall gives dHt = 0.469.
                If subGrantors.Visible Or subGrantees.Visible Then
                    ' If either party list shows, the lines below stay in place, and the taller
                    ' list decides the growth. Equal heights fall to the final Else, which uses
                    ' subGrantors.
                    dMoveTop = 0.0
                    If subGrantors.Height > subGrantees.Height Then

                        'Reduce height of Detail section accordingly
                        dHt = subGrantors.Height - 0.031

                    ElseIf subGrantees.Height > subGrantors.Height Then

                        'Reduce height of Detail section accordingly
                        dHt = subGrantees.Height - 0.031

                    Else
                        dHt = subGrantors.Height - 0.031

                    End If

                Else

                    ' 0.062 matches the gap between the party lists' top (0.4375) and the legals
                    ' top (0.5): 0.5 - 0.4375 = 0.0625.
                    dMoveTop = 0.062

                End If

                ' The same pattern repeats for each block. A visible block adds its height beyond
                ' the design value, and a hidden block subtracts the space it would have used. For
                ' example, 0.125 is the gap between the design tops of the legals (0.5) and the
                ' assessor line (0.625).
                If subLegals.Visible Then
                    'Move Assessor Info up
                    dMoveTopLegals = 0.0
                    'Reduce height of Detail
                    dLegalsHt = subLegals.Height - 0.067
                Else
                    dMoveTopLegals = 0.125
                End If

                If txtAssessor.Visible Then
                    'Move Related To up
                    dMoveTopAssessor = 0.0
                    'Reduce height of Detail
                    dAssessorHt = txtAssessor.Height - 0.067
                Else
                    ' The assessor line (0.625) and the related subreports (0.75) are also 0.125
                    ' apart in the design.
                    dMoveTopAssessor = 0.125
                End If

                ' The taller of the two related subreports decides the growth, as in the party
                ' block.
                If subRelateTo.Visible Or subRelateFrom.Visible Then
                    dMoveTopRelated = 0.0
                    If subRelateTo.Height > subRelateFrom.Height Then

                        'Reduce height of Detail section accordingly
                        dRelatedHt = subRelateTo.Height - 0.031

                    ElseIf subRelateFrom.Height > subRelateTo.Height Then

                        'Reduce height of Detail section accordingly
                        dRelatedHt = subRelateFrom.Height - 0.031

                    Else
                        dRelatedHt = subRelateTo.Height - 0.031

                    End If

                Else

                    ' 0.063 is the design height of each related subreport.
                    dMoveTopRelated = 0.063

                End If

                If txtNotes.Visible Then
                    'Move Collateral info up
                    dMoveTopNotes = 0.0
                    'Reduce height of Detail
                    dNotesHt = txtNotes.Height - 0.067
                Else
                    dMoveTopNotes = 0.125
                End If

                If txtCollateral.Visible Then
                    'Move Classes up
                    dMoveTopCollateral = 0.0
                    'Reduce height of Detail
                    dCollateralHt = txtCollateral.Height - 0.094
                Else
                    dMoveTopCollateral = 0.188
                End If

                If txtClasses.Visible Then
                    'Move Extended info up
                    dMoveTopClasses = 0.0
                    'Reduce height of Detail
                    dClassesHt = txtClasses.Height - 0.093
                Else
                    dMoveTopClasses = 0.187
                End If

                If rtfExtended.Visible Then
                    'Move Account breakdown up
                    dMoveTopExtended = 0.0
                    'Reduce height of Detail
                    dExtendedHt = rtfExtended.Height - 0.094
                Else
                    dMoveTopExtended = 0.188
                End If

                'Move Legals, Assessor, Relates and Summation info
                subLegals.Top = 0.5 + (-dMoveTop + dHt)
                ' Worked example: party lists hidden (0.062 back), no legals (0.125 back),
                ' assessor shown. Then txtAssessor.Top = 0.625 - 0.062 - 0.125 = 0.438.
                txtAssessor.Top = 0.625 + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                lblAssessor.Top = 0.625 + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                ' Each lower block adds the offsets of every block above it. Label and value
                ' controls share a top, except the notes label, which sits 0.025 higher.
                subRelateTo.Top = 0.75 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                subRelateFrom.Top = 0.75 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                ' Example: with the party lists, legals, assessor and related subreports all
                ' hidden, txtNotes.Top = 0.875 - 0.062 - 0.125 - 0.125 - 0.063 = 0.5.
                txtNotes.Top = 0.875 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                lblNotes.Top = 0.85 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                txtCollateral.Top = 1.063 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                lblCollateral.Top = 1.063 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt)
                txtClasses.Top = 1.25 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt) + (-dMoveTopCollateral + dCollateralHt)
                lblClasses.Top = 1.25 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt) + (-dMoveTopCollateral + dCollateralHt)
                rtfExtended.Top = 1.375 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTopCollateral + dCollateralHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt) + (-dMoveTopClasses + dClassesHt)
                ' subAccounts is the last block. Its base of 1.55 lies below rtfExtended's design
                ' bottom of 1.4375 (1.375 + 0.0625).
                subAccounts.Top = 1.55 + (-dMoveTopAssessor + dAssessorHt) + (-dMoveTopRelated + dRelatedHt) + (-dMoveTopNotes + dNotesHt) + (-dMoveTopCollateral + dCollateralHt) + (-dMoveTop + dHt) + (-dMoveTopLegals + dLegalsHt) + (-dMoveTopClasses + dClassesHt) + (-dMoveTopExtended + dExtendedHt)


                'Increment row count
                mRow = mRow + 1

            End If

        End If

        If DoShading Then
            ' mRow has already been advanced here, so the first document (mRow = 1) is white, the
            ' second is gray, and so on.
            If mRow / 2 = Int(mRow / 2) Then
                Detail.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail.BackColor = Color.White
            End If
        Else
            ' Without shading, the hidden top rule is shown to separate documents.
            Line1.Visible = True
        End If

        ' Adds a document-map entry such as "Doc #" followed by the row's DocNumber.
        If Not NoResults Then
            Detail.AddBookmark("Doc #" & rDoc("DocNumber"))
        End If

    End Sub

    ''' <summary>
    ''' Copies the totals that Detail_Format accumulated into the summary box.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

        ' Assigning Value, not Text, to the fees box lets its OutputFormat apply to the Double
        ' total.
        txtTotalDocs.Text = iDocCount
        ' The Integer totals are assigned to Text, so they appear as plain numbers with no
        ' OutputFormat.
        txtTotalPages.Text = iPageCount
        txtTotalFees.Value = dTotalFees

    End Sub

End Class
