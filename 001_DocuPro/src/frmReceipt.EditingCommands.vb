' Handles editing and state changes on a receipt: reordering and deleting its charge entries,
' enabling buttons and toolbar items, and changing, cancelling or voiding the receipt. Charges
' live in dtCharges and are ordered by a contiguous 1..n "Sort" column, which the move and delete
' routines keep intact. Deleting a charge also deletes its fees and inputs. Document entries are
' queued in colDocsToDelete, which the void flow later logs and recycles or reclassifies. The
' flags bEditMode, bViewMode, bDirty, bVoided, bSuspended and bElectronicRecording drive what is
' enabled and shown. VoidReceipt runs the prompts, DoVoid writes the void to the database, and the
' form then closes.
Imports System.Linq
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DocuPro.modMain
Imports System.Windows.Forms

Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Layout
Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Made visible by DoVoid once the receipt has been written as void.
    ''' </summary>
    Friend WithEvents lblVoid As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label


#Region "Entry Editing Subroutines"

    ''' <summary>
    ''' Set only at the end of a successful DoVoid; it blocks ChangeReceipt and VoidReceipt and
    ''' hides the e-recording void button.
    ''' </summary>
    Dim bVoided As Boolean
    ''' <summary>
    ''' Blocks ChangeReceipt, chooses which void button UpdateToolbar shows, and makes VoidReceipt
    ''' delete document images when instruments are reclassified.
    ''' </summary>
    Dim bElectronicRecording As Boolean
    ''' <summary>
    ''' Gets one EntryDetails per charge removed by DeleteEntry; nothing here clears it.
    ''' </summary>
    Dim colRemovedItems As New Collection

    ''' <summary>
    ''' Built in VoidReceipt from DoVoidMemo plus the user's reason, then written to Receipts.Memo
    ''' by DoVoid.
    ''' </summary>
    Dim sVoidMemo As String

#Region "Entries"

    ''' <summary>
    ''' Swaps the selected row's Sort value with the row just above it, e.g. Sort 3 becomes 2 and
    ''' the old 2 becomes 3. It acts only when exactly one row is selected. It relies on Sort being
    ''' 1..n with no gaps.
    ''' </summary>
    Sub MoveSelectedChargeUp()
        Dim iCount As Integer = gvEntries.RowCount
        Dim iIndex As Integer
        If gvEntries.SelectedRowsCount = 1 Then

            'The selected row's sort value
            Dim drSelected As DataRow = gvEntries.GetDataRow(gvEntries.GetSelectedRows(0))
            ' Concatenating "" before Val turns a null Sort into 0, which fails the test below, so
            ' nothing moves.
            iIndex = CType(Val(drSelected("Sort") & ""), Integer)
            If iIndex > 1 Then
                Dim dr As DataRow
                Dim newSort As Integer = iIndex - 1
                For Each dr In dtCharges.Rows
                    ' ElseIf matters: with two separate Ifs, the row just changed to newSort would
                    ' match the second test and be set back.
                    If dr("Sort") = iIndex Then
                        dr("Sort") = newSort
                    ElseIf dr("Sort") = newSort Then
                        dr("Sort") = iIndex
                    End If
                Next
            End If
        End If
        ' Re-sorting is needed because only the data changed; the grid does not reorder by itself.
        SortEntries()
        ShowSelectedItemCount(-1)
    End Sub

    ''' <summary>
    ''' Mirror of MoveSelectedChargeUp, swapping with the row below.
    ''' </summary>
    Sub MoveSelectedChargeDown()
        Dim iCount As Integer = gvEntries.RowCount
        Dim iIndex As Integer
        If gvEntries.SelectedRowsCount = 1 Then
            'The selected row's sort value
            Dim drSelected As DataRow = gvEntries.GetDataRow(gvEntries.GetSelectedRows(0))
            iIndex = CType(Val(drSelected("Sort") & ""), Integer)
            ' The bottom row's Sort equals RowCount, e.g. 5 rows and Sort 5, so it cannot move
            ' further down.
            If iIndex < iCount Then
                Dim dr As DataRow
                Dim newSort As Integer = iIndex + 1
                For Each dr In dtCharges.Rows
                    If dr("Sort") = iIndex Then
                        dr("Sort") = newSort
                    ElseIf dr("Sort") = newSort Then
                        dr("Sort") = iIndex
                    End If
                Next
            End If
        End If
        SortEntries()
        ShowSelectedItemCount(-1)
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        MoveSelectedChargeUp()
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        MoveSelectedChargeDown()
    End Sub

    Private Sub btnEditCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCharge.Click
        EditEntry()
    End Sub

    Private Sub btnDeleteCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCharge.Click
        DeleteEntry()
    End Sub

    ''' <summary>
    ''' For each selected entry: queue its document, record it as removed, and delete its fees and
    ''' inputs. Then delete the charge rows, renumber Sort, reselect a row near the old position and
    ''' refresh the grid.
    ''' </summary>
    Sub DeleteEntry()
        Dim col As New Collection
        Dim warningShown As Boolean = False

        Dim conDeleteEntry As OleDbConnection = New OleDbConnection()
        Dim cmdDeleteEntry As OleDbCommand = New OleDbCommand()

        ' determine where to add selected entry in VISIBLE ROWS
        Dim iVisibleSelectIndex As Integer
        If gvEntries.SelectedRowsCount > 0 Then
            ' Remembers the grid position of the first selection so a nearby row can be selected
            ' after the delete.
            iVisibleSelectIndex = gvEntries.GetVisibleIndex(gvEntries.GetSelectedRows()(0))
        End If

        ' collect data rows that need to be deleted
        For Each iRowIndex As Integer In gvEntries.GetSelectedRows()
            Dim drEntry As DataRow = gvEntries.GetDataRow(iRowIndex)
            Dim entryId As Integer = CInt(drEntry("EntryID"))
            ' Charge rows are deleted after the loop, not inside it, so the grid's row handles are
            ' not disturbed while GetSelectedRows is still being read.
            col.Add(drEntry)

            ' Only documents with a positive DocID on an edited, non-suspended receipt are queued.
            ' The gap warning appears at most once per call and not at all when change_instrument
            ' is "yes".
            If bEditMode And Not bSuspended And drEntry("EntryType") = "Document" And Val(drEntry("DocID") & "") > 0 Then
                If GetOption("change_instrument") <> "yes" Then
                    If warningShown = False Then
                        MessageBox.Show("Performing this action may create gaps in your document number and/or auto-book sequence. The next available number may need to be adjusted on the Department and/or Book Type management screens.", "Receipt Item Delete Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        warningShown = True
                    End If
                End If

                Dim doc As NameValuePair = New NameValuePair(drEntry("DocNumber") & " [" & drEntry("Description") & "]", drEntry("DocID"))
                colDocsToDelete.Add(doc)
            End If

            ' Mark the item as removed
            Dim itRemovedItem As EntryDetails = New EntryDetails
            itRemovedItem.EntryID = drEntry("EntryID")
            itRemovedItem.Description = drEntry("Description")
            itRemovedItem.DocID = CInt(Val(drEntry("DocID") & ""))
            itRemovedItem.DocNumber = drEntry("DocNumber") & ""
            colRemovedItems.Add(itRemovedItem)

            ' Remove any associated fees entries with the deleted charge
            If dtFees.Rows.Count > 0 Then
                ' Walking backwards keeps the unvisited indexes valid when Delete removes a newly
                ' added row from the collection.
                For iFeeRowCounter As Integer = dtFees.Rows.Count To 1 Step -1
                    Dim thisRow As DataRow = dtFees.Rows(iFeeRowCounter - 1)
                    If thisRow("EntryID") = entryId Then
                        thisRow.Delete()
                    End If
                Next
            End If

            ' Remove any associated inputs entries with the deleted charge
            If dtInputs.Rows.Count > 0 Then
                For iInputRowCounter As Integer = dtInputs.Rows.Count To 1 Step -1
                    Dim thisRow As DataRow = dtInputs.Rows(iInputRowCounter - 1)
                    If thisRow("EntryID") = entryId Then
                        thisRow.Delete()
                    End If
                Next
            End If
        Next

        For Each row As DataRow In col
            ' The PT55 notice is informational; the row is deleted either way.
            If IsPT55Doc(CInt(Val(row("DocID") & ""))) Then
                MessageBox.Show("The document you are about to delete has a PT55 Report associated with it.")
            End If
            row.Delete()
        Next


        ' Renumbers the remaining charges 1..n in dtCharges row order, not by their old Sort
        ' values. For example, Sorts 1,2,3,4 with 2 deleted become 1,2,3.
        Dim i As Integer = 1
        For Each row As DataRow In dtCharges.Rows
            If row.RowState <> DataRowState.Deleted Then
                row("Sort") = i
                i += 1
            End If
        Next


        'CALCULATE THE NEW SELECTED ITEMS!
        gvEntries.ClearSelection()
        ' Tries the old visible index and then steps upward. Example: deleting the last of 3 rows
        ' at index 2 leaves RowCount 2, so index 1 is selected.
        For j As Integer = iVisibleSelectIndex To 0 Step -1
            If gvEntries.RowCount > j Then
                gvEntries.SelectRow(gvEntries.GetVisibleRowHandle(j))
                Exit For
            End If
        Next

        ShowEntries()
        UpdateEntryButtons()

    End Sub

    ''' <summary>
    ''' Edit and delete need a selection outside view mode; in edit mode, delete also needs the
    ''' delete_rec_item right. Clone controls are active only outside edit mode, and move buttons
    ''' only when neither view nor edit mode is set.
    ''' </summary>
    Sub UpdateEntryButtons()
        Dim bEnabled As Boolean
        If bViewMode Then
            bEnabled = False
        Else
            bEnabled = (gvEntries.SelectedRowsCount > 0)
        End If

        If (bEditMode And Not modMain.CurrentUser.HasRights("delete_rec_item")) Then
            btnDeleteCharge.Enabled = False
        Else
            btnDeleteCharge.Enabled = bEnabled
        End If
        btnEditCharge.Enabled = bEnabled

        If Not bEditMode Then
            btnClone.Enabled = bEnabled
            Label5.Enabled = bEnabled
            txtClone.Enabled = bEnabled
        Else
            btnClone.Enabled = False
            Label5.Enabled = False
            txtClone.Enabled = False
        End If

        If (Not bViewMode And Not bEditMode And gvEntries.SelectedRowsCount > 0) Then
            bEnabled = True
        Else
            bEnabled = False
        End If

        btnMoveDown.Enabled = bEnabled
        btnMoveUp.Enabled = bEnabled
    End Sub

#End Region

#End Region
    ''' <summary>
    ''' Only a dirty receipt prompts. Yes saves and cancels the close if ProcessReceipt fails.
    ''' MsgBoxResult and DialogResult share numeric values, so the Case comparisons match.
    ''' </summary>
    Private Sub frmReceipt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Show the save prompt if the receipt is in editable mode
        If bDirty = True Then

            Dim result As MsgBoxResult = MessageBox.Show("Do you want to save the changes you made to this receipt?", "Save changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            Select Case result
                Case Windows.Forms.DialogResult.Yes
                    If Not ProcessReceipt() Then e.Cancel = True
                Case Windows.Forms.DialogResult.No
                    ' Don't do anything, just prepare to close
                Case Windows.Forms.DialogResult.Cancel
                    ' Keep form open to allow for changes to be made.
                    e.Cancel = True
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Saves, opens a new receipt with the same cash drawer and date, then closes this one. If an
    ''' exception occurs, it restores the main form's tools, warns the user and still closes.
    ''' </summary>
    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        Try
            Dim bSuccess As Boolean = ProcessReceipt()
            If bSuccess Then
                NewReceipt(iCashDrawerID, ReceiptDatePicker.Date)
                ' Lets pending window messages run before this form closes.
                Application.DoEvents()
                Me.Close()
            End If
        Catch ex As Exception
            Dim frmCurrent As frmMain = CType(MainForm, frmMain)
            frmCurrent.RemergeTools()
            MessageBox.Show("An error prevented DocuPro from creating a new receipt." & vbCrLf & vbCrLf & "Please create the receipt from the receipt menu.", "Cannot create new receipt.", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same rights checks ChangeReceipt applies to the drawer, time and date controls.
    ''' </summary>
    Sub NewRec()
        cboCashDrawers.Enabled = CurrentUser.HasRights("rec_mod_cd")
        txtReceiptTime.Enabled = CurrentUser.HasRights("rec_mod_time")
        ReceiptDatePicker.Enabled = CurrentUser.HasRights("rec_mod_time")
    End Sub

    ''' <summary>
    ''' Clearing and then re-setting the sort order forces the grid to re-sort rows whose Sort
    ''' values changed in place, even if the column was already ascending.
    ''' </summary>
    Sub SortEntries()
        gvEntries.Columns("Sort").SortOrder = ColumnSortOrder.None
        gvEntries.Columns("Sort").SortOrder = ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Normalises the typed time when the field loses focus, then moves the user on to the
    ''' instrument box.
    ''' </summary>
    Private Sub txtReceiptTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptTime.Leave
        txtReceiptTime.Text = AutoFormatTime(txtReceiptTime.Text, False)
        cboInstrumentType.Focus()
    End Sub

    ''' <summary>
    ''' Runs each time the form gains focus, so the toolbar and instrument list follow changes made
    ''' elsewhere.
    ''' </summary>
    Private Sub frmReceipt_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        UpdateToolbar()
        LoadInstruments()
    End Sub

    ''' <summary>
    ''' Example: an e-recorded, unvoided receipt viewed by a user with void_erecorded_receipts shows
    ''' the e-recording void button and hides the ordinary one. Receipt printing is off while
    ''' suspended or suspending, and for new receipts.
    ''' </summary>
    Sub UpdateToolbar()
        tbbUnlock.Enabled = bViewMode
        tbbSave.Enabled = bEditMode
        tbbCancel.Enabled = bEditMode
        tbbVoidReceipt.Enabled = bEditMode
        tbbEndorseChecks.Enabled = (bViewMode AndAlso GetOptionByWorkstation("print_endorsement") = "yes")
        tbbPrintTrackingReceipt.Enabled = (bSuspended Or bSuspending)
        If bSuspended Or bSuspending Then
            tbbPrintReceipt.Enabled = False
        Else
            tbbPrintReceipt.Enabled = Not bNew
        End If

        If bElectronicRecording And Not bVoided AndAlso CurrentUser.HasRights("void_erecorded_receipts") Then
            VoidERecordingBarButton.Visibility = BarItemVisibility.Always
            tbbVoidReceipt.Visibility = BarItemVisibility.Never
        Else
            VoidERecordingBarButton.Visibility = BarItemVisibility.Never
            tbbVoidReceipt.Visibility = BarItemVisibility.Always
        End If

    End Sub

#Region "Toolbar Code"

    ''' <summary>
    ''' Handles only the two grid-view commands; any other command is ignored.
    ''' </summary>
    Sub ToolCode(ByVal sCommand As String)
        Select Case sCommand

            Case "SaveGridView"
                If MessageBox.Show("Would you like to save your current view as your default view for receipt items?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    SaveGridView()
                End If

            Case "RestoreGridView"
                If MessageBox.Show("Would you like to restore the default view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    RestoreGridView()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the receipt from the database, after resetting the flags to view
    ''' mode.
    ''' </summary>
    Sub CancelChanges()

        bEditMode = False
        bViewMode = True
        bDirty = False
        'load the existing data
        OpenReceipt(iReceiptID)
        UpdateToolbar()
        SetFormCaption()

    End Sub

    ''' <summary>
    ''' Refuses voided, e-recorded or POA-linked receipts. Otherwise it unlocks the form for
    ''' editing.
    ''' </summary>
    Sub ChangeReceipt()

        If bVoided Then
            MessageBox.Show("Can't change a voided receipt", "Receipt Voided", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If bElectronicRecording Then
            MessageBox.Show("Electronically recorded receipts cannot be modified.", "eRecorded Receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' Check documents to make sure none of their payments are part of POA payments.
        If ReceiptHasDependencies(iReceiptID) = True Then
            MessageBox.Show("Items on this receipt have been associated with a POA.  This receipt cannot be changed.", "Can't change receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Keep a copy of the original payments in preparation for changes.
        dtOriginalPayments = dtPayments.Copy()

        ' bDirty is set at once, so closing prompts to save even if nothing is edited.
        bEditMode = True
        bViewMode = False
        bDirty = True

        SetLockedState(False)

        UpdateToolbar()
        UpdateEntryButtons()
        SetFormCaption()

        cboCashDrawers.Enabled = CurrentUser.HasRights("rec_mod_cd")
        txtReceiptTime.Enabled = CurrentUser.HasRights("rec_mod_time")
        ReceiptDatePicker.Enabled = CurrentUser.HasRights("rec_mod_time")

    End Sub

    ''' <summary>
    ''' Returns No when the user declines and Yes after voiding. The Exit Function paths return the
    ''' type's default of 0. On the Yes path the form is closed here.
    ''' </summary>
    Private Function VoidReceipt() As MsgBoxResult

        Dim np As NameValuePair
        Dim dr As DataRow
        Dim nResponse As MsgBoxResult

        'check to see if the receipt has been voided.
        If bVoided Then
            MessageBox.Show("Receipt has already been voided.", "Already Voided", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' Check documents to make sure none of their payments are part of POA payments.
        If ReceiptHasDependencies(iReceiptID) = True Then
            MessageBox.Show("Items on this receipt have been associated with a POA.  This receipt cannot be voided.", "Can't void receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        ' Shown before the confirmation whenever change_instrument is not "yes".
        If GetOption("change_instrument") <> "yes" Then
            MessageBox.Show("Performing this action may create gaps in your document number and/or auto-book sequence. The next available number may need to be adjusted on the Department and/or Book Type management screens.", "Receipt Item Delete Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        nResponse = MessageBox.Show("Are you sure you want to void this receipt?  This action cannot be undone.", "Void Receipt?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If nResponse = Windows.Forms.DialogResult.No Then
            Return MsgBoxResult.No
        End If

        ' Prompt for void reason
        Dim frmvoid As New frmVoidReason
        frmvoid.Owner = Me
        frmvoid.Text = "Receipt Audit Reason"
        ' Make sure the generic 'reason' text in the void screen is set right
        frmvoid.Label1.Text = "Reason for voiding the receipt:"
        frmvoid.btnVoid.Text = "Void Receipt"


        frmvoid.sVoidReason = "Receipt voided because "
        frmvoid.sVoidType = "Receipt"

        'get the memo information that will display on the receipt
        sVoidMemo = DoVoidMemo(iReceiptID)


        ' bCancelVoid is read before the dialog is shown. When it is True, no reason is collected
        ' and no DoVoid is run here, but the queued documents below are still processed.
        If Not frmvoid.bCancelVoid Then

            If frmvoid.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim sReason As String = frmvoid.sResult
                frmvoid.Dispose()

                ' Appends the reason on a new line after any existing memo, e.g. an existing memo
                ' line followed by the reason text.
                If sVoidMemo <> "" Then
                    sVoidMemo = sVoidMemo & vbCrLf
                    sVoidMemo = sVoidMemo & sReason
                Else
                    sVoidMemo = sVoidMemo & sReason
                End If

                ' Suspended receipts skip queuing, prompting and DoVoid. Documents already in
                ' colDocsToDelete, such as those queued by DeleteEntry during editing, are still
                ' handled below.
                If Not bSuspended Then

                    ' Every Document-type charge is queued, added to whatever was queued earlier.
                    For Each dr In dtCharges.Rows
                        If dr("EntryType") = "Document" Then
                            np = New NameValuePair(dr("DocNumber") & " [" & dr("Description") & "]", dr("DocID"))
                            colDocsToDelete.Add(np)
                        End If
                    Next

                    If GetOption("prompt_on_void") = "yes" Then
                        AskToDeleteDocs()
                    End If

                    DoVoid()
                    LogEvent("Receipt Voided", "Receipt " & SQLSafe(txtReceiptNumber.Text, False) & " was voided by user.", EventItemType.Receipt, iReceiptID)
                End If
            Else
                frmvoid.Dispose()
                MessageBox.Show("You did not complete the reason for voiding the receipt. Procedure canceled.", "Must indicate reason")
                Exit Function
            End If

        End If

        ' Names have the form "DocNumber [Description]". Example: "123 [Deed]" loses "]" to give
        ' "123 [Deed"; LastIndexOf("[") is 4, so Right takes 9-5=4 characters ("Deed") and Left
        ' takes 4 ("123 ", trimmed to "123").
        For Each np In colDocsToDelete
            If GetOption("change_instrument") <> "yes" Then
                LogEvent("Document Deleted", "Document " & np.Name & " was deleted via receipt.", EventItemType.Document, CInt(np.Value))
            Else
                Dim sEventDocDescr As String
                sEventDocDescr = np.Name.Replace("]", "")
                LogEvent("Instrument Changed", "Indexing information removed and primary instrument changed from " & Microsoft.VisualBasic.Right(sEventDocDescr, sEventDocDescr.Length - (sEventDocDescr.LastIndexOf("[") + 1)) & " to " & GetInstrumentName(GetOption("doc_reclassify_instrument")) & " via receipt.", EventItemType.Document, CInt(np.Value))

                LogEvent("Item Removed", "Document " & Trim(Microsoft.VisualBasic.Left(sEventDocDescr, sEventDocDescr.LastIndexOf("["))) & " voided from receipt " & SQLSafe(txtReceiptNumber.Text, False) & ".", EventItemType.Document, CInt(np.Value))

                ' If electronic recording AND we are keeping the charged document for re-recording
                If bElectronicRecording And GetOption("change_instrument") = "yes" Then
                    DeleteDocumentImages(CInt(np.Value))
                End If
            End If
        Next

        If HasPT55Docs() Then
            MessageBox.Show("There is a PT55 Report associated with one or more of the documents you are about to delete.")
        End If

        ' NOW RECYCLE DOCUMENTS
        For Each np In colDocsToDelete
            ' Recycle document instead of deleting it, so that we can still track document activity even though it was removed from the system
            If GetOption("change_instrument") <> "yes" Then
                RecycleDocument(CInt(np.Value), False, Nothing, Nothing, True)
            End If

        Next

        ' Clearing bDirty first stops the Closing handler from asking to save.
        bDirty = False
        Me.Close()

        Return MsgBoxResult.Yes

    End Function

    ''' <summary>
    ''' Runs three updates on one connection in order: receipt Void flag, memo, then transactions.
    ''' After that it reclassifies or deletes documents depending on change_instrument. There is no
    ''' database transaction. An exception leaves earlier updates in place, propagates after
    ''' Finally, and skips setting bVoided.
    ''' </summary>
    Sub DoVoid()
        ' SET TRANSACTION TO VOID

        ' Create the connection and command objects.
        Dim connection1 As New OleDbConnection
        Dim command1 As OleDbCommand = New OleDbCommand

        Try
        ' Set the connection string for local DB
        connection1.ConnectionString = DBConStr

        ' Open the connection.
        connection1.Open()

        ' Instantiate a new command with a query and connection.
        command1.Connection = connection1

        ' Specify the query to be executed.
        command1.CommandText = SQLCompat("UPDATE Receipts SET Void = <TRUE /> WHERE ReceiptID = " & iReceiptID)

        ' Execute the command
        command1.ExecuteNonQuery()

        ' ### UPDATE THE VOID MEMO ###
        command1.CommandText = "UPDATE Receipts SET Memo = ? WHERE ReceiptID = " & iReceiptID
        ' OleDb binds "?" placeholders by position, so the name is not used. A Nothing memo is
        ' sent as an empty string. Clearing afterwards keeps the parameter off the next statement.
        command1.Parameters.Add("@Memo", OleDbType.LongVarWChar).Value = If(sVoidMemo, "")

        ' Execute the command
        command1.ExecuteNonQuery()
        command1.Parameters.Clear()

        ' SET ALL TRANSACTIONS ON THIS RECEIPT WITH OTHER AMOUNTS IN THE TRANSACTION TO VOID
        command1.CommandText = SQLCompat("UPDATE Transactions SET Void = <TRUE />, ReceiptVoid = <TRUE /> WHERE ReceiptID = " & iReceiptID & " AND Void <> <TRUE />")

        ' Execute the command
        command1.ExecuteNonQuery()

        If GetOption("change_instrument") = "yes" Then
            ReclassifyDocs()
        Else
            DeleteVoidDocs()
        End If

        ' Close the connection.
        Finally
            command1.Dispose()
            connection1.Close()
            connection1.Dispose()
        End Try

        ' Reached only when every statement above succeeded.
        bVoided = True
        lblVoid.Visible = True

        ' Refreshes the start screen's receipt list so it shows the void.
        Dim frmCurrent As frmMain = CType(MainForm, frmMain)
        Application.DoEvents()
        frmCurrent.fStart.RefreshReceipts()
        frmCurrent.fStart.InvalidateReceipts()

    End Sub


#End Region

End Class
