''' <summary>
''' Fills the report header with the caller-set CriteriaString, the county_name option and the
''' current date and time, shades detail rows alternately grey and white, and writes a "Page X of Y"
''' footer from the page and page-count fields.
''' </summary>
Public Class DealersTitleReport

    ''' <summary>
    ''' Counts the detail rows formatted so far. It is never reset, so shading continues across the
    ''' whole run.
    ''' </summary>
    Dim mRow As Integer = 0
    Public CriteriaString As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub CancelledTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCriteria.Text = CriteriaString
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        ' True only for even rows. For example, row 1 gives 0.5 against 0 and stays white, while
        ' row 2 gives 1 against 1 and turns grey.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = System.Drawing.Color.White
        End If

    End Sub

End Class
