Partial Class rptFeeAndReceptionLglSize
    Inherits DataDynamics.ActiveReports.ActiveReport

    Friend WithEvents lblCollateral As DataDynamics.ActiveReports.Label
    Friend WithEvents txtCollateral As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblAssessor As DataDynamics.ActiveReports.Label
    Friend WithEvents txtAssessor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtDisclaimer As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtClasses As DataDynamics.ActiveReports.TextBox
    Friend WithEvents lblClasses As DataDynamics.ActiveReports.Label
    Private WithEvents lblNoData As DataDynamics.ActiveReports.Label
    Private WithEvents SubAccounts As DataDynamics.ActiveReports.SubReport
    Private WithEvents txtReturnDate As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label19 As DataDynamics.ActiveReports.Label
    Private WithEvents txtVol As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblVol As DataDynamics.ActiveReports.Label

    Public Sub New()
        MyBase.New()

        'This call is required by the Active Reports Designer
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptFeeAndReceptionLglSize))
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.txtNotes = New DataDynamics.ActiveReports.TextBox
        Me.lblNotes = New DataDynamics.ActiveReports.Label
        Me.SubRelateTo = New DataDynamics.ActiveReports.SubReport
        Me.SubRelateFrom = New DataDynamics.ActiveReports.SubReport
        Me.SubLegals = New DataDynamics.ActiveReports.SubReport
        Me.subGrantors = New DataDynamics.ActiveReports.SubReport
        Me.subGrantees = New DataDynamics.ActiveReports.SubReport
        Me.subGrantorInfo = New DataDynamics.ActiveReports.SubReport
        Me.subGranteeInfo = New DataDynamics.ActiveReports.SubReport
        Me.TextBox = New DataDynamics.ActiveReports.TextBox
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox2 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox3 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox4 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox5 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox6 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox7 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox8 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox9 = New DataDynamics.ActiveReports.TextBox
        Me.txtReturnTo = New DataDynamics.ActiveReports.TextBox
        Me.TextBox11 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox13 = New DataDynamics.ActiveReports.TextBox
        Me.TextBox14 = New DataDynamics.ActiveReports.TextBox
        Me.lblCollateral = New DataDynamics.ActiveReports.Label
        Me.txtCollateral = New DataDynamics.ActiveReports.TextBox
        Me.lblAssessor = New DataDynamics.ActiveReports.Label
        Me.txtAssessor = New DataDynamics.ActiveReports.TextBox
        Me.rtfExtended = New DataDynamics.ActiveReports.RichTextBox
        Me.txtClasses = New DataDynamics.ActiveReports.TextBox
        Me.lblClasses = New DataDynamics.ActiveReports.Label
        Me.SubAccounts = New DataDynamics.ActiveReports.SubReport
        Me.txtReturnDate = New DataDynamics.ActiveReports.TextBox
        Me.txtVol = New DataDynamics.ActiveReports.TextBox
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader
        Me.Label = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.lblCriteria = New DataDynamics.ActiveReports.Label
        Me.lblCountyName = New DataDynamics.ActiveReports.Label
        Me.lblDate = New DataDynamics.ActiveReports.Label
        Me.BookReportLabel = New DataDynamics.ActiveReports.Label
        Me.PageReportLabel = New DataDynamics.ActiveReports.Label
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.Label12 = New DataDynamics.ActiveReports.Label
        Me.Label14 = New DataDynamics.ActiveReports.Label
        Me.Label15 = New DataDynamics.ActiveReports.Label
        Me.Line = New DataDynamics.ActiveReports.Line
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.lblNoData = New DataDynamics.ActiveReports.Label
        Me.Label19 = New DataDynamics.ActiveReports.Label
        Me.lblVol = New DataDynamics.ActiveReports.Label
        Me.PageFooter = New DataDynamics.ActiveReports.PageFooter
        Me.txtPageOf = New DataDynamics.ActiveReports.TextBox
        Me.txtPage = New DataDynamics.ActiveReports.TextBox
        Me.txtPageCount = New DataDynamics.ActiveReports.TextBox
        Me.Picture = New DataDynamics.ActiveReports.Picture
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.Shape = New DataDynamics.ActiveReports.Shape
        Me.Label13 = New DataDynamics.ActiveReports.Label
        Me.Label16 = New DataDynamics.ActiveReports.Label
        Me.Label17 = New DataDynamics.ActiveReports.Label
        Me.Label18 = New DataDynamics.ActiveReports.Label
        Me.txtTotalFees = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalPages = New DataDynamics.ActiveReports.TextBox
        Me.txtTotalDocs = New DataDynamics.ActiveReports.TextBox
        Me.txtDisclaimer = New DataDynamics.ActiveReports.TextBox
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Line1, Me.txtNotes, Me.lblNotes, Me.SubRelateTo, Me.SubRelateFrom, Me.SubLegals, Me.subGrantors, Me.subGrantees, Me.subGrantorInfo, Me.subGranteeInfo, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.txtReturnTo, Me.TextBox11, Me.TextBox13, Me.TextBox14, Me.lblCollateral, Me.txtCollateral, Me.lblAssessor, Me.txtAssessor, Me.rtfExtended, Me.txtClasses, Me.lblClasses, Me.SubAccounts, Me.txtReturnDate, Me.txtVol})
        Me.Detail.Height = 1.479333!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.063!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 12.875!
        Me.Line1.X1 = 0.063!
        Me.Line1.X2 = 12.938!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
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
        Me.txtNotes.Width = 12.313!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.156!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 0.188!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.Top = 0.85!
        Me.lblNotes.Width = 0.438!
        '
        'SubRelateTo
        '
        Me.SubRelateTo.CloseBorder = False
        Me.SubRelateTo.Height = 0.063!
        Me.SubRelateTo.Left = 0.188!
        Me.SubRelateTo.Name = "SubRelateTo"
        Me.SubRelateTo.Report = Nothing
        Me.SubRelateTo.Top = 0.75!
        Me.SubRelateTo.Width = 4.75!
        '
        'SubRelateFrom
        '
        Me.SubRelateFrom.CloseBorder = False
        Me.SubRelateFrom.Height = 0.063!
        Me.SubRelateFrom.Left = 6.438!
        Me.SubRelateFrom.Name = "SubRelateFrom"
        Me.SubRelateFrom.Report = Nothing
        Me.SubRelateFrom.Top = 0.75!
        Me.SubRelateFrom.Width = 4.75!
        '
        'SubLegals
        '
        Me.SubLegals.CloseBorder = False
        Me.SubLegals.Height = 0.047!
        Me.SubLegals.Left = 0.1875!
        Me.SubLegals.Name = "SubLegals"
        Me.SubLegals.Report = Nothing
        Me.SubLegals.Top = 0.5!
        Me.SubLegals.Width = 12.7495!
        '
        'subGrantors
        '
        Me.subGrantors.CloseBorder = False
        Me.subGrantors.Height = 0.031!
        Me.subGrantors.Left = 0.188!
        Me.subGrantors.Name = "subGrantors"
        Me.subGrantors.Report = Nothing
        Me.subGrantors.ReportName = "rptSubFNRParty"
        Me.subGrantors.Top = 0.438!
        Me.subGrantors.Width = 2.6245!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.031!
        Me.subGrantees.Left = 3.0!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.ReportName = "rptSubFNRParty"
        Me.subGrantees.Top = 0.4375!
        Me.subGrantees.Width = 2.5625!
        '
        'subGrantorInfo
        '
        Me.subGrantorInfo.CloseBorder = False
        Me.subGrantorInfo.Height = 0.063!
        Me.subGrantorInfo.Left = 0.1875!
        Me.subGrantorInfo.Name = "subGrantorInfo"
        Me.subGrantorInfo.Report = Nothing
        Me.subGrantorInfo.ReportName = "rptSubFNRParty"
        Me.subGrantorInfo.Top = 0.1875!
        Me.subGrantorInfo.Width = 2.625!
        '
        'subGranteeInfo
        '
        Me.subGranteeInfo.CloseBorder = False
        Me.subGranteeInfo.Height = 0.063!
        Me.subGranteeInfo.Left = 3.0!
        Me.subGranteeInfo.Name = "subGranteeInfo"
        Me.subGranteeInfo.Report = Nothing
        Me.subGranteeInfo.ReportName = "rptSubFNRParty"
        Me.subGranteeInfo.Top = 0.1875!
        Me.subGranteeInfo.Width = 2.5625!
        '
        'TextBox
        '
        Me.TextBox.CanGrow = False
        Me.TextBox.DataField = "DocNumber"
        Me.TextBox.Height = 0.188!
        Me.TextBox.Left = 0.063!
        Me.TextBox.MultiLine = False
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 1.125!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.188!
        Me.TextBox1.Left = 1.188!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.249!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "DocumentDate"
        Me.TextBox2.Height = 0.188!
        Me.TextBox2.Left = 2.4375!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 0.75!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.188!
        Me.TextBox3.Left = 0.188!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.188!
        Me.TextBox3.Width = 2.6245!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.188!
        Me.TextBox4.Left = 3.0!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.1875!
        Me.TextBox4.Width = 2.5625!
        '
        'TextBox5
        '
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "Instrument"
        Me.TextBox5.Height = 0.188!
        Me.TextBox5.Left = 3.313!
        Me.TextBox5.MultiLine = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.9995!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.188!
        Me.TextBox6.Left = 6.459!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0!
        Me.TextBox6.Width = 1.0!
        '
        'TextBox7
        '
        Me.TextBox7.CanGrow = False
        Me.TextBox7.DataField = "Page"
        Me.TextBox7.Height = 0.188!
        Me.TextBox7.Left = 7.573!
        Me.TextBox7.MultiLine = False
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.0!
        Me.TextBox7.Width = 0.6990005!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "Fees"
        Me.TextBox8.Height = 0.188!
        Me.TextBox8.Left = 12.375!
        Me.TextBox8.MultiLine = False
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; " & _
            "ddo-char-set: 0"
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.0!
        Me.TextBox8.Width = 0.573!
        '
        'TextBox9
        '
        Me.TextBox9.CanGrow = False
        Me.TextBox9.DataField = "ReceivedFrom"
        Me.TextBox9.Height = 0.188!
        Me.TextBox9.Left = 8.272!
        Me.TextBox9.MultiLine = False
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox9.Text = Nothing
        Me.TextBox9.Top = 0.187!
        Me.TextBox9.Width = 1.687!
        '
        'txtReturnTo
        '
        Me.txtReturnTo.DataField = "ReturnTo"
        Me.txtReturnTo.Height = 0.438!
        Me.txtReturnTo.Left = 10.021!
        Me.txtReturnTo.Name = "txtReturnTo"
        Me.txtReturnTo.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtReturnTo.Text = Nothing
        Me.txtReturnTo.Top = 0.0!
        Me.txtReturnTo.Width = 2.0!
        '
        'TextBox11
        '
        Me.TextBox11.CanGrow = False
        Me.TextBox11.DataField = "FileNumber"
        Me.TextBox11.Height = 0.188!
        Me.TextBox11.Left = 8.468!
        Me.TextBox11.MultiLine = False
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox11.Text = Nothing
        Me.TextBox11.Top = 0.0!
        Me.TextBox11.Width = 1.438!
        '
        'TextBox13
        '
        Me.TextBox13.CanGrow = False
        Me.TextBox13.CanShrink = True
        Me.TextBox13.DataField = "Consideration"
        Me.TextBox13.Height = 0.188!
        Me.TextBox13.Left = 5.646!
        Me.TextBox13.MultiLine = False
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.OutputFormat = resources.GetString("TextBox13.OutputFormat")
        Me.TextBox13.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox13.Text = Nothing
        Me.TextBox13.Top = 0.187!
        Me.TextBox13.Width = 0.813!
        '
        'TextBox14
        '
        Me.TextBox14.CanGrow = False
        Me.TextBox14.CanShrink = True
        Me.TextBox14.DataField = "UCCDesc"
        Me.TextBox14.Height = 0.188!
        Me.TextBox14.Left = 6.573!
        Me.TextBox14.MultiLine = False
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox14.Text = Nothing
        Me.TextBox14.Top = 0.188!
        Me.TextBox14.Width = 1.417001!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.125!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.1875!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 1.0625!
        Me.lblCollateral.Width = 0.938!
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
        Me.txtCollateral.Top = 1.0625!
        Me.txtCollateral.Width = 11.75!
        '
        'lblAssessor
        '
        Me.lblAssessor.Height = 0.125!
        Me.lblAssessor.HyperLink = Nothing
        Me.lblAssessor.Left = 0.188!
        Me.lblAssessor.Name = "lblAssessor"
        Me.lblAssessor.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblAssessor.Text = "Assessor #:"
        Me.lblAssessor.Top = 0.625!
        Me.lblAssessor.Width = 0.75!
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
        Me.txtAssessor.Top = 0.625!
        Me.txtAssessor.Width = 11.938!
        '
        'rtfExtended
        '
        Me.rtfExtended.AutoReplaceFields = True
        Me.rtfExtended.CanShrink = True
        Me.rtfExtended.DataField = "Extended"
        Me.rtfExtended.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.rtfExtended.Height = 0.063!
        Me.rtfExtended.Left = 0.1875!
        Me.rtfExtended.Name = "rtfExtended"
        Me.rtfExtended.RTF = resources.GetString("rtfExtended.RTF")
        Me.rtfExtended.Top = 1.375!
        Me.rtfExtended.Width = 12.75!
        '
        'txtClasses
        '
        Me.txtClasses.CanShrink = True
        Me.txtClasses.DataField = "Classes"
        Me.txtClasses.Height = 0.125!
        Me.txtClasses.Left = 1.0625!
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtClasses.Text = Nothing
        Me.txtClasses.Top = 1.25!
        Me.txtClasses.Width = 11.875!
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
        Me.lblClasses.Width = 0.8125!
        '
        'SubAccounts
        '
        Me.SubAccounts.CloseBorder = False
        Me.SubAccounts.Height = 0.01999998!
        Me.SubAccounts.Left = 9.959001!
        Me.SubAccounts.Name = "SubAccounts"
        Me.SubAccounts.Report = Nothing
        Me.SubAccounts.ReportName = "SubReport1"
        Me.SubAccounts.Top = 1.438!
        Me.SubAccounts.Width = 3.01!
        '
        'txtReturnDate
        '
        Me.txtReturnDate.DataField = "DateReturned"
        Me.txtReturnDate.Height = 0.1458333!
        Me.txtReturnDate.Left = 12.064!
        Me.txtReturnDate.Name = "txtReturnDate"
        Me.txtReturnDate.OutputFormat = resources.GetString("txtReturnDate.OutputFormat")
        Me.txtReturnDate.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtReturnDate.Text = Nothing
        Me.txtReturnDate.Top = 0.229!
        Me.txtReturnDate.Width = 0.8229167!
        '
        'txtVol
        '
        Me.txtVol.DataField = "VolCert"
        Me.txtVol.Height = 0.187!
        Me.txtVol.Left = 5.406!
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtVol.Text = Nothing
        Me.txtVol.Top = 0.0!
        Me.txtVol.Width = 0.98!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.lblCriteria, Me.lblCountyName, Me.lblDate, Me.BookReportLabel, Me.PageReportLabel, Me.Label10, Me.Label11, Me.Label9, Me.Label12, Me.Label14, Me.Label15, Me.Line, Me.Line2, Me.Label6, Me.lblNoData, Me.Label19, Me.lblVol})
        Me.PageHeader.Height = 0.9060001!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label
        '
        Me.Label.Height = 0.156!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.063!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Doc #"
        Me.Label.Top = 0.625!
        Me.Label.Width = 1.0!
        '
        'Label1
        '
        Me.Label1.Height = 0.156!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.188!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Recorded"
        Me.Label1.Top = 0.625!
        Me.Label1.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.156!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.4375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Doc Date"
        Me.Label2.Top = 0.625!
        Me.Label2.Width = 0.8755!
        '
        'Label3
        '
        Me.Label3.Height = 0.156!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.188!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Grantor"
        Me.Label3.Top = 0.75!
        Me.Label3.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.156!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.0!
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
        Me.Label5.Left = 0.063!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Fee and Reception by Document"
        Me.Label5.Top = 0.063!
        Me.Label5.Width = 3.063!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.2!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.063!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 7.188!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 10.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.0625!
        Me.lblCountyName.Width = 2.563!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 10.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.563!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.156!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 6.459!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.625!
        Me.BookReportLabel.Width = 1.114!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.156!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 7.573!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.625!
        Me.PageReportLabel.Width = 0.8950005!
        '
        'Label10
        '
        Me.Label10.Height = 0.156!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 8.272!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Received From"
        Me.Label10.Top = 0.7500001!
        Me.Label10.Width = 1.053!
        '
        'Label11
        '
        Me.Label11.Height = 0.156!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 10.021!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "Return To"
        Me.Label11.Top = 0.625!
        Me.Label11.Width = 1.063!
        '
        'Label9
        '
        Me.Label9.Height = 0.156!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 12.375!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" & _
            "-char-set: 0"
        Me.Label9.Text = "Fees"
        Me.Label9.Top = 0.625!
        Me.Label9.Width = 0.563!
        '
        'Label12
        '
        Me.Label12.Height = 0.156!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 8.468!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "File #"
        Me.Label12.Top = 0.625!
        Me.Label12.Width = 0.438!
        '
        'Label14
        '
        Me.Label14.Height = 0.156!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 5.646!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Consideration"
        Me.Label14.Top = 0.7500001!
        Me.Label14.Width = 0.875!
        '
        'Label15
        '
        Me.Label15.Height = 0.156!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 6.573!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Description"
        Me.Label15.Top = 0.7500001!
        Me.Label15.Width = 1.0!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.063!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 12.875!
        Me.Line.X1 = 0.063!
        Me.Line.X2 = 12.938!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.875!
        Me.Line2.Width = 12.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 12.9375!
        Me.Line2.Y1 = 0.875!
        Me.Line2.Y2 = 0.875!
        '
        'Label6
        '
        Me.Label6.Height = 0.156!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.313!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Type"
        Me.Label6.Top = 0.625!
        Me.Label6.Width = 1.437!
        '
        'lblNoData
        '
        Me.lblNoData.Height = 0.1979167!
        Me.lblNoData.HyperLink = Nothing
        Me.lblNoData.Left = 5.001!
        Me.lblNoData.Name = "lblNoData"
        Me.lblNoData.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNoData.Text = "No records found for the specified range."
        Me.lblNoData.Top = 0.0!
        Me.lblNoData.Visible = False
        Me.lblNoData.Width = 2.9895!
        '
        'Label19
        '
        Me.Label19.Height = 0.177!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 12.064!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label19.Text = "Return Date"
        Me.Label19.Top = 0.729!
        Me.Label19.Width = 0.739583!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.156!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 5.406!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblVol.Text = "Vol"
        Me.lblVol.Top = 0.625!
        Me.lblVol.Width = 1.032!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture})
        Me.PageFooter.Height = 0.4465278!
        Me.PageFooter.Name = "PageFooter"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 11.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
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
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Shape, Me.Label13, Me.Label16, Me.Label17, Me.Label18, Me.txtTotalFees, Me.txtTotalPages, Me.txtTotalDocs, Me.txtDisclaimer})
        Me.GroupFooter1.Height = 1.447917!
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Shape
        '
        Me.Shape.Height = 1.125!
        Me.Shape.Left = 10.3125!
        Me.Shape.Name = "Shape"
        Me.Shape.RoundingRadius = 9.999999!
        Me.Shape.Top = 0.1875!
        Me.Shape.Width = 2.625!
        '
        'Label13
        '
        Me.Label13.Height = 0.2!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 10.375!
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
        Me.Label16.Left = 10.5625!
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
        Me.Label17.Left = 10.5625!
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
        Me.Label18.Left = 10.5625!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "Total Fees:"
        Me.Label18.Top = 1.0!
        Me.Label18.Width = 0.75!
        '
        'txtTotalFees
        '
        Me.txtTotalFees.CanGrow = False
        Me.txtTotalFees.Height = 0.1875!
        Me.txtTotalFees.Left = 11.75!
        Me.txtTotalFees.MultiLine = False
        Me.txtTotalFees.Name = "txtTotalFees"
        Me.txtTotalFees.OutputFormat = resources.GetString("txtTotalFees.OutputFormat")
        Me.txtTotalFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; " & _
            "ddo-char-set: 0"
        Me.txtTotalFees.Text = Nothing
        Me.txtTotalFees.Top = 1.0!
        Me.txtTotalFees.Width = 1.0!
        '
        'txtTotalPages
        '
        Me.txtTotalPages.CanGrow = False
        Me.txtTotalPages.Height = 0.1875!
        Me.txtTotalPages.Left = 11.75!
        Me.txtTotalPages.MultiLine = False
        Me.txtTotalPages.Name = "txtTotalPages"
        Me.txtTotalPages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; " & _
            "ddo-char-set: 0"
        Me.txtTotalPages.Text = Nothing
        Me.txtTotalPages.Top = 0.8125!
        Me.txtTotalPages.Width = 1.0!
        '
        'txtTotalDocs
        '
        Me.txtTotalDocs.CanGrow = False
        Me.txtTotalDocs.Height = 0.1875!
        Me.txtTotalDocs.Left = 11.75!
        Me.txtTotalDocs.MultiLine = False
        Me.txtTotalDocs.Name = "txtTotalDocs"
        Me.txtTotalDocs.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; " & _
            "ddo-char-set: 0"
        Me.txtTotalDocs.Text = Nothing
        Me.txtTotalDocs.Top = 0.625!
        Me.txtTotalDocs.Width = 1.0!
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
        Me.txtDisclaimer.Width = 12.75!
        '
        'rptFeeAndReceptionLglSize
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
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtReturnTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessor, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNoData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisclaimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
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
    Private lblCriteria As DataDynamics.ActiveReports.Label
    Private lblCountyName As DataDynamics.ActiveReports.Label
    Private lblDate As DataDynamics.ActiveReports.Label
    Private BookReportLabel As DataDynamics.ActiveReports.Label
    Private PageReportLabel As DataDynamics.ActiveReports.Label
    Private Label10 As DataDynamics.ActiveReports.Label
    Private Label11 As DataDynamics.ActiveReports.Label
    Private Label9 As DataDynamics.ActiveReports.Label
    Private Label12 As DataDynamics.ActiveReports.Label
    Private Label14 As DataDynamics.ActiveReports.Label
    Private Label15 As DataDynamics.ActiveReports.Label
    Private Line As DataDynamics.ActiveReports.Line
    Private Line2 As DataDynamics.ActiveReports.Line
    Private Label6 As DataDynamics.ActiveReports.Label
    Private Line1 As DataDynamics.ActiveReports.Line
    Private rtfExtended As DataDynamics.ActiveReports.RichTextBox
    Private txtNotes As DataDynamics.ActiveReports.TextBox
    Private lblNotes As DataDynamics.ActiveReports.Label
    Private SubRelateTo As DataDynamics.ActiveReports.SubReport
    Private SubRelateFrom As DataDynamics.ActiveReports.SubReport
    Private SubLegals As DataDynamics.ActiveReports.SubReport
    Private subGrantors As DataDynamics.ActiveReports.SubReport
    Private subGrantees As DataDynamics.ActiveReports.SubReport
    Private subGrantorInfo As DataDynamics.ActiveReports.SubReport
    Private subGranteeInfo As DataDynamics.ActiveReports.SubReport
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private TextBox7 As DataDynamics.ActiveReports.TextBox
    Private TextBox8 As DataDynamics.ActiveReports.TextBox
    Private TextBox9 As DataDynamics.ActiveReports.TextBox
    Private txtReturnTo As DataDynamics.ActiveReports.TextBox
    Private TextBox11 As DataDynamics.ActiveReports.TextBox
    Private TextBox13 As DataDynamics.ActiveReports.TextBox
    Private TextBox14 As DataDynamics.ActiveReports.TextBox
    Private Shape As DataDynamics.ActiveReports.Shape
    Private Label13 As DataDynamics.ActiveReports.Label
    Private Label16 As DataDynamics.ActiveReports.Label
    Private Label17 As DataDynamics.ActiveReports.Label
    Private Label18 As DataDynamics.ActiveReports.Label
    Private txtTotalFees As DataDynamics.ActiveReports.TextBox
    Private txtTotalPages As DataDynamics.ActiveReports.TextBox
    Private txtTotalDocs As DataDynamics.ActiveReports.TextBox
    Private txtPageOf As DataDynamics.ActiveReports.TextBox
    Private txtPage As DataDynamics.ActiveReports.TextBox
    Private txtPageCount As DataDynamics.ActiveReports.TextBox
    Private Picture As DataDynamics.ActiveReports.Picture
End Class
