Imports DataDynamics.ActiveReports

''' <summary>The customer list: name, code, address, e-mail, status (active, debit) and credit limit, with a count.</summary>
Public Class rptCustomerList
    Inherits SimpleListReport

    ''' <summary>
    ''' Each column starts where the previous one ends (0, 2.3, 3.2, 6.2, 8.1, 9.0), and the last
    ''' ends at 10.0, which fills the width passed to the base.
    ''' </summary>
    Public Sub New()
        MyBase.New("Customer List", 10.0!)
        AddColumn("Customer", "Name", 0, 2.3!)
        AddColumn("Code", "CodeName", 2.3!, 0.9!)
        AddColumn("Address", "Address", 3.2!, 3.0!)
        AddColumn("E-mail", "EMail", 6.2!, 1.9!)
        AddColumn("Status", "Status", 8.1!, 0.9!)
        AddColumn("Limit", "Limit", 9.0!, 1.0!, "$#,##0.00", True)
        ' The count of rows is taken on the Name field but printed in the Code column's slot.
        AddTotal("Customers:", "Name", 2.3!, 0.9!, "", SummaryFunc.Count)
    End Sub

    ''' <summary>
    ''' Returns the customers by name, each with its Address and Status text built from the raw
    ''' columns, and drops inactive customers unless includeInactive is set.
    ''' </summary>
    Public Shared Function GetData(ByVal includeInactive As Boolean) As DataTable
        Dim dt = ReportTable("SELECT CustomerID, Name, CodeName, Address1, Address2, City, State, Zip, EMail, Active, Debit, ISNULL(Limit, 0) AS Limit FROM Customers ORDER BY Name")
        dt.Columns.Add("Address", GetType(String))
        dt.Columns.Add("Status", GetType(String))
        ' The loop runs over a copied list because rows are deleted inside it. AcceptChanges then
        ' removes the deleted rows before the table is returned.
        For Each r In dt.Rows.Cast(Of DataRow).ToList
            ' A null or empty Active value counts as active.
            Dim active = (r("Active") & "") = "" OrElse CBool(r("Active"))
            If Not includeInactive AndAlso Not active Then
                r.Delete()
                Continue For
            End If
            ' The parts are joined with ", " and blank ones are skipped, so "1 Elm St", "" and
            ' "Town ST 12345" become "1 Elm St, Town ST 12345".
            r("Address") = String.Join(", ", {r("Address1") & "", r("Address2") & "", Trim(r("City") & " " & r("State") & " " & r("Zip"))}.Where(Function(s) s.Trim <> ""))
            ' The result is "Active" or "Inactive", with ", Debit" added only when Debit is
            ' present and true.
            r("Status") = If(active, "Active", "Inactive") & If((r("Debit") & "") <> "" AndAlso CBool(r("Debit")), ", Debit", "")
        Next
        dt.AcceptChanges()
        Return dt
    End Function

End Class
