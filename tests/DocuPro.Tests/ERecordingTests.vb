Imports System.Drawing
Imports Xunit
Imports ERecordingModule

' eRecording: the start page's queue (eQueueSelectorControl) and the review window
' (frmeRecordingPackageReview hosting eRecPackageReview, whose WPF area is blank under Mono) on
' packages prepared in the package tables as a submission leaves them. The module is behind the
' "ER" licence, so its controls and forms are opened directly.
Public Class ERecordingTests

    ''' <summary>
    ''' ReviewQueue is the first queue: a reset returns a package there, and accepting there moves
    ''' the package to AcceptQueue. AcceptQueue is the last queue, where accepting writes a receipt
    ''' and documents.
    ''' </summary>
    Private Const ReviewQueue As Integer = 20, AcceptQueue As Integer = 21

    ''' <summary>
    ''' Produces TIFF bytes for an 85 by 110 pixel page at 100 dpi, which is 0.85 by 1.1 inches.
    ''' AddPackage stores these bytes as the document's primary image.
    ''' </summary>
    Private Shared Function OnePageTiff() As Byte()
        ' ToArray is called inside the Using block, so the returned bytes are copied out before
        ' the stream and bitmap are disposed.
        Using bmp As New Bitmap(85, 110), ms As New IO.MemoryStream
            bmp.SetResolution(100, 100)
            ' A new Bitmap starts out fully transparent. Clearing it to white gives the page a
            ' solid background before it is encoded.
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
            End Using
            bmp.Save(ms, Imaging.ImageFormat.Tiff)
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>A pending package in the queue with one warranty deed, SMITH JOHN to JONES MARY.</summary>
    Private Shared Function AddPackage(ByVal number As String, ByVal queue As Integer) As Integer
        ' Every call adds its own vendor row. Two packages in one test therefore point at two
        ' vendor rows with the same name.
        Dim vendor = Insert("INSERT INTO eVendors (VendorName) VALUES ('Simplifile')")
        ' StatusID 1 is the state that the queue control and RetrievePendingPackages treat as
        ' pending, as the first test's counts show. The receive and status times are one hour in
        ' the past.
        Dim id = Insert("INSERT INTO ePackage (eVendorID, PackageNumber, SubmitterName, ReceivedDateTime, StatusID, StatusDateTime, CurrentQueueID) VALUES (?, ?, 'Dakota Title', ?, 1, ?, ?)",
                        vendor, number, Now.AddHours(-1), Now.AddHours(-1), queue)
        ' The instrument code WD matches the Instruments row that Prepare inserts. DepartmentValue
        ' 1 matches the erecording_department option set there. Sequence 1 is the document index
        ' that rejection reasons are later tied to.
        Dim doc = Insert("INSERT INTO eRecordDocuments (ePackageID, Sequence, InstrumentCode, DepartmentValue, Consideration) VALUES (?, 1, 'WD', 1, 1000)", id)
        ' Party types 1 and 2 carry over unchanged into the Parties table when the package is
        ' accepted, as the accept test reads back.
        Insert("INSERT INTO eRecordDocumentParties (eRecordDocumentID, PartyType, FullName, SortOrder) VALUES (?, 1, 'SMITH JOHN', 1)", doc)
        Insert("INSERT INTO eRecordDocumentParties (eRecordDocumentID, PartyType, FullName, SortOrder) VALUES (?, 2, 'JONES MARY', 1)", doc)
        Insert("INSERT INTO eRecordDocumentImages (eRecordDocumentID, IsPrimary, Image) VALUES (?, 1, ?)", doc, OnePageTiff())
        ' This opening history entry records the queue the package arrived in. The details window
        ' lists it as "Received|Review".
        Insert("INSERT INTO eStatusHistory (ePackageID, HistoryType, QueueID, UserID, EntryDateTime) VALUES (?, 0, ?, 0, ?)", id, queue, Now.AddHours(-1))
        Return id
    End Function

    ''' <summary>
    ''' Each test calls this first. It connects the test database and adds the WD instrument flagged
    ''' for eRecord. It sets the department option and the module's shared user, which is built from
    ''' modMain.CurrentUser with the role "Recording".
    ''' </summary>
    Private Shared Sub Prepare()
        TestDatabase.Connect()
        Insert("INSERT INTO Instruments (Name, Code, IsDocumentType, Active, MortgageRegistration, Restricted, CanRelease, eRecord, PT55) VALUES ('Warranty Deed', 'WD', 1, 1, 0, 0, 0, 1, 0)")
        modMain.SetOption("erecording_department", "1")
        ERecordingModule.Manager.DocuProUser = New Domain.DocuProUser(modMain.CurrentUser.UserName, modMain.CurrentUser.UserID, modMain.CurrentUser.FullName, "Recording", 1, 1)
    End Sub

    ''' <summary>Opens the package as the start page's double click does, once the window has loaded it.</summary>
    Private Shared Function OpenReview(ByVal id As Integer) As frmeRecordingPackageReview
        ' The package is loaded with a conversion controller. Its original request is rehydrated
        ' before the form is built from it.
        Dim package = Repository.Packages.GetSinglePackageForViewing(id, New PRIA_Conversion.ConversionController)
        Call New PRIA_Conversion.ConversionController().ReHydrateOriginalRequest(package)
        Dim form As New frmeRecordingPackageReview(package)
        ' The package is checked out before the window shows. The close-before-load test reads
        ' back the CheckedIn flag of this checkout.
        Repository.Checkouts.CheckOut(package)
        form.Show()
        ' The caption changes to "ePackage [number]" only after the window has loaded the package.
        ' Binding must not be read before then, because its DataContext is not yet set.
        WaitFor(Function() form.Text = "ePackage [" & package.PackageNumber & "]")
        ' Selecting a document in the list loads it (eRecPackageReview._docLoader); no list selects here.
        For Each document In Binding(form).Documents
            ' Each document is initialised directly, as selecting it in the list would do, so that
            ' Approved and Rejections are ready before a test sets them.
            document.InitDoc()
            document.InitBindings()
        Next
        Return form
    End Function

    ' The test project has no WPF references, so the review view and its prompts are reached late-bound.
    Private Shared Function Review(ByVal form As frmeRecordingPackageReview) As Object
        ' Reads the form's ERecPackageReview1 field by name. Every late-bound call on the WPF view
        ' starts here.
        Return Field(form, "ERecPackageReview1")
    End Function

    Private Shared Function Binding(ByVal form As frmeRecordingPackageReview) As DocuPro.eRecording.UI.PackageBinding
        ' DirectCast throws if the DataContext is not yet a PackageBinding. This is why OpenReview
        ' waits for the caption before calling Binding.
        Return DirectCast(Review(form).DataContext, DocuPro.eRecording.UI.PackageBinding)
    End Function

    ''' <summary>The prompt's OK (Accept, Move, Reject) closes it uncancelled into the review's DialogClosing.</summary>
    Private Shared Sub AnswerPrompt(ByVal form As frmeRecordingPackageReview, ByVal promptType As String)
        ' The prompt class is looked up by name under the DocuPro namespace in the form's
        ' assembly. An unknown name makes GetType return Nothing, and CreateInstance then throws.
        Dim prompt As Object = Activator.CreateInstance(GetType(frmeRecordingPackageReview).Assembly.GetType("DocuPro." & promptType))
        ' Leaving Cancelled as False stands for the prompt's OK button. Handing the prompt to
        ' DialogClosing then runs the accept, move or reject that belongs to that prompt type.
        prompt.DialogStatus.Cancelled = False
        Review(form).DialogClosing(prompt)
    End Sub

    <Fact>
    Public Sub TheQueueListsItsPendingPackagesAndCountsEachQueue()
        Prepare()
        AddPackage("P-1", ReviewQueue)
        AddPackage("P-2", ReviewQueue)
        Dim elsewhere = AddPackage("P-3", AcceptQueue)
        Dim recorded = AddPackage("P-4", AcceptQueue)
        ' Status 2 takes P-4 out of both the list and the counts, even though it still sits in
        ' AcceptQueue.
        TestDatabase.Scalar("UPDATE ePackage SET StatusID = 2 WHERE ePackageID = ?", recorded)

        Dim queue As New eQueueSelectorControl
        Dim loaded As ComponentModel.RunWorkerCompletedEventArgs = Nothing
        ' The count starts at -1 because 0 is a valid count. The wait below needs a value that no
        ' real count can take.
        Dim pending As Integer = -1
        AddHandler queue.QueueLoadingComplete, Sub(s, e) loaded = e
        AddHandler queue.PendingPackagesCountChanged, Sub(s, e) pending = e.Value
        ' InitViews is called with the user before LoadPackages, which loads on a worker and
        ' reports back through both events.
        queue.InitViews(modMain.CurrentUser)
        queue.LoadPackages(modMain.CurrentUser)
        ' Only the count is waited on. The completed-event result is read straight after, so it
        ' must have arrived by the time the count has.
        WaitFor(Function() pending >= 0)

        Dim rows = DirectCast(loaded.Result, Model.Entities.ERecordingPackages)
        ' The loaded list holds only the two ReviewQueue packages, in number order.
        Assert.Equal({"P-1", "P-2"}, rows.Select(Function(p) p.PackageNumber).ToArray)
        Assert.Equal("Simplifile", rows(0).Vendor)
        Assert.Equal(1, rows(0).DocumentCount)
        ' The count is 3 because P-1, P-2 and P-3 all have status 1, across both queues. P-4 is
        ' left out.
        Assert.Equal(3, pending)
        ' The count for AcceptQueue alone is 1, because only P-3 is still pending there.
        Assert.Equal(1, Repository.Packages.RetrievePendingPackageCount(modMain.CurrentUser.UserID, AcceptQueue))
        Assert.Equal(elsewhere, Repository.Packages.RetrievePendingPackages(AcceptQueue).Single.ePackageId)
    End Sub

    <Fact>
    Public Sub AcceptingInTheLastQueueWritesTheReceiptAndTheDocuments()
        Prepare()
        Dim id = AddPackage("P-9", AcceptQueue)
        Dim form = OpenReview(id)
        Dim closed As Boolean = False
        AddHandler form.FormClosed, Sub() closed = True
        ' The package's only document is approved before the accept prompt is answered.
        Binding(form).Documents(0).Approved = True
        AnswerPrompt(form, "eRecAcceptPrompt")
        ' The form closing is the sign that the accept has finished. The database is read only
        ' after that.
        WaitFor(Function() closed)

        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = ?", id)))
        ' The package now carries the new receipt's ID. The receipt's customer name is the
        ' package's vendor name.
        Dim receiptID = CLng(TestDatabase.Scalar("SELECT ReceiptID FROM ePackage WHERE ePackageID = ?", id))
        Assert.Equal("Simplifile", TestDatabase.Scalar("SELECT CustomerName FROM Receipts WHERE ReceiptID = ?", receiptID))
        ' ePackageDocuments links the package to the Documents row created for its single
        ' document. That row is tied back to the same receipt.
        Dim docID = CLng(TestDatabase.Scalar("SELECT DocID FROM ePackageDocuments WHERE ePackageID = ?", id))
        Assert.Equal(receiptID, CLng(TestDatabase.Scalar("SELECT ReceiptID FROM Documents WHERE DocID = ?", docID)))
        Assert.Equal("SMITH JOHN", TestDatabase.Scalar("SELECT PartyName FROM Parties WHERE DocID = ? AND PartyType = 1", docID))
        Assert.Equal("JONES MARY", TestDatabase.Scalar("SELECT PartyName FROM Parties WHERE DocID = ? AND PartyType = 2", docID))
        ' The eRecord document row is stamped with the DocID it was recorded as.
        Assert.Equal(docID, CLng(TestDatabase.Scalar("SELECT DocID FROM eRecordDocuments WHERE ePackageID = ?", id)))
    End Sub

    <Fact>
    Public Sub ClosingTheReviewBeforeItHasLoadedChecksThePackageIn()
        Prepare()
        Dim id = AddPackage("P-6", ReviewQueue)
        ' Unlike OpenReview, this neither rehydrates the request nor waits for the caption, so
        ' Close runs while the window is still loading.
        Dim package = Repository.Packages.GetSinglePackageForViewing(id, New PRIA_Conversion.ConversionController)
        Dim form As New frmeRecordingPackageReview(package)
        Repository.Checkouts.CheckOut(package)
        form.Show()
        form.Close()

        Assert.True(form.IsDisposed)
        ' Closing checks the package back in even though the load had not finished.
        Assert.True(CBool(TestDatabase.Scalar("SELECT CheckedIn FROM ePackageCheckouts WHERE ePackageID = ?", id)))
        ' The load still finishes on the closed window.
        WaitFor(Function() Field(form, "_packageBinding") IsNot Nothing)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ViewDetailsListsThePackagesHistory()
        Prepare()
        Dim id = AddPackage("P-8", ReviewQueue)
        ' A history row of type 4 is entered by the current user. Its ID links the error row below
        ' to that entry.
        Dim rejected = Insert("INSERT INTO eStatusHistory (ePackageID, HistoryType, QueueID, UserID, EntryDateTime) VALUES (?, 4, ?, ?, ?)", id, ReviewQueue, modMain.CurrentUser.UserID, Now)
        ' This error row is inactive and marked as a rejection. The details window still shows its
        ' message beside the rejection.
        Insert("INSERT INTO ePackageErrors (ePackageID, StatusHistoryID, RejectionReasonID, IsRejection, Message, Active) VALUES (?, ?, 0, 1, 'Illegible', 0)", id, rejected)
        Dim form = OpenReview(id)
        form.ViewERecordingDetailsBarButton.PerformClick()

        ' Single requires exactly one open details window.
        Dim details = Application.OpenForms.OfType(Of frmDocInfo).Single
        Assert.Equal("Details: P-8", details.Text)
        ' The newest entry is listed first. The rejection's message follows the queue name after a
        ' colon. SubItems 2 and 3 hold the event title and its text.
        Assert.Equal({"Rejected|Review: Illegible", "Received|Review"},
                     details.lvwEvents.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text).ToArray)
        details.Close()
        form.Close()
    End Sub

    <Fact>
    Public Sub AcceptingInAnEarlierQueueMovesThePackageOn()
        Prepare()
        Dim id = AddPackage("P-5", ReviewQueue)
        Dim form = OpenReview(id)
        Dim closed As Boolean = False
        AddHandler form.FormClosed, Sub() closed = True
        Binding(form).Documents(0).Approved = True
        ' In ReviewQueue, OK on the move prompt is what moves the package forward.
        AnswerPrompt(form, "eRecMovePrompt")
        WaitFor(Function() closed)

        ' The package moves to AcceptQueue and stays pending at status 1. The document's approval
        ' is stored, and no receipt is written.
        Assert.Equal(CLng(AcceptQueue), CLng(TestDatabase.Scalar("SELECT CurrentQueueID FROM ePackage WHERE ePackageID = ?", id)))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = ?", id)))
        Assert.True(CBool(TestDatabase.Scalar("SELECT IsApproved FROM eRecordDocuments WHERE ePackageID = ?", id)))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Receipts")))
    End Sub

    <Fact>
    Public Sub RejectingStoresTheCheckedAndTypedReasonsAndResetStartsOver()
        Prepare()
        ' Two predefined rejection reasons are available. Only the second one is checked below.
        Insert("INSERT INTO eRejectionReasons (Reason, IsRejection, IsActive, SortOrder) VALUES ('Illegible', 1, 1, 1)")
        Insert("INSERT INTO eRejectionReasons (Reason, IsRejection, IsActive, SortOrder) VALUES ('Missing notary', 1, 1, 2)")
        Dim id = AddPackage("P-7", AcceptQueue)
        Dim form = OpenReview(id)
        Dim document = Binding(form).Documents(0)
        document.Approved = False
        ' "Illegible" stays unchecked, so it must not be stored.
        document.Rejections.Single(Function(r) r.Reason = "Missing notary").IsChecked = True
        ' A typed reason is added with Predefined set to False. It is stored after the checked
        ' one.
        document.Rejections.Add(New DocuPro.eRecording.UI.RejectionBinding With {.Reason = "Wrong county", .Predefined = False})
        AnswerPrompt(form, "eRecRejectPrompt")
        ' The test waits until the form is either disposed or hidden, whichever happens once the
        ' reject has run.
        WaitFor(Function() form.IsDisposed OrElse Not form.Visible)

        ' Rejecting sets the package to status 4.
        Assert.Equal(4L, CLng(TestDatabase.Scalar("SELECT StatusID FROM ePackage WHERE ePackageID = ?", id)))
        Dim reasons = Repository.Packages.GetSinglePackageForViewing(id, Nothing).Status.Errors
        Assert.Equal({"Missing notary", "Wrong county"}, reasons.Select(Function(e) e.Message).ToArray)
        ' Every stored reason is tied to document index 1, which is the document's Sequence.
        Assert.All(reasons, Sub(e) Assert.Equal(1, e.PRIADocumentIndex))

        ' A reset sends the package back to the first queue, pending, undecided and without reasons.
        Dim package = Repository.Packages.GetSinglePackageForViewing(id, Nothing)
        ' The reset runs on a freshly loaded package. ProcessComplete is hooked before Start, so
        ' the completion cannot be missed.
        Dim reset As New eRecResetController.ERecordingResetController(package)
        Dim finished As Boolean = False
        AddHandler reset.ProcessComplete, Sub() finished = True
        reset.Start()
        WaitFor(Function() finished)
        Assert.Empty(reset.Errors)
        package = Repository.Packages.GetSinglePackageForViewing(id, Nothing)
        Assert.Equal(ReviewQueue, package.CurrentQueueId)
        Assert.Equal(TypeDefinition.StatusType.Pending, package.Status.Description)
        Assert.Empty(package.Status.Errors)
        ' After the reset, IsApproved is back to Nothing, meaning undecided rather than False.
        Assert.Null(package.Package.Documents(0).IsApproved)
    End Sub

End Class
