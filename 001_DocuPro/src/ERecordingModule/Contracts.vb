' ERecordingModule contracts: what the review screen, the start page and the controllers know of
' an e-recording package (the request, its documents, parties, images, status, errors and queue),
' and the module's type definitions. The classes behind them are in Model.Entities.vb.

Namespace Global.ERecordingModule

    ''' <summary>
    ''' A package as it waits in a queue: the package itself, its status and errors, and the queue
    ''' it sits in.
    ''' </summary>
    Public Interface IRequestPackage
        Inherits IDisposable
        ReadOnly Property ePackageId As Integer
        ReadOnly Property PackageNumber As String
        ReadOnly Property Package As IPackage
        ReadOnly Property Status As IPackageStatus
        ReadOnly Property QueueManager As IQueueManager
        ReadOnly Property CurrentQueueId As Integer
    End Interface

    ''' <summary>
    ''' The package content. Receipt holds DocuPro's receipt (Automation.Receipts.Receipt) while the
    ''' package is reviewed; it is typed Object because the module does not build receipts itself.
    ''' </summary>
    Public Interface IPackage
        Property Receipt As Object
        ReadOnly Property Documents As List(Of IERecordDocument)
    End Interface

    Public Interface IERecordDocument
        ReadOnly Property Id As Integer
        ReadOnly Property Sequence As Integer
        ReadOnly Property InstrumentCode As String
        ''' <summary>The department value the submitter sent; Departments.PriaTranslationValue maps it.</summary>
        ReadOnly Property DepartmentFromPackage As Integer
        ReadOnly Property ActionItems As List(Of IActionItem)
        ''' <summary>Nothing while undecided, True approved, False rejected.</summary>
        Property IsApproved As Boolean?
        ReadOnly Property Taxes As DocumentTaxes
        Property Consideration As Decimal?
        Property MortgageConsideration As Decimal?
        ReadOnly Property Grantors As List(Of IDocumentParty)
        ReadOnly Property Grantees As List(Of IDocumentParty)
        ReadOnly Property EmbeddedFile As IEmbeddedFile
    End Interface

    Public Interface IDocumentParty
        ReadOnly Property FullName As String
    End Interface

    ''' <summary>A check the reviewer must complete before approving a document.</summary>
    Public Interface IActionItem
        ReadOnly Property Description As String
        Property IsValidated As Boolean
    End Interface

    ''' <summary>The images sent with a document: the document pages and the helper pages.</summary>
    Public Interface IEmbeddedFile
        ReadOnly Property PrimaryImage As IEmbeddedDocument
        ReadOnly Property DocumentImages As List(Of IEmbeddedDocument)
        ReadOnly Property SecondaryImages As List(Of IEmbeddedDocument)
    End Interface

    ''' <summary>One multi-page TIFF.</summary>
    Public Interface IEmbeddedDocument
        Property Image As Byte()
    End Interface

    Public Interface IInstrumentType
        ReadOnly Property Id As Integer
        ReadOnly Property Name As String
        ReadOnly Property Code As String
    End Interface

    ''' <summary>
    ''' An error or rejection reason. Stored reasons (eRejectionReasons) have no document; errors on
    ''' a package name the document by ERecordDocumentID and by its sequence (PRIADocumentIndex).
    ''' </summary>
    Public Interface IRecordingError
        Property RejectionReasonId As Integer
        Property Message As String
        Property IsRejection As Boolean
        Property ERecordDocumentID As Integer
        Property PRIADocumentIndex As Integer
    End Interface

    ''' <summary>The package's status: the current one with its errors, and the history.</summary>
    Public Interface IPackageStatus
        Property Description As TypeDefinition.StatusType
        ReadOnly Property Errors As List(Of IRecordingError)
        ReadOnly Property AllStatusRecords As List(Of IStatusRecord)
    End Interface

    Public Interface IStatusRecord
        ReadOnly Property HistoryType As StatusHistoryType
        ReadOnly Property QueueId As Integer
        ReadOnly Property EntryDateTime As Date
        ReadOnly Property Errors As List(Of IRecordingError)
    End Interface

    Public Interface IQueueManager
        ReadOnly Property CurrentQueue As IQueue
        ''' <summary>The package's documents the current queue works on.</summary>
        ReadOnly Property CurrentItemsAvailable As List(Of IERecordDocument)
    End Interface

    ''' <summary>An e-recording queue: a WorkflowTasks row of type TypeDefinition.QueueTaskType.</summary>
    Public Interface IQueue
        ReadOnly Property Id As Integer
        ReadOnly Property Name As String
        ''' <summary>The last queue of the workflow, where packages are recorded or rejected.</summary>
        ReadOnly Property IsTermination As Boolean
    End Interface

    ''' <summary>Taxes the submitter declared for one document (ePackageDocumentTaxes).</summary>
    Public Class DocumentTaxes
        Public Property DeedTax As Decimal?
        Public Property MortgageTax As Decimal?
        Public Property PublicTrustTax As Decimal?
    End Class

    ''' <summary>The review outcome of a package as a whole.</summary>
    Public Enum PackageStates
        [New]
        Rejected
        Approved
    End Enum

    ''' <summary>What a status history record tells (eStatusHistory.HistoryType).</summary>
    Public Enum StatusHistoryType
        Received = 0
        Moved = 1
        Recorded = 2
        Rejected = 4
        Reset = 5
        Voided = 6
    End Enum

    Public NotInheritable Class TypeDefinition
        Private Sub New()
        End Sub

        ''' <summary>ePackage.StatusID.</summary>
        Public Enum StatusType
            Pending = 1
            Recorded = 2
            Failed = 3
            Rejected = 4
            Voided = 5
        End Enum

        ''' <summary>Which stored rejection reasons to list (eRejectionReasons.FilterType).</summary>
        Public Enum ValidationFilterType
            NotApplicable = 0
            Package = 1
            Document = 2
        End Enum

        ''' <summary>WorkflowTasks.Type of the e-recording queues.</summary>
        Public Const QueueTaskType As Integer = 2
    End Class

End Namespace
