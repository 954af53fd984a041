' Handles the document form's collateral list, the subdivision, city and instrument combos, the
' assessor list, grantor and grantee checks during validation, and a few single-value database
' lookups. Collateral editing runs on the shared bEditingCollateral flag: EditSelectedCollateral
' sets it and locks the list, the Enter-key and button handlers read it to choose between adding
' and updating, and UpdateCollateral or CancelCollateralEdit clear it. IsUnlocked decides whether
' collateral can be edited or deleted at all. The grantor and grantee handlers do nothing unless
' the form was opened from the validation queue and mValidator is set.
Imports System
Imports System.Linq
Imports System.Xml.Linq
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Infragistics.Win.UltraWinGrid
Imports System.Collections.Generic
Imports System.Xml.Schema
Imports DocuPro.frmMain
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTabbedMdi

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Writes the text boxes back into the one selected collateral row and then leaves edit mode.
    ''' The list is disabled while editing, so the selected item is still the one that was loaded
    ''' for editing. Returns False, and changes nothing, when the selection is not exactly one item
    ''' or validation is refused.
    ''' </summary>
    Public Function UpdateCollateral() As Boolean

        If lvwCollateral.SelectedItems.Count <> 1 Then Return False
        ' The duplicate check is skipped here because the row being edited still holds its old
        ' values. Saving it with an unchanged Year, Make and VIN would otherwise match itself and
        ' be reported as a duplicate.
        If Not CollateralIsValid(True) Then
            txtCollateralYear.Focus()
            Return False
        End If
        Dim itmX As ListViewItem = lvwCollateral.SelectedItems(0)
        With itmX
            .Text = txtCollateralYear.Text
            .SubItems(1).Text = txtCollateralMake.Text
            .SubItems(2).Text = txtCollateralVIN.Text
            .SubItems(3).Text = txtCollateralNotes.Text
        End With
        ' Clearing the boxes and restoring the Add/Edit captions ends edit mode, so the next Enter
        ' adds a new row.
        CancelCollateralEdit()
        txtCollateralYear.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Collects every failed rule into one warning dialog rather than stopping at the first. For
    ''' example, year "98" with an empty VIN gives two warnings together. The function-name variable
    ''' carries the result: True when nothing failed, and no dialog is shown in that case.
    ''' </summary>
    Public Function CollateralIsValid(Optional ByVal IgnoreDups As Boolean = False) As Boolean
        Dim dlgWarn As New frmWarnList
        CollateralIsValid = True
        ' Only the length is checked, so any four characters pass this rule.
        If txtCollateralYear.Text.Length <> 4 Then
            dlgWarn.AddWarning("Collateral year must be 4 digits", True, -1)
            CollateralIsValid = False
        End If
        If txtCollateralMake.Text.Length = 0 Then
            dlgWarn.AddWarning("Please enter collateral make", True, -1)
            CollateralIsValid = False
        End If
        If txtCollateralVIN.Text.Length = 0 Then
            dlgWarn.AddWarning("Please enter collateral VIN", True, -1)
            CollateralIsValid = False
        End If
        ' The duplicate test runs last and only when IgnoreDups is False.
        If Not IgnoreDups AndAlso CollateralExists() Then
            dlgWarn.AddWarning("Collateral already exists", True, -1)
            CollateralIsValid = False
        End If
        ' Clicking OK in the warning dialog accepts the entry despite the warnings and returns
        ' True. Any other result falls through with False.
        If Not CollateralIsValid Then
            If dlgWarn.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks the current text boxes against the list using the form-level mExcludeDupes setting,
    ''' and beeps when a match is found.
    ''' </summary>
    Public Function CollateralExists() As Boolean
        Dim isDupe As Boolean = False
        isDupe = CollateralExists(txtCollateralYear.Text, txtCollateralMake.Text, txtCollateralVIN.Text, mExcludeDupes)
        If isDupe Then Beep()
        Return isDupe
    End Function

    ''' <summary>
    ''' Compares Year, Make and VIN against the first three columns of each row, ignoring case;
    ''' Notes are not compared. For example, "2005 / ford / 1ab" matches a row "2005 / Ford / 1AB".
    ''' When excludeDupes is False the loop is skipped, so the result is always False.
    ''' </summary>
    Public Function CollateralExists(ByVal Year As String, ByVal Make As String, ByVal VIN As String, ByVal excludeDupes As Boolean) As Boolean
        CollateralExists = False
        If excludeDupes then
            Dim item As ListViewItem
            For Each item In lvwCollateral.Items
                If String.Compare(item.SubItems(0).Text, Year, True) = 0 _
                    And String.Compare(item.SubItems(1).Text, Make, True) = 0 _
                    And String.Compare(item.SubItems(2).Text, VIN, True) = 0 Then
                    Return True
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Removes every selected row, but only while the document is unlocked (edit mode or a new
    ''' document).
    ''' </summary>
    Public Sub DeleteSelectedCollateral()
        If IsUnlocked Then
            For Each itmX As ListViewItem In lvwCollateral.SelectedItems
                itmX.Remove()
            Next
        End If
    End Sub

    Private Sub btnDeleteCollateral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCollateral.Click
        DeleteSelectedCollateral()
    End Sub

    Private Sub txtCollateralYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter saves the row being edited when bEditingCollateral is set; otherwise it adds
            ' the typed values as a new row. The Make, VIN and Notes handlers below do the same.
            If bEditingCollateral Then
                UpdateCollateral()
            Else
                AddCollateral()
            End If
        End If
    End Sub

    Private Sub txtCollateralMake_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralMake.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bEditingCollateral Then
                UpdateCollateral()
            Else
                AddCollateral()
            End If
        End If
    End Sub

    Private Sub txtCollateralVIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralVIN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bEditingCollateral Then
                UpdateCollateral()
            Else
                AddCollateral()
            End If
        End If
    End Sub

    Private Sub txtCollateralNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralNotes.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bEditingCollateral Then
                UpdateCollateral()
            Else
                AddCollateral()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Autocomplete is turned off only while the list is open, and the closing handler sets it back
    ''' to Suggest.
    ''' </summary>
    Private Sub cboSubdiv_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubdiv.DropDown
        cboSubdiv.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    Private Sub cboSubdiv_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubdiv.DropDownClosed
        cboSubdiv.AutoCompleteMode = AutoCompleteMode.Suggest
        txtLot.Focus()
    End Sub

    Private Sub cboSubdiv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubdiv.KeyDown
        ' Ctrl+Enter looks the typed text up as a subdivision code before moving to the lot box. A
        ' plain Enter only moves on. Both mark the key handled so the combo does not act on it as
        ' well.
        If e.Control And e.KeyCode = Keys.Enter Then
            Application.DoEvents()
            LoadSubdivisionByCode()
            e.Handled = True
            txtLot.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True
            txtLot.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Finds the subdivision whose SubCode equals the combo text and selects it by ID. An empty
    ''' combo returns at once, before any connection is opened.
    ''' </summary>
    Public Sub LoadSubdivisionByCode()
        Dim linkConnection As New OleDbConnection
        Dim linkCommand As New OleDbCommand

        Dim strCode As String
        Dim strSQL As String
        Dim lngID As Integer

        strCode = cboSubdiv.Text
        If strCode = "" Then Exit Sub
        linkConnection.ConnectionString = modMain.DBConStr
        linkConnection.Open()
        linkCommand.Connection = linkConnection
        strSQL = "SELECT SubdivisionID FROM Subdivisions WHERE SubCode = ?"
        linkCommand.CommandText = strSQL
        ' OleDb binds parameters by position to the "?" placeholder, so the name given here is
        ' only a label.
        linkCommand.Parameters.AddWithValue("@SubCode", strCode)
        ' Val of the result & "" turns an empty result into 0. A code with no match therefore
        ' leaves the selection and focus unchanged.
        lngID = Val(linkCommand.ExecuteScalar & "")
        If lngID > 0 Then
            cboSubdiv.SelectedValue = lngID
            txtLot.Focus()
        End If
        linkCommand.Dispose()
        linkConnection.Close
        linkConnection.Dispose()
    End Sub

    Private Sub lvwAssessors_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAssessors.LostFocus
    End Sub

    ''' <summary>
    ''' Keeps the count label and buttons in step with the selection. Map needs exactly one
    ''' selection and the "PW" licence; Delete needs at least one.
    ''' </summary>
    Private Sub lvwAssessors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAssessors.SelectedIndexChanged
        ShowAssessorCount()
        If IsLicensedFor("PW") And lvwAssessors.SelectedItems.Count = 1 Then
            btnMap.Enabled = True
        Else
            btnMap.Enabled = False
        End If
        If lvwAssessors.SelectedItems.Count > 0 Then
            btnDeleteAssessor.Enabled = True
        Else
            btnDeleteAssessor.Enabled = False
        End If

        If lvwAssessors.SelectedItems.Count > 0 Then
            SetListViewSelection(sender)

            Dim itmX As ListViewItem = lvwAssessors.SelectedItems(0)
            ' AutoIndex_Selected is found by name at run time and passed the list's name and the
            ' item's Tag. Renaming that method breaks this call without a compile error.
            CallByName(Me, "AutoIndex_Selected", CallType.Method, sender.Name, itmX.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Builds the label from the selection. With 10 items: none selected gives "10 entries", one
    ''' selected at index 4 gives "5/10", and three selected gives "3 selected (10 total)".
    ''' </summary>
    Public Sub ShowAssessorCount()
        Dim iPos As Integer = 0
        Dim iSel As Integer = lvwAssessors.SelectedItems.Count
        Dim iTotal As Integer = lvwAssessors.Items.Count
        Dim strText As String
        If iSel = 0 Then
            strText = iTotal & " entries"
        ElseIf iSel = 1 Then
            iPos = lvwAssessors.SelectedItems(0).Index + 1
            strText = iPos & "/" & iTotal
        Else
            strText = iSel & " selected (" & iTotal & " total)"
        End If
        lblAssessorCount.Text = strText
    End Sub

    Private Sub cboCity_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.DropDownClosed
        cboCity.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub cboCity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboCity.Validating
        ' Text that does not match a list item (SelectedIndex below 0) is cleared when focus
        ' leaves, so no free text remains in the combo.
        If cboCity.SelectedIndex < 0 Then
            cboCity.Text = ""
        End If
    End Sub

    Private Sub cboSubdiv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubdiv.SelectedIndexChanged
        If cboSubdiv.Text <> "" Then
            btnSubdivisionInfo.Enabled = True
        Else
            btnSubdivisionInfo.Enabled = False
        End If
    End Sub

    Private Sub cboSubdiv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboSubdiv.Validating
        ' Same rule as the city combo. The info button is enabled only when a real subdivision is
        ' selected.
        If cboSubdiv.SelectedIndex < 0 Then
            cboSubdiv.Text = ""
            btnSubdivisionInfo.Enabled = False
        Else
            btnSubdivisionInfo.Enabled = True
        End If
    End Sub

    Private Sub cboInstrument_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInstrument.DropDownClosed
        cboInstrument.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub

    Private Sub lvwCollateral_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCollateral.DoubleClick
        EditSelectedCollateral()
    End Sub

    ''' <summary>
    ''' Copies the single selected row into the text boxes and enters edit mode. The list and its
    ''' bulk controls are disabled so the selection cannot change before Update or Cancel. Add
    ''' becomes "Update", and Edit becomes "Cancel".
    ''' </summary>
    Public Sub EditSelectedCollateral()
        If lvwCollateral.SelectedItems.Count = 1 And IsUnlocked Then
            Dim itmX As ListViewItem = lvwCollateral.SelectedItems(0)
            txtCollateralYear.Text = itmX.Text
            txtCollateralMake.Text = itmX.SubItems(1).Text
            txtCollateralVIN.Text = itmX.SubItems(2).Text
            txtCollateralNotes.Text = itmX.SubItems(3).Text

            lvwCollateral.Enabled = False
            linkSelectAllCollateral.Enabled = False
            linkClearCollateral.Enabled = False
            btnDeleteCollateral.Enabled = False
            btnAddCollateral.Text = "Update"
            btnEditCollateral.Text = "Cancel"
            bEditingCollateral = True
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode: clears all four boxes, re-enables the list controls and restores the
    ''' captions. The flag is cleared last, so the Enter handlers go back to adding.
    ''' </summary>
    Public Sub CancelCollateralEdit()
        txtCollateralYear.Text = ""
        txtCollateralMake.Text = ""
        txtCollateralVIN.Text = ""
        txtCollateralNotes.Text = ""

        lvwCollateral.Enabled = True
        linkSelectAllCollateral.Enabled = True
        linkClearCollateral.Enabled = True
        btnDeleteCollateral.Enabled = True
        btnAddCollateral.Text = "Add"
        btnEditCollateral.Text = "Edit"
        bEditingCollateral = False
    End Sub

    Private Sub lvwCollateral_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwCollateral.KeyDown
        If e.KeyCode = Keys.Delete Then
            DeleteSelectedCollateral()
        End If
    End Sub

    Private Sub linkSelectAllCollateral_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectAllCollateral.LinkClicked
        Dim itmX As ListViewItem
        For Each itmX In lvwCollateral.Items
            itmX.Selected = True
        Next
        lvwCollateral.Focus()
    End Sub

    Private Sub linkClearCollateral_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkClearCollateral.LinkClicked
        Dim itmX As ListViewItem
        For Each itmX In lvwCollateral.Items
            itmX.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Steps the legal selection one item back or forward according to the button's Tag. For
    ''' example, with item 0 selected, "Prev" gives -1 and nothing changes. Moves past either end
    ''' are ignored.
    ''' </summary>
    Private Sub txtSelectedLegal_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSelectedLegal.ButtonClick
        If lvwLegals.SelectedItems.Count = 0 Then Exit Sub
        Dim iSel As Integer = lvwLegals.SelectedItems(0).Index
        Dim iNew As Integer
        If e.Button.Tag = "Prev" Then
            iNew = iSel - 1
        ElseIf e.Button.Tag = "Next" Then
            iNew = iSel + 1
        End If
        If iNew < 0 Or iNew >= lvwLegals.Items.Count Then Exit Sub
        lvwLegals.SelectedItems.Clear()
        lvwLegals.Items(iNew).Selected = True
        lvwLegals.Items(iNew).EnsureVisible()
    End Sub

    Public Sub CacheDocument()

    End Sub

    ''' <summary>
    ''' Gives the document number, instrument and grantor controls the same opaque background
    ''' colour.
    ''' </summary>
    Public Sub HighlightFields()
        Dim clrGrantor As Color = Color.FromArgb(255, 200, 220, 240)
        txtDocID.BackColor = clrGrantor
        cboInstrument.BackColor = clrGrantor
        pleGrantors.BackColor = clrGrantor
    End Sub

    Public Sub ShowValidationMessage(ctl As Control)

    End Sub


    Private Sub lvwCollateral_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCollateral.SelectedIndexChanged
        ' Edit is allowed only for exactly one selected row on an unlocked document.
        If lvwCollateral.SelectedItems.Count = 1 Then
            btnEditCollateral.Enabled = IsUnlocked
        Else
            btnEditCollateral.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The same button starts an edit or, while editing, cancels it, depending on the flag.
    ''' </summary>
    Private Sub btnEditCollateral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditCollateral.Click
        If bEditingCollateral Then
            CancelCollateralEdit()
        Else
            EditSelectedCollateral()
        End If
    End Sub

    Private Sub btnRelatedMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedMoveUp.Click

        MoveRelated(MoveDirection.MoveUp)

    End Sub

    Private Sub btnRelatedMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedMoveDown.Click

        MoveRelated(MoveDirection.MoveDown)

    End Sub

    ''' <summary>
    ''' Deleted grantor IDs are kept in _removedParties. Removing them from the grid alone does not
    ''' record the deletion there.
    ''' </summary>
    Private Sub pleGrantors_DeletedParty(ByVal partyId As Integer) Handles pleGrantors.DeletedParty
        _removedParties.Add(partyId)
    End Sub

    Private Sub pleGrantors_LookupAdded() Handles pleGrantors.LookupAdded
        pleGrantors.InitLookup()
    End Sub

    ''' <summary>
    ''' In validation mode, fills a newly added grantor row from the stored party at the same
    ''' position. Position is 1-based, so Position 2 reads Grantors(1) and gets SortOrder 2.
    ''' Addresses are copied only when one row is selected and addresses are not being re-keyed.
    ''' </summary>
    Private Sub pleGrantors_RowAdded(ByVal Position As Integer) Handles pleGrantors.RowAdded
        If OpenedFrom <> DocOpenSource.ValidationQueue Then Exit Sub
        If mValidator Is Nothing Then Exit Sub

        If Position > 0 And Position <= mValidator.Grantors.Count Then
            If pleGrantors.GridView1.GetSelectedRows.Count = 1 And Not bRekeyGrantorAddress Then
                Dim row As DataRow = pleGrantors.GridView1.GetDataRow(pleGrantors.GridView1.GetSelectedRows(0))
                row("Address1") = mValidator.Grantors(Position - 1).Address1
                row("Address2") = mValidator.Grantors(Position - 1).Address2
                row("City") = mValidator.Grantors(Position - 1).City
                row("State") = mValidator.Grantors(Position - 1).State
                row("Zip") = mValidator.Grantors(Position - 1).Zip
                row("PartyID") = mValidator.Grantors(Position - 1).PartyID
                row("SortOrder") = Position
                ' "0" marks the row as not yet confirmed. The RowChanged handler sets it to "1"
                ' once the name is checked.
                row("RekeyValid") = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the re-keyed grantor name with the stored name at the same 1-based position. A
    ''' difference opens frmValidate: OK writes the chosen value and records whether it was
    ''' overridden, while any other result reverts the row edit. An equal name is marked valid at
    ''' once.
    ''' </summary>
    Private Sub pleGrantors_RowChanged(ByVal Position As Integer, ByVal Value As String) Handles pleGrantors.RowChanged
        If OpenedFrom <> DocOpenSource.ValidationQueue Then Exit Sub
        If mValidator Is Nothing Then Exit Sub
        Dim info As DocValidator.ValidationInfo

        ' Returns unless grantors are among the fields chosen for re-keying.
        If Not mValidator.RekeyFields.ContainsKey("grantors") Then Exit Sub

        If Position > 0 And Position <= mValidator.Grantors.Count Then
            info = mValidator.RekeyFields("grantors")
            Dim party As DocValidator.PartyInfo = mValidator.Grantors(Position - 1)

            If party.Name <> Value Then
                Dim dlg As New frmValidate
                dlg.OldValue = mValidator.Grantors(Position - 1).Name
                dlg.NewValue = Value
                If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    pleGrantors.GridView1.SetFocusedValue(dlg.SelectedValue)
                    info.Overridden = dlg.Override
                    info.Valid = True
                    pleGrantors.GridView1.SetFocusedRowCellValue(pleGrantors.gcRekeyValid, "1")
                    ApplyGridStyle(pleGrantors)
                Else
                    pleGrantors.GridView1.CancelUpdateCurrentRow()
                End If
            Else
                info.Valid = True
                pleGrantors.GridView1.SetFocusedRowCellValue(pleGrantors.gcRekeyValid, "1")
                ApplyGridStyle(pleGrantors)
            End If

            ' c is never assigned, so it holds the default Color (Color.Empty). Its effect is to
            ' reset the grid's row background.
            Dim c As Color
            pleGrantors.GridView1.Appearance.Row.BackColor = c
            ' The focused-cell colour is reset only once the grid holds as many rows as the
            ' validator has grantors.
            If pleGrantors.GridView1.RowCount = mValidator.Grantors.Count Then
                pleGrantors.GridView1.Appearance.FocusedCell.BackColor = c
            End If

            ' Valid and Overridden were changed on the local info variable. Storing it back under
            ' the same key saves those changes.
            mValidator.RekeyFields("grantors") = info
        End If
    End Sub

    Private Sub pleGrantees_DeletedParty(ByVal partyId As Integer) Handles pleGrantees.DeletedParty
        _removedParties.Add(partyId)
    End Sub

    Private Sub pleGrantees_LookupAdded() Handles pleGrantees.LookupAdded
        pleGrantees.InitLookup()
    End Sub

    ''' <summary>
    ''' Same as the grantor version, but reads Grantees and skips address copying while
    ''' bRekeyGranteeAddress is set.
    ''' </summary>
    Private Sub pleGrantees_RowAdded(ByVal Position As Integer) Handles pleGrantees.RowAdded
        If OpenedFrom <> DocOpenSource.ValidationQueue Then Exit Sub
        If mValidator Is Nothing Then Exit Sub

        If Position > 0 And Position <= mValidator.Grantees.Count Then
            If pleGrantees.GridView1.GetSelectedRows.Count = 1 And Not bRekeyGranteeAddress Then
                Dim row As DataRow = pleGrantees.GridView1.GetDataRow(pleGrantees.GridView1.GetSelectedRows(0))
                row("Address1") = mValidator.Grantees(Position - 1).Address1
                row("Address2") = mValidator.Grantees(Position - 1).Address2
                row("City") = mValidator.Grantees(Position - 1).City
                row("State") = mValidator.Grantees(Position - 1).State
                row("Zip") = mValidator.Grantees(Position - 1).Zip
                row("PartyID") = mValidator.Grantees(Position - 1).PartyID
                row("SortOrder") = Position
                row("RekeyValid") = "0"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same check as for grantors, using the "grantees" key and the Grantees list.
    ''' </summary>
    Private Sub pleGrantees_RowChanged(ByVal Position As Integer, ByVal Value As String) Handles pleGrantees.RowChanged
        If OpenedFrom <> DocOpenSource.ValidationQueue Then Exit Sub
        If mValidator Is Nothing Then Exit Sub
        Dim info As DocValidator.ValidationInfo

        If Not mValidator.RekeyFields.ContainsKey("grantees") Then Exit Sub

        If Position > 0 And Position <= mValidator.Grantees.Count Then
            info = mValidator.RekeyFields("grantees")
            Dim party As DocValidator.PartyInfo = mValidator.Grantees(Position - 1)

            If party.Name <> Value Then
                Dim dlg As New frmValidate
                dlg.OldValue = mValidator.Grantees(Position - 1).Name
                dlg.NewValue = Value
                If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    pleGrantees.GridView1.SetFocusedValue(dlg.SelectedValue)
                    info.Overridden = dlg.Override
                    info.Valid = True
                    pleGrantees.GridView1.SetFocusedRowCellValue(pleGrantees.gcRekeyValid, "1")
                Else
                    pleGrantees.GridView1.CancelUpdateCurrentRow()
                End If
            Else
                info.Valid = True
                pleGrantees.GridView1.SetFocusedRowCellValue(pleGrantees.gcRekeyValid, "1")
            End If

            Dim c As Color
            pleGrantees.GridView1.Appearance.Row.BackColor = c
            If pleGrantees.GridView1.RowCount = mValidator.Grantees.Count Then
                pleGrantees.GridView1.Appearance.FocusedCell.BackColor = c
            End If
            mValidator.RekeyFields("grantees") = info
        End If
    End Sub

    ''' <summary>
    ''' Only a plain TextBox receives the text. Any other last-selected control, or none, is left
    ''' unchanged.
    ''' </summary>
    Public Sub SendTextToLastSelectedControl(ByVal text As String)
        If _LastSelectedControl IsNot Nothing Then
            If TypeOf _LastSelectedControl Is TextBox Then
                _LastSelectedControl.Text = text
            End If
        End If

    End Sub

    ''' <summary>
    ''' The department comes from the current user, or from the birth-and-death Department option
    ''' when _birthDeath is set. Val turns a non-numeric option into 0.
    ''' </summary>
    Public Function UseAutoDocNumber() As Boolean
        ' FUNCTION     : UseAutoDocNumber
        ' RETURNS      : enabled or not (boolean)
        ' PURPOSE      : Returns boolean if the Departments table is set to auto number

        ' look up useAutodocnumber value in departments table based on deptid

        Dim linkConnection As New OleDbConnection
        Dim linkCommand As New OleDbCommand
        Dim strSQL As String
        Dim sAutoNumber As Boolean
        Dim iDeptID As Integer

        sAutoNumber = False
        iDeptID = CurrentUser.CurrentDeptID

        If Not _birthDeath Is Nothing Then
            iDeptID = Val(GetOption(Tyler.BirthAndDeath.Options.Keys.Department))
        End If

        linkConnection.ConnectionString = modMain.DBConStr
        linkConnection.Open()
        ' The query runs inside Try so that the Finally block closes and disposes the connection
        ' even if the query throws.
        Try

        strSQL = "SELECT UseAutoNumberDirectIndex FROM Departments WHERE DeptID = " & iDeptID
        linkCommand.Connection = linkConnection
        linkCommand.CommandText = strSQL
        sAutoNumber = linkCommand.ExecuteScalar
        ' Only a value equal to SQL_TRUE gives True; every other value gives False.
        If sAutoNumber = SQL_TRUE Then
            sAutoNumber = True
        Else
            sAutoNumber = False
        End If
        Finally
        linkCommand.Dispose()
        linkConnection.Close()
        linkConnection.Dispose()
        End Try

        Return sAutoNumber

    End Function

    ''' <summary>
    ''' Returns the department name, or Nothing when no row has that ID.
    ''' </summary>
    Public Function GetDeptName(ByVal deptID As Integer) As String
        Dim linkConnection As New OleDbConnection
        Dim linkCommand As New OleDbCommand
        Dim strSQL As String
        Dim deptName As String

        linkConnection.ConnectionString = modMain.DBConStr
        linkConnection.Open()
        strSQL = "SELECT DeptName FROM Departments WHERE DeptID = " & deptID
        linkCommand.Connection = linkConnection
        linkCommand.CommandText = strSQL
        deptName = linkCommand.ExecuteScalar
        linkCommand.Dispose()
        linkConnection.Close()
        linkConnection.Dispose()

        Return deptName

    End Function

    ''' <summary>
    ''' Returns the file-number label for the document's instrument group, with a colon added. For
    ''' example, "Case" becomes "Case:".
    ''' </summary>
    Public Function GetFileNumberLabel(ByVal docID As Integer) As String
        Dim linkConnection As New OleDbConnection
        Dim linkCommand As New OleDbCommand
        Dim strSQL As String
        Dim strLabel As String

        linkConnection.ConnectionString = modMain.DBConStr
        linkConnection.Open()
        strSQL = "SELECT FieldLabel FROM DocInstruments" & _
        " INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" & _
        " INNER JOIN FileNumberGroups ON Instruments.FileNumberGroupID = FileNumberGroups.ID" & _
        " WHERE DocInstruments.DocID = " & docID
        linkCommand.Connection = linkConnection
        linkCommand.CommandText = strSQL
        ' Appending "" turns a missing row or a null label into an empty string, which then falls
        ' back to "File Number:".
        strLabel = linkCommand.ExecuteScalar & ""
        If strLabel = "" Then
            strLabel = "File Number:"
        Else
            strLabel = strLabel & ":"
        End If
        linkCommand.Dispose()
        linkConnection.Close()
        linkConnection.Dispose()
        Return strLabel
    End Function

    Private Sub frmDocument_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        UpdateTabIcon()

    End Sub
    ''' <summary>
    ''' Finds this form's page in the main window's tabbed MDI manager and shows the e-recording
    ''' icon when eRecorded is set. Does nothing if the form has no tab page.
    ''' </summary>
    Public Sub UpdateTabIcon()
        'set tab image
        Dim frmM As frmMain = modMain.MainForm
        Dim objTab As XtraMdiTabPage = frmM.TabbedMdiManager.Pages(Me)
        If objTab Is Nothing = False Then
            If eRecorded = True Then
                frmM.TabbedMdiManager.Pages(Me).Image = My.Resources.Document_eRec
            Else
                frmM.TabbedMdiManager.Pages(Me).Image = My.Resources.Document
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends township, range and section to the main form. The order of the arguments depends on
    ''' bUseSTR.
    ''' </summary>
    Friend Sub SendUpdatedTRS()
        Dim frmM As frmMain = modMain.MainForm
        If bUseSTR Then
            frmM.TRSUpdated(txtRge.Text, txtSec.text, txtTwp.Text)
        Else
            frmM.TRSUpdated(txtTwp.Text, txtRge.Text, txtSec.Text)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every keystroke in any of the three boxes, so the main form and the government lot
    ''' search always see the latest values.
    ''' </summary>
    Private Sub txtTwp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTwp.TextChanged
        SendUpdatedTRS()
        ToggleGovernmentLotSearch()
    End Sub

    Private Sub txtRge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRge.TextChanged
            SendUpdatedTRS()
            ToggleGovernmentLotSearch()

    End Sub

    Private Sub txtSec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSec.TextChanged
            SendUpdatedTRS()
            ToggleGovernmentLotSearch()
    End Sub

    Private Sub tbbThumbSetType_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbbThumbSetType.DropDownItemClicked
        SetImageType(Val(e.ClickedItem.Tag))
    End Sub

    ''' <summary>
    ''' Sets the type on the image row whose Page equals iCurrentImage, then refreshes the display.
    ''' For example, page "3" matches when iCurrentImage is 3. Rows with status "new" keep that
    ''' status; any other matched row becomes "changed". Only the first match is changed.
    ''' </summary>
    Public Sub SetImageType(ByVal typeID As Integer)

        Dim r As DataRow
        For Each r In dtImages.Rows
            If Val(r("Page") & "") = iCurrentImage Then
                r("ImageTypeID") = typeID
                If r("Status") <> "new" Then r("Status") = "changed"
                Exit For
            End If
        Next
        UpdateCurrentImage()

    End Sub

    Private Sub cboInstrument_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInstrument.SelectionChangeCommitted
        LoadInstrumentOptions()
    End Sub

    ''' <summary>
    ''' Puts the first focus where the wf_indexfocus option says. An empty or unknown option value
    ''' falls back to the document date.
    ''' </summary>
    Public Sub IndexingSetFocus()
        Dim strFocusOn As String = GetOption("wf_indexfocus")
        If strFocusOn = "Document Date" Then
            ScrollToDate()
        ElseIf strFocusOn = "Document Number" Then
            txtDocID.Focus()
        ElseIf strFocusOn = "Instrument Type" Then
            cboInstrument.Focus()
        ElseIf strFocusOn = "Grantor" Then
            pleGrantors.Focus()
        Else
            ScrollToDate()
        End If

    End Sub

    ''' <summary>
    ''' Same choice from wf_validatefocus. For "Grantor" it also selects the first row, focuses the
    ''' first visible column and starts a new row ready for re-keying.
    ''' </summary>
    Public Sub ValidatingSetFocus()
        Dim strFocusOn As String = GetOption("wf_validatefocus")
        If strFocusOn = "Document Date" Then
            ScrollToDate()
        ElseIf strFocusOn = "Document Number" Then
            txtDocID.Focus()
        ElseIf strFocusOn = "Instrument Type" Then
            cboInstrument.Focus()
        ElseIf strFocusOn = "Grantor" Then
            pleGrantors.Focus()

            pleGrantors.GridView1.SelectRow(pleGrantors.GridView1.GetRowHandle(0))
            pleGrantors.GridView1.FocusedColumn = pleGrantors.GridView1.VisibleColumns(0)
            pleGrantors.GridView1.AddNewRow()

        Else
            ScrollToDate()
        End If

    End Sub


    ''' <summary>
    ''' True in edit mode or for a new document. Collateral editing and deleting depend on it.
    ''' </summary>
    Friend ReadOnly Property IsUnlocked() As Boolean
        Get
            IsUnlocked = bEditMode Or bIsNewDoc
        End Get
    End Property

End Class
