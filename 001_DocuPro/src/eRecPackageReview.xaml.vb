' Drives the clerk's review of one e-recording package: picking a document loads its images on a
' background worker, and approving or rejecting documents decides which prompt appears next. Every
' dialog runs through ShowDialog, which shows a blocking overlay and adds the dialog to
' PopupContainer. DialogClosing removes that overlay and, by the dialog's type, continues to
' accepting, rejecting, moving or resetting the package. Accepting writes each page's stamps into
' the TIFF bytes before an ERecordingController runs the workflow, and FormCloseRequest asks the
' host to close once a reset finishes, a rejection starts or a controller asks for it.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Windows.Input
Imports System.Windows.Media
Imports Atalasoft.Annotate

Imports DocuPro.eRecording.UI

Imports Ascend.eRecording
Imports DocuPro.eRecordingController
Imports DocuPro.eRecResetController
Imports ERecordingModule
Imports ERecordingModule.StatusHistoryType

Partial Public Class eRecPackageReview

    ''' <summary>
    ''' Raised after a reset completes, right after a package rejection starts its workflow, and
    ''' whenever either workflow controller raises CloseForm.
    ''' </summary>
    Event FormCloseRequest()

    ''' <summary>
    ''' Runs DocumentBinding.InitDoc off the UI thread. BackgroundWorker throws if RunWorkerAsync is
    ''' called while a load is still running.
    ''' </summary>
    Private WithEvents _docLoader As New BackgroundWorker

    ''' <summary>
    ''' Captured in the Loaded handler from the tabs' first backgrounds. Which tab is selected is
    ''' later decided by comparing object references with these brushes, so a tab is only seen as
    ''' selected after being given one of them.
    ''' </summary>
    Private _tabSelectedBrush As Brush
    Private _tabUnSelectedBrush As Brush
    ''' <summary>
    ''' Re-read from PackageInfo.DataContext at the start of most entry points. RequireAnnotations
    ''' and AllDocumentsHaveAnnotations read it without refreshing it, so they depend on a caller
    ''' having set it first.
    ''' </summary>
    Private _request As IRequestPackage

    Public Sub New()

        If Not DesignerProperties.GetIsInDesignMode(Me) Then InitializeComponent()

    End Sub

#Region "Reasons / Acceptance / Rejection"

    '===================================================
    Public Sub ShowReasons()

        ' The rejection dialog gets the selected document as its DataContext, and DialogClosing
        ' reads it back from there to reselect that document if the clerk cancels.
        Dim doc As DocumentBinding = DirectCast(Me.DocList.TheList.SelectedItem, DocumentBinding)

        Dim reasons As New eRecRejection(doc)
        reasons.DataContext = DirectCast(Me.DocList.TheList.SelectedItem, DocumentBinding)
        ShowDialog(reasons, 460, 400)

    End Sub

#End Region

#Region "Dialogs"

    ''' <summary>
    ''' Shows the overlay and wires DialogClosing before the dialog goes into PopupContainer, so a
    ''' close raised at any point reaches the dispatch logic. Callers rely on DialogClosing or a
    ''' completion handler to clear the container later.
    ''' </summary>
    Public Sub ShowDialog(ByVal dlg As IeRecDialog, ByVal width As Integer, ByVal height As Integer)

        Dim el As UIElement = dlg
        ShowPopup()
        AddHandler dlg.Closing, AddressOf DialogClosing
        dlg.ShowDialog(width, height, Nothing)
        Me.PopupContainer.Children.Add(el)

    End Sub
    ''' <summary>
    ''' Same as ShowDialog, but the dialog gets a callback as well; ChangeInstrument is passed this
    ''' way and runs when the instrument list closes.
    ''' </summary>
    Public Sub ShowDialogWithCallback(ByVal dlg As IeRecDialog, ByVal width As Integer, ByVal height As Integer, ByVal callback As Action(Of IeRecDialog))

        Dim el As UIElement = dlg
        ShowPopup()
        AddHandler dlg.Closing, AddressOf DialogClosing
        dlg.ShowDialog(width, height, callback)
        Me.PopupContainer.Children.Add(el)

    End Sub
    ''' <summary>
    ''' Runs for every dialog shown through ShowDialog. It unhooks the handler and clears all
    ''' popups, including any loader still showing, before acting on the result.
    ''' </summary>
    Public Sub DialogClosing(ByVal dlg As IeRecDialog)

        RemoveHandler dlg.Closing, AddressOf DialogClosing
        Me.PopupContainer.Children.Clear()
        HidePopup()

        ' On cancel the document goes back to undecided. On completion the next step is either a
        ' package prompt or moving on to the next undecided document.
        If TypeOf dlg Is eRecRejection Then

            Dim docToReject As DocumentBinding = DirectCast(DirectCast(dlg, eRecRejection).DataContext, DocumentBinding)

            If dlg.DialogStatus.Cancelled Then
                Me.DocList.TheList.SelectedValue = docToReject
                Me.DocList.TheList.ApplyTemplate()
                Me.DocList.DataContext = Me.DocList.DataContext
                RejectionCancelled()
            Else
                RejectionCompleted()
            End If

        ElseIf TypeOf dlg Is eRecDocFees Then

            ' After the fee dialog saves, the TotalFees binding is refreshed by hand so the new
            ' total shows without rebinding the details panel.
            If Not dlg.DialogStatus.Cancelled Then
                Dim bindExpression As BindingExpression = BindingOperations.GetBindingExpression(Me.DocDetails.TotalFees, ContentProperty)
                bindExpression.UpdateTarget()
            End If

        ElseIf TypeOf dlg Is eRecAcceptPrompt Then

            If Not dlg.DialogStatus.Cancelled Then
                AcceptPackage()
            End If

        ElseIf TypeOf dlg Is eRecRejectPrompt Then

            If Not dlg.DialogStatus.Cancelled Then
                RejectPackage()
            End If

        ElseIf TypeOf dlg Is eRecMovePrompt Then

            ' The move prompt leads to the same AcceptPackage path as the record prompt. Which
            ' workflow steps run is left to ERecordingController.
            If Not dlg.DialogStatus.Cancelled Then
                AcceptPackage()
            End If

        ElseIf TypeOf dlg Is eRecResetPrompt Then

            If Not dlg.DialogStatus.Cancelled Then
                ResetPackage()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Clearing the annotation selection first keeps a selected stamp on the image from being
    ''' edited while a dialog covers the view.
    ''' </summary>
    Private Sub ShowPopup()

        Me.ImageView.ClearAnnotationSelection()

        Me.Blocker.Visibility = Visibility.Visible
        Me.PopupContainer.Visibility = Visibility.Visible

    End Sub
    Private Sub HidePopup()

        Me.PopupContainer.Visibility = Visibility.Collapsed
        Me.Blocker.Visibility = Visibility.Collapsed

    End Sub

#End Region

#Region "Rejection/Acceptance control"

    ''' <summary>
    ''' Undoes a cancelled rejection: rejections added during this review are cleared and Approved
    ''' goes back to Nothing, so the document counts as undecided again.
    ''' </summary>
    Private Sub RejectionCancelled()

        Dim doc As DocumentBinding = Me.DocList.CurrentItem

        Me.ClearDocRejections(doc)
        Me.DocList.CurrentItem.Approved = Nothing
        UpdateImageToolsState()

    End Sub
    ''' <summary>
    ''' TryProcessPackage(False) returns False only while some document is still undecided, and then
    ''' the list moves to the next available document instead of prompting.
    ''' </summary>
    Private Sub RejectionCompleted()

        UpdateImageToolsState()

        If Not TryProcessPackage(False) Then
            Me.DocList.GoToNextAvailableDoc()
        End If
    
    End Sub
    ''' <summary>
    ''' Approving a document drops any rejection reasons picked for it this session. If that
    ''' approval decides the last document, TryProcessPackage opens the package prompt at once.
    ''' </summary>
    Private Sub DocList_DocApproved(ByVal document As DocumentBinding) Handles DocList.DocApproved

        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        ClearDocRejections(document)

        UpdateImageToolsState()
        TryProcessPackage(False)

    End Sub
    Private Sub DocList_DocRejected(ByVal document As DocumentBinding) Handles DocList.DocRejected

        ShowReasons()

    End Sub

#End Region

#Region "Document / Image Loading"

    ''' <summary>
    ''' Every selection change shows a loader and reloads the document in the background;
    ''' RunWorkerCompleted clears the loader.
    ''' </summary>
    Private Sub DocList_SelectionChanged(ByVal document As DocumentBinding) Handles DocList.SelectionChanged

        Dim loader As New eRecWorking
        loader.Status = "Loading..."
        ShowDialog(loader, 400, 120)

        _docLoader.RunWorkerAsync(document)
    End Sub

    Public Sub LoadImageSet(ByVal doc As DocumentBinding, ByVal index As Integer)

    End Sub
    ''' <summary>
    ''' Image set 0 always holds the document pages and set 1 the helper pages when there are any.
    ''' Clearing first stops a previous document's sets from shifting those indexes.
    ''' </summary>
    Public Sub LoadCurrentImages(ByVal doc As DocumentBinding)

        If Not doc.Document Is Nothing Then
            Me.ImageView.ClearImageSets()
            Me.ImageView.AddImageSet(doc.Images)
            Me.ImageView.SetCurrentImageSet(0)

            If Not doc.HelperImages Is Nothing Then Me.ImageView.AddImageSet(doc.HelperImages)
        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread, so it only prepares the document. All view updates wait for
    ''' RunWorkerCompleted on the UI thread.
    ''' </summary>
    Private Sub _docLoader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _docLoader.DoWork

        Dim doc As DocumentBinding = DirectCast(e.Argument, DocumentBinding)

        doc.InitDoc()

        e.Result = e.Argument

    End Sub
    ''' <summary>
    ''' Binds the loaded document to the viewer and details panel, then always switches back to the
    ''' document tab.
    ''' </summary>
    Private Sub _docLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _docLoader.RunWorkerCompleted

        Dim doc As DocumentBinding = DirectCast(e.Result, DocumentBinding)

        LoadCurrentImages(doc)

        Me.DocDetails.DataContext = doc
        Me.ImageView.DataContext = doc

        Dim firstRun As Boolean = doc.BindingsInitComplete
        doc.InitBindings()

        ShowDocImages()

        Dim helperPageCount As Integer

        ' Set 1 exists only when the document has helper images. For example, three helper pages
        ' give the caption "Helper Images (3)" and a visible tab.
        Dim helperImages As DocuPro.DocImaging.IImageList = Me.ImageView.GetImageSet(1)
        helperPageCount = 0

        If Not helperImages Is Nothing Then
            helperPageCount = helperImages.PageCount
            HelperTab.Caption = "Helper Images (" & helperPageCount & ")"
        End If

        If helperPageCount > 0 Then
            HelperTab.Visibility = Visibility.Visible
        Else
            HelperTab.Visibility = Visibility.Collapsed
        End If

        UpdateImageToolsState()

        ' Removes the loading dialog shown by the selection change or the Loaded handler.
        Me.PopupContainer.Children.Clear()
        HidePopup()

    End Sub
    Private Sub DocumentTab_TabClicked() Handles DocumentTab.TabClicked
        ShowDocImages()
    End Sub
    Private Sub HelperTab_TabClicked() Handles HelperTab.TabClicked
        ShowHelperImages()
    End Sub
    ''' <summary>
    ''' Tab colours change only when the set exists and has at least one page. Otherwise the
    ''' previous tab stays marked as selected.
    ''' </summary>
    Private Sub ShowDocImages()

        If Me.ImageView.SetCurrentImageSet(0) Then
            If Me.ImageView.CurrentImageSet.PageCount > 0 Then
                Me.ImageView.LoadPage(1)
                Me.HelperTab.TabBackground = Me._tabUnSelectedBrush
                Me.DocumentTab.TabBackground = Me._tabSelectedBrush
                Me.UpdateImageToolsState()
            End If
        End If

    End Sub
    Private Sub ShowHelperImages()

        If Me.ImageView.SetCurrentImageSet(1) Then
            If Me.ImageView.CurrentImageSet.PageCount > 0 Then
                Me.ImageView.LoadPage(1)
                Me.HelperTab.TabBackground = Me._tabSelectedBrush
                Me.DocumentTab.TabBackground = Me._tabUnSelectedBrush
                Me.UpdateImageToolsState()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stamps and page adding are allowed only on the document tab and only while no document is
    ''' rejected. The helper tab, or neither tab matching the selected brush, keeps them disabled.
    ''' </summary>
    Private Sub UpdateImageToolsState()

        Dim toolsEnabled As Boolean = False

        If IsDocumentTabSelected() Then
            If AnyDocRejected() Then
                toolsEnabled = False
            Else
                toolsEnabled = True
            End If
        ElseIf IsHelperTabSelected() Then
            toolsEnabled = False
        End If

        Me.ImageView.Stamps.IsEnabled = toolsEnabled
        Me.ImageView.AddPage.IsEnabled = toolsEnabled

    End Sub
    ''' <summary>
    ''' Compares references, not colours, so it depends on the brushes captured in the Loaded
    ''' handler.
    ''' </summary>
    Private Function IsDocumentTabSelected() As Boolean

        Return Me.DocumentTab.TabBackground Is Me._tabSelectedBrush

    End Function
    Private Function IsHelperTabSelected() As Boolean

        Return Me.HelperTab.TabBackground Is Me._tabSelectedBrush

    End Function

#End Region

#Region "Document process logic"

    ''' <summary>
    ''' The document tab's first background becomes the selected brush and the helper tab's the
    ''' unselected one. This must happen before ShowDocImages swaps them.
    ''' </summary>
    Private Sub eRecPackageReview_Loaded(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles Me.Loaded

        Me._tabSelectedBrush = Me.DocumentTab.TabBackground
        Me._tabUnSelectedBrush = Me.HelperTab.TabBackground

        Dim loader As New eRecWorking
        loader.Status = "Loading..."
        ShowDialog(loader, 400, 120)

        Me.DocList.TheList.SelectedIndex = 0

        ' The deed and mortgage tax fields stay read-only unless the current user holds the
        ' matching right.
        Me.DocDetails.DeedTaxText.IsEnabled = modMain.CurrentUser.HasRights("er_mod_deedtax")
        Me.DocDetails.MortgageTaxText.IsEnabled = modMain.CurrentUser.HasRights("er_mod_mtgtax")

    End Sub
    ''' <summary>
    ''' Returns True when a prompt, label message or error was shown, or when nothing applied in a
    ''' termination queue. Returns False when some document is undecided and the clerk did not ask.
    ''' </summary>
    Private Function TryProcessPackage(ByVal userInitiated As Boolean) As Boolean

        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)
        Dim retVal As Boolean = True

        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        Try
            Dim pk As ERecordingModule.IPackage = pkg.Package

            ' Example: documents with Approved values True, Nothing and False are not all
            ' processed, so an automatic call returns False. A clerk's click still goes on when
            ' pkg.CanProcess is True.
            If Me.AllDocsProcessed Or (userInitiated And pkg.CanProcess) Then
                ' In a termination queue any rejection leads to the reject prompt. Otherwise the
                ' record prompt opens only when every document is approved, and a mix with
                ' undecided documents shows nothing.
                If _request.QueueManager.CurrentQueue.IsTermination Then
                    If Me.AnyDocRejected() Then
                        Dim approvePrompt As New eRecRejectPrompt
                        approvePrompt.DataContext = pkg
                        Me.ShowDialog(approvePrompt, 640, 400)
                    ElseIf Me.AllDocsApproved Then
                        ' RequireAnnotations shows its own message when labels are missing, so
                        ' returning True here keeps the caller from showing a second notice.
                        If Me.RequireAnnotations Then Return True
                        Dim recordPrompt As New eRecAcceptPrompt
                        ' The receipt time is stamped when the record prompt opens, and
                        ' AcceptPackage later copies it onto the package receipt.
                        pkg.ReceiptDateTime = Now()
                        recordPrompt.DataContext = pkg
                        Me.ShowDialog(recordPrompt, 640, 400)
                    End If
                Else
                    ' AndAlso keeps RequireAnnotations, which can show a message, from running
                    ' unless all documents are approved and none is rejected.
                    If Me.AllDocsApproved AndAlso Me.RequireAnnotations AndAlso (Not Me.AnyDocRejected) Then Return True
                    Dim movePrompt As New eRecMovePrompt
                    movePrompt.DataContext = pkg
                    Me.ShowDialog(movePrompt, 640, 400)
                End If
            Else
                retVal = False
            End If
        Catch ex As Exception
            ' An error counts as handled because its message dialog replaces any further prompt or
            ' navigation.
            retVal = True
            Dim errDlg As New eRecDialog
            errDlg.MessageText.Text = ex.Message
            Me.ShowDialog(errDlg, 640, 300)
        End Try

        Return retVal

    End Function
    ''' <summary>
    ''' Both undecided (Nothing) and rejected (False) documents make this False. An empty document
    ''' list gives True.
    ''' </summary>
    Private Function AllDocsApproved() As Boolean

        Dim retVal As Boolean = True
        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)

        For Each db As DocumentBinding In pkg.Documents
            If db.Approved.HasValue Then
                If db.Approved = False Then
                    retVal = False
                    Exit For
                End If
            Else
                retVal = False
                Exit For
            End If
        Next
        Return retVal

    End Function
    Private Function AnyDocRejected() As Boolean

        Dim retVal As Boolean = False

        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)
        ' Comparing a Nullable Boolean to False yields Nothing for undecided documents, so only
        ' documents explicitly set to False count here.
        Dim rejList = From d In pkg.Documents Where d.Approved = False
        If rejList.Any Then retVal = True

        ' Errors in the request's status history also count as rejections when they are marked as
        ' one or their RejectionReasonId equals Nothing, even if every document is approved.
        Dim docErrors = From e In pkg.RequestPackage.Status.AllStatusRecords.SelectMany(Function(m) m.Errors) Where e.IsRejection Or e.RejectionReasonId = Nothing
        If docErrors.Any Then retVal = True

        Return retVal

    End Function
    ''' <summary>
    ''' True once every document has any decision, approved or rejected, and also True for an empty
    ''' list.
    ''' </summary>
    Private Function AllDocsProcessed() As Boolean

        Dim retVal As Boolean = True
        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)

        For Each db As DocumentBinding In pkg.Documents
            If Not db.Approved.HasValue Then
                retVal = False
                Exit For
            End If
        Next
        Return retVal

    End Function

#End Region

#Region "Package review dialog callbacks"

    Private Sub DocDetails_FeeDetailsRequested() Handles DocDetails.FeeDetailsRequested

        Dim feeDialog As New eRecDocFees
        feeDialog.DataContext = Me.DocList.TheList.SelectedItem
        ShowDialog(feeDialog, 400, 400)

    End Sub
    Private Sub ShowNotImplementedDialog(ByVal dialogTitle As String)

        Dim feeDialog As New eRecDocFees
        feeDialog.HeaderBlock.Text = dialogTitle
        ShowDialog(feeDialog, 450, 450)

    End Sub
    ''' <summary>
    ''' Annotation layers are cleared from the viewer before the stamp XML is written into each
    ''' document's TIFF list, and those bytes then replace the primary embedded image.
    ''' </summary>
    Private Sub AcceptPackage()

        Dim PackageBinding As PackageBinding = DirectCast(Me.DataContext, PackageBinding)

        Me.ImageView.AnnotationViewer.Annotations.CurrentLayer = Nothing
        Me.ImageView.AnnotationViewer.Annotations.Layers.Clear()

        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        Dim eRef As DocuPro.eRecording.Api.IeRecordingServices = DocuPro.eRecording.Api.GetInstance()

        ' Rejection reasons have to reach the package before the controller takes the document
        ' list.
        Me.PushRejectionsToPackage()

        For Each docBinding As DocumentBinding In PackageBinding.Documents
            Dim tiffImages As DocuPro.DocImaging.TiffImageList = docBinding.Images
            For Each pageEntry As KeyValuePair(Of Integer, PageBinding) In docBinding.PageBindings
                ' Caching the stamp set for the current queue first makes StampSet.ToXML include
                ' this queue's stamps for that page number.
                pageEntry.Value.CacheStampSet(Me._request.CurrentQueueId)
                Dim xml As String = pageEntry.Value.StampSet.ToXML
                tiffImages.SetAnnotationXML(pageEntry.Value.Number, xml)
            Next

            Dim imageFile As ERecordingModule.IEmbeddedDocument = docBinding.Document.EmbeddedFile.PrimaryImage
            imageFile.Image = tiffImages.ToBytes
        Next

        ' The loader stays up until ProcessComplete clears the popup container.
        Dim loader As New eRecWorking
        loader.Status = "Processing package..."
        Me.ShowDialog(loader, 480, 120)

        Me._request.Package.Receipt.ReceiptDateTime = PackageBinding.ReceiptDateTime
        Me.StartProcessingWorkflow(PackageBinding)

    End Sub
    ''' <summary>
    ''' Returns True and shows a message only when the current queue's workflow has the
    ''' CheckAnnotations step and some document lacks a stamp for this queue. Otherwise it returns
    ''' False.
    ''' </summary>
    Private Function RequireAnnotations() As Boolean

        Dim serverData As New ServerDataDC()
        If (From wts As WorkflowTaskStep In serverData.WorkflowTaskSteps Where wts.WorkflowTaskID = _request.CurrentQueueId _
           And wts.WorkflowStep.Instance = "ERecordingModule.Workflow.CheckAnnotations").Any And Not Me.AllDocumentsHaveAnnotations Then

            ' Any open popup is removed first so the labels message is the only dialog showing.
            Me.PopupContainer.Children.Clear()
            HidePopup()

            Dim msgDlg As New eRecDialog
            msgDlg.MessageText.Text = "Please ensure that the correct labels have been added to the package."
            Me.ShowDialog(msgDlg, 640, 300)
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Each document needs at least one stamp, on any page, in a layer tagged with the current
    ''' queue. Example: a layer for this queue with zero stamps on page 1 and one stamp on page 2
    ''' gives a total of 1, which passes.
    ''' </summary>
    Private Function AllDocumentsHaveAnnotations() As Boolean

        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)
        For Each db As DocumentBinding In pkg.Documents
            Dim totalStamps As Integer = 0
            For Each pageEntry As KeyValuePair(Of Integer, PageBinding) In db.PageBindings
                pageEntry.Value.CacheStampSet(Me._request.CurrentQueueId)
                For Each layer As StampLayer In pageEntry.Value.StampSet.Layers
                    If layer.QueueID = Me._request.CurrentQueueId Then
                        totalStamps += layer.Stamps.Count
                    End If
                Next
            Next
            ' One document with no stamps for this queue is enough to fail. An empty document list
            ' passes.
            If totalStamps = 0 Then Return False
        Next

        Return True

    End Function
    Public Sub RequestResetPackage()

        Dim PackageBinding As PackageBinding = DirectCast(Me.DataContext, PackageBinding)
        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        Dim resetDlg As New eRecResetPrompt()

        resetDlg.DataContext = PackageBinding
        ShowDialog(resetDlg, 640, 400)

    End Sub
    Private Sub StartProcessingWorkflow(ByVal pkgBinding As DocuPro.eRecording.UI.PackageBinding)

        ' The controller gets the request and a snapshot list of the documents, and its completion
        ' and close requests come back to this form.
        Dim erCtrl As New ERecordingController(Me._request, pkgBinding.Documents.ToList)
        AddHandler erCtrl.ProcessComplete, AddressOf Me.ProcessComplete
        AddHandler erCtrl.CloseForm, Sub() RaiseEvent FormCloseRequest()
        erCtrl.Start()

    End Sub
    Private Sub ProcessComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        ' The controller is handed back through e.Result. A Nothing result skips the error list
        ' but still clears the loader.
        Dim ctrl As ERecordingController = DirectCast(e.Result, ERecordingController)

        If Not ctrl Is Nothing AndAlso ctrl.Errors.Count > 0 Then

            Dim frmErrors As New frmWarnList
            ctrl.Errors.ForEach(Sub(message As String)
                                    frmErrors.AddWarning(message, True, -1)
                                End Sub)
            frmErrors.ShowDialog()

        End If

        ' Removes the processing loader shown by AcceptPackage. The form stays open unless the
        ' controller raised CloseForm.
        Me.PopupContainer.Children.Clear()
        HidePopup()

    End Sub
    Private Sub StartResetWorkflow(ByVal pkgBinding As DocuPro.eRecording.UI.PackageBinding)

        Dim erResetCtrl As New ERecordingResetController(Me._request)
        AddHandler erResetCtrl.ProcessComplete, AddressOf Me.ResetComplete
        AddHandler erResetCtrl.CloseForm, Sub() RaiseEvent FormCloseRequest()
        erResetCtrl.Start()

    End Sub
    Private Sub ResetComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)

        Dim ctrl As ERecordingResetController = DirectCast(e.Result, ERecordingResetController)

        If Not ctrl Is Nothing AndAlso ctrl.Errors.Count > 0 Then

            Dim frmErrors As New frmWarnList
            ctrl.Errors.ForEach(Sub(message As String)
                                    frmErrors.AddWarning(message, True, -1)
                                End Sub)
            frmErrors.ShowDialog()

        End If

        Me.PopupContainer.Children.Clear()
        HidePopup()

        ' Unlike a normal completion, a reset always asks the host to close the form, even after
        ' errors are shown.
        RaiseEvent FormCloseRequest()

    End Sub
    ''' <summary>
    ''' The status is set to Rejected and rejections are pushed before the controller starts, so the
    ''' workflow runs with the rejected state.
    ''' </summary>
    Private Sub RejectPackage()

        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)
        Me._request.Status.Description = TypeDefinition.StatusType.Rejected

        Me.PushRejectionsToPackage()

        Dim pkg As DocuPro.eRecording.UI.PackageBinding
        pkg = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)

        Me.StartProcessingWorkflow(pkg)

        ' The close request is raised right after starting the workflow, without waiting for
        ' ProcessComplete.
        RaiseEvent FormCloseRequest()

    End Sub
    Private Sub PackageInfo_ProcessPackage() Handles PackageInfo.ProcessPackage

        Dim pkg As DocuPro.eRecording.UI.PackageBinding = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)
        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        ' TryProcessPackage(True) returns False only when the package is neither fully decided nor
        ' processable, and then the clerk is told what to do.
        If Not Me.TryProcessPackage(True) Then
            Dim notice As New eRecDialog
            notice.MessageText.Text = "You must approve all documents or reject at least one document before proceeding."
            Me.ShowDialog(notice, 640, 300)
        End If

    End Sub
    Public Sub ResetPackage()

        Dim PackageBinding As PackageBinding = DirectCast(Me.DataContext, PackageBinding)

        Me._request = DirectCast(Me.PackageInfo.DataContext, IRequestPackage)

        Dim loader As New eRecWorking
        loader.Status = "Resetting package..."
        Me.ShowDialog(loader, 480, 120)

        Me.StartResetWorkflow(PackageBinding)

    End Sub

    Private Sub ApprovalFailed(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles DocList.ApprovalFailed

        Dim prompt As New eRecDialog
        prompt.MessageText.Text = "You must complete each action item before approving this document."
        Me.ShowDialog(prompt, 640, 300)

    End Sub

    ''' <summary>
    ''' Only active instruments enabled for e-recording are listed, sorted by name.
    ''' </summary>
    Private Sub DocDetails_InstrumentChangeRequested() Handles DocDetails.InstrumentChangeRequested

        Dim instrDlg As New eRecInstrumentList

        Dim ctx As New ServerDataDC
        Dim insts = From i In ctx.Instruments Where i.Active And i.eRecord Order By i.Name
        instrDlg.InstrumentList.ItemsSource = insts

        ShowDialogWithCallback(instrDlg, 460, 380, AddressOf Me.ChangeInstrument)

    End Sub
    Private Sub ChangeInstrument(ByVal dialog As IeRecDialog)

        Try
            Dim instDlg As eRecInstrumentList = DirectCast(dialog, eRecInstrumentList)
            ' A failure below is shown in a message. The instrument dialog has already closed.
            Dim newInstrumentID As Integer = CInt(instDlg.InstrumentList.SelectedValue)
            Dim doc As DocumentBinding = Me.DocList.CurrentItem
    
            doc.ChangeInstrument(newInstrumentID)
            ' The document is reloaded so its images and details match the new instrument. This
            ' reload shows no loader, but completion still clears the popup container.
            _docLoader.RunWorkerAsync(doc)

            ' TotalFees is refreshed at once, without waiting for the background reload to finish.
            Dim bindExpression As BindingExpression = BindingOperations.GetBindingExpression(Me.DocDetails.TotalFees, ContentProperty)
            bindExpression.UpdateTarget()
        Catch ex As Exception
            Dim errDlg As New eRecDialog
            errDlg.MessageText.Text = ex.Message
            Me.ShowDialog(errDlg, 640, 300)

        End Try

    End Sub

#End Region

#Region "Key mappings"

    ''' <summary>
    ''' PreviewKeyDown sees Page Up and Page Down before child controls do. Marking the event
    ''' handled stops them from also scrolling a list or text box.
    ''' </summary>
    Private Sub eRecPackageReview_PreviewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.PreviewKeyDown

        Select Case e.Key
            Case Key.PageDown
                Me.ImageView.LoadNextPage() : e.Handled = True
            Case Key.PageUp
                Me.ImageView.LoadPrevPage() : e.Handled = True
        End Select

    End Sub

#End Region

#Region "Rejections"

    ''' <summary>
    ''' Rejections carried over from an earlier queue are never touched. Reasons added in this
    ''' session that are not predefined are removed, and predefined ones are only unchecked.
    ''' </summary>
    Private Sub ClearDocRejections(ByVal document As DocumentBinding)

        document.Rejections.RemoveAll(Function(r As RejectionBinding) Not r.Predefined And Not r.IsFromPrevious)
        For Each rejBinding As RejectionBinding In From r As RejectionBinding In document.Rejections Where r.IsChecked And Not r.IsFromPrevious
            rejBinding.IsChecked = False
        Next
    End Sub
#End Region

#Region "Page add event"

    ''' <summary>
    ''' Page bindings are rebuilt so the new page is included when stamps are checked or written in
    ''' AcceptPackage.
    ''' </summary>
    Private Sub ImageView_PageAdded() Handles ImageView.PageAdded
        Dim doc As DocumentBinding = Me.DocList.CurrentItem
        doc.LoadPageBindings()
    End Sub

#End Region

End Class
