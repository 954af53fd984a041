''' <summary>
''' Fills the report header with the caller-set criteria, the county_name option and the current
''' date and time, shades every second detail row gray, and builds a "Page X of Y" footer.
''' </summary>
Public Class ExportedTitlesReport

    Dim mRow As Integer = 0
    ''' <summary>
    ''' Assign this before the report starts, because ReportStart copies it into the criteria label
    ''' only once.
    ''' </summary>
    Public CriteriaString As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " + Me.txtPageCount.Text
    End Sub

    Private Sub ExportedTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Me.lblCriteria.Text = Me.CriteriaString
        Me.lblCountyName.Text = GetOption("county_name")
        Me.lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        ' Even row counts are shaded gray: mRow 2 gives 1, which equals Int(1); mRow 3 gives 1.5
        ' against 1, so that row stays white.
        If mRow / 2 = Int(mRow / 2) Then
            Me.Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = System.Drawing.Color.White
        End If
    End Sub

End Class
