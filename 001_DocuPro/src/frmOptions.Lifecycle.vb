' Sets up the options dialog when it opens, and saves and closes it when OK is pressed. On load it
' hides or disables pages and controls based on the office state, licenses and user rights. It
' then fills the lists and fields through the Load routines and sets which control states depend
' on checkboxes. Each navigator item's Tag is linked to its tab page, and the tab headers are
' hidden. OK saves only if validation passes.
Imports DevExpress.XtraTab
Imports PureComponents.ActionSet.Navigators
Imports PureComponents.ActionSet.Navigators.Items
Imports DocuProUtilities
Imports ERecordingModule

Partial Public Class frmOptions
    Inherits DocuproFormTemplate

#Region "Form Lifecycle"

    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The only action taken on close is setting this shared flag to True.
        ShowingDialog = True

    End Sub

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure to load labels is reported to the user but does not stop the rest of the
            ' load.
            LoadLabels()
        Catch ex As Exception
            MessageBox.Show("Could not load labels from resource folder.  Please check security permissions and try again." & Environment.NewLine & Environment.NewLine & ex.Message, "Error Loading Labels", MessageBoxButtons.OK)
        End Try

        ' Each state-specific page stays visible only for its own state. For example, "ND" keeps
        ' navDeedClasses and hides navPT55 and navMortgageRegistration.
        If GetOption("office_state") <> "SD" Then
            navPT55.Visible = False
        End If

        If GetOption("office_state") <> "ND" Then
            navDeedClasses.Visible = False
        End If

        If GetOption("office_state") <> "KS" Then
            navMortgageRegistration.Visible = False
        End If

        ' License codes gate the eRecording and AutoIndex pages and the Webfusion URL field.
        naveRecording.Visible = IsLicensedFor("ER")
        navAutoIndex.Visible = IsLicensedFor("AI")

        lblWebfusion.Visible = IsLicensedFor("PW")
        txtWebfusionURL.Visible = IsLicensedFor("PW")

        ' These controls are usable only while radChange is selected.
        cboInstrumentType.Enabled = radChange.Checked
        Label52.Enabled = radChange.Checked
        txtIndexedPages.Enabled = radChange.Checked

        LoadClasses()
        LoadInstruments()
        LoadHolidays()
        LoadMortRegInstList()
        LoadMortgageRegInstruments()
        LoadMortgageFeeInputs()
        LoadMortgageFeeCode()
        LoadHeritageFeeCode()
        LoadPayOrderInstruments()
        LoadCashDrawers()
        LoadStates()
        LoadDepartments()
        LoadDateTimeDefaults()
        LoadData()
        LoadPackageDepartments()

        ' These run after all the Load calls, so they use each checkbox as it stands at that
        ' point.
        txtNextAvailPOANumber.Enabled = chkPOASequence.Checked
        txtNextAvailableTrackingNumber.Enabled = chkTrackSuspendedReceipts.Checked
        txtPadLength.Enabled = chkPadAssessorNumber.Checked
        txtDefaultRecTime.Enabled = radDIDefaultRecTime.Checked

        ' With headers hidden, the tab page can only be changed in code, which is why
        ' AssociateTabs stores each page in its navigator item's Tag.
        tabOptions.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        tabOptions.SelectedTabPageIndex = 0

        ' Appending "" turns a Nothing option into an empty string, so the fallback label is used.
        Dim assessor As String = GetOption("assessor_tab_label") & ""
        If assessor <> "" Then
            Me.chkShowAssessor.Text = assessor
        Else
            Me.chkShowAssessor.Text = "Assessor Numbers"
        End If

        ' The exception list and its related controls are usable only while duplicate record-time
        ' warnings are on.
        Me.Label6.Enabled = chkWarnDuplicateRecordTime.Checked
        Me.linkEditInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        Me.lstInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        Me.chkAllowDuplicateDirectIndexTimes.Enabled = chkWarnDuplicateRecordTime.Checked

        lstInstrumentExceptions.DisplayMember = "Name"
        lstInstrumentExceptions.ValueMember = "ID"

        Dim records As New List(Of InstrumentExceptionDef)
        records = InstrumentExceptionDef.StoredExceptions
        If records.Count > 0 Then
            For Each rec As InstrumentExceptionDef In records
                lstInstrumentExceptions.Items.Add(rec)
            Next
        End If
        AssociateTabs()

        ' If the caller set no DefaultNavPage, the dialog opens on navPopular.
        Navigator.SelectedItem = If(Me.DefaultNavPage Is Nothing, Me.navPopular, Me.DefaultNavPage)

        ' ScrollIntoView of provided control, and set focus
        If Me.DefaultControl IsNot Nothing Then
            ' Scrolling happens within whichever page tabOptions has selected at this point.
            Me.tabOptions.SelectedTabPage.ScrollControlIntoView(Me.DefaultControl)
            Me.DefaultControl.Focus()
        End If

        AddHandler ERecordingLookupEditorControl1.OnReasonSelected, AddressOf LoadSelectedReason
        Me.ERecordingLookupEditorControl1.LoadRejectionReasons()
        ' The rejection-reason editor can be used only by users with the er_edit_rejection right.
        Me.ERecordingLookupEditorControl1.Enabled = CurrentUser.HasRights("er_edit_rejection")

        If Not IsLicensedFor("BD") Then
            Me.BirthDeathGroupBox.Visible = False
        End If

    End Sub
    Public Sub AssociateTabs()
        Me.navPopular.Tag = Me.tpGeneral
        Me.navReceipting.Tag = Me.tpReceipting
        Me.navIndexing.Tag = Me.tpRecording
        Me.navHolidays.Tag = Me.tpHolidays
        Me.navPT55.Tag = Me.tpPT55
        Me.navDeedClasses.Tag = Me.tpDeedClasses
        Me.navLabelsAndReports.Tag = Me.tpReports
        Me.navMortgageRegistration.Tag = Me.tpMortgageReg
        Me.naveRecording.Tag = Me.tpeRecording
        Me.navAutoIndex.Tag = Me.tpAutoIndexing
        Me.navTitles.Tag = Me.tpTitles
    End Sub

#End Region

#Region "Save Changes"

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' If validation fails, nothing is saved and the dialog stays open.
        If IsFormValid() Then
            SaveData()
            ' DialogResult is set before Close so the caller receives OK.
            DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

#End Region

End Class
