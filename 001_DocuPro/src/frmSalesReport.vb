''' <summary>
''' The sales window: the documents recorded in a date range that carry a consideration (sales),
''' with grantor, grantee and amount, and the total.
''' </summary>
Public Class frmSalesReport
    Inherits ReportCriteriaForm

    Public Sub New()
        Me.Text = "Sales Report"
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        ' Only documents whose Consideration is above zero and whose RecordDateTime falls between
        ' StartDate and EndDate (both ends included) are listed. Each subquery takes the first
        ' party of its PartyType by SortOrder, so a document with several such parties shows one,
        ' and one with none shows null.
        Dim dt = ReportTable("SELECT Documents.DocNumber, Documents.RecordDateTime, Instruments.Name AS Instrument, Documents.Consideration, " &
            "(SELECT TOP 1 PartyName FROM Parties WHERE Parties.DocID = Documents.DocID AND Parties.PartyType = 1 ORDER BY SortOrder) AS Grantor, " &
            "(SELECT TOP 1 PartyName FROM Parties WHERE Parties.DocID = Documents.DocID AND Parties.PartyType = 2 ORDER BY SortOrder) AS Grantee " &
            "FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = <TRUE /> " &
            "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
            "WHERE Documents.Consideration > 0 AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ? ORDER BY Documents.DocNumber", StartDate, EndDate)
        ' When nothing matches, the user is told and no report is returned.
        If dt.Rows.Count = 0 Then NothingFound() : Return Nothing
        PreviewTitle = "Sales Report Preview"
        Return New SalesReport With {.DataSource = dt, .CriteriaString = DateCriteria}
    End Function

    Private Class SalesReport
        Inherits SimpleListReport
        Public Sub New()
            ' The columns' left edges and widths chain together: 0 + 1.0 = 1.0, 1.9, 3.7, 6.2,
            ' 8.7, and 8.7 + 1.3 = 10.0, matching the 10.0 given here.
            MyBase.New("Sales Report", 10.0!)
            AddColumn("Doc #", "DocNumber", 0, 1.0!)
            AddColumn("Recorded", "RecordDateTime", 1.0!, 0.9!, "M/d/yyyy")
            AddColumn("Instrument", "Instrument", 1.9!, 1.8!)
            AddColumn("Grantor", "Grantor", 3.7!, 2.5!)
            AddColumn("Grantee", "Grantee", 6.2!, 2.5!)
            AddColumn("Consideration", "Consideration", 8.7!, 1.3!, "$#,##0.00", True)
            ' The total uses the Consideration column's left edge, width and format, so it lines
            ' up under that column.
            AddTotal("Total:", "Consideration", 8.7!, 1.3!, "$#,##0.00")
        End Sub
    End Class
End Class
