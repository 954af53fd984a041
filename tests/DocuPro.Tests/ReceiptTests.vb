Imports Xunit

' Cashiering: the receipt window as modMain.NewReceipt and OpenReceipt open it (behind the "RC"
' licence, so opened directly), its item, payment, void and warning dialogs answered as a user would.
Public Class ReceiptTests

    ' Instruments and fee structures as Manage > Instrument Types / Fee Structures write them; a
    ' fee input "Pages" whose code the formulas name.
    Private Shared Sub AddInstruments()
        ' Each table starts empty, so every row here is assumed to get ID 1; the foreign keys
        ' below all point at 1 for account, fee structure, book type, department and instrument.
        ' The formula gives 10 + 3 × 2 = 16 for three pages and 10 + 2 × 2 = 14 for two.
        For Each statement In {
            "INSERT INTO BookTypes (TypeName, AutoBookEnabled, CurrentBookName, NextAvailPage, IncrementBy, MaxPagesPerBook) VALUES ('Deeds', 1, '100', 1, 1, 500)",
            "INSERT INTO Accounts (Name, AccountNumber, SortOrder) VALUES ('Recording Fees', '100-200', 1)",
            "INSERT INTO PaymentTypes (Name) VALUES ('Cash')",
            "INSERT INTO FeeInputs (Name, Type, Code, InternalType, MaxLength, SortOrder) VALUES ('Pages', 'n', '[pages]', 'pages', 5, 1)",
            "INSERT INTO FeeStructures (Name) VALUES ('Recording')",
            "INSERT INTO FeeItems (FeeStructureID, Name, Formula, AccountID, Active) VALUES (1, 'Recording Fee', '10 + [pages] * 2', 1, 1)",
            "INSERT INTO Instruments (Name, Code, IsDocumentType, Active, BookTypeID) VALUES ('Warranty Deed', 'WD', 1, 1, 1)",
            "INSERT INTO DeptInstruments (DeptID, InstrumentID, FeeStructureID) VALUES (1, 1, 1)"}
            ' Scalar also runs statements that return nothing.
            TestDatabase.Scalar(statement)
        Next
        ' The start page lists the receipts and documents a save or void refreshes.
        NewMain().fStart.Show()
    End Sub

    ' Answers the modal dialogs as they come, one reply each, in order (a reply presses the dialog's
    ' own buttons; Press answers a message box).
    Private Shared Sub Answer(ParamArray replies() As Action(Of Form))
        ' Each dialog takes the next reply in order.
        Dim queue As New Queue(Of Action(Of Form))(replies)
        Dim answered As New List(Of Form)
        ' The timer polls because the click that opens a modal dialog does not return until the
        ' dialog closes, and Tick still fires from the dialog's own message loop.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' The last visible modal form is taken as the newest dialog.
                                   ' The answered list stops one that is still closing, or that
                                   ' has opened a nested dialog, from getting a second reply.
                                   Dim dlg = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f))
                                   If dlg Is Nothing Then Return
                                   answered.Add(dlg)
                                   ' The timer stops once every reply is used, so later dialogs in
                                   ' the test are left alone.
                                   queue.Dequeue()(dlg)
                                   If queue.Count = 0 Then timer.Stop()
                               End Sub
        ' Answer has to be called before the click that raises the dialog, because that click
        ' blocks.
        timer.Start()
    End Sub

    Private Shared Function Press(ByVal text As String) As Action(Of Form)
        ' Ampersand mnemonics are removed before the caption is compared, so "&Yes" matches "Yes",
        ' and First throws if no button matches.
        Return Sub(f) AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ' Picks the instrument and presses Add; the item dialog gets the pages and OK.
    Private Shared Sub AddItem(ByVal rec As frmReceipt, ByVal pages As String)
        rec.cboInstrumentType.SelectedIndex = rec.cboInstrumentType.FindStringExact("Warranty Deed")
        Answer(Sub(d)
                   ' Fee inputs appear as inp1, inp2… in sort order; inp1 is the Pages input.
                   d.Controls.Find("inp1", True)(0).Text = pages
                   DirectCast(d, frmReceiptDetail).btnOK.PerformClick()
               End Sub)
        ' The reply is already queued, so the detail dialog that this click opens gets answered.
        rec.btnAddInstrument.PerformClick()
    End Sub

    ' Payments...: the customer (picked from the list when on file, else typed) and one cash payment
    ' of the amount, then OK.
    Private Shared Sub PayCash(ByVal rec As frmReceipt, ByVal amount As String, Optional ByVal customer As String = "John Smith")
        Answer(Sub(f)
                   Dim d = DirectCast(f, frmReceiptPayment)
                   ' FindStringExact gives -1 for a name not in the list, and the name is then
                   ' typed instead.
                   d.cboCustomer.SelectedIndex = d.cboCustomer.FindStringExact(customer)
                   If d.cboCustomer.SelectedIndex < 0 Then d.cboCustomer.Text = customer
                   d.txtAmount.Text = amount
                   ' Add records the payment line and OK closes the dialog with it.
                   d.btnAdd.PerformClick()
                   d.btnOK.PerformClick()
               End Sub)
        rec.btnPayments.PerformClick()
    End Sub

    ' Two documents paid in cash with $10 change, saved as Save & Close saves.
    Private Shared Function SavedReceipt() As Integer
        ' The items cost 16 + 14 = 30, and a cash payment of 40 leaves 10 in change.
        Dim rec = NewReceipt()
        AddItem(rec, "3")
        AddItem(rec, "2")
        PayCash(rec, "40")
        ' Both print boxes are cleared so that saving does not try to print.
        rec.chkPrintReceipt.Checked = False
        rec.chkPrintLabels.Checked = False
        Assert.True(rec.ProcessReceipt())
        rec.Close()
        ' The ID is read after Close; it was set when ProcessReceipt saved.
        Return rec.iReceiptID
    End Function

    <Fact>
    Public Sub TwoItemsPaidInCashSaveWithADocumentEach()
        TestDatabase.Connect()
        AddInstruments()
        Dim rec = NewReceipt()
        AddItem(rec, "3")
        AddItem(rec, "2")
        ' Proof shows the amount still unpaid: 30 before payment, then 0 once 40 is paid, with the
        ' extra 10 kept as change.
        Assert.Equal("Receipt Total: $30.00   ", rec.lblReceiptTotal.Text)
        Assert.Equal("Proof: $30.00", rec.lblProof.Text)
        PayCash(rec, "40")
        Assert.Equal("Proof: $0.00", rec.lblProof.Text)
        Assert.Equal(10D, rec.dChange)

        rec.chkPrintReceipt.Checked = False
        rec.chkPrintLabels.Checked = False
        Assert.True(rec.ProcessReceipt())

        ' One receipt row, one document per item, book "100" taken from the book type's current
        ' book, and charges that sum to the 30 shown.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Receipts WHERE Type = 'Receipt' AND CustomerName = 'John Smith'")))
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE ReceiptID = ?", rec.iReceiptID)))
        Assert.Equal("100", TestDatabase.Scalar("SELECT MIN(Book) FROM DocInstruments"))
        Assert.Equal(30D, CDec(TestDatabase.Scalar("SELECT SUM(ChargeTotal) FROM ReceiptItems WHERE ReceiptID = ?", rec.iReceiptID)))
        rec.Close()
    End Sub

    ' A document date typed on the item is stored as the new document's date.
    <Fact>
    Public Sub TheDocumentDateOfAnItemIsStoredWithItsDocument()
        TestDatabase.Connect()
        AddInstruments()
        ' A second fee input of type 'd' with no code adds no fee term but carries the document
        ' date as inp2.
        TestDatabase.Scalar("INSERT INTO FeeInputs (Name, Type, Code, InternalType, MaxLength, SortOrder) VALUES ('Document Date', 'd', '', 'docdate', 10, 2)")
        Dim rec = NewReceipt()
        rec.cboInstrumentType.SelectedIndex = rec.cboInstrumentType.FindStringExact("Warranty Deed")
        Answer(Sub(d)
                   d.Controls.Find("inp1", True)(0).Text = "3"
                   ' The date is typed in the current culture's short-date form.
                   d.Controls.Find("inp2", True)(0).Text = New Date(2025, 3, 4).ToShortDateString
                   DirectCast(d, frmReceiptDetail).btnOK.PerformClick()
               End Sub)
        rec.btnAddInstrument.PerformClick()
        ' A single three-page item costs 16, so this pays exactly with no change.
        PayCash(rec, "16")
        rec.chkPrintReceipt.Checked = False
        rec.chkPrintLabels.Checked = False
        Assert.True(rec.ProcessReceipt())
        Assert.Equal(New Date(2025, 3, 4), CDate(TestDatabase.Scalar("SELECT DocumentDate FROM Documents WHERE ReceiptID = ?", rec.iReceiptID)))
        rec.Close()
    End Sub

    ' A customer on file has its credit checked when the receipt is saved.
    <Fact>
    Public Sub AReceiptForACustomerOnFileSaves()
        TestDatabase.Connect()
        AddInstruments()
        ' The customer is the first row, so its ID is 1, and its limit of 500 is well above the 16
        ' charged.
        TestDatabase.Scalar("INSERT INTO Customers (Name, CodeName, Active, Debit, Limit) VALUES ('Acme Title', 'ACME', 1, 0, 500)")
        Dim rec = NewReceipt()
        AddItem(rec, "3")
        PayCash(rec, "16", "Acme Title")
        rec.chkPrintReceipt.Checked = False
        rec.chkPrintLabels.Checked = False
        Assert.True(rec.ProcessReceipt())
        ' CustomerID 1 shows that the receipt was tied to the customer picked from the list.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT CustomerID FROM Receipts WHERE ReceiptID = ?", rec.iReceiptID)))
        rec.Close()
    End Sub

    ' The start page's Receipts pane for a user with a receipt password: the login, then today's
    ' receipts in the grid's default layout.
    <Fact>
    Public Sub TheReceiptsPaneListsTodaysReceiptsAfterTheReceiptLogin()
        TestDatabase.Connect()
        AddInstruments()
        SavedReceipt()
        ' The password is stored as the MD5 hash of "cash", and RequireReceiptLogin makes the
        ' Receipts pane ask for it.
        TestDatabase.Scalar("UPDATE Users SET Password = ?, RequireReceiptLogin = 1 WHERE UserID = 1", modMain.GetMD5Hash("cash"))
        modMain.CurrentUser.Login("docupro", "cash", False)
        Dim page = modMain.MainForm.fStart
        page.navBar.SelectedPane = page.navReceipts
        page.txtPassword.Text = "cash"
        page.btnReceiptLogin.PerformClick()
        ' Selecting the first selector node loads the grid's default layout.
        page.ReceiptsGridSelectorTreeView.SelectedNode = page.ReceiptsGridSelectorTreeView.Nodes(0)
        Dim view = page.ReceiptsGridView
        Assert.Equal(1, view.RowCount)
        ' The only row is the receipt that SavedReceipt made today.
        Assert.Equal({Today.ToShortDateString, "John Smith"}, {view.GetRowCellDisplayText(0, "Date"), view.GetRowCellDisplayText(0, "CustomerName")})
    End Sub

    <Fact>
    Public Sub AReopenedReceiptIsVoidedWithAReasonAndItsDocumentsGo()
        TestDatabase.Connect()
        AddInstruments()
        Dim id = SavedReceipt()

        ' A new form reloads the saved receipt by ID, so the totals below come from the database.
        Dim rec As New frmReceipt
        rec.OpenReceipt(id)
        rec.Show()
        Assert.Equal(2, rec.gvEntries.RowCount)
        Assert.Equal("Receipt Total: $30.00   ", rec.lblReceiptTotal.Text)
        Assert.Equal("Proof: $0.00", rec.lblProof.Text)

        ' Voiding raises three modal dialogs in turn: a message box answered OK, one answered Yes,
        ' then the reason dialog.
        Answer(Press("OK"), Press("Yes"),
               Sub(f)
                   Dim d = DirectCast(f, frmVoidReason)
                   ' AppendText adds to whatever the box holds; the memo check expects the reason
                   ' to follow "Receipt voided because".
                   d.txtReason.AppendText("the deed was withdrawn")
                   d.btnVoid.PerformClick()
               End Sub)
        rec.tbbVoidReceipt.PerformClick()

        ' After the void, the receipt is flagged, no live transactions remain and its documents
        ' are gone.
        Assert.NotEqual(0L, CLng(TestDatabase.Scalar("SELECT Void FROM Receipts WHERE ReceiptID = ?", id)))
        Assert.Contains("Receipt voided because the deed was withdrawn", CStr(TestDatabase.Scalar("SELECT Memo FROM Receipts WHERE ReceiptID = ?", id)))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Transactions WHERE ReceiptID = ? AND Void = 0", id)))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE ReceiptID = ?", id)))
    End Sub

    <Fact>
    Public Sub ASuspendedReceiptTakesTheNextTrackingNumber()
        TestDatabase.Connect()
        AddInstruments()
        ' With tracking on and the counter at 500, suspending uses 500 and moves the counter to
        ' 501.
        modMain.SetOption("use_receipt_tracking_number", "yes")
        modMain.SetOption("next_receipt_tracking_number", "500")
        Dim rec = NewReceipt()
        AddItem(rec, "3")
        ' A receipt can be suspended with no payment made.
        rec.chkPrintReceipt.Checked = False
        rec.btnSuspend.PerformClick()

        Assert.Equal("Suspended", TestDatabase.Scalar("SELECT Type FROM Receipts WHERE ReceiptNumber = '500'"))
        Assert.Equal("501", modMain.GetOption("next_receipt_tracking_number"))
        ' The ordinary receipt counter stays as the test database had it.
        Assert.Equal("", modMain.GetOption("next_receipt_number"))
    End Sub

    ' Without tracking numbers, suspended receipts all carry the "<-auto->" number; suspending the
    ' older one again keeps its document and inputs on it and leaves the newer one's alone.
    <Fact>
    Public Sub ASuspendedReceiptSuspendedAgainKeepsItsOwnDocument()
        TestDatabase.Connect()
        AddInstruments()
        Dim ids As New List(Of Integer)
        ' Two receipts are suspended, with 3 pages and 2 pages.
        For Each pages In {"3", "2"}
            Dim rec = NewReceipt()
            AddItem(rec, pages)
            rec.chkPrintReceipt.Checked = False
            rec.btnSuspend.PerformClick()
            ids.Add(rec.iReceiptID)
        Next

        Dim older As New frmReceipt
        older.OpenReceipt(ids(0))
        older.Show()
        ' ChangeReceipt is called on the reopened receipt before Suspend is pressed again.
        older.ChangeReceipt()
        older.chkPrintReceipt.Checked = False
        older.btnSuspend.PerformClick()

        ' Each receipt keeps exactly one document and one input row, so re-suspending the older
        ' one neither moved the newer one's rows nor doubled its own.
        For Each id In ids
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE ReceiptID = ?", id)))
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM ReceiptInputs WHERE ReceiptItemID IN (SELECT ReceiptItemID FROM ReceiptItems WHERE ReceiptID = ?)", id)))
        Next
    End Sub

    <Fact>
    Public Sub MoneyPaidOnAccountCanBeRefunded()
        TestDatabase.Connect()
        AddInstruments()
        TestDatabase.Scalar("INSERT INTO Customers (Name, Active) VALUES ('Abstract Co', 1)")

        ' The payment on account goes to cash drawer 1 for the only customer.
        Dim poa As New frmPOA
        poa.iCashDrawerID = 1
        poa.Show()
        poa.cboCustomer.SelectedIndex = 0
        poa.txtAmount.Text = "50"
        poa.btnAdd.PerformClick()
        poa.btnSave.PerformClick()
        Assert.Equal("POA", TestDatabase.Scalar("SELECT Type FROM Receipts WHERE ReceiptID = ?", poa.iReceiptID))
        ' The balance of 50 is the payment just made.
        Assert.Equal(50.0, modMain.GetPOABalance(1))
        poa.Close()

        Dim refund As New frmPOA
        refund.iCashDrawerID = 1
        ' NewRefund turns the same window into a refund, saved as type "ROA".
        refund.NewRefund()
        refund.Show()
        refund.cboCustomer.SelectedIndex = 0
        refund.txtAmount.Text = "20"
        refund.btnAdd.PerformClick()
        ' Saving the refund raises one message box, which is answered OK.
        Answer(Press("OK"))
        refund.btnSave.PerformClick()
        Assert.Equal("ROA", TestDatabase.Scalar("SELECT Type FROM Receipts WHERE ReceiptID = ?", refund.iReceiptID))
        ' 50 paid on account minus the 20 refunded leaves 30.
        Assert.Equal(30.0, modMain.GetPOABalance(1))
    End Sub

    ' Print follows modMain.PrintReceipt: receipt_size "Letter" runs rptReceiptLetter and hands its
    ' document to the printer (PrintLargeReceipt); the laid-out receipt is checked here, not printed.
    <Fact>
    Public Sub TheLetterReceiptShowsFeesPaymentAndChange()
        TestDatabase.Connect()
        AddInstruments()
        Dim id = SavedReceipt()
        ' GetReportData loads the receipt before Run lays the report out.
        Dim report As New rptReceiptLetter()
        report.GetReportData(id)
        report.Run()
        ' The totals label holds three lines joined by CRLF: fees of 30, 40 received and 10
        ' change.
        Assert.Equal("Total Fees: $30.00" & vbCrLf & "Amount Received: $40.00" & vbCrLf & "Change: $10.00", report.lblTotals.Text)
        Assert.True(report.Document.Pages.Count > 0)
    End Sub

End Class
