Imports System.Net
Imports System.Net.Sockets
Imports Xunit

' The reports as their windows build them (ReportCriteriaForm.ShowReport: data, run, preview) over two
' recorded documents and their receipts, and the customer statement mail to a local SMTP listener.
Public Class ReportTests

    <Fact>
    Public Sub TheCheckSummaryTotalsTheChecksAndSavesAsPdf()
        TestDatabase.Connect()
        Seed()
        ' ReportKind 1 selects the check summary. The assertions below expect receipt R101 on it,
        ' R100 left out, and a grand total of $25.00.
        Dim f As New frmFeeAndReceptionReport_II With {.ReportKind = 1}
        Dim preview = f.ShowReport()
        Dim text = Texts(preview)
        Assert.Contains("R101", text)
        Assert.DoesNotContain("R100", text)
        ' The amount is read from the text item just before the "Grand Total:" label, so this
        ' depends on the order of items on the page. If the label were missing, IndexOf would give
        ' -1 and indexing at -2 would throw.
        Assert.Equal("$25.00", text(text.IndexOf("Grand Total:") - 1))
        Assert.Contains("Page 1 of 1", text)
        ' GetTempFileName creates an empty file that ExportPdf then overwrites. Every PDF file
        ' starts with the four characters "%PDF", which the next check reads back.
        Dim file = IO.Path.GetTempFileName()
        preview.ExportPdf(file)
        Assert.Equal("%PDF", IO.File.ReadAllText(file).Substring(0, 4))
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheItemDetailTotalsEachInstrumentAndTheWholeReport()
        TestDatabase.Connect()
        Seed()
        ' ReportKind 2 is the item detail, which totals fees per instrument as well as for the
        ' whole report.
        Dim preview = New frmFeeAndReceptionReport_II With {.ReportKind = 2}.ShowReport()
        Dim text = Texts(preview)
        ' A per-instrument total sits in the item right after its label, while the grand total
        ' sits before its label. The $25.00 and $20.00 below add up to the $45.00 grand total.
        Assert.Equal("$25.00", text(text.IndexOf("Total fees for Mortgage:") + 1))
        Assert.Equal("$20.00", text(text.IndexOf("Total fees for Warranty Deed:") + 1))
        Assert.Equal("$45.00", text(text.IndexOf("Grand Total:") - 1))
        preview.Close()
    End Sub

    ''' <summary>A printer that keeps the job's paper and each page as a picture in points (72 dpi), as Mono's printer draws.</summary>
    Private Class PageRecorder
        Inherits Drawing.Printing.PrintController
        ''' <summary>
        ''' Holds the document's default page settings, captured once when the job starts, so the
        ''' test can check the paper that was requested.
        ''' </summary>
        Public Paper As Drawing.Printing.PageSettings
        Public ReadOnly Pages As New List(Of Drawing.Bitmap)
        ''' <summary>
        ''' Runs once per job, before any page is started.
        ''' </summary>
        Public Overrides Sub OnStartPrint(ByVal document As Drawing.Printing.PrintDocument, ByVal e As Drawing.Printing.PrintEventArgs)
            Paper = document.DefaultPageSettings
        End Sub
        Public Overrides Function OnStartPage(ByVal document As Drawing.Printing.PrintDocument, ByVal e As Drawing.Printing.PrintPageEventArgs) As Drawing.Graphics
            ' 792 by 612 pixels at 72 dpi is 11 by 8.5 inches, a landscape letter page, so one
            ' inch on the page is 72 pixels in the bitmap.
            Dim page As New Drawing.Bitmap(792, 612)
            page.SetResolution(72, 72)
            Pages.Add(page)
            ' The print engine draws the page onto the Graphics returned here, so the ink lands in
            ' the bitmap just added to Pages.
            Dim g = Drawing.Graphics.FromImage(page)
            g.Clear(Drawing.Color.White)
            Return g
        End Function
    End Class

    ''' <summary>A test that needs an installed printer: Mono prints nothing, not even to a page
    ''' recorder, where none is. It is reported skipped there.</summary>
    Private Class PrinterFactAttribute
        Inherits FactAttribute
        Public Sub New()
            ' Setting Skip in the constructor makes xUnit report the test as skipped instead of
            ' running it.
            If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 Then Skip = "No printer is installed."
        End Sub
    End Class

    ' The Fee & Reception report of the preview, printed to a named printer (no dialog): the job asks
    ' for the report's landscape letter paper, and the title lands at its place on the page (none is
    ' sent to the printer).
    <PrinterFact>
    Public Sub ALandscapeReportPrintsOnLandscapePaperWithItsTextInPlace()
        TestDatabase.Connect()
        Seed()
        Dim preview = New frmFeeAndReceptionReport_II With {.ReportKind = 0}.ShowReport()
        Dim printer As New PageRecorder
        ' Replacing the PrintController sends the job to the recorder instead of a spooler, while
        ' the printer settings still decide the paper.
        preview.arView.Document.Printer.PrintController = printer
        preview.arView.Document.Print(False, True)
        Assert.True(printer.Paper.Landscape)
        ' PaperSize is in hundredths of an inch: 850 by 1100 is 8.5 by 11 inch letter. Landscape
        ' is carried by the Landscape flag checked above, not by swapping width and height.
        Assert.Equal({850, 1100}, {printer.Paper.PaperSize.Width, printer.Paper.PaperSize.Height})
        ' The title's bounds are used as inches: the ink probe below multiplies them by 72 to
        ' reach bitmap pixels.
        Dim title = preview.arView.Document.Pages(0).Items.OfType(Of DataDynamics.ActiveReports.Document.TextItem).First(Function(t) t.Text = "Fee and Reception by Document").Bounds
        ' Single also asserts that exactly one page was printed.
        Dim page = printer.Pages.Single
        ' The probe scans 18 pixels to the right of a point, on a row 9 pixels (1/8 inch) below
        ' it, and reports ink if any pixel's red channel is under 128. For a title at X=0.5,
        ' Y=0.25 it scans pixels 36 to 53 on row 27.
        Dim ink = Function(x As Single, y As Single) Enumerable.Range(0, 18).Any(Function(i) page.GetPixel(CInt(x * 72) + i, CInt(y * 72) + 9).R < 128)
        Assert.True(ink(title.X, title.Y), "the title's first letter")
        ' Continuing the example, 0.3 inch to the left gives CInt(14.4)=14, so the scan covers
        ' pixels 14 to 31. That ends before the title's first pixel at 36, so any ink found there
        ' would mean the title was drawn out of place.
        Assert.False(ink(title.X - 0.3F, title.Y), "left of the title")
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheGrantorIndexShowsPartiesLegalsAndRelations()
        TestDatabase.Connect()
        Seed()
        Dim preview = New frmIndexReport().ShowReport()
        Dim text = Texts(preview)
        ' The first text item of the report is its title.
        Assert.Equal("Index Report By Grantor", text(0))
        For Each s In {"SMITH JOHN", "JONES MARY", "FIRST BANK", "LOT 7 BLOCK 3", "Northridge Addition", "Relates To:"}
            Assert.Contains(s, text)
        Next
        preview.Close()
    End Sub

    <Fact>
    Public Sub DocumentStatisticsCountTheDocumentsOfEachDepartment()
        TestDatabase.Connect()
        Seed()
        Dim preview = New DocumentStatisticsReportForm().ShowReport()
        Dim text = Texts(preview)
        ' The department's count is the item right after its "Recording" label; 2 covers both
        ' seeded documents.
        Assert.Equal("2", text(text.IndexOf("Recording") + 1))
        preview.Close()
    End Sub

    <Fact>
    Public Sub DocumentStatisticsCountTheImagesOnceForADocumentOfTwoInstruments()
        TestDatabase.Connect()
        Seed()
        Dim d1 = CInt(TestDatabase.Scalar("SELECT DocID FROM Documents WHERE DocNumber = '1001'"))
        ' Gives document 1001 a second, non-primary instrument, so any query joining documents to
        ' instruments sees it twice.
        Insert("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 0, '', '')", d1, CInt(TestDatabase.Scalar("SELECT InstrumentID FROM Instruments WHERE Code = 'MTG'")))
        Insert("INSERT INTO Images (DocID, PageNumber, ImageTypeID) VALUES (?, 1, 1)", d1)
        Insert("INSERT INTO Images (DocID, PageNumber, ImageTypeID) VALUES (?, 2, 1)", d1)
        Dim preview = New DocumentStatisticsReportForm().ShowReport()
        Dim text = Texts(preview)
        ' The totals of documents and of images.
        Assert.Equal({"2", "2"}, text.Skip(text.IndexOf("Totals:") + 1).Take(2))
        preview.Close()
    End Sub

    <Fact>
    Public Sub DocumentsNotValidatedLeaveOutRestrictedAndImagelessDocumentsWhenAsked()
        TestDatabase.Connect()
        Seed()
        ' 1001 has an image; 1002 has none, and a third with an image is of a restricted instrument.
        Insert("INSERT INTO Images (DocID, PageNumber, ImageTypeID) VALUES (?, 1, 1)", CInt(TestDatabase.Scalar("SELECT DocID FROM Documents WHERE DocNumber = '1001'")))
        ' Insert returns the new row's ID, which is reused below as the third document's
        ' instrument.
        Dim restricted = Insert("INSERT INTO Instruments (Name, Code, IsDocumentType, Active, Restricted) VALUES ('Military Discharge', 'DD', 1, 1, 1)")
        Dim d3 = Insert("INSERT INTO Documents (DocNumber, DepartmentID, RecordDateTime, Pages) VALUES ('1003', 1, ?, 1)", Now)
        Insert("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, ?, 1, '', '')", d3, restricted)
        Insert("INSERT INTO Images (DocID, PageNumber, ImageTypeID) VALUES (?, 1, 1)", d3)
        Dim f As New DocumentStatisticsReportForm With {.ReportKind = 1}
        ' The check boxes are private fields, reached through the Field helper. Checking both
        ' keeps only documents with images and leaves out restricted instruments: 1002 drops for
        ' having no image, 1003 for its restricted instrument.
        CType(Field(f, "chkWithImages"), CheckBox).Checked = True
        CType(Field(f, "chkRestricted"), CheckBox).Checked = True
        Dim preview = f.ShowReport()
        Dim text = Texts(preview)
        Assert.Contains("1001", text)
        Assert.DoesNotContain("1002", text)
        Assert.DoesNotContain("1003", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheVoidedReceiptsReportShowsTheVoidedReceiptsItemsAndPayments()
        TestDatabase.Connect()
        Seed()
        ' R101 voided as the receipt window voids one.
        Dim rec = TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = 'R101'")
        ' Both the receipt and its transactions are flagged, so the report finds the voided
        ' receipt whether it reads receipts or transactions.
        TestDatabase.Scalar("UPDATE Receipts SET Void = 1 WHERE ReceiptID = ?", rec)
        TestDatabase.Scalar("UPDATE Transactions SET Void = 1, ReceiptVoid = 1 WHERE ReceiptID = ?", rec)
        Dim f As New frmReceiptReports With {.DetailChoice = 1}
        ' With chkVoid checked, the assertions expect only the voided R101, with its Mortgage item
        ' and $25.00 amount.
        CType(Field(f, "chkVoid"), CheckBox).Checked = True
        Dim preview = f.ShowReport()
        Dim text = Texts(preview)
        Assert.Contains("R101", text)
        Assert.DoesNotContain("R100", text)
        Assert.Contains("Mortgage", text)
        Assert.Contains("$25.00", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheInstrumentListShowsTheInstrumentsWithTheirBookTypes()
        TestDatabase.Connect()
        Seed()
        Dim book = Insert("INSERT INTO BookTypes (TypeName) VALUES ('Deeds')")
        TestDatabase.Scalar("UPDATE Instruments SET BookTypeID = ? WHERE Code = 'WD'", book)
        Dim preview = New frmInstrumentList().ShowReport()
        Dim text = Texts(preview)
        Assert.Contains("Warranty Deed", text)
        Assert.Contains("Deeds", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub WorkflowStatisticsCountTheValidatedDocuments()
        TestDatabase.Connect()
        ' Tasks 1 Created and 4 Validated, done today, as the workflow logs them.
        For Each task In {1, 4, 4}
            ' Three log rows: task 1 once and task 4 twice, which gives the counts 1 and 2 checked
            ' below.
            Insert("INSERT INTO EventLog (Title, UserID, EventDateTime, ItemType, ItemID, WorkflowTaskID) VALUES ('Workflow', 1, ?, 2, 1, ?)", Now, task)
        Next
        Dim preview = New frmWorkFlowReport().ShowReport()
        Dim text = Texts(preview)
        ' The user's counts under Created, Scanned, Indexed, Validated and Returned.
        Assert.Equal({"1", "0", "0", "2", "0"}, text.Skip(text.IndexOf("docupro") + 1).Take(5))
        preview.Close()
    End Sub

    <Fact>
    Public Sub WorkflowStatisticsLeaveOutATaskWithoutAReportColumn()
        TestDatabase.Connect()
        ' A task the office added without a report sort, logged beside Validated.
        Insert("INSERT INTO WorkflowTasks (TaskID, TaskKey, TaskName, Type, ReportSort) VALUES (8, 8, 'Archived', 1, NULL)")
        For Each task In {4, 8}
            Insert("INSERT INTO EventLog (Title, UserID, EventDateTime, ItemType, ItemID, WorkflowTaskID) VALUES ('Workflow', 1, ?, 2, 1, ?)", Now, task)
        Next
        Dim preview = New frmWorkFlowReport().ShowReport()
        Dim text = Texts(preview)
        ' Only the task 4 row is counted. The task 8 row adds to no column, and its name does not
        ' appear.
        Assert.Equal({"0", "0", "0", "1", "0"}, text.Skip(text.IndexOf("docupro") + 1).Take(5))
        Assert.DoesNotContain("Archived", text)
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheReceiptReportShowsADayOfPaymentsOnAccountOnly()
        TestDatabase.Connect()
        ' A pay on account of $50 in cash, as the pay on account window writes it.
        Dim poa = Insert("INSERT INTO Receipts (ReceiptNumber, ReceiptDateTime, CustomerID, CustomerName, UserID, CashDrawerID, Type, Memo, Void) VALUES ('P7', ?, 1, 'Abstract Co', 1, 1, 'POA', '', 0)", Now)
        Insert("INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, Amount, DocumentID, TransactionType, PaymentType, PaymentReference, RefTransID, POAReceiptID, ReceiptVoid, Void, CreatedDateStamp) VALUES (?, 0, 0, 50, 0, 'POA', 'Cash', '', 0, 0, 0, 0, ?)", poa, Now)
        ' A "No records were found" message would be closed, leaving no preview.
        Dim preview As frmPreview = Nothing
        ' Dismissing closes any message box the action raises, so ShowReport returns instead of
        ' waiting on a clerk. If no preview came back, the NotNull check fails.
        Dismissing(Sub() preview = New frmReceiptReports With {.DetailChoice = 2}.ShowReport())
        Assert.NotNull(preview)
        Dim text = Texts(preview)
        ' Texts is a list, so Contains matches whole items. "Cash " must appear exactly, with its
        ' trailing space.
        For Each s In {"Pay on Account", "P7", "Abstract Co", "Cash "}
            Assert.Contains(s, text)
        Next
        ' The day's total is the item right after "Totals:" and holds only the $50 payment on
        ' account.
        Assert.Equal("$50.00", text(text.IndexOf("Totals:") + 1))
        preview.Close()
    End Sub

    <Fact>
    Public Sub TheStatementMailReachesTheSmtpServerWithItsPdf()
        TestDatabase.Connect()
        Seed()
        ' Statements cover last month: Acme's account charge is moved there.
        TestDatabase.Scalar("UPDATE Receipts SET ReceiptDateTime = ? WHERE ReceiptNumber = 'R100'", New Date(Today.Year, Today.Month, 1).AddMonths(-1).AddDays(3))
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint when the
        ' options are written.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim mails As New Concurrent.ConcurrentQueue(Of String)
        ' A background thread does not keep the test process alive if Serve is still blocked in
        ' AcceptTcpClient.
        Dim server As New Threading.Thread(Sub() Serve(listener, mails)) With {.IsBackground = True}
        server.Start()
        ' These option rows for user 1 point the mail code at the local listener, with
        ' authentication and a confirmation mail turned on.
        For Each o In {({"email_server", "127.0.0.1"}), ({"email_port", CType(listener.LocalEndpoint, IPEndPoint).Port.ToString}), ({"email_auth", "yes"}),
                       ({"email_user", "clerk"}), ({"email_pass", "c2VjcmV0"}), ({"email_address", "recorder@example.com"}), ({"email_name", "Recorder"}), ({"email_confirm", "yes"})}
            TestDatabase.Scalar("INSERT INTO Options (OptionKey, OptionValue, UserID) VALUES (?, ?, 1)", o(0), o(1))
        Next
        Dim criteria As New frmCustomerStatement
        criteria.chkEmail.Checked = True
        ' With chkEmail checked, ShowReport returns Nothing and opens the e-mail window instead of
        ' a preview. The test then finds that window among the open forms.
        Assert.Null(criteria.ShowReport())
        Dim f = Application.OpenForms.OfType(Of EmailCustomerStatementsForm).Single
        f.SubjectTextBox.Text = "Your statement"
        ' The message box that tells the sending is done is closed as a clerk would close it.
        Dim answered As Boolean = False
        Using Answering(Sub(box)
                            box.Close()
                            answered = True
                        End Sub)
            f.SendButton.PerformClick()
            ' WaitFor polls until both mails have arrived and the closing message box has been
            ' answered, so the listener is not stopped while the send is still running.
            WaitFor(Function() mails.Count >= 2 AndAlso answered)
        End Using
        ' Stopping the listener makes a blocked AcceptTcpClient throw, which Serve catches, ending
        ' its thread.
        listener.Stop()
        Dim all = mails.ToArray
        ' The first message is the statement to the customer with its PDF attachment. The second
        ' is the confirmation sent back, naming the customer it went to.
        Assert.Equal(2, all.Length)
        Assert.Contains("To: acme@example.com", all(0))
        Assert.Contains("Subject: Your statement", all(0))
        Assert.Contains("CustomerStatement.pdf", all(0))
        Assert.Contains("Document Pro Email Confirmation", all(1))
        Assert.Contains("Acme Title(acme@example.com)", all(1))
        f.Dispose()
        criteria.Dispose()
    End Sub

    ' A document's image e-mailed before the sender's address is set (Tools > Email Settings): the
    ' error is shown and the window is ready for another try.
    <Fact>
    Public Sub AnImageMailWithoutASenderAddressShowsTheErrorAndCanBeTriedAgain()
        TestDatabase.Connect()
        ' Only the server option is written, so no sender address is configured.
        TestDatabase.Scalar("INSERT INTO Options (OptionKey, OptionValue, UserID) VALUES ('email_server', '127.0.0.1', 1)")
        ' A GUID file name in the temp folder keeps this image from clashing with other files.
        Dim image = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".tif")
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(image, Drawing.Imaging.ImageFormat.Tiff)
        End Using
        Using f As New frmEmailImage With {.DocumentNumber = "2024-0001"}
            f.Images.Add(image)
            f.Show()
            f.txtTo.Text = "owner@example.com"
            ' Dismissing returns the text of the message box it closed. Waiting for btnSend to be
            ' enabled again shows the window is ready for another try.
            Dim shown = Dismissing(Sub()
                                       f.btnSend.PerformClick()
                                       WaitFor(Function() f.btnSend.Enabled)
                                   End Sub)
            ' The expected text is taken from the framework's own exception for an empty
            ' MailAddress. The test therefore does not depend on the message's wording or
            ' language.
            Assert.Equal(Assert.ThrowsAny(Of ArgumentException)(Function() New Net.Mail.MailAddress("", "")).Message, shown)
        End Using
        IO.File.Delete(image)
    End Sub

    ''' <summary>A tiny SMTP server: accepts every message and keeps its text.</summary>
    Private Shared Sub Serve(ByVal listener As TcpListener, ByVal mails As Concurrent.ConcurrentQueue(Of String))
        Try
            Do
                ' Clients are served one at a time, each greeted with 220. Every command except
                ' DATA and QUIT just gets 250.
                Using client = listener.AcceptTcpClient(), stream = client.GetStream(),
                      reader As New IO.StreamReader(stream), writer As New IO.StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    writer.WriteLine("220 localhost")
                    Do
                        Dim line = reader.ReadLine()
                        ' Nothing means the client closed the connection, so the server goes back
                        ' to accepting the next one.
                        If line Is Nothing Then Exit Do
                        ' The verb is the first space-separated word, upper-cased, so "data" or
                        ' "Quit" match too.
                        Dim verb = line.Split(" "c)(0).ToUpperInvariant
                        If verb = "DATA" Then
                            writer.WriteLine("354 go on")
                            Dim body As New Text.StringBuilder
                            Do
                                Dim l = reader.ReadLine()
                                ' A line holding a lone "." ends the message body, as SMTP
                                ' requires.
                                If l Is Nothing OrElse l = "." Then Exit Do
                                body.AppendLine(l)
                            Loop
                            ' The message is queued before the 250 reply, so when the client sees
                            ' success the mail is already countable by the test.
                            mails.Enqueue(body.ToString)
                            writer.WriteLine("250 queued")
                        ElseIf verb = "QUIT" Then
                            writer.WriteLine("221 bye")
                            Exit Do
                        Else
                            writer.WriteLine("250 OK")
                        End If
                    Loop
                End Using
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

End Class
