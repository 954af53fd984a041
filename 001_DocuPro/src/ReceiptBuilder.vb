' Gathers receipt report data from the database into one DataSet and hands it to an ActiveReports
' report. The caller sets ReceiptSubQuery (a SELECT of receipt IDs), Report and the option flags,
' then calls Start, which runs BuildStatement over one OleDb connection. BuildStatement fills
' named tables in a fixed order: receipts, their items, POA/ROA receipts and their items, payment
' lines, totals, and per-account and per-instrument summaries. It computes paid, debited and
' charged amounts row by row and links tables with DataRelations. Every tokenised query passes
' through SQLCompat, and progress goes out through the IProgressable events.
Option Explicit On


Imports DataDynamics.ActiveReports
Imports System.Data.OleDb
Imports DocuPro.TitleProConversion
Imports System.ComponentModel

''' <summary>
''' The public properties are plain holders that BuildStatement reads, so they must all be set
''' before Start is called; BuildStatement is the only method that queries the database.
''' </summary>
Public Class ReceiptBuilder
    Inherits ABuilder
    Implements IProgressable
    ''' <summary>
    ''' ProcessStarting is raised once before any query and ProcessComplete once at the end of
    ''' BuildStatement. ProcessFailed is raised by most query steps when they throw, and the method
    ''' then carries on with whatever the table holds.
    ''' </summary>
    Event ProcessComplete(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
    Event ProcessFailed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
    Event ProcessProgressed(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
    Event ProcessStarting(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting
    Event StepFailed(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed


    ''' <summary>
    ''' Receives the finished DataSet, so it must be set before Start: BuildStatement ends by
    ''' writing the data into it, or into an rptFNRReceipts's own fields.
    ''' </summary>
    Private _report As ActiveReport
    ''' <summary>
    ''' A SQL SELECT returning ReceiptID values. It is pasted verbatim inside IN (...) in most
    ''' queries, so it must be a complete subquery that yields one column of receipt IDs.
    ''' </summary>
    Private _receiptSubQuery As String
    ''' <summary>
    ''' Compared by exact string. Only "Receipt Item with Document Info" selects the item query with
    ''' book, page, grantor, grantee and return-to; any other value, including Nothing, selects the
    ''' plain item query.
    ''' </summary>
    Private _detailOption As String
    ''' <summary>
    ''' BuildStatement overwrites this on every POA/ROA row, so after a run it holds the sum of the
    ''' Applied column. When no POA or ROA receipt is found, it keeps whatever value it had before
    ''' the call.
    ''' </summary>
    Private _totalApplied As Decimal = 0
    ''' <summary>
    ''' Chooses the AccountTotals layout. True gives RecPaid/POAApp/Total per account, merged by
    ''' CombineAccountRows. False gives charge totals per account plus negative-revenue and Accounts
    ''' Receivable rows.
    ''' </summary>
    Private _showCash As Boolean
    ''' <summary>
    ''' Consulted only when SortDate is False; it sorts the Receipts table by zero-padded receipt
    ''' number.
    ''' </summary>
    Private _sortNumber As Boolean
    Private _sortDate As Boolean
    ''' <summary>
    ''' When True, the Instruments table is also grouped by customer name, receipt date-time and
    ''' document number, instead of by description or instrument alone.
    ''' </summary>
    Private _receiptDetail As Boolean
    ''' <summary>
    ''' When True and ReceiptDetail is False, the Instruments table lists only item descriptions
    ''' other than 'Document' and drops the instrument-name half of the union.
    ''' </summary>
    Private _isNonDocument As Boolean
    Private _title As String
    ''' <summary>
    ''' Department filter. A value above zero restricts item-level queries to ReceiptItems of that
    ''' department; zero or less leaves every department in.
    ''' </summary>
    Private _department As Integer
    ''' <summary>
    ''' Read only on the ShowCash = False path; it adds per-account Paid, Debited and Charged values
    ''' computed from non-POA/ROA receipts.
    ''' </summary>
    Private _accrualAcctDetail As Boolean
    ''' <summary>
    ''' Defaults to False, which reports live receipts and their non-void transactions.
    ''' </summary>
    Private _voidFilter As Boolean

    Public Property Report() As ActiveReport
        Get
            Return _report
        End Get
        Set(ByVal Value As ActiveReport)
            _report = Value
        End Set
    End Property
    Public Overloads Property ReceiptSubQuery() As String
        Get
            Return _receiptSubQuery
        End Get
        Set(ByVal Value As String)
            _receiptSubQuery = Value
        End Set
    End Property
    Public Property DetailsOption() As String
        Get
            Return _detailOption
        End Get
        Set(ByVal Value As String)
            _detailOption = Value
        End Set
    End Property
    Public Property TotalApplied() As Decimal
        Get
            Return _totalApplied
        End Get
        Set(ByVal Value As Decimal)
            _totalApplied = Value
        End Set
    End Property
    Public Property ShowCash() As Boolean
        Get
            Return _showCash
        End Get
        Set(ByVal Value As Boolean)
            _showCash = Value
        End Set
    End Property
    Public Property SortNumber() As Boolean
        Get
            Return _sortNumber
        End Get
        Set(ByVal Value As Boolean)
            _sortNumber = Value
        End Set
    End Property
    Public Property SortDate() As Boolean
        Get
            Return _sortDate
        End Get
        Set(ByVal Value As Boolean)
            _sortDate = Value
        End Set
    End Property
    Public Property ReceiptDetail() As Boolean
        Get
            Return _receiptDetail
        End Get
        Set(ByVal Value As Boolean)
            _receiptDetail = Value
        End Set
    End Property
    Public Property IsNonDocument() As Boolean
        Get
            Return _isNonDocument
        End Get
        Set(ByVal Value As Boolean)
            _isNonDocument = Value
        End Set
    End Property
    Public ReadOnly Property Span() As Integer Implements IProgressable.Span
        Get
        End Get
    End Property
    Public ReadOnly Property Title() As String Implements IProgressable.Title
        Get
            Return _title
        End Get
    End Property
    Public Property DeptID() As Integer
        Get
            Return _department
        End Get
        Set(ByVal value As Integer)
            _department = value
        End Set
    End Property
    Public Property AccrualAcctDetail() As Boolean
        Get
            Return _accrualAcctDetail
        End Get
        Set(ByVal value As Boolean)
            _accrualAcctDetail = value
        End Set
    End Property
    Public Property VoidFilter As Boolean
        Get
            Return _voidFilter
        End Get
        Set(ByVal value As Boolean)
            _voidFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Title is set only here and is exposed through IProgressable.Title; the parameterless
    ''' constructor leaves it Nothing.
    ''' </summary>
    Public Sub New(ByVal title As String)
        _title = title
    End Sub
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Runs BuildStatement synchronously on the calling thread and discards its "Finished" result.
    ''' Results reach the caller only through Report and the events.
    ''' </summary>
    Public Sub Start()
        BuildStatement()
    End Sub
    Public Overrides Sub AddOperator(ByVal operatorMethod As DocuPro.ABuilder.CreateDelegateOperator)

    End Sub
    Public Overrides Sub AddOperator(ByVal operatorMethod As String)

    End Sub
    ''' <summary>
    ''' Builds the report DataSet in one pass. Each table is filled through the DataAdapter, then
    ''' extra columns are computed row by row with scalar queries. The table is added to ds under a
    ''' fixed name and, where needed, linked by a DataRelation. The names (Receipts, Items, POAs,
    ''' POAItems, PaymentInfo, POAPayments, Totals, PaymentTypeTotals, AccountTotals, Instruments)
    ''' are the keys the relations and later lookups use, so they must stay as they are. Returns
    ''' "Finished" when it reaches the end.
    ''' </summary>
    Public Overrides Function BuildStatement() As String
        Dim conn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim ds2 As New DataSet
        Dim sql As String = ""
        Dim whereItems As String = ""
        Dim whereIDs As String = ""
        Dim orderBy As String = ""
        Dim receiptIDs As String = ""   'String to hold all of the receiptIDs of the receipts to be gathered - for grouping Transactions
        Dim tbl As New DataTable
        Dim rw As DataRow
        Dim tmpStr As String
        Dim tmpDec As Decimal
        ' Running totals for items with a document number (payTotal, chgTotal, debitTotal) and
        ' without one (the nonDoc set). Only the item loop fills them, and they end up in the
        ' Totals table and the Accounts Receivable row.
        Dim payTotal As Decimal = 0
        Dim chgTotal As Decimal = 0
        Dim debitTotal As Decimal = 0
        Dim nonDocPayTotal As Decimal = 0
        Dim nonDocChgTotal As Decimal = 0
        Dim nonDocDebitTotal As Decimal = 0
        ' Filled by the POA loop; totalPosted and appliedTotal go into Totals, while totalRefunded
        ' is summed later from PaymentTypeTotals.
        Dim totalPosted As Decimal = 0
        Dim appliedTotal As Decimal = 0
        Dim totalRefunded As Decimal = 0
        Dim poaRefunded As Decimal = 0
        Dim oRdr As OleDbDataReader


        Dim iDept As String = ""

        Dim receiptDeptStr As String = ""

        ' A local copy of ReceiptSubQuery, so appending the void clause never changes the property
        ' itself and a second run starts from the caller's text.
        Dim receiptSuspend As String
        Dim voidStatus As Integer = 0
        ' voidFilterStat holds the boolean token that the item and instrument queries compare with
        ' Receipts.Void. Those queries therefore test the receipt's own Void flag in addition to
        ' going through the subquery.
        Dim voidFilterStat As String = ""
        Dim transVoidFilter As String = ""
        Dim dcSql As String = ""

                ' Raised before the connection opens; 100 is passed as the DoWorkEventArgs
                ' argument.
                RaiseEvent ProcessStarting(Me, New DoWorkEventArgs(100))

                ' The clause begins with " AND" so it can be appended straight after another
                ' condition; with DeptID 7 it reads " AND ReceiptItems.DepartmentID = 7". It is
                ' used only in queries that reach ReceiptItems.
                If DeptID > 0 Then receiptDeptStr = " AND ReceiptItems.DepartmentID = " & DeptID

                receiptSuspend = ReceiptSubQuery

                ' Appending to receiptSuspend narrows every later query to voided receipts,
                ' because all of them inline this subquery. For the appended clause to parse,
                ' ReceiptSubQuery must end in a WHERE condition that can reference Receipts.Void.
                ' The later queries then read the voided receipts' items and the transactions
                ' voided with the receipt (ReceiptVoid), rather than the live ones.
                If VoidFilter = True Then
                    voidFilterStat = "<TRUE />"
                    voidStatus = 1
                    receiptSuspend &= " AND Receipts.Void = <TRUE />"
                    transVoidFilter = "Transactions.ReceiptVoid = <TRUE />"
                Else
                    voidFilterStat = "<FALSE />"
                    voidStatus = 0
                    transVoidFilter = "Transactions.Void = <FALSE />"
                End If


                ' Limits the first table to rows of Type 'Receipt'. POA and ROA receipts come
                ' later in their own table, and suspended receipts are left out by the same test.
                whereIDs = "Receipts.ReceiptID IN (" & receiptSuspend & ") AND Receipts.Type = 'Receipt'"

                ' Keeps transactions with no receipt item, plus those whose item belongs to a
                ' selected receipt and, when DeptID is set, to that department. The trailing space
                ' matters because callers append "AND ..." straight after it.
                whereItems = "(ReceiptItemID IS NULL OR ReceiptItemID IN (SELECT ReceiptItemID FROM ReceiptItems WHERE ReceiptID IN (" & receiptSuspend & ")" & receiptDeptStr & ")) "


                ' SortDate takes precedence over SortNumber. With neither set, no ORDER BY is
                ' added and the database's order is used.
                If SortDate Then
                    orderBy = "ReceiptDateTime"
                ElseIf SortNumber Then
                    ' Left-pads the number so text ordering matches numeric ordering up to eight
                    ' digits: '123' becomes '00000123' and sorts before '1000', which becomes
                    ' '00001000'.
                    orderBy = "RIGHT('00000000' + ReceiptNumber,8)"
                End If

                ' The LEFT JOINs keep receipts whose user or cash drawer row is missing, with
                ' UserName or CashDrawer left null.
                sql = "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Type, " & _
                       "Receipts.CustomerID, Receipts.CustomerName, Receipts.Void, Receipts.Memo, CashDrawers.Name AS CashDrawer, " & _
                       "Users.UserName FROM Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID " & _
                       "LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE " & whereIDs & _
                       If(orderBy = "", "", " ORDER BY " & orderBy)

                ' One connection serves every query in the method. It is closed near the end of
                ' the method, or in the fee query's catch before that catch rethrows.
                conn.ConnectionString = modMain.DBConStr
                conn.Open()

                cmd.Connection = conn

                ' cmd is reused for all queries. da.SelectCommand points at this same object, so
                ' later Fill calls run whatever CommandText was last set on cmd.
                cmd.CommandText = SQLCompat(sql)

                Try
                    da.SelectCommand = cmd
                    ' If this fill fails, ProcessFailed is raised and the method continues with an
                    ' empty table, which still receives the computed columns below.
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                ' Columns added by name only are String columns. The decimal totals stored in them
                ' are therefore held as text and converted back with CDec wherever they are
                ' combined.
                tbl.Columns.Add("TotalFees")
                tbl.Columns.Add("TotalPaid")
                tbl.Columns.Add("TotalDebited")
                tbl.Columns.Add("TotalCharged")

                ' Runs four scalar queries per receipt (fees, paid, debited, posted), so the
                ' number of round trips grows with the number of receipts.
                For Each rw In tbl.Rows

                    ' Fees are the Charge transactions for the receipt that transVoidFilter keeps.
                    sql = "SELECT Sum(Amount) FROM Transactions WHERE ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND " & whereItems & "AND PaymentType = 'Charge' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    ' An empty match makes Sum return NULL. Concatenating with "" turns NULL or
                    ' Nothing into "", which maps to 0 below. An error here closes the
                    ' connection and leaves BuildStatement.
                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch
                        conn.Close()
                        conn.Dispose()
                        ' Throw rethrows the original exception after the connection is released,
                        ' so the caller sees the database error itself.
                        Throw
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        ' Math.Abs reports each sum as a positive amount however Transactions
                        ' signs it; for example, -45.00 becomes 45.00.
                        tmpDec = Math.Abs(CDec(tmpStr))
                    End If

                    rw("TotalFees") = tmpDec
                    ' Paid counts everything except fees (Charge), on-account amounts (On
                    ' Account), change given and refunds, for this receipt's transactions that
                    ' pass whereItems.
                    sql = "SELECT Sum(Amount) FROM Transactions WHERE ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND " & whereItems & "AND PaymentType <> 'Charge' " & _
                          "AND PaymentType <> 'On Account' " & _
                          "AND TransactionType <> 'Change' " & _
                          "AND TransactionType <> 'Refund' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = Math.Abs(CDec(tmpStr))
                    End If

                    rw("TotalPaid") = tmpDec

                    ' Debited counts On Account amounts, again without change and refund
                    ' transactions.
                    sql = "SELECT Sum(Amount) FROM Transactions WHERE ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND " & whereItems & "AND PaymentType = 'On Account' " & _
                          "AND TransactionType <> 'Change' " & _
                          "AND TransactionType <> 'Refund' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)

                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = Math.Abs(CDec(tmpStr))
                    End If

                    rw("TotalDebited") = tmpDec
                    ' Charged is what remains of the fees after paid and debited amounts: fees 50,
                    ' paid 30 and debited 15 give charged 5.
                    rw("TotalCharged") = CDec(rw("TotalFees")) - (CDec(rw("TotalPaid")) + CDec(rw("TotalDebited")))

                    sql = "SELECT SUM(Amount) AS Posted FROM Transactions WHERE Transactions.ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND " & whereItems & "AND TransactionType = 'POA' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = CDbl(tmpStr)
                    End If

                Next
                ' The relations below look the table up by the name "Receipts", so the name must
                ' be set before they are added.
                tbl.TableName = "Receipts"
                ds.Tables.Add(tbl)

                ' A fresh DataTable is needed because the old one now belongs to ds, and a
                ' DataTable can belong to only one DataSet.
                tbl = New DataTable

                ' The document-info variant joins a derived table, DocInfo, holding each
                ' document's primary book and page and its SortOrder 1 party of PartyType 1
                ' (Grantor) and PartyType 2 (Grantee). The RIGHT OUTER JOIN keeps receipt items
                ' that have no matching document.
                If DetailsOption = "Receipt Item with Document Info" Then
                    sql = "SELECT ReceiptItems.ReceiptID, ReceiptItems.ReceiptItemID, " & _
                          "ReceiptItems.Description, ReceiptItems.ChargeTotal AS TotalFees, " & _
                          "ReceiptInputs.Value AS Pages, Instruments.Name as Instrument, " & _
                          "Documents.DocNumber, DocInfo.Book, DocInfo.Page, DocInfo.Grantor, " & _
                          "DocInfo.Grantee, DocInfo.ReturnTo " & _
                          "FROM (SELECT Documents_1.DocID, Documents_1.ReturnTo, " & _
                          "Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, " & _
                          "DocInstruments_1.Book, DocInstruments_1.Page, Documents_1.ReceiptID " & _
                          "FROM Documents AS Documents_1 LEFT OUTER JOIN DocInstruments " & _
                          "AS DocInstruments_1 ON Documents_1.DocID = DocInstruments_1.DocID " & _
                          "AND DocInstruments_1.IsPrimary = <TRUE /> " & _
                          "LEFT OUTER JOIN Parties AS Grantors ON Documents_1.DocID = Grantors.DocID " & _
                          "AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 LEFT OUTER JOIN " & _
                          "Parties AS Grantees ON Documents_1.DocID = Grantees.DocID AND " & _
                          "Grantees.PartyType = 2 AND Grantees.SortOrder = 1) AS DocInfo INNER JOIN " & _
                          "Documents ON DocInfo.DocID = Documents.DocID RIGHT OUTER JOIN " & _
                          "ReceiptItems INNER JOIN Receipts ON " & _
                          "ReceiptItems.ReceiptID = Receipts.ReceiptID LEFT OUTER JOIN ReceiptInputs " & _
                          "ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID AND " & _
                          "ReceiptInputs.FeeInputID = 1 LEFT OUTER JOIN DocInstruments ON " & _
                          "ReceiptItems.DocID = DocInstruments.DocID AND " & _
                          "DocInstruments.IsPrimary = <TRUE /> LEFT OUTER JOIN Instruments ON " & _
                          "DocInstruments.InstrumentID = Instruments.InstrumentID ON " & _
                          "Documents.DocID = ReceiptItems.DocID AND " & _
                          "DocInfo.ReceiptID = ReceiptItems.ReceiptID WHERE (ReceiptItems.ReceiptID " & _
                          "IN(" & receiptSuspend & ")) AND (Receipts.Type <> 'Suspended') " & _
                          receiptDeptStr & _
                          "AND Receipts.Void = " & voidFilterStat


                Else
                    ' Both item queries keep items of every receipt type except Suspended. They
                    ' also compare Receipts.Void directly with voidFilterStat, in addition to
                    ' filtering through the subquery.
                    sql = "SELECT ReceiptItems.ReceiptID, ReceiptItems.ReceiptItemID, " & _
                          "ReceiptItems.Description, ReceiptItems.ChargeTotal AS TotalFees, " & _
                          "ReceiptInputs.Value AS Pages, Instruments.Name AS Instrument, " & _
                          "Documents.DocNumber, Documents.DocID " & _
                          "FROM ReceiptItems INNER JOIN Receipts " & _
                          "ON ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                          "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                          "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                          "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                          "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON " & _
                          "DocInstruments.InstrumentID = Instruments.InstrumentID LEFT JOIN Documents " & _
                          "ON ReceiptItems.DocID = Documents.DocID WHERE ReceiptItems.ReceiptID IN (" & _
                          receiptSuspend & ") AND Receipts.Type <> 'Suspended'  " & _
                          receiptDeptStr & _
                          "AND Receipts.Void = " & voidFilterStat

                End If

                cmd.Connection = conn
                cmd.CommandText = SQLCompat(sql)
                ' Debug.WriteLine output appears only in builds that define DEBUG.
                Debug.WriteLine("Receipt Items GROUP BY CHECK: " & SQLCompat(sql))

                Try
                    da.SelectCommand = cmd
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                tbl.Columns.Add("TotalPaid")
                tbl.Columns.Add("TotalCharged")
                tbl.Columns.Add("TotalDebited")

                ' An item whose document has a primary instrument shows the instrument name
                ' instead of its own description; items without one keep theirs.
                For Each rw In tbl.Rows
                    If rw("Instrument") & "" <> "" Then
                        rw("Description") = rw("Instrument")
                    End If
                Next

                ' Item-level amounts come from transactions tied to this exact item and receipt,
                ' so whereItems is not needed. TotalFees here is ReceiptItems.ChargeTotal from the
                ' item query, not a transaction sum.
                For Each rw In tbl.Rows
                    sql = "SELECT Sum(Amount) FROM Transactions WHERE ReceiptItemID = " & rw("ReceiptItemID") & " " & _
                          "AND ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND PaymentType <> 'Charge' " & _
                          "AND PaymentType <> 'On Account' " & _
                          "AND TransactionType <> 'Change' " & _
                          "AND TransactionType <> 'Refund' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)

                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = Math.Abs(CDec(tmpStr))
                    End If

                    rw("TotalPaid") = tmpDec

                    sql = "SELECT Sum(Amount) FROM Transactions WHERE ReceiptItemID = " & rw("ReceiptItemID") & " " & _
                          "AND ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND PaymentType = 'On Account' " & _
                          "AND TransactionType <> 'Change' " & _
                          "AND TransactionType <> 'Refund' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)

                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = Math.Abs(CDec(tmpStr))
                    End If

                    rw("TotalDebited") = tmpDec
                    ' Same rule as for receipts: ChargeTotal 20, paid 12 and debited 0 give
                    ' charged 8.
                    rw("TotalCharged") = CDec(rw("TotalFees")) - (CDec(rw("TotalPaid")) + CDec(rw("TotalDebited")))

                    ' Items are split by whether they have a document number. The two sets of
                    ' running totals feed the Totals table and the Accounts Receivable row.
                    If rw("DocNumber") & "" <> "" Then
                        payTotal = payTotal + CDec(rw("TotalPaid"))
                        chgTotal = chgTotal + CDec(rw("TotalCharged"))
                        debitTotal = debitTotal + CDec(rw("TotalDebited"))
                    Else
                        nonDocPayTotal = nonDocPayTotal + CDec(rw("TotalPaid"))
                        nonDocChgTotal = nonDocChgTotal + CDec(rw("TotalCharged"))
                        nonDocDebitTotal = nonDocDebitTotal + CDec(rw("TotalDebited"))
                    End If
                Next
                tbl.TableName = "Items"
                ds.Tables.Add(tbl)
                ' The relation is added without a foreign-key constraint, so a child ReceiptID
                ' with no parent row, such as an item of a POA receipt, is simply not nested.
                Try
                    ds.Relations.Add("ReceiptItems", ds.Tables("Receipts").Columns("ReceiptID"), ds.Tables("Items").Columns("ReceiptID"), False)
                Catch
                End Try
                tbl = New DataTable
                'Grabbing Receipts of POA type or ROA type
                whereIDs = "Receipts.ReceiptID IN (" & receiptSuspend & ") AND (Receipts.Type = 'POA' OR Receipts.Type = 'ROA')"

                ' POA and ROA receipts always sort by ReceiptNumber, ignoring SortDate and
                ' SortNumber. The INNER JOINs drop any receipt whose user or cash drawer row is
                ' missing.
                sql = "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Type, " & _
                      "Receipts.Memo, Receipts.CustomerName, Receipts.CustomerID, Receipts.Void, CashDrawers.Name AS CashDrawer, " & _
                       "Users.UserName FROM Receipts INNER JOIN Users ON Receipts.UserID = Users.UserID " & _
                      "INNER JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE " & _
                      whereIDs & " ORDER BY ReceiptNumber"

                cmd.CommandText = SQLCompat(sql)
                ' This trace prints the text before SQLCompat, so the placeholder tokens are still
                ' visible in it.
                Debug.WriteLine("Test: " & sql)
                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                ' Posted, Applied and Refunded are String columns, filled per row below.
                tbl.Columns.Add("Posted")
                tbl.Columns.Add("Applied")
                tbl.Columns.Add("Refunded")
                tbl.TableName = "POAs"
                ds.Tables.Add(tbl)

                ' Runs three scalar queries per POA/ROA receipt. Unlike the receipt loop, these
                ' sums keep their sign because there is no Math.Abs, and posted and applied
                ' amounts also feed running totals.
                For Each rw In tbl.Rows
                    'Get orginal posted amount of POA
                    sql = "SELECT SUM(Amount) AS Posted FROM Transactions WHERE Transactions.ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND TransactionType = 'POA' " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try


                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = CDbl(tmpStr)
                    End If

                    rw("Posted") = tmpDec
                    totalPosted = totalPosted + tmpDec

                    'Get amount of POA applied
                    sql = "SELECT SUM(Amount) AS Posted FROM Transactions WHERE Transactions.ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND (PaymentType = 'On Account') " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    Debug.WriteLine("Applied amount: " & SQLCompat(sql))


                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try


                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = CDbl(tmpStr)
                    End If

                    rw("Applied") = tmpDec
                    appliedTotal = appliedTotal + tmpDec
                    ' Writing the property on every row leaves it equal to the final appliedTotal;
                    ' it is later handed to rptFNRReceipts as dAppliedTotal.
                    TotalApplied = appliedTotal

                    'Get amount of POA refunded
                    sql = "SELECT SUM(Amount) AS Refunded FROM Transactions WHERE Transactions.ReceiptID = " & rw("ReceiptID") & " " & _
                          "AND (TransactionType = 'ROA') " & _
                          "AND " & transVoidFilter

                    cmd.CommandText = SQLCompat(sql)
                    Debug.WriteLine("Refunded amount: " & SQLCompat(sql))

                    Try
                        tmpStr = cmd.ExecuteScalar & ""
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try


                    If tmpStr = "" Then
                        tmpDec = 0
                    Else
                        tmpDec = CDbl(tmpStr)
                    End If

                    rw("Refunded") = tmpDec
                    poaRefunded = poaRefunded + tmpDec

                Next

                For Each rw In tbl.Rows
                    ' Builds a comma list of the POA/ROA receipt IDs; for example, rows 5 and 9
                    ' give "5,9".
                    If receiptIDs <> "" Then receiptIDs = receiptIDs & ","
                    receiptIDs = receiptIDs & rw("ReceiptID")
                Next

                ' "-1" keeps the IN list syntactically valid when there are no POA/ROA receipts,
                ' because an empty IN () would not parse.
                If receiptIDs = "" Then receiptIDs = "-1"

                tbl = New DataTable
                ' Lists the On Account transactions of the POA/ROA receipts, summed per receipt,
                ' item, transaction type, instrument and document number.
                sql = "SELECT Transactions.ReceiptID, Transactions.ReceiptItemID, Transactions.TransactionType, " & _
                      "SUM(Transactions.Amount) AS Amount, Instruments.Name AS Instrument, Documents.DocNumber " & _
                      "FROM Transactions LEFT JOIN DocInstruments ON " & _
                      "Transactions.DocumentID = DocInstruments.DocID AND " & _
                      "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON " & _
                      "DocInstruments.InstrumentID = Instruments.InstrumentID LEFT JOIN Documents ON " & _
                      "Transactions.DocumentID = Documents.DocID WHERE Transactions.ReceiptID IN (" & _
                      receiptIDs & ") AND Transactions.PaymentType = 'On Account' " & _
                      "AND " & transVoidFilter & " " & _
                      "GROUP BY Transactions.ReceiptID, Transactions.ReceiptItemID, Transactions.TransactionType, Instruments.Name, Documents.DocNumber"

                cmd.CommandText = SQLCompat(sql)

                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                For Each rw In tbl.Rows
                    ' Rows without an instrument fall back to their TransactionType, so every
                    ' POAItems row has a label.
                    If rw("Instrument") & "" = "" Then
                        rw("Instrument") = rw("TransactionType")
                    End If
                Next

                tbl.TableName = "POAItems"

                Try
                    ds.Tables.Add(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                Try
                    ' This overload also creates a unique constraint on POAs.ReceiptID and a
                    ' foreign key on POAItems. If either cannot be created, the exception is
                    ' swallowed and the two tables stay unlinked.
                    ds.Relations.Add("POAItems", ds.Tables("POAs").Columns("ReceiptID"), ds.Tables("POAItems").Columns("ReceiptID"))
                Catch
                End Try
                tbl = New DataTable
                tbl.TableName = "PaymentInfo"
                ' The four branches are, in order: payments by type and reference, refunds
                ' with a "(Refund)" label when there is no reference, POA refunds with
                ' the sign flipped, and on-account amounts as DebitedAmount. UNION drops rows that
                ' are identical across all columns.
                sql = "SELECT Transactions.ReceiptID, SUM(Amount) AS PaidAmount, SUM(0) AS DebitedAmount, SUM(Amount) AS Total, " & _
                      "CASE WHEN [PaymentReference] IS NULL THEN [PaymentType] ELSE [PaymentType] + ' ' + [PaymentReference] END AS PaymentType " & _
                      "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                      "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") AND " & _
                      whereItems & "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.PaymentType <> 'On Account' " & _
                      "AND Transactions.TransactionType <> 'ROA' " & _
                      "AND Transactions.TransactionType <> 'Refund' " & _
                      "AND " & transVoidFilter & " " & _
                      "GROUP BY Transactions.ReceiptID, PaymentType, PaymentReference " & _
                      "UNION " & _
                      "SELECT Transactions.ReceiptID, SUM(Amount) AS PaidAmount, " & _
                      "SUM(0) AS DebitedAmount, SUM(Amount) AS Total, " & _
                      "CASE WHEN [PaymentReference] IS NULL " & _
                      "THEN [PaymentType] + ' (Refund)' ELSE [PaymentType] + ' ' + [PaymentReference] END AS PaymentType " & _
                      "FROM Transactions " & _
                      "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") AND " & _
                      whereItems & _
                      "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.PaymentType <> 'On Account' " & _
                      "AND Transactions.TransactionType = 'Refund' " & _
                      "AND " & transVoidFilter & " " & _
                      "GROUP BY  Transactions.ReceiptID, PaymentType, PaymentReference " & _
                      "UNION " & _
                      "SELECT Transactions.ReceiptID, SUM(-Amount) AS PaidAmount, " & _
                      "SUM(0) AS DebitedAmount, SUM(-Amount) AS Total, [PaymentType] + ' (POA Refund)' AS PaymentType " & _
                      "FROM Transactions " & _
                      "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") AND " & _
                      whereItems & _
                      "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.TransactionType = 'ROA' " & _
                      "AND " & transVoidFilter & " " & _
                      "GROUP BY Transactions.ReceiptID, PaymentType " & _
                      "UNION " & _
                      "SELECT Transactions.ReceiptID, SUM(0) AS PaidAmount, " & _
                      "SUM(Amount) AS DebitedAmount, SUM(Amount) AS Total, 'On Account' AS PaymentType " & _
                      "FROM Transactions " & _
                      "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") AND " & _
                      whereItems & _
                      "AND Transactions.PaymentType = 'On Account' " & _
                      "AND Transactions.TransactionType <> 'Change' " & _
                      "AND " & transVoidFilter & " GROUP BY Transactions.ReceiptID, PaymentType " & _
                      "ORDER BY PaymentType"

                cmd.CommandText = SQLCompat(sql)

                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                tbl.Columns.Add("ChargedAmount")

                For Each rw In tbl.Rows
                    ' Each UNION branch makes Total equal to either PaidAmount or DebitedAmount,
                    ' with the other at 0, so this works out to 0 on every row. For example, paid
                    ' 40, debited 0 and total 40 give 40 - (40 + 0) = 0.
                    rw("ChargedAmount") = CDec(rw("Total")) - (CDec(rw("PaidAmount")) + CDec(rw("DebitedAmount")))
                Next
                ds.Tables.Add(tbl)

                Try
                    ' No constraints are created, because PaymentInfo rows of POA or ROA receipts
                    ' have no parent in Receipts and would break a foreign key.
                    ds.Relations.Add("PaymentDetails", ds.Tables("Receipts").Columns("ReceiptID"), ds.Tables("PaymentInfo").Columns("ReceiptID"), False)
                Catch
                End Try

                tbl = New DataTable

                ' Returns one row for each POA transaction of the selected receipts; these rows
                ' are later nested under POAs by ReceiptID.
                sql = "SELECT Transactions.ReceiptID, Transactions.Amount, " & _
                      "[PaymentType] + ' ' + [PaymentReference] AS PaymentType " & _
                      "FROM Transactions WHERE Transactions.TransactionType = 'POA' AND " & _
                      "Transactions.ReceiptID IN(" & receiptSuspend & ") " & _
                      "AND " & transVoidFilter

                cmd.CommandText = SQLCompat(sql)

                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                tbl.TableName = "POAPayments"

                ds.Tables.Add(tbl)

                Try
                    ' Like the POAItems relation, this one creates constraints, and a failure
                    ' leaves the tables unlinked without notice.
                    ds.Relations.Add("POAPayments", ds.Tables("POAs").Columns("ReceiptID"), ds.Tables("POAPayments").Columns("ReceiptID"))
                Catch
                End Try

                ' A one-row summary table. TotalRefunded is left empty here and is filled once
                ' PaymentTypeTotals has been read.
                tbl = New DataTable
                tbl.TableName = "Totals"
                tbl.Columns.Add("DocPaid")
                tbl.Columns.Add("DocCharged")
                tbl.Columns.Add("DocDebited")
                tbl.Columns.Add("NonDocPaid")
                tbl.Columns.Add("NonDocCharged")
                tbl.Columns.Add("NonDocDebited")
                tbl.Columns.Add("TotalPosted")
                tbl.Columns.Add("TotalRefunded")
                tbl.Columns.Add("TotalApplied")

                rw = tbl.NewRow
                rw("DocPaid") = payTotal
                rw("DocCharged") = chgTotal
                rw("DocDebited") = debitTotal
                rw("NonDocPaid") = nonDocPayTotal
                rw("NonDocCharged") = nonDocChgTotal
                rw("NonDocDebited") = nonDocDebitTotal
                rw("TotalPosted") = totalPosted
                rw("TotalApplied") = appliedTotal
                tbl.Rows.Add(rw)
                ds.Tables.Add(tbl)

                tbl = New DataTable
                tbl.TableName = "PaymentTypeTotals"
                ' Totals by payment type across all selected receipts, with refunds and POA
                ' refunds as separately labelled rows. Because 'On Account' is already excluded in
                ' the first branch, its final OR condition reduces to leaving out transactions of
                ' Suspended receipts.
                sql = "SELECT SUM(Amount) AS Total, PaymentType " & _
                      "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                      "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") " & _
                      "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.PaymentType <> 'On Account' " & _
                      "AND Transactions.TransactionType <> 'Refund' " & _
                      "AND Transactions.TransactionType <> 'ROA' " & _
                      "AND " & transVoidFilter & " " & _
                      "AND ((PaymentType <> 'On Account' AND Type <> 'Suspended') OR " & _
                      "(PaymentType = 'On Account' AND Type = 'Receipt')) " & _
                      "GROUP BY PaymentType " & _
                      "UNION " & _
                      "SELECT SUM(Amount) AS Total, [PaymentType] + ' (Refund)' AS PaymentType " & _
                      "FROM Transactions WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") " & _
                      "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.TransactionType = 'Refund' " & _
                      "AND " & transVoidFilter & " GROUP BY  PaymentType " & _
                      "UNION " & _
                      "SELECT SUM(-Amount) AS Total, [PaymentType] + ' (POA Refund)' AS PaymentType " & _
                      "FROM Transactions WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") " & _
                      "AND Transactions.PaymentType <> 'Charge' " & _
                      "AND Transactions.TransactionType = 'ROA' " & _
                      "AND " & transVoidFilter & " " & _
                      "GROUP BY PaymentType ORDER BY PaymentType"

                cmd.CommandText = SQLCompat(sql)
                Debug.WriteLine("Payment Type Totals: " & SQLCompat(sql))

                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                ds.Tables.Add(tbl)

                'Pass total refunded to the summary report
                For Each rw In tbl.Rows
                    ' POA refund rows already carry SUM(-Amount), so they add in directly: 'Cash
                    ' (POA Refund)' 35 and 'Check (POA Refund)' 15 give 50.
                    If rw("PaymentType").ToString.Contains("POA Refund") Then
                        totalRefunded = totalRefunded + CDec(rw("Total"))
                    End If
                Next
                ' Rows(0) exists because the Totals table was given its single row above.
                ds.Tables("Totals").Rows(0).Item("TotalRefunded") = totalRefunded

                tbl = New DataTable
                tbl.TableName = "AccountTotals"

                If ShowCash Then
                    ' Two branches are unioned with matching columns, each filling the other's
                    ' amount with CAST(0 AS Float). RecPaid comes from ordinary receipts'
                    ' non-charge, non-change, non-refund, non-zero transactions. POAApp comes from
                    ' POA receipts' transactions other than the POA posting itself. Both are
                    ' limited to accounts of AccountType 1, and Total is a placeholder filled
                    ' after CombineAccountRows.
                    sql = "SELECT SUM(Transactions.Amount) AS RecPaid, CAST(0 AS Float) AS POAApp, " & _
                          "CAST(0 AS Float) AS Total, Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, " & _
                          "Receipts.Type FROM Transactions INNER JOIN Receipts ON " & _
                          "Transactions.ReceiptID = Receipts.ReceiptID LEFT OUTER JOIN Accounts " & _
                          "ON Transactions.AccountID = Accounts.AccountID WHERE " & _
                          "(Transactions.ReceiptID IN (" & receiptSuspend & ")) AND (Transactions.PaymentType <> 'Charge') AND " & whereItems & _
                          "AND (" & transVoidFilter & ") " & _
                          "AND (Transactions.TransactionType <> 'Change') AND (Transactions.TransactionType <> 'Refund')" & _
                          " AND (Transactions.Amount <> 0) AND (Receipts.Type = 'Receipt') AND (Accounts.AccountType = 1)" & _
                          " GROUP BY Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, " & _
                          "Receipts.Type UNION SELECT CAST(0 AS Float) AS RecPaid, " & _
                          "SUM(Transactions.Amount) AS POAApp, CAST(0 AS Float) AS Total, " & _
                          "Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, Receipts.Type " & _
                          "FROM Transactions INNER JOIN Receipts ON " & _
                          "Transactions.ReceiptID = Receipts.ReceiptID INNER JOIN " & _
                          "ReceiptItems ON Transactions.ReceiptItemID = ReceiptItems.ReceiptItemID LEFT OUTER " & _
                          "JOIN Accounts ON Transactions.AccountID = Accounts.AccountID " & _
                          "WHERE (Transactions.PaymentType <> 'Charge') AND (" & transVoidFilter & ") " & _
                          "AND (Transactions.TransactionType <> 'POA') AND (Transactions.ReceiptID IN(" & receiptSuspend & "))" & _
                          " AND (Accounts.AccountType = 1) " & _
                          receiptDeptStr & _
                          " GROUP BY Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, " & _
                          "Receipts.Type HAVING (Receipts.Type = 'POA') AND (SUM(Transactions.Amount) <> 0) " & _
                          "ORDER BY Accounts.SortOrder, AccountNumber, Accounts.Name"
                Else
                    ' Charge transactions with non-zero amounts, totalled per account. AccountID
                    ' is kept so the accrual detail can query each account.
                    sql = "SELECT SUM(Transactions.Amount) AS Total, Transactions.AccountID, " & _
                          "Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, Accounts.AccountType FROM Transactions " & _
                          "LEFT JOIN Accounts ON Transactions.AccountID = Accounts.AccountID " & _
                          "WHERE Transactions.ReceiptID IN (" & receiptSuspend & ") AND " & _
                          whereItems & "AND Transactions.PaymentType = 'Charge' " & _
                          "AND Transactions.TransactionType <> 'Change' " & _
                          "AND Transactions.TransactionType <> 'Refund' " & _
                          "AND " & transVoidFilter & " " & _
                          "AND Transactions.Amount <> 0 GROUP BY Transactions.AccountID, " & _
                          "Accounts.Name, Accounts.AccountNumber, Accounts.SortOrder, Accounts.AccountType ORDER BY " & _
                          "Accounts.SortOrder, Accounts.AccountNumber, Accounts.Name"
                End If

                cmd.CommandText = SQLCompat(sql)
                ' CommandTimeout is in seconds and stays on cmd, so it also applies to every query
                ' run after this point.
                cmd.CommandTimeout = 3000

                Debug.WriteLine("Account Totals: " & SQLCompat(sql))

                Try
                    da.Fill(tbl)
                Catch sqlE As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, sqlE, False))
                End Try

                'Combine the account rows so the first combined report run is correct
                If ShowCash Then tbl = CombineAccountRows(tbl)

                If ShowCash Then
                    For Each rw In tbl.Rows
                        ' Val of the text treats a null amount as 0: RecPaid 120 with POAApp null
                        ' gives Total 120, and RecPaid 120 with POAApp 30 gives 150.
                        Dim _recAmt = New Decimal(Val(rw("RecPaid") & ""))
                        rw("RecPaid") = _recAmt
                        Dim _POAAmt = New Decimal(Val(rw("POAApp") & ""))
                        rw("POAApp") = _POAAmt
                        rw("Total") = _recAmt + _POAAmt
                    Next
                Else
                    tbl.Columns.Add("Paid")
                    tbl.Columns.Add("Debited")
                    tbl.Columns.Add("Charged")

                    For Each rw In tbl.Rows
                        ' Val turns a null AccountID into 0, and Total is shown as a positive
                        ' amount.
                        Dim acctID As Integer = CInt(Val(rw("AccountID") & ""))
                        rw("Total") = Math.Abs(CDbl(rw("Total")))

                        ' When this is off, Paid, Debited and Charged stay DBNull on every row.
                        ' When on, each account gets two scalar queries limited to ordinary
                        ' receipts (POA and ROA excluded), and Charged = Total - (Paid + Debited);
                        ' total 100, paid 60 and debited 25 give 15.
                        If AccrualAcctDetail Then
                            sql = "SELECT SUM(Transactions.Amount) AS Paid FROM Transactions INNER JOIN Receipts " & _
                                  " ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Transactions.ReceiptID IN(" & receiptSuspend & _
                                  ") AND Transactions.AccountID = " & acctID & " AND Transactions.PaymentType <> 'On Account' " & _
                                  "AND Transactions.PaymentType <> 'Charge' AND Transactions.TransactionType " & _
                                  "<> 'Change' AND Transactions.TransactionType <> 'Refund' AND " & transVoidFilter & " AND " & _
                                  "Receipts.Type NOT IN ('POA', 'ROA')"

                            cmd.CommandText = SQLCompat(sql)
                            ' Val of an empty result, meaning no matching transactions, gives 0.
                            tmpDec = New Decimal(Val(cmd.ExecuteScalar & ""))
                            rw("Paid") = tmpDec

                            sql = "SELECT SUM(Transactions.Amount) AS Debited FROM Transactions INNER JOIN Receipts" & _
                                  " ON Transactions.ReceiptID = Receipts.ReceiptID WHERE Transactions.ReceiptID IN(" & receiptSuspend & _
                                  ") AND Transactions.AccountID = " & acctID & " AND Transactions.PaymentType = 'On Account' AND " & _
                                  "Transactions.TransactionType <> 'Change' AND Transactions.TransactionType <> 'Refund' AND " & transVoidFilter & " AND " & _
                                  "Receipts.Type NOT IN ('POA','ROA')"

                            cmd.CommandText = SQLCompat(sql)

                            tmpDec = New Decimal(Val(cmd.ExecuteScalar & ""))
                            rw("Debited") = tmpDec
                            rw("Charged") = Val(rw("Total")) - (Val(rw("Paid")) + Val(rw("Debited")))
                        End If
                    Next

                    ' Payment types flagged NegativeRevenue are appended as extra account rows,
                    ' with their total negated (a 15.00 sum becomes -15.00). Name is the payment
                    ' type and AccountNumber is the type's; AccountID, SortOrder and AccountType
                    ' stay null on these rows.
                    sql = "SELECT SUM(Transactions.Amount) AS Total, Transactions.PaymentType, PaymentTypes.AccountNumber " & _
                          "FROM Transactions INNER JOIN Receipts " & _
                          "ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                          "INNER JOIN PaymentTypes ON " & _
                          "Transactions.PaymentType = PaymentTypes.Name WHERE Transactions.ReceiptID IN(" & receiptSuspend & _
                          ") AND " & _
                          "Transactions.TransactionType <> 'Refund' AND Transactions.TransactionType <> 'ROA' " & _
                          "AND " & transVoidFilter & " AND PaymentTypes.NegativeRevenue = <TRUE /> GROUP BY " & _
                          "Transactions.PaymentType, PaymentTypes.AccountNumber"

                    cmd.CommandText = SQLCompat(sql)

                    Try
                        oRdr = cmd.ExecuteReader
                        Do While oRdr.Read
                            Dim addRow As DataRow = tbl.NewRow
                            addRow("Total") = Val(oRdr("Total") & "") * -1
                            addRow("Name") = oRdr("PaymentType") & ""
                            addRow("AccountNumber") = oRdr("AccountNumber") & ""
                            tbl.Rows.Add(addRow)
                        Loop
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try

                    Try
                        ' If ExecuteReader threw, oRdr can still be Nothing here, so Close is
                        ' wrapped to let the method go on.
                        oRdr.Close()
                    Catch ex As Exception
                    End Try

                    ' Adds one Accounts Receivable row per matching account of AccountType 2. The
                    ' text has no placeholder tokens, so it is used without SQLCompat.
                    sql = "SELECT Accounts.Name, Accounts.AccountNumber FROM Accounts WHERE Accounts.AccountType = 2 AND Accounts.Name = 'Accounts Receivable'"

                    cmd.CommandText = sql

                    Try
                        oRdr = cmd.ExecuteReader
                        Do While oRdr.Read
                            Dim addRow As DataRow
                            addRow = tbl.NewRow
                            ' Receivable equals the posted POA amount minus all charged and all
                            ' debited item amounts: posted 200, charged 40 + 10 and debited 25 + 5
                            ' give 200 - 50 - 30 = 120.
                            addRow("Total") = totalPosted - (nonDocChgTotal + chgTotal) - (nonDocDebitTotal + debitTotal)
                            addRow("Name") = oRdr("Name") & ""
                            addRow("AccountNumber") = oRdr("AccountNumber") & ""
                            tbl.Rows.Add(addRow)
                        Loop
                    Catch ex As Exception
                        RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                    End Try


                    oRdr.Close()

                End If
                ds.Tables.Add(tbl)

                tbl = New DataTable
                If IsNonDocument Then
                    dcSql += "AND ReceiptItems.Description <> 'Document' "
                End If

                ' A two-part UNION: items grouped by their own description (excluding the generic
                ' 'Document' description), and items grouped by their primary instrument's name.
                ' This detailed variant also groups by customer, date-time and document number, so
                ' the same instrument gives separate rows per customer, time and document.
                If ReceiptDetail Then
                    sql = "SELECT ReceiptItems.Description AS Instrument, " & _
                            "Receipts.CustomerName, Receipts.ReceiptDateTime, Documents.DocNumber, " & _
                            "COUNT(ReceiptItems.Description) AS InstrumentCount, " & _
                            "SUM(ReceiptItems.ChargeTotal) AS FeeAmount, " & _
                            "SUM(CASE WHEN ReceiptInputs.Value IS NULL THEN 0 ELSE ReceiptInputs.Value END) AS TotalPages " & _
                            "FROM ReceiptItems INNER JOIN Receipts ON " & _
                            "ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                            "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                            "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                            "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                            "DocInstruments.IsPrimary = <TRUE /> " & _
                            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
                            "Instruments.InstrumentID LEFT JOIN Documents " & _
                            "ON ReceiptItems.DocID = Documents.DocID " & _
                            "WHERE ReceiptItems.ReceiptID IN (" & receiptSuspend & ") " & _
                            "AND Receipts.Type <> 'Suspended' AND ReceiptItems.Description <> 'Document' " & _
                            "AND Receipts.Void = " & voidFilterStat & " " & receiptDeptStr & _
                            "GROUP BY ReceiptItems.Description, Receipts.CustomerName, " & _
                            "Receipts.ReceiptDateTime, Documents.DocNumber " & _
                            "UNION " & _
                            "SELECT Instruments.Name AS Instrument, Receipts.CustomerName, Receipts.ReceiptDateTime, Documents.DocNumber, " & _
                            "COUNT(Instruments.Name) AS InstrumentCount, " & _
                            "SUM(ReceiptItems.ChargeTotal) AS FeeAmount, " & _
                            "SUM(CASE WHEN ReceiptInputs.Value IS NULL THEN 0 ELSE ReceiptInputs.Value END) AS TotalPages " & _
                            "FROM ReceiptItems INNER JOIN Receipts ON " & _
                            "ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                            "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                            "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                            "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                            "DocInstruments.IsPrimary = <TRUE /> " & _
                            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
                            "Instruments.InstrumentID LEFT JOIN Documents " & _
                            "ON ReceiptItems.DocID = Documents.DocID " & _
                            "WHERE ReceiptItems.ReceiptID IN (" & receiptSuspend & ") " & _
                            "AND Receipts.Type <> 'Suspended' AND Instruments.Name IS NOT NULL" & _
                            " AND Receipts.Void = " & voidFilterStat & " " & receiptDeptStr & _
                            "GROUP BY  Instruments.Name, Receipts.CustomerName, " & _
                            "Receipts.ReceiptDateTime, Documents.DocNumber " & _
                            "ORDER BY Instrument, DocNumber"
                Else
                    ' The summary variant gives one row per description and one per instrument
                    ' name; with IsNonDocument only the description half is run.
                    If Not IsNonDocument Then
                        sql = "SELECT ReceiptItems.Description AS Instrument, " & _
                                "COUNT(ReceiptItems.Description) AS InstrumentCount, " & _
                                "SUM(ReceiptItems.ChargeTotal) AS FeeAmount, " & _
                                "SUM(CASE WHEN ReceiptInputs.Value IS NULL THEN 0 ELSE ReceiptInputs.Value END) AS TotalPages " & _
                                "FROM ReceiptItems INNER JOIN Receipts ON " & _
                                "ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                                "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                                "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                                "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                                "DocInstruments.IsPrimary = <TRUE /> " & _
                                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
                                "Instruments.InstrumentID LEFT JOIN Documents " & _
                                "ON ReceiptItems.DocID = Documents.DocID " & _
                                "WHERE ReceiptItems.ReceiptID IN (" & receiptSuspend & ") " & _
                                "AND Receipts.Type <> 'Suspended' AND ReceiptItems.Description <> 'Document'" & _
                                " AND Receipts.Void = " & voidFilterStat & " " & receiptDeptStr & _
                                "GROUP BY ReceiptItems.Description " & _
                                "UNION " & _
                                "SELECT Instruments.Name AS Instrument, " & _
                                "COUNT(Instruments.Name) AS InstrumentCount, " & _
                                "SUM(ReceiptItems.ChargeTotal) AS FeeAmount, " & _
                                "SUM(CASE WHEN ReceiptInputs.Value IS NULL THEN 0 ELSE ReceiptInputs.Value END) AS TotalPages " & _
                                "FROM ReceiptItems INNER JOIN Receipts ON " & _
                                "ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                                "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                                "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                                "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                                "DocInstruments.IsPrimary = <TRUE /> " & _
                                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
                                "Instruments.InstrumentID LEFT JOIN Documents " & _
                                "ON ReceiptItems.DocID = Documents.DocID " & _
                                "WHERE ReceiptItems.ReceiptID IN (" & receiptSuspend & ") " & _
                                "AND Receipts.Type <> 'Suspended' AND Instruments.Name IS NOT NULL" & _
                                " AND Receipts.Void = " & voidFilterStat & " " & receiptDeptStr & _
                                "GROUP BY  Instruments.Name ORDER BY Instrument"
                    Else
                        sql = "SELECT ReceiptItems.Description AS Instrument, " & _
                       "COUNT(ReceiptItems.Description) AS InstrumentCount, " & _
                       "SUM(ReceiptItems.ChargeTotal) AS FeeAmount, " & _
                       "SUM(CASE WHEN ReceiptInputs.Value IS NULL THEN 0 ELSE ReceiptInputs.Value END) AS TotalPages " & _
                       "FROM ReceiptItems INNER JOIN Receipts ON " & _
                       "ReceiptItems.ReceiptID = Receipts.ReceiptID " & _
                       "LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
                       "AND ReceiptInputs.FeeInputID = 1 LEFT JOIN DocInstruments " & _
                       "ON ReceiptItems.DocID = DocInstruments.DocID AND " & _
                       "DocInstruments.IsPrimary = <TRUE /> " & _
                       "LEFT JOIN Instruments ON DocInstruments.InstrumentID = " & _
                       "Instruments.InstrumentID LEFT JOIN Documents " & _
                       "ON ReceiptItems.DocID = Documents.DocID " & _
                       "WHERE ReceiptItems.ReceiptID IN (" & receiptSuspend & ") " & _
                       "AND Receipts.Type <> 'Suspended' AND ReceiptItems.Description <> 'Document' " & _
                       "AND Receipts.Void = " & voidFilterStat & " " & receiptDeptStr & _
                       "GROUP BY ReceiptItems.Description"
                    End If
                End If

                cmd.CommandText = SQLCompat(sql)
                Debug.WriteLine("Instruments :" & SQLCompat(sql))

                Try
                    da.Fill(tbl)
                Catch ex As Exception
                    RaiseEvent ProcessFailed(Me, New RunWorkerCompletedEventArgs(Nothing, ex, False))
                End Try

                ' Lets the Windows message loop run once so the UI can repaint during a long
                ' build; other event handlers may run at this point too.
                System.Windows.Forms.Application.DoEvents()
                tbl.Columns.Add("TotalFees")

                For Each rw In tbl.Rows
                    ' Fees are shown as positive values; FeeAmount is SUM(ChargeTotal) for the
                    ' group, and TotalFees is a String column like the other added columns.
                    rw("TotalFees") = Math.Abs(CDbl(rw("FeeAmount")))
                Next

                tbl.TableName = "Instruments"
                ds.Tables.Add(tbl)

                ' Everything has been read into ds by this point, so the adapter, command and
                ' connection are released before the report receives the data.
                da.Dispose()
                cmd.Dispose()
                conn.Close()
                conn.Dispose()

                ' rptFNRReceipts takes the DataSet and the applied total through its own fields;
                ' any other report receives the DataSet as DataSource.
                If TypeOf Report Is rptFNRReceipts Then
                    Dim frmWnd As rptFNRReceipts = DirectCast(_report, rptFNRReceipts)
                    frmWnd.dAppliedTotal = TotalApplied
                    frmWnd.dsPrimary = ds
                Else
                    _report.DataSource = ds
                End If

                ' Raised whenever BuildStatement reaches this point, including runs where earlier
                ' steps raised ProcessFailed and continued.
                RaiseEvent ProcessComplete(Me, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))

                Return "Finished"

    End Function
    ''' <summary>
    ''' Merges rows that share both AccountNumber and Name, summing Total, POAApp and RecPaid into
    ''' the first such row and keeping rows in first-appearance order. Only those five columns are
    ''' copied, so SortOrder and Type stay DBNull in the result. A row whose AccountNumber or Name
    ''' is null is never matched and stays on its own. Example: ('4000','Fees', RecPaid 100) and
    ''' ('4000','Fees', POAApp 20) become one row with RecPaid 100, POAApp 20.
    ''' </summary>
    Private Function CombineAccountRows(ByVal tbl As DataTable) As DataTable
        Dim resultsTbl As New DataTable

        ' Clone copies only the schema, with no rows, so the result starts empty but with the same
        ' columns.
        resultsTbl = tbl.Clone

        For Each rw As DataRow In tbl.Rows
            Dim added As Boolean = False
            For Each crw As DataRow In resultsTbl.Rows
                If crw("AccountNumber") IsNot DBNull.Value And crw("Name") IsNot DBNull.Value Then
                    If crw("AccountNumber") = rw("AccountNumber") And crw("Name") = rw("Name") Then
                        crw("Total") = CDec(crw("Total")) + CDec(rw("Total"))
                        crw("POAApp") = CDec(crw("POAApp")) + CDec(rw("POAApp"))
                        crw("RecPaid") = CDec(crw("RecPaid")) + CDec(rw("RecPaid"))
                        added = True
                    End If
                End If
            Next
            If Not added Then
                Dim row As DataRow = resultsTbl.NewRow
                row("AccountNumber") = rw("AccountNumber")
                row("Name") = rw("Name")
                row("Total") = rw("Total")
                row("POAApp") = rw("POAApp")
                row("RecPaid") = rw("RecPaid")
                resultsTbl.Rows.Add(row)
            End If
        Next

        Return resultsTbl
    End Function

    ''' <summary>
    ''' Turns placeholder tokens into the active database's syntax. &lt;DT&gt; and &lt;/DT&gt;
    ''' become single quotes for SQL Server and # for Jet (so &lt;DT&gt;date&lt;/DT&gt; becomes
    ''' #date#), and stay as they are in any other mode. &lt;TRUE /&gt;, &lt;FALSE /&gt;,
    ''' &lt;LIKE_ANY /&gt; and &lt;LIKE_SINGLE /&gt; become the matching modMain values in every
    ''' mode. Any query that uses the tokens must pass through here before it runs.
    ''' </summary>
    Private Function SQLCompat(ByVal sql As String) As String
        Dim retSQL As String = sql

        If modMain.DBMode = DataServer.MSSQL Then
            retSQL = retSQL.Replace("<DT>", "'")
            retSQL = retSQL.Replace("</DT>", "'")
        ElseIf modMain.DBMode = DataServer.Jet Then
            retSQL = retSQL.Replace("<DT>", "#")
            retSQL = retSQL.Replace("</DT>", "#")
        End If

        retSQL = retSQL.Replace("<TRUE />", modMain.SQL_TRUE)
        retSQL = retSQL.Replace("<FALSE />", modMain.SQL_FALSE)
        retSQL = retSQL.Replace("<LIKE_ANY />", modMain.SQL_WC_ALL)
        retSQL = retSQL.Replace("<LIKE_SINGLE />", modMain.SQL_WC_CHAR)

        Return retSQL
    End Function
End Class
