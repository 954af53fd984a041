' Declares the fields of the application's main Windows Forms window. Most of them are DevExpress
' bar components: a BarManager with four edge dock controls, a main bar, a standard bar and a
' status bar. There are also submenus, buttons, check, edit and list items, and Windows Forms
' context menus. An XtraTabbedMdiManager shows MDI child windows as tabs. Because the components
' are declared WithEvents, handlers can bind to them with Handles clauses. The private fields at
' the end hold session and window state; Booleans start as False and references start as Nothing
' until assigned.
Imports DevExpress.XtraBars
Imports System.Threading
Imports DocuProUtilities
Imports ActiveReports.Internal
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.net
Imports System.Transactions
Imports System.ComponentModel
Imports DevExpress.XtraTabbedMdi

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These four dock controls are the areas along the form's left, right, bottom and top edges
    ''' where the BarManager hosts docked bars, so a bar docked to an edge is drawn inside the
    ''' matching control.
    ''' </summary>
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' BarManager that coordinates the bars and items below. Being WithEvents, assigning a new
    ''' instance to this field moves any Handles-bound handlers from the old manager to the new one.
    ''' </summary>
    Friend WithEvents bmTools As DevExpress.XtraBars.BarManager
    ''' <summary>
    ''' tbMain and tbStandard are separate bars, so their items can be docked, hidden or rearranged
    ''' independently.
    ''' </summary>
    Friend WithEvents tbMain As DevExpress.XtraBars.Bar
    Friend WithEvents tbStandard As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' Each BarSubItem opens a drop-down of linked items rather than acting on a click itself, so
    ''' menu commands are usually handled on the child items.
    ''' </summary>
    Friend WithEvents mnuFile As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuEdit As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuView As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuTools As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuWindow As DevExpress.XtraBars.BarSubItem
    Friend WithEvents mnuHelp As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' A BarCheckItem keeps a checked state that toggles when clicked, unlike the plain
    ''' BarButtonItem commands around it.
    ''' </summary>
    Friend WithEvents tbbDocSearch As DevExpress.XtraBars.BarCheckItem
    ''' <summary>
    ''' A BarMdiChildrenListItem builds its entries from the form's currently open MDI child
    ''' windows, so the list changes as children open and close.
    ''' </summary>
    Friend WithEvents tbbMDIList As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents tbbContents As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbOnlineSupport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuFileNew As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbNewDoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNewReceipt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbExit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbAbout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem9 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbViewWelcome As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewReceipts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewDocuments As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbViewCustomers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuToolsManage As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbManageDepts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageFeeStructures As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageInstruments As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbUserManager As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbOptions As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarEditItem hosts an in-bar editor whose kind is set by a repository item such as the
    ''' RepositoryItemTextEdit declared next; the edit value is read from the bar item, not from a
    ''' standalone control.
    ''' </summary>
    Friend WithEvents tbeQuickSearch As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents tbbQuickSearchButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbSaveView As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Status bar whose BarStaticItem entries (siMain, siUser, siDataSource, siDept, siNDRIN,
    ''' siDrawer, siERecording) show read-only text that can be changed at run time by setting their
    ''' captions.
    ''' </summary>
    Friend WithEvents sbStatus As DevExpress.XtraBars.Bar
    Friend WithEvents siMain As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' A BarListItem shows a list of string entries as menu items and reports which index was
    ''' chosen, rather than needing one button per entry.
    ''' </summary>
    Friend WithEvents BarListItem1 As DevExpress.XtraBars.BarListItem
    Friend WithEvents siUser As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents siDataSource As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents siDept As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tbbRestoreGridView As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageAccounts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbDatabaseServer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    ''' <summary>
    ''' blLabels is a list item and popLabels a PopupMenu, a DevExpress menu shown on demand at a
    ''' chosen screen point instead of docked in a bar.
    ''' </summary>
    Friend WithEvents blLabels As DevExpress.XtraBars.BarListItem
    Friend WithEvents popLabels As DevExpress.XtraBars.PopupMenu
    Friend WithEvents tbbLabelDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReturnDocs As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageCitySub As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuReports As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbReportInstrumentList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReportCitySubList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReportCustomerList As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbReportFeeAndReception As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbInsertBefore As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Standard Windows Forms context menus, separate from the DevExpress bar system; they appear
    ''' only when shown for a control or shown explicitly.
    ''' </summary>
    Friend WithEvents cmDepts As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tbbReportCustomer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNDRINExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageFieldSets As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents siNDRIN As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tbbSetDefaultZoom As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageBookTypes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbImportTRS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbIndexReport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents siDrawer As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents cmCashDrawers As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tbbReceiptDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbBatchScan As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNewPOA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbNewROA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageCashDrawers As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbRefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCustomerBalances As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbLienSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrintDocLabels As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbBackIndex As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageWorkflow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbWorkstationOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbChangePassword As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Displays the form's MDI children as tabs; children still have to be opened with this form as
    ''' their MdiParent to appear here.
    ''' </summary>
    Friend WithEvents TabbedMdiManager As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    ''' <summary>
    ''' Context menu with close and close-all-but-this entries; the "but this" case needs the tab
    ''' the menu was opened for to be known when the item is clicked.
    ''' </summary>
    Friend WithEvents cmMDITabs As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsbMDIClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbMDICloseAllButThis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbMarriageLicenses As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbAutoTorrens As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuMarriages As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbViewMarriageDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTorrensOptions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTorrensDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents mnuTorrensCertificates As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbViewTorrensDetails As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbPrintTorrens As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbMarriageApplications As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbManageFileNumberGroups As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTorrensCertificates As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbConsiderationTypes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbLabelSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbDocumentSearch As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbServerSettings As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents siERecording As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents tbbViewERecording As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbCertificateTypes As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbUserAlerts As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTitlesDesigner As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbePackageFees As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TitleApplicationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TitleApplicationDesignerBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DocumentStatisticsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ViewTitlesBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DesignersBarSubItem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ProcessTitleCancelFileBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbTitlesSubMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents tbbTitles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbBody As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbBrands As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbColors As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tbbMakes As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Starts False, so anything that checks it treats the session as not logged in until it is
    ''' set.
    ''' </summary>
    Private bLoggedIn As Boolean
    ''' <summary>
    ''' Friend, so other code in the same assembly can reach the start page and splash forms through
    ''' this instance; both stay Nothing until created.
    ''' </summary>
    Friend fStart As frmStartPage
    ''' <summary>
    ''' Visibility flag kept apart from fStart, so it can be False while the form object still
    ''' exists.
    ''' </summary>
    Private mStartPageVisible As Boolean
    Friend fSplash As frmSplash
    ''' <summary>
    ''' A Visual Basic Collection is 1-based and can look items up by an optional string key; adding
    ''' a duplicate key throws instead of replacing the entry.
    ''' </summary>
    Private mLabels As Collection
    Private bSubdivisionOnlyMode As Boolean
    ''' <summary>
    ''' Holds one lookup form instance. Reusing the field lets a later request show the same form
    ''' again instead of making a new one, as long as it has not been disposed.
    ''' </summary>
    Private _govLotsForm As frmGovernmentLotLookup
    Private sPayOrderInst As String

#Region " Server Notification settings "

    ''' <summary>
    ''' Connection Manager for notification server inside DocuPro
    ''' </summary>
    Private _notificationServiceManager As NotificationConnectionManager

    ''' <summary>
    ''' Object that will alert the user when an ePackage has completed the last step in its workflow lifecycle
    ''' </summary>
    Private _alertProvider As ePackageStatusAlert

#End Region

#Region " Window Management "

    ''' <summary>
    ''' Defaults to False, so the document image viewer starts out treated as not detached.
    ''' </summary>
    Private _docImageViewerDetached As Boolean

#End Region

End Class
