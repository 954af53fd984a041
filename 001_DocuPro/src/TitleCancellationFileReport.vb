''' <summary>
''' Fills the header labels when the report starts, shades alternate detail rows as they are
''' formatted, and builds the footer's "Page X of Y" text.
''' </summary>
Public Class TitleCancellationFileReport

    ''' <summary>
    ''' Counts the detail rows formatted so far, which decides each row's shade.
    ''' </summary>
    Private mRow As Integer = 0
    Public Property Title As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint

        Me.txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text

    End Sub

    Private Sub CancelledTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        lblCountyName.Text = GetOption("county_name")

        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        ReportTitleLabel.Text = Me.Title

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        mRow = mRow + 1

        ' Even counts get gray: row 2 gives 1 = Int(1), while row 3 gives 1.5 against 1, so it
        ' stays white.
        If (mRow / 2 = Int(mRow / 2)) Then
            Me.Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = Color.White
        End If

    End Sub
End Class
