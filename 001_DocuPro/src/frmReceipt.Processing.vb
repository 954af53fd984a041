' Validates, saves, prints and tracks changes for a receipt on this form. Three duplicate checks
' return collections of offending values: document numbers repeated in dtCharges, recording times
' repeated among the 'rectime' inputs, and recording times that already exist in the Documents
' table. ProcessReceipt and SuspendReceipt both run ValidateReceipt and then SaveReceipt, and only
' after a successful save do they lock the form and update the toolbar. LookForChanges compares
' the stored receipt with the current form state and fills colChanges; it needs ciCustomer and
' dtOriginalPayments set and an open connection and transaction from the caller.
' AutoBookExceedsMaxPages does its lookups inside a transaction that it always rolls back.
Imports System.Data.OleDb

Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' When True, CheckRecordDateTimes leaves out this receipt's own documents; together with
    ''' bSuspended it also decides whether ProcessReceipt stamps the server time.
    ''' </summary>
    Private bEditMode As Boolean
    ''' <summary>
    ''' Shown to the user by AskToDeleteDocs, then replaced by whatever the dialog returns in
    ''' DocsToDelete.
    ''' </summary>
    Private colDocsToDelete As New Collection

    ''' <summary>
    ''' True only while SuspendReceipt runs; it is cleared at the end whether or not validation or
    ''' saving succeeded.
    ''' </summary>
    Private bSuspending As Boolean
    Private bSuspended As Boolean

    ''' <summary>
    ''' sTypeName and sAutoBook are overwritten for each document row in AutoBookExceedsMaxPages.
    ''' Because the loop exits early, they end up holding the values of the row that exceeded the
    ''' limit, or of the last document row.
    ''' </summary>
    Private sTypeName As String
    Private sAutoBook As String

    ''' <summary>
    ''' Rebuilt from scratch on each call to LookForChanges.
    ''' </summary>
    Private colChanges As Collection
    ''' <summary>
    ''' Must be loaded before LookForChanges runs; its rows are matched to dtPayments by PaymentID.
    ''' </summary>
    Private dtOriginalPayments As DataTable

    Friend ciCustomer As CustomerInfo

    ''' <summary>
    ''' Numbers that occur several times are added once per repeat. For example, the sequence A, B,
    ''' A, A returns A, A, and blank numbers are ignored.
    ''' </summary>
    Public Function CheckReceiptDocNums() As Collection
        'returns a collection of document numbers that appear more than once
        Dim colNullDocIDs As New Collection
        Dim colUniqueDocIDs As New Collection
        For Each row As DataRow In dtCharges.Rows
            ' Appending "" turns DBNull into an empty string, so rows without a number fall out at
            ' the next check.
            Dim sDocID As String = row("DocNumber") & ""
            Debug.WriteLine("Doc#: " & sDocID)
            Debug.WriteLine("Type: " & row("EntryType"))
            If sDocID <> "" Then
                If colUniqueDocIDs.Contains(sDocID) Then
                    colNullDocIDs.Add(sDocID)
                Else
                    ' The number is used as the key because Collection.Contains looks up keys, not
                    ' values.
                    colUniqueDocIDs.Add(sDocID, sDocID)
                End If
            End If
        Next

        Return colNullDocIDs

    End Function

    ''' <summary>
    ''' Duplicates are found only by comparing each time with the one before it after sorting, so
    ''' equal times must end up adjacent. Sorted times 10:00, 10:00, 10:05 return one "10:00"; three
    ''' equal times return two entries.
    ''' </summary>
    Public Function CheckReceiptDetailTimes() As Collection
        'returns a collection of times that appear more than once in the inputs
        Dim cmdTimes As New OleDbCommand
        Dim sPrevInputTime As String = ""
        Dim colTimes As New Collection
        Dim tblInputTimes As New DataTable
        Dim iEntryID As Integer
        Dim sInternalType As String
        Dim dtNewDate As Date
        Dim sNewDate As String
        Dim sNewTime As String
        Dim dtRecChargeDate As Date
        Dim dtRecChargeTime As Date
        ' "<-auto->" stands for the current date or time. If either box is empty, dtNewDate keeps
        ' the default Date value.
        If Not (ReceiptDatePicker.Text = "" OrElse txtReceiptTime.Text = "") Then
            dtRecChargeDate = If(ReceiptDatePicker.Text = "<-auto->", Today, DateValue(ReceiptDatePicker.Text))
            dtRecChargeTime = If(txtReceiptTime.Text = "<-auto->", Now, TimeValue(txtReceiptTime.Text))
            dtNewDate = dtRecChargeDate.Add(dtRecChargeTime.TimeOfDay)
        End If
        ' ToTable produces a filtered copy whose rows follow the view's sort, and the loop below
        ' walks them in that order.
        Dim view As New DataView(dtInputs)
        view.RowFilter = "InternalType = 'rectime'"
        view.Sort = "Value"
        tblInputTimes = view.ToTable()
        tblInputTimes.DefaultView.Sort = "Value"
        For Each rwInput As DataRow In tblInputTimes.Rows
            iEntryID = rwInput.Item("EntryID")
            sInternalType = rwInput.Item("InternalType") & ""
            If sInternalType = "rectime" Then
                sNewDate = GetInternalInputValue("recdate", iEntryID)
                If Not IsDate(sNewDate) Then sNewDate = dtNewDate.ToShortDateString
                sNewTime = GetInternalInputValue("rectime", iEntryID)
                If sNewTime = sPrevInputTime Then
                    'make sure that there are unique recording times only per instrument
                    colTimes.Add(sNewTime)
                End If
                sPrevInputTime = sNewTime
            End If
        Next
        Return colTimes
    End Function

    ''' <summary>
    ''' Builds a full date and time for each recording-time input and reports every value for which
    ''' a matching RecordDateTime already exists in Documents.
    ''' </summary>
    Public Function CheckRecordDateTimes() As Collection
        'returns a collection of times that are already in the database
        Dim cmdTimes As New OleDbCommand
        Dim colTimes As New Collection
        Dim iEntryID As Integer
        Dim sInternalType As String
        Dim dtNewDate As Date
        Dim sNewDate As String
        Dim sNewTime As String
        Dim sQuery As String
        Dim dtRecChargeDate As Date
        Dim dtRecChargeTime As Date
        If Not (ReceiptDatePicker.Text = "" OrElse txtReceiptTime.Text = "") Then
            dtRecChargeDate = If(ReceiptDatePicker.Text = "<-auto->", Today, DateValue(ReceiptDatePicker.Text))
            dtRecChargeTime = If(txtReceiptTime.Text = "<-auto->", Now, TimeValue(txtReceiptTime.Text))
            dtNewDate = dtRecChargeDate.Add(dtRecChargeTime.TimeOfDay)
        End If
        ' The shared connection must already be open, because it is used here without being
        ' opened.
        cmdTimes.Connection = SharedConnection
        For Each rwInput As DataRow In dtInputs.Rows
            iEntryID = Val(rwInput.Item("EntryID") & "")
            sInternalType = rwInput.Item("InternalType") & ""
            If sInternalType = "rectime" Then
                sNewDate = GetInternalInputValue("recdate", iEntryID)
                ' Falls back to the receipt date when the input has no valid date of its own.
                If Not IsDate(sNewDate) Then sNewDate = dtNewDate.ToShortDateString
                sNewTime = GetInternalInputValue("rectime", iEntryID)
                ' A missing input time falls back to the receipt time. For example, a blank
                ' recdate with a receipt dated 3/1 at 9:30 and a rectime of "10:15" gives 3/1
                ' 10:15.
                If sNewTime <> "" Then
                    sNewDate = Convert.ToDateTime(sNewDate & " " & sNewTime)
                Else
                    sNewDate = Convert.ToDateTime(sNewDate & " " & dtNewDate.ToShortTimeString)
                End If
                ' In edit mode, documents already tied to this receipt are excluded so that saving
                ' again does not flag its own records.
                If Not bEditMode Then
                    sQuery = "SELECT RecordDateTime FROM Documents WHERE RecordDateTime = ?"
                Else
                    sQuery = "SELECT RecordDateTime FROM Documents WHERE RecordDateTime = ? AND ReceiptID <> " & iReceiptID
                End If
                cmdTimes.CommandText = sQuery
                ' OleDb binds parameters by position, so the list is cleared on each pass to keep
                ' exactly one value for the single "?".
                cmdTimes.Parameters.Clear()
                cmdTimes.Parameters.AddWithValue("?", sNewDate)
                ' ExecuteScalar returns Nothing when no row matches, which IsDate rejects, so only
                ' a found date counts as a clash.
                If IsDate(cmdTimes.ExecuteScalar) Then
                    colTimes.Add(sNewDate)
                End If

            End If
        Next
        cmdTimes.Dispose()

        Return colTimes
    End Function

    ''' <summary>
    ''' Validates, saves, optionally prints the receipt, locks the form and closes it. Unlike
    ''' ProcessReceipt, it does not stamp the time, prompt for document deletion or print labels,
    ''' and a print error is not caught here.
    ''' </summary>
    Public Sub SuspendReceipt()
        bSuspending = True
        If ValidateReceipt() Then
            If SaveReceipt() Then
                If chkPrintReceipt.Checked Then
                    PrintReceipt()
                End If
                SetLockedState(True)
                UpdateToolbar()
                Me.Close()
            End If
        End If
        bSuspending = False
    End Sub

    ''' <summary>
    ''' Walks Document charges in order and keeps a running page total per auto-book in the scratch
    ''' table dtCurrent. It asks GetAutoBook whether that total hits the maximum and stops at the
    ''' first one that does. Two documents in the same book with 3 and 5 pages pass 3 and then 8.
    ''' </summary>
    Public Function AutoBookExceedsMaxPages() As Boolean
        Dim bExceedsMaxPages As Boolean = False
        Dim conCurrent As New OleDbConnection()
        Dim dtCurrent As New DataTable()
        dtCurrent.Columns.Add("BookType")
        dtCurrent.Columns.Add("AutoBook")
        dtCurrent.Columns.Add("Pages")
        conCurrent.ConnectionString = DBConStr
        conCurrent.Open()
        ' Everything GetAutoBook does runs inside this transaction, which is rolled back at the
        ' end so none of its database changes are kept.
        Dim tranCurrent As OleDbTransaction = conCurrent.BeginTransaction()
        For Each row As DataRow In dtCharges.Rows
            If row.Item("EntryType") = "Document" Then
                Dim iEntryID As Integer = row("EntryID")
                ' Val turns a blank or non-numeric page count into 0.
                Dim sPageCount As String = Val(GetInternalInputValue("pages", iEntryID))
                sTypeName = row("Description")
                Dim sCurrentAutoBook = GetBookType(Val(row("InstrumentID") & String.Empty))
                sAutoBook = sCurrentAutoBook
                Dim dtRow = dtCurrent.NewRow
                dtRow("BookType") = sTypeName
                dtRow("AutoBook") = sCurrentAutoBook
                dtRow("Pages") = sPageCount
                dtCurrent.Rows.Add(dtRow)
                Dim iRunningPageCount As Integer = 0
                ' The sum includes the row just added, so the current document's pages are counted
                ' too.
                For Each dr As DataRow In dtCurrent.Rows
                    If dr.Item("AutoBook") = sCurrentAutoBook Then
                        iRunningPageCount += Val(dr("Pages") & String.Empty)
                    End If
                Next dr
                Dim bt As AutoBookInfo = GetAutoBook(row("InstrumentID"), iRunningPageCount, conCurrent, tranCurrent)
                If bt.MaxPagesReached Then
                    bExceedsMaxPages = True
                    Exit For
                End If
            End If
        Next
        tranCurrent.Rollback()
        conCurrent.Close()
        conCurrent.Dispose()
        tranCurrent.Dispose()
        Return bExceedsMaxPages
    End Function

    ''' <summary>
    ''' New receipts, and those resumed from suspension, can have their date and time replaced with
    ''' the server time when the option is on. GetServerDateAndTime is called separately for the
    ''' date and for the time.
    ''' </summary>
    Public Function ProcessReceipt() As Boolean
        If Not bEditMode Or bSuspended Then
            If GetOption("receipttime_on_save") = "yes" Then
                ReceiptDatePicker.Text = DateValue(GetServerDateAndTime).ToShortDateString
                If GetOption("use_long_time_format") = "yes" Then
                    txtReceiptTime.Text = TimeValue(GetServerDateAndTime).ToLongTimeString
                Else
                    txtReceiptTime.Text = TimeValue(GetServerDateAndTime).ToShortTimeString
                End If
                txtReceiptTime.Select()
            End If
        End If
        If ValidateReceipt() Then
            ' Prompts unless the option is exactly "no", so an unset option still prompts.
            If GetOption("prompt_on_void") <> "no" Then
                AskToDeleteDocs()
            End If
            If SaveReceipt() Then
                SetLockedState(True)
                UpdateToolbar()
                ' Print failures are shown and logged but do not undo anything; the function still
                ' returns True because the save succeeded.
                If chkPrintReceipt.Checked And Not My.Computer.Keyboard.ShiftKeyDown Then
                    'do not print receipt if user is holding down Shift key
                    Try
                        PrintReceipt()
                    Catch ex As Exception
                        MessageBox.Show("Unable to print receipt." & Environment.NewLine & Environment.NewLine & "Error details: " & ex.Message, "Print receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        LogEvent("Error printing receipt", ex.Message, EventItemType.Receipt, iReceiptID)
                    End Try
                End If
                If chkPrintLabels.Checked And Not My.Computer.Keyboard.ShiftKeyDown Then
                    'do not print doc labels if user is holding down Shift key
                    Try
                        PrintDocLabels()
                    Catch ex As Exception
                        MessageBox.Show("Unable to print document labels." & Environment.NewLine & Environment.NewLine & "Error details: " & ex.Message, "Print document labels", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        LogEvent("Error printing doc labels", ex.Message, EventItemType.Receipt, iReceiptID)
                    End Try
                End If
                ' Only new receipts trigger check endorsement.
                If bNew = True Then
                    EndorseChecks()
                End If
                Return True
            End If
        End If
        ' Reached when validation or saving fails.
        Return False
    End Function
    ''' <summary>
    ''' For each check payment, asks whether to endorse it and sends validation text containing the
    ''' receipt number. Any exception during the prompt or the send only beeps, and the loop moves
    ''' on to the next payment.
    ''' </summary>
    Public Sub EndorseChecks()
        If GetOptionByWorkstation("print_endorsement") = "yes" Then
            For Each row As DataRow In dtPayments.Rows
                If row.Item("PaymentType") = "Check" Then
                    Try
                        Dim bEndorse = MessageBox.Show("Would you like to endorse check #" & row.Item("Reference") & "?", "Endorse Check", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes
                        If bEndorse Then
                            SendValidationText("#" & txtReceiptNumber.Text.Trim & " For Dep Only Co Recorder")
                        End If
                    Catch ex As Exception
                        Beep()
                    End Try

                End If
            Next

        End If

    End Sub

    Public Sub AskToDeleteDocs()
        ' Does nothing when there are no candidate documents. The instrument name is passed only
        ' when reclassification is enabled, and an empty string is passed otherwise.
        If colDocsToDelete.Count > 0 Then
            Dim frmDocsToDelete As New frmReceiptDeleteDocs
            frmDocsToDelete.Docs = colDocsToDelete
            If GetOption("change_instrument") = "yes" Then
                frmDocsToDelete.sInstrument = GetInstrumentName(GetOption("doc_reclassify_instrument"))
            Else
                frmDocsToDelete.sInstrument = ""
            End If
            frmDocsToDelete.ShowDialog(Me)
            colDocsToDelete = frmDocsToDelete.DocsToDelete
            ' Disposed only after DocsToDelete is read, because forms shown with ShowDialog are
            ' not disposed when closed.
            frmDocsToDelete.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' FieldIDs used: 1 customer name, 2 receipt date and time, 3 charge total, 4 payment added, 5
    ''' payment removed, 6 negative payment added, 7 negative payment removed. It reads through the
    ''' caller's connection and transaction and depends on iReceiptID, ciCustomer and
    ''' dtOriginalPayments.
    ''' </summary>
    Public Sub LookForChanges(con As OleDbConnection, trans As OleDbTransaction)
        'Collect a table of changes
        'where to look for changes:
        'pricing
        '    tables:
        '        receipts
        '        receiptitems
        '        payments
        '    fields:
        '        customers
        '            customername
        '        receipts
        '            receiptdatetime
        '    load receipts
        '        compare each field above
        '        if it has changed, add a change

        Dim cmdCheck As New OleDbCommand
        cmdCheck.Connection = con
        cmdCheck.Transaction = trans

        Dim sql As String = "SELECT * FROM Receipts WHERE ReceiptID = " & iReceiptID
        cmdCheck.CommandText = sql
        ' This reader must be closed before the same command runs its second query.
        Dim readCheck As OleDbDataReader = cmdCheck.ExecuteReader

        colChanges = New Collection
        If readCheck.Read Then
            If readCheck.Item("CustomerName") & "" <> ciCustomer.Name Then
                Dim ec As New EntryChange
                ec.FieldID = 1
                ec.OldValue = readCheck.Item("CustomerName") & ""
                ec.NewValue = ciCustomer.Name
                colChanges.Add(ec)
            End If

            ' Comparing parsed values ignores formatting, so a stored "3/1 9:30:00" equals the
            ' form's "3/1" plus "9:30 AM". The check is skipped when the stored value is not a
            ' date.
            If IsDate(readCheck.Item("ReceiptDateTime")) AndAlso Date.Parse(readCheck.Item("ReceiptDateTime") & "") <> Date.Parse(ReceiptDatePicker.Date & " " & txtReceiptTime.Text) Then

                Dim ec As New EntryChange
                ec.FieldID = 2
                ec.OldValue = readCheck.Item("ReceiptDateTime")
                ec.NewValue = ReceiptDatePicker.Date & " " & txtReceiptTime.Text
                colChanges.Add(ec)
            End If
        End If
        readCheck.Close()

        sql = "SELECT * FROM ReceiptItems WHERE ReceiptID = " & iReceiptID
        cmdCheck.CommandText = sql
        readCheck = cmdCheck.ExecuteReader

        ' Each stored item is compared with every charge row by ReceiptItemID. Charges with no
        ' stored counterpart, and stored items with no charge row, produce no entry here.
        Do While readCheck.Read
            For Each row As DataRow In dtCharges.Rows
                If row.Item("ReceiptItemID") = readCheck.Item("ReceiptItemID") Then

                    If row.Item("Total") <> readCheck.Item("ChargeTotal") Then
                        Dim ec As New EntryChange
                        ec.FieldID = 3
                        ec.ReceiptItemID = row.Item("ReceiptItemID")
                        ' The old total is formatted as currency, while the new value is taken
                        ' from Total as it stands.
                        ec.OldValue = Format(Val(readCheck.Item("ChargeTotal") & ""), "Currency")
                        ec.NewValue = row.Item("Total")
                        colChanges.Add(ec)
                    End If
                End If
            Next

        Loop
        readCheck.Close()
        cmdCheck.Dispose()


        ' Original payments whose PaymentID is missing from the current payments are recorded as
        ' removed. Val maps blank IDs to 0.
        For Each row As DataRow In dtOriginalPayments.Rows
            Dim bFound As Boolean = False
            For Each rowx As DataRow In dtPayments.Rows
                If Val(row.Item("PaymentID") & "") = Val(rowx.Item("PaymentID") & "") Then
                    bFound = True
                    Exit For
                End If

            Next

            If Not bFound Then
                Dim ec As New EntryChange
                ec.ReceiptItemID = 0
                Dim dAmount As Decimal = Val(row.Item("Amount") & "")
                ' A negative amount gets its own FieldID and is stored as its absolute value, so
                ' -25 becomes FieldID 7 with 25 formatted as currency.
                If dAmount < 0 Then
                    ec.FieldID = 7
                    dAmount = Math.Abs(dAmount)
                Else
                    ec.FieldID = 5
                End If
                ec.OldValue = Format(dAmount, "Currency") & " " & row.Item("PaymentType") & " " & row.Item("Reference")
                ec.NewValue = ""
                colChanges.Add(ec)
            End If
        Next

        ' Current payments not found among the originals are recorded as added. A new row with a
        ' blank ID becomes 0 and is reported unless an original payment also has ID 0.
        For Each row As DataRow In dtPayments.Rows
            Dim bFound As Boolean = False
            For Each rowx As DataRow In dtOriginalPayments.Rows
                If Val(rowx.Item("PaymentID") & "") = Val(row.Item("PaymentID") & "") Then
                    bFound = True
                    Exit For
                End If

            Next

            If Not bFound Then
                Dim ec As New EntryChange
                ec.ReceiptItemID = 0
                Dim dAmount As Decimal = Val(row.Item("Amount") & "")
                If dAmount < 0 Then
                    ec.FieldID = 6
                    dAmount = Math.Abs(dAmount)
                Else
                    ec.FieldID = 4
                End If
                ec.OldValue = ""
                ec.NewValue = Format(dAmount, "Currency") & " " & row.Item("PaymentType") & " " & row.Item("Reference")
                colChanges.Add(ec)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Shows "New Receipt" until a real number exists, otherwise the receipt number, and appends "
    ''' *" while bDirty is set.
    ''' </summary>
    Public Sub SetFormCaption()
        If txtReceiptNumber.Text = "<-auto->" Or txtReceiptNumber.Text = "" Then
            Me.Text = "New Receipt" & If(bDirty, " *", "")
        Else
            Me.Text = "Receipt " & txtReceiptNumber.Text
            Me.Text = Me.Text & If(bDirty, " *", "")
        End If
    End Sub

End Class
