' Declares the fields of the start page form, which inherits DocuproFormTemplate: references to
' the controls of several navigation panes, grids, search bars, link labels and menus, plus
' private state for receipts, document grid layouts, title preferences and background work. Option
' Explicit On makes the compiler reject any variable that is used without a declaration. Most
' control fields are WithEvents, so methods of this class can handle their events through Handles
' clauses, and assigning a different control to such a field moves those handlers to the new
' control. The other fields start at their type defaults until code assigns them.
Option Explicit On
Imports TD.Eyefinder
Imports ZENRATOR.Utils
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' An IContainer groups components, and disposing the container disposes each component that
    ''' was added to it, so anything placed here is released together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' cmView and its MenuItem fields use the older ContextMenu and MenuItem classes, while
    ''' TitlesContextMenu further down uses ContextMenuStrip and ToolStripMenuItem, so the two menus
    ''' are built and extended with different APIs.
    ''' </summary>
    Friend WithEvents cmView As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTodaysDocs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTodaysReceipts As System.Windows.Forms.MenuItem
    Friend WithEvents HeaderControl2 As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl1 As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl4 As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl5 As TD.Eyefinder.HeaderControl
    Friend WithEvents navBar As TD.Eyefinder.NavigationBar
    Friend WithEvents linkAddReceipt As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlReceipts As System.Windows.Forms.Panel
    Friend WithEvents pnlDocuments As System.Windows.Forms.Panel
    Friend WithEvents pnlWelcome As System.Windows.Forms.Panel
    Friend WithEvents HeaderControl3 As TD.Eyefinder.HeaderControl
    Friend WithEvents navDocuments As TD.Eyefinder.NavigationPane
    Friend WithEvents navReceipts As TD.Eyefinder.NavigationPane
    Friend WithEvents navWelcome As TD.Eyefinder.NavigationPane
    Friend WithEvents linkPOA As System.Windows.Forms.LinkLabel
    Friend WithEvents HeaderControl9 As TD.Eyefinder.HeaderControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents HeaderControl10 As TD.Eyefinder.HeaderControl
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents headDocs As TD.Eyefinder.HeaderControl
    ''' <summary>
    ''' A HelpProvider is an extender: the help strings or keywords set on it for individual
    ''' controls are what the user gets on pressing F1 while one of those controls has focus.
    ''' </summary>
    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents linkChangeUser As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlNavbar As System.Windows.Forms.Panel
    Friend WithEvents headReceipts As TD.Eyefinder.HeaderControl
    Friend WithEvents linkChangeDept As System.Windows.Forms.LinkLabel
    Friend WithEvents linkRefund As System.Windows.Forms.LinkLabel
    Friend WithEvents linkFindDocs As System.Windows.Forms.LinkLabel
    Friend WithEvents linkCollapseAll As System.Windows.Forms.LinkLabel
    Friend WithEvents linkExpandAllParties As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The receipt login fields from here on mix Infragistics editors and buttons with standard
    ''' WinForms pictures and panels, so their value properties and events follow the Infragistics
    ''' API rather than the WinForms one.
    ''' </summary>
    Friend WithEvents chkMyDocs As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents imlLarge As System.Windows.Forms.ImageList
    Friend WithEvents pnlReceiptLogin As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReceiptLogin As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cboCashDrawer As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReceiptLoginText As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReceiptClear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents imlSmall As System.Windows.Forms.ImageList
    ''' <summary>
    ''' The DoWork handler of a BackgroundWorker runs on a thread pool thread, so it must not touch
    ''' controls directly, whereas ProgressChanged and RunWorkerCompleted are raised on the thread
    ''' that called RunWorkerAsync, which is the UI thread when the form starts the search.
    ''' </summary>
    Friend WithEvents bwSearch As System.ComponentModel.BackgroundWorker
    Friend WithEvents gridDocs As DevExpress.XtraGrid.GridControl
    Friend WithEvents HeaderControl14 As TD.Eyefinder.HeaderControl
    Friend WithEvents tvwDocView As System.Windows.Forms.TreeView
    ''' <summary>
    ''' A DevExpress GridControl can own several views, and the GridView fields with their
    ''' GridColumn fields, such as gveRecording with GridColumn1 through GridColumn6 and
    ''' gridERecordingReceipts and gridERecordingDocuments further down, are those views and their
    ''' columns.
    ''' </summary>
    Friend WithEvents grideRecording As DevExpress.XtraGrid.GridControl
    Friend WithEvents gveRecording As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' An ElementHost is the WinForms control that displays a WPF UIElement assigned to its Child
    ''' property inside a Windows Forms layout.
    ''' </summary>
    Friend WithEvents NewsListHost As System.Windows.Forms.Integration.ElementHost
    ''' <summary>
    ''' MyNewsList is declared without WithEvents, so it cannot appear in a Handles clause, and any
    ''' handler for its events has to be attached with AddHandler.
    ''' </summary>
    Friend MyNewsList As NewsList
    Friend WithEvents btnCollapseReceipts As System.Windows.Forms.Button
    Friend WithEvents btnExpandReceipts As System.Windows.Forms.Button
    Friend WithEvents navTitles As TD.Eyefinder.NavigationPane
    Friend WithEvents eQueueSelector As eQueueSelectorControl
    Friend WithEvents pnlTitles As System.Windows.Forms.Panel
    Friend WithEvents headerTitles As TD.Eyefinder.HeaderControl
    Friend WithEvents gridTitles As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvTitles As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTitleType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleIssued As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleOwner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleYear As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleMake As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleBody As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleModel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleVIN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleSalesTaxNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleOwnerName2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleFactoryPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tvwTitlesViews As System.Windows.Forms.TreeView
    Friend WithEvents AddRegularTitleLink As System.Windows.Forms.LinkLabel
    Friend WithEvents HeaderControl12 As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl15 As TD.Eyefinder.HeaderControl
    Friend WithEvents TitleSearchBar As TitleSearchControl
    Friend WithEvents AddWatercraftTitleLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SearchTitlesLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TitleSearchButton As System.Windows.Forms.Button
    Friend WithEvents TitleCountLabel As System.Windows.Forms.Label
    Friend WithEvents gcTitleCancelled As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleLienCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TitlesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenTitleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransferTitleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicateTitleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InLieuOfTitleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelTitleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gcTitleSeller As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleWeight As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleVINInspect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleColor1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleColor2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTitleNewUsed As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A RepositoryItemCheckEdit is an in-place check box editor that a grid column uses when it is
    ''' assigned as that column's ColumnEdit, so one repository item can serve several columns.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TitlesExportLink As System.Windows.Forms.LinkLabel
    Friend WithEvents cboWorkflowFilterDept As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReActivateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddOlderRegularTitleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ReceiptsGridSelectorTreeView As System.Windows.Forms.TreeView
    Friend WithEvents ReceiptSearchControl As ReceiptSearchControl
    Friend WithEvents gcReceipts As DevExpress.XtraGrid.GridControl
    Friend WithEvents ReceiptsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblReceiptInfo As System.Windows.Forms.Label
    Friend WithEvents WorkflowInfoLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiptSearchButton As System.Windows.Forms.Button
    Friend WithEvents ReceiptCountLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiptItemsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReceiptItemReceiptIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemGrantorGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemGranteeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemBookGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemPageGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemDescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemDocumentIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemInstrumentGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReceiptItemDocumentNumberGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TorrensResultsCountLabel As System.Windows.Forms.Label
    Friend WithEvents TorrensExpandSearchButton As System.Windows.Forms.Button
    Friend WithEvents TorrensCollapseAllButton As System.Windows.Forms.Button
    Friend WithEvents TorrensExpandAllButton As System.Windows.Forms.Button
    ''' <summary>
    ''' The Torrens and marriage license search and grid controls come from the AutoTorrensModule
    ''' and MarriageLicenseModule namespaces, unlike the title, receipt and birth and death search
    ''' bars, whose types are referenced without a namespace prefix.
    ''' </summary>
    Friend WithEvents TorrensGridSearchControl As AutoTorrensModule.TorrensSearchControl
    Friend WithEvents MarriageLicenseResultCountLabel As System.Windows.Forms.Label
    Friend WithEvents MarriageLicenseSearchButton As System.Windows.Forms.Button
    Friend WithEvents MarriageLicenseCollapseAllButton As System.Windows.Forms.Button
    Friend WithEvents MarriageLicenseExpandAllButton As System.Windows.Forms.Button
    Friend WithEvents MarriageLicensingGridSearchControl As MarriageLicenseModule.MarriageLicensingSearchControl
    ''' <summary>
    ''' Each results grid has its own SearchingOverlayControl field: Titles, Receipts, Marriage and
    ''' Torrens here, and BirthDeathSearchingControl further down.
    ''' </summary>
    Friend WithEvents TitlesSearchingControl As SearchingOverlayControl
    Friend WithEvents ReceiptsSearchingControl As SearchingOverlayControl
    Friend WithEvents MarriageSearchingControl As SearchingOverlayControl
    Friend WithEvents TorrensSearchingControl As SearchingOverlayControl
    Friend WithEvents SearchReceiptsLinkButton As System.Windows.Forms.LinkLabel
    Friend WithEvents AddOlderWatercraftTitleLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents ReceiptGridRepositoryCheckBoxItem As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents TitlesRefreshViewButton As System.Windows.Forms.Button
    Friend WithEvents gcIssuedBy As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridERecordingReceipts As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents columnReceiptID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnReceiptNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnReceiptDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCustomer As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnUser As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnCashDrawer As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridERecordingDocuments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents columnDocID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnDocNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnRecordDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnInstrumentName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnBook As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents columnPage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DocumentsCountLabel As System.Windows.Forms.Label
    Friend WithEvents DocumentsCollapseAllButton As System.Windows.Forms.Button
    Friend WithEvents DocumentsExpandAllButton As System.Windows.Forms.Button
    Friend WithEvents eRecordingCountLabel As System.Windows.Forms.Label
    Friend WithEvents eRecordingCollapseAllButton As System.Windows.Forms.Button
    Friend WithEvents eRecordingExpandAllButton As System.Windows.Forms.Button
    Friend WithEvents BirthDeathPanel As System.Windows.Forms.Panel
    Friend WithEvents BirthDeathHeader As TD.Eyefinder.HeaderControl
    Friend WithEvents BirthDeathGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents BirthDeathGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents BirthDeathCountLabel As System.Windows.Forms.Label
    Friend WithEvents BirthDeathSearchButton As System.Windows.Forms.Button
    Friend WithEvents BirthDeathSearchBar As BirthDeathSearchControl
    Friend WithEvents BirthDeathSearchingControl As SearchingOverlayControl
    Friend WithEvents navBirthDeath As TD.Eyefinder.NavigationPane
    Friend WithEvents BirthDeathSelectorTreeView As System.Windows.Forms.TreeView
    Friend WithEvents HeaderControl16 As TD.Eyefinder.HeaderControl
    Friend WithEvents HeaderControl17 As TD.Eyefinder.HeaderControl
    Friend WithEvents DocNumberColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RecordDateColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents InstrumentNameColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DocumentDateColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MotherColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FatherColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GenderColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SSNColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BirthDateColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DeathDateColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImportTersLinkButton As System.Windows.Forms.LinkLabel
    Friend WithEvents SearchBirthDeathLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents NewDeathLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents NewBirthLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents BirthDeathRefreshViewButton As System.Windows.Forms.Button
    Friend WithEvents MarriageLicensingGridControl As MarriageLicenseModule.MarriageLicensingGridControl


    ''' <summary>
    ''' Until they are assigned, these String fields hold Nothing rather than an empty string, and
    ''' bTIEnable holds False.
    ''' </summary>
    Private sCriteriaString As String
    Private sTractCriteria As String
    Private bTIEnable As Boolean

    ''' <summary>
    ''' eRecordingThread is not declared WithEvents, unlike bwSearch, so its DoWork and completion
    ''' handlers must be attached with AddHandler before RunWorkerAsync is called.
    ''' </summary>
    Private eRecordingThread As BackgroundWorker

    'The preferences for Titles manipulated as variables
    Private _originalCapsOn As Boolean?
    ''' <summary>
    ''' The three custom label strings start as Nothing, so code reading them before the title
    ''' preferences are loaded gets Nothing, not text.
    ''' </summary>
    Private _custom1Label As String
    Private _custom2Label As String
    Private _custom3Label As String
    ''' <summary>
    ''' Because these flags are Boolean?, each can hold Nothing as well as True and False, so code
    ''' can tell a preference that has not been read yet apart from one that is set to False.
    ''' </summary>
    Private _showCustom1 As Boolean?
    Private _showCustom2 As Boolean?
    Private _showCustom3 As Boolean?
    ''' <summary>
    ''' Protected Friend makes these two permissions visible to classes derived from this form and
    ''' to any code in the same assembly, not only to this class; like the other nullable flags,
    ''' they stay Nothing until assigned.
    ''' </summary>
    Protected Friend _canCancelTitles As Boolean?
    Protected Friend _canReactivateTitles As Boolean?

    Private _overrideCloseForm As Boolean


    ''' <summary>
    ''' pLastPane holds a reference to a NavigationPane and is Nothing until the first assignment,
    ''' so code that dereferences it first has to check for Nothing.
    ''' </summary>
    Private pLastPane As NavigationPane
    'receipt module
    Friend dtLastReceiptLogin As DateTime
    ''' <summary>
    ''' As an Integer field, the cash drawer ID is 0 until it is assigned.
    ''' </summary>
    Friend iCashDrawerID As Integer 'points to the tag of the selected cash drawer
    ''' <summary>
    ''' Both DataTable fields are Nothing until a table is assigned, so reading their rows or
    ''' columns first requires that assignment.
    ''' </summary>
    Private dtMessages As DataTable
    Private dtDocsTemplate As DataTable

    ''' <summary>
    ''' Collection is the Visual Basic Collection class: its items are indexed from 1, not 0, and an
    ''' item can also be looked up by the string key it was added with.
    ''' </summary>
    Private colSearchDocs As Collection
    ''' <summary>
    ''' A Stopwatch measures elapsed time with the system's high-resolution timer when one is
    ''' available, and this field is Nothing until an instance is created.
    ''' </summary>
    Private sw As Stopwatch
    ''' <summary>
    ''' The TRS, city and party layout strings are each Nothing until assigned.
    ''' </summary>
    Private sGridLayoutTRS As String
    Private sGridLayoutCity As String 'saves the customized layout of documents grid city
    Private sGridLayoutParty As String
    ''' <summary>
    ''' An enum field starts at the value 0 of its underlying type, so mCurrentDocGridView holds the
    ''' DocGridViewEnum member whose value is 0, if one is defined, until it is assigned.
    ''' </summary>
    Private mCurrentDocGridView As DocGridViewEnum
    ''' <summary>
    ''' The Boolean mode flags from here down, through FormLoading and _workflowLoaded, all start as
    ''' False.
    ''' </summary>
    Private bUseSTR As Boolean
    Private bPartyFullText As Boolean
    Private bReceiptGridValid As Boolean
    Private bMetesMode As Boolean
    Private bSubdivisionOnlyMode As Boolean

    Private FormLoading As Boolean
    Private _workflowLoaded As Boolean

    ''' <summary>
    ''' run this event when the user changes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Event UserChanged As System.EventHandler

    ''' <summary>
    ''' Dim at class level declares a Private field, and since _queueSelector is not WithEvents, its
    ''' events need AddHandler, unlike those of the eQueueSelector field above, which has the same
    ''' type.
    ''' </summary>
    Dim _queueSelector As eQueueSelectorControl

    ''' <summary>
    ''' _reminderAlertProvider is Nothing until a ReminderAlert instance is assigned to it.
    ''' </summary>
    Private _reminderAlertProvider As ReminderAlert
End Class
