Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.bmTools = New DevExpress.XtraBars.BarManager
        Me.tbMain = New DevExpress.XtraBars.Bar
        Me.tbbDocSearch = New DevExpress.XtraBars.BarCheckItem
        Me.tbbDocumentSearch = New DevExpress.XtraBars.BarButtonItem
        Me.tbeQuickSearch = New DevExpress.XtraBars.BarEditItem
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.tbbQuickSearchButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbStandard = New DevExpress.XtraBars.Bar
        Me.mnuFile = New DevExpress.XtraBars.BarSubItem
        Me.mnuFileNew = New DevExpress.XtraBars.BarSubItem
        Me.tbbNewDoc = New DevExpress.XtraBars.BarButtonItem
        Me.tbbNewReceipt = New DevExpress.XtraBars.BarButtonItem
        Me.tbbNewPOA = New DevExpress.XtraBars.BarButtonItem
        Me.tbbNewROA = New DevExpress.XtraBars.BarButtonItem
        Me.tbbExport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbNDRINExport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbImport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbExit = New DevExpress.XtraBars.BarButtonItem
        Me.mnuEdit = New DevExpress.XtraBars.BarSubItem
        Me.mnuView = New DevExpress.XtraBars.BarSubItem
        Me.tbbViewWelcome = New DevExpress.XtraBars.BarButtonItem
        Me.tbbViewReceipts = New DevExpress.XtraBars.BarButtonItem
        Me.tbbViewDocuments = New DevExpress.XtraBars.BarButtonItem
        Me.tbbViewWorkflow = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMarriageLicenses = New DevExpress.XtraBars.BarButtonItem
        Me.tbbAutoTorrens = New DevExpress.XtraBars.BarButtonItem
        Me.tbbViewERecording = New DevExpress.XtraBars.BarButtonItem
        Me.ViewTitlesBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbbSaveView = New DevExpress.XtraBars.BarButtonItem
        Me.tbbRestoreGridView = New DevExpress.XtraBars.BarButtonItem
        Me.tbbSetDefaultZoom = New DevExpress.XtraBars.BarButtonItem
        Me.tbbRefresh = New DevExpress.XtraBars.BarButtonItem
        Me.mnuMarriages = New DevExpress.XtraBars.BarSubItem
        Me.tbbViewMarriageDetails = New DevExpress.XtraBars.BarButtonItem
        Me.mnuTorrensCertificates = New DevExpress.XtraBars.BarSubItem
        Me.tbbViewTorrensDetails = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPrintTorrens = New DevExpress.XtraBars.BarButtonItem
        Me.mnuReports = New DevExpress.XtraBars.BarSubItem
        Me.mnuAdministrativeReports = New DevExpress.XtraBars.BarSubItem
        Me.tbbPrintingStats = New DevExpress.XtraBars.BarButtonItem
        Me.tbbAuditLog = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTurnAround = New DevExpress.XtraBars.BarButtonItem
        Me.tbbWorkflowStats = New DevExpress.XtraBars.BarButtonItem
        Me.tbbePackageFees = New DevExpress.XtraBars.BarButtonItem
        Me.mnuCustomerReports = New DevExpress.XtraBars.BarSubItem
        Me.tbbReportCustomer = New DevExpress.XtraBars.BarButtonItem
        Me.tbbCustomerBalances = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReportCustomerList = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReportDocument = New DevExpress.XtraBars.BarButtonItem
        Me.DocumentStatisticsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReportFeeAndReception = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReceiptReports = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPayOrders = New DevExpress.XtraBars.BarButtonItem
        Me.tbbIndexReport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbLienSearch = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPT55 = New DevExpress.XtraBars.BarButtonItem
        Me.tbbScheduleBx = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMortgageRegistration = New DevExpress.XtraBars.BarButtonItem
        Me.tbbSalesReport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTimeCheck = New DevExpress.XtraBars.BarButtonItem
        Me.tbbUserWorkflowStats = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMarriageApplications = New DevExpress.XtraBars.BarButtonItem
        Me.tbbCanceledTitles = New DevExpress.XtraBars.BarButtonItem
        Me.DealerReportBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReportCitySubList = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReportInstrumentList = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPartyLookupReport = New DevExpress.XtraBars.BarButtonItem
        Me.mnuTools = New DevExpress.XtraBars.BarSubItem
        Me.tbbBatchScan = New DevExpress.XtraBars.BarButtonItem
        Me.tbbGovernmentLotDisplay = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPrintDocLabels = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReturnDocs = New DevExpress.XtraBars.BarButtonItem
        Me.tbbRestoreDocs = New DevExpress.XtraBars.BarButtonItem
        Me.ProcessTitleCancelFileBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.CheckOutAdminBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbbBackIndex = New DevExpress.XtraBars.BarButtonItem
        Me.tbbDatabaseServer = New DevExpress.XtraBars.BarButtonItem
        Me.tbbServerSettings = New DevExpress.XtraBars.BarButtonItem
        Me.DesignersBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.tbbCertificateDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.tbbLabelDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMarriageDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.tbbReceiptDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTitlesDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.TitleApplicationDesignerBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTorrensDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.mnuToolsManage = New DevExpress.XtraBars.BarSubItem
        Me.tbbManageBookTypes = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageCashDrawers = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageCitySub = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageCustomers = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageDepts = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageFieldSets = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageFeeStructures = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageFileNumberGroups = New DevExpress.XtraBars.BarButtonItem
        Me.tbbImportTRS = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageInstruments = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMarriageSubMenu = New DevExpress.XtraBars.BarSubItem
        Me.btnRaces = New DevExpress.XtraBars.BarButtonItem
        Me.btnEndReasons = New DevExpress.XtraBars.BarButtonItem
        Me.btnProofType = New DevExpress.XtraBars.BarButtonItem
        Me.btnMarriageOptions = New DevExpress.XtraBars.BarButtonItem
        Me.tbbPartyLookup = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManagePaymentTypes = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageAccounts = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTitlesSubMenu = New DevExpress.XtraBars.BarSubItem
        Me.tbbBody = New DevExpress.XtraBars.BarButtonItem
        Me.tbbBrands = New DevExpress.XtraBars.BarButtonItem
        Me.tbbColors = New DevExpress.XtraBars.BarButtonItem
        Me.tbbMakes = New DevExpress.XtraBars.BarButtonItem
        Me.tbbModel = New DevExpress.XtraBars.BarButtonItem
        Me.tbbOdometer = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTorrensCertificates = New DevExpress.XtraBars.BarSubItem
        Me.tbbConsiderationTypes = New DevExpress.XtraBars.BarButtonItem
        Me.tbbCertificateTypes = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTorrensOptions = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageTRS = New DevExpress.XtraBars.BarButtonItem
        Me.tbbManageWorkflow = New DevExpress.XtraBars.BarButtonItem
        Me.tbbUserManager = New DevExpress.XtraBars.BarButtonItem
        Me.tbbChangePassword = New DevExpress.XtraBars.BarButtonItem
        Me.tbbEmailSettings = New DevExpress.XtraBars.BarButtonItem
        Me.tbbLabelSettings = New DevExpress.XtraBars.BarButtonItem
        Me.tbbUserAlerts = New DevExpress.XtraBars.BarButtonItem
        Me.tbbWorkstationOptions = New DevExpress.XtraBars.BarButtonItem
        Me.tbbOptions = New DevExpress.XtraBars.BarButtonItem
        Me.mnuWindow = New DevExpress.XtraBars.BarSubItem
        Me.tbbMDIList = New DevExpress.XtraBars.BarMdiChildrenListItem
        Me.mnuHelp = New DevExpress.XtraBars.BarSubItem
        Me.tbbContents = New DevExpress.XtraBars.BarButtonItem
        Me.tbbOnlineSupport = New DevExpress.XtraBars.BarButtonItem
        Me.tbbAbout = New DevExpress.XtraBars.BarButtonItem
        Me.sbStatus = New DevExpress.XtraBars.Bar
        Me.siMain = New DevExpress.XtraBars.BarStaticItem
        Me.siERecording = New DevExpress.XtraBars.BarStaticItem
        Me.siNDRIN = New DevExpress.XtraBars.BarStaticItem
        Me.siUser = New DevExpress.XtraBars.BarStaticItem
        Me.siDept = New DevExpress.XtraBars.BarStaticItem
        Me.siDrawer = New DevExpress.XtraBars.BarStaticItem
        Me.siDataSource = New DevExpress.XtraBars.BarStaticItem
        Me.tbHelp = New DevExpress.XtraBars.Bar
        Me.tbbHelp = New DevExpress.XtraBars.BarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarSubItem9 = New DevExpress.XtraBars.BarSubItem
        Me.tbbViewCustomers = New DevExpress.XtraBars.BarButtonItem
        Me.BarListItem1 = New DevExpress.XtraBars.BarListItem
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.blLabels = New DevExpress.XtraBars.BarListItem
        Me.tbbInsertBefore = New DevExpress.XtraBars.BarButtonItem
        Me.tbbWorkflow = New DevExpress.XtraBars.BarButtonItem
        Me.tbbGroups = New DevExpress.XtraBars.BarButtonItem
        Me.BarLinkContainerItem1 = New DevExpress.XtraBars.BarLinkContainerItem
        Me.BarToolbarsListItem1 = New DevExpress.XtraBars.BarToolbarsListItem
        Me.mnuMarriage = New DevExpress.XtraBars.BarSubItem
        Me.btnStates = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.TitleApplicationBarButton = New DevExpress.XtraBars.BarButtonItem
        Me.tbbTitles = New DevExpress.XtraBars.BarButtonItem
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.popLabels = New DevExpress.XtraBars.PopupMenu
        Me.BarAndDockingController = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.cmDepts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmCashDrawers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem
        Me.TabbedMdiManager = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager(Me.components)
        Me.cmMDITabs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsbMDIClose = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbMDICloseAllButThis = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.bmTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedMdiManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmMDITabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'bmTools
        '
        Me.bmTools.AllowCustomization = False
        Me.bmTools.AllowQuickCustomization = False
        Me.bmTools.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tbMain, Me.tbStandard, Me.sbStatus, Me.tbHelp})
        Me.bmTools.DockControls.Add(Me.barDockControlTop)
        Me.bmTools.DockControls.Add(Me.barDockControlBottom)
        Me.bmTools.DockControls.Add(Me.barDockControlLeft)
        Me.bmTools.DockControls.Add(Me.barDockControlRight)
        Me.bmTools.Form = Me
        Me.bmTools.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuTools, Me.mnuWindow, Me.mnuHelp, Me.tbbDocSearch, Me.tbbMDIList, Me.tbbContents, Me.tbbOnlineSupport, Me.tbbAbout, Me.tbbExit, Me.mnuFileNew, Me.tbbNewDoc, Me.tbbNewReceipt, Me.BarSubItem9, Me.tbbExport, Me.tbbViewWelcome, Me.tbbViewDocuments, Me.tbbViewReceipts, Me.tbbViewCustomers, Me.mnuToolsManage, Me.tbbUserManager, Me.tbbOptions, Me.tbbManageDepts, Me.tbbManageFeeStructures, Me.tbbManageInstruments, Me.tbeQuickSearch, Me.tbbQuickSearchButton, Me.tbbSaveView, Me.BarListItem1, Me.BarStaticItem1, Me.siUser, Me.siMain, Me.siDataSource, Me.siDept, Me.tbbRestoreGridView, Me.tbbManageAccounts, Me.tbbDatabaseServer, Me.BarSubItem1, Me.blLabels, Me.tbbLabelDesigner, Me.tbbReturnDocs, Me.tbbManageCitySub, Me.mnuReports, Me.tbbReportInstrumentList, Me.tbbReportCitySubList, Me.tbbReportCustomerList, Me.tbbReportDocument, Me.tbbReportFeeAndReception, Me.tbbInsertBefore, Me.tbbReportCustomer, Me.tbbNDRINExport, Me.tbbManageFieldSets, Me.siNDRIN, Me.tbbSetDefaultZoom, Me.tbbManageBookTypes, Me.tbbImportTRS, Me.tbbIndexReport, Me.siDrawer, Me.tbbReceiptDesigner, Me.tbbBatchScan, Me.tbbNewPOA, Me.tbbNewROA, Me.tbbManageCashDrawers, Me.tbbRefresh, Me.tbbCustomerBalances, Me.tbbLienSearch, Me.tbbPrintDocLabels, Me.tbbBackIndex, Me.tbbManageWorkflow, Me.tbbWorkstationOptions, Me.tbbChangePassword, Me.tbbPT55, Me.mnuCustomerReports, Me.tbbImport, Me.tbbWorkflow, Me.tbbPartyLookup, Me.tbbScheduleBx, Me.tbbManageCustomers, Me.mnuAdministrativeReports, Me.tbbTurnAround, Me.tbbWorkflowStats, Me.tbbAuditLog, Me.tbbPayOrders, Me.tbbViewWorkflow, Me.tbbManagePaymentTypes, Me.tbbTimeCheck, Me.tbbUserWorkflowStats, Me.tbbSalesReport, Me.tbbPartyLookupReport, Me.tbbGroups, Me.BarLinkContainerItem1, Me.BarToolbarsListItem1, Me.mnuMarriage, Me.tbbMarriageSubMenu, Me.btnRaces, Me.btnEndReasons, Me.btnProofType, Me.btnMarriageOptions, Me.tbbReceiptReports, Me.tbbHelp, Me.tbbGovernmentLotDisplay, Me.btnStates, Me.tbbEmailSettings, Me.tbbMarriageDesigner, Me.tbbMortgageRegistration, Me.tbbCertificateDesigner, Me.tbbRestoreDocs, Me.tbbMarriageLicenses, Me.tbbAutoTorrens, Me.mnuMarriages, Me.tbbViewMarriageDetails, Me.tbbTorrensOptions, Me.tbbTorrensDesigner, Me.mnuTorrensCertificates, Me.tbbViewTorrensDetails, Me.tbbPrintTorrens, Me.tbbMarriageApplications, Me.tbbManageFileNumberGroups, Me.tbbTorrensCertificates, Me.tbbConsiderationTypes, Me.tbbLabelSettings, Me.tbbDocumentSearch, Me.tbbServerSettings, Me.siERecording, Me.tbbViewERecording, Me.tbbCertificateTypes, Me.tbbUserAlerts, Me.tbbTitlesDesigner, Me.tbbePackageFees, Me.BarButtonItem1, Me.TitleApplicationBarButton, Me.TitleApplicationDesignerBarButton, Me.DocumentStatisticsBarButtonItem, Me.ViewTitlesBarButton, Me.DesignersBarSubItem, Me.ProcessTitleCancelFileBarButton, Me.tbbTitles, Me.tbbTitlesSubMenu, Me.tbbBody, Me.tbbMakes, Me.tbbModel, Me.tbbColors, Me.tbbBrands, Me.tbbOdometer, Me.tbbManageTRS, Me.tbbCanceledTitles, Me.tbbPrintingStats, Me.CheckOutAdminBarButton, Me.DealerReportBarButton})
        Me.bmTools.MainMenu = Me.tbStandard
        Me.bmTools.MaxItemId = 246
        Me.bmTools.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1, Me.RepositoryItemSpinEdit1, Me.RepositoryItemComboBox1})
        Me.bmTools.ShowFullMenus = True
        Me.bmTools.StatusBar = Me.sbStatus
        '
        'tbMain
        '
        Me.tbMain.BarName = "Main"
        Me.tbMain.DockCol = 0
        Me.tbMain.DockRow = 1
        Me.tbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbDocSearch, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbDocumentSearch, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbeQuickSearch, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbQuickSearchButton)})
        Me.tbMain.OptionsBar.DrawDragBorder = False
        Me.tbMain.Text = "Main"
        '
        'tbbDocSearch
        '
        Me.tbbDocSearch.Caption = "DocSearch"
        Me.tbbDocSearch.Glyph = CType(resources.GetObject("tbbDocSearch.Glyph"), System.Drawing.Image)
        Me.tbbDocSearch.Id = 12
        Me.tbbDocSearch.MergeOrder = 500
        Me.tbbDocSearch.Name = "tbbDocSearch"
        Me.tbbDocSearch.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbDocumentSearch
        '
        Me.tbbDocumentSearch.Caption = "Doc Search"
        Me.tbbDocumentSearch.Glyph = My.Resources.Resources.ZoomHS
        Me.tbbDocumentSearch.Id = 217
        Me.tbbDocumentSearch.MergeOrder = 500
        Me.tbbDocumentSearch.Name = "tbbDocumentSearch"
        '
        'tbeQuickSearch
        '
        Me.tbeQuickSearch.Caption = "QuickSearch"
        Me.tbeQuickSearch.Edit = Me.RepositoryItemTextEdit1
        Me.tbeQuickSearch.Id = 42
        Me.tbeQuickSearch.MergeOrder = 600
        Me.tbeQuickSearch.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.tbeQuickSearch.Name = "tbeQuickSearch"
        Me.tbeQuickSearch.Width = 100
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'tbbQuickSearchButton
        '
        Me.tbbQuickSearchButton.Caption = "QuickSearch"
        Me.tbbQuickSearchButton.Glyph = CType(resources.GetObject("tbbQuickSearchButton.Glyph"), System.Drawing.Image)
        Me.tbbQuickSearchButton.Hint = "Quick Search"
        Me.tbbQuickSearchButton.Id = 43
        Me.tbbQuickSearchButton.MergeOrder = 700
        Me.tbbQuickSearchButton.Name = "tbbQuickSearchButton"
        '
        'tbStandard
        '
        Me.tbStandard.BarItemHorzIndent = 8
        Me.tbStandard.BarName = "Standard"
        Me.tbStandard.DockCol = 0
        Me.tbStandard.DockRow = 0
        Me.tbStandard.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tbStandard.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFile), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEdit), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuView), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.mnuMarriages, DevExpress.XtraBars.BarItemPaintStyle.Caption), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTorrensCertificates), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReports), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTools), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuWindow), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuHelp)})
        Me.tbStandard.OptionsBar.AllowQuickCustomization = False
        Me.tbStandard.OptionsBar.DrawDragBorder = False
        Me.tbStandard.OptionsBar.MultiLine = True
        Me.tbStandard.OptionsBar.UseWholeRow = True
        Me.tbStandard.Text = "Standard"
        '
        'mnuFile
        '
        Me.mnuFile.Caption = "&File"
        Me.mnuFile.Id = 0
        Me.mnuFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuFileNew), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbExport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNDRINExport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbImport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbExit, True)})
        Me.mnuFile.MergeOrder = 100
        Me.mnuFile.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuFile.Name = "mnuFile"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Caption = "New"
        Me.mnuFileNew.Id = 19
        Me.mnuFileNew.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNewDoc), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNewReceipt), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNewPOA), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNewROA)})
        Me.mnuFileNew.Name = "mnuFileNew"
        '
        'tbbNewDoc
        '
        Me.tbbNewDoc.Caption = "Document"
        Me.tbbNewDoc.Enabled = False
        Me.tbbNewDoc.Id = 20
        Me.tbbNewDoc.Name = "tbbNewDoc"
        Me.tbbNewDoc.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbNewReceipt
        '
        Me.tbbNewReceipt.Caption = "Receipt"
        Me.tbbNewReceipt.Id = 21
        Me.tbbNewReceipt.Name = "tbbNewReceipt"
        '
        'tbbNewPOA
        '
        Me.tbbNewPOA.Caption = "Pay on Account"
        Me.tbbNewPOA.Id = 123
        Me.tbbNewPOA.Name = "tbbNewPOA"
        '
        'tbbNewROA
        '
        Me.tbbNewROA.Caption = "Refund on Account"
        Me.tbbNewROA.Id = 124
        Me.tbbNewROA.Name = "tbbNewROA"
        '
        'tbbExport
        '
        Me.tbbExport.Caption = "Export Documents..."
        Me.tbbExport.Id = 30
        Me.tbbExport.Name = "tbbExport"
        '
        'tbbNDRINExport
        '
        Me.tbbNDRINExport.Caption = "Export to NDRIN..."
        Me.tbbNDRINExport.Id = 101
        Me.tbbNDRINExport.Name = "tbbNDRINExport"
        '
        'tbbImport
        '
        Me.tbbImport.Caption = "Import..."
        Me.tbbImport.Id = 144
        Me.tbbImport.Name = "tbbImport"
        '
        'tbbExit
        '
        Me.tbbExit.Caption = "E&xit"
        Me.tbbExit.Id = 17
        Me.tbbExit.Name = "tbbExit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Caption = "&Edit"
        Me.mnuEdit.Id = 1
        Me.mnuEdit.MergeOrder = 200
        Me.mnuEdit.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'mnuView
        '
        Me.mnuView.Caption = "&View"
        Me.mnuView.Id = 2
        Me.mnuView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewWelcome), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewReceipts), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewDocuments), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewWorkflow), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMarriageLicenses), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbAutoTorrens), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewERecording), New DevExpress.XtraBars.LinkPersistInfo(Me.ViewTitlesBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbSaveView, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbRestoreGridView), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbSetDefaultZoom, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbRefresh, True)})
        Me.mnuView.MergeOrder = 300
        Me.mnuView.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuView.Name = "mnuView"
        '
        'tbbViewWelcome
        '
        Me.tbbViewWelcome.Caption = "Welcome"
        Me.tbbViewWelcome.Id = 31
        Me.tbbViewWelcome.Name = "tbbViewWelcome"
        '
        'tbbViewReceipts
        '
        Me.tbbViewReceipts.Caption = "Receipts"
        Me.tbbViewReceipts.Id = 33
        Me.tbbViewReceipts.Name = "tbbViewReceipts"
        '
        'tbbViewDocuments
        '
        Me.tbbViewDocuments.Caption = "Documents"
        Me.tbbViewDocuments.Id = 32
        Me.tbbViewDocuments.Name = "tbbViewDocuments"
        '
        'tbbViewWorkflow
        '
        Me.tbbViewWorkflow.Caption = "Workflow"
        Me.tbbViewWorkflow.Id = 157
        Me.tbbViewWorkflow.Name = "tbbViewWorkflow"
        '
        'tbbMarriageLicenses
        '
        Me.tbbMarriageLicenses.Caption = "Marriage Licenses"
        Me.tbbMarriageLicenses.Id = 200
        Me.tbbMarriageLicenses.Name = "tbbMarriageLicenses"
        '
        'tbbAutoTorrens
        '
        Me.tbbAutoTorrens.Caption = "Torrens Certificates"
        Me.tbbAutoTorrens.Id = 202
        Me.tbbAutoTorrens.Name = "tbbAutoTorrens"
        '
        'tbbViewERecording
        '
        Me.tbbViewERecording.Caption = "eRecording"
        Me.tbbViewERecording.Id = 220
        Me.tbbViewERecording.Name = "tbbViewERecording"
        '
        'ViewTitlesBarButton
        '
        Me.ViewTitlesBarButton.Caption = "Titles"
        Me.ViewTitlesBarButton.Id = 230
        Me.ViewTitlesBarButton.Name = "ViewTitlesBarButton"
        '
        'tbbSaveView
        '
        Me.tbbSaveView.Caption = "Save Grid View..."
        Me.tbbSaveView.Glyph = CType(resources.GetObject("tbbSaveView.Glyph"), System.Drawing.Image)
        Me.tbbSaveView.Id = 46
        Me.tbbSaveView.Name = "tbbSaveView"
        '
        'tbbRestoreGridView
        '
        Me.tbbRestoreGridView.Caption = "Restore Grid View..."
        Me.tbbRestoreGridView.Id = 57
        Me.tbbRestoreGridView.Name = "tbbRestoreGridView"
        '
        'tbbSetDefaultZoom
        '
        Me.tbbSetDefaultZoom.Caption = "Save Default Zoom"
        Me.tbbSetDefaultZoom.Id = 104
        Me.tbbSetDefaultZoom.Name = "tbbSetDefaultZoom"
        '
        'tbbRefresh
        '
        Me.tbbRefresh.Caption = "Refresh"
        Me.tbbRefresh.Id = 126
        Me.tbbRefresh.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tbbRefresh.MergeOrder = 1000
        Me.tbbRefresh.Name = "tbbRefresh"
        '
        'mnuMarriages
        '
        Me.mnuMarriages.Caption = "Marriages"
        Me.mnuMarriages.Id = 205
        Me.mnuMarriages.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewMarriageDetails)})
        Me.mnuMarriages.Name = "mnuMarriages"
        Me.mnuMarriages.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbViewMarriageDetails
        '
        Me.tbbViewMarriageDetails.Caption = "View Details"
        Me.tbbViewMarriageDetails.Glyph = My.Resources.Resources.eventDetails
        Me.tbbViewMarriageDetails.Id = 206
        Me.tbbViewMarriageDetails.Name = "tbbViewMarriageDetails"
        '
        'mnuTorrensCertificates
        '
        Me.mnuTorrensCertificates.Caption = "Torrens Certificates"
        Me.mnuTorrensCertificates.Id = 209
        Me.mnuTorrensCertificates.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewTorrensDetails), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintTorrens)})
        Me.mnuTorrensCertificates.Name = "mnuTorrensCertificates"
        Me.mnuTorrensCertificates.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbViewTorrensDetails
        '
        Me.tbbViewTorrensDetails.Caption = "View Details"
        Me.tbbViewTorrensDetails.Glyph = My.Resources.Resources.eventDetails
        Me.tbbViewTorrensDetails.Id = 210
        Me.tbbViewTorrensDetails.Name = "tbbViewTorrensDetails"
        '
        'tbbPrintTorrens
        '
        Me.tbbPrintTorrens.Caption = "Print Certificate"
        Me.tbbPrintTorrens.Id = 211
        Me.tbbPrintTorrens.Name = "tbbPrintTorrens"
        '
        'mnuReports
        '
        Me.mnuReports.Caption = "Rep&orts"
        Me.mnuReports.Id = 80
        Me.mnuReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAdministrativeReports), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCustomerReports), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.DocumentStatisticsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportFeeAndReception), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReceiptReports), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPayOrders), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbIndexReport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLienSearch), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPT55), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScheduleBx), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMortgageRegistration), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbSalesReport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTimeCheck), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbUserWorkflowStats), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMarriageApplications), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCanceledTitles), New DevExpress.XtraBars.LinkPersistInfo(Me.DealerReportBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportCitySubList, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportInstrumentList), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPartyLookupReport)})
        Me.mnuReports.MergeOrder = 800
        Me.mnuReports.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuReports.Name = "mnuReports"
        '
        'mnuAdministrativeReports
        '
        Me.mnuAdministrativeReports.Caption = "Administrative Reports"
        Me.mnuAdministrativeReports.Id = 152
        Me.mnuAdministrativeReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintingStats), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbAuditLog), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTurnAround), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbWorkflowStats), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbePackageFees)})
        Me.mnuAdministrativeReports.MergeOrder = 100
        Me.mnuAdministrativeReports.Name = "mnuAdministrativeReports"
        '
        'tbbPrintingStats
        '
        Me.tbbPrintingStats.Caption = "Printing Statistics..."
        Me.tbbPrintingStats.Id = 243
        Me.tbbPrintingStats.Name = "tbbPrintingStats"
        '
        'tbbAuditLog
        '
        Me.tbbAuditLog.Caption = "Receipt Audit Log..."
        Me.tbbAuditLog.Id = 155
        Me.tbbAuditLog.Name = "tbbAuditLog"
        '
        'tbbTurnAround
        '
        Me.tbbTurnAround.Caption = "Turn Around Time Report..."
        Me.tbbTurnAround.Id = 153
        Me.tbbTurnAround.Name = "tbbTurnAround"
        '
        'tbbWorkflowStats
        '
        Me.tbbWorkflowStats.Caption = "Workflow Stats..."
        Me.tbbWorkflowStats.Id = 154
        Me.tbbWorkflowStats.Name = "tbbWorkflowStats"
        '
        'tbbePackageFees
        '
        Me.tbbePackageFees.Caption = "eRecording Fees..."
        Me.tbbePackageFees.Id = 224
        Me.tbbePackageFees.MergeOrder = 1500
        Me.tbbePackageFees.Name = "tbbePackageFees"
        '
        'mnuCustomerReports
        '
        Me.mnuCustomerReports.Caption = "Customer Reports"
        Me.mnuCustomerReports.Id = 140
        Me.mnuCustomerReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportCustomer), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCustomerBalances), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportCustomerList)})
        Me.mnuCustomerReports.MergeOrder = 200
        Me.mnuCustomerReports.Name = "mnuCustomerReports"
        '
        'tbbReportCustomer
        '
        Me.tbbReportCustomer.Caption = "Statements..."
        Me.tbbReportCustomer.Id = 96
        Me.tbbReportCustomer.Name = "tbbReportCustomer"
        '
        'tbbCustomerBalances
        '
        Me.tbbCustomerBalances.Caption = "Account Balances..."
        Me.tbbCustomerBalances.Id = 127
        Me.tbbCustomerBalances.Name = "tbbCustomerBalances"
        '
        'tbbReportCustomerList
        '
        Me.tbbReportCustomerList.Caption = "Customer List..."
        Me.tbbReportCustomerList.Id = 83
        Me.tbbReportCustomerList.Name = "tbbReportCustomerList"
        '
        'tbbReportDocument
        '
        Me.tbbReportDocument.Caption = "Document Report..."
        Me.tbbReportDocument.Id = 84
        Me.tbbReportDocument.MergeOrder = 300
        Me.tbbReportDocument.Name = "tbbReportDocument"
        '
        'DocumentStatisticsBarButtonItem
        '
        Me.DocumentStatisticsBarButtonItem.Caption = "Document Statistics..."
        Me.DocumentStatisticsBarButtonItem.Id = 229
        Me.DocumentStatisticsBarButtonItem.MergeOrder = 350
        Me.DocumentStatisticsBarButtonItem.Name = "DocumentStatisticsBarButtonItem"
        '
        'tbbReportFeeAndReception
        '
        Me.tbbReportFeeAndReception.Caption = "Fee and Reception..."
        Me.tbbReportFeeAndReception.Id = 86
        Me.tbbReportFeeAndReception.MergeOrder = 400
        Me.tbbReportFeeAndReception.Name = "tbbReportFeeAndReception"
        '
        'tbbReceiptReports
        '
        Me.tbbReceiptReports.Caption = "Receipt Reports..."
        Me.tbbReceiptReports.Id = 186
        Me.tbbReceiptReports.MergeOrder = 500
        Me.tbbReceiptReports.Name = "tbbReceiptReports"
        '
        'tbbPayOrders
        '
        Me.tbbPayOrders.Caption = "Pay Orders..."
        Me.tbbPayOrders.Id = 156
        Me.tbbPayOrders.MergeOrder = 600
        Me.tbbPayOrders.Name = "tbbPayOrders"
        '
        'tbbIndexReport
        '
        Me.tbbIndexReport.Caption = "Index..."
        Me.tbbIndexReport.Id = 113
        Me.tbbIndexReport.MergeOrder = 700
        Me.tbbIndexReport.Name = "tbbIndexReport"
        '
        'tbbLienSearch
        '
        Me.tbbLienSearch.Caption = "Lien Search..."
        Me.tbbLienSearch.Id = 128
        Me.tbbLienSearch.MergeOrder = 800
        Me.tbbLienSearch.Name = "tbbLienSearch"
        '
        'tbbPT55
        '
        Me.tbbPT55.Caption = "PT-55 Report..."
        Me.tbbPT55.Id = 139
        Me.tbbPT55.MergeOrder = 900
        Me.tbbPT55.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.tbbPT55.Name = "tbbPT55"
        '
        'tbbScheduleBx
        '
        Me.tbbScheduleBx.Caption = "Deed Reports..."
        Me.tbbScheduleBx.Id = 150
        Me.tbbScheduleBx.MergeOrder = 1000
        Me.tbbScheduleBx.Name = "tbbScheduleBx"
        '
        'tbbMortgageRegistration
        '
        Me.tbbMortgageRegistration.Caption = "Mortgage Registration Report..."
        Me.tbbMortgageRegistration.Id = 194
        Me.tbbMortgageRegistration.MergeOrder = 1100
        Me.tbbMortgageRegistration.Name = "tbbMortgageRegistration"
        '
        'tbbSalesReport
        '
        Me.tbbSalesReport.Caption = "Sales Report..."
        Me.tbbSalesReport.Id = 163
        Me.tbbSalesReport.MergeOrder = 1200
        Me.tbbSalesReport.Name = "tbbSalesReport"
        '
        'tbbTimeCheck
        '
        Me.tbbTimeCheck.Caption = "Time Check..."
        Me.tbbTimeCheck.Id = 161
        Me.tbbTimeCheck.MergeOrder = 1300
        Me.tbbTimeCheck.Name = "tbbTimeCheck"
        '
        'tbbUserWorkflowStats
        '
        Me.tbbUserWorkflowStats.Caption = "My Workflow Stats..."
        Me.tbbUserWorkflowStats.Id = 162
        Me.tbbUserWorkflowStats.MergeOrder = 1400
        Me.tbbUserWorkflowStats.Name = "tbbUserWorkflowStats"
        '
        'tbbMarriageApplications
        '
        Me.tbbMarriageApplications.Caption = "Marriage Applications..."
        Me.tbbMarriageApplications.Id = 212
        Me.tbbMarriageApplications.MergeOrder = 1450
        Me.tbbMarriageApplications.Name = "tbbMarriageApplications"
        '
        'tbbCanceledTitles
        '
        Me.tbbCanceledTitles.Caption = "Cancelled Titles..."
        Me.tbbCanceledTitles.Id = 242
        Me.tbbCanceledTitles.MergeOrder = 1475
        Me.tbbCanceledTitles.Name = "tbbCanceledTitles"
        '
        'DealerReportBarButton
        '
        Me.DealerReportBarButton.Caption = "Dealer's Title Report..."
        Me.DealerReportBarButton.Id = 245
        Me.DealerReportBarButton.Name = "DealerReportBarButton"
        '
        'tbbReportCitySubList
        '
        Me.tbbReportCitySubList.Caption = "City/Subdivision List"
        Me.tbbReportCitySubList.Id = 82
        Me.tbbReportCitySubList.MergeOrder = 3000
        Me.tbbReportCitySubList.Name = "tbbReportCitySubList"
        '
        'tbbReportInstrumentList
        '
        Me.tbbReportInstrumentList.Caption = "Instrument Type..."
        Me.tbbReportInstrumentList.Id = 81
        Me.tbbReportInstrumentList.MergeOrder = 3100
        Me.tbbReportInstrumentList.Name = "tbbReportInstrumentList"
        '
        'tbbPartyLookupReport
        '
        Me.tbbPartyLookupReport.Caption = "Party Lookup List"
        Me.tbbPartyLookupReport.Id = 164
        Me.tbbPartyLookupReport.MergeOrder = 3200
        Me.tbbPartyLookupReport.Name = "tbbPartyLookupReport"
        '
        'mnuTools
        '
        Me.mnuTools.Caption = "&Tools"
        Me.mnuTools.Id = 4
        Me.mnuTools.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbBatchScan), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbGovernmentLotDisplay), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPrintDocLabels), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReturnDocs), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbRestoreDocs), New DevExpress.XtraBars.LinkPersistInfo(Me.ProcessTitleCancelFileBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.CheckOutAdminBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbBackIndex, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDatabaseServer, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbServerSettings), New DevExpress.XtraBars.LinkPersistInfo(Me.DesignersBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuToolsManage, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbUserManager), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbChangePassword), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbEmailSettings, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLabelSettings), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbUserAlerts), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbWorkstationOptions), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbOptions)})
        Me.mnuTools.MergeOrder = 900
        Me.mnuTools.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuTools.Name = "mnuTools"
        '
        'tbbBatchScan
        '
        Me.tbbBatchScan.Caption = "Batch Scan..."
        Me.tbbBatchScan.Id = 121
        Me.tbbBatchScan.Name = "tbbBatchScan"
        '
        'tbbGovernmentLotDisplay
        '
        Me.tbbGovernmentLotDisplay.Caption = "Government Lot Display"
        Me.tbbGovernmentLotDisplay.Id = 188
        Me.tbbGovernmentLotDisplay.Name = "tbbGovernmentLotDisplay"
        '
        'tbbPrintDocLabels
        '
        Me.tbbPrintDocLabels.Caption = "Print Document Labels..."
        Me.tbbPrintDocLabels.Id = 129
        Me.tbbPrintDocLabels.Name = "tbbPrintDocLabels"
        '
        'tbbReturnDocs
        '
        Me.tbbReturnDocs.Caption = "Return && Validate Documents..."
        Me.tbbReturnDocs.Id = 75
        Me.tbbReturnDocs.Name = "tbbReturnDocs"
        '
        'tbbRestoreDocs
        '
        Me.tbbRestoreDocs.Caption = "Restore Deleted Documents..."
        Me.tbbRestoreDocs.Id = 199
        Me.tbbRestoreDocs.Name = "tbbRestoreDocs"
        '
        'ProcessTitleCancelFileBarButton
        '
        Me.ProcessTitleCancelFileBarButton.Caption = "Process Title Cancellation File..."
        Me.ProcessTitleCancelFileBarButton.Id = 232
        Me.ProcessTitleCancelFileBarButton.Name = "ProcessTitleCancelFileBarButton"
        '
        'CheckOutAdminBarButton
        '
        Me.CheckOutAdminBarButton.Caption = "Document Check-Out Admin"
        Me.CheckOutAdminBarButton.Id = 244
        Me.CheckOutAdminBarButton.Name = "CheckOutAdminBarButton"
        '
        'tbbBackIndex
        '
        Me.tbbBackIndex.Caption = "Direct Indexing"
        Me.tbbBackIndex.Id = 135
        Me.tbbBackIndex.Name = "tbbBackIndex"
        '
        'tbbDatabaseServer
        '
        Me.tbbDatabaseServer.Caption = "Database Server"
        Me.tbbDatabaseServer.Glyph = CType(resources.GetObject("tbbDatabaseServer.Glyph"), System.Drawing.Image)
        Me.tbbDatabaseServer.Id = 63
        Me.tbbDatabaseServer.Name = "tbbDatabaseServer"
        '
        'tbbServerSettings
        '
        Me.tbbServerSettings.Caption = "Notification Log"
        Me.tbbServerSettings.Id = 218
        Me.tbbServerSettings.Name = "tbbServerSettings"
        '
        'DesignersBarSubItem
        '
        Me.DesignersBarSubItem.Caption = "Designers"
        Me.DesignersBarSubItem.Id = 231
        Me.DesignersBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCertificateDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLabelDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMarriageDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReceiptDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTitlesDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.TitleApplicationDesignerBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTorrensDesigner)})
        Me.DesignersBarSubItem.Name = "DesignersBarSubItem"
        '
        'tbbCertificateDesigner
        '
        Me.tbbCertificateDesigner.Caption = "Certificate Designer..."
        Me.tbbCertificateDesigner.Id = 196
        Me.tbbCertificateDesigner.Name = "tbbCertificateDesigner"
        Me.tbbCertificateDesigner.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbLabelDesigner
        '
        Me.tbbLabelDesigner.Caption = "Label Designer..."
        Me.tbbLabelDesigner.Glyph = CType(resources.GetObject("tbbLabelDesigner.Glyph"), System.Drawing.Image)
        Me.tbbLabelDesigner.Id = 73
        Me.tbbLabelDesigner.Name = "tbbLabelDesigner"
        '
        'tbbMarriageDesigner
        '
        Me.tbbMarriageDesigner.Caption = "Marriage License Designer..."
        Me.tbbMarriageDesigner.Glyph = CType(resources.GetObject("tbbMarriageDesigner.Glyph"), System.Drawing.Image)
        Me.tbbMarriageDesigner.Id = 193
        Me.tbbMarriageDesigner.Name = "tbbMarriageDesigner"
        '
        'tbbReceiptDesigner
        '
        Me.tbbReceiptDesigner.Caption = "Receipt Designer..."
        Me.tbbReceiptDesigner.Glyph = CType(resources.GetObject("tbbReceiptDesigner.Glyph"), System.Drawing.Image)
        Me.tbbReceiptDesigner.Id = 120
        Me.tbbReceiptDesigner.Name = "tbbReceiptDesigner"
        '
        'tbbTitlesDesigner
        '
        Me.tbbTitlesDesigner.Caption = "Title Designer..."
        Me.tbbTitlesDesigner.Id = 223
        Me.tbbTitlesDesigner.Name = "tbbTitlesDesigner"
        '
        'TitleApplicationDesignerBarButton
        '
        Me.TitleApplicationDesignerBarButton.Caption = "Title Application Designer..."
        Me.TitleApplicationDesignerBarButton.Id = 228
        Me.TitleApplicationDesignerBarButton.Name = "TitleApplicationDesignerBarButton"
        '
        'tbbTorrensDesigner
        '
        Me.tbbTorrensDesigner.Caption = "Torrens Certificate Designer..."
        Me.tbbTorrensDesigner.Glyph = CType(resources.GetObject("tbbTorrensDesigner.Glyph"), System.Drawing.Image)
        Me.tbbTorrensDesigner.Id = 208
        Me.tbbTorrensDesigner.Name = "tbbTorrensDesigner"
        '
        'mnuToolsManage
        '
        Me.mnuToolsManage.Caption = "Manage"
        Me.mnuToolsManage.Id = 36
        Me.mnuToolsManage.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageBookTypes), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageCashDrawers), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageCitySub), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageCustomers), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageDepts), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageFieldSets), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageFeeStructures), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageFileNumberGroups), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbImportTRS), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageInstruments), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMarriageSubMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPartyLookup), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManagePaymentTypes), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageAccounts), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTitlesSubMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTorrensCertificates), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageTRS), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbManageWorkflow)})
        Me.mnuToolsManage.Name = "mnuToolsManage"
        '
        'tbbManageBookTypes
        '
        Me.tbbManageBookTypes.Caption = "Book Types"
        Me.tbbManageBookTypes.Id = 106
        Me.tbbManageBookTypes.Name = "tbbManageBookTypes"
        '
        'tbbManageCashDrawers
        '
        Me.tbbManageCashDrawers.Caption = "Cash Drawers"
        Me.tbbManageCashDrawers.Id = 125
        Me.tbbManageCashDrawers.Name = "tbbManageCashDrawers"
        '
        'tbbManageCitySub
        '
        Me.tbbManageCitySub.Caption = "Cities and Subdivisions"
        Me.tbbManageCitySub.Id = 79
        Me.tbbManageCitySub.Name = "tbbManageCitySub"
        '
        'tbbManageCustomers
        '
        Me.tbbManageCustomers.Caption = "Customers"
        Me.tbbManageCustomers.Id = 151
        Me.tbbManageCustomers.Name = "tbbManageCustomers"
        '
        'tbbManageDepts
        '
        Me.tbbManageDepts.Caption = "Departments"
        Me.tbbManageDepts.Id = 39
        Me.tbbManageDepts.Name = "tbbManageDepts"
        '
        'tbbManageFieldSets
        '
        Me.tbbManageFieldSets.Caption = "Extended Fields"
        Me.tbbManageFieldSets.Id = 102
        Me.tbbManageFieldSets.Name = "tbbManageFieldSets"
        '
        'tbbManageFeeStructures
        '
        Me.tbbManageFeeStructures.Caption = "Fee Structures"
        Me.tbbManageFeeStructures.Id = 40
        Me.tbbManageFeeStructures.Name = "tbbManageFeeStructures"
        '
        'tbbManageFileNumberGroups
        '
        Me.tbbManageFileNumberGroups.Caption = "File Number Groups"
        Me.tbbManageFileNumberGroups.Id = 213
        Me.tbbManageFileNumberGroups.Name = "tbbManageFileNumberGroups"
        '
        'tbbImportTRS
        '
        Me.tbbImportTRS.Caption = "Import TRS..."
        Me.tbbImportTRS.Id = 107
        Me.tbbImportTRS.Name = "tbbImportTRS"
        Me.tbbImportTRS.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbManageInstruments
        '
        Me.tbbManageInstruments.Caption = "Instrument Types"
        Me.tbbManageInstruments.Id = 41
        Me.tbbManageInstruments.Name = "tbbManageInstruments"
        '
        'tbbMarriageSubMenu
        '
        Me.tbbMarriageSubMenu.Caption = "Marriage Licenses"
        Me.tbbMarriageSubMenu.Id = 179
        Me.tbbMarriageSubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnRaces), New DevExpress.XtraBars.LinkPersistInfo(Me.btnEndReasons), New DevExpress.XtraBars.LinkPersistInfo(Me.btnProofType), New DevExpress.XtraBars.LinkPersistInfo(Me.btnMarriageOptions)})
        Me.tbbMarriageSubMenu.Name = "tbbMarriageSubMenu"
        Me.tbbMarriageSubMenu.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnRaces
        '
        Me.btnRaces.Caption = "Races"
        Me.btnRaces.Id = 180
        Me.btnRaces.Name = "btnRaces"
        '
        'btnEndReasons
        '
        Me.btnEndReasons.Caption = "End Reasons"
        Me.btnEndReasons.Id = 182
        Me.btnEndReasons.Name = "btnEndReasons"
        '
        'btnProofType
        '
        Me.btnProofType.Caption = "Proof Types"
        Me.btnProofType.Id = 183
        Me.btnProofType.Name = "btnProofType"
        '
        'btnMarriageOptions
        '
        Me.btnMarriageOptions.Caption = "Options"
        Me.btnMarriageOptions.Id = 184
        Me.btnMarriageOptions.Name = "btnMarriageOptions"
        '
        'tbbPartyLookup
        '
        Me.tbbPartyLookup.Caption = "Party Lookup"
        Me.tbbPartyLookup.Id = 149
        Me.tbbPartyLookup.Name = "tbbPartyLookup"
        '
        'tbbManagePaymentTypes
        '
        Me.tbbManagePaymentTypes.Caption = "Payment Types"
        Me.tbbManagePaymentTypes.Id = 158
        Me.tbbManagePaymentTypes.Name = "tbbManagePaymentTypes"
        '
        'tbbManageAccounts
        '
        Me.tbbManageAccounts.Caption = "Revenue Accounts"
        Me.tbbManageAccounts.Id = 58
        Me.tbbManageAccounts.Name = "tbbManageAccounts"
        '
        'tbbTitlesSubMenu
        '
        Me.tbbTitlesSubMenu.Caption = "Titles"
        Me.tbbTitlesSubMenu.Id = 234
        Me.tbbTitlesSubMenu.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbBody), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbBrands), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbColors), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMakes), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbModel), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbOdometer)})
        Me.tbbTitlesSubMenu.Name = "tbbTitlesSubMenu"
        '
        'tbbBody
        '
        Me.tbbBody.Caption = "Body Types"
        Me.tbbBody.Id = 235
        Me.tbbBody.Name = "tbbBody"
        '
        'tbbBrands
        '
        Me.tbbBrands.Caption = "Brands"
        Me.tbbBrands.Id = 239
        Me.tbbBrands.Name = "tbbBrands"
        '
        'tbbColors
        '
        Me.tbbColors.Caption = "Colors"
        Me.tbbColors.Id = 238
        Me.tbbColors.Name = "tbbColors"
        '
        'tbbMakes
        '
        Me.tbbMakes.Caption = "Makes"
        Me.tbbMakes.Id = 236
        Me.tbbMakes.Name = "tbbMakes"
        '
        'tbbModel
        '
        Me.tbbModel.Caption = "Models"
        Me.tbbModel.Id = 237
        Me.tbbModel.Name = "tbbModel"
        '
        'tbbOdometer
        '
        Me.tbbOdometer.Caption = "Odometer Flags"
        Me.tbbOdometer.Id = 240
        Me.tbbOdometer.Name = "tbbOdometer"
        '
        'tbbTorrensCertificates
        '
        Me.tbbTorrensCertificates.Caption = "Torrens Certificates"
        Me.tbbTorrensCertificates.Id = 214
        Me.tbbTorrensCertificates.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbConsiderationTypes), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCertificateTypes), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbTorrensOptions)})
        Me.tbbTorrensCertificates.Name = "tbbTorrensCertificates"
        '
        'tbbConsiderationTypes
        '
        Me.tbbConsiderationTypes.Caption = "Consideration Types"
        Me.tbbConsiderationTypes.Id = 215
        Me.tbbConsiderationTypes.Name = "tbbConsiderationTypes"
        '
        'tbbCertificateTypes
        '
        Me.tbbCertificateTypes.Caption = "Certificate Types"
        Me.tbbCertificateTypes.Id = 221
        Me.tbbCertificateTypes.Name = "tbbCertificateTypes"
        '
        'tbbTorrensOptions
        '
        Me.tbbTorrensOptions.Caption = "Options"
        Me.tbbTorrensOptions.Id = 207
        Me.tbbTorrensOptions.Name = "tbbTorrensOptions"
        '
        'tbbManageTRS
        '
        Me.tbbManageTRS.Caption = "TRS"
        Me.tbbManageTRS.Id = 241
        Me.tbbManageTRS.Name = "tbbManageTRS"
        '
        'tbbManageWorkflow
        '
        Me.tbbManageWorkflow.Caption = "Workflow"
        Me.tbbManageWorkflow.Id = 136
        Me.tbbManageWorkflow.Name = "tbbManageWorkflow"
        '
        'tbbUserManager
        '
        Me.tbbUserManager.Caption = "Security..."
        Me.tbbUserManager.Glyph = CType(resources.GetObject("tbbUserManager.Glyph"), System.Drawing.Image)
        Me.tbbUserManager.Id = 37
        Me.tbbUserManager.Name = "tbbUserManager"
        '
        'tbbChangePassword
        '
        Me.tbbChangePassword.Caption = "Change Password..."
        Me.tbbChangePassword.Id = 138
        Me.tbbChangePassword.Name = "tbbChangePassword"
        '
        'tbbEmailSettings
        '
        Me.tbbEmailSettings.Caption = "Email Settings..."
        Me.tbbEmailSettings.Glyph = CType(resources.GetObject("tbbEmailSettings.Glyph"), System.Drawing.Image)
        Me.tbbEmailSettings.Id = 192
        Me.tbbEmailSettings.Name = "tbbEmailSettings"
        '
        'tbbLabelSettings
        '
        Me.tbbLabelSettings.Caption = "Label Settings..."
        Me.tbbLabelSettings.Glyph = My.Resources.Resources.labels
        Me.tbbLabelSettings.Id = 216
        Me.tbbLabelSettings.Name = "tbbLabelSettings"
        '
        'tbbUserAlerts
        '
        Me.tbbUserAlerts.Caption = "User Alerts..."
        Me.tbbUserAlerts.Id = 222
        Me.tbbUserAlerts.Name = "tbbUserAlerts"
        '
        'tbbWorkstationOptions
        '
        Me.tbbWorkstationOptions.Caption = "Workstation Settings..."
        Me.tbbWorkstationOptions.Id = 137
        Me.tbbWorkstationOptions.Name = "tbbWorkstationOptions"
        '
        'tbbOptions
        '
        Me.tbbOptions.Caption = "Global Options..."
        Me.tbbOptions.Glyph = CType(resources.GetObject("tbbOptions.Glyph"), System.Drawing.Image)
        Me.tbbOptions.Id = 38
        Me.tbbOptions.Name = "tbbOptions"
        '
        'mnuWindow
        '
        Me.mnuWindow.Caption = "&Window"
        Me.mnuWindow.Id = 5
        Me.mnuWindow.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbMDIList)})
        Me.mnuWindow.MergeOrder = 1000
        Me.mnuWindow.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuWindow.Name = "mnuWindow"
        '
        'tbbMDIList
        '
        Me.tbbMDIList.Caption = "MDIList"
        Me.tbbMDIList.Id = 13
        Me.tbbMDIList.Name = "tbbMDIList"
        '
        'mnuHelp
        '
        Me.mnuHelp.Caption = "&Help"
        Me.mnuHelp.Id = 6
        Me.mnuHelp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbContents), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbOnlineSupport, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbAbout, True)})
        Me.mnuHelp.MergeOrder = 1100
        Me.mnuHelp.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuHelp.Name = "mnuHelp"
        '
        'tbbContents
        '
        Me.tbbContents.Caption = "Contents"
        Me.tbbContents.Glyph = CType(resources.GetObject("tbbContents.Glyph"), System.Drawing.Image)
        Me.tbbContents.Id = 14
        Me.tbbContents.Name = "tbbContents"
        '
        'tbbOnlineSupport
        '
        Me.tbbOnlineSupport.Caption = "Online Support"
        Me.tbbOnlineSupport.Glyph = CType(resources.GetObject("tbbOnlineSupport.Glyph"), System.Drawing.Image)
        Me.tbbOnlineSupport.Id = 15
        Me.tbbOnlineSupport.Name = "tbbOnlineSupport"
        '
        'tbbAbout
        '
        Me.tbbAbout.Caption = "About Document Pro"
        Me.tbbAbout.Id = 16
        Me.tbbAbout.Name = "tbbAbout"
        '
        'sbStatus
        '
        Me.sbStatus.BarName = "Status"
        Me.sbStatus.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.sbStatus.DockCol = 0
        Me.sbStatus.DockRow = 0
        Me.sbStatus.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.sbStatus.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.siMain), New DevExpress.XtraBars.LinkPersistInfo(Me.siERecording), New DevExpress.XtraBars.LinkPersistInfo(Me.siNDRIN, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.siUser, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.siDept, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.siDrawer), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.siDataSource, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.sbStatus.OptionsBar.AllowQuickCustomization = False
        Me.sbStatus.OptionsBar.DrawDragBorder = False
        Me.sbStatus.OptionsBar.UseWholeRow = True
        Me.sbStatus.Text = "Status"
        '
        'siMain
        '
        Me.siMain.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.siMain.Caption = "Welcome to Document Pro"
        Me.siMain.Id = 53
        Me.siMain.Name = "siMain"
        Me.siMain.TextAlignment = System.Drawing.StringAlignment.Near
        Me.siMain.Width = 32
        '
        'siERecording
        '
        Me.siERecording.Caption = "eRec"
        Me.siERecording.Id = 219
        Me.siERecording.Name = "siERecording"
        Me.siERecording.TextAlignment = System.Drawing.StringAlignment.Near
        Me.siERecording.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'siNDRIN
        '
        Me.siNDRIN.Caption = "NDRIN"
        Me.siNDRIN.Id = 103
        Me.siNDRIN.Name = "siNDRIN"
        Me.siNDRIN.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'siUser
        '
        Me.siUser.Caption = "User"
        Me.siUser.Glyph = CType(resources.GetObject("siUser.Glyph"), System.Drawing.Image)
        Me.siUser.Id = 52
        Me.siUser.LeftIndent = 4
        Me.siUser.Name = "siUser"
        Me.siUser.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'siDept
        '
        Me.siDept.Caption = "Department"
        Me.siDept.Glyph = CType(resources.GetObject("siDept.Glyph"), System.Drawing.Image)
        Me.siDept.Id = 56
        Me.siDept.LeftIndent = 4
        Me.siDept.Name = "siDept"
        Me.siDept.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'siDrawer
        '
        Me.siDrawer.Caption = "CashDrawer"
        Me.siDrawer.Id = 118
        Me.siDrawer.Name = "siDrawer"
        Me.siDrawer.TextAlignment = System.Drawing.StringAlignment.Near
        Me.siDrawer.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'siDataSource
        '
        Me.siDataSource.Caption = "DataSource"
        Me.siDataSource.Glyph = CType(resources.GetObject("siDataSource.Glyph"), System.Drawing.Image)
        Me.siDataSource.Id = 54
        Me.siDataSource.LeftIndent = 4
        Me.siDataSource.Name = "siDataSource"
        Me.siDataSource.TextAlignment = System.Drawing.StringAlignment.Near
        Me.siDataSource.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbHelp
        '
        Me.tbHelp.BarName = "Help"
        Me.tbHelp.DockCol = 1
        Me.tbHelp.DockRow = 1
        Me.tbHelp.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tbHelp.FloatLocation = New System.Drawing.Point(1355, 245)
        Me.tbHelp.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbHelp)})
        Me.tbHelp.OptionsBar.DrawDragBorder = False
        Me.tbHelp.Text = "Help"
        '
        'tbbHelp
        '
        Me.tbbHelp.Caption = "Help"
        Me.tbbHelp.Glyph = CType(resources.GetObject("tbbHelp.Glyph"), System.Drawing.Image)
        Me.tbbHelp.Hint = "Show Help Contents"
        Me.tbbHelp.Id = 187
        Me.tbbHelp.Name = "tbbHelp"
        '
        'BarSubItem9
        '
        Me.BarSubItem9.Caption = "Export"
        Me.BarSubItem9.Id = 29
        Me.BarSubItem9.Name = "BarSubItem9"
        '
        'tbbViewCustomers
        '
        Me.tbbViewCustomers.Caption = "Customers"
        Me.tbbViewCustomers.Id = 35
        Me.tbbViewCustomers.Name = "tbbViewCustomers"
        '
        'BarListItem1
        '
        Me.BarListItem1.Caption = "DeptList"
        Me.BarListItem1.Id = 50
        Me.BarListItem1.Name = "BarListItem1"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "User"
        Me.BarStaticItem1.Id = 51
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Glyph = CType(resources.GetObject("BarSubItem1.Glyph"), System.Drawing.Image)
        Me.BarSubItem1.Id = 69
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'blLabels
        '
        Me.blLabels.Caption = "Labels"
        Me.blLabels.Id = 72
        Me.blLabels.Name = "blLabels"
        '
        'tbbInsertBefore
        '
        Me.tbbInsertBefore.Caption = "Insert Before..."
        Me.tbbInsertBefore.Id = 89
        Me.tbbInsertBefore.Name = "tbbInsertBefore"
        '
        'tbbWorkflow
        '
        Me.tbbWorkflow.Caption = "Workflow Stats..."
        Me.tbbWorkflow.Id = 145
        Me.tbbWorkflow.Name = "tbbWorkflow"
        '
        'tbbGroups
        '
        Me.tbbGroups.Caption = "Groups"
        Me.tbbGroups.Id = 165
        Me.tbbGroups.Name = "tbbGroups"
        '
        'BarLinkContainerItem1
        '
        Me.BarLinkContainerItem1.Caption = "BarLinkContainerItem1"
        Me.BarLinkContainerItem1.Id = 166
        Me.BarLinkContainerItem1.Name = "BarLinkContainerItem1"
        '
        'BarToolbarsListItem1
        '
        Me.BarToolbarsListItem1.Caption = "Marriage"
        Me.BarToolbarsListItem1.Id = 168
        Me.BarToolbarsListItem1.Name = "BarToolbarsListItem1"
        '
        'mnuMarriage
        '
        Me.mnuMarriage.Caption = "Marriage"
        Me.mnuMarriage.Id = 169
        Me.mnuMarriage.Name = "mnuMarriage"
        Me.mnuMarriage.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'btnStates
        '
        Me.btnStates.Caption = "States"
        Me.btnStates.Id = 191
        Me.btnStates.Name = "btnStates"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 226
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'TitleApplicationBarButton
        '
        Me.TitleApplicationBarButton.Caption = "Title Application Designer..."
        Me.TitleApplicationBarButton.Id = 227
        Me.TitleApplicationBarButton.Name = "TitleApplicationBarButton"
        '
        'tbbTitles
        '
        Me.tbbTitles.Caption = "Titles"
        Me.tbbTitles.Id = 233
        Me.tbbTitles.Name = "tbbTitles"
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        Me.RepositoryItemSpinEdit1.UseCtrlIncrement = True
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"All Dept Docs", "Grid Docs"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.ShowPopupShadow = False
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'popLabels
        '
        Me.popLabels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.blLabels)})
        Me.popLabels.Manager = Me.bmTools
        Me.popLabels.Name = "popLabels"
        '
        'BarAndDockingController
        '
        Me.BarAndDockingController.PaintStyleName = "WindowsXP"
        '
        'cmDepts
        '
        Me.cmDepts.Name = "cmDepts"
        Me.cmDepts.ShowItemToolTips = False
        Me.cmDepts.Size = New System.Drawing.Size(61, 4)
        '
        'cmCashDrawers
        '
        Me.cmCashDrawers.Name = "cmCashDrawers"
        Me.cmCashDrawers.Size = New System.Drawing.Size(61, 4)
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "Rep&orts"
        Me.BarSubItem3.Id = 80
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAdministrativeReports), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCustomerReports), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportFeeAndReception), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPayOrders), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbIndexReport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLienSearch), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPT55), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScheduleBx), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbSalesReport), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbUserWorkflowStats), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportCitySubList, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbReportInstrumentList), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPartyLookupReport)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'TabbedMdiManager
        '
        Me.TabbedMdiManager.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.TabbedMdiManager.Controller = Me.BarAndDockingController
        Me.TabbedMdiManager.MdiParent = Me
        '
        'cmMDITabs
        '
        Me.cmMDITabs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMDIClose, Me.tsbMDICloseAllButThis})
        Me.cmMDITabs.Name = "cmMDITabs"
        Me.cmMDITabs.Size = New System.Drawing.Size(167, 48)
        '
        'tsbMDIClose
        '
        Me.tsbMDIClose.Name = "tsbMDIClose"
        Me.tsbMDIClose.Size = New System.Drawing.Size(166, 22)
        Me.tsbMDIClose.Text = "Close"
        '
        'tsbMDICloseAllButThis
        '
        Me.tsbMDICloseAllButThis.Name = "tsbMDICloseAllButThis"
        Me.tsbMDICloseAllButThis.Size = New System.Drawing.Size(166, 22)
        Me.tsbMDICloseAllButThis.Text = "Close All But This"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(1020, 661)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.Text = "Document Pro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.bmTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedMdiManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmMDITabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
