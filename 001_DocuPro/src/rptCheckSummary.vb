''' <summary>
''' Fills the report header at start with the county name, the current date and time, and the
''' criteria text set by the caller, then either shades alternate detail rows or shows a divider
''' line, and builds the page and subtotal captions from other text boxes just before they print.
''' </summary>
Public Class rptCheckSummary
    Public CriteriaSelected As String
    Public DoShading As Boolean
    Private mRow As Integer
    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        Line1.Visible = False
        If DoShading Then
            ' mRow counts formatted detail rows, so even rows get gray and odd rows white: for row
            ' 4, 4/2 = 2 equals Int(2), but for row 3, 1.5 differs from 1.
            If (mRow / 2) = Int(mRow / 2) Then
                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Color.White
            End If

        Else
            ' Without shading, the line separates the rows instead.
            Line1.Visible = True
        End If
    End Sub

    Private Sub rptCheckSummary_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        txtCriteria.Text = CriteriaSelected
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub GroupFooter2_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter2.BeforePrint
        lblSubtotal.Text = "Total for " & TextBox4.Text & ":"
    End Sub
End Class
