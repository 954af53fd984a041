' Handles the receipt form's toolbar buttons and a few grid and date-picker events, mostly by
' routing each one to a receipt operation such as ChangeReceipt, ProcessReceipt, CancelChanges,
' PrintReceipt, VoidReceipt or EndorseChecks. The unlock and void handlers first check the user's
' rights, comparing the receipt owner iUserID with the current user to choose between the "own"
' and "otheruser" rights. The entries grid gets a custom row indicator that shows each row's Sort
' value. Pressing Tab at either edge of the grid moves focus out to the move and delete buttons.
Imports System.Transactions
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DocuProUtilities.ExtensionMethods
Imports DocuProUtilities.Utils
Imports ERecordingModule.Models.MeridianLink
Imports System.Data.SqlClient

Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' When True, the unlock handler shows a message and does not reopen the receipt for editing,
    ''' even for a user who holds the edit rights.
    ''' </summary>
    Private bUneditable As Boolean

    ''' <summary>
    ''' Records one field's old and new text for an entry, together with the entry, field and
    ''' receipt item IDs it belongs to.
    ''' </summary>
    Public Structure EntryChange
        Public EntryID As Integer
        Public FieldID As Integer
        Public ReceiptItemID As Integer
        Public OldValue As String
        Public NewValue As String
    End Structure

    Public Structure EntryDetails
        Public EntryID As Integer
        Public Description As String
        Public DocID As Integer
        Public DocNumber As String
    End Structure

    ''' <summary>
    ''' Paints the row's Sort value, centred on a grey fill, in place of the grid's default row
    ''' indicator.
    ''' </summary>
    Private Sub gvEntries_CustomDrawRowIndicator(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles gvEntries.CustomDrawRowIndicator

        ' Handles that are not data rows fail this test, so the grid paints their indicators
        ' itself.
        If gvEntries.IsValidRowHandle(e.RowHandle) Then
            Dim dRowNum As Integer = gvEntries.GetRowCellValue(e.RowHandle, "Sort")
            Dim strNumber As New Font("Tahoma", 7)

            Dim bkBrush As New SolidBrush(Color.FromArgb(200, 200, 200))
            Dim stringSize As SizeF = e.Graphics.MeasureString(dRowNum, strNumber)
            ' Centres the text within the bounds. For example, bounds 40 wide and text 10 wide
            ' give 20 - 5 = 15, which is then offset by Bounds.Left.
            Dim x As Integer = e.Bounds.Width / 2 - (stringSize.Width / 2)
            Dim y As Integer = e.Bounds.Height / 2 - (stringSize.Height / 2)
            x += e.Bounds.Left
            y += e.Bounds.Top
            Dim stringPnt As New Point(x, y)
            e.Graphics.FillRectangle(bkBrush, e.Bounds)
            e.Graphics.DrawString(dRowNum, strNumber, Brushes.Black, stringPnt)
            ' Marks the cell as painted so the grid does not draw its default indicator over this
            ' one.
            e.Handled = True

            strNumber.Dispose()
            bkBrush.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the entry buttons and the selected-count display in step with the current selection.
    ''' </summary>
    Private Sub gvEntries_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvEntries.SelectionChanged

        UpdateEntryButtons()
        ShowSelectedItemCount(-1)

    End Sub

    Private Sub tbbUnlock_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUnlock.ItemClick

        ' Both cases need rec_edit_own. A user who also holds rec_edit_otheruser can unlock any
        ' receipt, while one without it can unlock only receipts where iUserID matches their own
        ' ID.
        If (modMain.CurrentUser.HasRights("rec_edit_own") AndAlso modMain.CurrentUser.HasRights("rec_edit_otheruser")) Or _
                        (modMain.CurrentUser.HasRights("rec_edit_own") AndAlso iUserID = modMain.CurrentUser.UserID) Then
            If bUneditable Then
                MessageBox.Show("This receipt cannot be modified.  Please contact Ixrolia Technologies Support for more information.", "Receipt cannot be modified", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' The caption is refreshed only after ChangeReceipt, so it reflects the receipt's
                ' new state.
                ChangeReceipt()
                SetFormCaption()
            End If
        Else
            InsRightsMessage()
        End If

    End Sub

    Private Sub tbbSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSave.ItemClick
        ProcessReceipt()
    End Sub

    Private Sub tbbCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCancel.ItemClick
        CancelChanges()
    End Sub

    Private Sub tbbPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        PrintReceipt()
    End Sub

    ''' <summary>
    ''' This handler and the print and tracking-receipt handlers all call the same PrintReceipt.
    ''' </summary>
    Private Sub tbbPrintReceipt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintReceipt.ItemClick
        PrintReceipt()
    End Sub

    Private Sub tbbViewDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDetails.ItemClick

        ' Opens the event details for this receipt as a modeless window owned by the form.
        Dim frmDocInfo As New frmDocInfo(EventLogItemType.Receipt, iReceiptID, Nothing)
        frmDocInfo.StartPosition = FormStartPosition.CenterScreen
        frmDocInfo.Show(Me)

    End Sub

    Private Sub tbbEndorseChecks_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEndorseChecks.ItemClick

        ' Endorsement is offered if at least one payment row has the exact PaymentType text
        ' "Check".
        Dim bChecks As Boolean = False
        For Each row As DataRow In dtPayments.Rows
            If row.Item("PaymentType") = "Check" Then
                bChecks = True
            End If
        Next

        If bChecks Then
            EndorseChecks()
        Else
            MessageBox.Show("There is nothing paid by check on this receipt.", "No Check to Endorse")
        End If

    End Sub

    Private Sub tbbVoidReceipt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbVoidReceipt.ItemClick
        Dim permission As Boolean
        ' The owner of the receipt needs rec_void_own and anyone else needs rec_void_otheruser.
        ' Unlike unlock, only one right is checked here.
        If iUserID = CurrentUser.UserID Then
            permission = CurrentUser.HasRights("rec_void_own")
            If permission Then
                VoidReceipt()
            Else
                InsRightsMessage()
            End If
        Else
            permission = CurrentUser.HasRights("rec_void_otheruser")
            If permission Then
                VoidReceipt()
            Else
                InsRightsMessage()
            End If
        End If
    End Sub

    Private Sub ReceiptDatePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceiptDatePicker.Leave

        ' Only on a new receipt, and only when default_receipttime is "yes", leaving the date
        ' overwrites the time box with the server's current time and then moves focus to that box.
        If bNew Then
            If modMain.GetOption("default_receipttime") = "yes" Then
                If modMain.GetOption("use_long_time_format") = "yes" Then
                    txtReceiptTime.Text = TimeValue(modMain.GetServerDateAndTime).ToLongTimeString
                Else
                    txtReceiptTime.Text = TimeValue(modMain.GetServerDateAndTime).ToShortTimeString
                End If
                txtReceiptTime.Select()
            End If
        End If

    End Sub

    Private Sub btnAddMultiInstrument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMultiInstrument.Click

        ' Using disposes the dialog once its modal session ends.
        Using frmMultiInstrument As New frmMultiInstrument
            frmMultiInstrument.ShowDialog(Me)
        End Using

    End Sub

    Private Sub tbbPrintTrackingReceipt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintTrackingReceipt.ItemClick

        PrintReceipt()

    End Sub

    Private Sub gridEntries_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gridEntries.ProcessGridKey

        If e.KeyCode = Keys.Tab Then
            Dim grid As GridControl = sender
            Dim view As GridView = TryCast(grid.FocusedView, GridView)

            ' Tab from the last column of the last row, or Shift+Tab from the first column of the
            ' first row, leaves the grid instead of wrapping inside it.
            If (e.Modifiers = Keys.None AndAlso view.IsLastRow AndAlso view.FocusedColumn.VisibleIndex = view.VisibleColumns.Count - 1) OrElse
                (e.Modifiers = Keys.Shift AndAlso view.IsFirstRow AndAlso view.FocusedColumn.VisibleIndex = 0) Then
                ' Closes any open editor so a pending cell edit is committed before focus moves
                ' away.
                If view.IsEditing Then
                    view.CloseEditor()
                End If

                ' Focus goes to the first enabled button in order: move up, move down, then delete
                ' charge.
                If btnMoveUp.Enabled Then
                    btnMoveUp.Focus()
                ElseIf btnMoveDown.Enabled Then
                    btnMoveDown.Focus()
                Else
                    btnDeleteCharge.Focus()
                End If

                ' Stops the grid from also running its own Tab navigation.
                e.Handled = True

            End If

        End If

    End Sub

    Private Sub VoidERecordingBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles VoidERecordingBarButton.ItemClick
        ' VoidReceipt returns the user's answer. The e-recording package process and the vendor
        ' reminder run only when that answer is Yes.
        Dim result = VoidReceipt()
        If result = MsgBoxResult.Yes Then
            ERecordingModule.Repository.Packages.VoidedReceiptPackageProcess(iReceiptID)
            MessageBox.Show("You must contact the vendor to reverse the fees.", "Reminder", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

End Class
