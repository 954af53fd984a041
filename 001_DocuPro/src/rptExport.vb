''' <summary>
''' Fills the report's header and footer from public fields, a stored county name and the current
''' time. Set CriteriaString, ExportPath and fileType before the report starts, because ReportStart
''' copies them into labels only once.
''' </summary>
Public Class rptExport
    Private mRow As Integer = 0
    Public CriteriaString As String
    Public ExportPath As String
    ''' <summary>
    ''' Shown in the column label, so the default gives "# of Tif Files".
    ''' </summary>
    Public fileType As String = "Tif"

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Built from the page fields each time the footer prints, for example "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptExport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        lblCriteria.Text = ExportPath
        txtCriteria.Text = CriteriaString
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        FileTypeLabel.Text = "# of " & fileType & " Files"
    End Sub

End Class
