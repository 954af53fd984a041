''' <summary>The party lookup list (PartyLookup): code, name and address of each stored party.</summary>
Public Class rptPartyLookupList
    Inherits SimpleListReport

    ''' <summary>
    ''' The three columns run from 0 to 7.5, which fills the width passed to the base.
    ''' </summary>
    Public Sub New()
        MyBase.New("Party Lookup List", 7.5!)
        AddColumn("Code", "PartyCode", 0, 0.9!)
        AddColumn("Name", "PartyName", 0.9!, 2.6!)
        AddColumn("Address", "Address", 3.5!, 4.0!)
        AddTotal("Parties:", "", 0.9!, 0.6!, "", DataDynamics.ActiveReports.SummaryFunc.Count)
    End Sub

    ''' <summary>
    ''' This must be called before the report runs, because it builds the table and sets DataSource.
    ''' The city line is "City, State Zip", or "City Zip" when State is blank, and blank address
    ''' parts are skipped.
    ''' </summary>
    Public Sub PrepareReport()
        Dim dt = ReportTable("SELECT PartyCode, PartyName, Address1, Address2, City, State, Zip FROM PartyLookup ORDER BY PartyName")
        dt.Columns.Add("Address")
        For Each r As DataRow In dt.Rows
            Dim city = Trim(r("City") & "" & If(r("State") & "" <> "", ", " & r("State"), "") & " " & r("Zip"))
            r("Address") = String.Join(", ", New String() {r("Address1") & "", r("Address2") & "", city}.Where(Function(x) x.Trim() <> ""))
        Next
        DataSource = dt
    End Sub
End Class
