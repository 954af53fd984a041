Imports System.ComponentModel
Imports DocuPro.DocuProCore.IndexingRedaction
Imports System.Reflection
Imports Utilities
Imports FTPClientProxy
Imports System.Linq.Expressions
Imports DevExpress.XtraEditors
Imports ERecordingModule

Partial Public Class frmOptions
    Inherits DocuproFormTemplate


#Region " Properties "

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Fills the mortgage registration instrument combo with active instruments flagged as document
    ''' types, sorted by name. The query text holds &lt;TRUE /&gt; tokens and goes through SQLCompat
    ''' before it runs. The combo gets a blank first entry so that no instrument can be chosen, then
    ''' one NameValuePair per row. The same pair is also added to colMortgageRegInstruments, with
    ''' the instrument name as the second argument.
    ''' </summary>
    Public Sub LoadMortgageRegInstruments()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim dbRead As OleDb.OleDbDataReader
        Dim sSQL As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db
        sSQL = "SELECT * FROM Instruments WHERE IsDocumentType = <TRUE /> AND Active = <TRUE /> ORDER BY Name"
        dbCom.CommandText = SQLCompat(sSQL)
        dbRead = dbCom.ExecuteReader

        cboMortgageRegInst.Items.Clear()
        cboMortgageRegInst.Items.Add("")
        Do While dbRead.Read
            ' The trailing & "" turns a null InstrumentID into an empty string for the combo
            ' entry. The collection entry below converts the column with CStr alone.
            cboMortgageRegInst.Items.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("InstrumentID") & "")))

            colMortgageRegInstruments.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("instrumentID"))),
                                          CStr(dbRead("Name")), Nothing, Nothing)
        Loop
        dbRead.Close()

        ' DisplayMember and ValueMember are set after the items are added. They make each
        ' NameValuePair show its Name, while the leading blank string shows as itself.
        cboMortgageRegInst.DisplayMember = "Name"
        cboMortgageRegInst.ValueMember = "Value"

        dbCom.Dispose()
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as LoadMortgageRegInstruments, but it reads FeeInputs rows whose Type is 'n'.
    ''' The blank first entry stands for no fee input.
    ''' </summary>
    Public Sub LoadMortgageFeeInputs()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim dbRead As OleDb.OleDbDataReader
        Dim sSQL As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db
        sSQL = "SELECT * FROM FeeInputs WHERE Type = 'n' ORDER BY Name"
        dbCom.CommandText = SQLCompat(sSQL)
        dbRead = dbCom.ExecuteReader

        cboMortgageFeeInput.Items.Clear()
        cboMortgageFeeInput.Items.Add("")
        Do While dbRead.Read
            cboMortgageFeeInput.Items.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("FeeInputID") & "")))

            colMortgageFeeInputs.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("FeeInputID"))),
                                          CStr(dbRead("Name")), Nothing, Nothing)
        Loop
        dbRead.Close()

        cboMortgageFeeInput.DisplayMember = "Name"
        cboMortgageFeeInput.ValueMember = "Value"

        dbCom.Dispose()
        db.Dispose()
    End Sub


    ''' <summary>
    ''' Lists each distinct non-empty LabelCode from FeeItems as a plain string, in code order.
    ''' There is no blank entry, and the SQL is run as written without SQLCompat.
    ''' LoadHeritageFeeCode runs the identical query for a different combo.
    ''' </summary>
    Public Sub LoadMortgageFeeCode()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim dbRead As OleDb.OleDbDataReader
        Dim sSQL As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db
        sSQL = "SELECT DISTINCT LabelCode FROM FeeItems WHERE (LabelCode IS NOT NULL AND LabelCode <> '') ORDER BY LabelCode"
        dbCom.CommandText = sSQL
        dbRead = dbCom.ExecuteReader

        cboMortgageRegFeeCode.Items.Clear()
        Do While dbRead.Read
            cboMortgageRegFeeCode.Items.Add(dbRead("LabelCode") & "")
        Loop
        dbRead.Close()

        dbCom.Dispose()
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Adds fixed text choices. Their order sets the index each option gets in the combo, so
    ''' inserting or reordering items shifts the index of every later choice.
    ''' </summary>
    Public Sub LoadDateTimeDefaults()
        cboDateTimeDefaults.Items.Clear()
        cboDateTimeDefaults.Items.Add("Leave Receipt Date/Time blank")
        cboDateTimeDefaults.Items.Add("Leave Receipt Time blank")
        cboDateTimeDefaults.Items.Add("Assign Receipt Date/Time upon opening receipt")
        cboDateTimeDefaults.Items.Add("Assign Receipt Date/Time upon saving receipt")
    End Sub

    Public Sub LoadHeritageFeeCode()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim dbRead As OleDb.OleDbDataReader
        Dim sSQL As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db
        sSQL = "SELECT DISTINCT LabelCode FROM FeeItems WHERE (LabelCode IS NOT NULL AND LabelCode <> '') ORDER BY LabelCode"
        dbCom.CommandText = sSQL
        dbRead = dbCom.ExecuteReader

        cboHeritageTrustFeeCode.Items.Clear()
        Do While dbRead.Read
            cboHeritageTrustFeeCode.Items.Add(dbRead("LabelCode") & "")
        Loop
        dbRead.Close()

        dbCom.Dispose()
        db.Dispose()
    End Sub


    ''' <summary>
    ''' Mirrors LoadMortgageRegInstruments but selects active instruments that are not document
    ''' types. The blank first entry lets the pay order instrument be left unset.
    ''' </summary>
    Public Sub LoadPayOrderInstruments()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim dbRead As OleDb.OleDbDataReader
        Dim sSQL As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db
        sSQL = "SELECT * FROM Instruments WHERE IsDocumentType =  <FALSE /> AND Active = <TRUE /> ORDER BY Name"
        dbCom.CommandText = SQLCompat(sSQL)
        dbRead = dbCom.ExecuteReader

        cboPayOrderInstrument.Items.Clear()
        cboPayOrderInstrument.Items.Add("")
        Do While dbRead.Read
            cboPayOrderInstrument.Items.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("InstrumentID") & "")))

            colPayOrderInstruments.Add(New NameValuePair(CStr(dbRead("Name")), CStr(dbRead("InstrumentID"))),
                                          CStr(dbRead("Name")), Nothing, Nothing)
        Loop
        dbRead.Close()

        cboPayOrderInstrument.DisplayMember = "Name"
        cboPayOrderInstrument.ValueMember = "Value"

        dbCom.Dispose()
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Renames the Keys row 'rep_payorder' after the chosen pay order instrument. For example,
    ''' choosing "Money Order" stores "Run Money Order Report". An empty combo text falls back to
    ''' "Run Pay Order Report".
    ''' </summary>
    Public Sub UpdatePayOrderKey()
        Dim db As New OleDb.OleDbConnection
        Dim dbCom As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim sName As String

        db.ConnectionString = DBConStr
        db.Open()
        dbCom.Connection = db

        If cboPayOrderInstrument.Text <> "" Then
            sName = cboPayOrderInstrument.Text & ""
        Else
            sName = "Pay Order"
        End If
        sSQL = "UPDATE Keys SET KeyName = ? WHERE KeyID = 'rep_payorder'"
        dbCom.CommandText = SQLCompat(sSQL)
        ' OleDb binds parameters by position to the ? markers, so the "@KeyName" label is not used
        ' for matching. Only the order of added parameters counts.
        dbCom.Parameters.AddWithValue("@KeyName", "Run " & sName & " Report")
        dbCom.ExecuteNonQuery()

        dbCom.Dispose()
        db.Dispose()
    End Sub

#End Region

#Region " Controls Events "

    ''' <summary>
    ''' Opens the instrument editor modally. The combos filled above are not reloaded afterwards.
    ''' </summary>
    Private Sub btnEditMortgageReg_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnEditMortgageReg.Click
        Dim frmInstruments As New frmInstruments

        frmInstruments.ShowDialog()
    End Sub


#End Region

#Region " Form Events "

    ''' <summary>
    ''' Each navigator item carries its target tab page in Tag. Items without a Tag leave the
    ''' current page selected.
    ''' </summary>
    Private Sub Navigator_ItemSelected(sender As Object, e As PureComponents.ActionSet.Navigators.GroupEventArgs) _
        Handles Navigator.ItemSelected
        If Not e.Item.Tag Is Nothing Then
            Me.tabOptions.SelectedTabPage = e.Item.Tag
        End If
    End Sub

    ''' <summary>
    ''' Builds the party name format by appending the clicked label's text, separated by one space.
    ''' With "First" already present, clicking the Last label gives "First Last". With an empty box,
    ''' the trim drops the leading space, so the result is just "Last".
    ''' </summary>
    Private Sub lblAIParty_Click(sender As Object, e As EventArgs) Handles lblAIPartyFirst.Click, _
    lblAIPartyLast.Click, lblAIPartyMiddle.Click, lblAIPartyRelation.Click, lblAIPartySuffix.Click, lblAIPartyTitle.Click
        Dim value As String = Me.txtAIPartyNameFormat.Text.Trim & " " & DirectCast(sender, Label).Text
        Me.txtAIPartyNameFormat.Text = value.Trim
        ' Moves the caret to the end so that typing continues after the token just added.
        Me.txtAIPartyNameFormat.SelectionStart = Me.txtAIPartyNameFormat.Text.Length
    End Sub

    ''' <summary>
    ''' The dialog starts at the path already typed. The text box changes only when the user
    ''' confirms with OK.
    ''' </summary>
    Private Sub btnAIPathBrowse_Click(sender As Object, e As EventArgs) Handles btnAIPathBrowse.Click
        Dim fdlgGetDirectory As New FolderBrowserDialog
        fdlgGetDirectory.Description = "Select the folder to export multi-page TIFFs to"
        fdlgGetDirectory.SelectedPath = Me.txtAutoIndexImagePath.Text
        If fdlgGetDirectory.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Me.txtAutoIndexImagePath.Text = fdlgGetDirectory.SelectedPath
        End If
    End Sub

    Private Sub linkEditMortgageReg_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkEditMortgageReg.LinkClicked
        Dim frmInstruments As New frmInstruments

        frmInstruments.ShowDialog()
    End Sub

    ''' <summary>
    ''' The child form raises ListUpdated with the edited list, and getListFromChild copies it into
    ''' this form. The list is handled through that event rather than being read back after
    ''' ShowDialog returns.
    ''' </summary>
    Private Sub linkEditInstrumentExceptions_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkEditInstrumentExceptions.LinkClicked
        Dim form = New frmInstrumentExceptionsList
        AddHandler form.ListUpdated, AddressOf getListFromChild
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The duplicate-time exception controls are usable only while the warning is on.
    ''' </summary>
    Private Sub chkWarnDuplicateRecordTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkWarnDuplicateRecordTime.CheckedChanged
        Me.Label6.Enabled = Me.chkWarnDuplicateRecordTime.Checked
        Me.linkEditInstrumentExceptions.Enabled = Me.chkWarnDuplicateRecordTime.Checked
        Me.lstInstrumentExceptions.Enabled = Me.chkWarnDuplicateRecordTime.Checked
        Me.chkAllowDuplicateDirectIndexTimes.Enabled = Me.chkWarnDuplicateRecordTime.Checked

        ' Unchecking the warning also clears the allow-duplicate option, so it cannot stay set
        ' while its checkbox is disabled.
        If Not Me.chkWarnDuplicateRecordTime.Checked Then
            Me.chkAllowDuplicateDirectIndexTimes.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Replaces userDefinedInstrumentExceptions with the list sent by frmInstrumentExceptionsList,
    ''' then rebuilds the list box from it. The list box shows each definition's Name property.
    ''' </summary>
    Private Sub getListFromChild(sender As Object, e As Contracts.TypeEventArgs(Of List(Of InstrumentExceptionDef)))
        userDefinedInstrumentExceptions = e.Value
        Me.lstInstrumentExceptions.Items.Clear()
        Me.lstInstrumentExceptions.DisplayMember = "Name"
        Me.lstInstrumentExceptions.ValueMember = "ID"
        For Each ex As InstrumentExceptionDef In userDefinedInstrumentExceptions
            Me.lstInstrumentExceptions.Items.Add(ex)
        Next
    End Sub

    ''' <summary>
    ''' Hands the chosen recording error to the lookup control. A Nothing event argument is ignored.
    ''' </summary>
    Private Sub LoadSelectedReason(ByVal sender As Object, ByVal e As Contracts.TypeEventArgs(Of IRecordingError))
        If e IsNot Nothing Then
            ERecordingSingleLookupValue1.LoadReason(e.Value)
        End If
    End Sub

    ''' <summary>
    ''' Tests FTP settings by logging in and, when a folder is given, changing into it. A blank
    ''' folder means only the login is tested.
    ''' </summary>
    Private Sub TitlesExportFTPTest_Click(sender As Object, e As EventArgs) Handles TitlesExportFTPTest.Click
        Dim server As String = Me.TitlesFTPServerText.Text
        Dim folder As String = Me.TitlesFTPDirectoryText.Text
        Dim userName As String = Me.TitlesFTPUsernameText.Text
        Dim password As String = Me.TitlesFTPPasswordText.Text

        Cursor = Cursors.WaitCursor
        Try
            Dim conn As New FTPConnection()
            conn.Open(server, userName, password)
            ' The inner Finally closes the connection even when changing directory fails. That
            ' error then reaches the outer Catch, so the success message appears only after both
            ' steps worked.
            Try
                If Not String.IsNullOrWhiteSpace(folder) Then
                    conn.SetCurrentDirectory(folder)
                End If
            Finally
                conn.Close()
            End Try
            MessageBox.Show("Connection successful.", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error connecting to server: " & Environment.NewLine & ex.Message, "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The Catch does not rethrow, so the cursor is restored on both success and failure.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Normalises the folder to a slash-delimited path with a leading and trailing slash. For
    ''' example, "exports\daily" becomes "/exports/daily/". Blank or whitespace-only text is left as
    ''' it is.
    ''' </summary>
    Private Sub TitlesFTPDirectoryText_Validating(sender As Object, e As CancelEventArgs) Handles TitlesFTPDirectoryText.Validating
        Dim folderText = Me.TitlesFTPDirectoryText.Text
        If Not String.IsNullOrWhiteSpace(folderText) Then
            folderText = folderText.Replace("\", "/")
            If Not folderText.StartsWith("/") Then
                folderText = "/" & folderText
            End If
            If Not folderText.EndsWith("/") Then
                folderText = folderText & "/"
            End If
            Me.TitlesFTPDirectoryText.Text = folderText
        End If
    End Sub

    Private Sub TitlesWarnOldPurchaseDateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles TitlesWarnOldPurchaseDateCheckBox.CheckedChanged
        Me.TitlesWarnPurchaseDateMonthsTextBox.Enabled = Me.TitlesWarnOldPurchaseDateCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Lets only digits and Backspace through as typed characters. Any other key press is marked
    ''' handled and dropped.
    ''' </summary>
    Private Sub TitlesWarnPurchaseDateMonthsTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TitlesWarnPurchaseDateMonthsTextBox.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub

    Private Sub eRecordingDepartmentLookupListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles eRecordingDepartmentLookupListView.SelectedIndexChanged
        ToggleERecordingRemoveButton()
    End Sub

    ''' <summary>
    ''' Remove is enabled only while a department row is selected.
    ''' </summary>
    Private Sub ToggleERecordingRemoveButton()
        If Me.eRecordingDepartmentLookupListView.SelectedItems.Count > 0 Then
            eRecordingDepartmentRemoveButton.Enabled = True
        Else
            eRecordingDepartmentRemoveButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Unmaps a department from its package value. Column 0 of the selected row holds the value
    ''' written by LoadPackageDepartments, so the department is found by that number. Setting the
    ''' value to Nothing and submitting removes the mapping, and the reload returns the department
    ''' to the add combo.
    ''' </summary>
    Private Sub eRecordingDepartmentRemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles eRecordingDepartmentRemoveButton.Click
        Dim db As ServerDataDC = New ServerDataDC
        If Me.eRecordingDepartmentLookupListView.SelectedItems.Count > 0 Then
            Dim d = (From i As Department In db.Departments
                     Where i.PriaTranslationValue = CDbl(Me.eRecordingDepartmentLookupListView.SelectedItems(0).Text)).FirstOrDefault

            ' If no department matches, the method leaves without saving or reloading the lists.
            If d Is Nothing Then
                Exit Sub
            Else
                d.PriaTranslationValue = Nothing
                db.SubmitChanges()
                LoadPackageDepartments()
            End If
        Else
            Me.eRecordingDepartmentRemoveButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles both radio buttons. The translation table can be edited only when the department
    ''' comes from the package.
    ''' </summary>
    Private Sub eRecordingDepartment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles eRecordingDefaultDepartmentRadioButton.CheckedChanged, eRecordingDepartmentFromPackageRadioButton.CheckedChanged
        If eRecordingDepartmentFromPackageRadioButton.Checked Then
            eRecordingDepartmentTranslationGroupBox.Enabled = True
        Else
            eRecordingDepartmentTranslationGroupBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Maps a package value to a department. Combo index 0 counts as no department, so a real
    ''' department must be chosen and a value entered.
    ''' </summary>
    Private Sub eRecordingDepartmentAddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles eRecordingDepartmentAddButton.Click
        If Me.eRecordingAddDepartmentValueTextBox.Text = "" Or Me.eRecordingAddDepartmentComboBox.SelectedIndex < 1 Then
            MessageBox.Show("You must select both a value and a department.", "Missing Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            Dim db As ServerDataDC = New ServerDataDC

            'See if the value has already been assigned
            Dim d As Department = (From i As Department In db.Departments
                                   Where i.PriaTranslationValue = CDbl(Me.eRecordingAddDepartmentValueTextBox.Text)).FirstOrDefault

            ' Clears any department that already holds this value, so each value maps to at most
            ' one department. With 5 on department A, adding 5 for B clears A and gives 5 to B.
            ' Both changes are saved by the single SubmitChanges below.
            If d IsNot Nothing Then
                d.PriaTranslationValue = Nothing
            End If

            Dim dep As Department = (From i As Department In db.Departments
                                   Where i.DeptID = CInt(Me.eRecordingAddDepartmentComboBox.SelectedValue)).FirstOrDefault

            dep.PriaTranslationValue = CInt(Me.eRecordingAddDepartmentValueTextBox.Text)
            db.SubmitChanges()
            'ReLoad Lists
            Me.eRecordingAddDepartmentValueTextBox.Text = ""
            Me.eRecordingAddDepartmentComboBox.SelectedIndex = 0
            LoadPackageDepartments()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the mapping view from every department with a package value, sorted by that value.
    ''' Column 0 holds the value and column 1 the department name. The add combo is bound to the
    ''' entries of _departments whose DeptID is not already mapped, so a department cannot be mapped
    ''' twice.
    ''' </summary>
    Private Sub LoadPackageDepartments()
        Dim db As New ServerDataDC
        Dim departmentList = (From d As Department In db.Departments
                              Where d.PriaTranslationValue IsNot Nothing
                              Order By d.PriaTranslationValue).ToList

        Me.eRecordingDepartmentLookupListView.Items.Clear()
        For Each dep As Department In departmentList
            Me.eRecordingDepartmentLookupListView.Items.Add(New ListViewItem(New String() {CStr(dep.PriaTranslationValue.Value), dep.DeptName}))
        Next
        Me.eRecordingAddDepartmentComboBox.DataSource = (From x In _departments Where Not departmentList.Any(Function(d) d.DeptID = x.DeptID)).ToList
        ' After the rebuild no row is selected, so Remove is disabled to match.
        Me.eRecordingDepartmentLookupListView.SelectedIndices.Clear()
        eRecordingDepartmentRemoveButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Same digits-and-Backspace filter as the purchase-months box. It keeps typed input numeric
    ''' for the CDbl and CInt conversions in the add handler.
    ''' </summary>
    Private Sub eRecordingAddDepartmentValueTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles eRecordingAddDepartmentValueTextBox.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back))
    End Sub


    ''' <summary>
    ''' Editing a next-number field ticks its matching apply checkbox. TextChanged also fires when
    ''' code sets the text, so filling the box from code ticks it too. The handlers below follow the
    ''' same rule for their own fields.
    ''' </summary>
    Private Sub TitlesNextAvailableNumberText_TextChanged(sender As Object, e As EventArgs) Handles TitlesNextAvailableNumberText.TextChanged
        Me.TitlesApplyNextNumberCheckBox.Checked = True
    End Sub
    Private Sub txtNextAvailReceiptNumber_TextChanged(sender As Object, e As EventArgs) Handles txtNextAvailReceiptNumber.TextChanged
        Me.ReceiptApplyNextReceiptNumberCheckBox.Checked = True
    End Sub

    Private Sub txtNextAvailPOANumber_TextChanged(sender As Object, e As EventArgs) Handles txtNextAvailPOANumber.TextChanged
        Me.ReceiptApplyNextPoaNumberCheckBox.Checked = True
    End Sub

    Private Sub txtSequence_TextChanged(sender As Object, e As EventArgs) Handles txtSequence.TextChanged
        Me.Pt55ApplyNextIncrementalCheckBox.Checked = True
    End Sub

    Private Sub txtNextAvailableTrackingNumber_TextChanged(sender As Object, e As EventArgs) Handles txtNextAvailableTrackingNumber.TextChanged
        Me.ReceiptApplyNextTrackingNumberCheckBox.Checked = True
    End Sub

    ''' <summary>
    ''' The tracking number can be edited only while suspended receipts are tracked.
    ''' </summary>
    Private Sub chkTrackSuspendedReceipts_CheckedChanged(sender As Object, e As EventArgs) Handles chkTrackSuspendedReceipts.CheckedChanged
        Me.txtNextAvailableTrackingNumber.Enabled = Me.chkTrackSuspendedReceipts.Checked
    End Sub

#End Region

    ''' <summary>
    ''' Choosing file export disables the FTP settings group. Any other choice enables it.
    ''' </summary>
    Private Sub TitlesExportFileRadioButton_CheckedChanged(sender As Object, e As EventArgs) _
        Handles TitlesExportFileRadioButton.CheckedChanged
        Me.TitlesFtpOptionGroupBox.Enabled = Not Me.TitlesExportFileRadioButton.Checked
    End Sub

    ''' <summary>
    ''' Calls SetCaps with True on entering the password box and with False on leaving it. Both
    ''' calls share _originalFTPCaps, so the two handlers work as a pair.
    ''' </summary>
    Private Sub TitlesFTPPasswordText_Enter(sender As Object, e As EventArgs) _
        Handles TitlesFTPPasswordText.Enter

        SetCaps(True, _originalFTPCaps)
    End Sub

    Private Sub TitlesFTPPasswordText_Leave(sender As Object, e As EventArgs) _
        Handles TitlesFTPPasswordText.Leave

        SetCaps(False, _originalFTPCaps)
    End Sub

    Private Sub EmailDisclaimerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles EmailDisclaimerCheckBox.CheckedChanged
        Me.EmailDisclaimerTextBox.Enabled = EmailDisclaimerCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Unchecking clears the display text, so the disabled box does not keep an old value.
    ''' </summary>
    Private Sub IndexVolCertCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles IndexVolCertCheckBox.CheckedChanged
        Me.VolCertDisplayTextEdit.Enabled = Me.IndexVolCertCheckBox.Checked
        Me.IndexVolCertLabel.Enabled = Me.IndexVolCertCheckBox.Checked
        If Not Me.IndexVolCertCheckBox.Checked Then
            Me.VolCertDisplayTextEdit.Text = ""
        End If
    End Sub
End Class
