''' <summary>
''' Lets the user choose a date range and then previews a report of pay-order receipt items:
''' non-void charge transactions on the configured instrument, summed per receipt item and account.
''' The Preview button locks the form and calls DoReport. DoReport calls GetReportData, which fills
''' the grid data and also sets the sCriteria and bPayOrders fields. DoReport then reads those two
''' fields to decide whether to run and show the report or to show a message. The form hides after a
''' preview, and the Activated handler unlocks its controls when it is shown again.
''' </summary>
Public Class frmPayOrderReport
    Private sCriteria As String
    Private bPayOrders As Boolean

    Public Function GetReportData() As DataTable
        Dim cmdAccounts As New OleDb.OleDbCommand
        Dim dtAccounts As New DataTable
        Dim daAccounts As New OleDb.OleDbDataAdapter
        Dim dsAccounts As DataSet
        Dim cnSecond As New OleDb.OleDbConnection
        Dim dEndDate As Date
        Dim dStartDate As Date
        Dim dRowControl As DataRow
        Dim dRecordedAmt As Decimal
        Dim sSQL As String = ""
        Dim payorderinstrument As Integer
        Dim payorder As String
        Dim sCompatSQL As String = ""
        Dim customerinfo1 As CustomerInfo


        dsAccounts = New DataSet
        cnSecond.ConnectionString = DBConStr
        cnSecond.Open()
        ' If neither box holds a valid date, both dates keep the Date default and sCriteria is not
        ' reset, so it keeps any text set by an earlier call.
        If IsDate(StartDatePicker.Text) = True Or IsDate(EndDatePicker.Text) = True Then
            If IsDate(StartDatePicker.Text) = True Then
                dStartDate = DateValue(StartDatePicker.Text)
            Else
                ' A missing start date becomes a very early date, so the range is open at the
                ' start. A missing end date becomes today.
                dStartDate = DateValue("1/1/1700")
            End If

            If IsDate(EndDatePicker.Text) = True Then
                dEndDate = DateValue(EndDatePicker.Text)
            Else
                dEndDate = Now.Date
            End If

            ' Moves the end to the last second of its day so receipts from that whole day are
            ' included. For example, 3/5 becomes 3/6 00:00:00, then 3/5 23:59:59.
            dEndDate = DateAdd(DateInterval.Day, 1, dEndDate)
            dEndDate = DateAdd(DateInterval.Second, -1, dEndDate)

            ' After that shift the start and end share a calendar date only when one day was
            ' chosen, and then a single date is printed.
            If DateValue(dStartDate) = DateValue(dEndDate) Then
                sCriteria = "Date: " & dStartDate.ToShortDateString
            Else
                sCriteria = "Date Range: " & dStartDate.ToShortDateString & " - " & dEndDate.ToShortDateString
            End If
        End If
        payorder = GetOption("pay_order_inst") & ""
        ' Val gives 0 when the option is missing or not numeric, so the query then matches
        ' instrument ID 0.
        payorderinstrument = Val(GetOption("pay_order_inst") & "")
        If payorder = "" Then payorder = "Pay order"  'use pay_order_inst option if it exists


        ' Sums charge amounts per receipt item and account, skipping void transactions and void
        ' receipts. The instrument and date filters are in HAVING, on grouped columns. The query
        ' text holds <FALSE /> and <DT> markers and is passed through SQLCompat before it runs.
        sSQL = "SELECT Receipts.ReceiptNumber, Receipts.ReceiptDateTime, " & _
        "Receipts.CustomerName, Receipts.CustomerAdd1, Receipts.CustomerAdd2, " & _
        "Receipts.CustomerCity, Receipts.CustomerState, Receipts.CustomerZip, " & _
        "ReceiptItems.InstrumentID, ReceiptItems.Description, Accounts.AccountNumber, " & _
       "Transactions.ReceiptItemID, SUM(Transactions.Amount) " & _
        "AS Amount FROM Transactions INNER JOIN ReceiptItems ON " & _
        "Transactions.ReceiptItemID = ReceiptItems.ReceiptItemID INNER JOIN " & _
        "Receipts ON Transactions.ReceiptID = Receipts.ReceiptID AND " & _
        "Transactions.Void = <FALSE /> INNER JOIN Accounts ON Transactions.AccountID = " & _
        "Accounts.AccountID WHERE (Transactions.PaymentType = 'Charge') AND " & _
        "(Receipts.Void = <FALSE />) GROUP BY Receipts.ReceiptNumber, " & _
        "Receipts.ReceiptDateTime, Receipts.CustomerName, Receipts.CustomerAdd1, " & _
        "Receipts.CustomerAdd2, Receipts.CustomerCity, Receipts.CustomerState, " & _
        "Receipts.CustomerZip, ReceiptItems.Description, " & _
        "ReceiptItems.InstrumentID, Accounts.AccountNumber, Transactions.ReceiptItemID " & _
        "HAVING (ReceiptItems.InstrumentID = " & payorderinstrument & ") and " & _
        "(Receipts.ReceiptDateTime >= <DT>" & dStartDate.ToString() & "</DT> AND Receipts.ReceiptDateTime <= <DT> " & dEndDate.ToString() & "</DT>) " & _
        "ORDER BY Receipts.ReceiptNumber, Receipts.ReceiptDateTime"
        cmdAccounts.Connection = cnSecond
        cmdAccounts.CommandText = SQLCompat(sSQL)
        System.Diagnostics.Debug.WriteLine(SQLCompat(sSQL))
        daAccounts.SelectCommand = cmdAccounts
        daAccounts.Fill(dtAccounts)
        ' DoReport reads this flag after the call, so it must be set here, before returning.
        bPayOrders = (dtAccounts.Rows.Count > 0)

        Application.DoEvents()
        ' These columns are added with no type, so they hold strings. PayAmount is therefore the
        ' text of the value.
        dtAccounts.Columns.Add("FullCustomerInfo")
        dtAccounts.Columns.Add("PayAmount")
        For Each dRowControl In dtAccounts.Rows
            customerinfo1 = New CustomerInfo()
            customerinfo1.Name = dRowControl("CustomerName") & ""
            customerinfo1.Address1 = dRowControl("CustomerAdd1") & ""
            customerinfo1.Address2 = dRowControl("CustomerAdd2") & ""
            customerinfo1.City = dRowControl("CustomerCity") & ""
            customerinfo1.State = dRowControl("CustomerState") & ""
            customerinfo1.Zip = dRowControl("CustomerZip") & ""
            dRowControl("FullCustomerInfo") = FormatAddress(customerinfo1)

            ' A null sum becomes an empty string, which Val reads as 0. Abs shows charges as
            ' positive, so -25.5 is shown as 25.5.
            dRecordedAmt = Val(dRowControl("Amount") & "")
            dRowControl("PayAmount") = System.Math.Abs(dRecordedAmt)
        Next
        cmdAccounts.Dispose()
        cnSecond.Close()
        cnSecond.Dispose()


        Return dtAccounts
    End Function
    ''' <summary>
    ''' GetReportData must run before sCriteria and bPayOrders are read, because it is the method
    ''' that sets them.
    ''' </summary>
    Public Sub DoReport(ByVal Preview As Boolean)
        Dim rptDailyJournal As New rptPayOrders()
        Dim frmPreviewRpt As New frmPreview(Me)
        ' Uses the instrument name in the window title and the message when the option maps to a
        ' name, and otherwise falls back to the words "pay order".
        Dim payorderinst As String = GetPayOrderInstrumentName(Val(GetOption("pay_order_inst") & ""))

        rptDailyJournal.DataSource = GetReportData()
        rptDailyJournal.CriteriaString = sCriteria
        If bPayOrders = True Then
            rptDailyJournal.Run()
            Application.DoEvents()
            frmPreviewRpt.arView.Document = rptDailyJournal.Document
            If payorderinst = "" Then
                frmPreviewRpt.Text = "Pay Order Preview"
            Else
                frmPreviewRpt.Text = Trim(payorderinst) & " Preview"
            End If

            ' The preview window opens inside the owner of this form, which acts as its MDI
            ' parent.
            frmPreviewRpt.MdiParent = Me.Owner
            frmPreviewRpt.Show()
        Else
            If payorderinst = "" Then
                MessageBox.Show("There are no items classified as pay order in the selected date range.")
            Else
                MessageBox.Show("There are no items classified as " & payorderinst & " in the selected date range.")
            End If
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub StartDatePicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartDatePicker.Leave
        StartDatePicker.Text = AutoFormatDate(StartDatePicker.Text)
    End Sub

    Private Sub EndDatePicker_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndDatePicker.LostFocus
        EndDatePicker.Text = AutoFormatDate(EndDatePicker.Text)
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Only the start date is required. An empty end date means today in GetReportData.
        If StartDatePicker.Text = "" Then
            MessageBox.Show("Please enter a date range")
            StartDatePicker.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The controls are disabled while the report builds. They are enabled again when the form
        ' is next activated.
        SetFormLockState(True)
        DoReport(True)
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        ' Hides the form instead of closing it, so the chosen dates are still there if the form is
        ' reopened.
        Me.Hide()
    End Sub
    Public Sub SetFormLockState(ByVal Locked As Boolean)
        gbDate.Enabled = Not Locked
        btnCancel.Enabled = Not Locked
        btnPreview.Enabled = Not Locked
        Application.DoEvents()
    End Sub

    Private Sub frmPayOrderReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SetFormLockState(False)
    End Sub

    Private Sub frmPayOrderReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the window title the same way DoReport names the preview window.
        Dim payorderinst As String = GetPayOrderInstrumentName(Val(GetOption("pay_order_inst") & ""))
        If payorderinst = "" Then
            Me.Text = "Pay Order Report"
        Else
            Me.Text = Trim(payorderinst) & " Report"
        End If
    End Sub
End Class
