Partial Class frmDocument
    Inherits DocuproFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me.imlMisc = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlThumbs = New System.Windows.Forms.Panel()
        Me.imlHighColor = New System.Windows.Forms.ImageList(Me.components)
        Me.cmRelatedDocs = New System.Windows.Forms.ContextMenu()
        Me.miRelatedOpen = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.miRelatedNew = New System.Windows.Forms.MenuItem()
        Me.miRelatedDelete = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.miRelatedPartialRelease = New System.Windows.Forms.MenuItem()
        Me.miRelatedFullRelease = New System.Windows.Forms.MenuItem()
        Me.hpMain = New System.Windows.Forms.HelpProvider()
        Me.splitMain = New System.Windows.Forms.SplitContainer()
        Me.RecordDatePicker = New DocuPro.CustomDatePicker()
        Me.DocumentDatePicker = New DocuPro.CustomDatePicker()
        Me.txtPages = New System.Windows.Forms.TextBox()
        Me.txtRecordTime = New System.Windows.Forms.TextBox()
        Me.btnMoreInstruments = New System.Windows.Forms.Button()
        Me.cboInstrument = New System.Windows.Forms.ComboBox()
        Me.txtDocID = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabSections = New DevExpress.XtraTab.XtraTabControl()
        Me.tabMain = New DevExpress.XtraTab.XtraTabPage()
        Me.BookPageLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.VolCertLabel = New System.Windows.Forms.Label()
        Me.VolCertTextBox = New System.Windows.Forms.TextBox()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.PageLabel = New System.Windows.Forms.Label()
        Me.BookLabel = New System.Windows.Forms.Label()
        Me.txtBook = New System.Windows.Forms.TextBox()
        Me.txtReleasedBy = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ValidatedDatePicker = New DocuPro.CustomDatePicker()
        Me.ReturnedDatePicker = New DocuPro.CustomDatePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtClasses = New System.Windows.Forms.TextBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnMoreClasses = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtConsideration = New System.Windows.Forms.TextBox()
        Me.txtFileNumber = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pleGrantees = New DocuPro.PartyListEdit()
        Me.pleGrantors = New DocuPro.PartyListEdit()
        Me.tabFees = New DevExpress.XtraTab.XtraTabPage()
        Me.lblAmountPaid = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblTotalFees = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.linkViewReceipt = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtReceivedFrom = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ReturnLabelsBatchCheckBox = New System.Windows.Forms.CheckBox()
        Me.btnEditReturnTo = New System.Windows.Forms.Button()
        Me.lblReturnTo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lvwFees = New System.Windows.Forms.ListView()
        Me.Item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fee = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabRelating = New DevExpress.XtraTab.XtraTabPage()
        Me.lblRelatedFromCount = New System.Windows.Forms.Label()
        Me.lblRelatedToCount = New System.Windows.Forms.Label()
        Me.btnRelatedNew = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRelatedDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRelatedEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRelatedMoveDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRelatedMoveUp = New DevExpress.XtraEditors.SimpleButton()
        Me.lvwRelateFrom = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VolCertRelatesFromColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BookFromColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PageFromColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvwRelateTo = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VolCertRelatesToColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BookToColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PageToColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabLegal = New DevExpress.XtraTab.XtraTabPage()
        Me.SearchGovernmentLotsButton = New System.Windows.Forms.Button()
        Me.SubdivisionAliasPictureBox = New System.Windows.Forms.PictureBox()
        Me.btnSubdivisionInfo = New System.Windows.Forms.Button()
        Me.txtSelectedLegal = New DevExpress.XtraEditors.ButtonEdit()
        Me.chkHoldLegals = New System.Windows.Forms.CheckBox()
        Me.lvwLegals = New System.Windows.Forms.ListView()
        Me.chCity = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSub = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chLot = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chBlock = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chTwp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chRge = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSec = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AbstractNumberColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SurveyNameColumnHeader = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chLegal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCustom1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCustom2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chCustom3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chNotes = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chSort = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtLegalNotes = New System.Windows.Forms.TextBox()
        Me.txtCustom3 = New System.Windows.Forms.TextBox()
        Me.txtCustom2 = New System.Windows.Forms.TextBox()
        Me.txtCustom1 = New System.Windows.Forms.TextBox()
        Me.txtLegal = New System.Windows.Forms.TextBox()
        Me.txtSec = New System.Windows.Forms.TextBox()
        Me.txtRge = New System.Windows.Forms.TextBox()
        Me.txtTwp = New System.Windows.Forms.TextBox()
        Me.txtBlock = New System.Windows.Forms.TextBox()
        Me.txtLotEnd = New System.Windows.Forms.TextBox()
        Me.txtLot = New System.Windows.Forms.TextBox()
        Me.cboSubdiv = New System.Windows.Forms.ComboBox()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.btnLegalCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalMoveDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalMoveUp = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLegalNew = New DevExpress.XtraEditors.SimpleButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblCustom3 = New System.Windows.Forms.Label()
        Me.lblCustom2 = New System.Windows.Forms.Label()
        Me.lblCustom1 = New System.Windows.Forms.Label()
        Me.LegalLabel = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lglGrid = New DocuPro.ctlLegalGrid()
        Me.LegalCityReadOnlyTextBox = New System.Windows.Forms.TextBox()
        Me.LegalSubdivisionReadOnlyTextBox = New System.Windows.Forms.TextBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblSubdivision = New System.Windows.Forms.Label()
        Me.AbstractNumberTextBox = New System.Windows.Forms.TextBox()
        Me.SurveyNameTextBox = New System.Windows.Forms.TextBox()
        Me.lblTRS2 = New System.Windows.Forms.Label()
        Me.lblTRS1 = New System.Windows.Forms.Label()
        Me.lblTRS3 = New System.Windows.Forms.Label()
        Me.tabExtended = New DevExpress.XtraTab.XtraTabPage()
        Me.gcFields = New DevExpress.XtraGrid.GridControl()
        Me.gvFields = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcolFieldID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolFieldName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolFieldValue = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcolFieldType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.riText = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.riCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.riDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.riCombo = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.tabAssessors = New DevExpress.XtraTab.XtraTabPage()
        Me.btnAddAssessor = New System.Windows.Forms.Button()
        Me.btnEditAssessor = New System.Windows.Forms.Button()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.lblAssessorCount = New System.Windows.Forms.Label()
        Me.linkSelectNoneAssessors = New System.Windows.Forms.LinkLabel()
        Me.linkSelectAllAssessors = New System.Windows.Forms.LinkLabel()
        Me.txtAssessorTo = New DevExpress.XtraEditors.TextEdit()
        Me.txtAssessorFrom = New DevExpress.XtraEditors.TextEdit()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnDeleteAssessor = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lvwAssessors = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabCollateral = New DevExpress.XtraTab.XtraTabPage()
        Me.btnEditCollateral = New System.Windows.Forms.Button()
        Me.txtCollateralYear = New DevExpress.XtraEditors.TextEdit()
        Me.linkClearCollateral = New System.Windows.Forms.LinkLabel()
        Me.linkSelectAllCollateral = New System.Windows.Forms.LinkLabel()
        Me.lvwCollateral = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDeleteCollateral = New System.Windows.Forms.Button()
        Me.txtCollateralNotes = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCollateralVIN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCollateralMake = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnAddCollateral = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tabBirth = New DevExpress.XtraTab.XtraTabPage()
        Me.BirthFathersNameTextBox = New System.Windows.Forms.TextBox()
        Me.BirthMothersNameTextBox = New System.Windows.Forms.TextBox()
        Me.BirthCountyTextBox = New System.Windows.Forms.TextBox()
        Me.BirthCityTextBox = New System.Windows.Forms.TextBox()
        Me.BirthNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BirthMaleRadioButton = New System.Windows.Forms.RadioButton()
        Me.BirthFemaleRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.BirthDatePicker = New DocuPro.CustomDatePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tabDeath = New DevExpress.XtraTab.XtraTabPage()
        Me.DeathSSNTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.DeathFathersNameTextBox = New System.Windows.Forms.TextBox()
        Me.DeathMothersNameTextBox = New System.Windows.Forms.TextBox()
        Me.DeathDeathDatePicker = New DocuPro.CustomDatePicker()
        Me.DeathBirthDatePicker = New DocuPro.CustomDatePicker()
        Me.DeathNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.DeathReturnEditButton = New System.Windows.Forms.Button()
        Me.DeathReturnToLabel = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DeathFemaleRadioButton = New System.Windows.Forms.RadioButton()
        Me.DeathMaleRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.splitImaging = New System.Windows.Forms.SplitContainer()
        Me.ImageControl = New DocuPro.DocImageControl()
        Me.NonValidatedPictureBox = New System.Windows.Forms.PictureBox()
        Me.tvThumbs = New Atalasoft.Imaging.WinControls.ThumbnailView()
        Me.cmThumbs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tbbThumbInsertBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbbThumbInsertAfter = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbbThumbReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbbThumbSetType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbbThumbDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMoveImageDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMoveImageUp = New DevExpress.XtraEditors.SimpleButton()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.mnuDocument = New DevExpress.XtraBars.BarSubItem()
        Me.tbbChangeDepartment = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbCopyFields = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbDeleteDoc = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbScanMenu = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbViewDetails = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuDirectIndexing = New DevExpress.XtraBars.BarSubItem()
        Me.tbbDIIncrementDocNum = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbDIRememberRecDate = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbShowAnnotations = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuReports = New DevExpress.XtraBars.BarSubItem()
        Me.tbbPT55Report = New DevExpress.XtraBars.BarButtonItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.tbbUnlock = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbSave = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbSaveAndNew = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbSaveAndNext = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbCancel = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbEmail = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbLabels = New DevExpress.XtraBars.BarButtonItem()
        Me.popLabels = New DevExpress.XtraBars.PopupMenu()
        Me.blLabels = New DevExpress.XtraBars.BarListItem()
        Me.tbbScan = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbThumbnails = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbDetachViewer = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbNavFirst = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbNavPrev = New DevExpress.XtraBars.BarButtonItem()
        Me.cboNavType = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.tbbNavNext = New DevExpress.XtraBars.BarButtonItem()
        Me.tbbNavLast = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.LegalContextMenu = New System.Windows.Forms.ContextMenu()
        Me.LegalInsertBeforeMenuItem = New System.Windows.Forms.MenuItem()
        Me.LegalInsertAfterMenuItem = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.LegalEditMenuItem = New System.Windows.Forms.MenuItem()
        Me.LegalDeleteMenuItem = New System.Windows.Forms.MenuItem()
        Me.LegalAddNewMenuItem = New System.Windows.Forms.MenuItem()
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        CType(Me.tabSections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSections.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.BookPageLayoutPanel.SuspendLayout()
        Me.tabFees.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabRelating.SuspendLayout()
        Me.tabLegal.SuspendLayout()
        CType(Me.SubdivisionAliasPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSelectedLegal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtended.SuspendLayout()
        CType(Me.gcFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.riCombo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAssessors.SuspendLayout()
        CType(Me.txtAssessorTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssessorFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCollateral.SuspendLayout()
        CType(Me.txtCollateralYear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabBirth.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabDeath.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.splitImaging, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitImaging.Panel1.SuspendLayout()
        Me.splitImaging.Panel2.SuspendLayout()
        Me.splitImaging.SuspendLayout()
        CType(Me.NonValidatedPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmThumbs.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imlMisc
        '
        Me.imlMisc.ImageStream = CType(resources.GetObject("imlMisc.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMisc.TransparentColor = System.Drawing.Color.Magenta
        Me.imlMisc.Images.SetKeyName(0, "")
        Me.imlMisc.Images.SetKeyName(1, "")
        Me.imlMisc.Images.SetKeyName(2, "")
        Me.imlMisc.Images.SetKeyName(3, "up")
        Me.imlMisc.Images.SetKeyName(4, "down")
        Me.imlMisc.Images.SetKeyName(5, "blank")
        '
        'pnlThumbs
        '
        Me.pnlThumbs.Location = New System.Drawing.Point(682, 404)
        Me.pnlThumbs.Name = "pnlThumbs"
        Me.pnlThumbs.Size = New System.Drawing.Size(200, 160)
        Me.pnlThumbs.TabIndex = 8
        '
        'imlHighColor
        '
        Me.imlHighColor.ImageStream = CType(resources.GetObject("imlHighColor.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlHighColor.TransparentColor = System.Drawing.Color.Transparent
        Me.imlHighColor.Images.SetKeyName(0, "")
        Me.imlHighColor.Images.SetKeyName(1, "")
        Me.imlHighColor.Images.SetKeyName(2, "")
        Me.imlHighColor.Images.SetKeyName(3, "")
        Me.imlHighColor.Images.SetKeyName(4, "")
        Me.imlHighColor.Images.SetKeyName(5, "")
        '
        'cmRelatedDocs
        '
        Me.cmRelatedDocs.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miRelatedOpen, Me.MenuItem4, Me.miRelatedNew, Me.miRelatedDelete, Me.MenuItem1, Me.miRelatedPartialRelease, Me.miRelatedFullRelease})
        '
        'miRelatedOpen
        '
        Me.miRelatedOpen.DefaultItem = True
        Me.miRelatedOpen.Index = 0
        Me.miRelatedOpen.Text = "Open Document"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'miRelatedNew
        '
        Me.miRelatedNew.Index = 2
        Me.miRelatedNew.Text = "New Related Document..."
        '
        'miRelatedDelete
        '
        Me.miRelatedDelete.Index = 3
        Me.miRelatedDelete.Text = "Delete"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 4
        Me.MenuItem1.Text = "-"
        '
        'miRelatedPartialRelease
        '
        Me.miRelatedPartialRelease.Index = 5
        Me.miRelatedPartialRelease.Text = "Partial Release"
        '
        'miRelatedFullRelease
        '
        Me.miRelatedFullRelease.Index = 6
        Me.miRelatedFullRelease.Text = "Full Release"
        '
        'splitMain
        '
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMain.Location = New System.Drawing.Point(0, 49)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.RecordDatePicker)
        Me.splitMain.Panel1.Controls.Add(Me.DocumentDatePicker)
        Me.splitMain.Panel1.Controls.Add(Me.txtPages)
        Me.splitMain.Panel1.Controls.Add(Me.txtRecordTime)
        Me.splitMain.Panel1.Controls.Add(Me.btnMoreInstruments)
        Me.splitMain.Panel1.Controls.Add(Me.cboInstrument)
        Me.splitMain.Panel1.Controls.Add(Me.txtDocID)
        Me.splitMain.Panel1.Controls.Add(Me.Label8)
        Me.splitMain.Panel1.Controls.Add(Me.Label7)
        Me.splitMain.Panel1.Controls.Add(Me.Label6)
        Me.splitMain.Panel1.Controls.Add(Me.Label5)
        Me.splitMain.Panel1.Controls.Add(Me.Label4)
        Me.splitMain.Panel1.Controls.Add(Me.Label3)
        Me.splitMain.Panel1.Controls.Add(Me.tabSections)
        Me.splitMain.Panel1MinSize = 400
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.splitImaging)
        Me.splitMain.Size = New System.Drawing.Size(990, 527)
        Me.splitMain.SplitterDistance = 402
        Me.splitMain.TabIndex = 0
        Me.splitMain.TabStop = False
        '
        'RecordDatePicker
        '
        Me.RecordDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordDatePicker.Date = Nothing
        Me.RecordDatePicker.DefaultDate = Nothing
        Me.RecordDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordDatePicker.Location = New System.Drawing.Point(116, 71)
        Me.RecordDatePicker.Name = "RecordDatePicker"
        Me.RecordDatePicker.Size = New System.Drawing.Size(98, 20)
        Me.RecordDatePicker.TabIndex = 8
        '
        'DocumentDatePicker
        '
        Me.DocumentDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DocumentDatePicker.Date = Nothing
        Me.DocumentDatePicker.DefaultDate = Nothing
        Me.DocumentDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentDatePicker.Location = New System.Drawing.Point(12, 71)
        Me.DocumentDatePicker.Name = "DocumentDatePicker"
        Me.DocumentDatePicker.Size = New System.Drawing.Size(98, 20)
        Me.DocumentDatePicker.TabIndex = 6
        '
        'txtPages
        '
        Me.txtPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPages.Location = New System.Drawing.Point(300, 71)
        Me.txtPages.MaxLength = 5
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Size = New System.Drawing.Size(96, 20)
        Me.txtPages.TabIndex = 12
        '
        'txtRecordTime
        '
        Me.txtRecordTime.Location = New System.Drawing.Point(220, 71)
        Me.txtRecordTime.MaxLength = 8
        Me.txtRecordTime.Name = "txtRecordTime"
        Me.txtRecordTime.Size = New System.Drawing.Size(74, 20)
        Me.txtRecordTime.TabIndex = 10
        '
        'btnMoreInstruments
        '
        Me.btnMoreInstruments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoreInstruments.Location = New System.Drawing.Point(371, 26)
        Me.btnMoreInstruments.Name = "btnMoreInstruments"
        Me.btnMoreInstruments.Size = New System.Drawing.Size(25, 23)
        Me.btnMoreInstruments.TabIndex = 4
        Me.btnMoreInstruments.Text = "..."
        Me.btnMoreInstruments.UseVisualStyleBackColor = True
        '
        'cboInstrument
        '
        Me.cboInstrument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboInstrument.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboInstrument.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboInstrument.Location = New System.Drawing.Point(116, 27)
        Me.cboInstrument.MaxLength = 50
        Me.cboInstrument.Name = "cboInstrument"
        Me.cboInstrument.Size = New System.Drawing.Size(249, 21)
        Me.cboInstrument.TabIndex = 3
        '
        'txtDocID
        '
        Me.txtDocID.Location = New System.Drawing.Point(12, 28)
        Me.txtDocID.MaxLength = 20
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Size = New System.Drawing.Size(98, 20)
        Me.txtDocID.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(297, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Pages:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(217, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Record Time:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(113, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Record Date:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Document Date:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Instrument:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Document #:"
        '
        'tabSections
        '
        Me.tabSections.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSections.Location = New System.Drawing.Point(12, 97)
        Me.tabSections.Name = "tabSections"
        Me.tabSections.SelectedTabPage = Me.tabMain
        Me.tabSections.Size = New System.Drawing.Size(384, 421)
        Me.tabSections.TabIndex = 13
        Me.tabSections.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabMain, Me.tabFees, Me.tabRelating, Me.tabLegal, Me.tabExtended, Me.tabAssessors, Me.tabCollateral, Me.tabBirth, Me.tabDeath})
        Me.tabSections.Text = "XtraTabControl1"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.BookPageLayoutPanel)
        Me.tabMain.Controls.Add(Me.ValidatedDatePicker)
        Me.tabMain.Controls.Add(Me.ReturnedDatePicker)
        Me.tabMain.Controls.Add(Me.Label18)
        Me.tabMain.Controls.Add(Me.Label17)
        Me.tabMain.Controls.Add(Me.txtClasses)
        Me.tabMain.Controls.Add(Me.txtNotes)
        Me.tabMain.Controls.Add(Me.btnMoreClasses)
        Me.tabMain.Controls.Add(Me.txtDescription)
        Me.tabMain.Controls.Add(Me.txtConsideration)
        Me.tabMain.Controls.Add(Me.txtFileNumber)
        Me.tabMain.Controls.Add(Me.Label16)
        Me.tabMain.Controls.Add(Me.Label15)
        Me.tabMain.Controls.Add(Me.Label14)
        Me.tabMain.Controls.Add(Me.Label13)
        Me.tabMain.Controls.Add(Me.Label12)
        Me.tabMain.Controls.Add(Me.pleGrantees)
        Me.tabMain.Controls.Add(Me.pleGrantors)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(376, 393)
        Me.tabMain.Text = "Main"
        '
        'BookPageLayoutPanel
        '
        Me.BookPageLayoutPanel.ColumnCount = 4
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertLabel, 1, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertTextBox, 1, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtPage, 3, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.PageLabel, 3, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.BookLabel, 2, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtBook, 2, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.txtReleasedBy, 0, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.Label9, 0, 0)
        Me.BookPageLayoutPanel.Location = New System.Drawing.Point(0, 219)
        Me.BookPageLayoutPanel.Name = "BookPageLayoutPanel"
        Me.BookPageLayoutPanel.RowCount = 2
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.BookPageLayoutPanel.Size = New System.Drawing.Size(371, 40)
        Me.BookPageLayoutPanel.TabIndex = 2
        '
        'VolCertLabel
        '
        Me.VolCertLabel.AutoSize = True
        Me.VolCertLabel.Location = New System.Drawing.Point(146, 0)
        Me.VolCertLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.VolCertLabel.Name = "VolCertLabel"
        Me.VolCertLabel.Size = New System.Drawing.Size(45, 13)
        Me.VolCertLabel.TabIndex = 24
        Me.VolCertLabel.Text = "Volume:"
        '
        'VolCertTextBox
        '
        Me.VolCertTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.VolCertTextBox.Location = New System.Drawing.Point(149, 19)
        Me.VolCertTextBox.MaxLength = 10
        Me.VolCertTextBox.Name = "VolCertTextBox"
        Me.VolCertTextBox.Size = New System.Drawing.Size(69, 20)
        Me.VolCertTextBox.TabIndex = 4
        '
        'txtPage
        '
        Me.txtPage.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtPage.Location = New System.Drawing.Point(299, 19)
        Me.txtPage.MaxLength = 10
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Size = New System.Drawing.Size(69, 20)
        Me.txtPage.TabIndex = 7
        '
        'PageLabel
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(296, 0)
        Me.PageLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.PageLabel.Name = "PageLabel"
        Me.PageLabel.Size = New System.Drawing.Size(35, 13)
        Me.PageLabel.TabIndex = 6
        Me.PageLabel.Text = "Page:"
        '
        'BookLabel
        '
        Me.BookLabel.AutoSize = True
        Me.BookLabel.Location = New System.Drawing.Point(221, 0)
        Me.BookLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BookLabel.Name = "BookLabel"
        Me.BookLabel.Size = New System.Drawing.Size(35, 13)
        Me.BookLabel.TabIndex = 4
        Me.BookLabel.Text = "Book:"
        '
        'txtBook
        '
        Me.txtBook.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBook.Location = New System.Drawing.Point(224, 19)
        Me.txtBook.MaxLength = 10
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Size = New System.Drawing.Size(69, 20)
        Me.txtBook.TabIndex = 5
        '
        'txtReleasedBy
        '
        Me.txtReleasedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtReleasedBy.Location = New System.Drawing.Point(3, 19)
        Me.txtReleasedBy.Name = "txtReleasedBy"
        Me.txtReleasedBy.ReadOnly = True
        Me.txtReleasedBy.Size = New System.Drawing.Size(140, 20)
        Me.txtReleasedBy.TabIndex = 3
        Me.txtReleasedBy.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Released By:"
        '
        'ValidatedDatePicker
        '
        Me.ValidatedDatePicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValidatedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ValidatedDatePicker.Date = Nothing
        Me.ValidatedDatePicker.DefaultDate = Nothing
        Me.ValidatedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidatedDatePicker.Location = New System.Drawing.Point(282, 369)
        Me.ValidatedDatePicker.Name = "ValidatedDatePicker"
        Me.ValidatedDatePicker.Size = New System.Drawing.Size(86, 20)
        Me.ValidatedDatePicker.TabIndex = 22
        '
        'ReturnedDatePicker
        '
        Me.ReturnedDatePicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ReturnedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ReturnedDatePicker.Date = Nothing
        Me.ReturnedDatePicker.DefaultDate = Nothing
        Me.ReturnedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnedDatePicker.Location = New System.Drawing.Point(192, 369)
        Me.ReturnedDatePicker.Name = "ReturnedDatePicker"
        Me.ReturnedDatePicker.Size = New System.Drawing.Size(86, 20)
        Me.ReturnedDatePicker.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(281, 353)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Validated:"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(189, 352)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Returned:"
        '
        'txtClasses
        '
        Me.txtClasses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClasses.Location = New System.Drawing.Point(3, 369)
        Me.txtClasses.Name = "txtClasses"
        Me.txtClasses.ReadOnly = True
        Me.txtClasses.Size = New System.Drawing.Size(157, 20)
        Me.txtClasses.TabIndex = 17
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(3, 325)
        Me.txtNotes.MaxLength = 4096
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(365, 20)
        Me.txtNotes.TabIndex = 15
        '
        'btnMoreClasses
        '
        Me.btnMoreClasses.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoreClasses.Location = New System.Drawing.Point(163, 368)
        Me.btnMoreClasses.Name = "btnMoreClasses"
        Me.btnMoreClasses.Size = New System.Drawing.Size(26, 22)
        Me.btnMoreClasses.TabIndex = 18
        Me.btnMoreClasses.Text = "..."
        Me.btnMoreClasses.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(171, 282)
        Me.txtDescription.MaxLength = 40
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(197, 20)
        Me.txtDescription.TabIndex = 13
        '
        'txtConsideration
        '
        Me.txtConsideration.Location = New System.Drawing.Point(76, 282)
        Me.txtConsideration.MaxLength = 20
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.Size = New System.Drawing.Size(92, 20)
        Me.txtConsideration.TabIndex = 11
        '
        'txtFileNumber
        '
        Me.txtFileNumber.Location = New System.Drawing.Point(3, 282)
        Me.txtFileNumber.MaxLength = 20
        Me.txtFileNumber.Name = "txtFileNumber"
        Me.txtFileNumber.Size = New System.Drawing.Size(67, 20)
        Me.txtFileNumber.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(0, 353)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Classes:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(0, 309)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Notes:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(168, 266)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Description:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(73, 266)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Consideration:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(0, 266)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "File Number:"
        '
        'pleGrantees
        '
        Me.pleGrantees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pleGrantees.Caption = "Grantees"
        Me.pleGrantees.Enabled = False
        Me.pleGrantees.Location = New System.Drawing.Point(3, 110)
        Me.pleGrantees.Name = "pleGrantees"
        Me.pleGrantees.Size = New System.Drawing.Size(370, 101)
        Me.pleGrantees.TabIndex = 1
        Me.pleGrantees.UseAutoLookup = False
        '
        'pleGrantors
        '
        Me.pleGrantors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pleGrantors.Caption = "Grantors"
        Me.pleGrantors.Enabled = False
        Me.pleGrantors.Location = New System.Drawing.Point(3, 3)
        Me.pleGrantors.Name = "pleGrantors"
        Me.pleGrantors.Size = New System.Drawing.Size(370, 101)
        Me.pleGrantors.TabIndex = 0
        Me.pleGrantors.UseAutoLookup = False
        '
        'tabFees
        '
        Me.tabFees.Controls.Add(Me.lblAmountPaid)
        Me.tabFees.Controls.Add(Me.Label27)
        Me.tabFees.Controls.Add(Me.lblTotalFees)
        Me.tabFees.Controls.Add(Me.Label23)
        Me.tabFees.Controls.Add(Me.linkViewReceipt)
        Me.tabFees.Controls.Add(Me.GroupBox3)
        Me.tabFees.Controls.Add(Me.GroupBox2)
        Me.tabFees.Controls.Add(Me.GroupBox1)
        Me.tabFees.Controls.Add(Me.lvwFees)
        Me.tabFees.Name = "tabFees"
        Me.tabFees.Size = New System.Drawing.Size(376, 393)
        Me.tabFees.Text = "Fees"
        '
        'lblAmountPaid
        '
        Me.lblAmountPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAmountPaid.Location = New System.Drawing.Point(96, 69)
        Me.lblAmountPaid.Name = "lblAmountPaid"
        Me.lblAmountPaid.Size = New System.Drawing.Size(120, 13)
        Me.lblAmountPaid.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 69)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Amount Paid:"
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalFees.Location = New System.Drawing.Point(96, 51)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.Size = New System.Drawing.Size(120, 13)
        Me.lblTotalFees.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Total Fees:"
        '
        'linkViewReceipt
        '
        Me.linkViewReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkViewReceipt.Location = New System.Drawing.Point(285, 46)
        Me.linkViewReceipt.Name = "linkViewReceipt"
        Me.linkViewReceipt.Size = New System.Drawing.Size(88, 16)
        Me.linkViewReceipt.TabIndex = 1
        Me.linkViewReceipt.TabStop = True
        Me.linkViewReceipt.Text = "&View Receipt..."
        Me.linkViewReceipt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtReceivedFrom)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 323)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(370, 66)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Received From"
        '
        'txtReceivedFrom
        '
        Me.txtReceivedFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReceivedFrom.Location = New System.Drawing.Point(14, 28)
        Me.txtReceivedFrom.MaxLength = 50
        Me.txtReceivedFrom.Name = "txtReceivedFrom"
        Me.txtReceivedFrom.Size = New System.Drawing.Size(340, 20)
        Me.txtReceivedFrom.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ReturnLabelsBatchCheckBox)
        Me.GroupBox2.Controls.Add(Me.btnEditReturnTo)
        Me.GroupBox2.Controls.Add(Me.lblReturnTo)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 207)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(370, 107)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Return To"
        '
        'ReturnLabelsBatchCheckBox
        '
        Me.ReturnLabelsBatchCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReturnLabelsBatchCheckBox.AutoSize = True
        Me.ReturnLabelsBatchCheckBox.Location = New System.Drawing.Point(33, 82)
        Me.ReturnLabelsBatchCheckBox.Name = "ReturnLabelsBatchCheckBox"
        Me.ReturnLabelsBatchCheckBox.Size = New System.Drawing.Size(199, 17)
        Me.ReturnLabelsBatchCheckBox.TabIndex = 36
        Me.ReturnLabelsBatchCheckBox.Text = "Print Return Labels in Batch Process"
        Me.ReturnLabelsBatchCheckBox.UseVisualStyleBackColor = True
        '
        'btnEditReturnTo
        '
        Me.btnEditReturnTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditReturnTo.Location = New System.Drawing.Point(289, 78)
        Me.btnEditReturnTo.Name = "btnEditReturnTo"
        Me.btnEditReturnTo.Size = New System.Drawing.Size(75, 23)
        Me.btnEditReturnTo.TabIndex = 1
        Me.btnEditReturnTo.Text = "Edit..."
        Me.btnEditReturnTo.UseVisualStyleBackColor = True
        '
        'lblReturnTo
        '
        Me.lblReturnTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReturnTo.Location = New System.Drawing.Point(16, 24)
        Me.lblReturnTo.Name = "lblReturnTo"
        Me.lblReturnTo.Size = New System.Drawing.Size(338, 56)
        Me.lblReturnTo.TabIndex = 0
        Me.lblReturnTo.UseMnemonic = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblCustomer)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(370, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer"
        '
        'lblCustomer
        '
        Me.lblCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomer.Location = New System.Drawing.Point(16, 24)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(338, 56)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.UseMnemonic = False
        '
        'lvwFees
        '
        Me.lvwFees.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFees.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.Fee})
        Me.lvwFees.GridLines = True
        Me.lvwFees.Location = New System.Drawing.Point(3, 3)
        Me.lvwFees.Name = "lvwFees"
        Me.lvwFees.Size = New System.Drawing.Size(370, 40)
        Me.lvwFees.TabIndex = 0
        Me.lvwFees.UseCompatibleStateImageBehavior = False
        Me.lvwFees.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Item"
        Me.Item.Width = 165
        '
        'Fee
        '
        Me.Fee.Text = "Fee"
        Me.Fee.Width = 90
        '
        'tabRelating
        '
        Me.tabRelating.Controls.Add(Me.lblRelatedFromCount)
        Me.tabRelating.Controls.Add(Me.lblRelatedToCount)
        Me.tabRelating.Controls.Add(Me.btnRelatedNew)
        Me.tabRelating.Controls.Add(Me.btnRelatedDelete)
        Me.tabRelating.Controls.Add(Me.btnRelatedEdit)
        Me.tabRelating.Controls.Add(Me.btnRelatedMoveDown)
        Me.tabRelating.Controls.Add(Me.btnRelatedMoveUp)
        Me.tabRelating.Controls.Add(Me.lvwRelateFrom)
        Me.tabRelating.Controls.Add(Me.Label2)
        Me.tabRelating.Controls.Add(Me.Label1)
        Me.tabRelating.Controls.Add(Me.lvwRelateTo)
        Me.tabRelating.Name = "tabRelating"
        Me.tabRelating.Size = New System.Drawing.Size(376, 393)
        Me.tabRelating.Text = "Relating"
        '
        'lblRelatedFromCount
        '
        Me.lblRelatedFromCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRelatedFromCount.Location = New System.Drawing.Point(4, 368)
        Me.lblRelatedFromCount.Name = "lblRelatedFromCount"
        Me.lblRelatedFromCount.Size = New System.Drawing.Size(90, 23)
        Me.lblRelatedFromCount.TabIndex = 9
        '
        'lblRelatedToCount
        '
        Me.lblRelatedToCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRelatedToCount.Location = New System.Drawing.Point(4, 118)
        Me.lblRelatedToCount.Name = "lblRelatedToCount"
        Me.lblRelatedToCount.Size = New System.Drawing.Size(90, 23)
        Me.lblRelatedToCount.TabIndex = 8
        '
        'btnRelatedNew
        '
        Me.btnRelatedNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedNew.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedNew.Image = CType(resources.GetObject("btnRelatedNew.Image"), System.Drawing.Image)
        Me.btnRelatedNew.Location = New System.Drawing.Point(100, 118)
        Me.btnRelatedNew.Name = "btnRelatedNew"
        Me.btnRelatedNew.Size = New System.Drawing.Size(68, 23)
        Me.btnRelatedNew.TabIndex = 2
        Me.btnRelatedNew.Text = "&Add..."
        '
        'btnRelatedDelete
        '
        Me.btnRelatedDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedDelete.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedDelete.Image = CType(resources.GetObject("btnRelatedDelete.Image"), System.Drawing.Image)
        Me.btnRelatedDelete.Location = New System.Drawing.Point(249, 118)
        Me.btnRelatedDelete.Name = "btnRelatedDelete"
        Me.btnRelatedDelete.Size = New System.Drawing.Size(59, 23)
        Me.btnRelatedDelete.TabIndex = 4
        Me.btnRelatedDelete.Text = "De&lete"
        '
        'btnRelatedEdit
        '
        Me.btnRelatedEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedEdit.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedEdit.Image = CType(resources.GetObject("btnRelatedEdit.Image"), System.Drawing.Image)
        Me.btnRelatedEdit.Location = New System.Drawing.Point(175, 118)
        Me.btnRelatedEdit.Name = "btnRelatedEdit"
        Me.btnRelatedEdit.Size = New System.Drawing.Size(68, 23)
        Me.btnRelatedEdit.TabIndex = 3
        Me.btnRelatedEdit.Text = "&Edit..."
        '
        'btnRelatedMoveDown
        '
        Me.btnRelatedMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedMoveDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedMoveDown.Image = CType(resources.GetObject("btnRelatedMoveDown.Image"), System.Drawing.Image)
        Me.btnRelatedMoveDown.Location = New System.Drawing.Point(344, 118)
        Me.btnRelatedMoveDown.Name = "btnRelatedMoveDown"
        Me.btnRelatedMoveDown.Size = New System.Drawing.Size(24, 23)
        Me.btnRelatedMoveDown.TabIndex = 6
        Me.btnRelatedMoveDown.ToolTip = "Move Down"
        '
        'btnRelatedMoveUp
        '
        Me.btnRelatedMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedMoveUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedMoveUp.Image = CType(resources.GetObject("btnRelatedMoveUp.Image"), System.Drawing.Image)
        Me.btnRelatedMoveUp.Location = New System.Drawing.Point(314, 118)
        Me.btnRelatedMoveUp.Name = "btnRelatedMoveUp"
        Me.btnRelatedMoveUp.Size = New System.Drawing.Size(24, 23)
        Me.btnRelatedMoveUp.TabIndex = 5
        Me.btnRelatedMoveUp.ToolTip = "Move Up"
        '
        'lvwRelateFrom
        '
        Me.lvwRelateFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRelateFrom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.VolCertRelatesFromColumnHeader, Me.BookFromColumnHeader, Me.PageFromColumnHeader, Me.ColumnHeader8})
        Me.lvwRelateFrom.FullRowSelect = True
        Me.lvwRelateFrom.GridLines = True
        Me.lvwRelateFrom.HideSelection = False
        Me.lvwRelateFrom.Location = New System.Drawing.Point(4, 176)
        Me.lvwRelateFrom.Name = "lvwRelateFrom"
        Me.lvwRelateFrom.Size = New System.Drawing.Size(364, 187)
        Me.lvwRelateFrom.SmallImageList = Me.imlMisc
        Me.lvwRelateFrom.TabIndex = 7
        Me.lvwRelateFrom.UseCompatibleStateImageBehavior = False
        Me.lvwRelateFrom.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Document Number"
        Me.ColumnHeader5.Width = 110
        '
        'VolCertRelatesFromColumnHeader
        '
        Me.VolCertRelatesFromColumnHeader.Text = "Volume"
        '
        'BookFromColumnHeader
        '
        Me.BookFromColumnHeader.Text = "Book"
        '
        'PageFromColumnHeader
        '
        Me.PageFromColumnHeader.Text = "Page"
        Me.PageFromColumnHeader.Width = 45
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Instrument"
        Me.ColumnHeader8.Width = 150
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(3, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Relates from:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Relates to:"
        '
        'lvwRelateTo
        '
        Me.lvwRelateTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRelateTo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.VolCertRelatesToColumnHeader, Me.BookToColumnHeader, Me.PageToColumnHeader, Me.ColumnHeader4})
        Me.lvwRelateTo.FullRowSelect = True
        Me.lvwRelateTo.GridLines = True
        Me.lvwRelateTo.Location = New System.Drawing.Point(3, 20)
        Me.lvwRelateTo.Name = "lvwRelateTo"
        Me.lvwRelateTo.Size = New System.Drawing.Size(365, 92)
        Me.lvwRelateTo.SmallImageList = Me.imlMisc
        Me.lvwRelateTo.TabIndex = 1
        Me.lvwRelateTo.UseCompatibleStateImageBehavior = False
        Me.lvwRelateTo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Document Number"
        Me.ColumnHeader1.Width = 110
        '
        'VolCertRelatesToColumnHeader
        '
        Me.VolCertRelatesToColumnHeader.Text = "Volume"
        Me.VolCertRelatesToColumnHeader.Width = 50
        '
        'BookToColumnHeader
        '
        Me.BookToColumnHeader.Text = "Book"
        '
        'PageToColumnHeader
        '
        Me.PageToColumnHeader.Text = "Page"
        Me.PageToColumnHeader.Width = 45
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Instrument"
        Me.ColumnHeader4.Width = 150
        '
        'tabLegal
        '
        Me.tabLegal.Controls.Add(Me.SearchGovernmentLotsButton)
        Me.tabLegal.Controls.Add(Me.SubdivisionAliasPictureBox)
        Me.tabLegal.Controls.Add(Me.btnSubdivisionInfo)
        Me.tabLegal.Controls.Add(Me.txtSelectedLegal)
        Me.tabLegal.Controls.Add(Me.chkHoldLegals)
        Me.tabLegal.Controls.Add(Me.lvwLegals)
        Me.tabLegal.Controls.Add(Me.txtLegalNotes)
        Me.tabLegal.Controls.Add(Me.txtCustom3)
        Me.tabLegal.Controls.Add(Me.txtCustom2)
        Me.tabLegal.Controls.Add(Me.txtCustom1)
        Me.tabLegal.Controls.Add(Me.txtLegal)
        Me.tabLegal.Controls.Add(Me.txtSec)
        Me.tabLegal.Controls.Add(Me.txtRge)
        Me.tabLegal.Controls.Add(Me.txtTwp)
        Me.tabLegal.Controls.Add(Me.txtBlock)
        Me.tabLegal.Controls.Add(Me.txtLotEnd)
        Me.tabLegal.Controls.Add(Me.txtLot)
        Me.tabLegal.Controls.Add(Me.cboSubdiv)
        Me.tabLegal.Controls.Add(Me.cboCity)
        Me.tabLegal.Controls.Add(Me.btnLegalCancel)
        Me.tabLegal.Controls.Add(Me.btnLegalAdd)
        Me.tabLegal.Controls.Add(Me.btnLegalMoveDown)
        Me.tabLegal.Controls.Add(Me.btnLegalMoveUp)
        Me.tabLegal.Controls.Add(Me.btnLegalDelete)
        Me.tabLegal.Controls.Add(Me.btnLegalEdit)
        Me.tabLegal.Controls.Add(Me.btnLegalNew)
        Me.tabLegal.Controls.Add(Me.Label31)
        Me.tabLegal.Controls.Add(Me.Label30)
        Me.tabLegal.Controls.Add(Me.lblCustom3)
        Me.tabLegal.Controls.Add(Me.lblCustom2)
        Me.tabLegal.Controls.Add(Me.lblCustom1)
        Me.tabLegal.Controls.Add(Me.LegalLabel)
        Me.tabLegal.Controls.Add(Me.Label22)
        Me.tabLegal.Controls.Add(Me.Label21)
        Me.tabLegal.Controls.Add(Me.lglGrid)
        Me.tabLegal.Controls.Add(Me.LegalCityReadOnlyTextBox)
        Me.tabLegal.Controls.Add(Me.LegalSubdivisionReadOnlyTextBox)
        Me.tabLegal.Controls.Add(Me.lblCity)
        Me.tabLegal.Controls.Add(Me.lblSubdivision)
        Me.tabLegal.Controls.Add(Me.AbstractNumberTextBox)
        Me.tabLegal.Controls.Add(Me.SurveyNameTextBox)
        Me.tabLegal.Controls.Add(Me.lblTRS2)
        Me.tabLegal.Controls.Add(Me.lblTRS1)
        Me.tabLegal.Controls.Add(Me.lblTRS3)
        Me.tabLegal.Name = "tabLegal"
        Me.tabLegal.Size = New System.Drawing.Size(376, 393)
        Me.tabLegal.Text = "Legal"
        '
        'SearchGovernmentLotsButton
        '
        Me.SearchGovernmentLotsButton.Image = My.Resources.Resources.GovLotSearch
        Me.SearchGovernmentLotsButton.Location = New System.Drawing.Point(349, 64)
        Me.SearchGovernmentLotsButton.Name = "SearchGovernmentLotsButton"
        Me.SearchGovernmentLotsButton.Size = New System.Drawing.Size(24, 24)
        Me.SearchGovernmentLotsButton.TabIndex = 41
        Me.SearchGovernmentLotsButton.UseVisualStyleBackColor = True
        Me.SearchGovernmentLotsButton.Visible = False
        '
        'SubdivisionAliasPictureBox
        '
        Me.SubdivisionAliasPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SubdivisionAliasPictureBox.Image = My.Resources.Resources.RedExclamationBall
        Me.SubdivisionAliasPictureBox.Location = New System.Drawing.Point(218, 0)
        Me.SubdivisionAliasPictureBox.Name = "SubdivisionAliasPictureBox"
        Me.SubdivisionAliasPictureBox.Size = New System.Drawing.Size(16, 18)
        Me.SubdivisionAliasPictureBox.TabIndex = 39
        Me.SubdivisionAliasPictureBox.TabStop = False
        Me.SubdivisionAliasPictureBox.Visible = False
        '
        'btnSubdivisionInfo
        '
        Me.btnSubdivisionInfo.Location = New System.Drawing.Point(348, 18)
        Me.btnSubdivisionInfo.Name = "btnSubdivisionInfo"
        Me.btnSubdivisionInfo.Size = New System.Drawing.Size(25, 23)
        Me.btnSubdivisionInfo.TabIndex = 4
        Me.btnSubdivisionInfo.Text = "..."
        Me.btnSubdivisionInfo.UseVisualStyleBackColor = True
        '
        'txtSelectedLegal
        '
        Me.txtSelectedLegal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedLegal.EditValue = ""
        Me.txtSelectedLegal.Location = New System.Drawing.Point(3, 369)
        Me.txtSelectedLegal.Name = "txtSelectedLegal"
        Me.txtSelectedLegal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "Previous Legal", "Prev"), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right, "", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "Next Legal", "Next")})
        Me.txtSelectedLegal.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtSelectedLegal.Size = New System.Drawing.Size(366, 20)
        Me.txtSelectedLegal.TabIndex = 36
        '
        'chkHoldLegals
        '
        Me.chkHoldLegals.AutoSize = True
        Me.chkHoldLegals.Location = New System.Drawing.Point(264, 275)
        Me.chkHoldLegals.Name = "chkHoldLegals"
        Me.chkHoldLegals.Size = New System.Drawing.Size(107, 17)
        Me.chkHoldLegals.TabIndex = 35
        Me.chkHoldLegals.Text = "Hold Legal Fields"
        Me.chkHoldLegals.UseVisualStyleBackColor = True
        '
        'lvwLegals
        '
        Me.lvwLegals.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwLegals.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCity, Me.chSub, Me.chLot, Me.chBlock, Me.chTwp, Me.chRge, Me.chSec, Me.AbstractNumberColumnHeader, Me.SurveyNameColumnHeader, Me.chLegal, Me.chCustom1, Me.chCustom2, Me.chCustom3, Me.chNotes, Me.chSort})
        Me.lvwLegals.FullRowSelect = True
        Me.lvwLegals.GridLines = True
        Me.lvwLegals.HideSelection = False
        Me.lvwLegals.Location = New System.Drawing.Point(3, 298)
        Me.lvwLegals.Name = "lvwLegals"
        Me.lvwLegals.Size = New System.Drawing.Size(366, 32)
        Me.lvwLegals.TabIndex = 27
        Me.lvwLegals.UseCompatibleStateImageBehavior = False
        Me.lvwLegals.View = System.Windows.Forms.View.Details
        '
        'chCity
        '
        Me.chCity.Text = "City"
        '
        'chSub
        '
        Me.chSub.Text = "Subdivision"
        '
        'chLot
        '
        Me.chLot.Text = "Lot"
        '
        'chBlock
        '
        Me.chBlock.Text = "Block"
        '
        'chTwp
        '
        Me.chTwp.Text = "Twp"
        '
        'chRge
        '
        Me.chRge.Text = "Rge"
        '
        'chSec
        '
        Me.chSec.Text = "Sec"
        '
        'AbstractNumberColumnHeader
        '
        Me.AbstractNumberColumnHeader.DisplayIndex = 13
        Me.AbstractNumberColumnHeader.Text = "Abstract"
        '
        'SurveyNameColumnHeader
        '
        Me.SurveyNameColumnHeader.DisplayIndex = 14
        Me.SurveyNameColumnHeader.Text = "Survey"
        '
        'chLegal
        '
        Me.chLegal.DisplayIndex = 7
        Me.chLegal.Text = "Legal"
        '
        'chCustom1
        '
        Me.chCustom1.DisplayIndex = 8
        Me.chCustom1.Text = "Custom1"
        '
        'chCustom2
        '
        Me.chCustom2.DisplayIndex = 9
        Me.chCustom2.Text = "Custom2"
        '
        'chCustom3
        '
        Me.chCustom3.DisplayIndex = 10
        Me.chCustom3.Text = "Custom3"
        '
        'chNotes
        '
        Me.chNotes.DisplayIndex = 11
        Me.chNotes.Text = "Notes"
        '
        'chSort
        '
        Me.chSort.DisplayIndex = 12
        Me.chSort.Text = "Sort"
        '
        'txtLegalNotes
        '
        Me.txtLegalNotes.Location = New System.Drawing.Point(3, 220)
        Me.txtLegalNotes.MaxLength = 4096
        Me.txtLegalNotes.Multiline = True
        Me.txtLegalNotes.Name = "txtLegalNotes"
        Me.txtLegalNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLegalNotes.Size = New System.Drawing.Size(368, 49)
        Me.txtLegalNotes.TabIndex = 25
        '
        'txtCustom3
        '
        Me.txtCustom3.Location = New System.Drawing.Point(163, 163)
        Me.txtCustom3.MaxLength = 20
        Me.txtCustom3.Name = "txtCustom3"
        Me.txtCustom3.Size = New System.Drawing.Size(74, 20)
        Me.txtCustom3.TabIndex = 23
        '
        'txtCustom2
        '
        Me.txtCustom2.Location = New System.Drawing.Point(83, 163)
        Me.txtCustom2.MaxLength = 20
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(74, 20)
        Me.txtCustom2.TabIndex = 21
        '
        'txtCustom1
        '
        Me.txtCustom1.Location = New System.Drawing.Point(3, 163)
        Me.txtCustom1.MaxLength = 20
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(74, 20)
        Me.txtCustom1.TabIndex = 19
        '
        'txtLegal
        '
        Me.txtLegal.Location = New System.Drawing.Point(3, 115)
        Me.txtLegal.MaxLength = 1024
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.Size = New System.Drawing.Size(232, 20)
        Me.txtLegal.TabIndex = 16
        '
        'txtSec
        '
        Me.txtSec.Location = New System.Drawing.Point(303, 67)
        Me.txtSec.Name = "txtSec"
        Me.txtSec.Size = New System.Drawing.Size(70, 20)
        Me.txtSec.TabIndex = 14
        '
        'txtRge
        '
        Me.txtRge.Location = New System.Drawing.Point(229, 67)
        Me.txtRge.Name = "txtRge"
        Me.txtRge.Size = New System.Drawing.Size(68, 20)
        Me.txtRge.TabIndex = 12
        '
        'txtTwp
        '
        Me.txtTwp.Location = New System.Drawing.Point(155, 67)
        Me.txtTwp.Name = "txtTwp"
        Me.txtTwp.Size = New System.Drawing.Size(68, 20)
        Me.txtTwp.TabIndex = 10
        '
        'txtBlock
        '
        Me.txtBlock.Location = New System.Drawing.Point(91, 67)
        Me.txtBlock.MaxLength = 3
        Me.txtBlock.Name = "txtBlock"
        Me.txtBlock.Size = New System.Drawing.Size(48, 20)
        Me.txtBlock.TabIndex = 8
        '
        'txtLotEnd
        '
        Me.txtLotEnd.Location = New System.Drawing.Point(42, 67)
        Me.txtLotEnd.MaxLength = 10
        Me.txtLotEnd.Name = "txtLotEnd"
        Me.txtLotEnd.Size = New System.Drawing.Size(40, 20)
        Me.txtLotEnd.TabIndex = 6
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(3, 67)
        Me.txtLot.MaxLength = 10
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(40, 20)
        Me.txtLot.TabIndex = 5
        '
        'cboSubdiv
        '
        Me.cboSubdiv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboSubdiv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubdiv.DropDownWidth = 300
        Me.cboSubdiv.FormattingEnabled = True
        Me.cboSubdiv.Location = New System.Drawing.Point(155, 19)
        Me.cboSubdiv.MaxLength = 70
        Me.cboSubdiv.Name = "cboSubdiv"
        Me.cboSubdiv.Size = New System.Drawing.Size(191, 21)
        Me.cboSubdiv.TabIndex = 3
        '
        'cboCity
        '
        Me.cboCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCity.DropDownWidth = 300
        Me.cboCity.FormattingEnabled = True
        Me.cboCity.Location = New System.Drawing.Point(3, 19)
        Me.cboCity.MaxLength = 50
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(136, 21)
        Me.cboCity.Sorted = True
        Me.cboCity.TabIndex = 1
        '
        'btnLegalCancel
        '
        Me.btnLegalCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLegalCancel.Appearance.Options.UseTextOptions = True
        Me.btnLegalCancel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalCancel.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalCancel.Image = CType(resources.GetObject("btnLegalCancel.Image"), System.Drawing.Image)
        Me.btnLegalCancel.Location = New System.Drawing.Point(307, 334)
        Me.btnLegalCancel.Name = "btnLegalCancel"
        Me.btnLegalCancel.Size = New System.Drawing.Size(62, 23)
        Me.btnLegalCancel.TabIndex = 34
        Me.btnLegalCancel.Text = "&Cancel"
        '
        'btnLegalAdd
        '
        Me.btnLegalAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLegalAdd.Appearance.Options.UseTextOptions = True
        Me.btnLegalAdd.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalAdd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalAdd.Image = CType(resources.GetObject("btnLegalAdd.Image"), System.Drawing.Image)
        Me.btnLegalAdd.Location = New System.Drawing.Point(239, 334)
        Me.btnLegalAdd.Name = "btnLegalAdd"
        Me.btnLegalAdd.Size = New System.Drawing.Size(62, 23)
        Me.btnLegalAdd.TabIndex = 33
        Me.btnLegalAdd.Text = "O&K"
        '
        'btnLegalMoveDown
        '
        Me.btnLegalMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalMoveDown.Appearance.Options.UseTextOptions = True
        Me.btnLegalMoveDown.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalMoveDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalMoveDown.Image = CType(resources.GetObject("btnLegalMoveDown.Image"), System.Drawing.Image)
        Me.btnLegalMoveDown.Location = New System.Drawing.Point(206, 334)
        Me.btnLegalMoveDown.Name = "btnLegalMoveDown"
        Me.btnLegalMoveDown.Size = New System.Drawing.Size(24, 23)
        Me.btnLegalMoveDown.TabIndex = 32
        Me.btnLegalMoveDown.ToolTip = "Move Down"
        '
        'btnLegalMoveUp
        '
        Me.btnLegalMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalMoveUp.Appearance.Options.UseTextOptions = True
        Me.btnLegalMoveUp.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalMoveUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalMoveUp.Image = CType(resources.GetObject("btnLegalMoveUp.Image"), System.Drawing.Image)
        Me.btnLegalMoveUp.Location = New System.Drawing.Point(176, 334)
        Me.btnLegalMoveUp.Name = "btnLegalMoveUp"
        Me.btnLegalMoveUp.Size = New System.Drawing.Size(24, 23)
        Me.btnLegalMoveUp.TabIndex = 31
        Me.btnLegalMoveUp.ToolTip = "Move Up"
        '
        'btnLegalDelete
        '
        Me.btnLegalDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalDelete.Appearance.Options.UseTextOptions = True
        Me.btnLegalDelete.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalDelete.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalDelete.Image = CType(resources.GetObject("btnLegalDelete.Image"), System.Drawing.Image)
        Me.btnLegalDelete.Location = New System.Drawing.Point(111, 334)
        Me.btnLegalDelete.Name = "btnLegalDelete"
        Me.btnLegalDelete.Size = New System.Drawing.Size(59, 23)
        Me.btnLegalDelete.TabIndex = 30
        Me.btnLegalDelete.Text = "De&lete"
        '
        'btnLegalEdit
        '
        Me.btnLegalEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalEdit.Appearance.Options.UseTextOptions = True
        Me.btnLegalEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalEdit.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalEdit.Image = CType(resources.GetObject("btnLegalEdit.Image"), System.Drawing.Image)
        Me.btnLegalEdit.Location = New System.Drawing.Point(57, 334)
        Me.btnLegalEdit.Name = "btnLegalEdit"
        Me.btnLegalEdit.Size = New System.Drawing.Size(48, 23)
        Me.btnLegalEdit.TabIndex = 29
        Me.btnLegalEdit.Text = "&Edit"
        '
        'btnLegalNew
        '
        Me.btnLegalNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalNew.Appearance.Options.UseTextOptions = True
        Me.btnLegalNew.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalNew.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalNew.Image = CType(resources.GetObject("btnLegalNew.Image"), System.Drawing.Image)
        Me.btnLegalNew.Location = New System.Drawing.Point(3, 334)
        Me.btnLegalNew.Name = "btnLegalNew"
        Me.btnLegalNew.Size = New System.Drawing.Size(48, 23)
        Me.btnLegalNew.TabIndex = 28
        Me.btnLegalNew.Text = "&Add"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(0, 282)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(97, 13)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "Legal Descriptions:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(0, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 13)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Notes:"
        '
        'lblCustom3
        '
        Me.lblCustom3.AutoSize = True
        Me.lblCustom3.Location = New System.Drawing.Point(160, 147)
        Me.lblCustom3.Name = "lblCustom3"
        Me.lblCustom3.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom3.TabIndex = 22
        Me.lblCustom3.Text = "Custom 3:"
        '
        'lblCustom2
        '
        Me.lblCustom2.AutoSize = True
        Me.lblCustom2.Location = New System.Drawing.Point(80, 147)
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom2.TabIndex = 20
        Me.lblCustom2.Text = "Custom 2:"
        '
        'lblCustom1
        '
        Me.lblCustom1.AutoSize = True
        Me.lblCustom1.Location = New System.Drawing.Point(0, 147)
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom1.TabIndex = 18
        Me.lblCustom1.Text = "Custom 1:"
        '
        'LegalLabel
        '
        Me.LegalLabel.AutoSize = True
        Me.LegalLabel.Location = New System.Drawing.Point(0, 99)
        Me.LegalLabel.Name = "LegalLabel"
        Me.LegalLabel.Size = New System.Drawing.Size(36, 13)
        Me.LegalLabel.TabIndex = 15
        Me.LegalLabel.Text = "Legal:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(88, 51)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Block:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(0, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Lot (Start-End):"
        '
        'lglGrid
        '
        Me.lglGrid.ActiveColor1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lglGrid.ActiveColor2 = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lglGrid.Color1 = System.Drawing.Color.White
        Me.lglGrid.Color2 = System.Drawing.Color.Gainsboro
        Me.lglGrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lglGrid.GutterWidth = CType(6, Long)
        Me.lglGrid.Location = New System.Drawing.Point(251, 94)
        Me.lglGrid.LotDisplayMode = False
        Me.lglGrid.Name = "lglGrid"
        Me.lglGrid.SelectorColor = System.Drawing.Color.LightGray
        Me.lglGrid.SelectorSize = CType(70, Long)
        Me.lglGrid.Size = New System.Drawing.Size(120, 120)
        Me.lglGrid.TabIndex = 17
        Me.lglGrid.TabStop = False
        Me.lglGrid.UseSixtyFourthsSections = False
        Me.lglGrid.Value = Nothing
        '
        'LegalCityReadOnlyTextBox
        '
        Me.LegalCityReadOnlyTextBox.Location = New System.Drawing.Point(3, 19)
        Me.LegalCityReadOnlyTextBox.Name = "LegalCityReadOnlyTextBox"
        Me.LegalCityReadOnlyTextBox.ReadOnly = True
        Me.LegalCityReadOnlyTextBox.Size = New System.Drawing.Size(136, 20)
        Me.LegalCityReadOnlyTextBox.TabIndex = 37
        Me.LegalCityReadOnlyTextBox.Visible = False
        '
        'LegalSubdivisionReadOnlyTextBox
        '
        Me.LegalSubdivisionReadOnlyTextBox.Location = New System.Drawing.Point(155, 19)
        Me.LegalSubdivisionReadOnlyTextBox.Name = "LegalSubdivisionReadOnlyTextBox"
        Me.LegalSubdivisionReadOnlyTextBox.ReadOnly = True
        Me.LegalSubdivisionReadOnlyTextBox.Size = New System.Drawing.Size(191, 20)
        Me.LegalSubdivisionReadOnlyTextBox.TabIndex = 38
        Me.LegalSubdivisionReadOnlyTextBox.Visible = False
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(0, 3)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 0
        Me.lblCity.Text = "City:"
        '
        'lblSubdivision
        '
        Me.lblSubdivision.AutoSize = True
        Me.lblSubdivision.Location = New System.Drawing.Point(152, 3)
        Me.lblSubdivision.Name = "lblSubdivision"
        Me.lblSubdivision.Size = New System.Drawing.Size(64, 13)
        Me.lblSubdivision.TabIndex = 2
        Me.lblSubdivision.Text = "Subdivision:"
        '
        'AbstractNumberTextBox
        '
        Me.AbstractNumberTextBox.Location = New System.Drawing.Point(155, 67)
        Me.AbstractNumberTextBox.Name = "AbstractNumberTextBox"
        Me.AbstractNumberTextBox.Size = New System.Drawing.Size(68, 20)
        Me.AbstractNumberTextBox.TabIndex = 10
        '
        'SurveyNameTextBox
        '
        Me.SurveyNameTextBox.Location = New System.Drawing.Point(229, 67)
        Me.SurveyNameTextBox.Name = "SurveyNameTextBox"
        Me.SurveyNameTextBox.Size = New System.Drawing.Size(142, 20)
        Me.SurveyNameTextBox.TabIndex = 12
        '
        'lblTRS2
        '
        Me.lblTRS2.AutoSize = True
        Me.lblTRS2.Location = New System.Drawing.Point(226, 51)
        Me.lblTRS2.Name = "lblTRS2"
        Me.lblTRS2.Size = New System.Drawing.Size(42, 13)
        Me.lblTRS2.TabIndex = 11
        Me.lblTRS2.Text = "Range:"
        '
        'lblTRS1
        '
        Me.lblTRS1.AutoSize = True
        Me.lblTRS1.Location = New System.Drawing.Point(152, 51)
        Me.lblTRS1.Name = "lblTRS1"
        Me.lblTRS1.Size = New System.Drawing.Size(56, 13)
        Me.lblTRS1.TabIndex = 9
        Me.lblTRS1.Text = "Township:"
        '
        'lblTRS3
        '
        Me.lblTRS3.AutoSize = True
        Me.lblTRS3.Location = New System.Drawing.Point(300, 51)
        Me.lblTRS3.Name = "lblTRS3"
        Me.lblTRS3.Size = New System.Drawing.Size(46, 13)
        Me.lblTRS3.TabIndex = 13
        Me.lblTRS3.Text = "Section:"
        '
        'tabExtended
        '
        Me.tabExtended.Controls.Add(Me.gcFields)
        Me.tabExtended.Name = "tabExtended"
        Me.tabExtended.Size = New System.Drawing.Size(376, 393)
        Me.tabExtended.Text = "Extended"
        '
        'gcFields
        '
        Me.gcFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFields.EmbeddedNavigator.Name = ""
        Me.gcFields.Location = New System.Drawing.Point(3, 3)
        Me.gcFields.MainView = Me.gvFields
        Me.gcFields.Name = "gcFields"
        Me.gcFields.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riText, Me.riCheck, Me.riDate, Me.riCombo})
        Me.gcFields.Size = New System.Drawing.Size(370, 387)
        Me.gcFields.TabIndex = 1
        Me.gcFields.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFields})
        '
        'gvFields
        '
        Me.gvFields.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcolFieldID, Me.gcolFieldName, Me.gcolFieldValue, Me.gcolFieldType})
        Me.gvFields.GridControl = Me.gcFields
        Me.gvFields.Name = "gvFields"
        Me.gvFields.OptionsCustomization.AllowColumnMoving = False
        Me.gvFields.OptionsCustomization.AllowFilter = False
        Me.gvFields.OptionsCustomization.AllowGroup = False
        Me.gvFields.OptionsCustomization.AllowSort = False
        Me.gvFields.OptionsView.ShowGroupPanel = False
        Me.gvFields.OptionsView.ShowIndicator = False
        '
        'gcolFieldID
        '
        Me.gcolFieldID.Caption = "FieldID"
        Me.gcolFieldID.FieldName = "FieldID"
        Me.gcolFieldID.Name = "gcolFieldID"
        Me.gcolFieldID.OptionsColumn.AllowEdit = False
        Me.gcolFieldID.OptionsColumn.AllowFocus = False
        Me.gcolFieldID.OptionsColumn.ReadOnly = True
        '
        'gcolFieldName
        '
        Me.gcolFieldName.Caption = "Name"
        Me.gcolFieldName.FieldName = "FieldName"
        Me.gcolFieldName.Name = "gcolFieldName"
        Me.gcolFieldName.OptionsColumn.AllowEdit = False
        Me.gcolFieldName.OptionsColumn.AllowFocus = False
        Me.gcolFieldName.OptionsColumn.ReadOnly = True
        Me.gcolFieldName.Visible = True
        Me.gcolFieldName.VisibleIndex = 0
        Me.gcolFieldName.Width = 132
        '
        'gcolFieldValue
        '
        Me.gcolFieldValue.Caption = "Value"
        Me.gcolFieldValue.FieldName = "FieldValue"
        Me.gcolFieldValue.Name = "gcolFieldValue"
        Me.gcolFieldValue.Visible = True
        Me.gcolFieldValue.VisibleIndex = 1
        Me.gcolFieldValue.Width = 240
        '
        'gcolFieldType
        '
        Me.gcolFieldType.Caption = "Field Type"
        Me.gcolFieldType.FieldName = "FieldType"
        Me.gcolFieldType.Name = "gcolFieldType"
        '
        'riText
        '
        Me.riText.AutoHeight = False
        Me.riText.Name = "riText"
        '
        'riCheck
        '
        Me.riCheck.AutoHeight = False
        Me.riCheck.Name = "riCheck"
        '
        'riDate
        '
        Me.riDate.AutoHeight = False
        Me.riDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riDate.Name = "riDate"
        '
        'riCombo
        '
        Me.riCombo.AutoHeight = False
        Me.riCombo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riCombo.Name = "riCombo"
        '
        'tabAssessors
        '
        Me.tabAssessors.Controls.Add(Me.btnAddAssessor)
        Me.tabAssessors.Controls.Add(Me.btnEditAssessor)
        Me.tabAssessors.Controls.Add(Me.btnMap)
        Me.tabAssessors.Controls.Add(Me.lblAssessorCount)
        Me.tabAssessors.Controls.Add(Me.linkSelectNoneAssessors)
        Me.tabAssessors.Controls.Add(Me.linkSelectAllAssessors)
        Me.tabAssessors.Controls.Add(Me.txtAssessorTo)
        Me.tabAssessors.Controls.Add(Me.txtAssessorFrom)
        Me.tabAssessors.Controls.Add(Me.Label25)
        Me.tabAssessors.Controls.Add(Me.btnDeleteAssessor)
        Me.tabAssessors.Controls.Add(Me.Label24)
        Me.tabAssessors.Controls.Add(Me.lvwAssessors)
        Me.tabAssessors.Name = "tabAssessors"
        Me.tabAssessors.Size = New System.Drawing.Size(376, 393)
        Me.tabAssessors.Text = "Assessors"
        '
        'btnAddAssessor
        '
        Me.btnAddAssessor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAssessor.Location = New System.Drawing.Point(264, 18)
        Me.btnAddAssessor.Name = "btnAddAssessor"
        Me.btnAddAssessor.Size = New System.Drawing.Size(54, 23)
        Me.btnAddAssessor.TabIndex = 4
        Me.btnAddAssessor.Text = "Add"
        Me.btnAddAssessor.UseVisualStyleBackColor = True
        '
        'btnEditAssessor
        '
        Me.btnEditAssessor.Location = New System.Drawing.Point(319, 18)
        Me.btnEditAssessor.Name = "btnEditAssessor"
        Me.btnEditAssessor.Size = New System.Drawing.Size(54, 23)
        Me.btnEditAssessor.TabIndex = 5
        Me.btnEditAssessor.Text = "Edit"
        Me.btnEditAssessor.UseVisualStyleBackColor = True
        '
        'btnMap
        '
        Me.btnMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMap.Location = New System.Drawing.Point(236, 365)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(65, 23)
        Me.btnMap.TabIndex = 9
        Me.btnMap.Text = "Map It"
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'lblAssessorCount
        '
        Me.lblAssessorCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAssessorCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAssessorCount.Location = New System.Drawing.Point(6, 341)
        Me.lblAssessorCount.Name = "lblAssessorCount"
        Me.lblAssessorCount.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblAssessorCount.Size = New System.Drawing.Size(367, 21)
        Me.lblAssessorCount.TabIndex = 8
        Me.lblAssessorCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'linkSelectNoneAssessors
        '
        Me.linkSelectNoneAssessors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectNoneAssessors.AutoSize = True
        Me.linkSelectNoneAssessors.Location = New System.Drawing.Point(59, 370)
        Me.linkSelectNoneAssessors.Name = "linkSelectNoneAssessors"
        Me.linkSelectNoneAssessors.Size = New System.Drawing.Size(31, 13)
        Me.linkSelectNoneAssessors.TabIndex = 8
        Me.linkSelectNoneAssessors.TabStop = True
        Me.linkSelectNoneAssessors.Text = "Clear"
        '
        'linkSelectAllAssessors
        '
        Me.linkSelectAllAssessors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectAllAssessors.AutoSize = True
        Me.linkSelectAllAssessors.Location = New System.Drawing.Point(3, 370)
        Me.linkSelectAllAssessors.Name = "linkSelectAllAssessors"
        Me.linkSelectAllAssessors.Size = New System.Drawing.Size(50, 13)
        Me.linkSelectAllAssessors.TabIndex = 7
        Me.linkSelectAllAssessors.TabStop = True
        Me.linkSelectAllAssessors.Text = "Select all"
        '
        'txtAssessorTo
        '
        Me.txtAssessorTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssessorTo.EditValue = ""
        Me.txtAssessorTo.Location = New System.Drawing.Point(135, 20)
        Me.txtAssessorTo.Name = "txtAssessorTo"
        Me.txtAssessorTo.Properties.MaxLength = 20
        Me.txtAssessorTo.Size = New System.Drawing.Size(125, 20)
        Me.txtAssessorTo.TabIndex = 3
        '
        'txtAssessorFrom
        '
        Me.txtAssessorFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssessorFrom.EditValue = ""
        Me.txtAssessorFrom.Location = New System.Drawing.Point(6, 20)
        Me.txtAssessorFrom.Name = "txtAssessorFrom"
        Me.txtAssessorFrom.Properties.MaxLength = 20
        Me.txtAssessorFrom.Size = New System.Drawing.Size(125, 20)
        Me.txtAssessorFrom.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(132, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(110, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Range End (optional):"
        '
        'btnDeleteAssessor
        '
        Me.btnDeleteAssessor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteAssessor.Location = New System.Drawing.Point(308, 365)
        Me.btnDeleteAssessor.Name = "btnDeleteAssessor"
        Me.btnDeleteAssessor.Size = New System.Drawing.Size(65, 23)
        Me.btnDeleteAssessor.TabIndex = 10
        Me.btnDeleteAssessor.Text = "Delete"
        Me.btnDeleteAssessor.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(47, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Number:"
        '
        'lvwAssessors
        '
        Me.lvwAssessors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwAssessors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.lvwAssessors.FullRowSelect = True
        Me.lvwAssessors.Location = New System.Drawing.Point(6, 46)
        Me.lvwAssessors.Name = "lvwAssessors"
        Me.lvwAssessors.Size = New System.Drawing.Size(367, 292)
        Me.lvwAssessors.TabIndex = 6
        Me.lvwAssessors.UseCompatibleStateImageBehavior = False
        Me.lvwAssessors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Number"
        Me.ColumnHeader9.Width = 300
        '
        'tabCollateral
        '
        Me.tabCollateral.Controls.Add(Me.btnEditCollateral)
        Me.tabCollateral.Controls.Add(Me.txtCollateralYear)
        Me.tabCollateral.Controls.Add(Me.linkClearCollateral)
        Me.tabCollateral.Controls.Add(Me.linkSelectAllCollateral)
        Me.tabCollateral.Controls.Add(Me.lvwCollateral)
        Me.tabCollateral.Controls.Add(Me.btnDeleteCollateral)
        Me.tabCollateral.Controls.Add(Me.txtCollateralNotes)
        Me.tabCollateral.Controls.Add(Me.Label33)
        Me.tabCollateral.Controls.Add(Me.txtCollateralVIN)
        Me.tabCollateral.Controls.Add(Me.Label32)
        Me.tabCollateral.Controls.Add(Me.txtCollateralMake)
        Me.tabCollateral.Controls.Add(Me.Label29)
        Me.tabCollateral.Controls.Add(Me.btnAddCollateral)
        Me.tabCollateral.Controls.Add(Me.Label28)
        Me.tabCollateral.Name = "tabCollateral"
        Me.tabCollateral.Size = New System.Drawing.Size(376, 393)
        Me.tabCollateral.Text = "Collateral"
        '
        'btnEditCollateral
        '
        Me.btnEditCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditCollateral.Location = New System.Drawing.Point(321, 57)
        Me.btnEditCollateral.Name = "btnEditCollateral"
        Me.btnEditCollateral.Size = New System.Drawing.Size(52, 23)
        Me.btnEditCollateral.TabIndex = 13
        Me.btnEditCollateral.Text = "Edit"
        Me.btnEditCollateral.UseVisualStyleBackColor = True
        '
        'txtCollateralYear
        '
        Me.txtCollateralYear.Location = New System.Drawing.Point(6, 20)
        Me.txtCollateralYear.Name = "txtCollateralYear"
        Me.txtCollateralYear.Properties.Mask.EditMask = "####"
        Me.txtCollateralYear.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCollateralYear.Properties.Mask.ShowPlaceHolders = False
        Me.txtCollateralYear.Properties.MaxLength = 4
        Me.txtCollateralYear.Size = New System.Drawing.Size(63, 20)
        Me.txtCollateralYear.TabIndex = 1
        '
        'linkClearCollateral
        '
        Me.linkClearCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkClearCollateral.AutoSize = True
        Me.linkClearCollateral.Location = New System.Drawing.Point(59, 366)
        Me.linkClearCollateral.Name = "linkClearCollateral"
        Me.linkClearCollateral.Size = New System.Drawing.Size(31, 13)
        Me.linkClearCollateral.TabIndex = 12
        Me.linkClearCollateral.TabStop = True
        Me.linkClearCollateral.Text = "Clear"
        '
        'linkSelectAllCollateral
        '
        Me.linkSelectAllCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectAllCollateral.AutoSize = True
        Me.linkSelectAllCollateral.Location = New System.Drawing.Point(3, 366)
        Me.linkSelectAllCollateral.Name = "linkSelectAllCollateral"
        Me.linkSelectAllCollateral.Size = New System.Drawing.Size(50, 13)
        Me.linkSelectAllCollateral.TabIndex = 11
        Me.linkSelectAllCollateral.TabStop = True
        Me.linkSelectAllCollateral.Text = "Select all"
        '
        'lvwCollateral
        '
        Me.lvwCollateral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCollateral.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.lvwCollateral.FullRowSelect = True
        Me.lvwCollateral.HideSelection = False
        Me.lvwCollateral.Location = New System.Drawing.Point(6, 86)
        Me.lvwCollateral.Name = "lvwCollateral"
        Me.lvwCollateral.Size = New System.Drawing.Size(367, 273)
        Me.lvwCollateral.TabIndex = 9
        Me.lvwCollateral.UseCompatibleStateImageBehavior = False
        Me.lvwCollateral.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Year"
        Me.ColumnHeader10.Width = 40
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Make"
        Me.ColumnHeader11.Width = 105
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "VIN"
        Me.ColumnHeader12.Width = 120
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Notes"
        Me.ColumnHeader13.Width = 80
        '
        'btnDeleteCollateral
        '
        Me.btnDeleteCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteCollateral.Location = New System.Drawing.Point(308, 365)
        Me.btnDeleteCollateral.Name = "btnDeleteCollateral"
        Me.btnDeleteCollateral.Size = New System.Drawing.Size(65, 23)
        Me.btnDeleteCollateral.TabIndex = 10
        Me.btnDeleteCollateral.Text = "Delete"
        Me.btnDeleteCollateral.UseVisualStyleBackColor = True
        '
        'txtCollateralNotes
        '
        Me.txtCollateralNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCollateralNotes.Location = New System.Drawing.Point(6, 59)
        Me.txtCollateralNotes.MaxLength = 512
        Me.txtCollateralNotes.Name = "txtCollateralNotes"
        Me.txtCollateralNotes.Size = New System.Drawing.Size(249, 20)
        Me.txtCollateralNotes.TabIndex = 7
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(38, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Notes:"
        '
        'txtCollateralVIN
        '
        Me.txtCollateralVIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCollateralVIN.Location = New System.Drawing.Point(189, 20)
        Me.txtCollateralVIN.MaxLength = 22
        Me.txtCollateralVIN.Name = "txtCollateralVIN"
        Me.txtCollateralVIN.Size = New System.Drawing.Size(184, 20)
        Me.txtCollateralVIN.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(186, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(28, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "VIN:"
        '
        'txtCollateralMake
        '
        Me.txtCollateralMake.Location = New System.Drawing.Point(75, 20)
        Me.txtCollateralMake.MaxLength = 20
        Me.txtCollateralMake.Name = "txtCollateralMake"
        Me.txtCollateralMake.Size = New System.Drawing.Size(108, 20)
        Me.txtCollateralMake.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(72, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Make:"
        '
        'btnAddCollateral
        '
        Me.btnAddCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddCollateral.Location = New System.Drawing.Point(261, 57)
        Me.btnAddCollateral.Name = "btnAddCollateral"
        Me.btnAddCollateral.Size = New System.Drawing.Size(54, 23)
        Me.btnAddCollateral.TabIndex = 8
        Me.btnAddCollateral.Text = "Add"
        Me.btnAddCollateral.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Year:"
        '
        'tabBirth
        '
        Me.tabBirth.Controls.Add(Me.BirthFathersNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthMothersNameTextBox)
        Me.tabBirth.Controls.Add(Me.BirthCountyTextBox)
        Me.tabBirth.Controls.Add(Me.BirthCityTextBox)
        Me.tabBirth.Controls.Add(Me.BirthNameTextBox)
        Me.tabBirth.Controls.Add(Me.Label37)
        Me.tabBirth.Controls.Add(Me.Label36)
        Me.tabBirth.Controls.Add(Me.Label26)
        Me.tabBirth.Controls.Add(Me.Panel2)
        Me.tabBirth.Controls.Add(Me.Label35)
        Me.tabBirth.Controls.Add(Me.Label34)
        Me.tabBirth.Controls.Add(Me.BirthDatePicker)
        Me.tabBirth.Controls.Add(Me.Label20)
        Me.tabBirth.Controls.Add(Me.Label19)
        Me.tabBirth.Name = "tabBirth"
        Me.tabBirth.PageVisible = False
        Me.tabBirth.Size = New System.Drawing.Size(376, 393)
        Me.tabBirth.Text = "Birth"
        '
        'BirthFathersNameTextBox
        '
        Me.BirthFathersNameTextBox.Location = New System.Drawing.Point(6, 222)
        Me.BirthFathersNameTextBox.MaxLength = 20
        Me.BirthFathersNameTextBox.Name = "BirthFathersNameTextBox"
        Me.BirthFathersNameTextBox.Size = New System.Drawing.Size(252, 20)
        Me.BirthFathersNameTextBox.TabIndex = 13
        '
        'BirthMothersNameTextBox
        '
        Me.BirthMothersNameTextBox.Location = New System.Drawing.Point(6, 166)
        Me.BirthMothersNameTextBox.MaxLength = 20
        Me.BirthMothersNameTextBox.Name = "BirthMothersNameTextBox"
        Me.BirthMothersNameTextBox.Size = New System.Drawing.Size(252, 20)
        Me.BirthMothersNameTextBox.TabIndex = 11
        '
        'BirthCountyTextBox
        '
        Me.BirthCountyTextBox.Location = New System.Drawing.Point(6, 116)
        Me.BirthCountyTextBox.MaxLength = 20
        Me.BirthCountyTextBox.Name = "BirthCountyTextBox"
        Me.BirthCountyTextBox.Size = New System.Drawing.Size(252, 20)
        Me.BirthCountyTextBox.TabIndex = 9
        '
        'BirthCityTextBox
        '
        Me.BirthCityTextBox.Location = New System.Drawing.Point(6, 67)
        Me.BirthCityTextBox.MaxLength = 20
        Me.BirthCityTextBox.Name = "BirthCityTextBox"
        Me.BirthCityTextBox.Size = New System.Drawing.Size(252, 20)
        Me.BirthCityTextBox.TabIndex = 5
        '
        'BirthNameTextBox
        '
        Me.BirthNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.BirthNameTextBox.MaxLength = 20
        Me.BirthNameTextBox.Name = "BirthNameTextBox"
        Me.BirthNameTextBox.Size = New System.Drawing.Size(252, 20)
        Me.BirthNameTextBox.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 206)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "Father's Name:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 150)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 13)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Mother's Name:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(267, 51)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Gender:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BirthMaleRadioButton)
        Me.Panel2.Controls.Add(Me.BirthFemaleRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(264, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 52)
        Me.Panel2.TabIndex = 7
        '
        'BirthMaleRadioButton
        '
        Me.BirthMaleRadioButton.AutoSize = True
        Me.BirthMaleRadioButton.Location = New System.Drawing.Point(17, 7)
        Me.BirthMaleRadioButton.Name = "BirthMaleRadioButton"
        Me.BirthMaleRadioButton.Size = New System.Drawing.Size(48, 17)
        Me.BirthMaleRadioButton.TabIndex = 0
        Me.BirthMaleRadioButton.TabStop = True
        Me.BirthMaleRadioButton.Text = "Male"
        Me.BirthMaleRadioButton.UseVisualStyleBackColor = True
        '
        'BirthFemaleRadioButton
        '
        Me.BirthFemaleRadioButton.AutoSize = True
        Me.BirthFemaleRadioButton.Location = New System.Drawing.Point(17, 27)
        Me.BirthFemaleRadioButton.Name = "BirthFemaleRadioButton"
        Me.BirthFemaleRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.BirthFemaleRadioButton.TabIndex = 1
        Me.BirthFemaleRadioButton.TabStop = True
        Me.BirthFemaleRadioButton.Text = "Female"
        Me.BirthFemaleRadioButton.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 100)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(79, 13)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "County of Birth:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 51)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(63, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "City of Birth:"
        '
        'BirthDatePicker
        '
        Me.BirthDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BirthDatePicker.Date = Nothing
        Me.BirthDatePicker.DefaultDate = Nothing
        Me.BirthDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDatePicker.Location = New System.Drawing.Point(264, 20)
        Me.BirthDatePicker.Name = "BirthDatePicker"
        Me.BirthDatePicker.Size = New System.Drawing.Size(98, 20)
        Me.BirthDatePicker.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(261, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Birth Date:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Name:"
        '
        'tabDeath
        '
        Me.tabDeath.Controls.Add(Me.DeathSSNTextBox)
        Me.tabDeath.Controls.Add(Me.DeathFathersNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathMothersNameTextBox)
        Me.tabDeath.Controls.Add(Me.DeathDeathDatePicker)
        Me.tabDeath.Controls.Add(Me.DeathBirthDatePicker)
        Me.tabDeath.Controls.Add(Me.DeathNameTextBox)
        Me.tabDeath.Controls.Add(Me.Label46)
        Me.tabDeath.Controls.Add(Me.GroupBox4)
        Me.tabDeath.Controls.Add(Me.Label40)
        Me.tabDeath.Controls.Add(Me.Label45)
        Me.tabDeath.Controls.Add(Me.Label38)
        Me.tabDeath.Controls.Add(Me.Label39)
        Me.tabDeath.Controls.Add(Me.Panel3)
        Me.tabDeath.Controls.Add(Me.Label43)
        Me.tabDeath.Controls.Add(Me.Label44)
        Me.tabDeath.Name = "tabDeath"
        Me.tabDeath.PageVisible = False
        Me.tabDeath.Size = New System.Drawing.Size(376, 393)
        Me.tabDeath.Text = "Death"
        '
        'DeathSSNTextBox
        '
        Me.DeathSSNTextBox.Location = New System.Drawing.Point(252, 67)
        Me.DeathSSNTextBox.Mask = "000-00-0000"
        Me.DeathSSNTextBox.Name = "DeathSSNTextBox"
        Me.DeathSSNTextBox.Size = New System.Drawing.Size(115, 20)
        Me.DeathSSNTextBox.TabIndex = 3
        Me.DeathSSNTextBox.Tag = "lock"
        '
        'DeathFathersNameTextBox
        '
        Me.DeathFathersNameTextBox.Location = New System.Drawing.Point(6, 165)
        Me.DeathFathersNameTextBox.MaxLength = 20
        Me.DeathFathersNameTextBox.Name = "DeathFathersNameTextBox"
        Me.DeathFathersNameTextBox.Size = New System.Drawing.Size(361, 20)
        Me.DeathFathersNameTextBox.TabIndex = 5
        '
        'DeathMothersNameTextBox
        '
        Me.DeathMothersNameTextBox.Location = New System.Drawing.Point(6, 116)
        Me.DeathMothersNameTextBox.MaxLength = 20
        Me.DeathMothersNameTextBox.Name = "DeathMothersNameTextBox"
        Me.DeathMothersNameTextBox.Size = New System.Drawing.Size(361, 20)
        Me.DeathMothersNameTextBox.TabIndex = 4
        '
        'DeathDeathDatePicker
        '
        Me.DeathDeathDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathDeathDatePicker.Date = Nothing
        Me.DeathDeathDatePicker.DefaultDate = Nothing
        Me.DeathDeathDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathDeathDatePicker.Location = New System.Drawing.Point(129, 67)
        Me.DeathDeathDatePicker.Name = "DeathDeathDatePicker"
        Me.DeathDeathDatePicker.Size = New System.Drawing.Size(115, 20)
        Me.DeathDeathDatePicker.TabIndex = 2
        '
        'DeathBirthDatePicker
        '
        Me.DeathBirthDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathBirthDatePicker.Date = Nothing
        Me.DeathBirthDatePicker.DefaultDate = Nothing
        Me.DeathBirthDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathBirthDatePicker.Location = New System.Drawing.Point(6, 67)
        Me.DeathBirthDatePicker.Name = "DeathBirthDatePicker"
        Me.DeathBirthDatePicker.Size = New System.Drawing.Size(115, 20)
        Me.DeathBirthDatePicker.TabIndex = 1
        '
        'DeathNameTextBox
        '
        Me.DeathNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.DeathNameTextBox.MaxLength = 20
        Me.DeathNameTextBox.Name = "DeathNameTextBox"
        Me.DeathNameTextBox.Size = New System.Drawing.Size(361, 20)
        Me.DeathNameTextBox.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(249, 51)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "SSN:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.DeathReturnEditButton)
        Me.GroupBox4.Controls.Add(Me.DeathReturnToLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 260)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(370, 107)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Return To"
        '
        'DeathReturnEditButton
        '
        Me.DeathReturnEditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeathReturnEditButton.Location = New System.Drawing.Point(289, 78)
        Me.DeathReturnEditButton.Name = "DeathReturnEditButton"
        Me.DeathReturnEditButton.Size = New System.Drawing.Size(75, 23)
        Me.DeathReturnEditButton.TabIndex = 8
        Me.DeathReturnEditButton.Text = "Edit..."
        Me.DeathReturnEditButton.UseVisualStyleBackColor = True
        '
        'DeathReturnToLabel
        '
        Me.DeathReturnToLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeathReturnToLabel.Location = New System.Drawing.Point(16, 24)
        Me.DeathReturnToLabel.Name = "DeathReturnToLabel"
        Me.DeathReturnToLabel.Size = New System.Drawing.Size(338, 56)
        Me.DeathReturnToLabel.TabIndex = 0
        Me.DeathReturnToLabel.UseMnemonic = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 199)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(45, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Gender:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(126, 51)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Date of Death:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 149)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "Father's Name:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(81, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Mother's Name:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DeathFemaleRadioButton)
        Me.Panel3.Controls.Add(Me.DeathMaleRadioButton)
        Me.Panel3.Location = New System.Drawing.Point(6, 208)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(145, 37)
        Me.Panel3.TabIndex = 6
        '
        'DeathFemaleRadioButton
        '
        Me.DeathFemaleRadioButton.AutoSize = True
        Me.DeathFemaleRadioButton.Location = New System.Drawing.Point(62, 10)
        Me.DeathFemaleRadioButton.Name = "DeathFemaleRadioButton"
        Me.DeathFemaleRadioButton.Size = New System.Drawing.Size(59, 17)
        Me.DeathFemaleRadioButton.TabIndex = 1
        Me.DeathFemaleRadioButton.TabStop = True
        Me.DeathFemaleRadioButton.Text = "Female"
        Me.DeathFemaleRadioButton.UseVisualStyleBackColor = True
        '
        'DeathMaleRadioButton
        '
        Me.DeathMaleRadioButton.AutoSize = True
        Me.DeathMaleRadioButton.Location = New System.Drawing.Point(8, 10)
        Me.DeathMaleRadioButton.Name = "DeathMaleRadioButton"
        Me.DeathMaleRadioButton.Size = New System.Drawing.Size(48, 17)
        Me.DeathMaleRadioButton.TabIndex = 0
        Me.DeathMaleRadioButton.TabStop = True
        Me.DeathMaleRadioButton.Text = "Male"
        Me.DeathMaleRadioButton.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 51)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Date of Birth:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(38, 13)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Name:"
        '
        'splitImaging
        '
        Me.splitImaging.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitImaging.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splitImaging.Location = New System.Drawing.Point(0, 0)
        Me.splitImaging.Name = "splitImaging"
        '
        'splitImaging.Panel1
        '
        Me.splitImaging.Panel1.Controls.Add(Me.ImageControl)
        Me.splitImaging.Panel1.Controls.Add(Me.NonValidatedPictureBox)
        '
        'splitImaging.Panel2
        '
        Me.splitImaging.Panel2.Controls.Add(Me.tvThumbs)
        Me.splitImaging.Panel2.Controls.Add(Me.Panel1)
        Me.splitImaging.Panel2Collapsed = True
        Me.splitImaging.Size = New System.Drawing.Size(584, 527)
        Me.splitImaging.SplitterDistance = 420
        Me.splitImaging.TabIndex = 0
        '
        'ImageControl
        '
        Me.ImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ImageControl.Name = "ImageControl"
        Me.ImageControl.ShowTransparentRedactions = False
        Me.ImageControl.Size = New System.Drawing.Size(584, 527)
        Me.ImageControl.SolidRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.Black)
        Me.ImageControl.TabIndex = 0
        Me.ImageControl.TransparentRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer)))
        '
        'NonValidatedPictureBox
        '
        Me.NonValidatedPictureBox.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.NonValidatedPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NonValidatedPictureBox.Image = My.Resources.Resources.ValidationRequired
        Me.NonValidatedPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.NonValidatedPictureBox.Name = "NonValidatedPictureBox"
        Me.NonValidatedPictureBox.Size = New System.Drawing.Size(584, 527)
        Me.NonValidatedPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.NonValidatedPictureBox.TabIndex = 15
        Me.NonValidatedPictureBox.TabStop = False
        Me.NonValidatedPictureBox.Visible = False
        '
        'tvThumbs
        '
        Me.tvThumbs.BackColor = System.Drawing.SystemColors.Window
        Me.tvThumbs.CaptionLines = 1
        Me.tvThumbs.ContextMenuStrip = Me.cmThumbs
        Me.tvThumbs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvThumbs.DragSelectionColor = System.Drawing.Color.Red
        Me.tvThumbs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tvThumbs.HighlightBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.tvThumbs.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Me.tvThumbs.LoadErrorMessage = ""
        Me.tvThumbs.Location = New System.Drawing.Point(0, 0)
        Me.tvThumbs.Margins = New Atalasoft.Imaging.WinControls.Margin(4, 4, 4, 4)
        Me.tvThumbs.MultiSelect = False
        Me.tvThumbs.Name = "tvThumbs"
        Me.tvThumbs.SelectionRectangleBackColor = System.Drawing.Color.Transparent
        Me.tvThumbs.SelectionRectangleDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.tvThumbs.SelectionRectangleLineColor = System.Drawing.Color.Black
        Me.tvThumbs.Size = New System.Drawing.Size(96, 74)
        Me.tvThumbs.TabIndex = 1
        Me.tvThumbs.Text = "ThumbnailView1"
        Me.tvThumbs.ThumbnailBackground = Nothing
        Me.tvThumbs.ThumbnailOffset = New System.Drawing.Point(0, 0)
        Me.tvThumbs.ThumbnailSize = New System.Drawing.Size(80, 80)
        '
        'cmThumbs
        '
        Me.cmThumbs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbbThumbInsertBefore, Me.tbbThumbInsertAfter, Me.tbbThumbReplace, Me.ToolStripSeparator4, Me.tbbThumbSetType, Me.ToolStripMenuItem1, Me.tbbThumbDelete})
        Me.cmThumbs.Name = "cmThumbs"
        Me.cmThumbs.Size = New System.Drawing.Size(150, 126)
        '
        'tbbThumbInsertBefore
        '
        Me.tbbThumbInsertBefore.Name = "tbbThumbInsertBefore"
        Me.tbbThumbInsertBefore.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbInsertBefore.Text = "Insert Before..."
        '
        'tbbThumbInsertAfter
        '
        Me.tbbThumbInsertAfter.Name = "tbbThumbInsertAfter"
        Me.tbbThumbInsertAfter.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbInsertAfter.Text = "Insert After..."
        '
        'tbbThumbReplace
        '
        Me.tbbThumbReplace.Name = "tbbThumbReplace"
        Me.tbbThumbReplace.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbReplace.Text = "Replace..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(146, 6)
        '
        'tbbThumbSetType
        '
        Me.tbbThumbSetType.Name = "tbbThumbSetType"
        Me.tbbThumbSetType.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbSetType.Text = "Image Type"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 6)
        '
        'tbbThumbDelete
        '
        Me.tbbThumbDelete.Name = "tbbThumbDelete"
        Me.tbbThumbDelete.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbDelete.Text = "Delete Page"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnMoveImageDown)
        Me.Panel1.Controls.Add(Me.btnMoveImageUp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(96, 26)
        Me.Panel1.TabIndex = 2
        '
        'btnMoveImageDown
        '
        Me.btnMoveImageDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveImageDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnMoveImageDown.Image = CType(resources.GetObject("btnMoveImageDown.Image"), System.Drawing.Image)
        Me.btnMoveImageDown.Location = New System.Drawing.Point(67, 3)
        Me.btnMoveImageDown.Name = "btnMoveImageDown"
        Me.btnMoveImageDown.Size = New System.Drawing.Size(26, 20)
        Me.btnMoveImageDown.TabIndex = 7
        '
        'btnMoveImageUp
        '
        Me.btnMoveImageUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveImageUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnMoveImageUp.Image = CType(resources.GetObject("btnMoveImageUp.Image"), System.Drawing.Image)
        Me.btnMoveImageUp.Location = New System.Drawing.Point(42, 3)
        Me.btnMoveImageUp.Name = "btnMoveImageUp"
        Me.btnMoveImageUp.Size = New System.Drawing.Size(26, 20)
        Me.btnMoveImageUp.TabIndex = 6
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuDocument, Me.tbbUnlock, Me.tbbSave, Me.tbbSaveAndNew, Me.tbbCancel, Me.tbbChangeDepartment, Me.tbbCopyFields, Me.tbbDeleteDoc, Me.tbbScanMenu, Me.tbbViewDetails, Me.tbbPrint, Me.tbbEmail, Me.tbbLabels, Me.tbbScan, Me.mnuDirectIndexing, Me.tbbShowAnnotations, Me.tbbDIIncrementDocNum, Me.tbbDIRememberRecDate, Me.tbbThumbnails, Me.tbbSaveAndNext, Me.tbbNavFirst, Me.tbbNavPrev, Me.cboNavType, Me.tbbNavNext, Me.tbbNavLast, Me.mnuReports, Me.tbbPT55Report, Me.blLabels, Me.tbbDetachViewer})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 33
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemTextEdit1})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReports)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'mnuDocument
        '
        Me.mnuDocument.Caption = "&Document"
        Me.mnuDocument.Id = 1
        Me.mnuDocument.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbChangeDepartment), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCopyFields), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDeleteDoc), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScanMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDirectIndexing, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbShowAnnotations)})
        Me.mnuDocument.MergeOrder = 500
        Me.mnuDocument.Name = "mnuDocument"
        '
        'tbbChangeDepartment
        '
        Me.tbbChangeDepartment.Caption = "Change Department..."
        Me.tbbChangeDepartment.Id = 6
        Me.tbbChangeDepartment.Name = "tbbChangeDepartment"
        '
        'tbbCopyFields
        '
        Me.tbbCopyFields.Caption = "Copy Fields..."
        Me.tbbCopyFields.Glyph = CType(resources.GetObject("tbbCopyFields.Glyph"), System.Drawing.Image)
        Me.tbbCopyFields.Id = 7
        Me.tbbCopyFields.Name = "tbbCopyFields"
        '
        'tbbDeleteDoc
        '
        Me.tbbDeleteDoc.Caption = "Delete Document..."
        Me.tbbDeleteDoc.Glyph = CType(resources.GetObject("tbbDeleteDoc.Glyph"), System.Drawing.Image)
        Me.tbbDeleteDoc.Id = 8
        Me.tbbDeleteDoc.Name = "tbbDeleteDoc"
        '
        'tbbScanMenu
        '
        Me.tbbScanMenu.Caption = "&Scan..."
        Me.tbbScanMenu.Glyph = CType(resources.GetObject("tbbScanMenu.Glyph"), System.Drawing.Image)
        Me.tbbScanMenu.Id = 9
        Me.tbbScanMenu.Name = "tbbScanMenu"
        '
        'tbbViewDetails
        '
        Me.tbbViewDetails.Caption = "View Details"
        Me.tbbViewDetails.Glyph = CType(resources.GetObject("tbbViewDetails.Glyph"), System.Drawing.Image)
        Me.tbbViewDetails.Id = 10
        Me.tbbViewDetails.Name = "tbbViewDetails"
        '
        'mnuDirectIndexing
        '
        Me.mnuDirectIndexing.Caption = "Direct Indexing"
        Me.mnuDirectIndexing.Id = 16
        Me.mnuDirectIndexing.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDIIncrementDocNum), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDIRememberRecDate)})
        Me.mnuDirectIndexing.Name = "mnuDirectIndexing"
        '
        'tbbDIIncrementDocNum
        '
        Me.tbbDIIncrementDocNum.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbDIIncrementDocNum.Caption = "Increment Document Number"
        Me.tbbDIIncrementDocNum.Id = 18
        Me.tbbDIIncrementDocNum.Name = "tbbDIIncrementDocNum"
        '
        'tbbDIRememberRecDate
        '
        Me.tbbDIRememberRecDate.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbDIRememberRecDate.Caption = "Remember Record Date"
        Me.tbbDIRememberRecDate.Id = 19
        Me.tbbDIRememberRecDate.Name = "tbbDIRememberRecDate"
        '
        'tbbShowAnnotations
        '
        Me.tbbShowAnnotations.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbShowAnnotations.Caption = "Show Annotations"
        Me.tbbShowAnnotations.Id = 17
        Me.tbbShowAnnotations.Name = "tbbShowAnnotations"
        '
        'mnuReports
        '
        Me.mnuReports.Caption = "Rep&orts"
        Me.mnuReports.Id = 28
        Me.mnuReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPT55Report)})
        Me.mnuReports.MergeType = DevExpress.XtraBars.BarMenuMerge.Merge
        Me.mnuReports.Name = "mnuReports"
        '
        'tbbPT55Report
        '
        Me.tbbPT55Report.Caption = "PT-55 Report..."
        Me.tbbPT55Report.Id = 29
        Me.tbbPT55Report.MergeOrder = 900
        Me.tbbPT55Report.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.tbbPT55Report.Name = "tbbPT55Report"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbUnlock, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSaveAndNew, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSaveAndNext, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbCancel, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbPrint, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbEmail, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLabels), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScan, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbThumbnails, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbDetachViewer, DevExpress.XtraBars.BarItemPaintStyle.Standard), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavFirst, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavPrev), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.cboNavType, "", False, True, True, 98), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavNext), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavLast)})
        Me.Bar2.Text = "Custom 2"
        '
        'tbbUnlock
        '
        Me.tbbUnlock.Caption = "Unlock"
        Me.tbbUnlock.Glyph = CType(resources.GetObject("tbbUnlock.Glyph"), System.Drawing.Image)
        Me.tbbUnlock.Id = 2
        Me.tbbUnlock.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys))
        Me.tbbUnlock.MergeOrder = 10
        Me.tbbUnlock.Name = "tbbUnlock"
        '
        'tbbSave
        '
        Me.tbbSave.Caption = "Save"
        Me.tbbSave.Glyph = CType(resources.GetObject("tbbSave.Glyph"), System.Drawing.Image)
        Me.tbbSave.Id = 3
        Me.tbbSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys))
        Me.tbbSave.MergeOrder = 20
        Me.tbbSave.Name = "tbbSave"
        '
        'tbbSaveAndNew
        '
        Me.tbbSaveAndNew.Caption = "Save && New"
        Me.tbbSaveAndNew.Glyph = CType(resources.GetObject("tbbSaveAndNew.Glyph"), System.Drawing.Image)
        Me.tbbSaveAndNew.Id = 4
        Me.tbbSaveAndNew.MergeOrder = 30
        Me.tbbSaveAndNew.Name = "tbbSaveAndNew"
        '
        'tbbSaveAndNext
        '
        Me.tbbSaveAndNext.Caption = "Save && Next"
        Me.tbbSaveAndNext.Glyph = CType(resources.GetObject("tbbSaveAndNext.Glyph"), System.Drawing.Image)
        Me.tbbSaveAndNext.Id = 22
        Me.tbbSaveAndNext.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
        Me.tbbSaveAndNext.MergeOrder = 35
        Me.tbbSaveAndNext.Name = "tbbSaveAndNext"
        '
        'tbbCancel
        '
        Me.tbbCancel.Caption = "Cancel"
        Me.tbbCancel.Glyph = CType(resources.GetObject("tbbCancel.Glyph"), System.Drawing.Image)
        Me.tbbCancel.Id = 5
        Me.tbbCancel.MergeOrder = 40
        Me.tbbCancel.Name = "tbbCancel"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = CType(resources.GetObject("tbbPrint.Glyph"), System.Drawing.Image)
        Me.tbbPrint.Hint = "Print"
        Me.tbbPrint.Id = 12
        Me.tbbPrint.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.tbbPrint.MergeOrder = 50
        Me.tbbPrint.Name = "tbbPrint"
        '
        'tbbEmail
        '
        Me.tbbEmail.Caption = "Email"
        Me.tbbEmail.Glyph = CType(resources.GetObject("tbbEmail.Glyph"), System.Drawing.Image)
        Me.tbbEmail.Id = 13
        Me.tbbEmail.MergeOrder = 70
        Me.tbbEmail.Name = "tbbEmail"
        '
        'tbbLabels
        '
        Me.tbbLabels.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.tbbLabels.Caption = "Labels"
        Me.tbbLabels.DropDownControl = Me.popLabels
        Me.tbbLabels.Glyph = CType(resources.GetObject("tbbLabels.Glyph"), System.Drawing.Image)
        Me.tbbLabels.Hint = "Labels"
        Me.tbbLabels.Id = 14
        Me.tbbLabels.MergeOrder = 80
        Me.tbbLabels.Name = "tbbLabels"
        '
        'popLabels
        '
        Me.popLabels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.blLabels)})
        Me.popLabels.Manager = Me.BarManager1
        Me.popLabels.Name = "popLabels"
        '
        'blLabels
        '
        Me.blLabels.Caption = "Labels"
        Me.blLabels.Id = 31
        Me.blLabels.Name = "blLabels"
        '
        'tbbScan
        '
        Me.tbbScan.Caption = "Scan"
        Me.tbbScan.Glyph = CType(resources.GetObject("tbbScan.Glyph"), System.Drawing.Image)
        Me.tbbScan.Hint = "Scan"
        Me.tbbScan.Id = 15
        Me.tbbScan.MergeOrder = 1000
        Me.tbbScan.Name = "tbbScan"
        '
        'tbbThumbnails
        '
        Me.tbbThumbnails.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbThumbnails.Caption = "Thumbnails"
        Me.tbbThumbnails.Glyph = CType(resources.GetObject("tbbThumbnails.Glyph"), System.Drawing.Image)
        Me.tbbThumbnails.Hint = "Show/Hide Thumbnails"
        Me.tbbThumbnails.Id = 21
        Me.tbbThumbnails.MergeOrder = 1010
        Me.tbbThumbnails.Name = "tbbThumbnails"
        '
        'tbbDetachViewer
        '
        Me.tbbDetachViewer.Caption = "Detach Image Viewer"
        Me.tbbDetachViewer.Glyph = CType(resources.GetObject("tbbDetachViewer.Glyph"), System.Drawing.Image)
        Me.tbbDetachViewer.Hint = "Detach Image Viewer"
        Me.tbbDetachViewer.Id = 32
        Me.tbbDetachViewer.MergeOrder = 1020
        Me.tbbDetachViewer.Name = "tbbDetachViewer"
        '
        'tbbNavFirst
        '
        Me.tbbNavFirst.Caption = "First"
        Me.tbbNavFirst.Glyph = CType(resources.GetObject("tbbNavFirst.Glyph"), System.Drawing.Image)
        Me.tbbNavFirst.Hint = "First Document"
        Me.tbbNavFirst.Id = 23
        Me.tbbNavFirst.MergeOrder = 1100
        Me.tbbNavFirst.Name = "tbbNavFirst"
        '
        'tbbNavPrev
        '
        Me.tbbNavPrev.Caption = "Previous"
        Me.tbbNavPrev.Glyph = CType(resources.GetObject("tbbNavPrev.Glyph"), System.Drawing.Image)
        Me.tbbNavPrev.Hint = "Previous Document"
        Me.tbbNavPrev.Id = 24
        Me.tbbNavPrev.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys))
        Me.tbbNavPrev.MergeOrder = 1110
        Me.tbbNavPrev.Name = "tbbNavPrev"
        '
        'cboNavType
        '
        Me.cboNavType.Caption = "NavType"
        Me.cboNavType.Edit = Me.RepositoryItemComboBox1
        Me.cboNavType.EditValue = "By Rec. Date"
        Me.cboNavType.Id = 25
        Me.cboNavType.MergeOrder = 1120
        Me.cboNavType.Name = "cboNavType"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"By Doc #", "By Rec. Date", "By Book/Page", "Search Results"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'tbbNavNext
        '
        Me.tbbNavNext.Caption = "Next"
        Me.tbbNavNext.Glyph = CType(resources.GetObject("tbbNavNext.Glyph"), System.Drawing.Image)
        Me.tbbNavNext.Hint = "Next Document"
        Me.tbbNavNext.Id = 26
        Me.tbbNavNext.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys))
        Me.tbbNavNext.MergeOrder = 1130
        Me.tbbNavNext.Name = "tbbNavNext"
        '
        'tbbNavLast
        '
        Me.tbbNavLast.Caption = "Last"
        Me.tbbNavLast.Glyph = CType(resources.GetObject("tbbNavLast.Glyph"), System.Drawing.Image)
        Me.tbbNavLast.Hint = "Last Document"
        Me.tbbNavLast.Id = 27
        Me.tbbNavLast.MergeOrder = 1140
        Me.tbbNavLast.Name = "tbbNavLast"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'LegalContextMenu
        '
        Me.LegalContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LegalInsertBeforeMenuItem, Me.LegalInsertAfterMenuItem, Me.MenuItem2, Me.LegalEditMenuItem, Me.LegalDeleteMenuItem, Me.LegalAddNewMenuItem})
        '
        'LegalInsertBeforeMenuItem
        '
        Me.LegalInsertBeforeMenuItem.Index = 0
        Me.LegalInsertBeforeMenuItem.Text = "Insert Before..."
        '
        'LegalInsertAfterMenuItem
        '
        Me.LegalInsertAfterMenuItem.Index = 1
        Me.LegalInsertAfterMenuItem.Text = "Insert After..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'LegalEditMenuItem
        '
        Me.LegalEditMenuItem.Index = 3
        Me.LegalEditMenuItem.Text = "Edit"
        '
        'LegalDeleteMenuItem
        '
        Me.LegalDeleteMenuItem.Index = 4
        Me.LegalDeleteMenuItem.Text = "Delete"
        '
        'LegalAddNewMenuItem
        '
        Me.LegalAddNewMenuItem.Index = 5
        Me.LegalAddNewMenuItem.Text = "Add New"
        '
        'frmDocument
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(990, 576)
        Me.Controls.Add(Me.splitMain)
        Me.Controls.Add(Me.pnlThumbs)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDocument"
        Me.Text = "Document"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel1.PerformLayout()
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        CType(Me.tabSections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSections.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        Me.BookPageLayoutPanel.ResumeLayout(False)
        Me.BookPageLayoutPanel.PerformLayout()
        Me.tabFees.ResumeLayout(False)
        Me.tabFees.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.tabRelating.ResumeLayout(False)
        Me.tabLegal.ResumeLayout(False)
        Me.tabLegal.PerformLayout()
        CType(Me.SubdivisionAliasPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSelectedLegal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtended.ResumeLayout(False)
        CType(Me.gcFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAssessors.ResumeLayout(False)
        Me.tabAssessors.PerformLayout()
        CType(Me.txtAssessorTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCollateral.ResumeLayout(False)
        Me.tabCollateral.PerformLayout()
        CType(Me.txtCollateralYear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabBirth.ResumeLayout(False)
        Me.tabBirth.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabDeath.ResumeLayout(False)
        Me.tabDeath.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.splitImaging.Panel1.ResumeLayout(False)
        Me.splitImaging.Panel2.ResumeLayout(False)
        CType(Me.splitImaging, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitImaging.ResumeLayout(False)
        CType(Me.NonValidatedPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmThumbs.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
