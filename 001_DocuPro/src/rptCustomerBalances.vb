Imports DataDynamics.ActiveReports

''' <summary>Customer balances as of a date: each customer with a balance, its credit limit and the amount owed, with the total.</summary>
Public Class rptCustomerBalances
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Customer Balances", 7.5!)
        AddColumn("Customer", "Name", 0, 3.0!)
        AddColumn("Code", "CodeName", 3.0!, 1.2!)
        AddColumn("Credit Limit", "Limit", 4.2!, 1.4!, "$#,##0.00", True)
        AddColumn("Balance", "Balance", 5.8!, 1.7!, "$#,##0.00", True)
        AddTotal("Total:", "Balance", 5.8!, 1.7!, "$#,##0.00")
    End Sub

    ''' <summary>The customers (active ones unless includeInactive) and their balances owed as of the date; zero balances only with includeZero.</summary>
    Public Shared Function GetData(ByVal asOf As Date, ByVal includeZero As Boolean, ByVal includeInactive As Boolean) As DataTable
        Dim dt = ReportTable("SELECT CustomerID, Name, CodeName, ISNULL(Limit, 0) AS Limit, Active FROM Customers ORDER BY Name")
        dt.Columns.Add("Balance", GetType(Decimal))
        For Each r In dt.Rows.Cast(Of DataRow).ToList
            ' A negative balance is money owed.
            r("Balance") = -GetCustomerBalance(CInt(r("CustomerID")), asOf)
            Dim active = (r("Active") & "") = "" OrElse CBool(r("Active"))
            If (Not includeZero AndAlso CDec(r("Balance")) = 0) OrElse (Not includeInactive AndAlso Not active) Then r.Delete()
        Next
        dt.AcceptChanges()
        Return dt
    End Function

End Class
