''' <summary>
''' Reports > Dealer's Title Index: the titles issued in a date range whose owner's name matches
''' the dealer entered (the start of the name; blank: all titles), listed by number with the
''' vehicle and a count.
''' </summary>
Public Class DealersTitleReportForm
    Inherits ReportCriteriaForm

    Friend ReadOnly txtDealer As TextBox

    Public Sub New()
        Me.Text = "Dealer's Title Index"
        PreviewTitle = "Dealer's Title Index"
        gbDate.Text = "Issue Date Range"
        StartDatePicker.Text = New Date(Today.Year, Today.Month, 1).ToShortDateString
        txtDealer = AddTextBox("Dealer (owner name begins with):")
    End Sub

    Public Shared Function GetReportData(ByVal fromDate As Date, ByVal toDate As Date, ByVal dealer As String) As DataTable
        Return ReportTable("SELECT Titles.Number, Titles.IssueDate, Titles.OwnerName, Titles.Year, ISNULL(TitleMakes.Name, Titles.Make1) AS Make1, " &
            "ISNULL(TitleBodyTypes.Name, Titles.Body) AS Body, Titles.VIN FROM Titles LEFT JOIN TitleMakes ON TitleMakes.Code = Titles.Make1 " &
            "LEFT JOIN TitleBodyTypes ON TitleBodyTypes.Code = Titles.Body " &
            "WHERE Titles.IssueDate >= ? AND Titles.IssueDate <= ? AND Titles.OwnerName LIKE ? ORDER BY Titles.OwnerName, Titles.Number", fromDate, toDate, dealer & "%")
    End Function

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim data = GetReportData(StartDate, EndDate, txtDealer.Text.Trim)
        If data.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        Return New DealersTitleReport With {.DataSource = data, .CriteriaString = DateCriteria & If(txtDealer.Text.Trim <> "", "   Dealer: " & txtDealer.Text.Trim, "")}
    End Function

End Class
