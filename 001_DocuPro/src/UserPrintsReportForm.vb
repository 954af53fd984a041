''' <summary>
''' The printing statistics window: the pages printed in a date range (UserPrints), each print by
''' user (UserPrintsDetailReport) or the count of prints of each user (UserPrintsSummaryReport).
''' </summary>
Public Class UserPrintsReportForm
    Inherits ReportCriteriaForm

    ''' <summary>
    ''' Index 0 is Summary and index 1 is Detail, in the order AddChoice received them.
    ''' </summary>
    Private ReadOnly cboReport As ComboBox

    Public Sub New()
        Me.Text = "Printing Statistics"
        cboReport = AddChoice("Report:", "Summary", "Detail")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        ' Only index 1 runs the detail report; any other index falls through to the summary.
        If cboReport.SelectedIndex = 1 Then
            ' The ? markers take StartDate and EndDate in order. The LEFT JOIN keeps prints whose
            ' user row is gone, with UserName "".
            Dim dt = ReportTable("SELECT UserPrints.UserPrintID, UserPrints.DateStamp, UserPrints.DocNumber, UserPrints.Page, UserPrints.Workstation, " &
                "ISNULL(Users.UserName, '') AS UserName FROM UserPrints LEFT JOIN Users ON UserPrints.UserID = Users.UserID " &
                "WHERE UserPrints.DateStamp >= ? AND UserPrints.DateStamp <= ? ORDER BY Users.UserName, UserPrints.DateStamp", StartDate, EndDate)
            ' With no rows, the user is told and Nothing means there is no report to preview.
            If dt.Rows.Count = 0 Then NothingFound() : Return Nothing
            PreviewTitle = "Printing Statistics Detail Preview"
            Return New UserPrintsDetailReport With {.DataSource = dt, .CriteriaString = DateCriteria}
        End If
        ' Grouping by name merges prints of missing users into one "" row, and same-named users
        ' into one count.
        Dim sum = ReportTable("SELECT ISNULL(Users.UserName, '') AS UserName, COUNT(UserPrints.UserPrintID) AS PrintCount FROM UserPrints " &
            "LEFT JOIN Users ON UserPrints.UserID = Users.UserID WHERE UserPrints.DateStamp >= ? AND UserPrints.DateStamp <= ? " &
            "GROUP BY Users.UserName ORDER BY Users.UserName", StartDate, EndDate)
        If sum.Rows.Count = 0 Then NothingFound() : Return Nothing
        PreviewTitle = "Printing Statistics Summary Preview"
        Return New UserPrintsSummaryReport With {.DataSource = sum, .CriteriaString = DateCriteria}
    End Function
End Class
