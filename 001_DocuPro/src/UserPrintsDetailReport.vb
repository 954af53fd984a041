' Fills the labels of a user-prints report as the report starts and as each page footer and user
' group footer prints, using a stored option, the current clock and caller-supplied criteria text.
Option Strict Off
Option Explicit On

Public Class UserPrintsDetailReport

    ''' <summary>
    ''' Must be set before the report starts, because ReportStart copies it into lblCriteria only
    ''' once.
    ''' </summary>
    Public CriteriaString As String
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub


    Private Sub UserPrintsDetailReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim strCountyName As String

        strCountyName = GetOption("county_name")

        lblCountyName.Text = strCountyName
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")

        lblCriteria.Text = CriteriaString

    End Sub

    Private mRow As Integer = 0


    Private Sub GroupFooter2_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter2.BeforePrint
        lblUserTotal.Text = "Total prints for " & txtUser.Text & ": "
    End Sub


End Class
