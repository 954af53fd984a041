Partial Class frmOptions
    Inherits DocuproFormTemplate

    Public Sub New()
        colPanels = New Collection()
        mLabels = New Collection()
        colInstruments = New Collection()
        colClasses = New Collection()
        colMortgageRegInstruments = New Collection()
        colMortgageExemptInstruments = New Collection()
        colMortgageFeeInputs = New Collection()
        colPayOrderInstruments = New Collection()
        userDefinedInstrumentExceptions = Nothing
        _instruments = New Dictionary(Of Integer, String)()
        _originalFTPCaps = Nothing
        _capsSetting = False
        _iDocDates = New iDocDatesStore()
        _iDocDatesSource = New BindingSource()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tabOptions As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tpGeneral As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtResourcePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents spinMaxDocs As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tpReceipting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpRecording As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpPT55 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpDeedClasses As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpHolidays As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtNextAvailPOANumber As System.Windows.Forms.TextBox
    Friend WithEvents chkPOASequence As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents txtIndexedPages As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cboInstrumentType As System.Windows.Forms.ComboBox
    Friend WithEvents radChange As System.Windows.Forms.RadioButton
    Friend WithEvents radDelete As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents radAlways As System.Windows.Forms.RadioButton
    Friend WithEvents radPrompt As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtNextAvailReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReceiptSessionTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkReceiptSessionTimeout As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoEnterPartiesFromCodes As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWarnDuplicateLegal As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnDuplicateRelating As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWarnPageCountMismatch As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnOnNoDocDate As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPadLength As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents chkPadAssessorNumber As System.Windows.Forms.CheckBox
    Friend WithEvents txtAssessorTabLabel As System.Windows.Forms.TextBox
    Friend WithEvents txtAssessorNumberMaskTest As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtAssessorNumberMask As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtFormat As System.Windows.Forms.TextBox
    Friend WithEvents chkDocNotes As System.Windows.Forms.CheckBox
    Friend WithEvents gbHeadings As System.Windows.Forms.GroupBox
    Friend WithEvents txtNotesHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtLegalHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtSecHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtRgeHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtTwpHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
End Class
