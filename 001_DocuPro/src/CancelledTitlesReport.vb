' Fills the header with the caller-set criteria, county name and print time, builds a "Page X of
' Y" footer, and stripes detail rows.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Public Class CancelledTitlesReport

    Private mRow As Integer = 0
    Public CriteriaString As String
    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint

        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text

    End Sub

    Private Sub CancelledTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' CriteriaString must be assigned before the report runs, since it is only read here.
        lblCriteria.Text = CriteriaString
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1

        ' mRow counts rows from 1, so even rows are gray: row 2 gives 1 = Int(1), while row 3
        ' gives 1.5 versus 1 and stays white.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220) 'light gray
        Else
            Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub
End Class
