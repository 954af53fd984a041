' Declares the controls and working state of a document form that inherits DocuproFormTemplate.
' The WithEvents fields hold the layout and input controls: split containers, a thumbnail view,
' tab pages with list views, party editors, text boxes and buttons. The remaining fields hold
' per-document state, including collections, data tables, mode flags, removal lists, auto-index
' annotation maps and shared OleDb command, connection and transaction references. No initialisers
' appear here, so every field starts at its type's default: Nothing for references, False for
' flags and zero for numbers.
Imports System.Data.OleDb

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Controls"
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method attach to this control's events with a Handles clause. Until the
    ''' field is assigned it is Nothing and no handler can fire.
    ''' </summary>
    Friend WithEvents pnlThumbs As System.Windows.Forms.Panel

    Friend WithEvents imlMisc As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A classic WinForms ContextMenu. The MenuItem fields that follow are its candidate entries.
    ''' </summary>
    Friend WithEvents cmRelatedDocs As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedNew As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedOpen As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedFullRelease As System.Windows.Forms.MenuItem
    Friend WithEvents miRelatedPartialRelease As System.Windows.Forms.MenuItem
    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents imlHighColor As System.Windows.Forms.ImageList
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splitImaging As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' An Atalasoft ThumbnailView, a different control type from the WinForms panel above it.
    ''' </summary>
    Friend WithEvents tvThumbs As Atalasoft.Imaging.WinControls.ThumbnailView
    ''' <summary>
    ''' A DevExpress tab control. The XtraTabPage fields tabMain, tabFees, tabRelating, tabLegal and
    ''' tabExtended declared below are its candidate pages.
    ''' </summary>
    Friend WithEvents tabSections As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabFees As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents linkViewReceipt As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblReturnTo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    ''' <summary>
    ''' A ListView whose two column headers, Item and Fee, follow it.
    ''' </summary>
    Friend WithEvents lvwFees As System.Windows.Forms.ListView
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fee As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabRelating As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Each of the two relation list views is followed by four column headers, including a book
    ''' header and a page header.
    ''' </summary>
    Friend WithEvents lvwRelateFrom As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BookFromColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PageFromColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvwRelateTo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BookToColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PageToColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabLegal As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lglGrid As DocuPro.ctlLegalGrid
    ''' <summary>
    ''' Thirteen column headers follow this list view, from chCity through chSort.
    ''' </summary>
    Friend WithEvents lvwLegals As System.Windows.Forms.ListView
    Friend WithEvents chCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSub As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLot As System.Windows.Forms.ColumnHeader
    Friend WithEvents chBlock As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTwp As System.Windows.Forms.ColumnHeader
    Friend WithEvents chRge As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSec As System.Windows.Forms.ColumnHeader
    Friend WithEvents chLegal As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCustom3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNotes As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSort As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabExtended As DevExpress.XtraTab.XtraTabPage

    ''' <summary>
    ''' Grantor and grantee parties each get their own PartyListEdit of the same type.
    ''' </summary>
    Friend WithEvents pleGrantees As DocuPro.PartyListEdit
    Friend WithEvents pleGrantors As DocuPro.PartyListEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents BookLabel As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboInstrument As System.Windows.Forms.ComboBox
    Friend WithEvents txtDocID As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPages As System.Windows.Forms.TextBox
    Friend WithEvents txtRecordTime As System.Windows.Forms.TextBox
    Friend WithEvents btnMoreInstruments As System.Windows.Forms.Button
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents txtBook As System.Windows.Forms.TextBox
    Friend WithEvents txtReleasedBy As System.Windows.Forms.TextBox
    Friend WithEvents txtConsideration As System.Windows.Forms.TextBox
    Friend WithEvents txtFileNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnMoreClasses As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtClasses As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtReceivedFrom As System.Windows.Forms.TextBox
    Friend WithEvents btnEditReturnTo As System.Windows.Forms.Button
    Friend WithEvents lblSubdivision As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblCustom3 As System.Windows.Forms.Label
    Friend WithEvents lblCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblCustom1 As System.Windows.Forms.Label
    Friend WithEvents LegalLabel As System.Windows.Forms.Label
    Friend WithEvents lblTRS3 As System.Windows.Forms.Label
    Friend WithEvents lblTRS2 As System.Windows.Forms.Label
    Friend WithEvents lblTRS1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Six DevExpress SimpleButtons for legal rows: move down, move up, delete, edit, cancel and
    ''' add.
    ''' </summary>
    Friend WithEvents btnLegalMoveDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalMoveUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLegalAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLotEnd As System.Windows.Forms.TextBox


#End Region

#Region "Fields"
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is indexed from 1, not 0, and stays Nothing until created.
    ''' Being Public, it can be read or replaced from outside the form.
    ''' </summary>
    Public colInstruments As Collection
    Public colClasses As Collection
    Friend ExportedToNDRIN As Boolean
    Friend colImagesToDelete As Collection
    ''' <summary>
    ''' Long is 64-bit in VB.NET. Both coordinates default to 0 until assigned.
    ''' </summary>
    Private lMouseDownX As Long
    Private lMouseDownY As Long
    Private bDragMode As Boolean

    ''' <summary>
    ''' Plain Boolean flags that default to False.
    ''' </summary>
    Private bShiftDown As Boolean
    Private bControlDown As Boolean

    ''' <summary>
    ''' Three DataTables that stay Nothing until assigned. Reading Rows before that throws
    ''' NullReferenceException.
    ''' </summary>
    Private dtGrantors As DataTable
    Private dtGrantees As DataTable
    Private dtImages As DataTable
    ''' <summary>
    ''' Friend makes these mode flags readable and writable from anywhere in the same assembly, not
    ''' only from this form.
    ''' </summary>
    Friend bEditMode As Boolean
    Friend BackIndexMode As Boolean
    Private bLegalEditMode As Boolean
    Private bLegalAddMode As Boolean
    Private legalInsertMode As Boolean
    Private bEditingCollateral As Boolean
    Private bEditingAssessorNumber As Boolean
    Public mExcludeDupes As Boolean
    ''' <summary>
    ''' A private flag that defaults to False.
    ''' </summary>
    Private _isSaving As Boolean

    Private _birthInstrument As String
    Private _deathInstrument As String

    ''' <summary>
    ''' A Public Long. It defaults to 0 until it is set.
    ''' </summary>
    Public lDocID As Long
    Public iDeptID As Integer
    Private iOriginalDeptID As Integer
    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can set this flag as well as read it.
    ''' </summary>
    Friend bDirty As Boolean

    ''' <summary>
    ''' A second VB Collection, also 1-based and Nothing until created.
    ''' </summary>
    Private cImages As Collection
    Private bIsNewDoc As Boolean

    ''' <summary>
    ''' Typed by a member of modMain.
    ''' </summary>
    Private iiPrimary As modMain.InstrumentInfo

    Private mLocked As Boolean
    Private bThumbsLoaded As Boolean
    Private iCurrentImage As Integer
    ''' <summary>
    ''' Friend Integer, unlike iCurrentImage above, which is Private.
    ''' </summary>
    Friend iTotalImages As Integer
    Private iReceiptID As Integer
    Private bUseSTR As Boolean
    Private sReleasedBy As String
    Private bCanRelease As Boolean
    Private DocNumber As String
    Private sMainInstrument As String
    Private bPT55Instrument As Boolean
    Private bTwpOrRgeInvalid As Boolean
    Private _LastSelectedControl As Control
    Private bMetesMode As Boolean
    Private bSubdivisionOnlyMode As Boolean
    Private bCanAddTRS As Boolean
    Private bSkipImageSave As Boolean

    ''' <summary>
    ''' Typed by modMain.CustomerInfo and visible across the assembly.
    ''' </summary>
    Friend mReturnTo As modMain.CustomerInfo

    ''' <summary>
    ''' Held as String rather than Date, so any comparison or arithmetic needs a parse first.
    ''' </summary>
    Private sReturnedDate As String
    Private sValidatedDate As String

    Friend FromWorkflow As Boolean
    Private bIndexingComplete As Boolean
    ''' <summary>
    ''' Typed by the modMain.DocOpenSource member.
    ''' </summary>
    Friend OpenedFrom As modMain.DocOpenSource
    Private bWorkflowRowRemoved As Boolean
    Private bRequiredFieldsMissing As Boolean

    ''' <summary>
    ''' A DocValidator reference. It is Nothing until assigned.
    ''' </summary>
    Private mValidator As DocValidator
    Private bRekeyGrantorAddress As Boolean
    Private bRekeyGranteeAddress As Boolean

    Friend eRecorded As Boolean
    Friend ContainsPrivateImages As Boolean
    ''' <summary>
    ''' A count held as Integer; it starts at 0.
    ''' </summary>
    Friend NonDocumentImages As Integer
    Private mLabels As Collection

    Private _viewerDetached As Boolean
    ''' <summary>
    ''' A frmDetachedImage form reference. It is Nothing until a form is assigned.
    ''' </summary>
    Private _viewerForm As frmDetachedImage

    Private _viewValidatedImage As Boolean

    Private _currentAutoIndexField As String
    Private _currentAutoIndexId As String
    Private _volCertDisplay As String
    Public bExcludeDupesOnCopy As Boolean
#End Region

#Region "Properties"

    ''' <summary>
    ''' Auto-implemented property typed Object, so callers must cast it before using any specific
    ''' member.
    ''' </summary>
    Public Property OpeningOwner As Object

    ''' <summary>
    ''' Four integer lists that are Nothing until constructed. Calling Add before New List(Of
    ''' Integer) throws.
    ''' </summary>
    Private _removedLegals As List(Of Integer)
    Private _removedRelated As List(Of Integer)
    Private _removedAssessors As List(Of Integer)
    Private _removedParties As List(Of Integer)
    ''' <summary>
    ''' String lists, also Nothing until constructed.
    ''' </summary>
    Private _handlesAdded As List(Of String)
    Private _controlsIndexed As List(Of String)

#End Region

    ''' <summary>
    ''' Maps an Integer key to a list of Atalasoft RectangleAnnotation objects. Looking up a missing
    ''' key with the indexer throws KeyNotFoundException; TryGetValue or ContainsKey avoids that.
    ''' </summary>
    Private _autoIndexingSelections As Dictionary(Of Integer, List(Of Atalasoft.Annotate.UI.RectangleAnnotation))
    ''' <summary>
    ''' A list of AutoIndexObject. It is Nothing until constructed.
    ''' </summary>
    Private _autoIndexing As List(Of AutoIndexObject)
    Private _autoIndexpageLoaded As Integer
    ''' <summary>
    ''' Maps Integer to Integer. The same indexer rules apply: assigning to a new key adds it, while
    ''' reading a missing key throws.
    ''' </summary>
    Private _imageRotated As Dictionary(Of Integer, Integer)
    Private _subdueAnnotationRotation As Boolean

    ''' <summary>
    ''' A HeldLegal reference, Nothing until assigned.
    ''' </summary>
    Private _heldLegal As HeldLegal
    ''' <summary>
    ''' A BirthAndDeath domain object. It stays Nothing until assigned.
    ''' </summary>
    Private _birthDeath As Tyler.BirthAndDeath.Domain.BirthAndDeath

    ''' <summary>
    ''' Starts at the default Date value until assigned.
    ''' </summary>
    Private _documentOpened As Date
    ''' <summary>
    ''' A list of modMain.LoggingMessage. It is Nothing until constructed.
    ''' </summary>
    Private _logMessages As List(Of modMain.LoggingMessage)

    ''' <summary>
    ''' Command, connection and transaction are held together. With OleDb, a command run on a
    ''' connection that has a pending local transaction must have its Transaction property set to
    ''' that transaction, or ExecuteNonQuery and the other Execute methods throw.
    ''' </summary>
    Private _commandReference As OleDbCommand
    Private _connectionReference As OleDbConnection
    Private _transactionReference As OleDbTransaction
    ''' <summary>
    ''' A list of TRS items. It is Nothing until constructed.
    ''' </summary>
    Private _governmentLots As List(Of TRS)

    ''' <summary>
    ''' A ToolTip component. It stays Nothing until created.
    ''' </summary>
    Private autoIndexTooltip As ToolTip
    ''' <summary>
    ''' An Integer paired with a String, starting at 0 and Nothing respectively.
    ''' </summary>
    Private handledItem As Integer
    Private handledView As String

End Class
