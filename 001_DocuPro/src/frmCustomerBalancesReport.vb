''' <summary>Reports > Customer Reports > Balances: the customers' balances as of a date.</summary>
Public Class frmCustomerBalancesReport
    Inherits ReportCriteriaForm

    Friend ReadOnly chkZero As CheckBox
    Friend ReadOnly chkInactive As CheckBox

    Public Sub New()
        Me.Text = "Customer Balances"
        PreviewTitle = "Customer Balances"
        gbDate.Text = "Balances as of"
        ' Balances are taken at a single date, so the start picker is blanked and disabled and
        ' only EndDate feeds the query.
        StartDatePicker.Text = ""
        StartDatePicker.Enabled = False
        chkZero = AddCheck("Include customers with no balance")
        chkInactive = AddCheck("Include inactive customers")
    End Sub

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim data = rptCustomerBalances.GetData(EndDate, chkZero.Checked, chkInactive.Checked)
        If data.Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        ' The criteria line repeats the as-of date in the short date format.
        Return New rptCustomerBalances With {.DataSource = data, .CriteriaString = "Balances as of " & EndDate.ToShortDateString}
    End Function

End Class
