' AutoTorrensModule.Domain: the Torrens certificate, its memorials and transfers, the event
' arguments the module's controls raise, the lock state and the module's user, written from the
' calls in frmTorrensCertificate, frmStartPage and the report classes.

Namespace Global.AutoTorrensModule.Domain

    ''' <summary>
    ''' Declared without values, so Save is 0, Process is 1 and Record is 2; a field of this type
    ''' that is never set reads as Save.
    ''' </summary>
    Public Enum TorrensSaveType
        Save
        Process
        Record
    End Enum

    ''' <summary>
    ''' The state handed to ILockable.ChangeState; Edit is 0, so it is also the default of any field
    ''' of this type.
    ''' </summary>
    Public Enum LockableState
        Edit
        Locked
    End Enum

    ''' <summary>Status column of TorrensCertificates.</summary>
    Public Enum CertificateStatus
        ''' <summary>
        ''' Repository writes CInt(Status) and reads the column back with CType(ToInt(...)), and its
        ''' SQL also uses these numbers as literals: Status = 1 in GetTransferable, Status &lt;&gt;
        ''' 2 in Search, SET Status = 2 in Cancel and SET Status = 1 in Delete. A NULL Status column
        ''' reads as 0, that is Draft.
        ''' </summary>
        Draft = 0
        Active = 1
        Cancelled = 2
    End Enum

    ''' <summary>
    ''' Implemented by the module's controls so the host can switch them between editing and
    ''' read-only.
    ''' </summary>
    Public Interface ILockable
        Sub ChangeState(ByVal state As LockableState)
    End Interface

    ''' <summary>
    ''' NotInheritable and holding nothing but the enum, so ValidationType is always written as
    ''' TypeDefinition.ValidationType.
    ''' </summary>
    Public NotInheritable Class TypeDefinition
        ''' <summary>The lookup lists kept in TorrensLookups (LookupType).</summary>
        Public Enum ValidationType
            ''' <summary>
            ''' These numbers are stored in TorrensLookups.LookupType: LookupRepository selects and
            ''' inserts with CInt(type), so renumbering them makes existing lookup rows belong to a
            ''' different list.
            ''' </summary>
            CertificateType = 1
            ConsiderationTypes = 2
        End Enum
    End Class

    ''' <summary>A document of the program (the deed behind a certificate).</summary>
    Public Interface ITorrensDocument
        ''' <summary>
        ''' Filled by CertificateRepository.Read from the joined DeedNumber and DeedRecorded columns
        ''' and by DocumentRepository.FindByNumber; Recorded is Nothing when the document has no
        ''' record time.
        ''' </summary>
        Property Id As Integer
        Property Number As String
        Property Recorded As Date?
    End Interface

    Public Class TorrensDocument : Implements ITorrensDocument
        Public Property Id As Integer Implements ITorrensDocument.Id
        Public Property Number As String Implements ITorrensDocument.Number
        Public Property Recorded As Date? Implements ITorrensDocument.Recorded
    End Class

    ''' <summary>
    ''' One entry on a certificate; SortOrder, then the Id, fixes the order in which
    ''' MemorialRepository returns them.
    ''' </summary>
    Public Interface ITorrensMemorial
        Property Id As Integer
        Property TorrensCertificateId As Integer
        Property DocumentId As Integer
        Property DocumentNumber As String
        Property InstrumentType As String
        Property RecordDate As Date?
        Property DocumentDate As Date?
        Property Consideration As Decimal?
        Property RunningFavor As String
        Property Signature As String
        Property SortOrder As Integer
        Property Notes As String
    End Interface

    ''' <summary>
    ''' The String members start as "", so a memorial built here or by MemorialRepository.Read never
    ''' holds Nothing in them unless a caller sets it.
    ''' </summary>
    Public Class TorrensMemorial : Implements ITorrensMemorial
        Public Property Id As Integer Implements ITorrensMemorial.Id
        Public Property TorrensCertificateId As Integer Implements ITorrensMemorial.TorrensCertificateId
        Public Property DocumentId As Integer Implements ITorrensMemorial.DocumentId
        Public Property DocumentNumber As String = "" Implements ITorrensMemorial.DocumentNumber
        Public Property InstrumentType As String = "" Implements ITorrensMemorial.InstrumentType
        Public Property RecordDate As Date? Implements ITorrensMemorial.RecordDate
        Public Property DocumentDate As Date? Implements ITorrensMemorial.DocumentDate
        Public Property Consideration As Decimal? Implements ITorrensMemorial.Consideration
        Public Property RunningFavor As String = "" Implements ITorrensMemorial.RunningFavor
        Public Property Signature As String = "" Implements ITorrensMemorial.Signature
        Public Property SortOrder As Integer Implements ITorrensMemorial.SortOrder
        Public Property Notes As String = "" Implements ITorrensMemorial.Notes

        ''' <summary>A copy not yet stored (Id 0), for carrying a memorial to a new certificate.</summary>
        Public Function CopyAsNew() As TorrensMemorial
            ' MemberwiseClone makes a shallow copy, and every member is a value type, a nullable
            ' or a String, so the copy and the original share nothing that can be changed through
            ' one of them.
            Dim m = DirectCast(MemberwiseClone(), TorrensMemorial)
            ' Id 0 makes MemorialRepository.Save insert a new row instead of updating the
            ' original's row, and it keeps the copy out of SaveAll's list of stored rows to keep.
            m.Id = 0
            ' SaveAll sets this to the owning certificate's Id before saving, so 0 only lasts
            ' until the copy is saved with its new certificate.
            m.TorrensCertificateId = 0
            Return m
        End Function
    End Class

    ''' <summary>
    ''' A link from the certificate a title came from to the certificate it went to;
    ''' TransferRepository reads the transfers into one certificate and saves them.
    ''' </summary>
    Public Interface ITorrensTransfer
        Property Id As Integer
        Property TransferredFromCertificateId As Integer
        Property TransferredToCertificateId As Integer
        Property TransferredFromCertificateNumber As String
        Property TransferDate As Date?
        Property TransferredFromCertificate As ITorrensCertificate
        ReadOnly Property TransferredFromIsCancelled As Boolean
    End Interface

    Public Class TorrensTransfer : Implements ITorrensTransfer
        Public Property Id As Integer Implements ITorrensTransfer.Id
        Public Property TransferredFromCertificateId As Integer Implements ITorrensTransfer.TransferredFromCertificateId
        Public Property TransferredToCertificateId As Integer Implements ITorrensTransfer.TransferredToCertificateId
        Public Property TransferredFromCertificateNumber As String = "" Implements ITorrensTransfer.TransferredFromCertificateNumber
        Public Property TransferDate As Date? Implements ITorrensTransfer.TransferDate
        ''' <summary>
        ''' TransferRepository.GetForCertificate fills this with the source certificate read without
        ''' its transfers; when it is set, TransferRepository.Save copies its Id and Number over the
        ''' two fields above.
        ''' </summary>
        Public Property TransferredFromCertificate As ITorrensCertificate Implements ITorrensTransfer.TransferredFromCertificate
        ''' <summary>True once the certificate transferred from has been cancelled by this transfer.</summary>
        Public ReadOnly Property TransferredFromIsCancelled As Boolean Implements ITorrensTransfer.TransferredFromIsCancelled
            Get
                ' Reads the loaded source, not the stored id: a transfer whose source was never
                ' loaded (Nothing) reads False even if that certificate is cancelled in the
                ' database.
                Return TransferredFromCertificate IsNot Nothing AndAlso TransferredFromCertificate.Status = CertificateStatus.Cancelled
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The certificate as the forms edit it; CertificateRepository.Read fills the scalar members
    ''' and Query adds the memorials and transfers to the two lists.
    ''' </summary>
    Public Interface ITorrensCertificate
        Property Id As Integer
        Property Number As String
        Property CertificateDate As Date
        Property CertificateTypeId As Integer
        Property CertificateType As String
        Property FileNumber As String
        Property RecordDate As Date?
        Property RecordedDocumentId As Integer
        Property DeedDocumentId As Integer
        Property DeedDocument As ITorrensDocument
        Property Owner As String
        Property OwnerAddress As String
        Property OwnerCity As String
        Property OwnerCounty As String
        Property OwnerStateId As Integer
        Property OwnerType As String
        Property ConsiderationType As String
        Property Consideration As Decimal?
        Property Legal As String
        Property Status As CertificateStatus
        Property CancelledDate As Date?
        Property CancelledByCertificateId As Integer
        ReadOnly Property IsNumberAssigned As Boolean
        ReadOnly Property HasRecordedDocument As Boolean
        ReadOnly Property Memorials As List(Of ITorrensMemorial)
        ReadOnly Property Transfers As List(Of ITorrensTransfer)
    End Interface

    Public Class TorrensCertificate : Implements ITorrensCertificate
        ''' <summary>
        ''' The lists are fixed for the object's life, but their contents are not: callers add and
        ''' remove items through Memorials and Transfers.
        ''' </summary>
        Private ReadOnly _memorials As New List(Of ITorrensMemorial)
        Private ReadOnly _transfers As New List(Of ITorrensTransfer)

        Public Property Id As Integer Implements ITorrensCertificate.Id
        Public Property Number As String = "" Implements ITorrensCertificate.Number
        ''' <summary>
        ''' Today is evaluated each time a certificate is constructed, so a new certificate is dated
        ''' the day it is created; Read also falls back to Today when the column is NULL.
        ''' </summary>
        Public Property CertificateDate As Date = Today Implements ITorrensCertificate.CertificateDate
        Public Property CertificateTypeId As Integer Implements ITorrensCertificate.CertificateTypeId
        Public Property CertificateType As String = "" Implements ITorrensCertificate.CertificateType
        Public Property FileNumber As String = "" Implements ITorrensCertificate.FileNumber
        Public Property RecordDate As Date? Implements ITorrensCertificate.RecordDate
        Public Property RecordedDocumentId As Integer Implements ITorrensCertificate.RecordedDocumentId
        Public Property DeedDocumentId As Integer Implements ITorrensCertificate.DeedDocumentId
        Public Property DeedDocument As ITorrensDocument Implements ITorrensCertificate.DeedDocument
        Public Property Owner As String = "" Implements ITorrensCertificate.Owner
        Public Property OwnerAddress As String = "" Implements ITorrensCertificate.OwnerAddress
        Public Property OwnerCity As String = "" Implements ITorrensCertificate.OwnerCity
        Public Property OwnerCounty As String = "" Implements ITorrensCertificate.OwnerCounty
        Public Property OwnerStateId As Integer Implements ITorrensCertificate.OwnerStateId
        Public Property OwnerType As String = "" Implements ITorrensCertificate.OwnerType
        Public Property ConsiderationType As String = "" Implements ITorrensCertificate.ConsiderationType
        Public Property Consideration As Decimal? Implements ITorrensCertificate.Consideration
        Public Property Legal As String = "" Implements ITorrensCertificate.Legal
        ''' <summary>
        ''' A new certificate starts as Draft; IsNumberAssigned stays False until Status is changed.
        ''' </summary>
        Public Property Status As CertificateStatus = CertificateStatus.Draft Implements ITorrensCertificate.Status
        Public Property CancelledDate As Date? Implements ITorrensCertificate.CancelledDate
        Public Property CancelledByCertificateId As Integer Implements ITorrensCertificate.CancelledByCertificateId

        ''' <summary>True once the certificate has been processed (its number is final).</summary>
        Public ReadOnly Property IsNumberAssigned As Boolean Implements ITorrensCertificate.IsNumberAssigned
            Get
                ' Both parts are needed: Status Active with Number "" gives False, and Status
                ' Draft with Number "12" gives False as well.
                Return Status <> CertificateStatus.Draft AndAlso Not String.IsNullOrEmpty(Number)
            End Get
        End Property

        Public ReadOnly Property HasRecordedDocument As Boolean Implements ITorrensCertificate.HasRecordedDocument
            Get
                ' A NULL RecordedDocID reads as 0 through ToInt, so it counts as no recorded
                ' document.
                Return RecordedDocumentId > 0
            End Get
        End Property

        ''' <summary>
        ''' Returns the same list every time; MemorialRepository.SaveAll deletes the stored
        ''' memorials that are no longer in it, so removing one here removes it from the database on
        ''' the next Save.
        ''' </summary>
        Public ReadOnly Property Memorials As List(Of ITorrensMemorial) Implements ITorrensCertificate.Memorials
            Get
                Return _memorials
            End Get
        End Property

        ''' <summary>
        ''' The same list every time; CertificateRepository.Query fills it only when transfers are
        ''' loaded, and Save stores and acts on each entry.
        ''' </summary>
        Public ReadOnly Property Transfers As List(Of ITorrensTransfer) Implements ITorrensCertificate.Transfers
            Get
                Return _transfers
            End Get
        End Property
    End Class

#Region " Event arguments "
    ''' <summary>
    ''' A single value of any type carried by an event.
    ''' </summary>
    Public Class TorrensEventArgs(Of T) : Inherits EventArgs
        Public Sub New(ByVal value As T)
            Me.Value = value
        End Sub
        Public Property Value As T
    End Class

    ''' <summary>
    ''' Asks the host to open one memorial; IsNew and CanEdit decide how it is shown.
    ''' </summary>
    Public Class TorrensMemorialEventArgs : Inherits EventArgs
        Public Sub New(ByVal memorial As ITorrensMemorial, ByVal isNew As Boolean, ByVal canEdit As Boolean)
            Me.Memorial = memorial
            Me.IsNew = isNew
            Me.CanEdit = canEdit
        End Sub
        Public Property Memorial As ITorrensMemorial
        Public Property IsNew As Boolean
        ''' <summary>False opens the memorial read-only.</summary>
        Public Property CanEdit As Boolean
    End Class

    Public Class TorrensReportEventArgs : Inherits EventArgs
        Public Sub New(ByVal certificate As ITorrensCertificate, ByVal preview As Boolean)
            Me.Certificate = certificate
            Me.Preview = preview
        End Sub
        Public Property Certificate As ITorrensCertificate
        ''' <summary>True to preview the certificate report, False to print it.</summary>
        Public Property Preview As Boolean
    End Class

    Public Class ValidationErrorEventArgs : Inherits EventArgs
        Public Sub New(ByVal warnings As IEnumerable(Of String), ByVal criticals As IEnumerable(Of String))
            ' ToList copies each sequence into a new list, so later changes to the sequences
            ' passed in do not show here; a Nothing argument stays Nothing, so handlers must check
            ' for it.
            Me.Warnings = If(warnings Is Nothing, Nothing, warnings.ToList)
            Me.Criticals = If(criticals Is Nothing, Nothing, criticals.ToList)
        End Sub
        Public Property Warnings As List(Of String)
        Public Property Criticals As List(Of String)
    End Class

    ''' <summary>
    ''' The certificate picked in a list; the two read-only members give 0 and "" when it is
    ''' Nothing.
    ''' </summary>
    Public Class SelectedTorrensEventArgs : Inherits EventArgs
        Public Sub New(ByVal certificate As ITorrensCertificate)
            TorrensCertificate = certificate
        End Sub
        Public Property TorrensCertificate As ITorrensCertificate
        Public ReadOnly Property TorrensId As Integer
            Get
                ' 0 when no certificate is selected; an unsaved certificate also gives 0, its Id
                ' before the first Save.
                Return If(TorrensCertificate Is Nothing, 0, TorrensCertificate.Id)
            End Get
        End Property
        Public ReadOnly Property TorrensNumber As String
            Get
                Return If(TorrensCertificate Is Nothing, "", TorrensCertificate.Number)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An error the module hands to the host program through EventManager.TorrensApplicationError.
    ''' </summary>
    Public Class TorrensApplicationErrorEventArgs : Inherits EventArgs
        Public Sub New(ByVal message As String, ByVal exception As Exception, ByVal shouldDisplayMessage As Boolean)
            Me.Message = message
            Me.Exception = exception
            Me.ShouldDisplayMessage = shouldDisplayMessage
        End Sub
        Public Property Message As String
        Public Property Exception As Exception
        Public Property ShouldDisplayMessage As Boolean
    End Class
#End Region

    ''' <summary>The program's user as the module sees it (set by the start page).</summary>
    Public Class DocuProUser
        ''' <summary>
        ''' Built by the start page from the program's own user record.
        ''' </summary>
        Public Sub New(ByVal userName As String, ByVal userId As Integer, ByVal fullName As String, ByVal department As String, ByVal departmentId As Integer, ByVal cashDrawerId As Integer)
            Me.UserName = userName
            Me.UserId = userId
            Me.FullName = fullName
            Me.Department = department
            Me.DepartmentId = departmentId
            Me.CashDrawerId = cashDrawerId
        End Sub
        Public Property UserName As String
        Public Property UserId As Integer
        Public Property FullName As String
        Public Property Department As String
        Public Property DepartmentId As Integer
        Public Property CashDrawerId As Integer
    End Class

    ''' <summary>The module's user and its error channel to the host program.</summary>
    Public NotInheritable Class EventManager
        ''' <summary>
        ''' Shared for the whole process: every certificate saved or cancelled after it is set uses
        ''' this user.
        ''' </summary>
        Public Shared Property CurrentUser As DocuProUser
        ''' <summary>
        ''' A Shared event: a handler stays attached for the life of the process unless it is
        ''' removed, and raising it with no handler attached does nothing.
        ''' </summary>
        Public Shared Event TorrensApplicationError(ByVal sender As Object, ByVal e As TorrensApplicationErrorEventArgs)

        Public Shared Sub RaiseApplicationError(ByVal sender As Object, ByVal message As String, ByVal ex As Exception)
            ' Always sets ShouldDisplayMessage to True; a caller that wants a silent error has to
            ' raise the event some other way.
            RaiseEvent TorrensApplicationError(sender, New TorrensApplicationErrorEventArgs(message, ex, True))
        End Sub

        Friend Shared ReadOnly Property CurrentUserId As Integer
            Get
                ' 0 when no user has been set; Repository's Cancel passes this through
                ' TorrensDb.Zero, so 0 is stored as NULL in CancelledByUser.
                Return If(CurrentUser Is Nothing, 0, CurrentUser.UserId)
            End Get
        End Property
    End Class

End Namespace
