' Declares the designer-managed half of the title editing form: its disposal logic, the Friend
' WithEvents fields for its controls, menu bar items and two FormStateManager instances, and the
' private state the rest of the form works with. The state fields start at fixed defaults: no
' titles, an Edit action, a fresh Repository, all flags False and both customer ids empty. The
' constructor only calls InitializeComponent, so every control field is Nothing until that call
' returns.
Imports System.Math
Imports CSA.Titles.Data
Imports CSA.Titles.Domain
Imports DevExpress.XtraEditors
Imports DocuPro.Utilities
Imports CSA.Titles
Imports DevExpress.XtraBars
Imports CSA.Titles.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TitleForm
    Inherits DocuproFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is still disposed even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not from the
            ' finalizer path where disposing is False; the Nothing check covers a form whose
            ' designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in every case, so the base class always releases its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers elsewhere in the partial class attach through Handles
    ''' clauses, and Friend keeps these controls reachable from the same assembly.
    ''' </summary>
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ViewDocumentLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ViewReceiptLink As System.Windows.Forms.LinkLabel
    Friend WithEvents NotesPanel As System.Windows.Forms.Panel
    Friend WithEvents WatercraftFieldsPanel As System.Windows.Forms.Panel
    Friend WithEvents NewUsedToggle As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LienReleasedDateText As System.Windows.Forms.TextBox
    Friend WithEvents LienHolderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LienHolderLabel As System.Windows.Forms.Label
    Friend WithEvents LoanAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LienPagesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents NoChargeCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents PagesText As System.Windows.Forms.TextBox
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents TitleMenu As DevExpress.XtraBars.BarSubItem
    Friend WithEvents PrintTitleBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewTitleBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintTitleApplicationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PreviewTitleApplicationBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents LockStateManager As DocuPro.FormStateManager
    Friend WithEvents EditStateManager As DocuPro.FormStateManager
    Friend WithEvents LienLine4 As System.Windows.Forms.TextBox
    Friend WithEvents IssuedByTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents ViewDetailsBarButton As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NumberOfTitlesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ViewLienDocumentLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents CreateNewLienCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecreateLienLabel As System.Windows.Forms.Label
    Friend WithEvents SellerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReturnToComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CopyOwnerToReturnCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Seller2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PurchaseDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents IssueDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents ReturnedDatePicker As DocuPro.CustomDatePicker
    Friend WithEvents WatercraftAlphaButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents VinInspectionLabel As System.Windows.Forms.Label
    Friend WithEvents VinInspectionTypeComboBox As System.Windows.Forms.ComboBox

#Region " Member Variables & Properties "

    ''' <summary>
    ''' Neither title is assigned here, so both start as Nothing and any code reading them must
    ''' allow for that.
    ''' </summary>
    Private _title As Title
    Private _previousTitle As Title
    ''' <summary>
    ''' A new form defaults to Edit unless this field is changed before use.
    ''' </summary>
    Private _action As TitleActionTypes = TitleActionTypes.Edit
    Private _listsLoaded As Boolean = False
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' Each form instance gets its own Repository, created by the field initializer before the
    ''' constructor body calls InitializeComponent.
    ''' </summary>
    Private _repo As New Repository
    Private _sellerChanged As Boolean = False
    ''' <summary>
    ''' Nullable, so Nothing means no customer id is held for the seller.
    ''' </summary>
    Private _sellerCustomerId As Integer?
    Private _returnToChanged As Boolean = False
    ''' <summary>
    ''' Same convention as the seller id: Nothing means no return-to customer id.
    ''' </summary>
    Private _returnToCustomerId As Integer?
    Private _textChanging As Boolean = False
    Private _titleLoaded As Boolean = False

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Field initializers above have already run when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

End Class
