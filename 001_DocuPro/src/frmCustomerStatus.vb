''' <summary>Reports > Customer List: the customers, active ones or all.</summary>
Public Class frmCustomerStatus
    Inherits ReportCriteriaForm

    Friend ReadOnly chkInactive As CheckBox

    Public Sub New()
        Me.Text = "Customer List"
        PreviewTitle = "Customer List"
        ' The customer list takes no date range, so the date group is hidden.
        gbDate.Visible = False
        chkInactive = AddCheck("Include inactive customers")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim data = rptCustomerList.GetData(chkInactive.Checked)
        If data.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        ' The criteria line follows the same checkbox that GetData was given, so the caption names
        ' the set of customers that was asked for.
        Return New rptCustomerList With {.DataSource = data, .CriteriaString = If(chkInactive.Checked, "All customers", "Active customers")}
    End Function

End Class
