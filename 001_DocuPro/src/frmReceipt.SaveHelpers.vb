' Helpers for saving a receipt. They total fees per account for an entry, map receipt items to
' entries, write custom field values, order charges by their Sort column and apply a customer's
' positive on-account balances to the receipt's negative items. They share the form's tables
' dtFees, dtCharges and dtInputs, plus iReceiptID and ciCustomer. The database methods run every
' command on the connection and transaction the caller passes, so a rollback undoes their writes.
' DoDebitPayoff calls GetEntryID, and ClearData rolls back and releases the command, connection
' and transaction held in the form's fields.
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing

Imports System.Drawing.Printing

Imports System.ServiceModel

Imports DocuPro.RecordingModule

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraMessageBox
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports System.Data.SqlTypes


Partial Public Class frmReceipt
    Inherits DocuproFormTemplate

#Region "Public Declarations"

#End Region

#Region "Private Declarations"
    ''' <summary>
    ''' Only ClearData touches these here; it rolls back and releases them.
    ''' </summary>
    Private _commandReference As OleDb.OleDbCommand
    Private _connectionReference As OleDb.OleDbConnection
    Private _transactionReference As OleDb.OleDbTransaction

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' The transaction is rolled back before the command and connection are disposed, because
    ''' rollback needs the connection still open. Each reference is set to Nothing, so a second call
    ''' does nothing. DoEvents lets pending UI messages run first, and GC.Collect runs after the
    ''' disposals.
    ''' </summary>
    Private Sub ClearData()
        Application.DoEvents()
        If Not _transactionReference Is Nothing Then
            _transactionReference.Rollback()
            _transactionReference.Dispose()
            _transactionReference = Nothing
        End If
        If Not _commandReference Is Nothing Then
            _commandReference.Dispose()
            _commandReference = Nothing
        End If
        If Not _connectionReference Is Nothing Then
            _connectionReference.Dispose()
            _connectionReference = Nothing
        End If
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Walks dtFees in its stored order and sums Total over each run of consecutive rows with the
    ''' same AccountID for the entry. Rows for 5,5,7 with totals 10,2,3 give (5,12) and (7,3). Rows
    ''' for the same account that are not adjacent give separate result rows.
    ''' </summary>
    Public Function GetChargeFeesByAccount(ByVal EntryID As Integer) As DataTable

        Dim ci As Integer = Nothing
        Dim cv As Decimal = Nothing
        Dim TmpTbl As DataTable = dtFees.Clone
        ' The sort affects only the returned table's DefaultView; its Rows stay in insertion
        ' order.
        TmpTbl.DefaultView.Sort = "EntryID, AccountID"
        For Each tmprow As DataRow In dtFees.Rows
            If tmprow("EntryID") = EntryID Then
                ' For an Integer, Nothing is 0, so a ci of 0 means no run has started yet. cv is
                ' reset to 0 for each new run.
                If ci = Nothing Then
                    ci = tmprow("AccountID")
                    cv = Nothing
                ElseIf tmprow("AccountID") <> ci Then
                    ' The account changed, so the finished run for the previous account is written
                    ' before a new run starts.
                    Dim trow As DataRow = TmpTbl.NewRow
                    trow("EntryID") = EntryID
                    trow("AccountID") = ci
                    trow("Total") = cv
                    TmpTbl.Rows.Add(trow)
                    ci = tmprow("AccountID")
                    cv = Nothing
                End If
                cv += CDec(tmprow("Total"))
            End If
        Next

        ' one final total to add
        If ci <> Nothing Then
            Dim trow As DataRow = TmpTbl.NewRow
            trow("EntryID") = EntryID
            trow("AccountID") = ci
            trow("Total") = cv
            TmpTbl.Rows.Add(trow)
        End If

        Return TmpTbl
    End Function

    ''' <summary>
    ''' Returns the EntryID of the first dtCharges row whose ReceiptItemID matches, or 0 if none
    ''' does.
    ''' </summary>
    Public Function GetEntryID(ByVal ReceiptItemID As Integer) As Integer

        GetEntryID = Nothing
        For Each tmprow As DataRow In dtCharges.Rows
            If Val(tmprow("ReceiptItemID")) = ReceiptItemID Then
                GetEntryID = Val(tmprow("EntryID"))
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' For each dtInputs row of the entry, finds the custom field linked to its fee input. It then
    ''' updates the document's existing value for that field or inserts a new one. The value travels
    ''' as a positional OLE DB parameter, while the numeric IDs are built into the SQL text.
    ''' </summary>
    Public Sub SaveCustomFieldInputs(ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction, ByVal EntryID As Integer, ByVal DocID As Integer)

        Dim CMD As New OleDb.OleDbCommand
        CMD.Connection = con
        CMD.Transaction = trans
        Dim q As String = ""

        For Each tmprow As DataRow In dtInputs.Rows
            If tmprow("EntryID") = EntryID Then
                Dim sValue As String = tmprow("Value") & ""
                q = "SELECT CustomFieldID FROM FeeInputs WHERE FeeInputID = " & Val(tmprow("FeeInputID") & "")
                CMD.CommandText = q
                ' ExecuteScalar gives Nothing when no row matches; appending "" and applying Val
                ' turn that into 0, so fee inputs without a custom field are skipped.
                Dim iFieldID As Integer = Val(CMD.ExecuteScalar & "")
                If iFieldID > 0 Then
                    q = "SELECT FieldValueID FROM CustomFieldValues WHERE FieldID = " & iFieldID & " AND DocID = " & DocID
                    CMD.CommandText = q
                    Dim iValueID As Integer = Val(CMD.ExecuteScalar & "")
                    ' A value row already present for this field and document is updated in place,
                    ' so each field keeps a single value per document.
                    If iValueID > 0 Then
                        q = "UPDATE CustomFieldValues SET [FieldValue] = ? WHERE FieldValueID = " & iValueID
                    Else
                        q = "INSERT INTO CustomFieldValues ([FieldID], [DocID], [FieldValue]) VALUES (" & iFieldID & ", " & DocID & ", ?)"
                    End If
                    CMD.CommandText = q
                    CMD.Parameters.Clear()
                    CMD.Parameters.AddWithValue("?", sValue)
                    CMD.ExecuteNonQuery()
                    CMD.Parameters.Clear()
                End If
            End If
        Next

        CMD.Dispose()

    End Sub

    ''' <summary>
    ''' Builds a copy of the table ordered by Sort, looking for the values 1 through the row count
    ''' and taking the first row carrying each. Sort values 2,1,3 come out as 1,2,3. A row whose
    ''' Sort is outside that range, or is a second row with the same Sort, is left out.
    ''' </summary>
    Public Function SortCharges(ByVal tbl As DataTable) As DataTable

        Dim RetTbl As New DataTable
        RetTbl = tbl.Clone

        Dim tmprow As DataRow
        Dim trow As DataRow
        Dim n As Integer = Nothing
        For n = 1 To tbl.Rows.Count
            For Each tmprow In tbl.Rows
                If tmprow("Sort") = n Then
                    trow = RetTbl.NewRow
                    trow("EntryID") = tmprow("EntryID")
                    trow("EntryType") = tmprow("EntryType")
                    trow("Description") = tmprow("Description")
                    trow("InstrumentID") = tmprow("InstrumentID")
                    trow("ReceiptItemID") = tmprow("ReceiptItemID")
                    trow("Total") = tmprow("Total")
                    trow("Sort") = tmprow("Sort")
                    trow("DocID") = tmprow("DocID")
                    trow("DocNumber") = tmprow("DocNumber")
                    trow("DepartmentID") = tmprow("DepartmentID")
                    RetTbl.Rows.Add(trow)
                    Exit For
                End If
            Next
        Next

        Return RetTbl

    End Function

    ''' <summary>
    ''' Loads the customer's positive balances per POAReceiptID into dt2 and the receipt's
    ''' non-refund groups with a negative sum into dt. It then pays each group's absolute amount out
    ''' of those balances in order, inserting an 'On Account' transaction per draw that points at
    ''' the POAReceiptID it drew from.
    ''' </summary>
    Public Sub DoDebitPayoff(ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction)

        Dim CMD As New OleDb.OleDbCommand
        Dim q As String
        Dim rdr As OleDb.OleDbDataReader

        Dim dt As New DataTable
        Dim dt2 As New DataTable
        dt.Columns.Add("EntryID")
        dt.Columns.Add("ReceiptItemID")
        dt.Columns.Add("DocumentID")
        dt.Columns.Add("TransactionType")
        dt.Columns.Add("Total")
        dt.Columns.Add("AccountID")
        dt2.Columns.Add("POAReceiptID")
        dt2.Columns.Add("Balance")

        CMD.Connection = con
        CMD.Transaction = trans

        ' get any outstanding debit balances
        Dim iCustID As Integer = ciCustomer.CustomerID
        q = "SELECT Sum(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END) AS Balance, Transactions.POAReceiptID FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Receipts.CustomerID = " & iCustID & " AND Transactions.Void = <FALSE /> AND Transactions.POAReceiptID <> 0 GROUP BY Transactions.POAReceiptID HAVING Sum(CASE WHEN Transactions.TransactionType = 'POA' THEN Transactions.Amount ELSE -(Transactions.Amount) END) > 0"
        CMD.CommandText = SQLCompat(q)
        rdr = CMD.ExecuteReader
        While rdr.Read
            Dim trow As DataRow = dt2.NewRow
            trow("POAReceiptID") = rdr("POAReceiptID") & ""
            trow("Balance") = rdr("Balance") & ""
            dt2.Rows.Add(trow)
        End While
        rdr.Close()

        ' get any transactions in the receipt with negative dollar amounts to be refunded from the balance
        q = "SELECT ReceiptItemID, DocumentID, TransactionType, AccountID, SUM(Amount) AS Total FROM Transactions WHERE ReceiptID = " & iReceiptID & " AND TransactionType <> 'Refund' AND Void = <FALSE /> GROUP BY ReceiptItemID, DocumentID, TransactionType, AccountID HAVING SUM(Amount) < 0"
        CMD.CommandText = SQLCompat(q)
        rdr = CMD.ExecuteReader
        While rdr.Read
            Dim trow As DataRow = dt.NewRow
            trow("ReceiptItemID") = rdr("ReceiptItemID")
            trow("DocumentID") = rdr("DocumentID")
            trow("TransactionType") = rdr("TransactionType")
            trow("Total") = rdr("Total")
            trow("AccountID") = rdr("AccountID")
            ' EntryID comes from the form's dtCharges, and is 0 when the receipt item is not
            ' listed there.
            trow("EntryID") = GetEntryID(Val(trow("ReceiptItemID")))
            dt.Rows.Add(trow)
        End While
        rdr.Close()

        For Each trow As DataRow In dt.Rows
            ' Amounts are taken as positive, so a group total of -40 is paid off as 40.
            Dim amt As Double = Math.Abs((Val(trow("Total") & "")))
            If amt > 0.0 Then
                Dim tt As String = trow("TransactionType")
                Dim a As Integer = Val(trow("AccountID"))
                ' In VB a Dim without an initializer inside a loop body keeps its value between
                ' iterations. idx and rbal therefore carry from one dt row to the next, and a
                ' balance left over by one item is used by the next.
                Dim idx As Integer
                Dim rbal As Decimal
                Dim trow3 As DataRow
                Do
                    ' idx starts at 0, so the first pass loads the first balance. After that the
                    ' loop moves to the next balance whenever the current one is used up. When no
                    ' balances remain, the loop exits and the rest of amt gets no row.
                    If idx = Nothing Or rbal = 0 Then
                        idx += 1
                        If idx <= dt2.Rows.Count Then
                            trow3 = dt2.Rows(idx - 1)
                            rbal = CDbl(trow3("Balance"))
                        Else
                            Exit Do
                        End If
                    End If
                    ' With balances 30 and 50 and an amount of 40: 30 is inserted and amt drops to
                    ' 10. The second balance then covers the 10 and keeps 40 for the next item.
                    If rbal >= amt Then
                        ' this debit covers the amount, from the receipt, so insert a row with 0 balance
                        q = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [RefTransID], [POAReceiptID],[ReceiptVoid], CreatedDateStamp) VALUES (" & iReceiptID & ", " & Val(trow("ReceiptItemID") & "") & ", " & a & ", " & amt & ", " & trow("DocumentID") & ", " & "?, " & "'" & "On Account" & "', " & "0, " & "" & trow3("POAReceiptID") & ", " & "0, " & "'" & Now & "')"
                        CMD.CommandText = q
                        CMD.Parameters.Clear()
                        CMD.Parameters.AddWithValue("?", tt)
                        CMD.ExecuteNonQuery()
                        CMD.Parameters.Clear()
                        rbal -= amt
                        amt = 0.0
                        Exit Do
                    ElseIf rbal > 0 Then
                        ' this debit coveres part of the amount from the receipt, so
                        ' insert a row with greater value than 0 balance, then exit and 
                        ' look for the next payoff debit
                        q = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [RefTransID], [POAReceiptID], CreatedDateStamp) VALUES (" & iReceiptID & ", " & Val(trow("ReceiptItemID") & "") & ", " & a & ", " & rbal & ", " & trow("DocumentID") & ", " & "?, " & "'" & "On Account" & "', " & "0, " & "" & trow3("POAReceiptID") & ", " & "'" & Now & "')"
                        CMD.CommandText = q
                        CMD.Parameters.Clear()
                        CMD.Parameters.AddWithValue("?", tt)
                        CMD.ExecuteNonQuery()
                        CMD.Parameters.Clear()
                        ' The loop goes round again with rbal at 0, which moves it to the next
                        ' balance for the rest of amt.
                        amt -= rbal
                        rbal = Nothing
                    End If
                Loop
            End If
        Next

        CMD.Dispose()

    End Sub

#End Region

#Region "Events"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' The form closes only when ProcessReceipt returns True; otherwise it stays open.
        If ProcessReceipt() Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns the Value of the first dtInputs row whose InternalType equals sType and whose
    ''' EntryID matches. It returns "" when no row matches, and appending "" turns a DBNull value
    ''' into "".
    ''' </summary>
    Public Function GetInternalInputValue(ByVal sType As String, ByVal iEntryID As Integer) As String

        GetInternalInputValue = ""
        For Each tmpRow As DataRow In dtInputs.Rows

            Dim tmp As String = tmpRow.Item("InternalType") & ""
            If tmp = sType And tmpRow.Item("EntryID") = iEntryID Then

                GetInternalInputValue = tmpRow.Item("Value") & ""

                Exit For
            End If

        Next

    End Function

#End Region

End Class
