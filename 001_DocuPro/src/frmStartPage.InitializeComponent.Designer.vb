Partial Class frmStartPage
Inherits DocuproFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode4 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode6 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim ReceiptSearchCriteria2 As DocuPro.Data.Criteria.ReceiptSearchCriteria
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartPage))
        Appearance7 = New Infragistics.Win.Appearance()
        ReceiptSearchCriteria2 = New DocuPro.Data.Criteria.ReceiptSearchCriteria()
        Dim SearchCriteria2 As Tyler.BirthAndDeath.SearchCriteria
        Dim StyleFormatCondition1 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim StyleFormatCondition2 As DevExpress.XtraGrid.StyleFormatCondition = New DevExpress.XtraGrid.StyleFormatCondition()
        Dim TitleCriteria1 As CSA.Titles.Data.Criteria.TitleCriteria = New CSA.Titles.Data.Criteria.TitleCriteria()
        SearchCriteria2 = New Tyler.BirthAndDeath.SearchCriteria()
        ReceiptItemsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        ReceiptItemReceiptIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemDocumentNumberGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemGrantorGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemGranteeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemBookGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemPageGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemDescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemDocumentIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ReceiptItemInstrumentGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        gcReceipts = New DevExpress.XtraGrid.GridControl()
        ReceiptsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        ReceiptGridRepositoryCheckBoxItem = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        gridERecordingReceipts = New DevExpress.XtraGrid.Views.Grid.GridView()
        columnReceiptID = New DevExpress.XtraGrid.Columns.GridColumn()
        columnReceiptNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        columnReceiptDate = New DevExpress.XtraGrid.Columns.GridColumn()
        columnCustomer = New DevExpress.XtraGrid.Columns.GridColumn()
        columnUser = New DevExpress.XtraGrid.Columns.GridColumn()
        columnCashDrawer = New DevExpress.XtraGrid.Columns.GridColumn()
        grideRecording = New DevExpress.XtraGrid.GridControl()
        gridERecordingDocuments = New DevExpress.XtraGrid.Views.Grid.GridView()
        columnDocID = New DevExpress.XtraGrid.Columns.GridColumn()
        columnDocNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        columnRecordDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        columnInstrumentName = New DevExpress.XtraGrid.Columns.GridColumn()
        columnBook = New DevExpress.XtraGrid.Columns.GridColumn()
        columnPage = New DevExpress.XtraGrid.Columns.GridColumn()
        gveRecording = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleCancelled = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        gcTitleLienCount = New DevExpress.XtraGrid.Columns.GridColumn()
        cmView = New System.Windows.Forms.ContextMenu()
        mnuTodaysDocs = New System.Windows.Forms.MenuItem()
        mnuTodaysReceipts = New System.Windows.Forms.MenuItem()
        MenuItem3 = New System.Windows.Forms.MenuItem()
        MenuItem5 = New System.Windows.Forms.MenuItem()
        MenuItem4 = New System.Windows.Forms.MenuItem()
        MenuItem6 = New System.Windows.Forms.MenuItem()
        navBar = New TD.Eyefinder.NavigationBar()
        navBirthDeath = New TD.Eyefinder.NavigationPane()
        BirthDeathRefreshViewButton = New System.Windows.Forms.Button()
        SearchBirthDeathLinkLabel = New System.Windows.Forms.LinkLabel()
        NewDeathLinkLabel = New System.Windows.Forms.LinkLabel()
        NewBirthLinkLabel = New System.Windows.Forms.LinkLabel()
        ImportTersLinkButton = New System.Windows.Forms.LinkLabel()
        BirthDeathSelectorTreeView = New System.Windows.Forms.TreeView()
        imlSmall = New System.Windows.Forms.ImageList()
        HeaderControl16 = New TD.Eyefinder.HeaderControl()
        HeaderControl17 = New TD.Eyefinder.HeaderControl()
        navTitles = New TD.Eyefinder.NavigationPane()
        TitlesRefreshViewButton = New System.Windows.Forms.Button()
        AddOlderWatercraftTitleLinkLabel = New System.Windows.Forms.LinkLabel()
        AddOlderRegularTitleLinkLabel = New System.Windows.Forms.LinkLabel()
        TitlesExportLink = New System.Windows.Forms.LinkLabel()
        SearchTitlesLink = New System.Windows.Forms.LinkLabel()
        AddWatercraftTitleLink = New System.Windows.Forms.LinkLabel()
        tvwTitlesViews = New System.Windows.Forms.TreeView()
        AddRegularTitleLink = New System.Windows.Forms.LinkLabel()
        HeaderControl12 = New TD.Eyefinder.HeaderControl()
        HeaderControl15 = New TD.Eyefinder.HeaderControl()
        navERecording = New TD.Eyefinder.NavigationPane()
        eQueueSelector = New eQueueSelectorControl()
        btnRefreshERecording = New System.Windows.Forms.Button()
        HeaderControl13 = New TD.Eyefinder.HeaderControl()
        HeaderControl14 = New TD.Eyefinder.HeaderControl()
        navAutoTorrens = New TD.Eyefinder.NavigationPane()
        HeaderControl6 = New TD.Eyefinder.HeaderControl()
        TorrensTaskControl = New AutoTorrensModule.TorrensTaskControl()
        navMarriageLicenses = New TD.Eyefinder.NavigationPane()
        HeaderControl11 = New TD.Eyefinder.HeaderControl()
        MarriageLicensingTaskControl = New MarriageLicenseModule.MarriageLicensingTaskControl()
        navWorkflow = New TD.Eyefinder.NavigationPane()
        cboWorkflowFilterDept = New System.Windows.Forms.ComboBox()
        Label2 = New System.Windows.Forms.Label()
        linkCheckInAll = New System.Windows.Forms.LinkLabel()
        btnRefreshWorkflow = New System.Windows.Forms.Button()
        linkCheckIn = New System.Windows.Forms.LinkLabel()
        linkCheckOut = New System.Windows.Forms.LinkLabel()
        tvwWorkflowTasks = New System.Windows.Forms.TreeView()
        HeaderControl7 = New TD.Eyefinder.HeaderControl()
        HeaderControl8 = New TD.Eyefinder.HeaderControl()
        navDocuments = New TD.Eyefinder.NavigationPane()
        tvwDocView = New System.Windows.Forms.TreeView()
        cboDocFilterDept = New System.Windows.Forms.ComboBox()
        Label15 = New System.Windows.Forms.Label()
        linkReturnDocs = New System.Windows.Forms.LinkLabel()
        linkExpandAllLegals = New System.Windows.Forms.LinkLabel()
        cboGridView = New System.Windows.Forms.ComboBox()
        Label14 = New System.Windows.Forms.Label()
        linkCollapseAll = New System.Windows.Forms.LinkLabel()
        linkExpandAllParties = New System.Windows.Forms.LinkLabel()
        chkMyDocs = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        linkFindDocs = New System.Windows.Forms.LinkLabel()
        HeaderControl2 = New TD.Eyefinder.HeaderControl()
        HeaderControl1 = New TD.Eyefinder.HeaderControl()
        navReceipts = New TD.Eyefinder.NavigationPane()
        SearchReceiptsLinkButton = New System.Windows.Forms.LinkLabel()
        ReceiptsGridSelectorTreeView = New System.Windows.Forms.TreeView()
        linkCollapseReceipts = New System.Windows.Forms.LinkLabel()
        linkExpandReceipts = New System.Windows.Forms.LinkLabel()
        linkRefund = New System.Windows.Forms.LinkLabel()
        linkPOA = New System.Windows.Forms.LinkLabel()
        HeaderControl4 = New TD.Eyefinder.HeaderControl()
        linkAddReceipt = New System.Windows.Forms.LinkLabel()
        HeaderControl5 = New TD.Eyefinder.HeaderControl()
        navWelcome = New TD.Eyefinder.NavigationPane()
        linkWelcomeFNRReport = New System.Windows.Forms.LinkLabel()
        linkWelcomeReturnDocs = New System.Windows.Forms.LinkLabel()
        linkWelcomeFindDocs = New System.Windows.Forms.LinkLabel()
        linkChangeDept = New System.Windows.Forms.LinkLabel()
        LinkLabel7 = New System.Windows.Forms.LinkLabel()
        LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Label1 = New System.Windows.Forms.Label()
        linkChangeUser = New System.Windows.Forms.LinkLabel()
        HeaderControl10 = New TD.Eyefinder.HeaderControl()
        lblDepartment = New System.Windows.Forms.Label()
        lblUserName = New System.Windows.Forms.Label()
        PictureBox1 = New System.Windows.Forms.PictureBox()
        HeaderControl9 = New TD.Eyefinder.HeaderControl()
        cmWorkflowView = New System.Windows.Forms.ContextMenuStrip()
        tsbWorkflowOpenView = New System.Windows.Forms.ToolStripMenuItem()
        ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        tsbWorkflowSetDefaultView = New System.Windows.Forms.ToolStripMenuItem()
        pnlReceipts = New System.Windows.Forms.Panel()
        headReceipts = New TD.Eyefinder.HeaderControl()
        pnlReceiptLogin = New System.Windows.Forms.Panel()
        btnReceiptClear = New Infragistics.Win.Misc.UltraButton()
        lblReceiptLoginText = New Infragistics.Win.Misc.UltraLabel()
        PictureBox3 = New System.Windows.Forms.PictureBox()
        UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        btnReceiptLogin = New Infragistics.Win.Misc.UltraButton()
        txtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        cboCashDrawer = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        ReceiptCountLabel = New System.Windows.Forms.Label()
        ReceiptSearchButton = New System.Windows.Forms.Button()
        btnCollapseReceipts = New System.Windows.Forms.Button()
        imlExpand = New System.Windows.Forms.ImageList()
        btnExpandReceipts = New System.Windows.Forms.Button()
        pnlReceiptInfoBar = New System.Windows.Forms.Panel()
        lblReceiptInfo = New System.Windows.Forms.Label()
        ReceiptSearchControl = New ReceiptSearchControl()
        ReceiptsSearchingControl = New SearchingOverlayControl()
        WorkflowInfoBar = New System.Windows.Forms.Panel()
        WorkflowInfoLabel = New System.Windows.Forms.Label()
        pnlDocuments = New System.Windows.Forms.Panel()
        gridDocs = New DevExpress.XtraGrid.GridControl()
        gvMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        headDocs = New TD.Eyefinder.HeaderControl()
        DocumentsCountLabel = New System.Windows.Forms.Label()
        DocumentsCollapseAllButton = New System.Windows.Forms.Button()
        DocumentsExpandAllButton = New System.Windows.Forms.Button()
        pnlWelcome = New System.Windows.Forms.Panel()
        HeaderControl3 = New TD.Eyefinder.HeaderControl()
        NewsListHost = New System.Windows.Forms.Integration.ElementHost()
        MyNewsList = New NewsList()
        hpMain = New System.Windows.Forms.HelpProvider()
        pnlMarriageLicenses = New System.Windows.Forms.Panel()
        headerMarriageLicense = New TD.Eyefinder.HeaderControl()
        MarriageLicensingGridControl = New MarriageLicenseModule.MarriageLicensingGridControl()
        MarriageLicensingGridSearchControl = New MarriageLicenseModule.MarriageLicensingSearchControl()
        MarriageLicenseResultCountLabel = New System.Windows.Forms.Label()
        MarriageLicenseSearchButton = New System.Windows.Forms.Button()
        MarriageLicenseCollapseAllButton = New System.Windows.Forms.Button()
        MarriageLicenseExpandAllButton = New System.Windows.Forms.Button()
        MarriageSearchingControl = New SearchingOverlayControl()
        pnlAutoTorrens = New System.Windows.Forms.Panel()
        headerAutoTorrens = New TD.Eyefinder.HeaderControl()
        TorrensGridControl = New AutoTorrensModule.TorrensGridControl()
        TorrensGridSearchControl = New AutoTorrensModule.TorrensSearchControl()
        TorrensResultsCountLabel = New System.Windows.Forms.Label()
        TorrensExpandSearchButton = New System.Windows.Forms.Button()
        TorrensCollapseAllButton = New System.Windows.Forms.Button()
        TorrensExpandAllButton = New System.Windows.Forms.Button()
        TorrensSearchingControl = New SearchingOverlayControl()
        pnlTitles = New System.Windows.Forms.Panel()
        headerTitles = New TD.Eyefinder.HeaderControl()
        gridTitles = New DevExpress.XtraGrid.GridControl()
        TitlesContextMenu = New System.Windows.Forms.ContextMenuStrip()
        OpenTitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        TransferTitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        DuplicateTitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        InLieuOfTitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CancelTitleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        ReActivateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        gvTitles = New DevExpress.XtraGrid.Views.Grid.GridView()
        gcTitleType = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleIssued = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleOwner = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleYear = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleMake = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleBody = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleModel = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleVIN = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleSalesTaxNo = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleOwnerName2 = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleFactoryPrice = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleSeller = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleWeight = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleVINInspect = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleColor1 = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleColor2 = New DevExpress.XtraGrid.Columns.GridColumn()
        gcTitleNewUsed = New DevExpress.XtraGrid.Columns.GridColumn()
        gcIssuedBy = New DevExpress.XtraGrid.Columns.GridColumn()
        TitleCountLabel = New System.Windows.Forms.Label()
        TitleSearchButton = New System.Windows.Forms.Button()
        TitleSearchBar = New TitleSearchControl()
        TitlesSearchingControl = New SearchingOverlayControl()
        BirthDeathPanel = New System.Windows.Forms.Panel()
        BirthDeathHeader = New TD.Eyefinder.HeaderControl()
        BirthDeathGrid = New DevExpress.XtraGrid.GridControl()
        BirthDeathGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        DocNumberColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        NameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RecordDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        InstrumentNameColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        DocumentDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        MotherColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        FatherColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        GenderColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        SSNColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        BirthDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        DeathDateColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        BirthDeathCountLabel = New System.Windows.Forms.Label()
        BirthDeathSearchButton = New System.Windows.Forms.Button()
        BirthDeathSearchBar = New BirthDeathSearchControl()
        BirthDeathSearchingControl = New SearchingOverlayControl()
        pnlNavbar = New System.Windows.Forms.Panel()
        imlLarge = New System.Windows.Forms.ImageList()
        bwSearch = New System.ComponentModel.BackgroundWorker()
        tmrNewsUpdate = New System.Windows.Forms.Timer()
        pnlWorkflow = New System.Windows.Forms.Panel()
        headWorkflow = New TD.Eyefinder.HeaderControl()
        gridWorkflow = New DevExpress.XtraGrid.GridControl()
        gvWorkflow = New DevExpress.XtraGrid.Views.Grid.GridView()
        tips = New System.Windows.Forms.ToolTip()
        eRecordingCollapseAllButton = New System.Windows.Forms.Button()
        eRecordingExpandAllButton = New System.Windows.Forms.Button()
        FormContainer = New System.Windows.Forms.Panel()
        pnlERecording = New System.Windows.Forms.Panel()
        headeRecording = New TD.Eyefinder.HeaderControl()
        eRecordingCountLabel = New System.Windows.Forms.Label()
        BarManager1 = New DevExpress.XtraBars.BarManager()
        Bar1 = New DevExpress.XtraBars.Bar()
        tbbPreview = New DevExpress.XtraBars.BarButtonItem()
        barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(ReceiptItemsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gcReceipts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ReceiptsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ReceiptGridRepositoryCheckBoxItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gridERecordingReceipts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grideRecording, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gridERecordingDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gveRecording, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        navBar.SuspendLayout()
        navBirthDeath.SuspendLayout()
        navTitles.SuspendLayout()
        navERecording.SuspendLayout()
        navAutoTorrens.SuspendLayout()
        navMarriageLicenses.SuspendLayout()
        navWorkflow.SuspendLayout()
        navDocuments.SuspendLayout()
        navReceipts.SuspendLayout()
        navWelcome.SuspendLayout()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        cmWorkflowView.SuspendLayout()
        pnlReceipts.SuspendLayout()
        headReceipts.SuspendLayout()
        pnlReceiptLogin.SuspendLayout()
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlReceiptInfoBar.SuspendLayout()
        WorkflowInfoBar.SuspendLayout()
        pnlDocuments.SuspendLayout()
        CType(gridDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        headDocs.SuspendLayout()
        pnlWelcome.SuspendLayout()
        HeaderControl3.SuspendLayout()
        pnlMarriageLicenses.SuspendLayout()
        headerMarriageLicense.SuspendLayout()
        pnlAutoTorrens.SuspendLayout()
        headerAutoTorrens.SuspendLayout()
        pnlTitles.SuspendLayout()
        headerTitles.SuspendLayout()
        CType(gridTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        TitlesContextMenu.SuspendLayout()
        CType(gvTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        BirthDeathPanel.SuspendLayout()
        BirthDeathHeader.SuspendLayout()
        CType(BirthDeathGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BirthDeathGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlNavbar.SuspendLayout()
        pnlWorkflow.SuspendLayout()
        headWorkflow.SuspendLayout()
        CType(gridWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(gvWorkflow, System.ComponentModel.ISupportInitialize).BeginInit()
        FormContainer.SuspendLayout()
        pnlERecording.SuspendLayout()
        headeRecording.SuspendLayout()
        CType(BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        'ReceiptItemsGridView
        Me.ReceiptItemsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ReceiptItemReceiptIdGridColumn, Me.ReceiptItemDocumentNumberGridColumn, Me.ReceiptItemGrantorGridColumn, Me.ReceiptItemGranteeGridColumn, Me.ReceiptItemBookGridColumn, Me.ReceiptItemPageGridColumn, Me.ReceiptItemDescriptionGridColumn, Me.ReceiptItemDocumentIdGridColumn, Me.ReceiptItemInstrumentGridColumn})
        Me.ReceiptItemsGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ReceiptItemsGridView.GridControl = Me.gcReceipts
        Me.ReceiptItemsGridView.Name = "ReceiptItemsGridView"
        Me.ReceiptItemsGridView.OptionsBehavior.Editable = False
        Me.ReceiptItemsGridView.OptionsCustomization.AllowColumnMoving = False
        Me.ReceiptItemsGridView.OptionsCustomization.AllowGroup = False
        Me.ReceiptItemsGridView.OptionsView.ShowGroupPanel = False
        'ReceiptItemReceiptIdGridColumn
        Me.ReceiptItemReceiptIdGridColumn.Caption = "Receipt Id"
        Me.ReceiptItemReceiptIdGridColumn.FieldName = "ReceiptId"
        Me.ReceiptItemReceiptIdGridColumn.Name = "ReceiptItemReceiptIdGridColumn"
        'ReceiptItemDocumentNumberGridColumn
        Me.ReceiptItemDocumentNumberGridColumn.Caption = "Document #"
        Me.ReceiptItemDocumentNumberGridColumn.FieldName = "DocumentNumber"
        Me.ReceiptItemDocumentNumberGridColumn.Name = "ReceiptItemDocumentNumberGridColumn"
        Me.ReceiptItemDocumentNumberGridColumn.Visible = True
        Me.ReceiptItemDocumentNumberGridColumn.VisibleIndex = 0
        'ReceiptItemGrantorGridColumn
        Me.ReceiptItemGrantorGridColumn.Caption = "Grantor"
        Me.ReceiptItemGrantorGridColumn.FieldName = "Grantor"
        Me.ReceiptItemGrantorGridColumn.Name = "ReceiptItemGrantorGridColumn"
        Me.ReceiptItemGrantorGridColumn.Visible = True
        Me.ReceiptItemGrantorGridColumn.VisibleIndex = 2
        'ReceiptItemGranteeGridColumn
        Me.ReceiptItemGranteeGridColumn.Caption = "Grantee"
        Me.ReceiptItemGranteeGridColumn.FieldName = "Grantee"
        Me.ReceiptItemGranteeGridColumn.Name = "ReceiptItemGranteeGridColumn"
        Me.ReceiptItemGranteeGridColumn.Visible = True
        Me.ReceiptItemGranteeGridColumn.VisibleIndex = 3
        'ReceiptItemBookGridColumn
        Me.ReceiptItemBookGridColumn.Caption = "Book"
        Me.ReceiptItemBookGridColumn.FieldName = "Book"
        Me.ReceiptItemBookGridColumn.Name = "ReceiptItemBookGridColumn"
        Me.ReceiptItemBookGridColumn.Visible = True
        Me.ReceiptItemBookGridColumn.VisibleIndex = 4
        'ReceiptItemPageGridColumn
        Me.ReceiptItemPageGridColumn.Caption = "Page"
        Me.ReceiptItemPageGridColumn.FieldName = "Page"
        Me.ReceiptItemPageGridColumn.Name = "ReceiptItemPageGridColumn"
        Me.ReceiptItemPageGridColumn.Visible = True
        Me.ReceiptItemPageGridColumn.VisibleIndex = 5
        'ReceiptItemDescriptionGridColumn
        Me.ReceiptItemDescriptionGridColumn.Caption = "Description"
        Me.ReceiptItemDescriptionGridColumn.FieldName = "Description"
        Me.ReceiptItemDescriptionGridColumn.Name = "ReceiptItemDescriptionGridColumn"
        'ReceiptItemDocumentIdGridColumn
        Me.ReceiptItemDocumentIdGridColumn.Caption = "Document Id"
        Me.ReceiptItemDocumentIdGridColumn.FieldName = "DocumentId"
        Me.ReceiptItemDocumentIdGridColumn.Name = "ReceiptItemDocumentIdGridColumn"
        'ReceiptItemInstrumentGridColumn
        Me.ReceiptItemInstrumentGridColumn.Caption = "Instrument"
        Me.ReceiptItemInstrumentGridColumn.FieldName = "InstrumentType"
        Me.ReceiptItemInstrumentGridColumn.Name = "ReceiptItemInstrumentGridColumn"
        Me.ReceiptItemInstrumentGridColumn.Visible = True
        Me.ReceiptItemInstrumentGridColumn.VisibleIndex = 1
        'gcReceipts
        Me.gcReceipts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcReceipts.EmbeddedNavigator.Name = ""
        GridLevelNode2.LevelTemplate = Me.ReceiptItemsGridView
        GridLevelNode2.RelationName = "ItemSubLevel"
        Me.gcReceipts.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.gcReceipts.Location = New System.Drawing.Point(1, 50)
        Me.gcReceipts.MainView = Me.ReceiptsGridView
        Me.gcReceipts.Name = "gcReceipts"
        Me.gcReceipts.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ReceiptGridRepositoryCheckBoxItem})
        Me.gcReceipts.Size = New System.Drawing.Size(388, 113)
        Me.gcReceipts.TabIndex = 35
        Me.gcReceipts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ReceiptsGridView, Me.ReceiptItemsGridView})
        'ReceiptsGridView
        Me.ReceiptsGridView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ReceiptsGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.ReceiptsGridView.GridControl = Me.gcReceipts
        Me.ReceiptsGridView.Name = "ReceiptsGridView"
        Me.ReceiptsGridView.OptionsBehavior.Editable = False
        Me.ReceiptsGridView.OptionsDetail.AllowZoomDetail = False
        Me.ReceiptsGridView.OptionsDetail.EnableDetailToolTip = True
        Me.ReceiptsGridView.OptionsDetail.SmartDetailExpandButton = False
        Me.ReceiptsGridView.OptionsView.ColumnAutoWidth = False
        Me.ReceiptsGridView.OptionsView.ShowGroupPanel = False
        'ReceiptGridRepositoryCheckBoxItem
        Me.ReceiptGridRepositoryCheckBoxItem.AutoHeight = False
        Me.ReceiptGridRepositoryCheckBoxItem.Name = "ReceiptGridRepositoryCheckBoxItem"
        'gridERecordingReceipts
        Me.gridERecordingReceipts.ChildGridLevelName = "Receipt"
        Me.gridERecordingReceipts.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.columnReceiptID, Me.columnReceiptNumber, Me.columnReceiptDate, Me.columnCustomer, Me.columnUser, Me.columnCashDrawer})
        Me.gridERecordingReceipts.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gridERecordingReceipts.GridControl = Me.grideRecording
        Me.gridERecordingReceipts.Name = "gridERecordingReceipts"
        Me.gridERecordingReceipts.OptionsBehavior.Editable = False
        Me.gridERecordingReceipts.OptionsCustomization.AllowFilter = False
        Me.gridERecordingReceipts.OptionsCustomization.AllowGroup = False
        Me.gridERecordingReceipts.OptionsView.ShowGroupPanel = False
        'columnReceiptID
        Me.columnReceiptID.Caption = "ReceiptID"
        Me.columnReceiptID.FieldName = "ReceiptID"
        Me.columnReceiptID.Name = "columnReceiptID"
        'columnReceiptNumber
        Me.columnReceiptNumber.Caption = "Number"
        Me.columnReceiptNumber.FieldName = "ReceiptNumber"
        Me.columnReceiptNumber.Name = "columnReceiptNumber"
        Me.columnReceiptNumber.Visible = True
        Me.columnReceiptNumber.VisibleIndex = 0
        Me.columnReceiptNumber.Width = 111
        'columnReceiptDate
        Me.columnReceiptDate.Caption = "Receipt Date"
        Me.columnReceiptDate.DisplayFormat.FormatString = "d"
        Me.columnReceiptDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.columnReceiptDate.FieldName = "ReceiptDateTime"
        Me.columnReceiptDate.Name = "columnReceiptDate"
        Me.columnReceiptDate.Visible = True
        Me.columnReceiptDate.VisibleIndex = 1
        Me.columnReceiptDate.Width = 93
        'columnCustomer
        Me.columnCustomer.Caption = "Customer"
        Me.columnCustomer.FieldName = "CustomerName"
        Me.columnCustomer.Name = "columnCustomer"
        Me.columnCustomer.Visible = True
        Me.columnCustomer.VisibleIndex = 2
        Me.columnCustomer.Width = 165
        'columnUser
        Me.columnUser.Caption = "User"
        Me.columnUser.FieldName = "UserName"
        Me.columnUser.Name = "columnUser"
        Me.columnUser.Visible = True
        Me.columnUser.VisibleIndex = 3
        Me.columnUser.Width = 129
        'columnCashDrawer
        Me.columnCashDrawer.Caption = "Cash Drawer"
        Me.columnCashDrawer.FieldName = "CashDrawerName"
        Me.columnCashDrawer.Name = "columnCashDrawer"
        Me.columnCashDrawer.Visible = True
        Me.columnCashDrawer.VisibleIndex = 4
        Me.columnCashDrawer.Width = 375
        'grideRecording
        Me.grideRecording.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grideRecording.EmbeddedNavigator.Name = ""
        GridLevelNode4.LevelTemplate = Me.gridERecordingReceipts
        GridLevelNode4.RelationName = "Receipt"
        GridLevelNode6.LevelTemplate = Me.gridERecordingDocuments
        GridLevelNode6.RelationName = "Documents"
        Me.grideRecording.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode4, GridLevelNode6})
        Me.grideRecording.Location = New System.Drawing.Point(4, 29)
        Me.grideRecording.MainView = Me.gveRecording
        Me.grideRecording.Name = "grideRecording"
        Me.grideRecording.Size = New System.Drawing.Size(390, 111)
        Me.grideRecording.TabIndex = 31
        Me.grideRecording.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gridERecordingDocuments, Me.gveRecording, Me.gridERecordingReceipts})
        'gridERecordingDocuments
        Me.gridERecordingDocuments.ChildGridLevelName = "Document(s)"
        Me.gridERecordingDocuments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.columnDocID, Me.columnDocNumber, Me.columnRecordDateTime, Me.columnInstrumentName, Me.columnBook, Me.columnPage})
        Me.gridERecordingDocuments.DefaultRelationIndex = 1
        Me.gridERecordingDocuments.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gridERecordingDocuments.GridControl = Me.grideRecording
        Me.gridERecordingDocuments.Name = "gridERecordingDocuments"
        Me.gridERecordingDocuments.OptionsBehavior.Editable = False
        Me.gridERecordingDocuments.OptionsCustomization.AllowFilter = False
        Me.gridERecordingDocuments.OptionsCustomization.AllowGroup = False
        Me.gridERecordingDocuments.OptionsView.ShowGroupPanel = False
        'columnDocID
        Me.columnDocID.Caption = "DocID"
        Me.columnDocID.FieldName = "DocID"
        Me.columnDocID.Name = "columnDocID"
        'columnDocNumber
        Me.columnDocNumber.Caption = "Number"
        Me.columnDocNumber.FieldName = "DocNumber"
        Me.columnDocNumber.Name = "columnDocNumber"
        Me.columnDocNumber.Visible = True
        Me.columnDocNumber.VisibleIndex = 0
        Me.columnDocNumber.Width = 157
        'columnRecordDateTime
        Me.columnRecordDateTime.Caption = "Recorded"
        Me.columnRecordDateTime.DisplayFormat.FormatString = "d"
        Me.columnRecordDateTime.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.columnRecordDateTime.FieldName = "RecordDateTime"
        Me.columnRecordDateTime.Name = "columnRecordDateTime"
        Me.columnRecordDateTime.Visible = True
        Me.columnRecordDateTime.VisibleIndex = 1
        Me.columnRecordDateTime.Width = 103
        'columnInstrumentName
        Me.columnInstrumentName.Caption = "Instrument"
        Me.columnInstrumentName.FieldName = "Name"
        Me.columnInstrumentName.Name = "columnInstrumentName"
        Me.columnInstrumentName.Visible = True
        Me.columnInstrumentName.VisibleIndex = 2
        Me.columnInstrumentName.Width = 158
        'columnBook
        Me.columnBook.Caption = "Book"
        Me.columnBook.FieldName = "Book"
        Me.columnBook.Name = "columnBook"
        Me.columnBook.Visible = True
        Me.columnBook.VisibleIndex = 3
        Me.columnBook.Width = 102
        'columnPage
        Me.columnPage.Caption = "Page"
        Me.columnPage.FieldName = "Page"
        Me.columnPage.Name = "columnPage"
        Me.columnPage.Visible = True
        Me.columnPage.VisibleIndex = 4
        Me.columnPage.Width = 353
        'gveRecording
        Me.gveRecording.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.gveRecording.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gveRecording.GridControl = Me.grideRecording
        Me.gveRecording.Name = "gveRecording"
        Me.gveRecording.OptionsBehavior.Editable = False
        Me.gveRecording.OptionsCustomization.AllowGroup = False
        Me.gveRecording.OptionsDetail.AllowZoomDetail = False
        Me.gveRecording.OptionsDetail.EnableDetailToolTip = True
        Me.gveRecording.OptionsDetail.SmartDetailExpandButton = False
        Me.gveRecording.OptionsLayout.Columns.AddNewColumns = False
        Me.gveRecording.OptionsPrint.PrintDetails = True
        Me.gveRecording.OptionsView.ColumnAutoWidth = False
        Me.gveRecording.OptionsView.ShowGroupPanel = False
        'GridColumn1
        Me.GridColumn1.Caption = "Package #"
        Me.GridColumn1.FieldName = "PackageNumber"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 100
        'GridColumn2
        Me.GridColumn2.Caption = "Received"
        Me.GridColumn2.DisplayFormat.FormatString = "G"
        Me.GridColumn2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn2.FieldName = "Received"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 130
        'GridColumn3
        Me.GridColumn3.Caption = "Status"
        Me.GridColumn3.FieldName = "Status"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 90
        'GridColumn4
        Me.GridColumn4.Caption = "Vendor"
        Me.GridColumn4.FieldName = "Vendor"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 140
        'GridColumn5
        Me.GridColumn5.Caption = "Submitter"
        Me.GridColumn5.FieldName = "Submitter"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 240
        'GridColumn6
        Me.GridColumn6.Caption = "ePackageID"
        Me.GridColumn6.FieldName = "ePackageId"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn6.Width = 90
        'GridColumn7
        Me.GridColumn7.Caption = "Documents"
        Me.GridColumn7.FieldName = "DocumentCount"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 5
        'gcTitleCancelled
        Me.gcTitleCancelled.Caption = "Cancelled"
        Me.gcTitleCancelled.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.gcTitleCancelled.FieldName = "Cancelled"
        Me.gcTitleCancelled.Name = "gcTitleCancelled"
        'RepositoryItemCheckEdit1
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        'gcTitleLienCount
        Me.gcTitleLienCount.Caption = "LienCount"
        Me.gcTitleLienCount.FieldName = "ActiveLienCount"
        Me.gcTitleLienCount.Name = "gcTitleLienCount"
        Me.gcTitleLienCount.OptionsColumn.ShowInCustomizationForm = False
        'cmView
        Me.cmView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTodaysDocs, Me.mnuTodaysReceipts, Me.MenuItem3, Me.MenuItem5, Me.MenuItem4, Me.MenuItem6})
        'mnuTodaysDocs
        Me.mnuTodaysDocs.Index = 0
        Me.mnuTodaysDocs.Text = "Today's Documents"
        'mnuTodaysReceipts
        Me.mnuTodaysReceipts.Index = 1
        Me.mnuTodaysReceipts.Text = "Today's Receipts"
        'MenuItem3
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "My Documents"
        'MenuItem5
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "Documents by User"
        'MenuItem4
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "My Receipts"
        'MenuItem6
        Me.MenuItem6.Index = 5
        Me.MenuItem6.Text = "Receipts by User"
        'navBar
        Me.navBar.Controls.Add(Me.navBirthDeath)
        Me.navBar.Controls.Add(Me.navTitles)
        Me.navBar.Controls.Add(Me.navERecording)
        Me.navBar.Controls.Add(Me.navAutoTorrens)
        Me.navBar.Controls.Add(Me.navMarriageLicenses)
        Me.navBar.Controls.Add(Me.navWorkflow)
        Me.navBar.Controls.Add(Me.navDocuments)
        Me.navBar.Controls.Add(Me.navReceipts)
        Me.navBar.Controls.Add(Me.navWelcome)
        Me.navBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navBar.DrawActionsButton = False
        Me.navBar.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.navBar.Location = New System.Drawing.Point(4, 4)
        Me.navBar.Name = "navBar"
        Me.navBar.PaneFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.navBar.SelectedPane = Me.navWelcome
        Me.navBar.ShowPanes = 7
        Me.navBar.Size = New System.Drawing.Size(188, 593)
        Me.navBar.TabIndex = 25
        Me.navBar.Text = "Navigation"
        'navBirthDeath
        Me.navBirthDeath.Controls.Add(Me.BirthDeathRefreshViewButton)
        Me.navBirthDeath.Controls.Add(Me.SearchBirthDeathLinkLabel)
        Me.navBirthDeath.Controls.Add(Me.NewDeathLinkLabel)
        Me.navBirthDeath.Controls.Add(Me.NewBirthLinkLabel)
        Me.navBirthDeath.Controls.Add(Me.ImportTersLinkButton)
        Me.navBirthDeath.Controls.Add(Me.BirthDeathSelectorTreeView)
        Me.navBirthDeath.Controls.Add(Me.HeaderControl16)
        Me.navBirthDeath.Controls.Add(Me.HeaderControl17)
        Me.navBirthDeath.LargeImage = CType(resources.GetObject("navBirthDeath.LargeImage"), System.Drawing.Image)
        Me.navBirthDeath.Location = New System.Drawing.Point(1, 26)
        Me.navBirthDeath.Name = "navBirthDeath"
        Me.navBirthDeath.Size = New System.Drawing.Size(186, 302)
        Me.navBirthDeath.TabIndex = 37
        Me.navBirthDeath.Tag = "birthdeath"
        Me.navBirthDeath.Text = "Birth && Death"
        'BirthDeathRefreshViewButton
        Me.BirthDeathRefreshViewButton.Location = New System.Drawing.Point(10, 27)
        Me.BirthDeathRefreshViewButton.Name = "BirthDeathRefreshViewButton"
        Me.BirthDeathRefreshViewButton.Size = New System.Drawing.Size(89, 23)
        Me.BirthDeathRefreshViewButton.TabIndex = 45
        Me.BirthDeathRefreshViewButton.Text = "Refresh View"
        Me.BirthDeathRefreshViewButton.UseVisualStyleBackColor = True
        'SearchBirthDeathLinkLabel
        Me.SearchBirthDeathLinkLabel.Location = New System.Drawing.Point(8, 104)
        Me.SearchBirthDeathLinkLabel.Name = "SearchBirthDeathLinkLabel"
        Me.SearchBirthDeathLinkLabel.Size = New System.Drawing.Size(168, 16)
        Me.SearchBirthDeathLinkLabel.TabIndex = 49
        Me.SearchBirthDeathLinkLabel.TabStop = True
        Me.SearchBirthDeathLinkLabel.Text = "Search Birth && Death Records..."
        'NewDeathLinkLabel
        Me.NewDeathLinkLabel.Location = New System.Drawing.Point(8, 88)
        Me.NewDeathLinkLabel.Name = "NewDeathLinkLabel"
        Me.NewDeathLinkLabel.Size = New System.Drawing.Size(168, 16)
        Me.NewDeathLinkLabel.TabIndex = 48
        Me.NewDeathLinkLabel.TabStop = True
        Me.NewDeathLinkLabel.Text = "Add New Death Certificate..."
        'NewBirthLinkLabel
        Me.NewBirthLinkLabel.Location = New System.Drawing.Point(8, 72)
        Me.NewBirthLinkLabel.Name = "NewBirthLinkLabel"
        Me.NewBirthLinkLabel.Size = New System.Drawing.Size(168, 16)
        Me.NewBirthLinkLabel.TabIndex = 47
        Me.NewBirthLinkLabel.TabStop = True
        Me.NewBirthLinkLabel.Text = "Add New Birth Certificate..."
        'ImportTersLinkButton
        Me.ImportTersLinkButton.Location = New System.Drawing.Point(8, 55)
        Me.ImportTersLinkButton.Name = "ImportTersLinkButton"
        Me.ImportTersLinkButton.Size = New System.Drawing.Size(168, 16)
        Me.ImportTersLinkButton.TabIndex = 46
        Me.ImportTersLinkButton.TabStop = True
        Me.ImportTersLinkButton.Text = "Import from TERS..."
        'BirthDeathSelectorTreeView
        Me.BirthDeathSelectorTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BirthDeathSelectorTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.BirthDeathSelectorTreeView.FullRowSelect = True
        Me.BirthDeathSelectorTreeView.HideSelection = False
        Me.BirthDeathSelectorTreeView.ImageKey = "ShowGridlinesHS.png"
        Me.BirthDeathSelectorTreeView.ImageList = Me.imlSmall
        Me.BirthDeathSelectorTreeView.Location = New System.Drawing.Point(-1, 153)
        Me.BirthDeathSelectorTreeView.Name = "BirthDeathSelectorTreeView"
        Me.BirthDeathSelectorTreeView.Scrollable = False
        Me.BirthDeathSelectorTreeView.SelectedImageKey = "ShowGridlinesHS.png"
        Me.BirthDeathSelectorTreeView.ShowRootLines = False
        Me.BirthDeathSelectorTreeView.Size = New System.Drawing.Size(187, 148)
        Me.BirthDeathSelectorTreeView.TabIndex = 40
        'imlSmall
        Me.imlSmall.ImageStream = CType(resources.GetObject("imlSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmall.Tag = ""
        Me.imlSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imlSmall.Images.SetKeyName(0, "")
        Me.imlSmall.Images.SetKeyName(1, "")
        Me.imlSmall.Images.SetKeyName(2, "down1")
        Me.imlSmall.Images.SetKeyName(3, "up1")
        Me.imlSmall.Images.SetKeyName(4, "up")
        Me.imlSmall.Images.SetKeyName(5, "down")
        Me.imlSmall.Images.SetKeyName(6, "workflow")
        Me.imlSmall.Images.SetKeyName(7, "database table16x16 8-bit.png")
        Me.imlSmall.Images.SetKeyName(8, "ShowGridlinesHS.png")
        'HeaderControl16
        Me.HeaderControl16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl16.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl16.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl16.Location = New System.Drawing.Point(-1, 0)
        Me.HeaderControl16.Name = "HeaderControl16"
        Me.HeaderControl16.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl16.TabIndex = 39
        Me.HeaderControl16.Text = "Tasks"
        'HeaderControl17
        Me.HeaderControl17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl17.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl17.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl17.Location = New System.Drawing.Point(-1, 134)
        Me.HeaderControl17.Name = "HeaderControl17"
        Me.HeaderControl17.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl17.TabIndex = 38
        Me.HeaderControl17.Text = "Current View"
        'navTitles
        Me.navTitles.Controls.Add(Me.TitlesRefreshViewButton)
        Me.navTitles.Controls.Add(Me.AddOlderWatercraftTitleLinkLabel)
        Me.navTitles.Controls.Add(Me.AddOlderRegularTitleLinkLabel)
        Me.navTitles.Controls.Add(Me.TitlesExportLink)
        Me.navTitles.Controls.Add(Me.SearchTitlesLink)
        Me.navTitles.Controls.Add(Me.AddWatercraftTitleLink)
        Me.navTitles.Controls.Add(Me.tvwTitlesViews)
        Me.navTitles.Controls.Add(Me.AddRegularTitleLink)
        Me.navTitles.Controls.Add(Me.HeaderControl12)
        Me.navTitles.Controls.Add(Me.HeaderControl15)
        Me.navTitles.LargeImage = CType(resources.GetObject("navTitles.LargeImage"), System.Drawing.Image)
        Me.navTitles.Location = New System.Drawing.Point(1, 26)
        Me.navTitles.Name = "navTitles"
        Me.navTitles.Size = New System.Drawing.Size(186, 302)
        Me.navTitles.TabIndex = 36
        Me.navTitles.Tag = "titles"
        Me.navTitles.Text = "Titles"
        'TitlesRefreshViewButton
        Me.TitlesRefreshViewButton.Location = New System.Drawing.Point(10, 27)
        Me.TitlesRefreshViewButton.Name = "TitlesRefreshViewButton"
        Me.TitlesRefreshViewButton.Size = New System.Drawing.Size(89, 23)
        Me.TitlesRefreshViewButton.TabIndex = 27
        Me.TitlesRefreshViewButton.Text = "Refresh View"
        Me.TitlesRefreshViewButton.UseVisualStyleBackColor = True
        'AddOlderWatercraftTitleLinkLabel
        Me.AddOlderWatercraftTitleLinkLabel.BackColor = System.Drawing.Color.White
        Me.AddOlderWatercraftTitleLinkLabel.Location = New System.Drawing.Point(8, 103)
        Me.AddOlderWatercraftTitleLinkLabel.Name = "AddOlderWatercraftTitleLinkLabel"
        Me.AddOlderWatercraftTitleLinkLabel.Size = New System.Drawing.Size(168, 16)
        Me.AddOlderWatercraftTitleLinkLabel.TabIndex = 26
        Me.AddOlderWatercraftTitleLinkLabel.TabStop = True
        Me.AddOlderWatercraftTitleLinkLabel.Text = "Direct Index Watercraft Title..."
        'AddOlderRegularTitleLinkLabel
        Me.AddOlderRegularTitleLinkLabel.BackColor = System.Drawing.Color.White
        Me.AddOlderRegularTitleLinkLabel.Location = New System.Drawing.Point(8, 87)
        Me.AddOlderRegularTitleLinkLabel.Name = "AddOlderRegularTitleLinkLabel"
        Me.AddOlderRegularTitleLinkLabel.Size = New System.Drawing.Size(168, 16)
        Me.AddOlderRegularTitleLinkLabel.TabIndex = 25
        Me.AddOlderRegularTitleLinkLabel.TabStop = True
        Me.AddOlderRegularTitleLinkLabel.Text = "Direct Index Regular Title..."
        'TitlesExportLink
        Me.TitlesExportLink.BackColor = System.Drawing.Color.White
        Me.TitlesExportLink.Location = New System.Drawing.Point(8, 135)
        Me.TitlesExportLink.Name = "TitlesExportLink"
        Me.TitlesExportLink.Size = New System.Drawing.Size(168, 16)
        Me.TitlesExportLink.TabIndex = 24
        Me.TitlesExportLink.TabStop = True
        Me.TitlesExportLink.Text = "Export..."
        'SearchTitlesLink
        Me.SearchTitlesLink.BackColor = System.Drawing.Color.White
        Me.SearchTitlesLink.Location = New System.Drawing.Point(8, 119)
        Me.SearchTitlesLink.Name = "SearchTitlesLink"
        Me.SearchTitlesLink.Size = New System.Drawing.Size(168, 16)
        Me.SearchTitlesLink.TabIndex = 23
        Me.SearchTitlesLink.TabStop = True
        Me.SearchTitlesLink.Text = "Search Titles..."
        'AddWatercraftTitleLink
        Me.AddWatercraftTitleLink.BackColor = System.Drawing.Color.White
        Me.AddWatercraftTitleLink.Location = New System.Drawing.Point(8, 71)
        Me.AddWatercraftTitleLink.Name = "AddWatercraftTitleLink"
        Me.AddWatercraftTitleLink.Size = New System.Drawing.Size(168, 16)
        Me.AddWatercraftTitleLink.TabIndex = 22
        Me.AddWatercraftTitleLink.TabStop = True
        Me.AddWatercraftTitleLink.Text = "Add a Watercraft Title..."
        'tvwTitlesViews
        Me.tvwTitlesViews.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwTitlesViews.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwTitlesViews.FullRowSelect = True
        Me.tvwTitlesViews.HideSelection = False
        Me.tvwTitlesViews.ImageKey = "ShowGridlinesHS.png"
        Me.tvwTitlesViews.ImageList = Me.imlSmall
        Me.tvwTitlesViews.Location = New System.Drawing.Point(3, 174)
        Me.tvwTitlesViews.Name = "tvwTitlesViews"
        Me.tvwTitlesViews.Scrollable = False
        Me.tvwTitlesViews.SelectedImageKey = "ShowGridlinesHS.png"
        Me.tvwTitlesViews.ShowRootLines = False
        Me.tvwTitlesViews.Size = New System.Drawing.Size(181, 126)
        Me.tvwTitlesViews.TabIndex = 21
        'AddRegularTitleLink
        Me.AddRegularTitleLink.BackColor = System.Drawing.Color.White
        Me.AddRegularTitleLink.Location = New System.Drawing.Point(8, 55)
        Me.AddRegularTitleLink.Name = "AddRegularTitleLink"
        Me.AddRegularTitleLink.Size = New System.Drawing.Size(168, 16)
        Me.AddRegularTitleLink.TabIndex = 20
        Me.AddRegularTitleLink.TabStop = True
        Me.AddRegularTitleLink.Text = "Add a Regular Title..."
        'HeaderControl12
        Me.HeaderControl12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl12.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl12.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl12.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl12.Name = "HeaderControl12"
        Me.HeaderControl12.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl12.TabIndex = 19
        Me.HeaderControl12.Text = "Tasks"
        'HeaderControl15
        Me.HeaderControl15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl15.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl15.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl15.Location = New System.Drawing.Point(0, 154)
        Me.HeaderControl15.Name = "HeaderControl15"
        Me.HeaderControl15.Size = New System.Drawing.Size(188, 20)
        Me.HeaderControl15.TabIndex = 18
        Me.HeaderControl15.Text = "Current View"
        'navERecording
        Me.navERecording.Controls.Add(Me.eQueueSelector)
        Me.navERecording.Controls.Add(Me.btnRefreshERecording)
        Me.navERecording.Controls.Add(Me.HeaderControl13)
        Me.navERecording.Controls.Add(Me.HeaderControl14)
        Me.navERecording.LargeImage = CType(resources.GetObject("navERecording.LargeImage"), System.Drawing.Image)
        Me.navERecording.Location = New System.Drawing.Point(1, 26)
        Me.navERecording.Name = "navERecording"
        Me.navERecording.Size = New System.Drawing.Size(186, 302)
        Me.navERecording.TabIndex = 35
        Me.navERecording.Tag = "erecording"
        Me.navERecording.Text = "eRecording"
        'eQueueSelector
        Me.eQueueSelector.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.eQueueSelector.Location = New System.Drawing.Point(3, 98)
        Me.eQueueSelector.Margin = New System.Windows.Forms.Padding(0)
        Me.eQueueSelector.Name = "eQueueSelector"
        Me.eQueueSelector.Size = New System.Drawing.Size(181, 204)
        Me.eQueueSelector.TabIndex = 24
        'btnRefreshERecording
        Me.btnRefreshERecording.Location = New System.Drawing.Point(8, 29)
        Me.btnRefreshERecording.Name = "btnRefreshERecording"
        Me.btnRefreshERecording.Size = New System.Drawing.Size(89, 23)
        Me.btnRefreshERecording.TabIndex = 22
        Me.btnRefreshERecording.Text = "Refresh View"
        Me.btnRefreshERecording.UseVisualStyleBackColor = True
        'HeaderControl13
        Me.HeaderControl13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl13.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl13.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl13.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl13.Name = "HeaderControl13"
        Me.HeaderControl13.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl13.TabIndex = 21
        Me.HeaderControl13.Text = "Tasks"
        'HeaderControl14
        Me.HeaderControl14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl14.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl14.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl14.Location = New System.Drawing.Point(0, 76)
        Me.HeaderControl14.Name = "HeaderControl14"
        Me.HeaderControl14.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl14.TabIndex = 20
        Me.HeaderControl14.Text = "Current View"
        'navAutoTorrens
        Me.navAutoTorrens.Controls.Add(Me.HeaderControl6)
        Me.navAutoTorrens.Controls.Add(Me.TorrensTaskControl)
        Me.navAutoTorrens.LargeImage = CType(resources.GetObject("navAutoTorrens.LargeImage"), System.Drawing.Image)
        Me.navAutoTorrens.Location = New System.Drawing.Point(1, 26)
        Me.navAutoTorrens.Name = "navAutoTorrens"
        Me.navAutoTorrens.Size = New System.Drawing.Size(186, 302)
        Me.navAutoTorrens.TabIndex = 34
        Me.navAutoTorrens.Tag = "autotorrens"
        Me.navAutoTorrens.Text = "Torrens Certificates"
        'HeaderControl6
        Me.HeaderControl6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl6.BackColor = System.Drawing.Color.White
        Me.HeaderControl6.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl6.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl6.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl6.Name = "HeaderControl6"
        Me.HeaderControl6.Size = New System.Drawing.Size(187, 21)
        Me.HeaderControl6.TabIndex = 6
        Me.HeaderControl6.Text = "Tasks"
        'TorrensTaskControl
        Me.TorrensTaskControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TorrensTaskControl.BackColor = System.Drawing.Color.Transparent
        Me.TorrensTaskControl.CanAddNew = False
        Me.TorrensTaskControl.Location = New System.Drawing.Point(0, 20)
        Me.TorrensTaskControl.Margin = New System.Windows.Forms.Padding(0)
        Me.TorrensTaskControl.Name = "TorrensTaskControl"
        Me.TorrensTaskControl.Size = New System.Drawing.Size(187, 282)
        Me.TorrensTaskControl.TabIndex = 0
        'navMarriageLicenses
        Me.navMarriageLicenses.Controls.Add(Me.HeaderControl11)
        Me.navMarriageLicenses.Controls.Add(Me.MarriageLicensingTaskControl)
        Me.navMarriageLicenses.LargeImage = CType(resources.GetObject("navMarriageLicenses.LargeImage"), System.Drawing.Image)
        Me.navMarriageLicenses.Location = New System.Drawing.Point(1, 26)
        Me.navMarriageLicenses.Name = "navMarriageLicenses"
        Me.navMarriageLicenses.Size = New System.Drawing.Size(186, 302)
        Me.navMarriageLicenses.TabIndex = 32
        Me.navMarriageLicenses.Tag = "marriagelicenses"
        Me.navMarriageLicenses.Text = "Marriage Licenses"
        'HeaderControl11
        Me.HeaderControl11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl11.BackColor = System.Drawing.Color.White
        Me.HeaderControl11.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl11.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl11.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl11.Name = "HeaderControl11"
        Me.HeaderControl11.Size = New System.Drawing.Size(187, 21)
        Me.HeaderControl11.TabIndex = 5
        Me.HeaderControl11.Text = "Tasks"
        'MarriageLicensingTaskControl
        Me.MarriageLicensingTaskControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarriageLicensingTaskControl.BackColor = System.Drawing.Color.Transparent
        Me.MarriageLicensingTaskControl.CanAddNew = False
        Me.MarriageLicensingTaskControl.CanExportLicenses = False
        Me.MarriageLicensingTaskControl.ConnectionString = "Data Source=dbhost.example\SQLEXPRESS;Initial Catalog=MarriageLicense;Integrated Security=T" &
    "rue"
        Me.MarriageLicensingTaskControl.Location = New System.Drawing.Point(0, 20)
        Me.MarriageLicensingTaskControl.Margin = New System.Windows.Forms.Padding(0)
        Me.MarriageLicensingTaskControl.Name = "MarriageLicensingTaskControl"
        Me.MarriageLicensingTaskControl.Size = New System.Drawing.Size(186, 282)
        Me.MarriageLicensingTaskControl.TabIndex = 0
        'navWorkflow
        Me.navWorkflow.Controls.Add(Me.cboWorkflowFilterDept)
        Me.navWorkflow.Controls.Add(Me.Label2)
        Me.navWorkflow.Controls.Add(Me.linkCheckInAll)
        Me.navWorkflow.Controls.Add(Me.btnRefreshWorkflow)
        Me.navWorkflow.Controls.Add(Me.linkCheckIn)
        Me.navWorkflow.Controls.Add(Me.linkCheckOut)
        Me.navWorkflow.Controls.Add(Me.tvwWorkflowTasks)
        Me.navWorkflow.Controls.Add(Me.HeaderControl7)
        Me.navWorkflow.Controls.Add(Me.HeaderControl8)
        Me.navWorkflow.LargeImage = CType(resources.GetObject("navWorkflow.LargeImage"), System.Drawing.Image)
        Me.navWorkflow.Location = New System.Drawing.Point(1, 26)
        Me.navWorkflow.Name = "navWorkflow"
        Me.navWorkflow.Size = New System.Drawing.Size(186, 302)
        Me.navWorkflow.TabIndex = 31
        Me.navWorkflow.Tag = "workflow"
        Me.navWorkflow.Text = "My Workflow"
        'cboWorkflowFilterDept
        Me.cboWorkflowFilterDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorkflowFilterDept.FormattingEnabled = True
        Me.cboWorkflowFilterDept.Items.AddRange(New Object() {"By Party", "By Rural Legal", "By City Legal"})
        Me.cboWorkflowFilterDept.Location = New System.Drawing.Point(10, 261)
        Me.cboWorkflowFilterDept.Name = "cboWorkflowFilterDept"
        Me.cboWorkflowFilterDept.Size = New System.Drawing.Size(120, 21)
        Me.cboWorkflowFilterDept.TabIndex = 22
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 245)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Filter by Department:"
        'linkCheckInAll
        Me.linkCheckInAll.BackColor = System.Drawing.Color.White
        Me.linkCheckInAll.Location = New System.Drawing.Point(7, 91)
        Me.linkCheckInAll.Name = "linkCheckInAll"
        Me.linkCheckInAll.Size = New System.Drawing.Size(168, 16)
        Me.linkCheckInAll.TabIndex = 20
        Me.linkCheckInAll.TabStop = True
        Me.linkCheckInAll.Text = "Check in all"
        'btnRefreshWorkflow
        Me.btnRefreshWorkflow.Location = New System.Drawing.Point(8, 29)
        Me.btnRefreshWorkflow.Name = "btnRefreshWorkflow"
        Me.btnRefreshWorkflow.Size = New System.Drawing.Size(89, 23)
        Me.btnRefreshWorkflow.TabIndex = 19
        Me.btnRefreshWorkflow.Text = "Refresh View"
        Me.btnRefreshWorkflow.UseVisualStyleBackColor = True
        'linkCheckIn
        Me.linkCheckIn.BackColor = System.Drawing.Color.White
        Me.linkCheckIn.Location = New System.Drawing.Point(7, 75)
        Me.linkCheckIn.Name = "linkCheckIn"
        Me.linkCheckIn.Size = New System.Drawing.Size(168, 16)
        Me.linkCheckIn.TabIndex = 18
        Me.linkCheckIn.TabStop = True
        Me.linkCheckIn.Text = "Check in"
        'linkCheckOut
        Me.linkCheckOut.BackColor = System.Drawing.Color.White
        Me.linkCheckOut.Location = New System.Drawing.Point(7, 59)
        Me.linkCheckOut.Name = "linkCheckOut"
        Me.linkCheckOut.Size = New System.Drawing.Size(168, 16)
        Me.linkCheckOut.TabIndex = 17
        Me.linkCheckOut.TabStop = True
        Me.linkCheckOut.Text = "Check out"
        'tvwWorkflowTasks
        Me.tvwWorkflowTasks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwWorkflowTasks.FullRowSelect = True
        Me.tvwWorkflowTasks.HideSelection = False
        Me.tvwWorkflowTasks.ImageKey = "workflow"
        Me.tvwWorkflowTasks.ImageList = Me.imlSmall
        Me.tvwWorkflowTasks.Location = New System.Drawing.Point(2, 140)
        Me.tvwWorkflowTasks.Name = "tvwWorkflowTasks"
        Me.tvwWorkflowTasks.Scrollable = False
        Me.tvwWorkflowTasks.SelectedImageKey = "workflow"
        Me.tvwWorkflowTasks.ShowRootLines = False
        Me.tvwWorkflowTasks.Size = New System.Drawing.Size(181, 98)
        Me.tvwWorkflowTasks.TabIndex = 15
        'HeaderControl7
        Me.HeaderControl7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl7.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl7.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl7.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl7.Name = "HeaderControl7"
        Me.HeaderControl7.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl7.TabIndex = 8
        Me.HeaderControl7.Text = "Tasks"
        'HeaderControl8
        Me.HeaderControl8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl8.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl8.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl8.Location = New System.Drawing.Point(0, 118)
        Me.HeaderControl8.Name = "HeaderControl8"
        Me.HeaderControl8.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl8.TabIndex = 6
        Me.HeaderControl8.Text = "Current View"
        'navDocuments
        Me.navDocuments.BackColor = System.Drawing.Color.White
        Me.navDocuments.Controls.Add(Me.tvwDocView)
        Me.navDocuments.Controls.Add(Me.cboDocFilterDept)
        Me.navDocuments.Controls.Add(Me.Label15)
        Me.navDocuments.Controls.Add(Me.linkReturnDocs)
        Me.navDocuments.Controls.Add(Me.linkExpandAllLegals)
        Me.navDocuments.Controls.Add(Me.cboGridView)
        Me.navDocuments.Controls.Add(Me.Label14)
        Me.navDocuments.Controls.Add(Me.linkCollapseAll)
        Me.navDocuments.Controls.Add(Me.linkExpandAllParties)
        Me.navDocuments.Controls.Add(Me.chkMyDocs)
        Me.navDocuments.Controls.Add(Me.linkFindDocs)
        Me.navDocuments.Controls.Add(Me.HeaderControl2)
        Me.navDocuments.Controls.Add(Me.HeaderControl1)
        Me.navDocuments.LargeImage = CType(resources.GetObject("navDocuments.LargeImage"), System.Drawing.Image)
        Me.navDocuments.Location = New System.Drawing.Point(1, 26)
        Me.navDocuments.Name = "navDocuments"
        Me.navDocuments.Size = New System.Drawing.Size(186, 302)
        Me.navDocuments.TabIndex = 25
        Me.navDocuments.Tag = "documents"
        Me.navDocuments.Text = "Documents"
        'tvwDocView
        Me.tvwDocView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwDocView.FullRowSelect = True
        Me.tvwDocView.HideSelection = False
        Me.tvwDocView.ImageKey = "ShowGridlinesHS.png"
        Me.tvwDocView.ImageList = Me.imlSmall
        Me.tvwDocView.Location = New System.Drawing.Point(3, 98)
        Me.tvwDocView.Name = "tvwDocView"
        Me.tvwDocView.Scrollable = False
        Me.tvwDocView.SelectedImageKey = "ShowGridlinesHS.png"
        Me.tvwDocView.ShowRootLines = False
        Me.tvwDocView.Size = New System.Drawing.Size(181, 106)
        Me.tvwDocView.TabIndex = 7
        'cboDocFilterDept
        Me.cboDocFilterDept.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDocFilterDept.FormattingEnabled = True
        Me.cboDocFilterDept.Items.AddRange(New Object() {"By Party", "By Rural Legal", "By City Legal"})
        Me.cboDocFilterDept.Location = New System.Drawing.Point(8, 266)
        Me.cboDocFilterDept.Name = "cboDocFilterDept"
        Me.cboDocFilterDept.Size = New System.Drawing.Size(120, 21)
        Me.cboDocFilterDept.TabIndex = 18
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 250)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Filter by Department:"
        'linkReturnDocs
        Me.linkReturnDocs.Location = New System.Drawing.Point(8, 46)
        Me.linkReturnDocs.Name = "linkReturnDocs"
        Me.linkReturnDocs.Size = New System.Drawing.Size(168, 16)
        Me.linkReturnDocs.TabIndex = 17
        Me.linkReturnDocs.TabStop = True
        Me.linkReturnDocs.Text = "Return Documents..."
        'linkExpandAllLegals
        Me.linkExpandAllLegals.AutoSize = True
        Me.linkExpandAllLegals.BackColor = System.Drawing.Color.White
        Me.linkExpandAllLegals.Location = New System.Drawing.Point(5, 310)
        Me.linkExpandAllLegals.Name = "linkExpandAllLegals"
        Me.linkExpandAllLegals.Size = New System.Drawing.Size(86, 13)
        Me.linkExpandAllLegals.TabIndex = 15
        Me.linkExpandAllLegals.TabStop = True
        Me.linkExpandAllLegals.Text = "Expand all legals"
        Me.linkExpandAllLegals.Visible = False
        'cboGridView
        Me.cboGridView.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGridView.FormattingEnabled = True
        Me.cboGridView.Items.AddRange(New Object() {"By Party", "By Rural Legal", "By City Legal"})
        Me.cboGridView.Location = New System.Drawing.Point(8, 223)
        Me.cboGridView.Name = "cboGridView"
        Me.cboGridView.Size = New System.Drawing.Size(120, 21)
        Me.cboGridView.TabIndex = 13
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Grid View:"
        'linkCollapseAll
        Me.linkCollapseAll.BackColor = System.Drawing.Color.White
        Me.linkCollapseAll.Location = New System.Drawing.Point(5, 326)
        Me.linkCollapseAll.Name = "linkCollapseAll"
        Me.linkCollapseAll.Size = New System.Drawing.Size(64, 18)
        Me.linkCollapseAll.TabIndex = 12
        Me.linkCollapseAll.TabStop = True
        Me.linkCollapseAll.Text = "Collapse all"
        Me.linkCollapseAll.Visible = False
        'linkExpandAllParties
        Me.linkExpandAllParties.AutoSize = True
        Me.linkExpandAllParties.BackColor = System.Drawing.Color.White
        Me.linkExpandAllParties.Location = New System.Drawing.Point(5, 294)
        Me.linkExpandAllParties.Name = "linkExpandAllParties"
        Me.linkExpandAllParties.Size = New System.Drawing.Size(90, 13)
        Me.linkExpandAllParties.TabIndex = 11
        Me.linkExpandAllParties.TabStop = True
        Me.linkExpandAllParties.Text = "Expand all parties"
        Me.linkExpandAllParties.Visible = False
        'chkMyDocs
        Me.chkMyDocs.Location = New System.Drawing.Point(119, 297)
        Me.chkMyDocs.Name = "chkMyDocs"
        Me.chkMyDocs.Size = New System.Drawing.Size(152, 20)
        Me.chkMyDocs.TabIndex = 16
        Me.chkMyDocs.Text = "Show only my documents"
        Me.chkMyDocs.Visible = False
        'linkFindDocs
        Me.linkFindDocs.BackColor = System.Drawing.Color.White
        Me.linkFindDocs.Location = New System.Drawing.Point(8, 28)
        Me.linkFindDocs.Name = "linkFindDocs"
        Me.linkFindDocs.Size = New System.Drawing.Size(168, 16)
        Me.linkFindDocs.TabIndex = 5
        Me.linkFindDocs.TabStop = True
        Me.linkFindDocs.Text = "Search documents..."
        'HeaderControl2
        Me.HeaderControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl2.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl2.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl2.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl2.Name = "HeaderControl2"
        Me.HeaderControl2.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl2.TabIndex = 3
        Me.HeaderControl2.Text = "Tasks"
        'HeaderControl1
        Me.HeaderControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl1.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl1.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl1.Location = New System.Drawing.Point(0, 76)
        Me.HeaderControl1.Name = "HeaderControl1"
        Me.HeaderControl1.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl1.TabIndex = 0
        Me.HeaderControl1.Text = "Current View"
        'navReceipts
        Me.navReceipts.BackColor = System.Drawing.Color.White
        Me.navReceipts.Controls.Add(Me.SearchReceiptsLinkButton)
        Me.navReceipts.Controls.Add(Me.ReceiptsGridSelectorTreeView)
        Me.navReceipts.Controls.Add(Me.linkCollapseReceipts)
        Me.navReceipts.Controls.Add(Me.linkExpandReceipts)
        Me.navReceipts.Controls.Add(Me.linkRefund)
        Me.navReceipts.Controls.Add(Me.linkPOA)
        Me.navReceipts.Controls.Add(Me.HeaderControl4)
        Me.navReceipts.Controls.Add(Me.linkAddReceipt)
        Me.navReceipts.Controls.Add(Me.HeaderControl5)
        Me.navReceipts.LargeImage = CType(resources.GetObject("navReceipts.LargeImage"), System.Drawing.Image)
        Me.navReceipts.Location = New System.Drawing.Point(1, 26)
        Me.navReceipts.Name = "navReceipts"
        Me.navReceipts.Size = New System.Drawing.Size(186, 302)
        Me.navReceipts.TabIndex = 26
        Me.navReceipts.Tag = "receipts"
        Me.navReceipts.Text = "Receipts"
        'SearchReceiptsLinkButton
        Me.SearchReceiptsLinkButton.Location = New System.Drawing.Point(8, 72)
        Me.SearchReceiptsLinkButton.Name = "SearchReceiptsLinkButton"
        Me.SearchReceiptsLinkButton.Size = New System.Drawing.Size(168, 16)
        Me.SearchReceiptsLinkButton.TabIndex = 38
        Me.SearchReceiptsLinkButton.TabStop = True
        Me.SearchReceiptsLinkButton.Text = "Search Receipts"
        'ReceiptsGridSelectorTreeView
        Me.ReceiptsGridSelectorTreeView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiptsGridSelectorTreeView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ReceiptsGridSelectorTreeView.FullRowSelect = True
        Me.ReceiptsGridSelectorTreeView.HideSelection = False
        Me.ReceiptsGridSelectorTreeView.ImageKey = "ShowGridlinesHS.png"
        Me.ReceiptsGridSelectorTreeView.ImageList = Me.imlSmall
        Me.ReceiptsGridSelectorTreeView.Location = New System.Drawing.Point(0, 113)
        Me.ReceiptsGridSelectorTreeView.Name = "ReceiptsGridSelectorTreeView"
        Me.ReceiptsGridSelectorTreeView.Scrollable = False
        Me.ReceiptsGridSelectorTreeView.SelectedImageKey = "ShowGridlinesHS.png"
        Me.ReceiptsGridSelectorTreeView.ShowRootLines = False
        Me.ReceiptsGridSelectorTreeView.Size = New System.Drawing.Size(187, 186)
        Me.ReceiptsGridSelectorTreeView.TabIndex = 37
        'linkCollapseReceipts
        Me.linkCollapseReceipts.AutoSize = True
        Me.linkCollapseReceipts.Location = New System.Drawing.Point(5, 325)
        Me.linkCollapseReceipts.Name = "linkCollapseReceipts"
        Me.linkCollapseReceipts.Size = New System.Drawing.Size(100, 13)
        Me.linkCollapseReceipts.TabIndex = 18
        Me.linkCollapseReceipts.TabStop = True
        Me.linkCollapseReceipts.Text = "Collapse all receipts"
        Me.linkCollapseReceipts.Visible = False
        'linkExpandReceipts
        Me.linkExpandReceipts.AutoSize = True
        Me.linkExpandReceipts.Location = New System.Drawing.Point(5, 309)
        Me.linkExpandReceipts.Name = "linkExpandReceipts"
        Me.linkExpandReceipts.Size = New System.Drawing.Size(96, 13)
        Me.linkExpandReceipts.TabIndex = 17
        Me.linkExpandReceipts.TabStop = True
        Me.linkExpandReceipts.Text = "Expand all receipts"
        Me.linkExpandReceipts.Visible = False
        'linkRefund
        Me.linkRefund.Location = New System.Drawing.Point(8, 56)
        Me.linkRefund.Name = "linkRefund"
        Me.linkRefund.Size = New System.Drawing.Size(168, 16)
        Me.linkRefund.TabIndex = 13
        Me.linkRefund.TabStop = True
        Me.linkRefund.Text = "Refund on account..."
        'linkPOA
        Me.linkPOA.Location = New System.Drawing.Point(8, 40)
        Me.linkPOA.Name = "linkPOA"
        Me.linkPOA.Size = New System.Drawing.Size(168, 16)
        Me.linkPOA.TabIndex = 12
        Me.linkPOA.TabStop = True
        Me.linkPOA.Text = "Pay on account..."
        'HeaderControl4
        Me.HeaderControl4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl4.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl4.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl4.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl4.Name = "HeaderControl4"
        Me.HeaderControl4.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl4.TabIndex = 9
        Me.HeaderControl4.Text = "Tasks"
        'linkAddReceipt
        Me.linkAddReceipt.Location = New System.Drawing.Point(8, 24)
        Me.linkAddReceipt.Name = "linkAddReceipt"
        Me.linkAddReceipt.Size = New System.Drawing.Size(168, 16)
        Me.linkAddReceipt.TabIndex = 8
        Me.linkAddReceipt.TabStop = True
        Me.linkAddReceipt.Text = "Add a Receipt..."
        'HeaderControl5
        Me.HeaderControl5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl5.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl5.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl5.Location = New System.Drawing.Point(0, 93)
        Me.HeaderControl5.Name = "HeaderControl5"
        Me.HeaderControl5.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl5.TabIndex = 6
        Me.HeaderControl5.Text = "Current View"
        'navWelcome
        Me.navWelcome.BackColor = System.Drawing.Color.White
        Me.navWelcome.Controls.Add(Me.linkWelcomeFNRReport)
        Me.navWelcome.Controls.Add(Me.linkWelcomeReturnDocs)
        Me.navWelcome.Controls.Add(Me.linkWelcomeFindDocs)
        Me.navWelcome.Controls.Add(Me.linkChangeDept)
        Me.navWelcome.Controls.Add(Me.LinkLabel7)
        Me.navWelcome.Controls.Add(Me.LinkLabel6)
        Me.navWelcome.Controls.Add(Me.Label1)
        Me.navWelcome.Controls.Add(Me.linkChangeUser)
        Me.navWelcome.Controls.Add(Me.HeaderControl10)
        Me.navWelcome.Controls.Add(Me.lblDepartment)
        Me.navWelcome.Controls.Add(Me.lblUserName)
        Me.navWelcome.Controls.Add(Me.PictureBox1)
        Me.navWelcome.Controls.Add(Me.HeaderControl9)
        Me.navWelcome.LargeImage = CType(resources.GetObject("navWelcome.LargeImage"), System.Drawing.Image)
        Me.navWelcome.Location = New System.Drawing.Point(1, 26)
        Me.navWelcome.Name = "navWelcome"
        Me.navWelcome.Size = New System.Drawing.Size(186, 302)
        Me.navWelcome.TabIndex = 30
        Me.navWelcome.Tag = "welcome"
        Me.navWelcome.Text = "Welcome"
        'linkWelcomeFNRReport
        Me.linkWelcomeFNRReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkWelcomeFNRReport.LinkColor = System.Drawing.Color.Blue
        Me.linkWelcomeFNRReport.Location = New System.Drawing.Point(24, 209)
        Me.linkWelcomeFNRReport.Name = "linkWelcomeFNRReport"
        Me.linkWelcomeFNRReport.Size = New System.Drawing.Size(152, 16)
        Me.linkWelcomeFNRReport.TabIndex = 12
        Me.linkWelcomeFNRReport.TabStop = True
        Me.linkWelcomeFNRReport.Text = "Fee && Reception Report..."
        'linkWelcomeReturnDocs
        Me.linkWelcomeReturnDocs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkWelcomeReturnDocs.LinkColor = System.Drawing.Color.Blue
        Me.linkWelcomeReturnDocs.Location = New System.Drawing.Point(24, 193)
        Me.linkWelcomeReturnDocs.Name = "linkWelcomeReturnDocs"
        Me.linkWelcomeReturnDocs.Size = New System.Drawing.Size(152, 16)
        Me.linkWelcomeReturnDocs.TabIndex = 11
        Me.linkWelcomeReturnDocs.TabStop = True
        Me.linkWelcomeReturnDocs.Text = "Return Documents..."
        'linkWelcomeFindDocs
        Me.linkWelcomeFindDocs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkWelcomeFindDocs.LinkColor = System.Drawing.Color.Blue
        Me.linkWelcomeFindDocs.Location = New System.Drawing.Point(24, 177)
        Me.linkWelcomeFindDocs.Name = "linkWelcomeFindDocs"
        Me.linkWelcomeFindDocs.Size = New System.Drawing.Size(152, 16)
        Me.linkWelcomeFindDocs.TabIndex = 10
        Me.linkWelcomeFindDocs.TabStop = True
        Me.linkWelcomeFindDocs.Text = "Search Documents..."
        'linkChangeDept
        Me.linkChangeDept.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkChangeDept.LinkColor = System.Drawing.Color.Blue
        Me.linkChangeDept.Location = New System.Drawing.Point(48, 96)
        Me.linkChangeDept.Name = "linkChangeDept"
        Me.linkChangeDept.Size = New System.Drawing.Size(128, 16)
        Me.linkChangeDept.TabIndex = 9
        Me.linkChangeDept.TabStop = True
        Me.linkChangeDept.Text = "Change Department..."
        'LinkLabel7
        Me.LinkLabel7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabel7.Location = New System.Drawing.Point(24, 274)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel7.TabIndex = 8
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Pay on Account..."
        Me.LinkLabel7.Visible = False
        'LinkLabel6
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabel6.Location = New System.Drawing.Point(24, 258)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(100, 16)
        Me.LinkLabel6.TabIndex = 7
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "New Receipt..."
        Me.LinkLabel6.Visible = False
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Common Tasks"
        'linkChangeUser
        Me.linkChangeUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkChangeUser.LinkColor = System.Drawing.Color.Blue
        Me.linkChangeUser.Location = New System.Drawing.Point(48, 80)
        Me.linkChangeUser.Name = "linkChangeUser"
        Me.linkChangeUser.Size = New System.Drawing.Size(100, 16)
        Me.linkChangeUser.TabIndex = 5
        Me.linkChangeUser.TabStop = True
        Me.linkChangeUser.Text = "Change User..."
        'HeaderControl10
        Me.HeaderControl10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl10.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl10.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl10.Location = New System.Drawing.Point(0, 128)
        Me.HeaderControl10.Name = "HeaderControl10"
        Me.HeaderControl10.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl10.TabIndex = 4
        Me.HeaderControl10.Text = "Getting Started"
        'lblDepartment
        Me.lblDepartment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartment.Location = New System.Drawing.Point(48, 48)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(128, 16)
        Me.lblDepartment.TabIndex = 3
        Me.lblDepartment.Text = "Recording"
        'lblUserName
        Me.lblUserName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(48, 32)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(128, 16)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "Jane Doe"
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        'HeaderControl9
        Me.HeaderControl9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl9.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl9.HeaderStyle = TD.Eyefinder.HeaderStyle.Navigation
        Me.HeaderControl9.Location = New System.Drawing.Point(0, 0)
        Me.HeaderControl9.Name = "HeaderControl9"
        Me.HeaderControl9.Size = New System.Drawing.Size(188, 23)
        Me.HeaderControl9.TabIndex = 0
        Me.HeaderControl9.Text = "Current User"
        'cmWorkflowView
        Me.cmWorkflowView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbWorkflowOpenView, Me.ToolStripMenuItem1, Me.tsbWorkflowSetDefaultView})
        Me.cmWorkflowView.Name = "cmWorkflowView"
        Me.cmWorkflowView.Size = New System.Drawing.Size(172, 54)
        'tsbWorkflowOpenView
        Me.tsbWorkflowOpenView.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tsbWorkflowOpenView.Name = "tsbWorkflowOpenView"
        Me.tsbWorkflowOpenView.Size = New System.Drawing.Size(171, 22)
        Me.tsbWorkflowOpenView.Text = "Open"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 6)
        'tsbWorkflowSetDefaultView
        Me.tsbWorkflowSetDefaultView.Name = "tsbWorkflowSetDefaultView"
        Me.tsbWorkflowSetDefaultView.Size = New System.Drawing.Size(171, 22)
        Me.tsbWorkflowSetDefaultView.Text = "Set as default view"
        'pnlReceipts
        Me.pnlReceipts.Controls.Add(Me.headReceipts)
        Me.hpMain.SetHelpKeyword(Me.pnlReceipts, "Receipt_Tab.htm")
        Me.hpMain.SetHelpNavigator(Me.pnlReceipts, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlReceipts.Location = New System.Drawing.Point(198, 161)
        Me.pnlReceipts.Name = "pnlReceipts"
        Me.pnlReceipts.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlReceipts, True)
        Me.pnlReceipts.Size = New System.Drawing.Size(398, 170)
        Me.pnlReceipts.TabIndex = 27
        'headReceipts
        Me.headReceipts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headReceipts.Controls.Add(Me.gcReceipts)
        Me.headReceipts.Controls.Add(Me.pnlReceiptLogin)
        Me.headReceipts.Controls.Add(Me.ReceiptCountLabel)
        Me.headReceipts.Controls.Add(Me.ReceiptSearchButton)
        Me.headReceipts.Controls.Add(Me.btnCollapseReceipts)
        Me.headReceipts.Controls.Add(Me.btnExpandReceipts)
        Me.headReceipts.Controls.Add(Me.pnlReceiptInfoBar)
        Me.headReceipts.Controls.Add(Me.ReceiptSearchControl)
        Me.headReceipts.Controls.Add(Me.ReceiptsSearchingControl)
        Me.headReceipts.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headReceipts.Location = New System.Drawing.Point(4, 4)
        Me.headReceipts.Name = "headReceipts"
        Me.hpMain.SetShowHelp(Me.headReceipts, False)
        Me.headReceipts.Size = New System.Drawing.Size(390, 164)
        Me.headReceipts.TabIndex = 27
        Me.headReceipts.Text = "Today's Receipts"
        'pnlReceiptLogin
        Me.pnlReceiptLogin.BackColor = System.Drawing.Color.White
        Me.pnlReceiptLogin.Controls.Add(Me.btnReceiptClear)
        Me.pnlReceiptLogin.Controls.Add(Me.lblReceiptLoginText)
        Me.pnlReceiptLogin.Controls.Add(Me.PictureBox3)
        Me.pnlReceiptLogin.Controls.Add(Me.UltraLabel18)
        Me.pnlReceiptLogin.Controls.Add(Me.btnReceiptLogin)
        Me.pnlReceiptLogin.Controls.Add(Me.txtPassword)
        Me.pnlReceiptLogin.Controls.Add(Me.UltraLabel16)
        Me.pnlReceiptLogin.Controls.Add(Me.cboCashDrawer)
        Me.pnlReceiptLogin.Controls.Add(Me.UltraLabel17)
        Me.pnlReceiptLogin.Controls.Add(Me.UltraLabel19)
        Me.pnlReceiptLogin.Location = New System.Drawing.Point(134, 77)
        Me.pnlReceiptLogin.Name = "pnlReceiptLogin"
        Me.pnlReceiptLogin.Size = New System.Drawing.Size(380, 236)
        Me.pnlReceiptLogin.TabIndex = 34
        'btnReceiptClear
        Me.btnReceiptClear.Location = New System.Drawing.Point(240, 200)
        Me.btnReceiptClear.Name = "btnReceiptClear"
        Me.btnReceiptClear.Size = New System.Drawing.Size(75, 23)
        Me.btnReceiptClear.TabIndex = 8
        Me.btnReceiptClear.Text = "Clear"
        'lblReceiptLoginText
        Me.lblReceiptLoginText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReceiptLoginText.Location = New System.Drawing.Point(80, 64)
        Me.lblReceiptLoginText.Name = "lblReceiptLoginText"
        Me.lblReceiptLoginText.Size = New System.Drawing.Size(280, 32)
        Me.lblReceiptLoginText.TabIndex = 7
        Me.lblReceiptLoginText.Text = "A password is required to access the receipt module.  This login will expire aft" &
    "er 10 minutes."
        'PictureBox3
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(32, 32)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        'UltraLabel18
        Me.UltraLabel18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(80, 156)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(80, 16)
        Me.UltraLabel18.TabIndex = 4
        Me.UltraLabel18.Text = "Cash Drawer:"
        'btnReceiptLogin
        Me.btnReceiptLogin.Location = New System.Drawing.Point(160, 200)
        Me.btnReceiptLogin.Name = "btnReceiptLogin"
        Me.btnReceiptLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnReceiptLogin.TabIndex = 3
        Me.btnReceiptLogin.Text = "Login"
        'txtPassword
        Me.txtPassword.AutoSize = True
        Me.txtPassword.Location = New System.Drawing.Point(160, 120)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(152, 21)
        Me.txtPassword.TabIndex = 1
        'UltraLabel16
        Me.UltraLabel16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(80, 124)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(80, 16)
        Me.UltraLabel16.TabIndex = 0
        Me.UltraLabel16.Text = "Password:"
        'cboCashDrawer
        Me.cboCashDrawer.AutoSize = True
        Me.cboCashDrawer.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.cboCashDrawer.Location = New System.Drawing.Point(160, 152)
        Me.cboCashDrawer.Name = "cboCashDrawer"
        Me.cboCashDrawer.Size = New System.Drawing.Size(152, 21)
        Me.cboCashDrawer.TabIndex = 2
        Me.cboCashDrawer.Text = Nothing
        'UltraLabel17
        Me.UltraLabel17.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(80, 40)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(152, 24)
        Me.UltraLabel17.TabIndex = 1
        Me.UltraLabel17.Text = "Login Required"
        'UltraLabel19
        Appearance7.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.UltraLabel19.Appearance = Appearance7
        Me.UltraLabel19.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraLabel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraLabel19.Location = New System.Drawing.Point(0, 0)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(380, 236)
        Me.UltraLabel19.TabIndex = 5
        'ReceiptCountLabel
        Me.ReceiptCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiptCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.ReceiptCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceiptCountLabel.Location = New System.Drawing.Point(164, 0)
        Me.ReceiptCountLabel.Name = "ReceiptCountLabel"
        Me.ReceiptCountLabel.Size = New System.Drawing.Size(139, 26)
        Me.ReceiptCountLabel.TabIndex = 39
        Me.ReceiptCountLabel.Text = "No receipts found"
        Me.ReceiptCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ReceiptSearchButton
        Me.ReceiptSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReceiptSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.ReceiptSearchButton.FlatAppearance.BorderSize = 0
        Me.ReceiptSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReceiptSearchButton.Image = CType(resources.GetObject("ReceiptSearchButton.Image"), System.Drawing.Image)
        Me.ReceiptSearchButton.Location = New System.Drawing.Point(363, 1)
        Me.ReceiptSearchButton.Name = "ReceiptSearchButton"
        Me.ReceiptSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.ReceiptSearchButton.TabIndex = 38
        Me.ReceiptSearchButton.UseVisualStyleBackColor = False
        'btnCollapseReceipts
        Me.btnCollapseReceipts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapseReceipts.BackColor = System.Drawing.Color.Transparent
        Me.btnCollapseReceipts.FlatAppearance.BorderSize = 0
        Me.btnCollapseReceipts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCollapseReceipts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCollapseReceipts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCollapseReceipts.ImageKey = "minus"
        Me.btnCollapseReceipts.ImageList = Me.imlExpand
        Me.btnCollapseReceipts.Location = New System.Drawing.Point(336, 2)
        Me.btnCollapseReceipts.Name = "btnCollapseReceipts"
        Me.btnCollapseReceipts.Size = New System.Drawing.Size(21, 20)
        Me.btnCollapseReceipts.TabIndex = 1
        Me.tips.SetToolTip(Me.btnCollapseReceipts, "Collapse Receipts")
        Me.btnCollapseReceipts.UseVisualStyleBackColor = False
        'imlExpand
        Me.imlExpand.ImageStream = CType(resources.GetObject("imlExpand.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlExpand.TransparentColor = System.Drawing.Color.Fuchsia
        Me.imlExpand.Images.SetKeyName(0, "expand")
        Me.imlExpand.Images.SetKeyName(1, "shrink")
        Me.imlExpand.Images.SetKeyName(2, "plus")
        Me.imlExpand.Images.SetKeyName(3, "minus")
        'btnExpandReceipts
        Me.btnExpandReceipts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpandReceipts.BackColor = System.Drawing.Color.Transparent
        Me.btnExpandReceipts.FlatAppearance.BorderSize = 0
        Me.btnExpandReceipts.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExpandReceipts.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExpandReceipts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExpandReceipts.ImageKey = "plus"
        Me.btnExpandReceipts.ImageList = Me.imlExpand
        Me.btnExpandReceipts.Location = New System.Drawing.Point(312, 2)
        Me.btnExpandReceipts.Name = "btnExpandReceipts"
        Me.btnExpandReceipts.Size = New System.Drawing.Size(21, 20)
        Me.btnExpandReceipts.TabIndex = 0
        Me.tips.SetToolTip(Me.btnExpandReceipts, "Expand Receipts")
        Me.btnExpandReceipts.UseVisualStyleBackColor = False
        'pnlReceiptInfoBar
        Me.pnlReceiptInfoBar.Controls.Add(Me.lblReceiptInfo)
        Me.pnlReceiptInfoBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlReceiptInfoBar.Location = New System.Drawing.Point(1, 26)
        Me.pnlReceiptInfoBar.Name = "pnlReceiptInfoBar"
        Me.pnlReceiptInfoBar.Size = New System.Drawing.Size(388, 24)
        Me.pnlReceiptInfoBar.TabIndex = 37
        'lblReceiptInfo
        Me.lblReceiptInfo.BackColor = System.Drawing.Color.LightYellow
        Me.lblReceiptInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReceiptInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReceiptInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiptInfo.Image = CType(resources.GetObject("lblReceiptInfo.Image"), System.Drawing.Image)
        Me.lblReceiptInfo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblReceiptInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblReceiptInfo.Name = "lblReceiptInfo"
        Me.lblReceiptInfo.Padding = New System.Windows.Forms.Padding(3, 2, 0, 0)
        Me.lblReceiptInfo.Size = New System.Drawing.Size(388, 24)
        Me.lblReceiptInfo.TabIndex = 36
        Me.lblReceiptInfo.Text = "       Information displayed in this view may be out of date.  Click here to refres" &
    "h."
        Me.lblReceiptInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ReceiptSearchControl
        Me.ReceiptSearchControl.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ReceiptSearchControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.ReceiptSearchControl.Location = New System.Drawing.Point(1, 26)
        Me.ReceiptSearchControl.Name = "ReceiptSearchControl"
        ReceiptSearchCriteria2.Amount = ""
        ReceiptSearchCriteria2.AmountGreaterThan = ""
        ReceiptSearchCriteria2.AmountLessThan = ""
        ReceiptSearchCriteria2.CashDrawerName = ""
        ReceiptSearchCriteria2.CheckNumber = ""
        ReceiptSearchCriteria2.CheckNumberGreaterThan = ""
        ReceiptSearchCriteria2.CheckNumberLessThan = ""
        ReceiptSearchCriteria2.Customer = ""
        ReceiptSearchCriteria2.CustomerSearchType = ""
        ReceiptSearchCriteria2.DateFrom = Nothing
        ReceiptSearchCriteria2.DateTo = Nothing
        ReceiptSearchCriteria2.eVendor = ""
        ReceiptSearchCriteria2.Memo = ""
        ReceiptSearchCriteria2.MemoSearchType = ""
        ReceiptSearchCriteria2.Payment = ""
        ReceiptSearchCriteria2.PaymentGreaterThan = ""
        ReceiptSearchCriteria2.PaymentLessThan = ""
        ReceiptSearchCriteria2.ReceiptNumber = ""
        ReceiptSearchCriteria2.ReceiptType = ""
        ReceiptSearchCriteria2.SearchTitle = ""
        ReceiptSearchCriteria2.UserName = ""
        Me.ReceiptSearchControl.ReceiptCriteria = ReceiptSearchCriteria2
        Me.ReceiptSearchControl.Size = New System.Drawing.Size(388, 0)
        Me.ReceiptSearchControl.TabIndex = 37
        'ReceiptsSearchingControl
        Me.ReceiptsSearchingControl.BackColor = System.Drawing.Color.White
        Me.ReceiptsSearchingControl.Location = New System.Drawing.Point(134, 50)
        Me.ReceiptsSearchingControl.Name = "ReceiptsSearchingControl"
        Me.ReceiptsSearchingControl.Size = New System.Drawing.Size(118, 152)
        Me.ReceiptsSearchingControl.TabIndex = 45
        Me.ReceiptsSearchingControl.Visible = False
        'WorkflowInfoBar
        Me.WorkflowInfoBar.Controls.Add(Me.WorkflowInfoLabel)
        Me.WorkflowInfoBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.WorkflowInfoBar.Location = New System.Drawing.Point(1, 26)
        Me.WorkflowInfoBar.Name = "WorkflowInfoBar"
        Me.WorkflowInfoBar.Size = New System.Drawing.Size(311, 24)
        Me.WorkflowInfoBar.TabIndex = 37
        'WorkflowInfoLabel
        Me.WorkflowInfoLabel.BackColor = System.Drawing.Color.LightYellow
        Me.WorkflowInfoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WorkflowInfoLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WorkflowInfoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WorkflowInfoLabel.Image = CType(resources.GetObject("WorkflowInfoLabel.Image"), System.Drawing.Image)
        Me.WorkflowInfoLabel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.WorkflowInfoLabel.Location = New System.Drawing.Point(0, 0)
        Me.WorkflowInfoLabel.Name = "WorkflowInfoLabel"
        Me.WorkflowInfoLabel.Padding = New System.Windows.Forms.Padding(3, 2, 0, 0)
        Me.WorkflowInfoLabel.Size = New System.Drawing.Size(311, 24)
        Me.WorkflowInfoLabel.TabIndex = 36
        Me.WorkflowInfoLabel.Text = "       Information displayed in this view may be out of date.  Click here to refres" &
    "h."
        Me.WorkflowInfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'pnlDocuments
        Me.pnlDocuments.Controls.Add(Me.gridDocs)
        Me.pnlDocuments.Controls.Add(Me.headDocs)
        Me.hpMain.SetHelpKeyword(Me.pnlDocuments, "Document_Tab.htm")
        Me.hpMain.SetHelpNavigator(Me.pnlDocuments, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlDocuments.Location = New System.Drawing.Point(602, 161)
        Me.pnlDocuments.Name = "pnlDocuments"
        Me.pnlDocuments.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlDocuments, True)
        Me.pnlDocuments.Size = New System.Drawing.Size(322, 130)
        Me.pnlDocuments.TabIndex = 28
        'gridDocs
        Me.gridDocs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridDocs.EmbeddedNavigator.Name = ""
        Me.gridDocs.Location = New System.Drawing.Point(4, 29)
        Me.gridDocs.MainView = Me.gvMain
        Me.gridDocs.Name = "gridDocs"
        Me.gridDocs.Size = New System.Drawing.Size(314, 97)
        Me.gridDocs.TabIndex = 30
        Me.gridDocs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvMain})
        'gvMain
        Me.gvMain.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvMain.GridControl = Me.gridDocs
        Me.gvMain.Name = "gvMain"
        Me.gvMain.OptionsBehavior.Editable = False
        Me.gvMain.OptionsCustomization.AllowGroup = False
        Me.gvMain.OptionsDetail.AllowZoomDetail = False
        Me.gvMain.OptionsDetail.EnableDetailToolTip = True
        Me.gvMain.OptionsDetail.SmartDetailExpandButton = False
        Me.gvMain.OptionsLayout.Columns.AddNewColumns = False
        Me.gvMain.OptionsPrint.PrintDetails = True
        Me.gvMain.OptionsView.ColumnAutoWidth = False
        Me.gvMain.OptionsView.ShowGroupPanel = False
        'headDocs
        Me.headDocs.Controls.Add(Me.DocumentsCountLabel)
        Me.headDocs.Controls.Add(Me.DocumentsCollapseAllButton)
        Me.headDocs.Controls.Add(Me.DocumentsExpandAllButton)
        Me.headDocs.Dock = System.Windows.Forms.DockStyle.Top
        Me.headDocs.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headDocs.Location = New System.Drawing.Point(4, 4)
        Me.headDocs.Name = "headDocs"
        Me.headDocs.Size = New System.Drawing.Size(314, 25)
        Me.headDocs.TabIndex = 27
        Me.headDocs.Text = "Today's Documents"
        'DocumentsCountLabel
        Me.DocumentsCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentsCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.DocumentsCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentsCountLabel.Location = New System.Drawing.Point(93, 0)
        Me.DocumentsCountLabel.Name = "DocumentsCountLabel"
        Me.DocumentsCountLabel.Size = New System.Drawing.Size(139, 26)
        Me.DocumentsCountLabel.TabIndex = 42
        Me.DocumentsCountLabel.Text = "No documents found"
        Me.DocumentsCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'DocumentsCollapseAllButton
        Me.DocumentsCollapseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentsCollapseAllButton.BackColor = System.Drawing.Color.Transparent
        Me.DocumentsCollapseAllButton.FlatAppearance.BorderSize = 0
        Me.DocumentsCollapseAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.DocumentsCollapseAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.DocumentsCollapseAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DocumentsCollapseAllButton.ImageKey = "minus"
        Me.DocumentsCollapseAllButton.ImageList = Me.imlExpand
        Me.DocumentsCollapseAllButton.Location = New System.Drawing.Point(265, 2)
        Me.DocumentsCollapseAllButton.Name = "DocumentsCollapseAllButton"
        Me.DocumentsCollapseAllButton.Size = New System.Drawing.Size(21, 20)
        Me.DocumentsCollapseAllButton.TabIndex = 41
        Me.tips.SetToolTip(Me.DocumentsCollapseAllButton, "Collapse Documents")
        Me.DocumentsCollapseAllButton.UseVisualStyleBackColor = False
        'DocumentsExpandAllButton
        Me.DocumentsExpandAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocumentsExpandAllButton.BackColor = System.Drawing.Color.Transparent
        Me.DocumentsExpandAllButton.FlatAppearance.BorderSize = 0
        Me.DocumentsExpandAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.DocumentsExpandAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.DocumentsExpandAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DocumentsExpandAllButton.ImageKey = "plus"
        Me.DocumentsExpandAllButton.ImageList = Me.imlExpand
        Me.DocumentsExpandAllButton.Location = New System.Drawing.Point(241, 2)
        Me.DocumentsExpandAllButton.Name = "DocumentsExpandAllButton"
        Me.DocumentsExpandAllButton.Size = New System.Drawing.Size(21, 20)
        Me.DocumentsExpandAllButton.TabIndex = 40
        Me.tips.SetToolTip(Me.DocumentsExpandAllButton, "Expand Documents")
        Me.DocumentsExpandAllButton.UseVisualStyleBackColor = False
        'pnlWelcome
        Me.pnlWelcome.Controls.Add(Me.HeaderControl3)
        Me.hpMain.SetHelpKeyword(Me.pnlWelcome, "Welcome_Tab.htm")
        Me.hpMain.SetHelpNavigator(Me.pnlWelcome, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlWelcome.Location = New System.Drawing.Point(602, 297)
        Me.pnlWelcome.Name = "pnlWelcome"
        Me.pnlWelcome.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlWelcome, True)
        Me.pnlWelcome.Size = New System.Drawing.Size(322, 102)
        Me.pnlWelcome.TabIndex = 29
        'HeaderControl3
        Me.HeaderControl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderControl3.Controls.Add(Me.NewsListHost)
        Me.HeaderControl3.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.HeaderControl3.Location = New System.Drawing.Point(4, 4)
        Me.HeaderControl3.Name = "HeaderControl3"
        Me.HeaderControl3.Size = New System.Drawing.Size(314, 94)
        Me.HeaderControl3.TabIndex = 27
        Me.HeaderControl3.Text = "Welcome"
        'NewsListHost
        Me.NewsListHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NewsListHost.Location = New System.Drawing.Point(1, 26)
        Me.NewsListHost.Name = "NewsListHost"
        Me.NewsListHost.Size = New System.Drawing.Size(312, 67)
        Me.NewsListHost.TabIndex = 32
        Me.NewsListHost.Text = "ElementHost1"
        Me.NewsListHost.Child = Me.MyNewsList
        'pnlMarriageLicenses
        Me.pnlMarriageLicenses.Controls.Add(Me.headerMarriageLicense)
        Me.hpMain.SetHelpKeyword(Me.pnlMarriageLicenses, "Welcome_Tab.htm")
        Me.hpMain.SetHelpNavigator(Me.pnlMarriageLicenses, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlMarriageLicenses.Location = New System.Drawing.Point(602, 407)
        Me.pnlMarriageLicenses.Name = "pnlMarriageLicenses"
        Me.pnlMarriageLicenses.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlMarriageLicenses, True)
        Me.pnlMarriageLicenses.Size = New System.Drawing.Size(326, 90)
        Me.pnlMarriageLicenses.TabIndex = 34
        'headerMarriageLicense
        Me.headerMarriageLicense.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicensingGridControl)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicensingGridSearchControl)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicenseResultCountLabel)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicenseSearchButton)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicenseCollapseAllButton)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageLicenseExpandAllButton)
        Me.headerMarriageLicense.Controls.Add(Me.MarriageSearchingControl)
        Me.headerMarriageLicense.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headerMarriageLicense.Location = New System.Drawing.Point(4, 4)
        Me.headerMarriageLicense.Name = "headerMarriageLicense"
        Me.headerMarriageLicense.Size = New System.Drawing.Size(318, 82)
        Me.headerMarriageLicense.TabIndex = 27
        Me.headerMarriageLicense.Text = "Marriage Licenses"
        'MarriageLicensingGridControl
        Me.MarriageLicensingGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MarriageLicensingGridControl.Location = New System.Drawing.Point(1, 26)
        Me.MarriageLicensingGridControl.Name = "MarriageLicensingGridControl"
        Me.MarriageLicensingGridControl.Size = New System.Drawing.Size(316, 55)
        Me.MarriageLicensingGridControl.TabIndex = 0
        'MarriageLicensingGridSearchControl
        Me.MarriageLicensingGridSearchControl.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MarriageLicensingGridSearchControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MarriageLicensingGridSearchControl.Location = New System.Drawing.Point(1, 26)
        Me.MarriageLicensingGridSearchControl.Name = "MarriageLicensingGridSearchControl"
        Me.MarriageLicensingGridSearchControl.Size = New System.Drawing.Size(316, 0)
        Me.MarriageLicensingGridSearchControl.TabIndex = 48
        'MarriageLicenseResultCountLabel
        Me.MarriageLicenseResultCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarriageLicenseResultCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseResultCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarriageLicenseResultCountLabel.Location = New System.Drawing.Point(93, 0)
        Me.MarriageLicenseResultCountLabel.Name = "MarriageLicenseResultCountLabel"
        Me.MarriageLicenseResultCountLabel.Size = New System.Drawing.Size(139, 26)
        Me.MarriageLicenseResultCountLabel.TabIndex = 47
        Me.MarriageLicenseResultCountLabel.Text = "No licenses found"
        Me.MarriageLicenseResultCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'MarriageLicenseSearchButton
        Me.MarriageLicenseSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarriageLicenseSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseSearchButton.FlatAppearance.BorderSize = 0
        Me.MarriageLicenseSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MarriageLicenseSearchButton.Image = CType(resources.GetObject("MarriageLicenseSearchButton.Image"), System.Drawing.Image)
        Me.MarriageLicenseSearchButton.Location = New System.Drawing.Point(292, 1)
        Me.MarriageLicenseSearchButton.Name = "MarriageLicenseSearchButton"
        Me.MarriageLicenseSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.MarriageLicenseSearchButton.TabIndex = 46
        Me.MarriageLicenseSearchButton.UseVisualStyleBackColor = False
        'MarriageLicenseCollapseAllButton
        Me.MarriageLicenseCollapseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarriageLicenseCollapseAllButton.BackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseCollapseAllButton.FlatAppearance.BorderSize = 0
        Me.MarriageLicenseCollapseAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseCollapseAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseCollapseAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MarriageLicenseCollapseAllButton.ImageKey = "minus"
        Me.MarriageLicenseCollapseAllButton.ImageList = Me.imlExpand
        Me.MarriageLicenseCollapseAllButton.Location = New System.Drawing.Point(265, 2)
        Me.MarriageLicenseCollapseAllButton.Name = "MarriageLicenseCollapseAllButton"
        Me.MarriageLicenseCollapseAllButton.Size = New System.Drawing.Size(21, 20)
        Me.MarriageLicenseCollapseAllButton.TabIndex = 45
        Me.tips.SetToolTip(Me.MarriageLicenseCollapseAllButton, "Collapse Receipts")
        Me.MarriageLicenseCollapseAllButton.UseVisualStyleBackColor = False
        'MarriageLicenseExpandAllButton
        Me.MarriageLicenseExpandAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MarriageLicenseExpandAllButton.BackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseExpandAllButton.FlatAppearance.BorderSize = 0
        Me.MarriageLicenseExpandAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseExpandAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.MarriageLicenseExpandAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MarriageLicenseExpandAllButton.ImageKey = "plus"
        Me.MarriageLicenseExpandAllButton.ImageList = Me.imlExpand
        Me.MarriageLicenseExpandAllButton.Location = New System.Drawing.Point(241, 2)
        Me.MarriageLicenseExpandAllButton.Name = "MarriageLicenseExpandAllButton"
        Me.MarriageLicenseExpandAllButton.Size = New System.Drawing.Size(21, 20)
        Me.MarriageLicenseExpandAllButton.TabIndex = 44
        Me.tips.SetToolTip(Me.MarriageLicenseExpandAllButton, "Expand Receipts")
        Me.MarriageLicenseExpandAllButton.UseVisualStyleBackColor = False
        'MarriageSearchingControl
        Me.MarriageSearchingControl.BackColor = System.Drawing.Color.White
        Me.MarriageSearchingControl.Location = New System.Drawing.Point(96, 26)
        Me.MarriageSearchingControl.Name = "MarriageSearchingControl"
        Me.MarriageSearchingControl.Size = New System.Drawing.Size(118, 152)
        Me.MarriageSearchingControl.TabIndex = 49
        Me.MarriageSearchingControl.Visible = False
        'pnlAutoTorrens
        Me.pnlAutoTorrens.Controls.Add(Me.headerAutoTorrens)
        Me.hpMain.SetHelpKeyword(Me.pnlAutoTorrens, "Welcome_Tab.htm")
        Me.hpMain.SetHelpNavigator(Me.pnlAutoTorrens, System.Windows.Forms.HelpNavigator.Topic)
        Me.pnlAutoTorrens.Location = New System.Drawing.Point(602, 506)
        Me.pnlAutoTorrens.Name = "pnlAutoTorrens"
        Me.pnlAutoTorrens.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlAutoTorrens, True)
        Me.pnlAutoTorrens.Size = New System.Drawing.Size(321, 84)
        Me.pnlAutoTorrens.TabIndex = 35
        'headerAutoTorrens
        Me.headerAutoTorrens.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensGridControl)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensGridSearchControl)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensResultsCountLabel)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensExpandSearchButton)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensCollapseAllButton)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensExpandAllButton)
        Me.headerAutoTorrens.Controls.Add(Me.TorrensSearchingControl)
        Me.headerAutoTorrens.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headerAutoTorrens.Location = New System.Drawing.Point(4, 4)
        Me.headerAutoTorrens.Name = "headerAutoTorrens"
        Me.headerAutoTorrens.Size = New System.Drawing.Size(313, 76)
        Me.headerAutoTorrens.TabIndex = 27
        Me.headerAutoTorrens.Text = "Torrens Certificates"
        'TorrensGridControl
        Me.TorrensGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TorrensGridControl.Location = New System.Drawing.Point(1, 26)
        Me.TorrensGridControl.Name = "TorrensGridControl"
        Me.TorrensGridControl.Size = New System.Drawing.Size(311, 49)
        Me.TorrensGridControl.TabIndex = 0
        'TorrensGridSearchControl
        Me.TorrensGridSearchControl.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TorrensGridSearchControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.TorrensGridSearchControl.Location = New System.Drawing.Point(1, 26)
        Me.TorrensGridSearchControl.Name = "TorrensGridSearchControl"
        Me.TorrensGridSearchControl.Size = New System.Drawing.Size(311, 0)
        Me.TorrensGridSearchControl.TabIndex = 44
        'TorrensResultsCountLabel
        Me.TorrensResultsCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TorrensResultsCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.TorrensResultsCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TorrensResultsCountLabel.Location = New System.Drawing.Point(88, 0)
        Me.TorrensResultsCountLabel.Name = "TorrensResultsCountLabel"
        Me.TorrensResultsCountLabel.Size = New System.Drawing.Size(139, 26)
        Me.TorrensResultsCountLabel.TabIndex = 43
        Me.TorrensResultsCountLabel.Text = "No certificates found"
        Me.TorrensResultsCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TorrensExpandSearchButton
        Me.TorrensExpandSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TorrensExpandSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.TorrensExpandSearchButton.FlatAppearance.BorderSize = 0
        Me.TorrensExpandSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TorrensExpandSearchButton.Image = CType(resources.GetObject("TorrensExpandSearchButton.Image"), System.Drawing.Image)
        Me.TorrensExpandSearchButton.Location = New System.Drawing.Point(287, 1)
        Me.TorrensExpandSearchButton.Name = "TorrensExpandSearchButton"
        Me.TorrensExpandSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.TorrensExpandSearchButton.TabIndex = 42
        Me.TorrensExpandSearchButton.UseVisualStyleBackColor = False
        'TorrensCollapseAllButton
        Me.TorrensCollapseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TorrensCollapseAllButton.BackColor = System.Drawing.Color.Transparent
        Me.TorrensCollapseAllButton.FlatAppearance.BorderSize = 0
        Me.TorrensCollapseAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.TorrensCollapseAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.TorrensCollapseAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TorrensCollapseAllButton.ImageKey = "minus"
        Me.TorrensCollapseAllButton.ImageList = Me.imlExpand
        Me.TorrensCollapseAllButton.Location = New System.Drawing.Point(260, 2)
        Me.TorrensCollapseAllButton.Name = "TorrensCollapseAllButton"
        Me.TorrensCollapseAllButton.Size = New System.Drawing.Size(21, 20)
        Me.TorrensCollapseAllButton.TabIndex = 41
        Me.tips.SetToolTip(Me.TorrensCollapseAllButton, "Collapse Receipts")
        Me.TorrensCollapseAllButton.UseVisualStyleBackColor = False
        'TorrensExpandAllButton
        Me.TorrensExpandAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TorrensExpandAllButton.BackColor = System.Drawing.Color.Transparent
        Me.TorrensExpandAllButton.FlatAppearance.BorderSize = 0
        Me.TorrensExpandAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.TorrensExpandAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.TorrensExpandAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TorrensExpandAllButton.ImageKey = "plus"
        Me.TorrensExpandAllButton.ImageList = Me.imlExpand
        Me.TorrensExpandAllButton.Location = New System.Drawing.Point(236, 2)
        Me.TorrensExpandAllButton.Name = "TorrensExpandAllButton"
        Me.TorrensExpandAllButton.Size = New System.Drawing.Size(21, 20)
        Me.TorrensExpandAllButton.TabIndex = 40
        Me.tips.SetToolTip(Me.TorrensExpandAllButton, "Expand Receipts")
        Me.TorrensExpandAllButton.UseVisualStyleBackColor = False
        'TorrensSearchingControl
        Me.TorrensSearchingControl.BackColor = System.Drawing.Color.White
        Me.TorrensSearchingControl.Location = New System.Drawing.Point(96, 26)
        Me.TorrensSearchingControl.Name = "TorrensSearchingControl"
        Me.TorrensSearchingControl.Size = New System.Drawing.Size(118, 152)
        Me.TorrensSearchingControl.TabIndex = 46
        Me.TorrensSearchingControl.Visible = False
        'pnlTitles
        Me.pnlTitles.Controls.Add(Me.headerTitles)
        Me.pnlTitles.Location = New System.Drawing.Point(199, 5)
        Me.pnlTitles.Name = "pnlTitles"
        Me.pnlTitles.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.pnlTitles, True)
        Me.pnlTitles.Size = New System.Drawing.Size(397, 150)
        Me.pnlTitles.TabIndex = 37
        'headerTitles
        Me.headerTitles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headerTitles.Controls.Add(Me.gridTitles)
        Me.headerTitles.Controls.Add(Me.TitleCountLabel)
        Me.headerTitles.Controls.Add(Me.TitleSearchButton)
        Me.headerTitles.Controls.Add(Me.TitleSearchBar)
        Me.headerTitles.Controls.Add(Me.TitlesSearchingControl)
        Me.headerTitles.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headerTitles.Location = New System.Drawing.Point(4, 4)
        Me.headerTitles.Name = "headerTitles"
        Me.headerTitles.Size = New System.Drawing.Size(388, 142)
        Me.headerTitles.TabIndex = 27
        Me.headerTitles.Text = "Titles"
        'gridTitles
        Me.gridTitles.ContextMenuStrip = Me.TitlesContextMenu
        Me.gridTitles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridTitles.EmbeddedNavigator.Name = ""
        Me.gridTitles.Location = New System.Drawing.Point(1, 26)
        Me.gridTitles.MainView = Me.gvTitles
        Me.gridTitles.Name = "gridTitles"
        Me.gridTitles.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.gridTitles.ShowOnlyPredefinedDetails = True
        Me.gridTitles.Size = New System.Drawing.Size(386, 115)
        Me.gridTitles.TabIndex = 32
        Me.gridTitles.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvTitles})
        'TitlesContextMenu
        Me.TitlesContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenTitleMenuItem, Me.ToolStripSeparator1, Me.TransferTitleMenuItem, Me.DuplicateTitleMenuItem, Me.InLieuOfTitleMenuItem, Me.CancelTitleMenuItem, Me.ReActivateMenuItem})
        Me.TitlesContextMenu.Name = "TitlesContextMenu"
        Me.TitlesContextMenu.Size = New System.Drawing.Size(145, 142)
        'OpenTitleMenuItem
        Me.OpenTitleMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.OpenTitleMenuItem.Name = "OpenTitleMenuItem"
        Me.OpenTitleMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.OpenTitleMenuItem.Text = "Open Title"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(141, 6)
        'TransferTitleMenuItem
        Me.TransferTitleMenuItem.Name = "TransferTitleMenuItem"
        Me.TransferTitleMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.TransferTitleMenuItem.Text = "Transfer..."
        'DuplicateTitleMenuItem
        Me.DuplicateTitleMenuItem.Name = "DuplicateTitleMenuItem"
        Me.DuplicateTitleMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.DuplicateTitleMenuItem.Text = "Duplicate..."
        'InLieuOfTitleMenuItem
        Me.InLieuOfTitleMenuItem.Name = "InLieuOfTitleMenuItem"
        Me.InLieuOfTitleMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.InLieuOfTitleMenuItem.Text = "In Lieu Of..."
        'CancelTitleMenuItem
        Me.CancelTitleMenuItem.Name = "CancelTitleMenuItem"
        Me.CancelTitleMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CancelTitleMenuItem.Text = "Cancel..."
        'ReActivateMenuItem
        Me.ReActivateMenuItem.Name = "ReActivateMenuItem"
        Me.ReActivateMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ReActivateMenuItem.Text = "Re-Activate..."
        'gvTitles
        Me.gvTitles.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvTitles.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTitleType, Me.gcTitleIssued, Me.gcTitleNumber, Me.gcTitleOwner, Me.gcTitleYear, Me.gcTitleMake, Me.gcTitleBody, Me.gcTitleModel, Me.gcTitleVIN, Me.gcTitleSalesTaxNo, Me.gcTitleOwnerName2, Me.gcTitleFactoryPrice, Me.gcTitleCancelled, Me.gcTitleLienCount, Me.gcTitleSeller, Me.gcTitleWeight, Me.gcTitleVINInspect, Me.gcTitleColor1, Me.gcTitleColor2, Me.gcTitleNewUsed, Me.gcIssuedBy})
        Me.gvTitles.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        StyleFormatCondition1.Appearance.BackColor = System.Drawing.Color.White
        StyleFormatCondition1.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition1.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        StyleFormatCondition1.Appearance.Options.UseBackColor = True
        StyleFormatCondition1.ApplyToRow = True
        StyleFormatCondition1.Column = Me.gcTitleCancelled
        StyleFormatCondition1.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        StyleFormatCondition1.Value1 = True
        StyleFormatCondition2.Appearance.BackColor = System.Drawing.Color.White
        StyleFormatCondition2.Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        StyleFormatCondition2.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        StyleFormatCondition2.Appearance.Options.UseBackColor = True
        StyleFormatCondition2.ApplyToRow = True
        StyleFormatCondition2.Column = Me.gcTitleLienCount
        StyleFormatCondition2.Condition = DevExpress.XtraGrid.FormatConditionEnum.Greater
        StyleFormatCondition2.Value1 = 0R
        Me.gvTitles.FormatConditions.AddRange(New DevExpress.XtraGrid.StyleFormatCondition() {StyleFormatCondition1, StyleFormatCondition2})
        Me.gvTitles.GridControl = Me.gridTitles
        Me.gvTitles.Name = "gvTitles"
        Me.gvTitles.OptionsBehavior.Editable = False
        Me.gvTitles.OptionsCustomization.AllowGroup = False
        Me.gvTitles.OptionsDetail.AllowZoomDetail = False
        Me.gvTitles.OptionsDetail.EnableDetailToolTip = True
        Me.gvTitles.OptionsDetail.ShowDetailTabs = False
        Me.gvTitles.OptionsDetail.SmartDetailExpand = False
        Me.gvTitles.OptionsDetail.SmartDetailExpandButton = False
        Me.gvTitles.OptionsLayout.Columns.AddNewColumns = False
        Me.gvTitles.OptionsPrint.PrintDetails = True
        Me.gvTitles.OptionsView.ColumnAutoWidth = False
        Me.gvTitles.OptionsView.ShowGroupPanel = False
        'gcTitleType
        Me.gcTitleType.Caption = "Type"
        Me.gcTitleType.FieldName = "TypeCode"
        Me.gcTitleType.Name = "gcTitleType"
        Me.gcTitleType.Visible = True
        Me.gcTitleType.VisibleIndex = 0
        Me.gcTitleType.Width = 48
        'gcTitleIssued
        Me.gcTitleIssued.Caption = "Issued"
        Me.gcTitleIssued.DisplayFormat.FormatString = "d"
        Me.gcTitleIssued.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.gcTitleIssued.FieldName = "IssueDate"
        Me.gcTitleIssued.Name = "gcTitleIssued"
        Me.gcTitleIssued.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.gcTitleIssued.Visible = True
        Me.gcTitleIssued.VisibleIndex = 1
        Me.gcTitleIssued.Width = 60
        'gcTitleNumber
        Me.gcTitleNumber.Caption = "Title #"
        Me.gcTitleNumber.FieldName = "Number"
        Me.gcTitleNumber.Name = "gcTitleNumber"
        Me.gcTitleNumber.Visible = True
        Me.gcTitleNumber.VisibleIndex = 2
        Me.gcTitleNumber.Width = 82
        'gcTitleOwner
        Me.gcTitleOwner.Caption = "Owner Name"
        Me.gcTitleOwner.FieldName = "OwnerName"
        Me.gcTitleOwner.Name = "gcTitleOwner"
        Me.gcTitleOwner.Visible = True
        Me.gcTitleOwner.VisibleIndex = 3
        Me.gcTitleOwner.Width = 183
        'gcTitleYear
        Me.gcTitleYear.Caption = "Year"
        Me.gcTitleYear.FieldName = "Year"
        Me.gcTitleYear.Name = "gcTitleYear"
        Me.gcTitleYear.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.gcTitleYear.Visible = True
        Me.gcTitleYear.VisibleIndex = 4
        Me.gcTitleYear.Width = 46
        'gcTitleMake
        Me.gcTitleMake.Caption = "Make"
        Me.gcTitleMake.FieldName = "Make1"
        Me.gcTitleMake.Name = "gcTitleMake"
        Me.gcTitleMake.Visible = True
        Me.gcTitleMake.VisibleIndex = 5
        Me.gcTitleMake.Width = 50
        'gcTitleBody
        Me.gcTitleBody.Caption = "Body"
        Me.gcTitleBody.FieldName = "Body"
        Me.gcTitleBody.Name = "gcTitleBody"
        Me.gcTitleBody.Visible = True
        Me.gcTitleBody.VisibleIndex = 6
        Me.gcTitleBody.Width = 50
        'gcTitleModel
        Me.gcTitleModel.Caption = "Model"
        Me.gcTitleModel.FieldName = "Model"
        Me.gcTitleModel.Name = "gcTitleModel"
        Me.gcTitleModel.Visible = True
        Me.gcTitleModel.VisibleIndex = 7
        Me.gcTitleModel.Width = 52
        'gcTitleVIN
        Me.gcTitleVIN.Caption = "VIN"
        Me.gcTitleVIN.FieldName = "VIN"
        Me.gcTitleVIN.Name = "gcTitleVIN"
        Me.gcTitleVIN.Visible = True
        Me.gcTitleVIN.VisibleIndex = 8
        Me.gcTitleVIN.Width = 120
        'gcTitleSalesTaxNo
        Me.gcTitleSalesTaxNo.Caption = "Sales Tax #"
        Me.gcTitleSalesTaxNo.FieldName = "SalesTaxNumber"
        Me.gcTitleSalesTaxNo.Name = "gcTitleSalesTaxNo"
        Me.gcTitleSalesTaxNo.Visible = True
        Me.gcTitleSalesTaxNo.VisibleIndex = 9
        Me.gcTitleSalesTaxNo.Width = 88
        'gcTitleOwnerName2
        Me.gcTitleOwnerName2.Caption = "Owner Name 2"
        Me.gcTitleOwnerName2.FieldName = "OwnerName2"
        Me.gcTitleOwnerName2.Name = "gcTitleOwnerName2"
        Me.gcTitleOwnerName2.Visible = True
        Me.gcTitleOwnerName2.VisibleIndex = 10
        Me.gcTitleOwnerName2.Width = 165
        'gcTitleFactoryPrice
        Me.gcTitleFactoryPrice.Caption = "Factory Price"
        Me.gcTitleFactoryPrice.DisplayFormat.FormatString = "c"
        Me.gcTitleFactoryPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.gcTitleFactoryPrice.FieldName = "FactoryPrice"
        Me.gcTitleFactoryPrice.Name = "gcTitleFactoryPrice"
        Me.gcTitleFactoryPrice.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.gcTitleFactoryPrice.Visible = True
        Me.gcTitleFactoryPrice.VisibleIndex = 11
        Me.gcTitleFactoryPrice.Width = 90
        'gcTitleSeller
        Me.gcTitleSeller.Caption = "Seller Name"
        Me.gcTitleSeller.FieldName = "SellerName"
        Me.gcTitleSeller.Name = "gcTitleSeller"
        Me.gcTitleSeller.Visible = True
        Me.gcTitleSeller.VisibleIndex = 12
        Me.gcTitleSeller.Width = 165
        'gcTitleWeight
        Me.gcTitleWeight.Caption = "Weight"
        Me.gcTitleWeight.FieldName = "Weight"
        Me.gcTitleWeight.Name = "gcTitleWeight"
        Me.gcTitleWeight.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.gcTitleWeight.Visible = True
        Me.gcTitleWeight.VisibleIndex = 13
        Me.gcTitleWeight.Width = 60
        'gcTitleVINInspect
        Me.gcTitleVINInspect.Caption = "VIN Inspection"
        Me.gcTitleVINInspect.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.gcTitleVINInspect.FieldName = "VinInspect"
        Me.gcTitleVINInspect.Name = "gcTitleVINInspect"
        Me.gcTitleVINInspect.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.gcTitleVINInspect.Visible = True
        Me.gcTitleVINInspect.VisibleIndex = 14
        'gcTitleColor1
        Me.gcTitleColor1.Caption = "Color 1"
        Me.gcTitleColor1.FieldName = "Color1"
        Me.gcTitleColor1.Name = "gcTitleColor1"
        Me.gcTitleColor1.Visible = True
        Me.gcTitleColor1.VisibleIndex = 15
        Me.gcTitleColor1.Width = 65
        'gcTitleColor2
        Me.gcTitleColor2.Caption = "Color 2"
        Me.gcTitleColor2.FieldName = "Color2"
        Me.gcTitleColor2.Name = "gcTitleColor2"
        Me.gcTitleColor2.Visible = True
        Me.gcTitleColor2.VisibleIndex = 16
        Me.gcTitleColor2.Width = 65
        'gcTitleNewUsed
        Me.gcTitleNewUsed.Caption = "New/Used"
        Me.gcTitleNewUsed.FieldName = "NewUsed"
        Me.gcTitleNewUsed.Name = "gcTitleNewUsed"
        Me.gcTitleNewUsed.Visible = True
        Me.gcTitleNewUsed.VisibleIndex = 17
        'gcIssuedBy
        Me.gcIssuedBy.Caption = "Issued By"
        Me.gcIssuedBy.FieldName = "IssuedByFullName"
        Me.gcIssuedBy.Name = "gcIssuedBy"
        'TitleCountLabel
        Me.TitleCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.TitleCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleCountLabel.Location = New System.Drawing.Point(211, 6)
        Me.TitleCountLabel.Name = "TitleCountLabel"
        Me.TitleCountLabel.Size = New System.Drawing.Size(139, 15)
        Me.TitleCountLabel.TabIndex = 35
        Me.TitleCountLabel.Text = "No titles found"
        Me.TitleCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TitleSearchButton
        Me.TitleSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.TitleSearchButton.FlatAppearance.BorderSize = 0
        Me.TitleSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TitleSearchButton.Image = CType(resources.GetObject("TitleSearchButton.Image"), System.Drawing.Image)
        Me.TitleSearchButton.Location = New System.Drawing.Point(362, 1)
        Me.TitleSearchButton.Name = "TitleSearchButton"
        Me.TitleSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.TitleSearchButton.TabIndex = 34
        Me.TitleSearchButton.UseVisualStyleBackColor = False
        'TitleSearchBar
        Me.TitleSearchBar.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TitleSearchBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitleSearchBar.Location = New System.Drawing.Point(1, 26)
        Me.TitleSearchBar.Name = "TitleSearchBar"
        Me.TitleSearchBar.Size = New System.Drawing.Size(386, 0)
        Me.TitleSearchBar.TabIndex = 33
        TitleCriteria1.BodyType = ""
        TitleCriteria1.DateFrom = Nothing
        TitleCriteria1.DateTo = Nothing
        TitleCriteria1.IssuedBy = Nothing
        TitleCriteria1.Make = ""
        TitleCriteria1.Number = ""
        TitleCriteria1.OwnerName = ""
        TitleCriteria1.OwnerSearchType = CSA.Titles.Data.Criteria.StringSearchTypes.All
        TitleCriteria1.SearchTitle = ""
        TitleCriteria1.SellerName = ""
        TitleCriteria1.SellerSearchType = CSA.Titles.Data.Criteria.StringSearchTypes.All
        TitleCriteria1.TypeCode = ""
        TitleCriteria1.VIN = ""
        TitleCriteria1.VinSearchType = CSA.Titles.Data.Criteria.StringSearchTypes.All
        TitleCriteria1.Year = Nothing
        Me.TitleSearchBar.TitleCriteria = TitleCriteria1
        'TitlesSearchingControl
        Me.TitlesSearchingControl.BackColor = System.Drawing.Color.White
        Me.TitlesSearchingControl.Location = New System.Drawing.Point(49, 26)
        Me.TitlesSearchingControl.Name = "TitlesSearchingControl"
        Me.TitlesSearchingControl.Size = New System.Drawing.Size(118, 152)
        Me.TitlesSearchingControl.TabIndex = 44
        Me.TitlesSearchingControl.Visible = False
        'BirthDeathPanel
        Me.BirthDeathPanel.Controls.Add(Me.BirthDeathHeader)
        Me.BirthDeathPanel.Location = New System.Drawing.Point(199, 485)
        Me.BirthDeathPanel.Name = "BirthDeathPanel"
        Me.BirthDeathPanel.Padding = New System.Windows.Forms.Padding(4)
        Me.hpMain.SetShowHelp(Me.BirthDeathPanel, True)
        Me.BirthDeathPanel.Size = New System.Drawing.Size(397, 105)
        Me.BirthDeathPanel.TabIndex = 38
        'BirthDeathHeader
        Me.BirthDeathHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BirthDeathHeader.Controls.Add(Me.BirthDeathGrid)
        Me.BirthDeathHeader.Controls.Add(Me.BirthDeathCountLabel)
        Me.BirthDeathHeader.Controls.Add(Me.BirthDeathSearchButton)
        Me.BirthDeathHeader.Controls.Add(Me.BirthDeathSearchBar)
        Me.BirthDeathHeader.Controls.Add(Me.BirthDeathSearchingControl)
        Me.BirthDeathHeader.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BirthDeathHeader.Location = New System.Drawing.Point(4, 4)
        Me.BirthDeathHeader.Name = "BirthDeathHeader"
        Me.BirthDeathHeader.Size = New System.Drawing.Size(388, 97)
        Me.BirthDeathHeader.TabIndex = 27
        Me.BirthDeathHeader.Text = "Birth && Death Records"
        'BirthDeathGrid
        Me.BirthDeathGrid.ContextMenuStrip = Nothing
        Me.BirthDeathGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BirthDeathGrid.EmbeddedNavigator.Name = ""
        Me.BirthDeathGrid.Location = New System.Drawing.Point(1, 26)
        Me.BirthDeathGrid.MainView = Me.BirthDeathGridView
        Me.BirthDeathGrid.Name = "BirthDeathGrid"
        Me.BirthDeathGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.BirthDeathGrid.ShowOnlyPredefinedDetails = True
        Me.BirthDeathGrid.Size = New System.Drawing.Size(386, 70)
        Me.BirthDeathGrid.TabIndex = 32
        Me.BirthDeathGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.BirthDeathGridView})
        'BirthDeathGridView
        Me.BirthDeathGridView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BirthDeathGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.DocNumberColumn, Me.NameColumn, Me.RecordDateColumn, Me.InstrumentNameColumn, Me.DocumentDateColumn, Me.MotherColumn, Me.FatherColumn, Me.GenderColumn, Me.SSNColumn, Me.BirthDateColumn, Me.DeathDateColumn})
        Me.BirthDeathGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BirthDeathGridView.GridControl = Me.BirthDeathGrid
        Me.BirthDeathGridView.Name = "BirthDeathGridView"
        Me.BirthDeathGridView.OptionsBehavior.Editable = False
        Me.BirthDeathGridView.OptionsCustomization.AllowGroup = False
        Me.BirthDeathGridView.OptionsDetail.AllowZoomDetail = False
        Me.BirthDeathGridView.OptionsDetail.EnableDetailToolTip = True
        Me.BirthDeathGridView.OptionsDetail.ShowDetailTabs = False
        Me.BirthDeathGridView.OptionsDetail.SmartDetailExpand = False
        Me.BirthDeathGridView.OptionsDetail.SmartDetailExpandButton = False
        Me.BirthDeathGridView.OptionsLayout.Columns.AddNewColumns = False
        Me.BirthDeathGridView.OptionsPrint.PrintDetails = True
        Me.BirthDeathGridView.OptionsView.ColumnAutoWidth = False
        Me.BirthDeathGridView.OptionsView.ShowGroupPanel = False
        'DocNumberColumn
        Me.DocNumberColumn.Caption = "Document #"
        Me.DocNumberColumn.FieldName = "DocumentNumber"
        Me.DocNumberColumn.Name = "DocNumberColumn"
        Me.DocNumberColumn.Visible = True
        Me.DocNumberColumn.VisibleIndex = 0
        Me.DocNumberColumn.Width = 100
        'NameColumn
        Me.NameColumn.Caption = "Name"
        Me.NameColumn.FieldName = "Name"
        Me.NameColumn.Name = "NameColumn"
        Me.NameColumn.Visible = True
        Me.NameColumn.VisibleIndex = 1
        Me.NameColumn.Width = 175
        'RecordDateColumn
        Me.RecordDateColumn.Caption = "Recorded"
        Me.RecordDateColumn.DisplayFormat.FormatString = "d"
        Me.RecordDateColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RecordDateColumn.FieldName = "RecordDateTime"
        Me.RecordDateColumn.Name = "RecordDateColumn"
        Me.RecordDateColumn.Visible = True
        Me.RecordDateColumn.VisibleIndex = 2
        Me.RecordDateColumn.Width = 100
        'InstrumentNameColumn
        Me.InstrumentNameColumn.Caption = "Instrument"
        Me.InstrumentNameColumn.FieldName = "InstrumentName"
        Me.InstrumentNameColumn.Name = "InstrumentNameColumn"
        Me.InstrumentNameColumn.Visible = True
        Me.InstrumentNameColumn.VisibleIndex = 3
        Me.InstrumentNameColumn.Width = 175
        'DocumentDateColumn
        Me.DocumentDateColumn.Caption = "Doc Date"
        Me.DocumentDateColumn.DisplayFormat.FormatString = "d"
        Me.DocumentDateColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DocumentDateColumn.FieldName = "DocumentDate"
        Me.DocumentDateColumn.Name = "DocumentDateColumn"
        Me.DocumentDateColumn.Width = 100
        'MotherColumn
        Me.MotherColumn.Caption = "Mother"
        Me.MotherColumn.FieldName = "Mother"
        Me.MotherColumn.Name = "MotherColumn"
        Me.MotherColumn.Width = 125
        'FatherColumn
        Me.FatherColumn.Caption = "Father"
        Me.FatherColumn.FieldName = "Father"
        Me.FatherColumn.Name = "FatherColumn"
        Me.FatherColumn.Width = 125
        'GenderColumn
        Me.GenderColumn.Caption = "Gender"
        Me.GenderColumn.FieldName = "Gender"
        Me.GenderColumn.Name = "GenderColumn"
        'SSNColumn
        Me.SSNColumn.Caption = "SSN"
        Me.SSNColumn.FieldName = "SSN"
        Me.SSNColumn.Name = "SSNColumn"
        'BirthDateColumn
        Me.BirthDateColumn.Caption = "Birth Date"
        Me.BirthDateColumn.DisplayFormat.FormatString = "d"
        Me.BirthDateColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BirthDateColumn.FieldName = "BirthDate"
        Me.BirthDateColumn.Name = "BirthDateColumn"
        Me.BirthDateColumn.Width = 100
        'DeathDateColumn
        Me.DeathDateColumn.Caption = "Death Date"
        Me.DeathDateColumn.DisplayFormat.FormatString = "d"
        Me.DeathDateColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.DeathDateColumn.FieldName = "DeathDate"
        Me.DeathDateColumn.Name = "DeathDateColumn"
        Me.DeathDateColumn.Width = 100
        'RepositoryItemCheckEdit2
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        'BirthDeathCountLabel
        Me.BirthDeathCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BirthDeathCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.BirthDeathCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDeathCountLabel.Location = New System.Drawing.Point(211, 6)
        Me.BirthDeathCountLabel.Name = "BirthDeathCountLabel"
        Me.BirthDeathCountLabel.Size = New System.Drawing.Size(139, 15)
        Me.BirthDeathCountLabel.TabIndex = 35
        Me.BirthDeathCountLabel.Text = "No records found"
        Me.BirthDeathCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'BirthDeathSearchButton
        Me.BirthDeathSearchButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BirthDeathSearchButton.BackColor = System.Drawing.Color.Transparent
        Me.BirthDeathSearchButton.FlatAppearance.BorderSize = 0
        Me.BirthDeathSearchButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BirthDeathSearchButton.Image = CType(resources.GetObject("BirthDeathSearchButton.Image"), System.Drawing.Image)
        Me.BirthDeathSearchButton.Location = New System.Drawing.Point(362, 1)
        Me.BirthDeathSearchButton.Name = "BirthDeathSearchButton"
        Me.BirthDeathSearchButton.Size = New System.Drawing.Size(23, 23)
        Me.BirthDeathSearchButton.TabIndex = 34
        Me.BirthDeathSearchButton.UseVisualStyleBackColor = False
        'BirthDeathSearchBar
        Me.BirthDeathSearchBar.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        SearchCriteria2.BirthDateFrom = Nothing
        SearchCriteria2.BirthDateTo = Nothing
        SearchCriteria2.DeathDateFrom = Nothing
        SearchCriteria2.DeathDateTo = Nothing
        SearchCriteria2.DocDateFrom = Nothing
        SearchCriteria2.DocDateTo = Nothing
        SearchCriteria2.DocNumberFrom = ""
        SearchCriteria2.DocNumberTo = ""
        SearchCriteria2.Father = ""
        SearchCriteria2.FatherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
        SearchCriteria2.Gender = ""
        SearchCriteria2.Mother = ""
        SearchCriteria2.MotherTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
        SearchCriteria2.Name = ""
        SearchCriteria2.NameTypeSearch = Tyler.BirthAndDeath.Enums.StringSearchTypes.StartsWith
        SearchCriteria2.RecDateFrom = Nothing
        SearchCriteria2.RecDateTo = Nothing
        SearchCriteria2.SearchTitle = ""
        SearchCriteria2.SSN = ""
        SearchCriteria2.Type = Tyler.BirthAndDeath.Enums.Types.All
        Me.BirthDeathSearchBar.BirthDeathCriteria = SearchCriteria2
        Me.BirthDeathSearchBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.BirthDeathSearchBar.Location = New System.Drawing.Point(1, 26)
        Me.BirthDeathSearchBar.Name = "BirthDeathSearchBar"
        Me.BirthDeathSearchBar.Size = New System.Drawing.Size(386, 0)
        Me.BirthDeathSearchBar.TabIndex = 33
        'BirthDeathSearchingControl
        Me.BirthDeathSearchingControl.BackColor = System.Drawing.Color.White
        Me.BirthDeathSearchingControl.Location = New System.Drawing.Point(49, 26)
        Me.BirthDeathSearchingControl.Name = "BirthDeathSearchingControl"
        Me.BirthDeathSearchingControl.Size = New System.Drawing.Size(118, 152)
        Me.BirthDeathSearchingControl.TabIndex = 44
        Me.BirthDeathSearchingControl.Visible = False
        'pnlNavbar
        Me.pnlNavbar.Controls.Add(Me.navBar)
        Me.pnlNavbar.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlNavbar.Location = New System.Drawing.Point(0, 0)
        Me.pnlNavbar.Name = "pnlNavbar"
        Me.pnlNavbar.Padding = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.pnlNavbar.Size = New System.Drawing.Size(192, 601)
        Me.pnlNavbar.TabIndex = 30
        'imlLarge
        Me.imlLarge.ImageStream = CType(resources.GetObject("imlLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.imlLarge.Images.SetKeyName(0, "")
        'bwSearch
        Me.bwSearch.WorkerSupportsCancellation = True
        'tmrNewsUpdate
        Me.tmrNewsUpdate.Interval = 3600000
        'pnlWorkflow
        Me.pnlWorkflow.Controls.Add(Me.headWorkflow)
        Me.pnlWorkflow.Location = New System.Drawing.Point(602, 6)
        Me.pnlWorkflow.Name = "pnlWorkflow"
        Me.pnlWorkflow.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlWorkflow.Size = New System.Drawing.Size(321, 149)
        Me.pnlWorkflow.TabIndex = 33
        'headWorkflow
        Me.headWorkflow.Controls.Add(Me.gridWorkflow)
        Me.headWorkflow.Controls.Add(Me.WorkflowInfoBar)
        Me.headWorkflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.headWorkflow.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headWorkflow.Location = New System.Drawing.Point(4, 4)
        Me.headWorkflow.Name = "headWorkflow"
        Me.headWorkflow.Size = New System.Drawing.Size(313, 141)
        Me.headWorkflow.TabIndex = 28
        Me.headWorkflow.Text = "My Workflow"
        'gridWorkflow
        Me.gridWorkflow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridWorkflow.EmbeddedNavigator.Name = ""
        Me.gridWorkflow.Location = New System.Drawing.Point(1, 50)
        Me.gridWorkflow.MainView = Me.gvWorkflow
        Me.gridWorkflow.Name = "gridWorkflow"
        Me.gridWorkflow.Size = New System.Drawing.Size(311, 90)
        Me.gridWorkflow.TabIndex = 0
        Me.gridWorkflow.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvWorkflow})
        'gvWorkflow
        Me.gvWorkflow.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gvWorkflow.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.gvWorkflow.GridControl = Me.gridWorkflow
        Me.gvWorkflow.Name = "gvWorkflow"
        Me.gvWorkflow.OptionsBehavior.Editable = False
        Me.gvWorkflow.OptionsBehavior.KeepFocusedRowOnUpdate = False
        Me.gvWorkflow.OptionsCustomization.AllowFilter = False
        Me.gvWorkflow.OptionsCustomization.AllowGroup = False
        Me.gvWorkflow.OptionsSelection.MultiSelect = True
        Me.gvWorkflow.OptionsView.ColumnAutoWidth = False
        Me.gvWorkflow.OptionsView.ShowGroupPanel = False
        'eRecordingCollapseAllButton
        Me.eRecordingCollapseAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.eRecordingCollapseAllButton.BackColor = System.Drawing.Color.Transparent
        Me.eRecordingCollapseAllButton.FlatAppearance.BorderSize = 0
        Me.eRecordingCollapseAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eRecordingCollapseAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eRecordingCollapseAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eRecordingCollapseAllButton.ImageKey = "minus"
        Me.eRecordingCollapseAllButton.ImageList = Me.imlExpand
        Me.eRecordingCollapseAllButton.Location = New System.Drawing.Point(336, 2)
        Me.eRecordingCollapseAllButton.Name = "eRecordingCollapseAllButton"
        Me.eRecordingCollapseAllButton.Size = New System.Drawing.Size(21, 20)
        Me.eRecordingCollapseAllButton.TabIndex = 47
        Me.tips.SetToolTip(Me.eRecordingCollapseAllButton, "Collapse Documents")
        Me.eRecordingCollapseAllButton.UseVisualStyleBackColor = False
        'eRecordingExpandAllButton
        Me.eRecordingExpandAllButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.eRecordingExpandAllButton.BackColor = System.Drawing.Color.Transparent
        Me.eRecordingExpandAllButton.FlatAppearance.BorderSize = 0
        Me.eRecordingExpandAllButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eRecordingExpandAllButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eRecordingExpandAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eRecordingExpandAllButton.ImageKey = "plus"
        Me.eRecordingExpandAllButton.ImageList = Me.imlExpand
        Me.eRecordingExpandAllButton.Location = New System.Drawing.Point(312, 2)
        Me.eRecordingExpandAllButton.Name = "eRecordingExpandAllButton"
        Me.eRecordingExpandAllButton.Size = New System.Drawing.Size(21, 20)
        Me.eRecordingExpandAllButton.TabIndex = 46
        Me.tips.SetToolTip(Me.eRecordingExpandAllButton, "Expand Documents")
        Me.eRecordingExpandAllButton.UseVisualStyleBackColor = False
        'FormContainer
        Me.FormContainer.Controls.Add(Me.BirthDeathPanel)
        Me.FormContainer.Controls.Add(Me.pnlWelcome)
        Me.FormContainer.Controls.Add(Me.pnlAutoTorrens)
        Me.FormContainer.Controls.Add(Me.pnlMarriageLicenses)
        Me.FormContainer.Controls.Add(Me.pnlReceipts)
        Me.FormContainer.Controls.Add(Me.pnlTitles)
        Me.FormContainer.Controls.Add(Me.pnlDocuments)
        Me.FormContainer.Controls.Add(Me.pnlERecording)
        Me.FormContainer.Controls.Add(Me.pnlWorkflow)
        Me.FormContainer.Controls.Add(Me.pnlNavbar)
        Me.FormContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FormContainer.Location = New System.Drawing.Point(0, 25)
        Me.FormContainer.Name = "FormContainer"
        Me.FormContainer.Size = New System.Drawing.Size(936, 601)
        Me.FormContainer.TabIndex = 9
        'pnlERecording
        Me.pnlERecording.Controls.Add(Me.grideRecording)
        Me.pnlERecording.Controls.Add(Me.headeRecording)
        Me.pnlERecording.Location = New System.Drawing.Point(198, 335)
        Me.pnlERecording.Name = "pnlERecording"
        Me.pnlERecording.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlERecording.Size = New System.Drawing.Size(398, 144)
        Me.pnlERecording.TabIndex = 36
        'headeRecording
        Me.headeRecording.Controls.Add(Me.eRecordingCountLabel)
        Me.headeRecording.Controls.Add(Me.eRecordingCollapseAllButton)
        Me.headeRecording.Controls.Add(Me.eRecordingExpandAllButton)
        Me.headeRecording.Dock = System.Windows.Forms.DockStyle.Top
        Me.headeRecording.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headeRecording.Location = New System.Drawing.Point(4, 4)
        Me.headeRecording.Name = "headeRecording"
        Me.headeRecording.Size = New System.Drawing.Size(390, 25)
        Me.headeRecording.TabIndex = 28
        Me.headeRecording.Text = "eRecording"
        'eRecordingCountLabel
        Me.eRecordingCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.eRecordingCountLabel.BackColor = System.Drawing.Color.Transparent
        Me.eRecordingCountLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecordingCountLabel.Location = New System.Drawing.Point(164, 0)
        Me.eRecordingCountLabel.Name = "eRecordingCountLabel"
        Me.eRecordingCountLabel.Size = New System.Drawing.Size(139, 26)
        Me.eRecordingCountLabel.TabIndex = 48
        Me.eRecordingCountLabel.Text = "No packages found"
        Me.eRecordingCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'BarManager1
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tbbPreview})
        Me.BarManager1.MaxItemId = 2
        'Bar1
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPreview)})
        Me.Bar1.OptionsBar.AllowRename = True
        Me.Bar1.Text = "Custom 1"
        'tbbPreview
        Me.tbbPreview.Caption = "Preview"
        Me.tbbPreview.Glyph = My.Resources.Resources.preview
        Me.tbbPreview.Id = 1
        Me.tbbPreview.MergeOrder = 100
        Me.tbbPreview.Name = "tbbPreview"
        'frmStartPage
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(936, 626)
        Me.Controls.Add(Me.FormContainer)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStartPage"
        Me.Text = "Start Page"
        CType(ReceiptItemsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gcReceipts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ReceiptsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ReceiptGridRepositoryCheckBoxItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gridERecordingReceipts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(grideRecording, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gridERecordingDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gveRecording, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        navBar.ResumeLayout(False)
        navBirthDeath.ResumeLayout(False)
        navTitles.ResumeLayout(False)
        navERecording.ResumeLayout(False)
        navAutoTorrens.ResumeLayout(False)
        navMarriageLicenses.ResumeLayout(False)
        navWorkflow.ResumeLayout(False)
        navWorkflow.PerformLayout()
        navDocuments.ResumeLayout(False)
        navDocuments.PerformLayout()
        navReceipts.ResumeLayout(False)
        navReceipts.PerformLayout()
        navWelcome.ResumeLayout(False)
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        cmWorkflowView.ResumeLayout(False)
        pnlReceipts.ResumeLayout(False)
        headReceipts.ResumeLayout(False)
        pnlReceiptLogin.ResumeLayout(False)
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        pnlReceiptInfoBar.ResumeLayout(False)
        WorkflowInfoBar.ResumeLayout(False)
        pnlDocuments.ResumeLayout(False)
        CType(gridDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvMain, System.ComponentModel.ISupportInitialize).EndInit()
        headDocs.ResumeLayout(False)
        pnlWelcome.ResumeLayout(False)
        HeaderControl3.ResumeLayout(False)
        pnlMarriageLicenses.ResumeLayout(False)
        headerMarriageLicense.ResumeLayout(False)
        pnlAutoTorrens.ResumeLayout(False)
        headerAutoTorrens.ResumeLayout(False)
        pnlTitles.ResumeLayout(False)
        headerTitles.ResumeLayout(False)
        CType(gridTitles, System.ComponentModel.ISupportInitialize).EndInit()
        TitlesContextMenu.ResumeLayout(False)
        CType(gvTitles, System.ComponentModel.ISupportInitialize).EndInit()
        BirthDeathPanel.ResumeLayout(False)
        BirthDeathHeader.ResumeLayout(False)
        CType(BirthDeathGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BirthDeathGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        pnlNavbar.ResumeLayout(False)
        pnlWorkflow.ResumeLayout(False)
        headWorkflow.ResumeLayout(False)
        CType(gridWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(gvWorkflow, System.ComponentModel.ISupportInitialize).EndInit()
        FormContainer.ResumeLayout(False)
        pnlERecording.ResumeLayout(False)
        headeRecording.ResumeLayout(False)
        CType(BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub
End Class
