' Builds a cancelled-titles report for a date range chosen on two pickers and shows it in a
' preview window. On first load it opens the shared titles data connection and sets the event user
' from the current session, unless another caller already did so.
Imports CSA.Titles.Domain

Public Class CanceledTitlesReportForm
    Private _startDate As Date
    Private _endDate As Date

    Private Sub CanceledTitlesReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The check means a connection opened elsewhere is reused as it stands, with its existing
        ' event user.
        If Not CSA.Titles.DataManager.ConnectionInitialized Then
            CSA.Titles.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
            CSA.Titles.Domain.EventManager.CurrentUser = _
                New CSA.Titles.Domain.DocuProUser(CurrentUser.UserName, _
                                                  CurrentUser.UserID, _
                                                  CurrentUser.FullName, _
                                                  CurrentUser.CurrentDept, _
                                                  CurrentUser.CurrentDeptID, _
                                                  CurrentUser.CashDrawerID)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' If either picker's text is empty, no report is built.
        If CancelFromDatePicker.Text = "" Or CancelToDatePicker.Text = "" Then
            MessageBox.Show("Please enter a date range.", "Enter Range")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        DoReport(True)
        Me.Cursor = Cursors.Default
        ' The form is hidden rather than closed, so it stays alive for the preview window it was
        ' passed to.
        Me.Hide()
    End Sub

    Public Sub DoReport(ByVal preview As Boolean)
        Dim arCriteriaString As String = ""
        arCriteriaString = "Cancelled Date Range: " & CancelFromDatePicker.Text & " - " & CancelToDatePicker.Text

        Dim Report As CancelledTitlesReport = New CancelledTitlesReport
        Dim ReportViewer As frmPreview = New frmPreview(Me)
        ' Data and criteria are set before Run so the run uses them.
        Report.DataSource = GetReportData()
        Report.CriteriaString = arCriteriaString
        Report.Run()
        ReportViewer.arView.Document = Report.Document
        ReportViewer.Text = "Cancelled Titles"
        ' The viewer opens as an MDI child of this form's owner, not of this form.
        ReportViewer.MdiParent = Me.Owner
        ReportViewer.Show()
    End Sub

End Class
