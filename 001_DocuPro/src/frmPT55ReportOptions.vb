''' <summary>
''' Reports > PT-55 Report: the PT-55 documents recorded in a date range, previewed as the PT-55
''' report, and Export, which writes the month of the start date as the state's PT-55 CSV file
''' (modMain's ExportPT55) into the PT55 folder of the resource path.
''' </summary>
Public Class frmPT55ReportOptions
    Inherits ReportCriteriaForm

    Private WithEvents btnExport As New Button With {.Text = "Export Month...", .AutoSize = True}

    Public Sub New()
        Me.Text = "PT-55 Report"
        PreviewTitle = "PT-55 Report"
        StartDatePicker.Text = New Date(Today.Year, Today.Month, 1).ToShortDateString
        OptionsPanel.Controls.Add(btnExport)
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim data = rptPT55.GetData(StartDate, EndDate)
        If data.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        Return New rptPT55 With {.DataSource = data, .CriteriaString = DateCriteria}
    End Function

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExport.Click
        Dim month = If(IsDate(StartDatePicker.Text), StartDate, Today)
        If MessageBox.Show("Export the PT-55 records of " & month.ToString("MMMM yyyy") & "?", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> DialogResult.OK Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            ExportPT55(month.Month, month.Year)
            MessageBox.Show("The PT-55 export was written to the PT55 folder of the resource path.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("The export failed: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
