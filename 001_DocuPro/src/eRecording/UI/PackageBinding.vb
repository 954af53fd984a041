' Wraps a request package for the view. The constructor replaces the package receipt, builds one
' DocumentBinding per item available in the current queue and clears validation on their action
' items. State and CanProcess are recomputed on every read from document approval flags, package
' status errors and whether the current queue is a termination queue; UpdateState raises change
' notifications for both so bound controls re-read them. Setting ReceiptDateTime spreads record
' times across the documents, and Dispose disposes each document binding.
Imports System.ComponentModel
Imports ERecordingModule

Namespace eRecording.UI
Public Class PackageBinding
    Implements INotifyPropertyChanged, IDisposable

    Private _package As IRequestPackage
    Public ReadOnly Property Package As IPackage
        Get
            Return _package.Package
        End Get
    End Property
    Public ReadOnly Property RequestPackage As IRequestPackage
        Get
            Return _package
        End Get
    End Property

    Public ReadOnly Property Documents As New ObjectModel.ObservableCollection(Of DocumentBinding)
    Private _receiptDateTime As DateTime
    Public Property ReceiptDateTime As DateTime
        Get
            Return _receiptDateTime
        End Get
        Set(ByVal value As DateTime)
            _receiptDateTime = value
            SetRecordTimes()
        End Set
    End Property
    Public ReadOnly Property State As PackageStates
        Get
            Dim output As PackageStates = PackageStates.[New]
            ' A document with no Approved value counts as undecided.
            Dim newDocuments = Documents.Where(Function(d) Not d.Approved.HasValue)
            Dim rejected = Documents.Where(Function(d) d.DocIsRejected)
            Dim approved = Documents.Where(Function(d) d.DocIsApproved)
            ' A status error counts here if it is flagged as a rejection or if its reason id is 0.
            Dim errors = _package.Status.Errors.Where(Function(e) e.IsRejection Or e.RejectionReasonId = 0)
            ' Rejection takes precedence. Approved needs every document decided and the current
            ' queue to be a termination queue, so all-decided documents in a non-terminal queue
            ' still report New.
            If rejected.Any Or errors.Any Then
                output = PackageStates.Rejected
            ElseIf Not newDocuments.Any AndAlso _package.QueueManager.CurrentQueue.IsTermination Then
                output = PackageStates.Approved
            End If
            Return output
        End Get
    End Property
    Public ReadOnly Property CanProcess As Boolean
        Get
            ' Despite its name, this selects undecided documents, not rejected ones.
            Dim rejectedDocuments = Documents.Where(Function(d) Not d.Approved.HasValue)
            Dim reviewedDocuments = Documents.Where(Function(d) d.HasAnyRejections)
            'If You have already stamped or finished this package, and all documents are processed
            If reviewedDocuments.Any And _package.QueueManager.CurrentQueue.IsTermination Then
                Return True
            ElseIf Not rejectedDocuments.Any Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Computed on first read and then cached, so later changes to rights or queue position are not
    ''' reflected.
    ''' </summary>
    Private _canReset As Boolean? = Nothing
    Public ReadOnly Property CanReset As Boolean
        Get
            If Not _canReset.HasValue Then
                Dim CurrentQID = _package.QueueManager.CurrentQueue.Id
                Dim StartingQID = Repository.Packages.GetStartingWorkflowId(_package)
                ' Reset needs the user right and a current queue that differs from the package's
                ' starting workflow id.
                If currentuser.HasRights("eRecording_AllowResetPackage") And CurrentQID <> startingQID Then
                    _canReset = True
                Else
                    _canReset = False
                End If
            End If
            Return _canReset
        End Get
    End Property
    Public ReadOnly Property IgnoreCanReset As Boolean
        Get
            Return False
        End Get
    End Property

    Public Sub New(ByVal package As IRequestPackage)
        _package = package

        ' Each binding starts from a fresh receipt, discarding any receipt already on the package.
        _package.Package.Receipt = New Automation.Receipts.Receipt

        For Each d In _package.QueueManager.CurrentItemsAvailable
            ' The binding receives this PackageBinding as its owner.
            Documents.Add(New DocumentBinding(d, Me)) ' add a binding to ensure changes update view
            'since we're starting over, make sure all action items are not validated
            For Each action In d.ActionItems
                action.IsValidated = False
            Next
        Next
    End Sub

    Public Sub UpdateState()
        NotifyPropertyChanged("State")
        NotifyPropertyChanged("CanProcess")
    End Sub
    Private Sub SetRecordTimes()
        ' Appending "" turns a missing option into an empty string, which Val reads as 0, giving
        ' every document the same time. With an offset of 5 and three documents, the record times
        ' are receipt +0, +5 and +10 seconds. Only documents present when the property is set get
        ' new times.
        Dim DocumentTimeOffset As Integer = Val(modMain.GetOption("receipting_time_offset") & "")
        Dim count As Integer = 0
        For Each d In Documents
            d.RecordDateTime = _receiptDateTime.AddSeconds(count)
            count += DocumentTimeOffset
        Next
    End Sub
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Private Sub NotifyPropertyChanged(ByVal info As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(info))
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The flag is set even when called with disposing False, so later calls do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                For Each d In Documents
                    d.Dispose()
                Next
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
End Namespace
