Imports DataDynamics.ActiveReports

''' <summary>
''' A customer's statement for a period: the balance brought forward, then each receipt of the
''' customer in the period with its charges, payments and the running balance owed, grouped by
''' customer when several customers' statements print together. Balances follow modMain's
''' GetCustomerBalance (receipts on account, not suspended, without voided transactions).
''' </summary>
Public Class rptCustomerStatement
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Customer Statement", 7.5!)
        AddGroup("Customer", "Customer:")
        AddColumn("Date", "ReceiptDateTime", 0, 0.9!, "M/d/yyyy")
        AddColumn("Receipt #", "ReceiptNumber", 0.9!, 1.0!)
        AddColumn("Description", "Description", 1.9!, 2.6!)
        AddColumn("Charges", "Charges", 4.5!, 1.0!, "$#,##0.00", True)
        AddColumn("Payments", "Payments", 5.5!, 1.0!, "$#,##0.00", True)
        AddColumn("Balance", "Balance", 6.5!, 1.0!, "$#,##0.00", True)
    End Sub

    ''' <summary>The customers to state: those with activity in the period or a balance at its end (one customer when customerId is given).</summary>
    Public Shared Function GetCustomers(ByVal fromDate As Date, ByVal toDate As Date, Optional ByVal customerId As Integer = 0) As DataTable
        Dim dt = ReportTable("SELECT CustomerID, Name, Address1, Address2, City, State, Zip, EMail FROM Customers WHERE (? = 0 OR CustomerID = ?) ORDER BY Name", customerId, customerId)
        For Each r In dt.Rows.Cast(Of DataRow).ToList
            Dim id = CInt(r("CustomerID"))
            If customerId = 0 AndAlso GetCustomerBalance(id, toDate) = 0 AndAlso GetLines(id, fromDate, toDate).Rows.Count <= 1 Then r.Delete()
        Next
        dt.AcceptChanges()
        Return dt
    End Function

    ''' <summary>
    ''' One customer's statement lines: "Balance forward" at the start, then a line per receipt
    ''' (Charges, Payments) with the running Balance owed.
    ''' </summary>
    Public Shared Function GetLines(ByVal customerId As Integer, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim rows = ReportTable("SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Type, Receipts.Memo, " &
            "SUM(CASE WHEN Transactions.TransactionType = 'ROA' THEN -(Transactions.Amount) ELSE Transactions.Amount END) AS Amount " &
            "FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " &
            "WHERE Receipts.CustomerID = ? AND Receipts.Type <> 'Suspended' AND Transactions.Void = <FALSE /> AND Transactions.PaymentType <> 'On Account' " &
            "AND Receipts.ReceiptDateTime >= ? AND Receipts.ReceiptDateTime <= ? " &
            "GROUP BY Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Type, Receipts.Memo ORDER BY Receipts.ReceiptDateTime", customerId, fromDate, toDate)
        Dim dt As New DataTable
        dt.Columns.Add("CustomerID", GetType(Integer))
        dt.Columns.Add("Customer", GetType(String))
        dt.Columns.Add("ReceiptDateTime", GetType(Date))
        dt.Columns.Add("ReceiptNumber", GetType(String))
        dt.Columns.Add("Description", GetType(String))
        dt.Columns.Add("Charges", GetType(Decimal))
        dt.Columns.Add("Payments", GetType(Decimal))
        dt.Columns.Add("Balance", GetType(Decimal))
        ' A negative balance is money owed, so the statement shows it the other way round.
        Dim owed As Decimal = -GetCustomerBalance(customerId, fromDate.AddSeconds(-1))
        dt.Rows.Add(customerId, "", fromDate, "", "Balance forward", 0D, 0D, owed)
        For Each r As DataRow In rows.Rows
            Dim amount = CDec(Val(r("Amount") & ""))
            Dim charge = If(amount < 0, -amount, 0D), payment = If(amount > 0, amount, 0D)
            owed += charge - payment
            Dim desc = Trim(r("Type") & If((r("Memo") & "") <> "", ": " & r("Memo"), ""))
            dt.Rows.Add(customerId, "", r("ReceiptDateTime"), r("ReceiptNumber") & "", desc, charge, payment, owed)
        Next
        Return dt
    End Function

    ''' <summary>The statements of the customers (rows of GetCustomers) in one table, the customer's name and address as group.</summary>
    Public Shared Function GetStatements(ByVal customers As DataTable, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
        Dim all As DataTable = Nothing
        For Each c As DataRow In customers.Rows
            Dim ci As New CustomerInfo
            ci.Name = c("Name") & "" : ci.Address1 = c("Address1") & "" : ci.Address2 = c("Address2") & ""
            ci.City = c("City") & "" : ci.State = c("State") & "" : ci.Zip = c("Zip") & ""
            Dim lines = GetLines(CInt(c("CustomerID")), fromDate, toDate)
            For Each l As DataRow In lines.Rows
                l("Customer") = FormatAddress(ci).Replace(vbCrLf, ", ").Replace(vbLf, ", ")
            Next
            If all Is Nothing Then all = lines.Clone
            all.Merge(lines)
        Next
        Return If(all, GetLines(0, fromDate, toDate).Clone)
    End Function

End Class
