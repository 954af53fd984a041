''' <summary>
''' Fills the header with the county name, run date and time, and criteria when the report starts,
''' and builds the "Page X of Y" footer before each page prints.
''' </summary>
Public Class UserPrintsSummaryReport

    ''' <summary>
    ''' Set this before the report runs, because ReportStart copies it into lblCriteria only once.
    ''' </summary>
    Public CriteriaString As String
    Dim mRow As Integer = 0
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub UserPrintsSummaryReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

End Class
