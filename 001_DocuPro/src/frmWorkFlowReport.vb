''' <summary>
''' The workflow statistics window: the count of workflow tasks each user did in a date range
''' (rptWorkFlow reads its own data); with bCurrentUser (My Workflow) only the current user's.
''' </summary>
Public Class frmWorkFlowReport
    Inherits ReportCriteriaForm

    ''' <summary>Set before Show: the report is of the current user only.</summary>
    Public bCurrentUser As Boolean
    Private ReadOnly cboUser As ComboBox
    Private ReadOnly cboTask As ComboBox

    Public Sub New()
        Me.Text = "Workflow Statistics"
        cboUser = AddChoice("User:", "All Users")
        cboTask = AddChoice("Task:", "All Tasks")
    End Sub

    Private Sub frmWorkFlowReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            For Each r As DataRow In ReportTable("SELECT UserName FROM Users WHERE Active = <TRUE /> ORDER BY UserName").Rows
                cboUser.Items.Add(r("UserName") & "")
            Next
            For Each r As DataRow In ReportTable("SELECT TaskName FROM WorkflowTasks WHERE ReportSort IS NOT NULL ORDER BY ReportSort").Rows
                cboTask.Items.Add(r("TaskName") & "")
            Next
        Catch ex As Exception
        End Try
        If bCurrentUser AndAlso CurrentUser IsNot Nothing Then
            Me.Text = "My Workflow Statistics"
            If Not cboUser.Items.Contains(CurrentUser.UserName) Then cboUser.Items.Add(CurrentUser.UserName)
            cboUser.SelectedItem = CurrentUser.UserName
            cboUser.Enabled = False
        End If
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim rpt As New rptWorkFlow
        rpt.sUser = If(bCurrentUser AndAlso CurrentUser IsNot Nothing, CurrentUser.UserName, cboUser.Text)
        rpt.sTask = cboTask.Text
        rpt.CriteriaString = DateCriteria & If(rpt.sUser <> "All Users", "   User: " & rpt.sUser, "") & If(rpt.sTask <> "All Tasks", "   Task: " & rpt.sTask, "")
        rpt.LoadData(StartDate, EndDate)
        PreviewTitle = If(bCurrentUser, "My Workflow Preview", "Workflow Statistics Preview")
        Return rpt
    End Function
End Class
