' ERecordingController and ERecordingResetController: the jobs behind the review's process
' button. ERecordingController finishes a reviewed package: a rejected package is stored with its
' reasons; an accepted one in an earlier queue is stored with its stamps and moved to the next
' queue; an accepted one in the last queue is recorded (the receipt, one DocuPro document per
' package document with its parties and stamped images, and the package's link to them).
' ERecordingResetController sends a package back to the first queue.

Imports System.ComponentModel
Imports ERecordingModule
Imports DocuPro.eRecording.UI
Imports DocuPro.Automation.Receipts

Public Class ERecordingController

    ''' <summary>Raised on the thread that called Start; e.Result is this controller.</summary>
    Public Event ProcessComplete As RunWorkerCompletedEventHandler
    ''' <summary>Raised after ProcessComplete when the package left the reviewer's hands.</summary>
    Public Event CloseForm()

    Public ReadOnly Property Errors As New List(Of String)

    Private ReadOnly _request As IRequestPackage
    Private ReadOnly _documents As List(Of DocumentBinding)
    Private _done As Boolean

    Public Sub New(ByVal request As IRequestPackage, ByVal documents As List(Of DocumentBinding))
        _request = request
        _documents = documents
    End Sub

    ''' <summary>
    ''' A rejection is stored at once (the review closes right after); acceptance runs on a worker
    ''' thread while the review shows its working dialog.
    ''' </summary>
    Public Sub Start()
        If _request.Status.Description = TypeDefinition.StatusType.Rejected Then
            Run(AddressOf Reject)
            Finish()
            Return
        End If
        Dim worker As New BackgroundWorker
        AddHandler worker.DoWork, Sub(s, e) Run(AddressOf Accept)
        AddHandler worker.RunWorkerCompleted, Sub(s, e)
                                                  worker.Dispose()
                                                  Finish()
                                              End Sub
        worker.RunWorkerAsync()
    End Sub

    Private Sub Run(ByVal job As Action)
        Try
            job()
        Catch ex As Exception
            Errors.Add(ex.Message)
            _done = False
        End Try
    End Sub

    Private Sub Finish()
        RaiseEvent ProcessComplete(Me, New RunWorkerCompletedEventArgs(Me, Nothing, False))
        If _done AndAlso Errors.Count = 0 Then RaiseEvent CloseForm()
    End Sub

    Private Sub Reject()
        Dim packages = Repository.Packages
        packages.SaveDocuments(_request)
        packages.SetStatus(_request, TypeDefinition.StatusType.Rejected)
        packages.SaveErrors(_request, packages.AddHistory(_request.ePackageId, StatusHistoryType.Rejected, _request.CurrentQueueId))
        _done = True
    End Sub

    Private Sub Accept()
        Dim packages = Repository.Packages
        packages.SaveDocuments(_request)
        packages.SaveImages(_request)
        If Not _request.QueueManager.CurrentQueue.IsTermination Then
            Dim nextQueue = Repository.Queues.NextQueue(_request.CurrentQueueId)
            If nextQueue Is Nothing Then
                Errors.Add("The package's queue has no next queue.")
                Return
            End If
            Dim historyId = packages.AddHistory(_request.ePackageId, StatusHistoryType.Moved, _request.CurrentQueueId)
            packages.SaveErrors(_request, historyId)
            packages.MoveToQueue(_request, nextQueue)
            _done = True
            Return
        End If
        Record()
    End Sub

    ''' <summary>Creates the receipt and the documents, then links them to the package.</summary>
    Private Sub Record()
        Dim rcpt = TryCast(_request.Package.Receipt, Receipt)
        If rcpt Is Nothing Then
            Errors.Add("The package has no receipt.")
            Return
        End If

        For Each binding In _documents
            binding.InitDoc()
            If binding.ReceiptItem Is Nothing OrElse binding.ReceiptItem.Document Is Nothing Then
                Errors.Add(String.Format("Document {0} ({1}) has no receipt item; check its instrument and department.", binding.Document.Sequence, binding.InstrumentName))
                Return
            End If
            Dim doc = binding.ReceiptItem.Document
            doc.Grantors.Clear()
            doc.Grantees.Clear()
            For Each p In binding.Grantors
                If Not String.IsNullOrWhiteSpace(p.Name) Then doc.AddGrantor(p.Name)
            Next
            For Each p In binding.Grantees
                If Not String.IsNullOrWhiteSpace(p.Name) Then doc.AddGrantee(p.Name)
            Next
            doc.eRecorded = True
            doc.ePackageId = _request.ePackageId
            doc.Consideration = binding.Document.Consideration
            For page As Integer = 1 To binding.Pages
                doc.AddImage(page, AddressOf binding.burnImage)
            Next
        Next

        rcpt.CreationSource = "eRecording"
        Dim drawer As Integer = CInt(Val(GetOption("erecording_cash_drawer") & ""))
        If drawer > 0 Then rcpt.CashDrawerID = drawer
        Dim request = TryCast(_request, Global.ERecordingModule.Model.Entities.RequestPackage)
        If request IsNot Nothing AndAlso String.IsNullOrEmpty(rcpt.Customer.Name) Then
            rcpt.Customer.Name = If(request.VendorName <> "", request.VendorName, request.SubmitterName)
        End If

        Dim status = rcpt.Save()
        If status <> ReceiptStatus.ReceiptCreatedStatusEnum.Created Then
            Errors.Add("The receipt was not created (" & status.ToString & ").")
            Return
        End If

        Dim docIds As New Dictionary(Of Integer, Integer)
        Dim db As New ServerDataDC
        For Each binding In _documents
            Dim doc = binding.ReceiptItem.Document
            doc.ReceiptID = rcpt.ReceiptID
            doc.Save(db, True)
            doc.SaveImages(db)
            docIds(binding.Document.Sequence) = doc.DocID
        Next
        Repository.Packages.MarkRecorded(_request, rcpt.ReceiptID, docIds)
        _done = True
    End Sub

End Class

Namespace eRecResetController

    Public Class ERecordingResetController

        Public Event ProcessComplete As RunWorkerCompletedEventHandler
        Public Event CloseForm()

        Public ReadOnly Property Errors As New List(Of String)

        Private ReadOnly _request As IRequestPackage

        Public Sub New(ByVal request As IRequestPackage)
            _request = request
        End Sub

        ''' <summary>Resets on a worker thread; ProcessComplete's e.Result is this controller.</summary>
        Public Sub Start()
            Dim worker As New BackgroundWorker
            AddHandler worker.DoWork, Sub(s, e)
                                          Try
                                              Repository.Packages.Reset(_request)
                                          Catch ex As Exception
                                              Errors.Add(ex.Message)
                                          End Try
                                      End Sub
            AddHandler worker.RunWorkerCompleted, Sub(s, e)
                                                      worker.Dispose()
                                                      RaiseEvent ProcessComplete(Me, New RunWorkerCompletedEventArgs(Me, Nothing, False))
                                                  End Sub
            worker.RunWorkerAsync()
        End Sub

    End Class

End Namespace
