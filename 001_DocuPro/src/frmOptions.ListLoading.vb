' Fills the options form's pick lists from the database and keeps dependent controls enabled or
' disabled as the user changes checkboxes and radio buttons. Most lists start with a blank entry,
' or a placeholder with ID -1, so "none" can be chosen. The loaders also store their results in
' form fields such as _cashdrawers, _departments, _instruments, colClasses, colInstruments and
' mLabels for use elsewhere in the form. Clicking a token label inserts a bracketed token at the
' cursor in one of two legal-format boxes. Holidays are shown in a list view whose item tags hold
' the HolidayID, and the list is reloaded after each add or delete. IsFormValid gathers warnings
' and lets the user accept or reject them.
Imports DocuPro.Import
Imports BrateNo.LegalUtil
Imports DocuProUtilities
Imports DevExpress.XtraEditors

Partial Public Class frmOptions
    Inherits DocuproFormTemplate

    Private Sub chkReceiptSessionTimeout_CheckedChanged(sender As Object, e As EventArgs) Handles chkReceiptSessionTimeout.CheckedChanged
        txtReceiptSessionTimeout.Enabled = chkReceiptSessionTimeout.Checked
    End Sub

    ''' <summary>
    ''' Every failed check is added to one warning list, so the user sees all problems at once. If
    ''' any check fails, the result comes from the warning dialog: OK accepts the settings anyway,
    ''' and any other result keeps the form invalid.
    ''' </summary>
    Public Function IsFormValid() As Boolean
        Dim blnValid As Boolean = True

        Dim wl As New frmWarnList

        Dim sResourcePath As String = txtResourcePath.Text.Trim
        ' The existence check runs only when the path is not blank, so a blank path gives one
        ' warning, not two.
        If sResourcePath = "" Then
            blnValid = False
            wl.AddWarning("Please enter a resource path.", False, -1)
        ElseIf Not System.IO.Directory.Exists(sResourcePath) Then
            blnValid = False
            wl.AddWarning("Resource Path (" & sResourcePath & ") does not exist.", False, -1)
        End If
        ' This check applies only when a fixed default record time is chosen.
        ' radDIDefaultRecTime_CheckedChanged clears the text whenever that option is off.
        If radDIDefaultRecTime.Checked AndAlso txtDefaultRecTime.Text = "" Then
            blnValid = False
            wl.AddWarning("No default record time entered.", True, -1)
        End If

        If Not blnValid Then
            Dim DR As System.Windows.Forms.DialogResult = wl.ShowDialog
            If DR = DialogResult.OK Then
                blnValid = True
            End If
        End If

        Return blnValid
    End Function

    Private Sub txtResourcePath_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtResourcePath.ButtonClick
        ' The dialog opens at the current path, and the text box changes only when the user
        ' confirms with OK.
        Dim fbd As New System.Windows.Forms.FolderBrowserDialog
        fbd.SelectedPath = txtResourcePath.Text
        Dim DR As DialogResult = fbd.ShowDialog
        If DR = Windows.Forms.DialogResult.OK Then
            txtResourcePath.Text = fbd.SelectedPath
        End If
    End Sub

    Private Sub eRejectionReasonUpdate()
        Dim blnSelected As Boolean
        For Each lvi As ListViewItem In ERecordingLookupEditorControl1.lvwLookupValues.Items
            Dim sReason As String = lvi.Text
            Dim nFieldID As Integer = Val(lvi.SubItems(1).Text & String.Empty)
            If lvi.ForeColor = Color.Gray Then
                blnSelected = True
            End If
            Dim nID As Integer = Val(lvi.Tag)
        Next
    End Sub

    ''' <summary>
    ''' The blank first item in each combo lets the user choose no label. The names come from
    ''' mLabels, which stays on the form for later lookups.
    ''' </summary>
    Public Sub LoadLabels()
        cboDefaultDocLabel.Items.Clear()
        cboDefaultReturnLabel.Items.Clear()
        mLabels = GetLabelList()
        cboDefaultDocLabel.Items.Add("")
        cboDefaultReturnLabel.Items.Add("")
        For Each nvp As NameValuePair In mLabels
            cboDefaultDocLabel.Items.Add(nvp.Name)
            cboDefaultReturnLabel.Items.Add(nvp.Name)
        Next
    End Sub

    Public Sub LoadCashDrawers()
        Dim sc As New ServerDataDC()
        ' Active is nullable here, and If(cd.Active, False) counts a null as inactive, so only
        ' drawers marked active are listed.
        Dim cds = From cd In sc.CashDrawers Where If(cd.Active, False) Order By cd.Name

        _cashdrawers = New List(Of CashDrawer)
        ' The placeholder with CashDrawerID -1 comes first. For example, active drawers "B" and
        ' "A" give the list "", "A", "B".
        _cashdrawers.Add(New CashDrawer With {.Name = "", .CashDrawerID = -1})
        _cashdrawers.AddRange(cds)

        ' Each combo is bound to its own copy from ToList. Combos bound to the same list object
        ' would share one binding position, so choosing in one would change the other.
        Me.cboCashDrawers.DataSource = _cashdrawers.ToList
        Me.cboCashDrawers.DisplayMember = "Name"

        TitlesCashDrawerCombo.DataSource = _cashdrawers.ToList
        TitlesCashDrawerCombo.DisplayMember = "Name"
        TitlesCashDrawerCombo.ValueMember = "CashDrawerID"
    End Sub

    Public Sub LoadDepartments()
        Dim sc As New ServerDataDC()
        Dim depts = From dept In sc.Departments Where If(dept.Active, False) Order By dept.DeptName

        _departments = New List(Of Department)
        ' A blank department with DeptID -1 heads the list, as in LoadCashDrawers. Every combo
        ' below again gets its own ToList copy, so the five selections stay independent.
        _departments.Add(New Department With {.DeptName = "", .DeptID = -1})
        _departments.AddRange(depts)

        Me.cboDepartments.DataSource = _departments.ToList
        Me.cboDepartments.DisplayMember = "DeptName"

        BirthDeathDepartmentComboBox.DataSource = _departments.ToList
        BirthDeathDepartmentComboBox.DisplayMember = "DeptName"
        BirthDeathDepartmentComboBox.ValueMember = "DeptID"

        TitlesTitleDepartmentCombo.DataSource = _departments.ToList
        TitlesTitleDepartmentCombo.DisplayMember = "DeptName"
        TitlesTitleDepartmentCombo.ValueMember = "DeptID"

        TitlesLienDepartmentCombo.DataSource = _departments.ToList
        TitlesLienDepartmentCombo.DisplayMember = "DeptName"
        TitlesLienDepartmentCombo.ValueMember = "DeptID"

        eRecordingAddDepartmentComboBox.DataSource = _departments.ToList
        eRecordingAddDepartmentComboBox.DisplayMember = "DeptName"
        eRecordingAddDepartmentComboBox.ValueMember = "DeptID"
    End Sub

    Private Sub LoadStates()
        Dim sDataContext As New ServerDataDC

        Dim states = sDataContext.States
        ' Only states with StateID up to 52 are kept. "US" is appended after sorting, so it is
        ' always the last choice.
        Dim stateAbbreviations = (From s In states Where s.StateID <= 52 Order By s.Abbreviation Select s.Abbreviation).ToList
        stateAbbreviations.Add("US")

        TitlesPriorStateComboBox.DataSource = stateAbbreviations
    End Sub

    Public Sub LoadClasses()
        Dim cntMain As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cntMain.ConnectionString = DBConStr
        cntMain.Open()
        cmd.Connection = cntMain
        Dim sSQL As String = "SELECT * FROM Classes ORDER BY ClassName"
        cmd.CommandText = sSQL
        ' Eight combos get the same rows: the four plain ones and their Mh counterparts. Each
        ' combo is cleared and given a blank first item before any rows are added.
        Dim rdr As OleDb.OleDbDataReader = cmd.ExecuteReader

        cboExempt.Items.Clear()
        cboFullConsideration.Items.Clear()
        cboScheduleA.Items.Clear()
        cboScheduleBx.Items.Clear()

        cboExemptMh.Items.Clear()
        cboFullConsiderationMh.Items.Clear()
        cboScheduleAmh.Items.Clear()
        cboScheduleBmh.Items.Clear()

        cboExempt.Items.Add("")
        cboFullConsideration.Items.Add("")
        cboScheduleA.Items.Add("")
        cboScheduleBx.Items.Add("")

        cboExemptMh.Items.Add("")
        cboFullConsiderationMh.Items.Add("")
        cboScheduleAmh.Items.Add("")
        cboScheduleBmh.Items.Add("")
        While rdr.Read
            ' The combos hold ClassID as a string (ClassID & ""), while colClasses below receives
            ' the raw ClassID with the class name as key. Each Add creates a new NameValuePair, so
            ' no two combos share an item object.
            cboExempt.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))

            cboFullConsideration.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            cboScheduleA.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            cboScheduleBx.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))

            cboExemptMh.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            cboFullConsiderationMh.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            cboScheduleAmh.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            cboScheduleBmh.Items.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID") & ""))
            colClasses.Add(New NameValuePair(rdr("ClassName"), rdr("ClassID")), rdr("ClassName"))
        End While
        rdr.Close()

        ' The blank string item has no Name property, so it shows as an empty line, and the
        ' NameValuePair items show their Name.
        cboExempt.DisplayMember = "Name"
        cboExempt.ValueMember = "Value"

        cboFullConsideration.DisplayMember = "Name"
        cboFullConsideration.ValueMember = "Value"

        cboScheduleA.DisplayMember = "Name"
        cboScheduleA.ValueMember = "Value"

        cboScheduleBx.DisplayMember = "Name"
        cboScheduleBx.ValueMember = "Value"

        cboExemptMh.DisplayMember = "Name"
        cboExemptMh.ValueMember = "Value"

        cboFullConsiderationMh.DisplayMember = "Name"
        cboFullConsiderationMh.ValueMember = "Value"

        cboScheduleAmh.DisplayMember = "Name"
        cboScheduleAmh.ValueMember = "Value"

        cboScheduleBmh.DisplayMember = "Name"
        cboScheduleBmh.ValueMember = "Value"

        cmd.Dispose()
        cntMain.Dispose()
    End Sub

    Public Sub LoadInstruments()
        Dim cntMain As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cntMain.ConnectionString = DBConStr
        cntMain.Open()
        cmd.Connection = cntMain
        ' The query text goes through SQLCompat before it runs. Only instruments flagged as
        ' document types are loaded.
        Dim sSQL As String = "SELECT * FROM Instruments WHERE IsDocumentType = <TRUE /> ORDER BY Name"
        cmd.CommandText = SQLCompat(sSQL)
        Dim rdr As OleDb.OleDbDataReader = cmd.ExecuteReader

        cboInstrumentType.Items.Clear()
        cboInstrumentType.Items.Add("")
        ' Key -1 with an empty name gives the bound combos below a blank choice, matching the ""
        ' at the top of cboInstrumentType.
        _instruments.Add(-1, "")
        While rdr.Read
            cboInstrumentType.Items.Add(New NameValuePair(rdr("Name"), rdr("InstrumentID") & ""))
            ' The name is read here with the column spelled instrumentID and as InstrumentID
            ' elsewhere. The same ID and name also go into _instruments for the bound combos.
            colInstruments.Add(New NameValuePair(rdr("Name"), rdr("instrumentID")), rdr("Name"))
            _instruments.Add(rdr("InstrumentID"), rdr("Name"))
        End While
        rdr.Close()
        cboInstrumentType.DisplayMember = "Name"
        cboInstrumentType.ValueMember = "Value"

        ' _instruments is bound as a list of key/value pairs, so each combo shows Value (the name)
        ' and returns Key (the InstrumentID). Each combo gets its own ToList copy.
        TitleDocTypeCombo.DataSource = _instruments.ToList
        TitleDocTypeCombo.DisplayMember = "Value"
        TitleDocTypeCombo.ValueMember = "Key"

        TitleLienDocTypeCombo.DataSource = _instruments.ToList
        TitleLienDocTypeCombo.DisplayMember = "Value"
        TitleLienDocTypeCombo.ValueMember = "Key"

        BirthInstrumentComboBox.DataSource = _instruments.ToList
        BirthInstrumentComboBox.DisplayMember = "Value"
        BirthInstrumentComboBox.ValueMember = "Key"

        DeathInstrumentComboBox.DataSource = _instruments.ToList
        DeathInstrumentComboBox.DisplayMember = "Value"
        DeathInstrumentComboBox.ValueMember = "Key"

        cmd.Dispose()
        cntMain.Dispose()
    End Sub

    ''' <summary>
    ''' Choosing TRS mode enables the five TRS-related options that radLegalModeMetes_CheckedChanged
    ''' disables.
    ''' </summary>
    Private Sub radLegalModeTRS_CheckedChanged(sender As Object, e As EventArgs) Handles radLegalModeTRS.CheckedChanged
        chkUseTRSPrefix.Enabled = True
        chkUseTRSSuffix.Enabled = True
        chkUseSTR.Enabled = True
        chkAllowAddingTRS.Enabled = True
        chkAllowQQQDescriptions.Enabled = True
    End Sub

    Private Sub radLegalModeMetes_CheckedChanged(sender As Object, e As EventArgs) Handles radLegalModeMetes.CheckedChanged
        chkUseTRSPrefix.Enabled = False
        chkUseTRSSuffix.Enabled = False
        chkUseSTR.Enabled = False
        chkAllowAddingTRS.Enabled = False
        chkAllowQQQDescriptions.Enabled = False
    End Sub

    Private Sub txtAssessorNumberMask_EditValueChanged(sender As Object, e As EventArgs) Handles txtAssessorNumberMask.EditValueChanged
        Try
            ' A non-empty mask is applied to the test box as a regular expression, and an empty
            ' mask turns masking off, so the user can try the pattern as it is typed.
            If txtAssessorNumberMask.Text <> "" Then
                txtAssessorNumberMaskTest.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            Else
                txtAssessorNumberMaskTest.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
            End If
            txtAssessorNumberMaskTest.Properties.Mask.EditMask = txtAssessorNumberMask.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to Click rather than a check-state event, so the label box follows the checkbox only
    ''' when the user clicks it. The other two custom-label handlers work the same way.
    ''' </summary>
    Private Sub chkDisplayLegal1_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal1.Click
        txtCustom1Label.Enabled = chkDisplayLegal1.Checked
    End Sub

    Private Sub chkDisplayLegal2_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal2.Click
        txtCustom2Label.Enabled = chkDisplayLegal2.Checked
    End Sub

    Private Sub chkDisplayLegal3_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal3.Click
        txtCustom3Label.Enabled = chkDisplayLegal3.Checked
    End Sub

    ''' <summary>
    ''' Inserts sLabel at the cursor with one space on each side, trims the text on both sides of
    ''' the cursor, and then puts the cursor right after the token. For example, with "[lot]
    ''' [block]" (13 chars) and the cursor at 5, inserting "[city]" gives "[lot] [city] [block]" (20
    ''' chars). The cursor then lands at 5 + 20 - 13 = 12, just after "[city]". Into an empty box
    ''' the result is the token alone, with the cursor at its end.
    ''' </summary>
    Public Sub InsertLabel(sLabel As String)
        Dim nLen As Long
        Dim nCurPos As Long
        Dim sLegal As String
        sLegal = txtLegalFormat.Text & ""
        nLen = sLegal.Length
        nCurPos = txtLegalFormat.SelectionStart
        If nCurPos <= nLen Then
            sLegal = Trim(Strings.Left(sLegal, nCurPos)) & " " & sLabel & " " & Trim(Strings.Right(sLegal, nLen - nCurPos))
            sLegal = Trim(sLegal)
        End If
        txtLegalFormat.Text = sLegal
        ' The cursor moves by the change in text length, so it ends up after the inserted token
        ' when trimming removes no other spaces.
        txtLegalFormat.SelectionStart = nCurPos + Len(sLegal) - nLen
    End Sub

    ''' <summary>
    ''' Same logic as InsertLabel, but it edits txtBxLegalFormat, the box used by the lblBx*
    ''' handlers.
    ''' </summary>
    Public Sub InsertBxLabel(sLabel As String)
        Dim nLen As Long
        Dim nCurPos As Long
        Dim sLegal As String
        sLegal = txtBxLegalFormat.Text & ""
        nLen = sLegal.Length
        nCurPos = txtBxLegalFormat.SelectionStart
        If nCurPos <= nLen Then
            sLegal = Trim(Strings.Left(sLegal, nCurPos)) & " " & sLabel & " " & Trim(Strings.Right(sLegal, nLen - nCurPos))
            sLegal = Trim(sLegal)
        End If
        txtBxLegalFormat.Text = sLegal
        txtBxLegalFormat.SelectionStart = nCurPos + Len(sLegal) - nLen
    End Sub

    ''' <summary>
    ''' The lbl* and lblPTCustom* handlers send their tokens to txtLegalFormat through InsertLabel.
    ''' The lblBx* handlers send them to txtBxLegalFormat through InsertBxLabel.
    ''' </summary>
    Private Sub lblLot_Click(sender As Object, e As EventArgs) Handles lblLot.Click
        InsertLabel("[lot]")
    End Sub

    Private Sub lblBlock_Click(sender As Object, e As EventArgs) Handles lblBlock.Click
        InsertLabel("[block]")
    End Sub

    Private Sub lblCity_Click(sender As Object, e As EventArgs) Handles lblCity.Click
        InsertLabel("[city]")
    End Sub

    Private Sub lblSub_Click(sender As Object, e As EventArgs) Handles lblSub.Click
        InsertLabel("[sub]")
    End Sub

    Private Sub lblTwp_Click(sender As Object, e As EventArgs) Handles lblTwp.Click
        InsertLabel("[twp]")
    End Sub

    Private Sub lblRge_Click(sender As Object, e As EventArgs) Handles lblRge.Click
        InsertLabel("[rge]")
    End Sub

    Private Sub lblSec_Click(sender As Object, e As EventArgs) Handles lblSec.Click
        InsertLabel("[sec]")
    End Sub

    Private Sub lblLegal_Click(sender As Object, e As EventArgs) Handles lblLegal.Click
        InsertLabel("[legal]")
    End Sub

    Private Sub lblNotes_Click(sender As Object, e As EventArgs) Handles lblNotes.Click
        InsertLabel("[notes]")
    End Sub

    Private Sub lblBxLot_Click(sender As Object, e As EventArgs) Handles lblBxLot.Click
        InsertBxLabel("[lot]")
    End Sub

    Private Sub lblBxBlock_Click(sender As Object, e As EventArgs) Handles lblBxBlock.Click
        InsertBxLabel("[block]")
    End Sub

    Private Sub lblBxCity_Click(sender As Object, e As EventArgs) Handles lblBxCity.Click
        InsertBxLabel("[city]")
    End Sub

    Private Sub lblBxSub_Click(sender As Object, e As EventArgs) Handles lblBxSub.Click
        InsertBxLabel("[sub]")
    End Sub

    Private Sub lblBxTwp_Click(sender As Object, e As EventArgs) Handles lblBxTwp.Click
        InsertBxLabel("[twp]")
    End Sub

    Private Sub lblBxRge_Click(sender As Object, e As EventArgs) Handles lblBxRge.Click
        InsertBxLabel("[rge]")
    End Sub

    Private Sub lblBxSec_Click(sender As Object, e As EventArgs) Handles lblBxSec.Click
        InsertBxLabel("[sec]")
    End Sub

    Private Sub lblBxLegal_Click(sender As Object, e As EventArgs) Handles lblBxLegal.Click
        InsertBxLabel("[legal]")
    End Sub

    Private Sub lblBxNotes_Click(sender As Object, e As EventArgs) Handles lblBxNotes.Click
        InsertBxLabel("[notes]")
    End Sub

    ''' <summary>
    ''' Bound to lblPTCustom1 even though the method is named lblCustom1_Click.
    ''' </summary>
    Private Sub lblCustom1_Click(sender As Object, e As EventArgs) Handles lblPTCustom1.Click
        InsertLabel("[custom1]")
    End Sub

    Private Sub lblBxCustom1_Click(sender As Object, e As EventArgs) Handles lblBxCustom1.Click
        InsertBxLabel("[custom1]")
    End Sub

    Private Sub lblBxCustom2_Click(sender As Object, e As EventArgs) Handles lblBxCustom2.Click
        InsertBxLabel("[custom2]")
    End Sub

    Private Sub lblBxCustom3_Click(sender As Object, e As EventArgs) Handles lblBxCustom3.Click
        InsertBxLabel("[custom3]")
    End Sub

    Private Sub lblPTCustom2_Click(sender As Object, e As EventArgs) Handles lblPTCustom2.Click
        InsertLabel("[custom2]")
    End Sub

    Private Sub lblPTCustom3_Click(sender As Object, e As EventArgs) Handles lblPTCustom3.Click
        InsertLabel("[custom3]")
    End Sub

    ''' <summary>
    ''' The instrument type, its label and the indexed-pages box can be edited only while the change
    ''' option is selected.
    ''' </summary>
    Private Sub radChange_CheckedChanged(sender As Object, e As EventArgs) Handles radChange.CheckedChanged
        cboInstrumentType.Enabled = radChange.Checked
        Label52.Enabled = radChange.Checked
        txtIndexedPages.Enabled = radChange.Checked
    End Sub

    Private Sub radDelete_CheckedChanged(sender As Object, e As EventArgs) Handles radDelete.CheckedChanged
        ' Choosing delete clears any instrument type already chosen.
        If radDelete.Checked Then cboInstrumentType.Text = ""
    End Sub

    Private Sub btnAddHoliday_Click(sender As Object, e As EventArgs) Handles btnAddHoliday.Click
        Dim frm As New frmHoliday
        Dim DR As DialogResult = frm.ShowDialog(Me)
        If DR = Windows.Forms.DialogResult.OK Then
            ' The list is reloaded only when the holiday dialog returns OK.
            LoadHolidays()
        End If
    End Sub

    Private Sub btnDeleteHoliday_Click(sender As Object, e As EventArgs) Handles btnDeleteHoliday.Click
        ' Acts only when exactly one holiday is selected. Its Tag holds the HolidayID set in
        ' LoadHolidays, and the confirmation defaults to No.
        If lvwHolidays.SelectedItems.Count = 1 Then
            Dim nHolidayID As Integer = lvwHolidays.SelectedItems(0).Tag
            If MessageBox.Show("Do you want to delete this holiday?", "Delete Holiday", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                DeleteHoliday(nHolidayID)
            End If
        End If
    End Sub

    Public Sub DeleteHoliday(HolidayID As Integer)
        Dim sDataContext As New ServerDataDC
        Dim holidays = sDataContext.Holidays
        Dim deadHoliday = From h In holidays Where h.HolidayID = HolidayID
        ' If no holiday has that ID, nothing is deleted and the list is not reloaded.
        If deadHoliday.Any Then
            sDataContext.Holidays.DeleteOnSubmit(deadHoliday.First)
            sDataContext.SubmitChanges()

            LoadHolidays()
        End If
    End Sub

    Public Sub LoadHolidays()
        Dim sDataContext As New ServerDataDC
        Dim holidays = From h In sDataContext.Holidays Order By h.Name

        ' BeginUpdate and EndUpdate hold back repainting while the list is cleared and refilled in
        ' name order.
        lvwHolidays.BeginUpdate()
        lvwHolidays.Items.Clear()
        For Each h As Holiday In holidays
            Dim item As ListViewItem

            item = New ListViewItem
            item.Text = h.Name
            item.SubItems.Add(GetHolidayDisplay(h))

            ' The HolidayID stored in Tag is what btnDeleteHoliday_Click passes to DeleteHoliday.
            item.Tag = h.HolidayID
            lvwHolidays.Items.Add(item)
        Next
        lvwHolidays.EndUpdate()
    End Sub

    Private Sub chkPOASequence_CheckedChanged(sender As Object, e As EventArgs) Handles chkPOASequence.CheckedChanged
        txtNextAvailPOANumber.Enabled = chkPOASequence.Checked
    End Sub

    Private Sub chkPadAssessorNumber_CheckedChanged(sender As Object, e As EventArgs) Handles chkPadAssessorNumber.CheckedChanged
        txtPadLength.Enabled = chkPadAssessorNumber.Checked
    End Sub

    Private Sub frmOptions_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Each wheel event over the form moves focus to the tab page that is showing.
        tabOptions.SelectedTabPage.Focus()
    End Sub

    Private Sub txtDefaultRecTime_Leave(sender As Object, e As EventArgs) Handles txtDefaultRecTime.Leave
        ' The entered time is reformatted by AutoFormatTime each time the box loses focus.
        txtDefaultRecTime.Text = AutoFormatTime(txtDefaultRecTime.Text, False)
    End Sub

    Private Sub chkDIDefaultRecTime_CheckedChanged(sender As Object, e As EventArgs) Handles chkDIDefaultRecTime.CheckedChanged

    End Sub

    Private Sub radDIDefaultRecTime_CheckedChanged(sender As Object, e As EventArgs) Handles radDIDefaultRecTime.CheckedChanged
        txtDefaultRecTime.Enabled = radDIDefaultRecTime.Checked
        ' Clearing the time when this option is turned off means IsFormValid checks the box only
        ' while the option is on.
        If Not radDIDefaultRecTime.Checked Then
            txtDefaultRecTime.Text = ""
        End If
    End Sub

    Private Sub txtPhone_Leave(sender As Object, e As EventArgs) Handles txtPhone.Leave
        Dim sPhone As String = txtPhone.Text & ""
        ' Only text of exactly 10 characters is reformatted. For example, "1234567890" becomes
        ' "(123) 456-7890". Text that is already formatted is 14 characters long, so leaving the
        ' box again does not change it.
        If sPhone <> "" AndAlso sPhone.Length = 10 Then
            txtPhone.Text = "(" & sPhone.Substring(0, 3) & ") " & sPhone.Substring(3, 3) & "-" & sPhone.Substring(6, 4)
        End If
    End Sub

    Public Sub LoadMortRegInstList()
        Dim cntTest As New OleDb.OleDbConnection
        Dim cmdTest As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim rd As OleDb.OleDbDataReader
        cntTest.ConnectionString = DBConStr
        cntTest.Open()
        ' The list is cleared before reading, so calling this again replaces the names instead of
        ' adding to them. Only the names of instruments flagged for mortgage registration are
        ' listed.
        lstInstruments.Items.Clear()
        sSQL = "SELECT * FROM Instruments WHERE MortgageRegistration = <TRUE /> ORDER BY Name"
        cmdTest.Connection = cntTest
        cmdTest.CommandText = SQLCompat(sSQL)
        rd = cmdTest.ExecuteReader
        While rd.Read
            Dim sInstrument As String = rd("Name") & ""
            lstInstruments.Items.Add(sInstrument)
        End While
        rd.Close()
        cmdTest.Dispose()
        cntTest.Dispose()
    End Sub


End Class
