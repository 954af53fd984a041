''' <summary>
''' Fills the report header from the county_name option, the current date and time, and the
''' caller-set CriteriaString, which with the other public flags must be set before the report
''' starts. When NoResults is set, it hides the group and detail sections and shows only a no-data
''' label. Detail rows take alternating gray and white backgrounds by a running row count when
''' DoShading is set.
''' </summary>
Public Class rptFNRItemDetail
    Public CriteriaString As String
    Public DoShading As Boolean
    Public NoResults As Boolean
    Public receiptSummary As Boolean
    Public instrumentSummary As Boolean
    Private mRow As Integer = 0

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' For example, txtPage "3" and txtPageCount "7" give "Page 3 of 7".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptFNRItemDetail_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        txtCriteria.Text = CriteriaString
        If NoResults = True Then
            PageHeader1.Height = 2
            lblNoData.Visible = True
            lblNoData.Top = 1.5
            GroupHeader1.Visible = False
            Detail1.Visible = False
            GroupFooter1.Visible = False
        End If

    End Sub


    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' mRow is never reset, so the shading alternates across group boundaries.
        mRow = mRow + 1
        Line2.Visible = False
        If DoShading Then
            ' Even rows are gray: row 4 gives 2 = Int(2), while row 3 gives 1.5 against Int 1, so
            ' it is white.
            If (mRow / 2) = Int(mRow / 2) Then
                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Color.White

            End If
        Else
            Line1.Visible = True
        End If
    End Sub

    Private Sub GroupFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.BeforePrint

    End Sub

    Private Sub GroupHeader2_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader2.BeforePrint
        lblTotal.Text = "Total fees for " & txtInst.Text & ":"
    End Sub

End Class
