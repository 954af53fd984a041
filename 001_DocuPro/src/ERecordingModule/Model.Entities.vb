' ERecordingModule entities: the in-memory package (request, documents, parties, images, status,
' errors, queue) that Repository loads from the package tables, and the rows of the start page's
' package grid (ERecordingPackages).

Imports System.ComponentModel

Namespace Global.ERecordingModule.Model.Entities

    ''' <summary>
    ''' The in-memory package that PackageRepository.GetSinglePackageForViewing builds. Package,
    ''' Status and QueueManager start as fresh instances, so a new RequestPackage has all three set
    ''' before any data is loaded into it.
    ''' </summary>
    Public Class RequestPackage
        Implements IRequestPackage

        Public Property ePackageId As Integer Implements IRequestPackage.ePackageId
        Public Property PackageNumber As String = "" Implements IRequestPackage.PackageNumber
        Public Property VendorName As String = ""
        Public Property SubmitterName As String = ""
        Public Property Received As Date?
        Public Property ReceiptID As Integer
        Public Property Package As IPackage = New Package Implements IRequestPackage.Package
        Public Property Status As IPackageStatus = New PackageStatus Implements IRequestPackage.Status
        ''' <summary>
        ''' The manager gets Me and reads this package's Package each time it is asked for
        ''' documents, so it always follows whatever Package currently holds.
        ''' </summary>
        Public Property QueueManager As IQueueManager = New QueueManager(Me) Implements IRequestPackage.QueueManager
        ''' <summary>The converter that loaded the package; it fills the images on ReHydrateOriginalRequest.</summary>
        Public Property Converter As Global.PRIA_Conversion.ConversionController

        ''' <summary>
        ''' 0 when there is no current queue, for example when the stored CurrentQueueID matched no
        ''' workflow queue; PackageRepository.AddHistory then records queue 0.
        ''' </summary>
        Public ReadOnly Property CurrentQueueId As Integer Implements IRequestPackage.CurrentQueueId
            Get
                Return If(QueueManager.CurrentQueue Is Nothing, 0, QueueManager.CurrentQueue.Id)
            End Get
        End Property

        ''' <summary>Lets go of the images and the receipt; the package's data stays readable.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Only documents whose file is the concrete EmbeddedFile are emptied, because Clear is
            ' declared on that class. After this, PrimaryImage is Nothing, so
            ' PackageRepository.SaveImages writes nothing for the package until
            ' ReHydrateOriginalRequest loads the images again.
            For Each d In Package.Documents
                Dim f = TryCast(d.EmbeddedFile, EmbeddedFile)
                If f IsNot Nothing Then f.Clear()
            Next
            Package.Receipt = Nothing
        End Sub
    End Class

    ''' <summary>
    ''' Receipt is an untyped slot that RequestPackage.Dispose sets back to Nothing.
    ''' </summary>
    Public Class Package
        Implements IPackage
        Public Property Receipt As Object Implements IPackage.Receipt
        ''' <summary>
        ''' The list object is fixed but its contents are not; GetSinglePackageForViewing appends
        ''' documents in Sequence order.
        ''' </summary>
        Public ReadOnly Property Documents As New List(Of IERecordDocument) Implements IPackage.Documents
    End Class

    ''' <summary>
    ''' One document of the package as loaded from eRecordDocuments, together with its parties and
    ''' taxes.
    ''' </summary>
    Public Class ERecordDocument
        Implements IERecordDocument

        Public Property Id As Integer Implements IERecordDocument.Id
        Public Property Sequence As Integer Implements IERecordDocument.Sequence
        Public Property InstrumentCode As String = "" Implements IERecordDocument.InstrumentCode
        ''' <summary>
        ''' The raw department value from the package; DocumentRepository.GetDepartment maps it to a
        ''' DocuPro department.
        ''' </summary>
        Public Property DepartmentFromPackage As Integer Implements IERecordDocument.DepartmentFromPackage
        Public ReadOnly Property ActionItems As New List(Of IActionItem) Implements IERecordDocument.ActionItems
        ''' <summary>
        ''' Nothing means no decision yet. It is read from and written to a nullable column, and
        ''' Reset sets it back to Nothing.
        ''' </summary>
        Public Property IsApproved As Boolean? Implements IERecordDocument.IsApproved
        Public ReadOnly Property Taxes As New DocumentTaxes Implements IERecordDocument.Taxes
        ''' <summary>
        ''' Nothing is stored as DBNull through Repository.NullIf, so an empty amount stays distinct
        ''' from zero.
        ''' </summary>
        Public Property Consideration As Decimal? Implements IERecordDocument.Consideration
        Public Property MortgageConsideration As Decimal? Implements IERecordDocument.MortgageConsideration
        Public ReadOnly Property Grantors As New List(Of IDocumentParty) Implements IERecordDocument.Grantors
        Public ReadOnly Property Grantees As New List(Of IDocumentParty) Implements IERecordDocument.Grantees
        ''' <summary>
        ''' Created empty; ReHydrateOriginalRequest fills it when the package is opened.
        ''' </summary>
        Public ReadOnly Property EmbeddedFile As IEmbeddedFile = New EmbeddedFile Implements IERecordDocument.EmbeddedFile
        ''' <summary>The DocuPro document made from it when the package was recorded.</summary>
        Public Property DocID As Integer
    End Class

    Public Class DocumentParty
        Implements IDocumentParty
        Public Property FullName As String = "" Implements IDocumentParty.FullName
    End Class

    Public Class ActionItem
        Implements IActionItem
        Public Property Description As String = "" Implements IActionItem.Description
        Public Property IsValidated As Boolean Implements IActionItem.IsValidated
    End Class

    ''' <summary>
    ''' ImageID is the eRecordDocumentImages key. An image built in memory keeps the default 0 and
    ''' is skipped by SaveImages, which writes only when ImageID &gt; 0.
    ''' </summary>
    Public Class EmbeddedDocument
        Implements IEmbeddedDocument
        Public Property ImageID As Integer
        Public Property Image As Byte() Implements IEmbeddedDocument.Image
    End Class

    ''' <summary>DocumentImages holds the primary TIFF (first) once loaded; SecondaryImages the helper TIFFs.</summary>
    Public Class EmbeddedFile
        Implements IEmbeddedFile

        Public ReadOnly Property DocumentImages As New List(Of IEmbeddedDocument) Implements IEmbeddedFile.DocumentImages
        Public ReadOnly Property SecondaryImages As New List(Of IEmbeddedDocument) Implements IEmbeddedFile.SecondaryImages

        ''' <summary>
        ''' Nothing while DocumentImages is empty, that is, before rehydration or after Clear.
        ''' </summary>
        Public ReadOnly Property PrimaryImage As IEmbeddedDocument Implements IEmbeddedFile.PrimaryImage
            Get
                Return DocumentImages.FirstOrDefault
            End Get
        End Property

        ''' <summary>
        ''' Friend, so only this assembly empties the lists; RequestPackage.Dispose relies on it.
        ''' </summary>
        Friend Sub Clear()
            DocumentImages.Clear()
            SecondaryImages.Clear()
        End Sub
    End Class

    Public Class InstrumentType
        Implements IInstrumentType
        Public Property Id As Integer Implements IInstrumentType.Id
        Public Property Name As String = "" Implements IInstrumentType.Name
        Public Property Code As String = "" Implements IInstrumentType.Code
    End Class

    ''' <summary>
    ''' Used in two ways: as a package error, where the document fields are filled, and as an
    ''' eRejectionReasons row from RejectionRepository, where IsActive and SortOrder are filled.
    ''' </summary>
    Public Class RecordingError
        Implements IRecordingError
        Public Property RejectionReasonId As Integer Implements IRecordingError.RejectionReasonId
        Public Property Message As String = "" Implements IRecordingError.Message
        Public Property IsRejection As Boolean Implements IRecordingError.IsRejection
        ''' <summary>
        ''' 0 when the error row has no document, because Repository.ToInt maps null to 0.
        ''' </summary>
        Public Property ERecordDocumentID As Integer Implements IRecordingError.ERecordDocumentID
        Public Property PRIADocumentIndex As Integer Implements IRecordingError.PRIADocumentIndex
        ''' <summary>eRejectionReasons only: listed in the review and in the options' editor.</summary>
        Public Property IsActive As Boolean = True
        Public Property SortOrder As Integer
    End Class

    Public Class PackageStatus
        Implements IPackageStatus
        ''' <summary>
        ''' Starts as Pending; GetSinglePackageForViewing overwrites it with the stored StatusID.
        ''' </summary>
        Public Property Description As TypeDefinition.StatusType = TypeDefinition.StatusType.Pending Implements IPackageStatus.Description
        ''' <summary>
        ''' Only the package's active errors. The same objects may also appear under a
        ''' StatusRecord's Errors.
        ''' </summary>
        Public ReadOnly Property Errors As New List(Of IRecordingError) Implements IPackageStatus.Errors
        ''' <summary>
        ''' The history in EntryDateTime order, as GetSinglePackageForViewing reads it.
        ''' </summary>
        Public ReadOnly Property AllStatusRecords As New List(Of IStatusRecord) Implements IPackageStatus.AllStatusRecords
    End Class

    Public Class StatusRecord
        Implements IStatusRecord
        Public Property HistoryType As StatusHistoryType Implements IStatusRecord.HistoryType
        Public Property QueueId As Integer Implements IStatusRecord.QueueId
        ''' <summary>
        ''' A null EntryDateTime is loaded as Date.MinValue.
        ''' </summary>
        Public Property EntryDateTime As Date Implements IStatusRecord.EntryDateTime
        Public ReadOnly Property Errors As New List(Of IRecordingError) Implements IStatusRecord.Errors
    End Class

    Public Class Queue
        Implements IQueue
        Public Property Id As Integer Implements IQueue.Id
        Public Property Name As String = "" Implements IQueue.Name
        ''' <summary>
        ''' Set only by QueueRepository.GetQueues, and only on the last queue of the workflow.
        ''' </summary>
        Public Property IsTermination As Boolean Implements IQueue.IsTermination
    End Class

    ''' <summary>Every document of the package is worked on in every queue.</summary>
    Public Class QueueManager
        Implements IQueueManager

        Private ReadOnly _request As RequestPackage

        Public Sub New(ByVal request As RequestPackage)
            _request = request
        End Sub

        Public Property CurrentQueue As IQueue Implements IQueueManager.CurrentQueue

        Public ReadOnly Property CurrentItemsAvailable As List(Of IERecordDocument) Implements IQueueManager.CurrentItemsAvailable
            Get
                ' Builds a new sorted list on every read, so changing the returned list does not
                ' touch Package.Documents. OrderBy is stable, so documents with equal Sequence
                ' keep their load order.
                Return _request.Package.Documents.OrderBy(Function(d) d.Sequence).ToList
            End Get
        End Property
    End Class

    ''' <summary>Who holds a package open for review (ePackageCheckouts).</summary>
    Public Class CheckOutInformation
        ''' <summary>
        ''' Nothing when the checkout's user has no Users row.
        ''' </summary>
        Public Property User As Domain.DocuProUser
        Public Property Workstation As String = ""
        Public Property CheckedOut As Date?
    End Class

    ''' <summary>A package row of the start page's grid, with its receipt and documents once recorded.</summary>
    Public Class ERecordingPackage
        Public Property ePackageId As Integer
        Public Property PackageNumber As String = ""
        Public Property Received As Date?
        Public Property Status As String = ""
        Public Property Vendor As String = ""
        Public Property Submitter As String = ""
        Public Property DocumentCount As Integer
        ''' <summary>
        ''' 0 when the package row has no CurrentQueueID; RemoveFromPendingQueue treats such a row
        ''' as shown in every queue.
        ''' </summary>
        Public Property QueueId As Integer
        ''' <summary>
        ''' Empty when the package has no ReceiptID; filled by PackageRepository.ReadRows.
        ''' </summary>
        Public Property Receipt As New List(Of ERecordingPackageReceipt)
        ''' <summary>
        ''' Filled from ePackageDocuments, which MarkRecorded writes, so it stays empty until the
        ''' package is recorded.
        ''' </summary>
        Public Property Documents As New List(Of ERecordingPackageDocument)
    End Class

    Public Class ERecordingPackageReceipt
        Public Property ReceiptID As Integer
        Public Property ReceiptNumber As String = ""
        Public Property ReceiptDateTime As Date?
        Public Property Customer As String = ""
        Public Property User As String = ""
        Public Property CashDrawer As String = ""
    End Class

    Public Class ERecordingPackageDocument
        Public Property DocID As Integer
        Public Property DocNumber As String = ""
        Public Property RecordDateTime As Date?
        Public Property Name As String = ""
        Public Property Book As String = ""
        Public Property Page As String = ""
    End Class

    ''' <summary>The packages of one queue view, bound to the start page's grid.</summary>
    Public Class ERecordingPackages
        Inherits BindingList(Of ERecordingPackage)

        Public Sub New()
        End Sub

        Public Sub New(ByVal rows As IList(Of ERecordingPackage))
            ' BindingList wraps the given list rather than copying it; ReadRows passes a list it
            ' has just built.
            MyBase.New(rows)
        End Sub

        ''' <summary>A package closed after review leaves the pending list shown.</summary>
        Public Sub RemoveFromPendingQueue(ByVal package As IRequestPackage)
            If package Is Nothing Then Return
            ' Queue id 0 removes the package's rows whatever queue they show.
            RemoveFromPendingQueue(package.ePackageId, 0)
        End Sub

        ''' <summary>
        ''' Removes the package's row; with a queue id, only while the row is still shown in that
        ''' queue (a broadcast names the queue the package left).
        ''' </summary>
        Public Sub RemoveFromPendingQueue(ByVal ePackageId As Integer, ByVal queueId As Integer)
            ' Walks backward so RemoveAt does not shift rows that have not been checked yet, and
            ' every matching row is removed. Example: with rows for package 8 in queues 3 and 5, a
            ' call with queue 3 removes only the first row. A call with queue 0, or a row with
            ' QueueId 0, matches regardless of queue.
            For i As Integer = Count - 1 To 0 Step -1
                If Me(i).ePackageId = ePackageId AndAlso (queueId = 0 OrElse Me(i).QueueId = 0 OrElse Me(i).QueueId = queueId) Then
                    RemoveAt(i)
                End If
            Next
        End Sub
    End Class

End Namespace

Namespace Global.ERecordingModule.Domain

    ''' <summary>The DocuPro user the module works for.</summary>
    Public Class DocuProUser
        ''' <summary>
        ''' Every value is fixed at construction; GetCheckOutInformation passes "" and 0 for the
        ''' department it does not read.
        ''' </summary>
        Public Sub New(ByVal userName As String, ByVal userID As Integer, ByVal fullName As String, ByVal department As String, ByVal departmentID As Integer, ByVal cashDrawerID As Integer)
            Me.UserName = userName
            Me.UserID = userID
            Me.FullName = fullName
            Me.Department = department
            Me.DepartmentID = departmentID
            Me.CashDrawerID = cashDrawerID
        End Sub

        Public ReadOnly Property UserName As String
        Public ReadOnly Property UserID As Integer
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Department As String
        Public ReadOnly Property DepartmentID As Integer
        Public ReadOnly Property CashDrawerID As Integer
    End Class

End Namespace

Namespace Global.ERecordingModule

    ''' <summary>The module's session: the user it acts for.</summary>
    Public NotInheritable Class Manager
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Shared for the whole process. Repository.CurrentUserID reads it and gives 0 while it is
        ''' unset.
        ''' </summary>
        Public Shared Property DocuProUser As Domain.DocuProUser
    End Class

End Namespace
