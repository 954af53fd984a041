' ERecordingModule.Repository: the package tables of the DocuPro database (ePackage, eVendors,
' eRecordDocuments and their parties and images, ePackageDocuments, ePackageDocumentTaxes,
' eStatusHistory, ePackageErrors, eRejectionReasons, ePackageCheckouts) and the e-recording queues
' (WorkflowTasks of type TypeDefinition.QueueTaskType, in ReportSort order; the last one is where
' packages are recorded). Reached through System.Data.OleDb on the connection CreateConnectionString
' builds.

Imports System.Data.OleDb
Imports AdminDb = DocuPro.AdminDb
Imports ERecordingModule.Model.Entities

Namespace Global.ERecordingModule

    ''' <summary>
    ''' The static entry to the package tables. The sub-repositories are single shared instances,
    ''' and each query gets its own connection from Connection.
    ''' </summary>
    Public NotInheritable Class Repository
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Empty until CreateConnectionString runs; ConnectionString falls back while it is empty.
        ''' </summary>
        Private Shared _connectionString As String

        Public Shared ReadOnly Property Packages As New PackageRepository
        Public Shared ReadOnly Property Checkouts As New CheckoutRepository
        Public Shared ReadOnly Property Documents As New DocumentRepository
        Public Shared ReadOnly Property Instruments As New InstrumentRepository
        Public Shared ReadOnly Property Rejections As New RejectionRepository
        Public Shared ReadOnly Property Queues As New QueueRepository

        ''' <summary>Points the module at DocuPro's server and database.</summary>
        Public Shared Function CreateConnectionString(ByVal server As String, ByVal database As String) As String
            ' An OLE DB SQL Server string with Windows integrated authentication. Server and
            ' database are inserted as given and kept for every later call to Connection;
            ' connections made earlier keep the old string.
            _connectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;Data Source=" & server & ";Initial Catalog=" & database & ";"
            Return _connectionString
        End Function

        ''' <summary>Until CreateConnectionString is called, the program's own database.</summary>
        Public Shared ReadOnly Property ConnectionString As String
            Get
                If String.IsNullOrEmpty(_connectionString) Then Return Global.DocuPro.My.MySettings.Default.PrimaryConnectionString
                Return _connectionString
            End Get
        End Property

#Region "Data access"
        ''' <summary>A new connection to the module's database, which AdminDb opens and closes.</summary>
        Friend Shared Function Connection() As OleDbConnection
            ' A new object on each call, so no connection is shared between queries.
            Return New OleDbConnection(ConnectionString)
        End Function

        Friend Shared Function ToInt(ByVal value As Object) As Integer
            ' The To* helpers map Nothing and DBNull to a default (0, False, Nothing or ""), so
            ' null columns never throw. Any other value goes through Convert, which throws if the
            ' value cannot be converted.
            If value Is Nothing OrElse IsDBNull(value) Then Return 0
            Return Convert.ToInt32(value)
        End Function

        Friend Shared Function ToBool(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            Return Convert.ToBoolean(value)
        End Function

        Friend Shared Function ToBoolN(ByVal value As Object) As Boolean?
            ' Unlike ToBool, a null stays Nothing; this keeps "no decision" apart from False for
            ' IsApproved.
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return Convert.ToBoolean(value)
        End Function

        Friend Shared Function ToDec(ByVal value As Object) As Decimal?
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return Convert.ToDecimal(value)
        End Function

        Friend Shared Function ToDate(ByVal value As Object) As Date?
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return Convert.ToDateTime(value)
        End Function

        Friend Shared Function ToStr(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function

        Friend Shared Function NullIf(ByVal value As Decimal?) As Object
            ' The write-side mirror of ToDec: Nothing becomes DBNull.Value for a parameter.
            If value.HasValue Then Return value.Value
            Return DBNull.Value
        End Function

        Friend Shared Function GetOption(ByVal key As String) As String
            ' A null OptionValue reads as "" because of ToStr.
            Return ToStr(AdminDb.Scalar(Connection, Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ?", key))
        End Function

        Friend Shared ReadOnly Property CurrentUserID As Integer
            Get
                ' 0 when Manager.DocuProUser is unset; history and checkout rows are then written
                ' with user 0.
                Return If(Manager.DocuProUser Is Nothing, 0, Manager.DocuProUser.UserID)
            End Get
        End Property
#End Region
    End Class

    ''' <summary>The e-recording queues.</summary>
    Public Class QueueRepository

        Public Function GetQueues() As List(Of IQueue)
            ' Re-read on every call, in ReportSort then TaskID order. FindQueue, NextQueue,
            ' GetStartingWorkflowId and Reset each query again rather than caching.
            Dim dt = AdminDb.Table(Repository.Connection, Nothing, "SELECT TaskID, TaskName FROM WorkflowTasks WHERE Type = ? ORDER BY ReportSort, TaskID", TypeDefinition.QueueTaskType)
            Dim list As New List(Of IQueue)
            For Each r As DataRow In dt.Rows
                list.Add(New Queue With {.Id = Repository.ToInt(r("TaskID")), .Name = Repository.ToStr(r("TaskName"))})
            Next
            ' The list holds only Queue objects built just above, which is what the cast relies
            ' on. With no rows the list is empty and no queue is marked.
            If list.Count > 0 Then DirectCast(list.Last, Queue).IsTermination = True
            Return list
        End Function

        ''' <summary>The queues assigned to the user (UserWorkflowTasks); a user with none works in all.</summary>
        Public Function GetQueuesForUser(ByVal userID As Integer) As List(Of IQueue)
            Dim all = GetQueues()
            Dim assigned As New HashSet(Of Integer)
            For Each r As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT TaskID FROM UserWorkflowTasks WHERE UserID = ?", userID).Rows
                assigned.Add(Repository.ToInt(r("TaskID")))
            Next
            ' Keeps the GetQueues order and ignores assigned ids that are not workflow queues.
            ' Example: queues 3, 5 and 9 with assignments {5, 7} give [5]; assignments {7} alone
            ' match nothing, so all three are returned.
            Dim mine = all.Where(Function(q) assigned.Contains(q.Id)).ToList
            Return If(mine.Count > 0, mine, all)
        End Function

        Public Function FindQueue(ByVal queueId As Integer) As IQueue
            ' Nothing for an unknown id, including 0.
            Return GetQueues().FirstOrDefault(Function(q) q.Id = queueId)
        End Function

        ''' <summary>The queue after the given one, or Nothing at the last.</summary>
        Public Function NextQueue(ByVal queueId As Integer) As IQueue
            Dim all = GetQueues()
            ' Example with queues [3, 5, 9]: 5 gives 9, while 9 (the last) and 4 (unknown, index
            ' −1) both give Nothing.
            Dim i = all.FindIndex(Function(q) q.Id = queueId)
            If i < 0 OrElse i + 1 >= all.Count Then Return Nothing
            Return all(i + 1)
        End Function
    End Class

    Public Class PackageRepository

        ''' <summary>
        ''' The trailing space lets callers append "WHERE …" directly. The LEFT join keeps packages
        ''' without a vendor row, and their VendorName reads as "".
        ''' </summary>
        Private Const PackageSelect As String = "SELECT ePackage.ePackageID, ePackage.PackageNumber, ePackage.SubmitterName, ePackage.ReceivedDateTime, ePackage.StatusID, ePackage.CurrentQueueID, ePackage.ReceiptID, eVendors.VendorName " &
            "FROM ePackage LEFT OUTER JOIN eVendors ON ePackage.eVendorID = eVendors.eVendorID "

        ''' <summary>The first queue of the workflow, where a package starts and where a reset sends it.</summary>
        Public Function GetStartingWorkflowId(ByVal package As IRequestPackage) As Integer
            ' The package argument is not used; the result is 0 when there are no queues.
            Dim first = Repository.Queues.GetQueues().FirstOrDefault
            Return If(first Is Nothing, 0, first.Id)
        End Function

        ''' <summary>
        ''' Loads one package with its status, errors, history and documents (without images; the
        ''' converter fills those when the package is opened). Nothing when there is no such package.
        ''' </summary>
        Public Function GetSinglePackageForViewing(ByVal ePackageId As Integer, ByVal converter As Global.PRIA_Conversion.ConversionController) As IRequestPackage
            ' Issues one query for the package row, then separate queries per document (parties,
            ' taxes), then history and errors.
            Dim dt = AdminDb.Table(Repository.Connection, Nothing, PackageSelect & "WHERE ePackage.ePackageID = ?", ePackageId)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim r = dt.Rows(0)
            Dim pkg As New RequestPackage With {
                .ePackageId = Repository.ToInt(r("ePackageID")),
                .PackageNumber = Repository.ToStr(r("PackageNumber")),
                .SubmitterName = Repository.ToStr(r("SubmitterName")),
                .VendorName = Repository.ToStr(r("VendorName")),
                .Received = Repository.ToDate(r("ReceivedDateTime")),
                .ReceiptID = Repository.ToInt(r("ReceiptID")),
                .Converter = converter}
            Dim status = DirectCast(pkg.Status, PackageStatus)
            status.Description = CType(Repository.ToInt(r("StatusID")), TypeDefinition.StatusType)
            ' Nothing when the stored queue is null, 0 or no longer in the workflow, so
            ' CurrentQueueId then reads 0.
            DirectCast(pkg.QueueManager, QueueManager).CurrentQueue = Repository.Queues.FindQueue(Repository.ToInt(r("CurrentQueueID")))

            For Each d As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT * FROM eRecordDocuments WHERE ePackageID = ? ORDER BY Sequence", ePackageId).Rows
                Dim doc As New ERecordDocument With {
                    .Id = Repository.ToInt(d("eRecordDocumentID")),
                    .Sequence = Repository.ToInt(d("Sequence")),
                    .InstrumentCode = Repository.ToStr(d("InstrumentCode")),
                    .DepartmentFromPackage = Repository.ToInt(d("DepartmentValue")),
                    .Consideration = Repository.ToDec(d("Consideration")),
                    .MortgageConsideration = Repository.ToDec(d("MortgageConsideration")),
                    .IsApproved = Repository.ToBoolN(d("IsApproved")),
                    .DocID = Repository.ToInt(d("DocID"))}
                For Each p As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT PartyType, FullName FROM eRecordDocumentParties WHERE eRecordDocumentID = ? ORDER BY SortOrder", doc.Id).Rows
                    Dim party As New DocumentParty With {.FullName = Repository.ToStr(p("FullName"))}
                    ' PartyType 2 is a grantee; any other value, including a null read as 0, is a
                    ' grantor.
                    If Repository.ToInt(p("PartyType")) = 2 Then doc.Grantees.Add(party) Else doc.Grantors.Add(party)
                Next
                ' Taxes are keyed by package and document Sequence, not by document id, matching
                ' how SaveDocuments writes them; only the first row is read.
                Dim taxes = AdminDb.Table(Repository.Connection, Nothing, "SELECT DeedTax, MortgageTax, PublicTrustTax FROM ePackageDocumentTaxes WHERE ePackageID = ? AND DocSequence = ?", ePackageId, doc.Sequence)
                If taxes.Rows.Count > 0 Then
                    doc.Taxes.DeedTax = Repository.ToDec(taxes.Rows(0)("DeedTax"))
                    doc.Taxes.MortgageTax = Repository.ToDec(taxes.Rows(0)("MortgageTax"))
                    doc.Taxes.PublicTrustTax = Repository.ToDec(taxes.Rows(0)("PublicTrustTax"))
                End If
                pkg.Package.Documents.Add(doc)
            Next

            ' Maps StatusHistoryID to its record so the error rows below can be attached to the
            ' history entry they were saved under.
            Dim records As New Dictionary(Of Integer, StatusRecord)
            For Each h As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT StatusHistoryID, HistoryType, QueueID, EntryDateTime FROM eStatusHistory WHERE ePackageID = ? ORDER BY EntryDateTime, StatusHistoryID", ePackageId).Rows
                Dim rec As New StatusRecord With {
                    .HistoryType = CType(Repository.ToInt(h("HistoryType")), StatusHistoryType),
                    .QueueId = Repository.ToInt(h("QueueID")),
                    .EntryDateTime = If(Repository.ToDate(h("EntryDateTime")), Date.MinValue)}
                records(Repository.ToInt(h("StatusHistoryID"))) = rec
                status.AllStatusRecords.Add(rec)
            Next
            ' Each error is added to its history record when its StatusHistoryID was loaded, and
            ' to Status.Errors when Active. A single object can sit in both lists, so editing one
            ' edits the other.
            For Each e As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT * FROM ePackageErrors WHERE ePackageID = ? ORDER BY ePackageErrorID", ePackageId).Rows
                Dim err = ReadError(e)
                Dim historyId = Repository.ToInt(e("StatusHistoryID"))
                If records.ContainsKey(historyId) Then records(historyId).Errors.Add(err)
                If Repository.ToBool(e("Active")) Then status.Errors.Add(err)
            Next
            Return pkg
        End Function

        Private Shared Function ReadError(ByVal e As DataRow) As RecordingError
            Return New RecordingError With {
                .ERecordDocumentID = Repository.ToInt(e("eRecordDocumentID")),
                .PRIADocumentIndex = Repository.ToInt(e("PRIADocumentIndex")),
                .RejectionReasonId = Repository.ToInt(e("RejectionReasonID")),
                .IsRejection = Repository.ToBool(e("IsRejection")),
                .Message = Repository.ToStr(e("Message"))}
        End Function

        ''' <summary>Pending packages in the given queue, or in all the user's queues when queueId is Nothing.</summary>
        Public Function RetrievePendingPackageCount(ByVal userID As Integer, ByVal queueId As Integer?) As Integer
            Dim total As Integer = 0
            ' With a queue id, only that queue is counted, whether or not the user works in it.
            ' Without one, the counts of the user's queues are summed, using one COUNT query per
            ' queue.
            Dim queues = If(queueId.HasValue, New List(Of Integer) From {queueId.Value}, Repository.Queues.GetQueuesForUser(userID).Select(Function(q) q.Id).ToList)
            For Each id In queues
                total += Repository.ToInt(AdminDb.Scalar(Repository.Connection, Nothing, "SELECT COUNT(*) FROM ePackage WHERE StatusID = ? AND CurrentQueueID = ?", CInt(TypeDefinition.StatusType.Pending), id))
            Next
            Return total
        End Function

        ''' <summary>The grid rows of the pending packages of one queue.</summary>
        Public Function RetrievePendingPackages(ByVal queueId As Integer) As ERecordingPackages
            ' Oldest received first, with the package id breaking ties.
            Return ReadRows(AdminDb.Table(Repository.Connection, Nothing, PackageSelect & "WHERE ePackage.StatusID = ? AND ePackage.CurrentQueueID = ? ORDER BY ePackage.ReceivedDateTime, ePackage.ePackageID", CInt(TypeDefinition.StatusType.Pending), queueId))
        End Function

        ''' <summary>The grid rows of the packages that left the queues with the status since the date, newest first.</summary>
        Public Function RetrieveProcessedPackages(ByVal status As TypeDefinition.StatusType, ByVal since As Date) As ERecordingPackages
            ' The date is inclusive. StatusDateTime is the time SetStatus or
            ' VoidedReceiptPackageProcess last changed the status.
            Return ReadRows(AdminDb.Table(Repository.Connection, Nothing, PackageSelect & "WHERE ePackage.StatusID = ? AND ePackage.StatusDateTime >= ? ORDER BY ePackage.StatusDateTime DESC", CInt(status), since))
        End Function

        ''' <summary>
        ''' Per package row, runs a document count query, a receipt query when ReceiptID &gt; 0, and
        ''' a linked-documents query. Status is the enum member's name; a StatusID with no member
        ''' shows as its number, such as "99".
        ''' </summary>
        Private Function ReadRows(ByVal dt As DataTable) As ERecordingPackages
            Dim rows As New List(Of ERecordingPackage)
            For Each r As DataRow In dt.Rows
                Dim id = Repository.ToInt(r("ePackageID"))
                Dim row As New ERecordingPackage With {
                    .ePackageId = id,
                    .PackageNumber = Repository.ToStr(r("PackageNumber")),
                    .Received = Repository.ToDate(r("ReceivedDateTime")),
                    .Status = CType(Repository.ToInt(r("StatusID")), TypeDefinition.StatusType).ToString,
                    .Vendor = Repository.ToStr(r("VendorName")),
                    .Submitter = Repository.ToStr(r("SubmitterName")),
                    .QueueId = Repository.ToInt(r("CurrentQueueID")),
                    .DocumentCount = Repository.ToInt(AdminDb.Scalar(Repository.Connection, Nothing, "SELECT COUNT(*) FROM eRecordDocuments WHERE ePackageID = ?", id))}
                Dim receiptID = Repository.ToInt(r("ReceiptID"))
                If receiptID > 0 Then
                    For Each rc As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.CustomerName, Users.FullName, CashDrawers.Name AS DrawerName " &
                                                                "FROM Receipts LEFT OUTER JOIN Users ON Receipts.UserID = Users.UserID LEFT OUTER JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID WHERE Receipts.ReceiptID = ?", receiptID).Rows
                        row.Receipt.Add(New ERecordingPackageReceipt With {
                            .ReceiptID = Repository.ToInt(rc("ReceiptID")), .ReceiptNumber = Repository.ToStr(rc("ReceiptNumber")),
                            .ReceiptDateTime = Repository.ToDate(rc("ReceiptDateTime")), .Customer = Repository.ToStr(rc("CustomerName")),
                            .User = Repository.ToStr(rc("FullName")), .CashDrawer = Repository.ToStr(rc("DrawerName"))})
                    Next
                End If
                ' Only documents linked in ePackageDocuments and still present in Documents; the
                ' LEFT joins leave Name, Book and Page as "" when the document has no primary
                ' instrument.
                For Each dc As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT Documents.DocID, Documents.DocNumber, Documents.RecordDateTime, Instruments.Name, DocInstruments.Book, DocInstruments.Page " &
                                                            "FROM ePackageDocuments INNER JOIN Documents ON ePackageDocuments.DocID = Documents.DocID " &
                                                            "LEFT OUTER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = 1 " &
                                                            "LEFT OUTER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                                                            "WHERE ePackageDocuments.ePackageID = ? ORDER BY ePackageDocuments.DocumentSequence", id).Rows
                    row.Documents.Add(New ERecordingPackageDocument With {
                        .DocID = Repository.ToInt(dc("DocID")), .DocNumber = Repository.ToStr(dc("DocNumber")),
                        .RecordDateTime = Repository.ToDate(dc("RecordDateTime")), .Name = Repository.ToStr(dc("Name")),
                        .Book = Repository.ToStr(dc("Book")), .Page = Repository.ToStr(dc("Page"))})
                Next
                rows.Add(row)
            Next
            Return New ERecordingPackages(rows)
        End Function

        ''' <summary>
        ''' A receipt made from packages was voided: each such package is marked voided, its history
        ''' says so, and its documents lose the link to the receipt's package.
        ''' </summary>
        Public Sub VoidedReceiptPackageProcess(ByVal receiptID As Integer)
            ' Every package with the receipt is set to Voided with the current time and gets a
            ' Voided history entry in its current queue. With no such package, nothing is written.
            For Each r As DataRow In AdminDb.Table(Repository.Connection, Nothing, "SELECT ePackageID, CurrentQueueID FROM ePackage WHERE ReceiptID = ?", receiptID).Rows
                Dim id = Repository.ToInt(r("ePackageID"))
                AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackage SET StatusID = ?, StatusDateTime = ? WHERE ePackageID = ?", CInt(TypeDefinition.StatusType.Voided), Now, id)
                AddHistory(id, StatusHistoryType.Voided, Repository.ToInt(r("CurrentQueueID")))
            Next
        End Sub

#Region "Used by the controllers"
        Public Function AddHistory(ByVal ePackageId As Integer, ByVal type As StatusHistoryType, ByVal queueId As Integer) As Integer
            ' MarkRecorded uses the returned value as the StatusHistoryID of the errors it saves,
            ' so it has to be the new history row's id.
            Return AdminDb.Insert(Repository.Connection, Nothing, "INSERT INTO eStatusHistory (ePackageID, HistoryType, QueueID, UserID, EntryDateTime) VALUES (?, ?, ?, ?, ?)", ePackageId, CInt(type), queueId, Repository.CurrentUserID, Now)
        End Function

        ''' <summary>Stores the documents' decisions, amounts and taxes as the reviewer left them.</summary>
        Public Sub SaveDocuments(ByVal package As IRequestPackage)
            For Each d In package.Package.Documents
                ' Each document's decision and amounts are overwritten, with Nothing stored as
                ' NULL.
                AdminDb.Execute(Repository.Connection, Nothing, "UPDATE eRecordDocuments SET IsApproved = ?, Consideration = ?, MortgageConsideration = ? WHERE eRecordDocumentID = ?",
                                   If(d.IsApproved.HasValue, CObj(d.IsApproved.Value), DBNull.Value), Repository.NullIf(d.Consideration), Repository.NullIf(d.MortgageConsideration), d.Id)
                ' The tax row is deleted and then inserted again only when at least one tax has a
                ' value. A document whose taxes are all Nothing therefore has no row, and
                ' GetSinglePackageForViewing reads it back as all Nothing.
                AdminDb.Execute(Repository.Connection, Nothing, "DELETE FROM ePackageDocumentTaxes WHERE ePackageID = ? AND DocSequence = ?", package.ePackageId, d.Sequence)
                If d.Taxes.DeedTax.HasValue OrElse d.Taxes.MortgageTax.HasValue OrElse d.Taxes.PublicTrustTax.HasValue Then
                    AdminDb.Execute(Repository.Connection, Nothing, "INSERT INTO ePackageDocumentTaxes (ePackageID, DocSequence, MortgageTax, DeedTax, PublicTrustTax) VALUES (?, ?, ?, ?, ?)",
                                       package.ePackageId, d.Sequence, Repository.NullIf(d.Taxes.MortgageTax), Repository.NullIf(d.Taxes.DeedTax), Repository.NullIf(d.Taxes.PublicTrustTax))
                End If
            Next
        End Sub

        ''' <summary>Writes each document's primary image (with the stamps of the review) back.</summary>
        Public Sub SaveImages(ByVal package As IRequestPackage)
            For Each d In package.Package.Documents
                Dim img = TryCast(d.EmbeddedFile.PrimaryImage, EmbeddedDocument)
                ' Only the primary image is written, and only when it came from the table (ImageID
                ' > 0) and has bytes; secondary images are never written back.
                If img IsNot Nothing AndAlso img.ImageID > 0 AndAlso img.Image IsNot Nothing Then
                    AdminDb.Execute(Repository.Connection, Nothing, "UPDATE eRecordDocumentImages SET Image = ? WHERE eRecordDocumentImageID = ?", img.Image, img.ImageID)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Replaces the package's current errors with Status.Errors, recorded under the given history
        ''' entry.
        ''' </summary>
        Public Sub SaveErrors(ByVal package As IRequestPackage, ByVal statusHistoryId As Integer)
            ' Deactivating comes first so the rows inserted next stay active; the old rows remain
            ' as history. An empty Status.Errors leaves the package with no active errors.
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackageErrors SET Active = 0 WHERE ePackageID = ?", package.ePackageId)
            For Each e In package.Status.Errors
                AdminDb.Execute(Repository.Connection, Nothing, "INSERT INTO ePackageErrors (ePackageID, StatusHistoryID, eRecordDocumentID, PRIADocumentIndex, RejectionReasonID, IsRejection, Message, Active) VALUES (?, ?, ?, ?, ?, ?, ?, 1)",
                                   package.ePackageId, statusHistoryId, e.ERecordDocumentID, e.PRIADocumentIndex, e.RejectionReasonId, e.IsRejection, If(e.Message, ""))
            Next
        End Sub

        Public Sub SetStatus(ByVal package As IRequestPackage, ByVal status As TypeDefinition.StatusType)
            ' The database is written first, then the in-memory status follows.
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackage SET StatusID = ?, StatusDateTime = ? WHERE ePackageID = ?", CInt(status), Now, package.ePackageId)
            package.Status.Description = status
        End Sub

        Public Sub MoveToQueue(ByVal package As IRequestPackage, ByVal queue As IQueue)
            ' queue must not be Nothing. The in-memory current queue changes only when the manager
            ' is the concrete QueueManager.
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackage SET CurrentQueueID = ? WHERE ePackageID = ?", queue.Id, package.ePackageId)
            Dim qm = TryCast(package.QueueManager, QueueManager)
            If qm IsNot Nothing Then qm.CurrentQueue = queue
        End Sub

        ''' <summary>Links the recorded receipt and documents to the package (ePackageDocuments) and marks it recorded.</summary>
        Public Sub MarkRecorded(ByVal package As IRequestPackage, ByVal receiptID As Integer, ByVal docIdsBySequence As Dictionary(Of Integer, Integer))
            ' The old links are deleted first, so calling this again does not duplicate them. A
            ' document whose Sequence is not in the dictionary gets no link and keeps its stored
            ' DocID. Example: {1: 501, 2: 502} with documents 1, 2 and 3 links two of them.
            AdminDb.Execute(Repository.Connection, Nothing, "DELETE FROM ePackageDocuments WHERE ePackageID = ?", package.ePackageId)
            For Each d In package.Package.Documents
                Dim docID As Integer = 0
                If docIdsBySequence.TryGetValue(d.Sequence, docID) Then
                    AdminDb.Execute(Repository.Connection, Nothing, "INSERT INTO ePackageDocuments (ePackageID, DocID, DocumentSequence) VALUES (?, ?, ?)", package.ePackageId, docID, d.Sequence)
                    AdminDb.Execute(Repository.Connection, Nothing, "UPDATE eRecordDocuments SET DocID = ? WHERE eRecordDocumentID = ?", docID, d.Id)
                End If
            Next
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackage SET ReceiptID = ? WHERE ePackageID = ?", receiptID, package.ePackageId)
            ' The status is set before the history entry, which is written before the errors,
            ' because SaveErrors needs that history id.
            SetStatus(package, TypeDefinition.StatusType.Recorded)
            Dim historyId = AddHistory(package.ePackageId, StatusHistoryType.Recorded, package.CurrentQueueId)
            SaveErrors(package, historyId)
        End Sub

        ''' <summary>Back to the first queue, pending, with no decisions and no current errors.</summary>
        Public Sub Reset(ByVal package As IRequestPackage)
            Dim first = Repository.Queues.GetQueues().FirstOrDefault
            ' Moving first means the Reset history entry below records the first queue through
            ' CurrentQueueId. With no queues the package stays where it was.
            If first IsNot Nothing Then MoveToQueue(package, first)
            ' Clears the decisions of all the package's document rows, then the in-memory ones, so
            ' both agree.
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE eRecordDocuments SET IsApproved = NULL WHERE ePackageID = ?", package.ePackageId)
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackageErrors SET Active = 0 WHERE ePackageID = ?", package.ePackageId)
            For Each d In package.Package.Documents
                d.IsApproved = Nothing
            Next
            package.Status.Errors.Clear()
            SetStatus(package, TypeDefinition.StatusType.Pending)
            AddHistory(package.ePackageId, StatusHistoryType.Reset, package.CurrentQueueId)
        End Sub
#End Region
    End Class

    ''' <summary>Who has a package open (ePackageCheckouts); a package is reviewed by one user at a time.</summary>
    Public Class CheckoutRepository

        Public Sub CheckOut(ByVal package As IRequestPackage)
            ' Adds a new open row on every call without checking CanAccess; the caller decides.
            ' Workstation is this machine's name.
            AdminDb.Execute(Repository.Connection, Nothing, "INSERT INTO ePackageCheckouts (ePackageID, UserID, Workstation, CheckOutDateTime, CheckedIn) VALUES (?, ?, ?, ?, 0)",
                               package.ePackageId, Repository.CurrentUserID, Environment.MachineName, Now)
        End Sub

        Public Sub CheckIn(ByVal package As IRequestPackage)
            If package Is Nothing Then Return
            ' Closes every open row of this user for the package, on any workstation.
            AdminDb.Execute(Repository.Connection, Nothing, "UPDATE ePackageCheckouts SET CheckedIn = 1 WHERE ePackageID = ? AND UserID = ? AND CheckedIn = 0", package.ePackageId, Repository.CurrentUserID)
        End Sub

        ''' <summary>False while another user (or this user elsewhere) holds the package.</summary>
        Public Function CanAccess(ByVal package As IRequestPackage) As Boolean
            If package Is Nothing Then Return False
            ' Counts open rows held by anyone except this user on this machine. The same user on
            ' another machine therefore blocks access, while the same user on the same machine
            ' does not.
            Return Repository.ToInt(AdminDb.Scalar(Repository.Connection, Nothing, "SELECT COUNT(*) FROM ePackageCheckouts WHERE ePackageID = ? AND CheckedIn = 0 AND NOT (UserID = ? AND Workstation = ?)",
                                                      package.ePackageId, Repository.CurrentUserID, Environment.MachineName)) = 0
        End Function

        ''' <summary>The open checkout of the package, or Nothing.</summary>
        Public Function GetCheckOutInformation(Of T As IRequestPackage)(ByVal package As T) As CheckOutInformation
            ' The newest open checkout only; TOP 1 is SQL Server syntax, consistent with the
            ' provider in CreateConnectionString.
            Dim dt = AdminDb.Table(Repository.Connection, Nothing, "SELECT TOP 1 ePackageCheckouts.UserID, ePackageCheckouts.Workstation, ePackageCheckouts.CheckOutDateTime, Users.UserName, Users.FullName, Users.CashDrawerID " &
                                      "FROM ePackageCheckouts LEFT OUTER JOIN Users ON ePackageCheckouts.UserID = Users.UserID " &
                                      "WHERE ePackageCheckouts.ePackageID = ? AND ePackageCheckouts.CheckedIn = 0 ORDER BY ePackageCheckouts.CheckOutDateTime DESC", package.ePackageId)
            If dt.Rows.Count = 0 Then Return Nothing
            Dim r = dt.Rows(0)
            Dim info As New CheckOutInformation With {.Workstation = Repository.ToStr(r("Workstation")), .CheckedOut = Repository.ToDate(r("CheckOutDateTime"))}
            ' A user is built only when the Users join found the row; its department is "" and its
            ' department id is 0.
            If Not IsDBNull(r("UserName")) Then
                info.User = New Domain.DocuProUser(Repository.ToStr(r("UserName")), Repository.ToInt(r("UserID")), Repository.ToStr(r("FullName")), "", 0, Repository.ToInt(r("CashDrawerID")))
            End If
            Return info
        End Function
    End Class

    Public Class DocumentRepository

        ''' <summary>
        ''' The DocuPro department of a package's document: with option eRecording_UsePackageDepartment
        ''' "yes", the department whose PriaTranslationValue is the package's value; otherwise, or when
        ''' none matches, the department of option erecording_department.
        ''' </summary>
        Public Function GetDepartment(ByVal departmentFromPackage As Integer) As Integer
            ' The comparison is exact, so "Yes" does not turn the mapping on.
            If Repository.GetOption("eRecording_UsePackageDepartment") = "yes" Then
                Dim mapped = Repository.ToInt(AdminDb.Scalar(Repository.Connection, Nothing, "SELECT DeptID FROM Departments WHERE PriaTranslationValue = ?", departmentFromPackage))
                ' Repository.ToInt gives 0 for no match or a null value, hence the > 0 test.
                If mapped > 0 Then Return mapped
            End If
            ' Val reads the option's leading number, so "12" gives 12 and "" gives 0.
            Return CInt(Val(Repository.GetOption("erecording_department")))
        End Function
    End Class

    Public Class InstrumentRepository

        Private Shared Function Read(ByVal dt As DataTable) As IInstrumentType
            ' The first row, or Nothing when the query returned none.
            If dt.Rows.Count = 0 Then Return Nothing
            Dim r = dt.Rows(0)
            Return New InstrumentType With {.Id = Repository.ToInt(r("InstrumentID")), .Name = Repository.ToStr(r("Name")), .Code = Repository.ToStr(r("Code"))}
        End Function

        ''' <summary>The instrument with the package's code, e-recordable ones first.</summary>
        Public Function FindInstrumentTypeByCode(ByVal code As String) As IInstrumentType
            ' eRecord DESC and Active DESC put e-recordable, then active, instruments first, then
            ' the lowest id. A Nothing code is searched as "".
            Return Read(AdminDb.Table(Repository.Connection, Nothing, "SELECT TOP 1 InstrumentID, Name, Code FROM Instruments WHERE Code = ? ORDER BY eRecord DESC, Active DESC, InstrumentID", If(code, "")))
        End Function

        Public Function FindInstrumentTypeById(ByVal id As Integer) As IInstrumentType
            Return Read(AdminDb.Table(Repository.Connection, Nothing, "SELECT InstrumentID, Name, Code FROM Instruments WHERE InstrumentID = ?", id))
        End Function

        ''' <summary>True when the instrument names a document label.</summary>
        Public Function FindInstrumentLabelsDefined(ByVal id As Integer) As Boolean
            Dim dt = AdminDb.Table(Repository.Connection, Nothing, "SELECT DocLabel, DocLabel2 FROM Instruments WHERE InstrumentID = ?", id)
            If dt.Rows.Count = 0 Then Return False
            ' An unknown id gives False; blank labels after Trim count as undefined.
            Return Repository.ToStr(dt.Rows(0)("DocLabel")).Trim <> "" OrElse Repository.ToStr(dt.Rows(0)("DocLabel2")).Trim <> ""
        End Function
    End Class

    ''' <summary>The stored rejection reasons (eRejectionReasons).</summary>
    Public Class RejectionRepository

        ''' <summary>The active reasons in sort order; NotApplicable lists them all, another filter only its own.</summary>
        Public Function GetRejectionReasons(ByVal filter As TypeDefinition.ValidationFilterType) As List(Of IRecordingError)
            Dim sql = "SELECT RejectionReasonID, Reason, IsRejection, IsActive, SortOrder FROM eRejectionReasons WHERE IsActive = 1"
            ' The WHERE clause keeps only active reasons, so every returned item has IsActive
            ' True. NotApplicable adds no FilterType condition.
            Dim dt = If(filter = TypeDefinition.ValidationFilterType.NotApplicable,
                        AdminDb.Table(Repository.Connection, Nothing, sql & " ORDER BY SortOrder, RejectionReasonID"),
                        AdminDb.Table(Repository.Connection, Nothing, sql & " AND FilterType = ? ORDER BY SortOrder, RejectionReasonID", CInt(filter)))
            Dim list As New List(Of IRecordingError)
            For Each r As DataRow In dt.Rows
                list.Add(New RecordingError With {
                    .RejectionReasonId = Repository.ToInt(r("RejectionReasonID")),
                    .Message = Repository.ToStr(r("Reason")),
                    .IsRejection = Repository.ToBool(r("IsRejection")),
                    .IsActive = Repository.ToBool(r("IsActive")),
                    .SortOrder = Repository.ToInt(r("SortOrder"))})
            Next
            Return list
        End Function
    End Class

End Namespace
