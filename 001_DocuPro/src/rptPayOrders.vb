''' <summary>
''' Pay orders: the charged receipt items of the pay-order instrument in a date range
''' (frmPayOrderReport.GetReportData: ReceiptNumber, ReceiptDateTime, FullCustomerInfo,
''' Description, AccountNumber, PayAmount), with a count and a total.
''' </summary>
Public Class rptPayOrders
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("Pay Orders", 7.5!)
        AddColumn("Receipt #", "ReceiptNumber", 0, 0.8!)
        AddColumn("Date", "ReceiptDateTime", 0.8!, 0.9!, "M/d/yyyy")
        AddColumn("Pay To", "FullCustomerInfo", 1.7!, 2.4!).MultiLine = True
        AddColumn("Description", "Description", 4.1!, 1.5!)
        AddColumn("Account #", "AccountNumber", 5.6!, 0.9!)
        AddColumn("Amount", "PayAmount", 6.5!, 1.0!, "$#,##0.00", True)
        AddTotal("Count:", "", 1.7!, 0.5!, "", DataDynamics.ActiveReports.SummaryFunc.Count)
        AddTotal("Total:", "PayAmount", 6.5!, 1.0!, "$#,##0.00")
        AddHandler ReportStart, AddressOf rptPayOrders_ReportStart
    End Sub

    ''' <summary>The title names the pay-order instrument (option pay_order_inst) when it has a name.</summary>
    Private Sub rptPayOrders_ReportStart(ByVal sender As Object, ByVal e As EventArgs)
        Dim name As String = (GetPayOrderInstrumentName(Val(GetOption("pay_order_inst") & "")) & "").Trim()
        lblTitle.Text = If(name = "", "Pay Orders", name & " Report")
    End Sub
End Class
