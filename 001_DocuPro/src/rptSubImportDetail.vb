' ActiveReports subreport that fills its title and shared book and page labels when it starts,
' then counts detail rows as they format so that alternate rows are shaded grey.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class rptSubImportDetail
    Public sTitle As String
    Public ShowHeader As Boolean
    Private mRow As Integer = 0

    Private Sub rptSubImportDetail_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblTitle.Text = sTitle
        BookReportLabel.Text = modMain.BookLabel
        PageReportLabel.Text = modMain.PageLabel
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        ' Even counts shade grey: mRow 2 gives 2/2 = 1 = Int(1); mRow 3 gives 1.5 against 1, so
        ' white.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = Color.White
        End If
    End Sub
End Class
