''' <summary>
''' The receipt reports window: the receipts and payments on account of a date range, listed with
''' the detail chosen, and their totals by payment type, account and instrument (ReceiptBuilder
''' fills rptFNRReceipts).
''' </summary>
Public Class frmReceiptReports
    Inherits ReportCriteriaForm

    Private ReadOnly cboDetail As ComboBox
    Private ReadOnly cboSort As ComboBox
    Private ReadOnly chkMemo, chkShading, chkVoid, chkAccrual As CheckBox

    Public Sub New()
        Me.Text = "Receipt Reports"
        cboDetail = AddChoice("Detail:", "Receipt Summary", "Receipt Item Detail", "Payment Detail", "Receipt Item with Document Info", "Receipt Item and Payment")
        cboSort = AddChoice("Sort by:", "Receipt Date", "Receipt Number")
        chkMemo = AddCheck("Show memo")
        chkShading = AddCheck("Shade alternate rows", True)
        chkVoid = AddCheck("Voided receipts only")
        chkAccrual = AddCheck("Accounts on accrual basis")
    End Sub

    ''' <summary>
    ''' Index into the detail choices as listed in the constructor: 0 is the summary, 1 item detail,
    ''' 2 payment detail, 3 document info, 4 items and payments.
    ''' </summary>
    Public Property DetailChoice As Integer
        Get
            Return cboDetail.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            cboDetail.SelectedIndex = value
        End Set
    End Property

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        PreviewTitle = "Receipt Report Preview"
        Dim rpt As New rptFNRReceipts
        ' At most one of these flags is True; index 0, the summary, leaves all four False.
        rpt.ShowDetail = DetailChoice = 1
        rpt.ShowPaymentDetail = DetailChoice = 2
        rpt.ShowDocInfo = DetailChoice = 3
        rpt.ShowItemAndPayment = DetailChoice = 4
        rpt.ShowMemo = chkMemo.Checked
        rpt.DoShading = chkShading.Checked
        rpt.bVoidFilter = chkVoid.Checked
        rpt.CriteriaString = DateCriteria
        ' The builder receives the date range as a receipt ID subquery that includes both ends,
        ' with each date written between <DT> markers.
        Dim builder As New ReceiptBuilder("Receipt Report")
        builder.Report = rpt
        builder.ReceiptSubQuery = "SELECT Receipts.ReceiptID FROM Receipts WHERE Receipts.ReceiptDateTime >= <DT>" & StartDate.ToString("yyyy-MM-dd HH:mm:ss") &
            "</DT> AND Receipts.ReceiptDateTime <= <DT>" & EndDate.ToString("yyyy-MM-dd HH:mm:ss") & "</DT>"
        ' The builder gets the choice's text, while the report flags above use its index.
        builder.DetailsOption = cboDetail.Text
        builder.SortDate = cboSort.SelectedIndex = 0
        builder.SortNumber = cboSort.SelectedIndex = 1
        ' ShowCash and AccrualAcctDetail are always opposite, so exactly one of them is True.
        builder.ShowCash = Not chkAccrual.Checked
        builder.AccrualAcctDetail = chkAccrual.Checked
        builder.VoidFilter = chkVoid.Checked
        builder.Start()
        ' Start fills rpt.dsPrimary. When that is missing or has neither receipts nor payments on
        ' account, the user is told and Nothing is returned instead of a report.
        If rpt.dsPrimary Is Nothing OrElse rpt.dsPrimary.Tables("Receipts").Rows.Count + rpt.dsPrimary.Tables("POAs").Rows.Count = 0 Then
            NothingFound()
            Return Nothing
        End If
        Return rpt
    End Function
End Class
