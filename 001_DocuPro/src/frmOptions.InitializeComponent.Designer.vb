' frmOptions' InitializeComponent: creates every control the pieces declare (frmOptions.Declarations.vb),
' lays out what no other part configures (OK and Cancel, the tab control and the Popular page:
' general, office, imported-document-date, e-mail, search and data-entry settings), then runs
' InitializeComponentPart2..6, which configure the other pages and the form itself.
Partial Class frmOptions
    Inherits DocuproFormTemplate

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tabOptions = New DevExpress.XtraTab.XtraTabControl()
        Me.tpGeneral = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkAutoLogin = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtResourcePath = New DevExpress.XtraEditors.ButtonEdit()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.spinMaxDocs = New DevExpress.XtraEditors.SpinEdit()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tpReceipting = New DevExpress.XtraTab.XtraTabPage()
        Me.tpRecording = New DevExpress.XtraTab.XtraTabPage()
        Me.tpPT55 = New DevExpress.XtraTab.XtraTabPage()
        Me.tpDeedClasses = New DevExpress.XtraTab.XtraTabPage()
        Me.tpHolidays = New DevExpress.XtraTab.XtraTabPage()
        Me.txtNextAvailPOANumber = New System.Windows.Forms.TextBox()
        Me.chkPOASequence = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtIndexedPages = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboInstrumentType = New System.Windows.Forms.ComboBox()
        Me.radChange = New System.Windows.Forms.RadioButton()
        Me.radDelete = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.radAlways = New System.Windows.Forms.RadioButton()
        Me.radPrompt = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtNextAvailReceiptNumber = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtReceiptSessionTimeout = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkReceiptSessionTimeout = New System.Windows.Forms.CheckBox()
        Me.chkAutoEnterPartiesFromCodes = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chkWarnDuplicateLegal = New System.Windows.Forms.CheckBox()
        Me.chkWarnDuplicateRelating = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkWarnPageCountMismatch = New System.Windows.Forms.CheckBox()
        Me.chkWarnOnNoDocDate = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtPadLength = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.chkPadAssessorNumber = New System.Windows.Forms.CheckBox()
        Me.txtAssessorTabLabel = New System.Windows.Forms.TextBox()
        Me.txtAssessorNumberMaskTest = New DevExpress.XtraEditors.TextEdit()
        Me.txtAssessorNumberMask = New DevExpress.XtraEditors.TextEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtFormat = New System.Windows.Forms.TextBox()
        Me.chkDocNotes = New System.Windows.Forms.CheckBox()
        Me.gbHeadings = New System.Windows.Forms.GroupBox()
        Me.txtNotesHeader = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtLegalHeader = New System.Windows.Forms.TextBox()
        Me.txtSecHeader = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtRgeHeader = New System.Windows.Forms.TextBox()
        Me.txtTwpHeader = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSubHeader = New System.Windows.Forms.TextBox()
        Me.txtCityHeader = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBlockHeader = New System.Windows.Forms.TextBox()
        Me.txtLotHeader = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbLegal = New System.Windows.Forms.GroupBox()
        Me.lblPTCustom3 = New System.Windows.Forms.Label()
        Me.lblPTCustom2 = New System.Windows.Forms.Label()
        Me.lblPTCustom1 = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblLegal = New System.Windows.Forms.Label()
        Me.lblSec = New System.Windows.Forms.Label()
        Me.lblRge = New System.Windows.Forms.Label()
        Me.lblTwp = New System.Windows.Forms.Label()
        Me.lblSub = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblBlock = New System.Windows.Forms.Label()
        Me.lblLot = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLegalFormat = New System.Windows.Forms.TextBox()
        Me.txtSequence = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBxAdditionalDesc = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboScheduleBx = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboScheduleA = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboFullConsideration = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cboExempt = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.gbBxHeadings = New System.Windows.Forms.GroupBox()
        Me.txtBxNotesHeader = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtBxLegalHeader = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtBxSecHeader = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtBxRgeHeader = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtBxTwpHeader = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtBxSubHeader = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtBxCityHeader = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtBxBlockHeader = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtBxLotHeader = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.gbBxLegal = New System.Windows.Forms.GroupBox()
        Me.lblBxCustom3 = New System.Windows.Forms.Label()
        Me.lblBxCustom2 = New System.Windows.Forms.Label()
        Me.lblBxCustom1 = New System.Windows.Forms.Label()
        Me.lblBxNotes = New System.Windows.Forms.Label()
        Me.lblBxLegal = New System.Windows.Forms.Label()
        Me.lblBxSec = New System.Windows.Forms.Label()
        Me.lblBxRge = New System.Windows.Forms.Label()
        Me.lblBxTwp = New System.Windows.Forms.Label()
        Me.lblBxSub = New System.Windows.Forms.Label()
        Me.lblBxCity = New System.Windows.Forms.Label()
        Me.lblBxBlock = New System.Windows.Forms.Label()
        Me.lblBxLot = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtBxLegalFormat = New System.Windows.Forms.TextBox()
        Me.btnDeleteHoliday = New System.Windows.Forms.Button()
        Me.btnAddHoliday = New System.Windows.Forms.Button()
        Me.lvwHolidays = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.chkAllowAddingTRS = New System.Windows.Forms.CheckBox()
        Me.radLegalModeMetes = New System.Windows.Forms.RadioButton()
        Me.radLegalModeTRS = New System.Windows.Forms.RadioButton()
        Me.chkUseSTR = New System.Windows.Forms.CheckBox()
        Me.chkUseTRSPrefix = New System.Windows.Forms.CheckBox()
        Me.chkUseTRSSuffix = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radSubOnly = New System.Windows.Forms.RadioButton()
        Me.radCitySub = New System.Windows.Forms.RadioButton()
        Me.chkShowDeptInTitle = New System.Windows.Forms.CheckBox()
        Me.chkShowUserInTitle = New System.Windows.Forms.CheckBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtOfficeName = New System.Windows.Forms.TextBox()
        Me.txtClerkName = New System.Windows.Forms.TextBox()
        Me.txtCountySeat = New System.Windows.Forms.TextBox()
        Me.txtCountyName = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.chkDisplayLegal3 = New System.Windows.Forms.CheckBox()
        Me.chkDisplayLegal2 = New System.Windows.Forms.CheckBox()
        Me.chkDisplayLegal1 = New System.Windows.Forms.CheckBox()
        Me.txtCustom3Label = New DevExpress.XtraEditors.TextEdit()
        Me.txtCustom2Label = New DevExpress.XtraEditors.TextEdit()
        Me.txtCustom1Label = New DevExpress.XtraEditors.TextEdit()
        Me.chkWarnDuplicateRecordTime = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultRecTime = New System.Windows.Forms.TextBox()
        Me.chkDIDefaultRecTime = New System.Windows.Forms.CheckBox()
        Me.chkWorkflowBypass = New System.Windows.Forms.CheckBox()
        Me.chkDIPrintLabels = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.radBatchScanningLabelPerPage = New System.Windows.Forms.RadioButton()
        Me.radBatchScanningLabelPerDocument = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.radDIRecTimeNow = New System.Windows.Forms.RadioButton()
        Me.radDIDefaultRecTime = New System.Windows.Forms.RadioButton()
        Me.radDINoDefault = New System.Windows.Forms.RadioButton()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.tpReports = New DevExpress.XtraTab.XtraTabPage()
        Me.chkSendLabelSize = New System.Windows.Forms.CheckBox()
        Me.cboDefaultReturnLabel = New System.Windows.Forms.ComboBox()
        Me.cboDefaultDocLabel = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtStatementMemo = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtFNRDisclaimer = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtLocDisclaimer = New System.Windows.Forms.TextBox()
        Me.chkShowLocDisclaimer = New System.Windows.Forms.CheckBox()
        Me.txtLienDisclaimer = New System.Windows.Forms.TextBox()
        Me.chkShowLienDisclaimer = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.chkShowMain = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chkShowAssessor = New System.Windows.Forms.CheckBox()
        Me.chkShowExtended = New System.Windows.Forms.CheckBox()
        Me.chkShowLegals = New System.Windows.Forms.CheckBox()
        Me.chkShowRelating = New System.Windows.Forms.CheckBox()
        Me.chkShowFees = New System.Windows.Forms.CheckBox()
        Me.chkShowCollateral = New System.Windows.Forms.CheckBox()
        Me.chkWorkflow = New System.Windows.Forms.CheckBox()
        Me.chkExtFieldSet = New System.Windows.Forms.CheckBox()
        Me.chkBookType = New System.Windows.Forms.CheckBox()
        Me.chkInstCode = New System.Windows.Forms.CheckBox()
        Me.chkFeeStructure = New System.Windows.Forms.CheckBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtCountyNumber = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.tpMortgageReg = New DevExpress.XtraTab.XtraTabPage()
        Me.txtMortgageRegEmail = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cboMortgageRegInst = New System.Windows.Forms.ComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.cboHeritageTrustFeeCode = New System.Windows.Forms.ComboBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cboMortgageRegFeeCode = New System.Windows.Forms.ComboBox()
        Me.cboMortgageFeeInput = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.cboPayOrderInstrument = New System.Windows.Forms.ComboBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cboFullConsiderationMh = New System.Windows.Forms.ComboBox()
        Me.cboExemptMh = New System.Windows.Forms.ComboBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.cboScheduleBmh = New System.Windows.Forms.ComboBox()
        Me.cboScheduleAmh = New System.Windows.Forms.ComboBox()
        Me.chkWarnNoCityTRS = New System.Windows.Forms.CheckBox()
        Me.chkWarnSubdivision = New System.Windows.Forms.CheckBox()
        Me.lstInstruments = New System.Windows.Forms.ListBox()
        Me.btnEditMortgageReg = New System.Windows.Forms.Button()
        Me.chkAllowFutureDates = New System.Windows.Forms.CheckBox()
        Me.chkTimeFormat = New System.Windows.Forms.CheckBox()
        Me.NavigatorMenuItem1 = New PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem()
        Me.Navigator = New PureComponents.ActionSet.Navigators.SimpleNavigator()
        Me.navPopular = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navReceipting = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navIndexing = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navHolidays = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navPT55 = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navDeedClasses = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navLabelsAndReports = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navMortgageRegistration = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.tpeRecording = New DevExpress.XtraTab.XtraTabPage()
        Me.tpAutoIndexing = New DevExpress.XtraTab.XtraTabPage()
        Me.naveRecording = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.navAutoIndex = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.cboCashDrawers = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtAutoIndexImagePath = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.radAIUpperCase = New System.Windows.Forms.RadioButton()
        Me.radAIPreserveCase = New System.Windows.Forms.RadioButton()
        Me.txtAIPartyNameFormat = New System.Windows.Forms.TextBox()
        Me.lblAIPartyFirst = New System.Windows.Forms.Label()
        Me.lblAIPartyRelation = New System.Windows.Forms.Label()
        Me.lblAIPartySuffix = New System.Windows.Forms.Label()
        Me.lblAIPartyTitle = New System.Windows.Forms.Label()
        Me.lblAIPartyLast = New System.Windows.Forms.Label()
        Me.lblAIPartyMiddle = New System.Windows.Forms.Label()
        Me.btnAIPathBrowse = New System.Windows.Forms.Button()
        Me.linkEditMortgageReg = New System.Windows.Forms.LinkLabel()
        Me.chkExcludeOptionalMortgagesFromReport = New System.Windows.Forms.CheckBox()
        Me.txtRecTimeOffset = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.linkEditInstrumentExceptions = New System.Windows.Forms.LinkLabel()
        Me.lstInstrumentExceptions = New System.Windows.Forms.ListBox()
        Me.txtWebfusionURL = New System.Windows.Forms.TextBox()
        Me.lblWebfusion = New System.Windows.Forms.Label()
        Me.OptionHeader1 = New OptionHeader()
        Me.OptionHeader7 = New OptionHeader()
        Me.OptionHeader6 = New OptionHeader()
        Me.OptionHeader5 = New OptionHeader()
        Me.OptionHeader8 = New OptionHeader()
        Me.OptionHeader4 = New OptionHeader()
        Me.OptionHeader3 = New OptionHeader()
        Me.OptionHeader2 = New OptionHeader()
        Me.OptionHeader9 = New OptionHeader()
        Me.OptionHeader10 = New OptionHeader()
        Me.OptionHeader11 = New OptionHeader()
        Me.OptionHeader13 = New OptionHeader()
        Me.OptionHeader12 = New OptionHeader()
        Me.OptionHeader14 = New OptionHeader()
        Me.OptionHeader16 = New OptionHeader()
        Me.OptionHeader15 = New OptionHeader()
        Me.OptionHeader18 = New OptionHeader()
        Me.OptionHeader17 = New OptionHeader()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtRgeDigits = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtTwpDigits = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboDepartments = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GrantorGranteeNameFormatControl = New GrantorGranteeNameFormatControl()
        Me.radErecConvertCase = New System.Windows.Forms.RadioButton()
        Me.radErecPreserveCase = New System.Windows.Forms.RadioButton()
        Me.ERecordingLookupEditorControl1 = New eRecordingLookupEditorControl()
        Me.ERecordingSingleLookupValue1 = New eRecordingSingleLookupValue()
        Me.OptionHeader19 = New OptionHeader()
        Me.txtDeedTaxFormula = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtMortgageTaxDescription = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtMortgageTaxFormula = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtDeedTaxDescription = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.tpTitles = New DevExpress.XtraTab.XtraTabPage()
        Me.TitlesNextAvailableNumberText = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.OptionHeader20 = New OptionHeader()
        Me.TitlesAutoNumberFormatText = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.navTitles = New PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem()
        Me.TitleGrantorName = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TitleLienDocTypeCombo = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TitleDocTypeCombo = New System.Windows.Forms.ComboBox()
        Me.TitlesCashDrawerCombo = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TitlesLienDepartmentCombo = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TitlesTitleDepartmentCombo = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TitleCopiesText = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.OptionHeader23 = New OptionHeader()
        Me.OptionHeader22 = New OptionHeader()
        Me.OptionHeader21 = New OptionHeader()
        Me.TitlesRecordSalesTaxCheckbox = New System.Windows.Forms.CheckBox()
        Me.TitlesRecordSellerCheckbox = New System.Windows.Forms.CheckBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.TitlesLienLine3FormatText = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.TitlesLienLine2FormatText = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TitlesLienLine1FormatText = New System.Windows.Forms.TextBox()
        Me.OptionHeader24 = New OptionHeader()
        Me.TitlesDefaultPagesText = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.TitlesAutoReleaseLiensCheckbox = New System.Windows.Forms.CheckBox()
        Me.txtMortgageDisclaimer = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.OptionHeader25 = New OptionHeader()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AddPageOnBottomRadio = New System.Windows.Forms.RadioButton()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.AddPageOnTopRadio = New System.Windows.Forms.RadioButton()
        Me.TitlesIndexPriorTitleCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesIndexLienDocumentCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TitlesLienLine4FormatText = New System.Windows.Forms.TextBox()
        Me.chkVerifyLotsAndBlocks = New System.Windows.Forms.CheckBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.TitlesWarnPurchaseDateMonthsTextBox = New System.Windows.Forms.TextBox()
        Me.TitlesWarnOldPurchaseDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.TitlesRequirePurchaseDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVinCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVesselLengthCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireSellerNameCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireBodyTypeCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireUsedPriorStateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireOdometerFlagCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesPrintLabelsForOldTitlesCheckBox = New System.Windows.Forms.CheckBox()
        Me.eRecordingDefaultDepartmentRadioButton = New System.Windows.Forms.RadioButton()
        Me.eRecordingDepartmentLookupListView = New System.Windows.Forms.ListView()
        Me.columnId = New System.Windows.Forms.ColumnHeader()
        Me.columnDepartment = New System.Windows.Forms.ColumnHeader()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.eRecordingDepartmentFromPackageRadioButton = New System.Windows.Forms.RadioButton()
        Me.eRecordingDepartmentRemoveButton = New System.Windows.Forms.Button()
        Me.eRecordingDepartmentLookupRadioButton = New System.Windows.Forms.RadioButton()
        Me.eRecordingDepartmentAddButton = New System.Windows.Forms.Button()
        Me.eRecordingAddDepartmentValueTextBox = New System.Windows.Forms.TextBox()
        Me.eRecordingAddDepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.eRecordingDepartmentTranslationGroupBox = New System.Windows.Forms.GroupBox()
        Me.TitlesLienHolderAsDebtorCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoIndexLegalDescriptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader27 = New OptionHeader()
        Me.TitlesApplyNextNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireOdometerReadingCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVehicleYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReceiptApplyNextPoaNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.ReceiptApplyNextReceiptNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.Pt55ApplyNextIncrementalCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesWarnHINUnder12CheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesAllowFuturePurchaseCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesWarnTransferOdometerCheckBox = New System.Windows.Forms.CheckBox()
        Me.txtNextAvailableTrackingNumber = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.ReceiptApplyNextTrackingNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.chkTrackSuspendedReceipts = New System.Windows.Forms.CheckBox()
        Me.chkAllowQQQDescriptions = New System.Windows.Forms.CheckBox()
        Me.CapitalizeOCRCheckBox = New System.Windows.Forms.CheckBox()
        Me.PublicTrusteeTaxDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.PublicTrusteeTaxFormulaTextBox = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TitlesExportFileRadioButton = New System.Windows.Forms.RadioButton()
        Me.TitlesExportFtpRadioButton = New System.Windows.Forms.RadioButton()
        Me.TitlesFTPServerText = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TitlesFTPDirectoryText = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TitlesFTPUsernameText = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.TitlesFTPPasswordText = New System.Windows.Forms.TextBox()
        Me.TitlesExportFTPTest = New System.Windows.Forms.LinkLabel()
        Me.TitlesFtpOptionGroupBox = New System.Windows.Forms.GroupBox()
        Me.OptionHeader28 = New OptionHeader()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.TitlesPriorStateComboBox = New System.Windows.Forms.ComboBox()
        Me.SetCapsOnCheckBox = New System.Windows.Forms.CheckBox()
        Me.iDocDatesGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.OptionHeader29 = New OptionHeader()
        Me.EmailDisclaimerTextBox = New System.Windows.Forms.TextBox()
        Me.EmailDisclaimerCheckBox = New System.Windows.Forms.CheckBox()
        Me.EmailDefaultBodyTextBox = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.EmailDefaultSubjectTextBox = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.cboDateTimeDefaults = New System.Windows.Forms.ComboBox()
        Me.HideRuralLotSearchCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader30 = New OptionHeader()
        Me.chkAllowDuplicateDirectIndexTimes = New System.Windows.Forms.CheckBox()
        Me.AutoValidateCheckBox = New System.Windows.Forms.CheckBox()
        Me.IndexVolCertCheckBox = New System.Windows.Forms.CheckBox()
        Me.VolCertDisplayTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IndexVolCertLabel = New System.Windows.Forms.Label()
        Me.DefaultPackageTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader31 = New OptionHeader()
        Me.txtCustom3Header = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.txtCustom2Header = New System.Windows.Forms.TextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.txtCustom1Header = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.BirthDeathGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.DeathInstrumentComboBox = New System.Windows.Forms.ComboBox()
        Me.BirthInstrumentComboBox = New System.Windows.Forms.ComboBox()
        Me.TitlesSameAsOwnerCheckBox = New System.Windows.Forms.CheckBox()
        Me.BirthDeathDepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.BookLabelTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PageLabelTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LegalPageRecallCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader26 = New OptionHeader()
        CType(Me.tabOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOptions.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpReceipting.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tpRecording.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.BirthDeathGroupBox.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupControl1.SuspendLayout()
        Me.GroupControl2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tpHolidays.SuspendLayout()
        Me.tpPT55.SuspendLayout()
        Me.gbHeadings.SuspendLayout()
        Me.gbLegal.SuspendLayout()
        Me.tpDeedClasses.SuspendLayout()
        Me.gbBxHeadings.SuspendLayout()
        Me.gbBxLegal.SuspendLayout()
        Me.tpReports.SuspendLayout()
        Me.tpMortgageReg.SuspendLayout()
        Me.tpeRecording.SuspendLayout()
        Me.eRecordingDepartmentTranslationGroupBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpAutoIndexing.SuspendLayout()
        Me.tpTitles.SuspendLayout()
        Me.TitlesFtpOptionGroupBox.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.iDocDatesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtResourcePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinMaxDocs.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageLabelTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolCertDisplayTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom3Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom2Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom1Label.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorNumberMaskTest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorNumberMask.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Navigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(654, 455)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(740, 455)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tabOptions
        '
        Me.tabOptions.Location = New System.Drawing.Point(144, 12)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Size = New System.Drawing.Size(679, 416)
        Me.tabOptions.TabIndex = 0
        Me.tabOptions.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tpGeneral, Me.tpReceipting, Me.tpRecording, Me.tpHolidays, Me.tpPT55, Me.tpDeedClasses, Me.tpReports, Me.tpMortgageReg, Me.tpeRecording, Me.tpAutoIndexing, Me.tpTitles})
        '
        'tpGeneral
        '
        Me.tpGeneral.AutoScroll = True
        Me.tpGeneral.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpGeneral.Controls.Add(Me.OptionHeader5)
        Me.tpGeneral.Controls.Add(Me.chkAllowFutureDates)
        Me.tpGeneral.Controls.Add(Me.chkTimeFormat)
        Me.tpGeneral.Controls.Add(Me.Label67)
        Me.tpGeneral.Controls.Add(Me.radBatchScanningLabelPerPage)
        Me.tpGeneral.Controls.Add(Me.radBatchScanningLabelPerDocument)
        Me.tpGeneral.Controls.Add(Me.OptionHeader6)
        Me.tpGeneral.Controls.Add(Me.txtZip)
        Me.tpGeneral.Controls.Add(Me.Label26)
        Me.tpGeneral.Controls.Add(Me.txtState)
        Me.tpGeneral.Controls.Add(Me.Label25)
        Me.tpGeneral.Controls.Add(Me.txtCity)
        Me.tpGeneral.Controls.Add(Me.Label24)
        Me.tpGeneral.Controls.Add(Me.txtAddress2)
        Me.tpGeneral.Controls.Add(Me.Label23)
        Me.tpGeneral.Controls.Add(Me.txtAddress1)
        Me.tpGeneral.Controls.Add(Me.Label22)
        Me.tpGeneral.Controls.Add(Me.txtPhone)
        Me.tpGeneral.Controls.Add(Me.Label73)
        Me.tpGeneral.Controls.Add(Me.txtEmail)
        Me.tpGeneral.Controls.Add(Me.Label74)
        Me.tpGeneral.Controls.Add(Me.txtCountyNumber)
        Me.tpGeneral.Controls.Add(Me.Label72)
        Me.tpGeneral.Controls.Add(Me.OptionHeader7)
        Me.tpGeneral.Controls.Add(Me.iDocDatesGrid)
        Me.tpGeneral.Controls.Add(Me.OptionHeader28)
        Me.tpGeneral.Controls.Add(Me.EmailDisclaimerCheckBox)
        Me.tpGeneral.Controls.Add(Me.EmailDisclaimerTextBox)
        Me.tpGeneral.Controls.Add(Me.Label107)
        Me.tpGeneral.Controls.Add(Me.EmailDefaultSubjectTextBox)
        Me.tpGeneral.Controls.Add(Me.Label108)
        Me.tpGeneral.Controls.Add(Me.EmailDefaultBodyTextBox)
        Me.tpGeneral.Controls.Add(Me.OptionHeader29)
        Me.tpGeneral.Controls.Add(Me.HideRuralLotSearchCheckBox)
        Me.tpGeneral.Controls.Add(Me.OptionHeader30)
        Me.tpGeneral.Controls.Add(Me.CapitalizeOCRCheckBox)
        Me.tpGeneral.Controls.Add(Me.SetCapsOnCheckBox)
        Me.tpGeneral.Controls.Add(Me.txtOfficeName)
        Me.tpGeneral.Controls.Add(Me.txtClerkName)
        Me.tpGeneral.Controls.Add(Me.txtCountySeat)
        Me.tpGeneral.Controls.Add(Me.txtCountyName)
        Me.tpGeneral.Controls.Add(Me.Label20)
        Me.tpGeneral.Controls.Add(Me.Label18)
        Me.tpGeneral.Controls.Add(Me.Label17)
        Me.tpGeneral.Controls.Add(Me.Label16)
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.GroupBox1)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Size = New System.Drawing.Size(675, 388)
        Me.tpGeneral.Text = "Popular"
        '
        'OptionHeader5
        '
        Me.OptionHeader5.Caption = "General options"
        Me.OptionHeader5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader5.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader5.Name = "OptionHeader5"
        Me.OptionHeader5.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader5.TabIndex = 0
        '
        'chkAllowFutureDates
        '
        Me.chkAllowFutureDates.AutoSize = True
        Me.chkAllowFutureDates.Location = New System.Drawing.Point(26, 132)
        Me.chkAllowFutureDates.Name = "chkAllowFutureDates"
        Me.chkAllowFutureDates.Size = New System.Drawing.Size(113, 17)
        Me.chkAllowFutureDates.TabIndex = 9
        Me.chkAllowFutureDates.Text = "Allow future dates"
        Me.chkAllowFutureDates.UseVisualStyleBackColor = True
        '
        'chkTimeFormat
        '
        Me.chkTimeFormat.AutoSize = True
        Me.chkTimeFormat.Location = New System.Drawing.Point(26, 155)
        Me.chkTimeFormat.Name = "chkTimeFormat"
        Me.chkTimeFormat.Size = New System.Drawing.Size(185, 17)
        Me.chkTimeFormat.TabIndex = 10
        Me.chkTimeFormat.Text = "Use long time format (with seconds)"
        Me.chkTimeFormat.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(23, 184)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(140, 13)
        Me.Label67.TabIndex = 11
        Me.Label67.Text = "Batch scanning barcode labels:"
        '
        'radBatchScanningLabelPerPage
        '
        Me.radBatchScanningLabelPerPage.AutoSize = True
        Me.radBatchScanningLabelPerPage.Location = New System.Drawing.Point(40, 202)
        Me.radBatchScanningLabelPerPage.Name = "radBatchScanningLabelPerPage"
        Me.radBatchScanningLabelPerPage.Size = New System.Drawing.Size(100, 17)
        Me.radBatchScanningLabelPerPage.TabIndex = 12
        Me.radBatchScanningLabelPerPage.TabStop = True
        Me.radBatchScanningLabelPerPage.Text = "One per page"
        Me.radBatchScanningLabelPerPage.UseVisualStyleBackColor = True
        '
        'radBatchScanningLabelPerDocument
        '
        Me.radBatchScanningLabelPerDocument.AutoSize = True
        Me.radBatchScanningLabelPerDocument.Location = New System.Drawing.Point(150, 202)
        Me.radBatchScanningLabelPerDocument.Name = "radBatchScanningLabelPerDocument"
        Me.radBatchScanningLabelPerDocument.Size = New System.Drawing.Size(120, 17)
        Me.radBatchScanningLabelPerDocument.TabIndex = 13
        Me.radBatchScanningLabelPerDocument.Text = "One per document"
        Me.radBatchScanningLabelPerDocument.UseVisualStyleBackColor = True
        '
        'OptionHeader6
        '
        Me.OptionHeader6.Caption = "Office information"
        Me.OptionHeader6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader6.Location = New System.Drawing.Point(9, 238)
        Me.OptionHeader6.Name = "OptionHeader6"
        Me.OptionHeader6.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader6.TabIndex = 38
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(20, 319)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(82, 13)
        Me.Label72.TabIndex = 41
        Me.Label72.Text = "County number:"
        '
        'txtCountyNumber
        '
        Me.txtCountyNumber.Location = New System.Drawing.Point(20, 335)
        Me.txtCountyNumber.Name = "txtCountyNumber"
        Me.txtCountyNumber.Size = New System.Drawing.Size(80, 20)
        Me.txtCountyNumber.TabIndex = 42
        '
        'txtCountySeat
        '
        Me.txtCountySeat.Location = New System.Drawing.Point(20, 382)
        Me.txtCountySeat.Name = "txtCountySeat"
        Me.txtCountySeat.Size = New System.Drawing.Size(270, 20)
        Me.txtCountySeat.TabIndex = 44
        '
        'txtClerkName
        '
        Me.txtClerkName.Location = New System.Drawing.Point(20, 429)
        Me.txtClerkName.Name = "txtClerkName"
        Me.txtClerkName.Size = New System.Drawing.Size(270, 20)
        Me.txtClerkName.TabIndex = 46
        '
        'txtOfficeName
        '
        Me.txtOfficeName.Location = New System.Drawing.Point(20, 476)
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(270, 20)
        Me.txtOfficeName.TabIndex = 48
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(322, 272)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Address 1:"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(322, 288)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(300, 20)
        Me.txtAddress1.TabIndex = 50
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(322, 319)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Address 2:"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(322, 335)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(300, 20)
        Me.txtAddress2.TabIndex = 52
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(322, 366)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "City:"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(322, 382)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(150, 20)
        Me.txtCity.TabIndex = 54
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(480, 366)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 13)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "State:"
        '
        'txtState
        '
        Me.txtState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtState.Location = New System.Drawing.Point(480, 382)
        Me.txtState.MaxLength = 2
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(40, 20)
        Me.txtState.TabIndex = 56
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(530, 366)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Zip:"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(530, 382)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(92, 20)
        Me.txtZip.TabIndex = 58
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(322, 413)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(41, 13)
        Me.Label73.TabIndex = 59
        Me.Label73.Text = "Phone:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(322, 429)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(150, 20)
        Me.txtPhone.TabIndex = 60
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(322, 460)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(38, 13)
        Me.Label74.TabIndex = 61
        Me.Label74.Text = "E-mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(322, 476)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(300, 20)
        Me.txtEmail.TabIndex = 62
        '
        'OptionHeader7
        '
        Me.OptionHeader7.Caption = "Imported document dates"
        Me.OptionHeader7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader7.Location = New System.Drawing.Point(9, 514)
        Me.OptionHeader7.Name = "OptionHeader7"
        Me.OptionHeader7.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader7.TabIndex = 63
        '
        'iDocDatesGrid
        '
        Me.iDocDatesGrid.AutoGenerateColumns = False
        Me.iDocDatesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.iDocDatesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.iDocDatesGrid.Location = New System.Drawing.Point(20, 548)
        Me.iDocDatesGrid.Name = "iDocDatesGrid"
        Me.iDocDatesGrid.Size = New System.Drawing.Size(602, 130)
        Me.iDocDatesGrid.TabIndex = 64
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "Name"
        Me.Column1.HeaderText = "Imported field"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 220
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "Format"
        Me.Column2.HeaderText = "Date format"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 140
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "Target"
        Me.Column3.HeaderText = "Stored as"
        Me.Column3.Items.AddRange(New Object() {"", "Document Date", "Record Date", "Date Returned"})
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 180
        '
        'OptionHeader28
        '
        Me.OptionHeader28.Caption = "E-mail"
        Me.OptionHeader28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader28.Location = New System.Drawing.Point(9, 694)
        Me.OptionHeader28.Name = "OptionHeader28"
        Me.OptionHeader28.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader28.TabIndex = 65
        '
        'EmailDisclaimerCheckBox
        '
        Me.EmailDisclaimerCheckBox.AutoSize = True
        Me.EmailDisclaimerCheckBox.Location = New System.Drawing.Point(20, 728)
        Me.EmailDisclaimerCheckBox.Name = "EmailDisclaimerCheckBox"
        Me.EmailDisclaimerCheckBox.Size = New System.Drawing.Size(170, 17)
        Me.EmailDisclaimerCheckBox.TabIndex = 66
        Me.EmailDisclaimerCheckBox.Text = "Add a disclaimer to e-mails:"
        Me.EmailDisclaimerCheckBox.UseVisualStyleBackColor = True
        '
        'EmailDisclaimerTextBox
        '
        Me.EmailDisclaimerTextBox.Location = New System.Drawing.Point(20, 750)
        Me.EmailDisclaimerTextBox.Multiline = True
        Me.EmailDisclaimerTextBox.Name = "EmailDisclaimerTextBox"
        Me.EmailDisclaimerTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EmailDisclaimerTextBox.Size = New System.Drawing.Size(602, 60)
        Me.EmailDisclaimerTextBox.TabIndex = 67
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(20, 820)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(85, 13)
        Me.Label107.TabIndex = 68
        Me.Label107.Text = "Default subject:"
        '
        'EmailDefaultSubjectTextBox
        '
        Me.EmailDefaultSubjectTextBox.Location = New System.Drawing.Point(20, 836)
        Me.EmailDefaultSubjectTextBox.Name = "EmailDefaultSubjectTextBox"
        Me.EmailDefaultSubjectTextBox.Size = New System.Drawing.Size(602, 20)
        Me.EmailDefaultSubjectTextBox.TabIndex = 69
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(20, 866)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(72, 13)
        Me.Label108.TabIndex = 70
        Me.Label108.Text = "Default body:"
        '
        'EmailDefaultBodyTextBox
        '
        Me.EmailDefaultBodyTextBox.Location = New System.Drawing.Point(20, 882)
        Me.EmailDefaultBodyTextBox.Multiline = True
        Me.EmailDefaultBodyTextBox.Name = "EmailDefaultBodyTextBox"
        Me.EmailDefaultBodyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EmailDefaultBodyTextBox.Size = New System.Drawing.Size(602, 80)
        Me.EmailDefaultBodyTextBox.TabIndex = 71
        '
        'OptionHeader29
        '
        Me.OptionHeader29.Caption = "Document search"
        Me.OptionHeader29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader29.Location = New System.Drawing.Point(9, 978)
        Me.OptionHeader29.Name = "OptionHeader29"
        Me.OptionHeader29.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader29.TabIndex = 72
        '
        'HideRuralLotSearchCheckBox
        '
        Me.HideRuralLotSearchCheckBox.AutoSize = True
        Me.HideRuralLotSearchCheckBox.Location = New System.Drawing.Point(20, 1012)
        Me.HideRuralLotSearchCheckBox.Name = "HideRuralLotSearchCheckBox"
        Me.HideRuralLotSearchCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.HideRuralLotSearchCheckBox.TabIndex = 73
        Me.HideRuralLotSearchCheckBox.Text = "Hide the rural lot search"
        Me.HideRuralLotSearchCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader30
        '
        Me.OptionHeader30.Caption = "Data entry"
        Me.OptionHeader30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader30.Location = New System.Drawing.Point(9, 1046)
        Me.OptionHeader30.Name = "OptionHeader30"
        Me.OptionHeader30.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader30.TabIndex = 74
        '
        'CapitalizeOCRCheckBox
        '
        Me.CapitalizeOCRCheckBox.AutoSize = True
        Me.CapitalizeOCRCheckBox.Location = New System.Drawing.Point(20, 1080)
        Me.CapitalizeOCRCheckBox.Name = "CapitalizeOCRCheckBox"
        Me.CapitalizeOCRCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.CapitalizeOCRCheckBox.TabIndex = 75
        Me.CapitalizeOCRCheckBox.Text = "Capitalize text read by OCR"
        Me.CapitalizeOCRCheckBox.UseVisualStyleBackColor = True
        '
        'SetCapsOnCheckBox
        '
        Me.SetCapsOnCheckBox.AutoSize = True
        Me.SetCapsOnCheckBox.Location = New System.Drawing.Point(20, 1103)
        Me.SetCapsOnCheckBox.Name = "SetCapsOnCheckBox"
        Me.SetCapsOnCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.SetCapsOnCheckBox.TabIndex = 76
        Me.SetCapsOnCheckBox.Text = "Keep Caps Lock on"
        Me.SetCapsOnCheckBox.UseVisualStyleBackColor = True
        '
        'txtCountyName
        '
        Me.txtCountyName.Location = New System.Drawing.Point(20, 288)
        Me.txtCountyName.Name = "txtCountyName"
        Me.txtCountyName.Size = New System.Drawing.Size(270, 20)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
