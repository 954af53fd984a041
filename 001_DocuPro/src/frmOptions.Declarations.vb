Partial Public Class frmOptions
    Inherits DocuproFormTemplate


#Region " WINDOWS FORM DESIGNER GENERATED CODE "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only this
    ''' form. WithEvents lets methods attach to their events through Handles clauses; assigning a
    ''' different control to one of these fields moves those handlers to the new control and unhooks
    ''' the old one, and setting a field to Nothing leaves no handlers attached.
    ''' </summary>
    Friend WithEvents btnOK As System.Windows.Forms.Button
    ''' <summary>
    ''' Pressing Esc clicks this button only if the form's CancelButton refers to it. Clicking a
    ''' button whose DialogResult is not None closes a modal form, and ShowDialog then returns that
    ''' value.
    ''' </summary>
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' An XtraTabControl shows one page at a time, the one in SelectedTabPage. Assigning that
    ''' property in code switches pages without any click.
    ''' </summary>
    Friend WithEvents tabOptions As DevExpress.XtraTab.XtraTabControl
    ''' <summary>
    ''' Controls placed on a page that is not showing keep their property values. A save can
    ''' therefore read every page's controls, even on pages the user never opened.
    ''' </summary>
    Friend WithEvents tpGeneral As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Setting a GroupBox's Enabled to False disables every control inside it, whatever each
    ''' child's own Enabled was set to. Setting it back to True restores the children's own
    ''' settings.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Checked is True in both the Checked and the Indeterminate state, and only CheckState tells
    ''' them apart. A user click reaches Indeterminate only when ThreeState is on.
    ''' </summary>
    Friend WithEvents chkAutoLogin As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ButtonEdit raises ButtonClick when one of its embedded buttons is pressed. Typing into the
    ''' text part does not raise it, so both paths change the same value by separate events.
    ''' </summary>
    Friend WithEvents txtResourcePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A SpinEdit reports its Value as Decimal. Storing it in an integer setting needs an explicit
    ''' conversion, and the conversion chosen decides whether a fraction is rounded or truncated.
    ''' </summary>
    Friend WithEvents spinMaxDocs As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tpReceipting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpRecording As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpPT55 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpDeedClasses As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpHolidays As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Numbers such as the next available POA number are held as plain text. On save the text must
    ''' be parsed, and it may be empty, contain non-digits, or be too large for the target type. For
    ''' example, "3000000000" overflows an Integer, and CInt throws on it.
    ''' </summary>
    Friend WithEvents txtNextAvailPOANumber As System.Windows.Forms.TextBox
    Friend WithEvents chkPOASequence As System.Windows.Forms.CheckBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A blank TextBox returns an empty string, not Nothing. An emptiness test can compare with
    ''' String.Empty, or use String.IsNullOrWhiteSpace to also catch a box holding only spaces.
    ''' </summary>
    Friend WithEvents txtIndexedPages As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' With no item chosen, SelectedIndex is -1 and SelectedItem is Nothing. In the default
    ''' DropDown style the user can also type text that matches no item; that text shows in Text but
    ''' not in SelectedItem.
    ''' </summary>
    Friend WithEvents cboInstrumentType As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Radio buttons only exclude each other among siblings in the same parent container. Each pair
    ''' or set declared here behaves as one choice only while its members share a parent. Moving one
    ''' into another panel or group box lets two be checked at once.
    ''' </summary>
    Friend WithEvents radChange As System.Windows.Forms.RadioButton
    Friend WithEvents radDelete As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When AutoCheck is on, which is its default, setting Checked to True in code clears the other
    ''' radio buttons in the same container. Loading one stored choice therefore needs only one
    ''' assignment.
    ''' </summary>
    Friend WithEvents radAlways As System.Windows.Forms.RadioButton
    Friend WithEvents radPrompt As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength limits only what the user types. Text assigned in code can be longer, so a loaded
    ''' value is not cut down to fit.
    ''' </summary>
    Friend WithEvents txtNextAvailReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Integer.TryParse returns False and sets its output to 0 for "", "abc" or "3000000000". A
    ''' failed parse and a typed "0" give the same number unless the return value is checked.
    ''' </summary>
    Friend WithEvents txtReceiptSessionTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as when the user clicks, so filling this
    ''' box from stored settings runs any handler attached to it. It does not fire when the assigned
    ''' value equals the current one.
    ''' </summary>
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
    ''' <summary>
    ''' A TextEdit has both Text and EditValue. EditValue can be Nothing when the editor is empty
    ''' while Text is a string, so code that reads it has to allow for the empty case.
    ''' </summary>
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
    Friend WithEvents txtSubHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtCityHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBlockHeader As System.Windows.Forms.TextBox
    Friend WithEvents txtLotHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gbLegal As System.Windows.Forms.GroupBox
    Friend WithEvents lblPTCustom3 As System.Windows.Forms.Label
    Friend WithEvents lblPTCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblPTCustom1 As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblLegal As System.Windows.Forms.Label
    Friend WithEvents lblSec As System.Windows.Forms.Label
    Friend WithEvents lblRge As System.Windows.Forms.Label
    Friend WithEvents lblTwp As System.Windows.Forms.Label
    Friend WithEvents lblSub As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblBlock As System.Windows.Forms.Label
    Friend WithEvents lblLot As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLegalFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtSequence As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBxAdditionalDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' When a ComboBox is bound through DataSource, SelectedValue returns the ValueMember of the
    ''' chosen item. It is Nothing when no item is chosen, and it is also Nothing for an unbound
    ''' combo.
    ''' </summary>
    Friend WithEvents cboScheduleBx As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboScheduleA As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' The full-consideration, exempt and schedule combos each have an Mh-suffixed twin declared
    ''' further down. They are separate fields, so nothing ties a value in one to the value in its
    ''' twin.
    ''' </summary>
    Friend WithEvents cboFullConsideration As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboExempt As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each TextBox in this heading group matches one of the header boxes under gbHeadings but is
    ''' its own field. A value typed in one set does not carry over to the other.
    ''' </summary>
    Friend WithEvents gbBxHeadings As System.Windows.Forms.GroupBox
    Friend WithEvents txtBxNotesHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtBxLegalHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtBxSecHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtBxRgeHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtBxTwpHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtBxSubHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtBxCityHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtBxBlockHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtBxLotHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents gbBxLegal As System.Windows.Forms.GroupBox
    Friend WithEvents lblBxCustom3 As System.Windows.Forms.Label
    Friend WithEvents lblBxCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblBxCustom1 As System.Windows.Forms.Label
    Friend WithEvents lblBxNotes As System.Windows.Forms.Label
    Friend WithEvents lblBxLegal As System.Windows.Forms.Label
    Friend WithEvents lblBxSec As System.Windows.Forms.Label
    Friend WithEvents lblBxRge As System.Windows.Forms.Label
    Friend WithEvents lblBxTwp As System.Windows.Forms.Label
    Friend WithEvents lblBxSub As System.Windows.Forms.Label
    Friend WithEvents lblBxCity As System.Windows.Forms.Label
    Friend WithEvents lblBxBlock As System.Windows.Forms.Label
    Friend WithEvents lblBxLot As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtBxLegalFormat As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedItems is empty when no row is selected. Reading SelectedItems(0) without first
    ''' checking Count throws.
    ''' </summary>
    Friend WithEvents btnDeleteHoliday As System.Windows.Forms.Button
    Friend WithEvents btnAddHoliday As System.Windows.Forms.Button
    ''' <summary>
    ''' In a ListView, SubItems(0) is the item's own text, so the second column is read from
    ''' SubItems(1). With two columns, each holiday row holds exactly two entries.
    ''' </summary>
    Friend WithEvents lvwHolidays As System.Windows.Forms.ListView
    ''' <summary>
    ''' Columns and their SubItems show only when the ListView's View is Details. In other views
    ''' each holiday row shows only its item text.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' A GroupControl is a captioned container. Like a GroupBox, it is the parent that decides
    ''' which radio buttons exclude each other.
    ''' </summary>
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkAllowAddingTRS As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' If both mode radios are unchecked, neither reports True and the mode cannot be read from
    ''' them. One of them must be checked when the form loads for a mode to be read back.
    ''' </summary>
    Friend WithEvents radLegalModeMetes As System.Windows.Forms.RadioButton
    Friend WithEvents radLegalModeTRS As System.Windows.Forms.RadioButton
    Friend WithEvents chkUseSTR As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseTRSPrefix As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseTRSSuffix As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The same rule holds for this pair: at most one is checked while they share a parent, and
    ''' possibly none.
    ''' </summary>
    Friend WithEvents radSubOnly As System.Windows.Forms.RadioButton
    Friend WithEvents radCitySub As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowDeptInTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowUserInTitle As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Postal codes stay as text. Converting one to a number drops its leading zeros, so "01234"
    ''' would come back as "1234".
    ''' </summary>
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtOfficeName As System.Windows.Forms.TextBox
    Friend WithEvents txtClerkName As System.Windows.Forms.TextBox
    Friend WithEvents txtCountySeat As System.Windows.Forms.TextBox
    Friend WithEvents txtCountyName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The three numbered checkboxes and the three custom label editors below are separate fields,
    ''' not an array. Code that covers all three has to name each field in turn.
    ''' </summary>
    Friend WithEvents chkDisplayLegal3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayLegal2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisplayLegal1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCustom3Label As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustom2Label As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustom1Label As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkWarnDuplicateRecordTime As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' DateTime.TryParse reads text using the current culture, so the same text can parse on one
    ''' machine and fail on another. TryParseExact with a fixed format removes that dependence.
    ''' </summary>
    Friend WithEvents txtDefaultRecTime As System.Windows.Forms.TextBox
    Friend WithEvents chkDIDefaultRecTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkWorkflowBypass As System.Windows.Forms.CheckBox
    Friend WithEvents chkDIPrintLabels As System.Windows.Forms.CheckBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents radBatchScanningLabelPerPage As System.Windows.Forms.RadioButton
    Friend WithEvents radBatchScanningLabelPerDocument As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three radios form one three-way choice. Saving has to map whichever one is checked to
    ''' a single stored value, and loading must check exactly one of them.
    ''' </summary>
    Friend WithEvents radDIRecTimeNow As System.Windows.Forms.RadioButton
    Friend WithEvents radDIDefaultRecTime As System.Windows.Forms.RadioButton
    Friend WithEvents radDINoDefault As System.Windows.Forms.RadioButton
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpReports As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkSendLabelSize As System.Windows.Forms.CheckBox
    Friend WithEvents cboDefaultReturnLabel As System.Windows.Forms.ComboBox
    Friend WithEvents cboDefaultDocLabel As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' With Multiline on, a TextBox's Text holds line breaks as CR LF pairs, and Lines splits the
    ''' text into one string per line.
    ''' </summary>
    Friend WithEvents txtStatementMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtFNRDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtLocDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents chkShowLocDisclaimer As System.Windows.Forms.CheckBox
    Friend WithEvents txtLienDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents chkShowLienDisclaimer As System.Windows.Forms.CheckBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents chkShowMain As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowAssessor As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowExtended As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowLegals As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowRelating As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowFees As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCollateral As System.Windows.Forms.CheckBox
    Friend WithEvents chkWorkflow As System.Windows.Forms.CheckBox
    Friend WithEvents chkExtFieldSet As System.Windows.Forms.CheckBox
    Friend WithEvents chkBookType As System.Windows.Forms.CheckBox
    Friend WithEvents chkInstCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkFeeStructure As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtCountyNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox does no format check, so text typed here is not validated as an address.
    ''' System.Net.Mail.MailAddress throws FormatException on text it cannot read as one.
    ''' </summary>
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents tpMortgageReg As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents txtMortgageRegEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents cboMortgageRegInst As System.Windows.Forms.ComboBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cboHeritageTrustFeeCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cboMortgageRegFeeCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboMortgageFeeInput As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cboPayOrderInstrument As System.Windows.Forms.ComboBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cboFullConsiderationMh As System.Windows.Forms.ComboBox
    Friend WithEvents cboExemptMh As System.Windows.Forms.ComboBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents cboScheduleBmh As System.Windows.Forms.ComboBox
    Friend WithEvents cboScheduleAmh As System.Windows.Forms.ComboBox
    Friend WithEvents chkWarnNoCityTRS As System.Windows.Forms.CheckBox
    Friend WithEvents chkWarnSubdivision As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ListBox holds Objects in Items and displays each one by DisplayMember or ToString.
    ''' SelectedItem returns the object itself, not the shown text.
    ''' </summary>
    Friend WithEvents lstInstruments As System.Windows.Forms.ListBox
    Friend WithEvents btnEditMortgageReg As System.Windows.Forms.Button
    Friend WithEvents chkAllowFutureDates As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeFormat As System.Windows.Forms.CheckBox
    Friend WithEvents NavigatorMenuItem1 As PureComponents.ActionSet.Navigators.Items.NavigatorMenuItem
    ''' <summary>
    ''' The Navigator and the nav-prefixed items come from the PureComponents ActionSet library. The
    ''' DefaultNavPage property below is typed as one of these items.
    ''' </summary>
    Friend WithEvents Navigator As PureComponents.ActionSet.Navigators.SimpleNavigator
    Friend WithEvents navPopular As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navReceipting As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navIndexing As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navHolidays As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navPT55 As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navDeedClasses As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navLabelsAndReports As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navMortgageRegistration As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents tpeRecording As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpAutoIndexing As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents naveRecording As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents navAutoIndex As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents cboCashDrawers As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    ''' <summary>
    ''' Path text is taken as typed. System.IO.Path.Combine joins it to a file name whether or not
    ''' the text ends in a separator, which plain string joining does not do.
    ''' </summary>
    Friend WithEvents txtAutoIndexImagePath As System.Windows.Forms.TextBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents radAIUpperCase As System.Windows.Forms.RadioButton
    Friend WithEvents radAIPreserveCase As System.Windows.Forms.RadioButton
    Friend WithEvents txtAIPartyNameFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblAIPartyFirst As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyRelation As System.Windows.Forms.Label
    Friend WithEvents lblAIPartySuffix As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyTitle As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyLast As System.Windows.Forms.Label
    Friend WithEvents lblAIPartyMiddle As System.Windows.Forms.Label
    Friend WithEvents btnAIPathBrowse As System.Windows.Forms.Button
    ''' <summary>
    ''' A LinkLabel reports clicks on its link text through LinkClicked.
    ''' </summary>
    Friend WithEvents linkEditMortgageReg As System.Windows.Forms.LinkLabel
    Friend WithEvents chkExcludeOptionalMortgagesFromReport As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Integer.TryParse accepts a leading minus sign, so "-30" parses to -30. An offset read from
    ''' here can be negative unless code rejects it.
    ''' </summary>
    Friend WithEvents txtRecTimeOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents linkEditInstrumentExceptions As System.Windows.Forms.LinkLabel
    Friend WithEvents lstInstrumentExceptions As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Uri.TryCreate with UriKind.Absolute returns False for text that has no scheme. Text typed
    ''' here without one fails that check.
    ''' </summary>
    Friend WithEvents txtWebfusionURL As TextBox
    Friend WithEvents lblWebfusion As Label
    Friend WithEvents OptionHeader1 As OptionHeader
    Friend WithEvents OptionHeader7 As OptionHeader
    Friend WithEvents OptionHeader6 As OptionHeader
    Friend WithEvents OptionHeader5 As OptionHeader
    Friend WithEvents OptionHeader8 As OptionHeader
    Friend WithEvents OptionHeader4 As OptionHeader
    Friend WithEvents OptionHeader3 As OptionHeader
    Friend WithEvents OptionHeader2 As OptionHeader
    Friend WithEvents OptionHeader9 As OptionHeader
    Friend WithEvents OptionHeader10 As OptionHeader
    Friend WithEvents OptionHeader11 As OptionHeader
    Friend WithEvents OptionHeader13 As OptionHeader
    Friend WithEvents OptionHeader12 As OptionHeader
    Friend WithEvents OptionHeader14 As OptionHeader
    Friend WithEvents OptionHeader16 As OptionHeader
    Friend WithEvents OptionHeader15 As OptionHeader
    Friend WithEvents OptionHeader18 As OptionHeader
    Friend WithEvents OptionHeader17 As OptionHeader
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRgeDigits As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtTwpDigits As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Once DataSource is set on a ComboBox, adding to or removing from Items directly throws
    ''' ArgumentException. Without DataSource, objects in Items display by ToString unless
    ''' DisplayMember is set.
    ''' </summary>
    Friend WithEvents cboDepartments As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' The field has the same name as its type. Visual Basic lets that bare name reach both the
    ''' field's instance members and the type's shared members.
    ''' </summary>
    Friend WithEvents GrantorGranteeNameFormatControl As GrantorGranteeNameFormatControl
    Friend WithEvents radErecConvertCase As System.Windows.Forms.RadioButton
    Friend WithEvents radErecPreserveCase As System.Windows.Forms.RadioButton
    Friend WithEvents ERecordingLookupEditorControl1 As eRecordingLookupEditorControl
    Friend WithEvents ERecordingSingleLookupValue1 As eRecordingSingleLookupValue
    Friend WithEvents OptionHeader19 As OptionHeader
    ''' <summary>
    ''' Formula text is kept as typed, and a TextBox does no syntax check on it.
    ''' </summary>
    Friend WithEvents txtDeedTaxFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtMortgageTaxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtMortgageTaxFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtDeedTaxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents tpTitles As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Long.TryParse accepts values up to 9223372036854775807. Text too large for an Integer, such
    ''' as "3000000000", can still parse as a Long.
    ''' </summary>
    Friend WithEvents TitlesNextAvailableNumberText As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader20 As OptionHeader
    Friend WithEvents TitlesAutoNumberFormatText As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents navTitles As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem
    Friend WithEvents TitleGrantorName As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TitleLienDocTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TitleDocTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents TitlesCashDrawerCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TitlesLienDepartmentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TitlesTitleDepartmentCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TitleCopiesText As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader23 As OptionHeader
    Friend WithEvents OptionHeader22 As OptionHeader
    Friend WithEvents OptionHeader21 As OptionHeader
    Friend WithEvents TitlesRecordSalesTaxCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents TitlesRecordSellerCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    ''' <summary>
    ''' The four lien line format boxes are separate fields. Code that handles every line names each
    ''' one, including TitlesLienLine4FormatText, which is declared further down.
    ''' </summary>
    Friend WithEvents TitlesLienLine3FormatText As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents TitlesLienLine2FormatText As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents TitlesLienLine1FormatText As System.Windows.Forms.TextBox
    Friend WithEvents OptionHeader24 As OptionHeader
    Friend WithEvents TitlesDefaultPagesText As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TitlesAutoReleaseLiensCheckbox As System.Windows.Forms.CheckBox
    Friend WithEvents txtMortgageDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader25 As OptionHeader
    Friend WithEvents Panel1 As Panel
    Friend WithEvents AddPageOnBottomRadio As RadioButton
    Friend WithEvents Label100 As Label
    Friend WithEvents AddPageOnTopRadio As RadioButton
    Friend WithEvents TitlesIndexPriorTitleCheckBox As CheckBox
    Friend WithEvents TitlesIndexLienDocumentCheckBox As CheckBox
    Friend WithEvents Label101 As Label
    Friend WithEvents TitlesLienLine4FormatText As TextBox
    Friend WithEvents chkVerifyLotsAndBlocks As CheckBox
    Friend WithEvents Label87 As Label
    ''' <summary>
    ''' If this month count feeds DateTime.AddMonths, the result is clamped to the end of a shorter
    ''' month. Day 31 moved back one month lands on day 30, 29 or 28, and a negative count moves the
    ''' date backward.
    ''' </summary>
    Friend WithEvents TitlesWarnPurchaseDateMonthsTextBox As TextBox
    Friend WithEvents TitlesWarnOldPurchaseDateCheckBox As CheckBox
    Friend WithEvents Label103 As Label
    Friend WithEvents TitlesRequirePurchaseDateCheckBox As CheckBox
    Friend WithEvents TitlesRequireVinCheckBox As CheckBox
    Friend WithEvents TitlesRequireVesselLengthCheckBox As CheckBox
    Friend WithEvents TitlesRequireSellerNameCheckBox As CheckBox
    Friend WithEvents TitlesRequireBodyTypeCheckBox As CheckBox
    Friend WithEvents TitlesRequireUsedPriorStateCheckBox As CheckBox
    Friend WithEvents TitlesRequireOdometerFlagCheckBox As CheckBox
    Friend WithEvents TitlesPrintLabelsForOldTitlesCheckBox As CheckBox
    ''' <summary>
    ''' This is one of three department choices, along with the FromPackage and Lookup radios. They
    ''' exclude each other only while they share a parent.
    ''' </summary>
    Friend WithEvents eRecordingDefaultDepartmentRadioButton As RadioButton
    ''' <summary>
    ''' This list has an id column and a department column. Each row's department text is
    ''' SubItems(1), not the item text.
    ''' </summary>
    Friend WithEvents eRecordingDepartmentLookupListView As ListView
    Friend WithEvents columnId As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnDepartment As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As Panel
    Friend WithEvents eRecordingDepartmentFromPackageRadioButton As RadioButton
    ''' <summary>
    ''' Removing items while looping over SelectedItems changes that collection in the middle of the
    ''' loop. Copying the selection to an array first keeps every selected row in the loop.
    ''' </summary>
    Friend WithEvents eRecordingDepartmentRemoveButton As Button
    Friend WithEvents eRecordingDepartmentLookupRadioButton As RadioButton
    ''' <summary>
    ''' A ListView accepts a second row with the same id text. Only a check against the existing
    ''' rows keeps ids unique.
    ''' </summary>
    Friend WithEvents eRecordingDepartmentAddButton As Button
    Friend WithEvents eRecordingAddDepartmentValueTextBox As TextBox
    Friend WithEvents eRecordingAddDepartmentComboBox As ComboBox
    Friend WithEvents eRecordingDepartmentTranslationGroupBox As GroupBox
    Friend WithEvents TitlesLienHolderAsDebtorCheckBox As CheckBox
    Friend WithEvents AutoIndexLegalDescriptionCheckBox As CheckBox
    Friend WithEvents OptionHeader27 As OptionHeader
    Friend WithEvents TitlesApplyNextNumberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TitlesRequireOdometerReadingCheckBox As CheckBox
    Friend WithEvents TitlesRequireVehicleYearCheckBox As CheckBox
    Friend WithEvents ReceiptApplyNextPoaNumberCheckBox As CheckBox
    Friend WithEvents ReceiptApplyNextReceiptNumberCheckBox As CheckBox
    Friend WithEvents Pt55ApplyNextIncrementalCheckBox As CheckBox
    Friend WithEvents TitlesWarnHINUnder12CheckBox As CheckBox
    Friend WithEvents TitlesAllowFuturePurchaseCheckBox As CheckBox
    Friend WithEvents TitlesWarnTransferOdometerCheckBox As CheckBox
    Friend WithEvents txtNextAvailableTrackingNumber As TextBox
    Friend WithEvents Label102 As Label
    Friend WithEvents ReceiptApplyNextTrackingNumberCheckBox As CheckBox
    Friend WithEvents chkTrackSuspendedReceipts As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowQQQDescriptions As System.Windows.Forms.CheckBox
    Friend WithEvents CapitalizeOCRCheckBox As CheckBox
    Friend WithEvents PublicTrusteeTaxDescriptionTextBox As TextBox
    Friend WithEvents Label104 As Label
    Friend WithEvents PublicTrusteeTaxFormulaTextBox As TextBox
    Friend WithEvents Label105 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label106 As Label
    Friend WithEvents TitlesExportFileRadioButton As RadioButton
    Friend WithEvents TitlesExportFtpRadioButton As RadioButton
    Friend WithEvents TitlesFTPServerText As TextBox
    Friend WithEvents Label90 As Label
    Friend WithEvents Label91 As Label
    Friend WithEvents TitlesFTPDirectoryText As TextBox
    Friend WithEvents Label92 As Label
    Friend WithEvents TitlesFTPUsernameText As TextBox
    Friend WithEvents Label93 As Label
    ''' <summary>
    ''' A TextBox shows plain characters unless PasswordChar or UseSystemPasswordChar is set. In
    ''' both cases its Text returns the real characters.
    ''' </summary>
    Friend WithEvents TitlesFTPPasswordText As TextBox
    Friend WithEvents TitlesExportFTPTest As LinkLabel
    Friend WithEvents TitlesFtpOptionGroupBox As GroupBox
    Friend WithEvents OptionHeader28 As OptionHeader
    Friend WithEvents Label109 As Label
    Friend WithEvents TitlesPriorStateComboBox As ComboBox
    Friend WithEvents SetCapsOnCheckBox As CheckBox
    ''' <summary>
    ''' Edits typed into a grid cell stay pending until the cell or row is committed. Reading the
    ''' bound data while a cell is still in edit mode can miss the last change.
    ''' </summary>
    Friend WithEvents iDocDatesGrid As DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewComboBoxColumn only accepts cell values that appear among its items or its
    ''' bound list. Any other value raises the grid's DataError event when the cell is drawn or
    ''' committed.
    ''' </summary>
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents OptionHeader29 As OptionHeader
    Friend WithEvents EmailDisclaimerTextBox As TextBox
    Friend WithEvents EmailDisclaimerCheckBox As CheckBox
    Friend WithEvents EmailDefaultBodyTextBox As TextBox
    Friend WithEvents Label108 As Label
    Friend WithEvents EmailDefaultSubjectTextBox As TextBox
    Friend WithEvents Label107 As Label
    Friend WithEvents Label110 As Label
    Friend WithEvents cboDateTimeDefaults As ComboBox
    Friend WithEvents HideRuralLotSearchCheckBox As CheckBox
    Friend WithEvents OptionHeader30 As OptionHeader
    Friend WithEvents chkAllowDuplicateDirectIndexTimes As CheckBox
    ''' <summary>
    ''' This is a CheckBox field, not the form's AutoValidate property. Inside this class,
    ''' AutoValidate alone names the property, and AutoValidateCheckBox names the box.
    ''' </summary>
    Friend WithEvents AutoValidateCheckBox As CheckBox
    Friend WithEvents IndexVolCertCheckBox As CheckBox
    Friend WithEvents VolCertDisplayTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IndexVolCertLabel As Label
    Friend WithEvents DefaultPackageTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionHeader31 As OptionHeader
    ''' <summary>
    ''' Like the custom label editors, these three custom headers are separate fields, numbered 1 to
    ''' 3 only in their names.
    ''' </summary>
    Friend WithEvents txtCustom3Header As TextBox
    Friend WithEvents Label113 As Label
    Friend WithEvents txtCustom2Header As TextBox
    Friend WithEvents Label112 As Label
    Friend WithEvents txtCustom1Header As TextBox
    Friend WithEvents Label111 As Label
    Friend WithEvents BirthDeathGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents DeathInstrumentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BirthInstrumentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitlesSameAsOwnerCheckBox As CheckBox
    Friend WithEvents BirthDeathDepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label116 As Label
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents Label117 As Label
    Friend WithEvents Label118 As Label
    ''' <summary>
    ''' BookLabelTextEdit and PageLabelTextEdit are TextEdits, so their EditValue can be Nothing
    ''' when empty. A TextBox's Text, by contrast, is never Nothing.
    ''' </summary>
    Friend WithEvents BookLabelTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PageLabelTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LegalPageRecallCheckBox As CheckBox
    Friend WithEvents OptionHeader26 As OptionHeader
#End Region

#Region " Private Variables "


    ''' <summary>
    ''' Declared without type arguments, this Collection holds its items as Object, so values read
    ''' back need converting to their real type. Like every field here declared without New, it is
    ''' Nothing until assigned.
    ''' </summary>
    Private colPanels As Collection

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection numbers items from 1, not 0. It matches string keys without
    ''' regard to case, so "Deed" and "DEED" are the same key. Adding a key already present throws.
    ''' Looking up a missing key also throws rather than returning Nothing.
    ''' </summary>
    Private mLabels As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' This is the same non-generic Collection type as colPanels, so each item read back comes out
    ''' as Object.
    ''' </summary>
    Private colInstruments As Collection

    Private colClasses As Collection

    ''' <summary>
    ''' These two collections are separate fields, and nothing in their types keeps them disjoint.
    ''' The same instrument can sit in both.
    ''' </summary>
    Private colMortgageRegInstruments As Collection
    Private colMortgageExemptInstruments As Collection

    Private colMortgageFeeInputs As Collection

    Private colPayOrderInstruments As Collection

    'Instrument Types On Which To Warn On Duplicate or Miscellaneous Recording Times
    Private userDefinedInstrumentExceptions As List(Of InstrumentExceptionDef)

    ''' <summary>
    ''' Dictionary keys are unique. Add with a key already present throws ArgumentException, and the
    ''' indexer throws KeyNotFoundException for a missing key. Use TryGetValue or ContainsKey
    ''' wherever an instrument id may be absent.
    ''' </summary>
    Private _instruments As Dictionary(Of Integer, String)
    ''' <summary>
    ''' Declared without New, this list is Nothing until assigned. Reading Count or running a For
    ''' Each over it before then throws NullReferenceException.
    ''' </summary>
    Private _cashdrawers As List(Of CashDrawer)
    ''' <summary>
    ''' Like _cashdrawers, this is Nothing until assigned. A List keeps items in the order they were
    ''' added and allows duplicates.
    ''' </summary>
    Private _departments As List(Of Department)

    ''' <summary>
    ''' This is nullable, so Nothing stays distinct from False. In Visual Basic, comparing Nothing
    ''' to True or False with = yields Nothing, which an If treats as not true. Test HasValue before
    ''' relying on the stored value.
    ''' </summary>
    Private _originalFTPCaps As Boolean?
    ''' <summary>
    ''' A plain Boolean field starts as False until it is assigned.
    ''' </summary>
    Private _capsSetting As Boolean

    ''' <summary>
    ''' This field is Nothing until assigned, because the declaration creates no instance.
    ''' </summary>
    Private _iDocDates As iDocDatesStore
    ''' <summary>
    ''' The grid and its data meet through this BindingSource. Calling EndEdit on it pushes a
    ''' pending row edit to the underlying data. Saving without that call can leave the last edited
    ''' row unapplied.
    ''' </summary>
    Private _iDocDatesSource As BindingSource

#End Region

#Region " Properties "

    ''' <summary>
    ''' As an auto-property, this is Nothing until a caller sets it. Code that reads it must allow
    ''' for Nothing.
    ''' </summary>
    Public Property DefaultControl As Control

    ''' <summary>
    ''' Also Nothing until set. A caller that never assigns it leaves no navigator item chosen by
    ''' this property.
    ''' </summary>
    Public Property DefaultNavPage As PureComponents.ActionSet.Navigators.Items.NavigatorGroupSubitem

#End Region

End Class
