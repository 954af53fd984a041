' Wraps one e-recorded document for data binding: it exposes the document's instrument, parties,
' approval state, rejection reasons, page images and per-page bindings, and raises PropertyChanged
' so bound views refresh. The work runs in stages: the constructor builds rejection choices and
' sets read-only mode from the current queue, InitDoc or ForceInitDoc loads the TIFF pages,
' parties and a new receipt item, and InitBindings builds one PageBinding per page with ghost
' label stamps and stored annotations. LoadAnnotations puts a page's layers onto a canvas, and
' burnImage later flattens its stamps into the stored page image. Approval changes are passed back
' to the parent PackageBinding through UpdateState.
Imports DocuPro.Automation.Receipts
Imports DocuPro.Automation.Documents
Imports ERecordingModule
Imports Atalasoft.Annotate
Imports Atalasoft.Imaging
Imports Atalasoft.Annotate.UI
Imports DocuPro.DocImaging
Imports System.ComponentModel

Namespace eRecording.UI
    Public Class DocumentBinding
        Implements INotifyPropertyChanged
        Implements System.IDisposable

#Region "Initialization"

        ''' <summary>
        ''' Position of this binding in creation order across every instance, taken from the shared
        ''' counter in the constructor.
        ''' </summary>
        Public ReadOnly Property Index() As Integer
            Get
                Return _index
            End Get
        End Property

        Public ReadOnly Property InstrumentName() As String
            Get
                Return _InstrumentName
            End Get
        End Property

        Public ReadOnly Property InstrumentID() As Integer
            Get
                Return _InstrumentID
            End Get
        End Property


        Public ReadOnly Property Document() As IERecordDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property DepartmentName() As String
            Get
                ' Resolved again on each read: the package department is mapped to an id and then
                ' to a display name.
                Return LabelController.GetDepartmentNameByDeptId(Repository.Documents.GetDepartment(_document.DepartmentFromPackage))
            End Get
        End Property


        Public Property Grantors() As List(Of PartyBinding)
            Get
                ' Each read pushes the current read-only flag onto every party, so parties built
                ' later in ForceInitDoc still get the right mode.
                For Each g As PartyBinding In _grantors
                    g.IsReadOnly = _readOnly
                Next
                Return _grantors
            End Get
            Set(ByVal value As List(Of PartyBinding))
                _grantors = value
            End Set
        End Property

        Public Property Grantees() As List(Of PartyBinding)
            Get
                For Each g As PartyBinding In _grantees
                    g.IsReadOnly = _readOnly
                Next
                Return _grantees
            End Get

            Set(ByVal value As List(Of PartyBinding))
                _grantees = value
            End Set
        End Property

        Public ReadOnly Property ReceiptItem() As ReceiptItem
            Get
                Return _receiptItem
            End Get
        End Property

        Public Property Pages() As Integer
            Get
                Return _pages
            End Get
            Set(ByVal value As Integer)
                _pages = value
                NotifyPropertyChanged("Pages")
            End Set
        End Property

        Public Property PageBindings() As Dictionary(Of Integer, PageBinding)
            Get
                Return _pageBindings
            End Get
            Set(ByVal value As Dictionary(Of Integer, PageBinding))
                _pageBindings = value
                NotifyPropertyChanged("PageBindings")
            End Set
        End Property

        Public Property Images() As DocuPro.DocImaging.IImageList
            Get
                Return _images
            End Get
            Set(ByVal value As DocuPro.DocImaging.IImageList)
                _images = value
                NotifyPropertyChanged("Images")
            End Set
        End Property

        Public Property HelperImages() As DocuPro.DocImaging.IImageList
            Get
                Return _helperImages
            End Get
            Set(ByVal value As DocuPro.DocImaging.IImageList)
                _helperImages = value
                NotifyPropertyChanged("HelperImages")
            End Set
        End Property

        Public Property RecordDateTime() As Date?
            Get
                ' The date lives on the receipt item's document, so it reads Nothing until
                ' ForceInitDoc has created a receipt item.
                If _receiptItem Is Nothing OrElse _receiptItem.Document Is Nothing Then Return Nothing
                Return _receiptItem.Document.RecordDateTime
            End Get
            Set(ByVal value As Date?)
                ' With no receipt item the new value is dropped and no change is raised.
                If Not _receiptItem Is Nothing AndAlso Not _receiptItem.Document Is Nothing Then
                    _receiptItem.Document.RecordDateTime = value
                    NotifyPropertyChanged("RecordDateTime")
                End If
            End Set
        End Property

        Public ReadOnly Property CanModify As Boolean
            Get
                Return Not _readOnly
            End Get
        End Property

        Public ReadOnly Property Rejections() As List(Of RejectionBinding)
            Get
                Return _rejections
            End Get
        End Property

        Public ReadOnly Property DocIsApproved() As Boolean
            Get
                ' IsApproved has three states: Nothing means undecided, so both DocIsApproved and
                ' DocIsRejected are False until a decision is set.
                Return If(_document.IsApproved Is Nothing, False, _document.IsApproved = True)
            End Get
        End Property

        Public ReadOnly Property DocIsRejected() As Boolean
            Get
                Return If(_document.IsApproved Is Nothing, False, _document.IsApproved = False)
            End Get
        End Property

        Public Property Approved() As Boolean?
            Get
                Return _document.IsApproved
            End Get
            Set(ByVal value As Boolean?)
                ' Every property derived from IsApproved is raised again, and the parent
                ' recomputes package state so package-level views follow this change.
                _document.IsApproved = value
                NotifyPropertyChanged("Approved")
                NotifyPropertyChanged("DocIsApproved")
                NotifyPropertyChanged("DocIsRejected")
                NotifyPropertyChanged("HasAnyRejections")
                _parent.UpdateState()
            End Set
        End Property

        Public ReadOnly Property HasAnyRejections As Boolean
            Get
                ' Package errors are tied to this document by matching their document index to the
                ' document's Sequence.
                Dim docErrors = _parent.RequestPackage.Status.Errors.Where(Function(e) e.PRIADocumentIndex = _document.Sequence)
                Return docErrors.Any Or DocIsRejected
            End Get
        End Property

        Public ReadOnly Property RejectionList As String
            Get
                Dim list As String
                ' Predefined is set from IsRejection, so the non-rejection errors added by
                ' BuildRejectionBindings are listed whether or not they are checked.
                Dim selectedRejections = _rejections.Where(Function(r) r.IsChecked Or r.Predefined = False)
                For Each r As RejectionBinding In selectedRejections
                    ' When nothing is selected, list is never assigned and the property returns
                    ' Nothing rather than an empty string.
                    list += r.Reason + Environment.NewLine
                Next
                Return list
            End Get
        End Property

        Public ReadOnly Property ShowDeedTax As Boolean
            Get
                Return Me.Document.Taxes.DeedTax IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property ShowMortgageTax As Boolean
            Get
                Return Me.Document.Taxes.MortgageTax IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property BindingsInitComplete As Boolean
            Get
                Return _bindingsInitComplete
            End Get
        End Property

        Public Sub New(ByVal document As IERecordDocument, ByVal parent As PackageBinding)
            _document = document
            _parent = parent
            ' With no document, instrument, rejection and action setup is skipped, but _parent is
            ' still read below and must not be Nothing.
            If Not _document Is Nothing Then
                For Each document_action In _document.ActionItems
                    ' Action items are marked unvalidated each time a binding is built, so checks
                    ' run again for this session.
                    document_action.IsValidated = False
                Next

                ' When the code matches no instrument type, InstrumentName stays Nothing and
                ' InstrumentID stays 0.
                Dim doc_inst As IInstrumentType = Repository.Instruments.FindInstrumentTypeByCode(_document.InstrumentCode)
                If Not doc_inst Is Nothing Then
                    _InstrumentName = doc_inst.Name
                    _InstrumentID = doc_inst.Id
                End If

                BuildRejectionBindings()
            End If
            ' Editing is allowed only in a termination queue; every other queue opens the document
            ' read-only.
            If _parent.RequestPackage.QueueManager.CurrentQueue.IsTermination Then
                _readOnly = False
            Else
                _readOnly = True
            End If
            ' The shared counter is not reset in this class, so indexes keep growing across
            ' packages.
            _index = _currentCount
            _currentCount += 1
        End Sub

        Private _parent As PackageBinding
        Private _document As IERecordDocument
        Private _receiptItem As ReceiptItem
        Private _docInitComplete As Boolean = False
        Private _bindingsInitComplete As Boolean = False
        Private _firstPageDPI As Integer = 0
        Private _firstPageWidth As Integer = 0
        Private _firstPageHeight As Integer = 0

        Private _InstrumentName As String
        Private _InstrumentID As Integer
        Private _schemaID As Integer
        Private _pages As Integer
        Private _pageBindings As New Dictionary(Of Integer, PageBinding)
        Private _images As IImageList
        Private _helperImages As IImageList
        Private _grantors As New List(Of PartyBinding)
        Private _grantees As New List(Of PartyBinding)
        Private _readOnly As Boolean = False
        Private _rejections As New List(Of RejectionBinding)
        Private _assessorNames As New List(Of String)
        Private _index As Integer = 0
        ''' <summary>
        ''' Shared by all instances; supplies Index and is raised by one per construction.
        ''' </summary>
        Private Shared _currentCount As Integer = 0
#End Region

        ''' <summary>
        ''' Runs the full load only once; later calls do nothing.
        ''' </summary>
        Public Sub InitDoc()
            If Not _docInitComplete Then
                ForceInitDoc()
            End If
        End Sub

        ''' <summary>
        ''' Once _docInitComplete is True, images and parties are not reloaded and reloadImages has
        ''' no effect; only a new receipt item is made.
        ''' </summary>
        Public Shadows Sub ForceInitDoc(Optional ByVal reloadImages As Boolean = True)
            If Not _docInitComplete Then
                ' Loading images also sets _pages from the TIFF, so the receipt item below is
                ' created with the real page count.
                If reloadImages Then LoadDocImages()
                _grantors.Clear()
                For Each g As ERecordingModule.IDocumentParty In Document.Grantors
                    _grantors.Add(New PartyBinding With {.Name = g.FullName})
                Next
                _grantees.Clear()
                For Each e As ERecordingModule.IDocumentParty In Document.Grantees
                    _grantees.Add(New PartyBinding With {.Name = e.FullName})
                Next
            End If
            Try
                Dim rcpt As Receipt = _parent.Package.Receipt
                Dim deptID = Repository.Documents.GetDepartment(_document.DepartmentFromPackage)
                ' A new item is added to the package receipt on each call, which is why
                ' ChangeInstrument removes the old item first.
                _receiptItem = rcpt.NewItem(deptID, _InstrumentID, _pages)
                _receiptItem.DocumentSequence = _document.Sequence
                If _document.Consideration IsNot Nothing Then
                    _receiptItem.SetInput("[consideration]", _document.Consideration)
                End If
                If _document.MortgageConsideration IsNot Nothing Then
                    _receiptItem.SetInput("[mtgamount]", _document.MortgageConsideration)
                End If
                _receiptItem.SetInput("[erec]", True)
                ' User and department are wrapped in double quotes so they reach the receipt
                ' inputs as string literals.
                _receiptItem.SetInput("[user]", """" + modMain.CurrentUser.UserName + """")
                _receiptItem.SetInput("[dept]", """" + LabelController.GetDepartmentNameByDeptId(deptID) + """")
                ' The torrens flag is true when the department name equals "torrens", ignoring
                ' case.
                _receiptItem.SetInput("[torrens]", LabelController.GetDepartmentNameByDeptId(deptID).ToLower = "torrens")
            Catch ex As System.NullReferenceException
            End Try
            _docInitComplete = True
        End Sub

        ''' <summary>
        ''' Page bindings need _pages and _images, so ForceInitDoc must run before this; later calls
        ''' do nothing.
        ''' </summary>
        Public Sub InitBindings()
            If Not _bindingsInitComplete Then
                LoadPageBindings()
                _bindingsInitComplete = True
            End If
        End Sub

        Public Sub LoadAnnotations(ByVal canvas As Atalasoft.Annotate.Wpf.WpfAnnotationCanvas, ByVal page As Integer)
            ' Dictionary.Item throws KeyNotFoundException when the page has no binding.
            Dim binding As PageBinding = _pageBindings.Item(page)
            Dim canOverrideStamps = modMain.CurrentUser.HasRights("erecording_override_stamps")

            For Each layer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation In binding.PreviousLayers
                If layer.Canvas IsNot Nothing Then
                    ' A layer is detached from the canvas that held it before it is added here,
                    ' since it cannot sit on two canvases.
                    layer.Canvas.Layers.Remove(layer)
                End If
                For Each annotationUI As Atalasoft.Annotate.Wpf.WpfAnnotationUI In layer.Items
                    ' Earlier stamps are selectable only for users holding the
                    ' erecording_override_stamps right; for others they stay fixed.
                    annotationUI.CanSelect = canOverrideStamps
                Next
                canvas.Layers.Add(layer)
            Next

            ' The current layer is added last and made current, so new annotations land on it
            ' above the earlier layers.
            canvas.Layers.Add(binding.CurrentLayer)
            canvas.CurrentLayer = binding.CurrentLayer

        End Sub

        Public Function GetPage(ByVal page As Integer) As PageBinding
            Return _pageBindings.Item(page)
        End Function

        ''' <summary>
        ''' Places a label at the right edge below the labels already placed and moves
        ''' verticalOffset past it. Example at 300 dpi: margin 0.0625*300 = 18.75, stored as 19, so
        ''' each side margin is 38; image width 2550, label 600x150, offset 0 gives point (1912, 38)
        ''' and offset 169.
        ''' </summary>
        Private Function GetLabelPosition(ByVal imageSize As System.Windows.Size, ByVal labelSize As System.Windows.Size, ByVal dpi As Integer, ByRef verticalOffset As Integer) As System.Windows.Point
            Dim marginSize As Integer = 0.0625 * dpi
            Dim hMargin = marginSize * 2
            Dim vMargin = marginSize * 2

            Dim position As System.Windows.Point = New System.Windows.Point(imageSize.Width - labelSize.Width - hMargin, verticalOffset + vMargin)

            verticalOffset = verticalOffset + (labelSize.Height + marginSize)

            Return position
        End Function

        ''' <summary>
        ''' Flattens a page's stamp layers into its bitmap and writes the result back into the TIFF
        ''' list, which must be a TiffImageList.
        ''' </summary>
        Friend Sub burnImage(ByVal documentImage As DocumentImage, ByVal dataContext As ServerDataDC)
            Dim pageNumber As Integer = documentImage.PageNumber
            Dim currentPageBinding As PageBinding = _pageBindings(pageNumber)

            Dim labelCount As Integer = 0
            Dim currentImage As Bitmap = _images.GetImage(pageNumber)
            Using stampViewer As New AnnotateViewer
                Dim currentStampSet As StampSet = currentPageBinding.StampSet

                For Each layer As StampLayer In currentStampSet.Layers
                    Dim uiLayer As New Atalasoft.Annotate.UI.LayerAnnotation
                    For Each stamp As LabelStamp In layer.Stamps
                        Dim imageAnnotation As New EmbeddedImageAnnotation
                        Dim fileExists = IO.File.Exists(stamp.LabelFilename)
                        ' If the label file is missing, the annotation is still placed and counted
                        ' but carries no image.
                        If fileExists Then
                            Dim ld As New LabelDefinition
                            ld.Open(stamp.LabelFilename)
                            ' Labels are rendered at the page's own horizontal resolution so their
                            ' size matches the page pixels.
                            Dim renderImage As System.Drawing.Bitmap = ld.GetRenderedLabel(documentImage.DocumentId, pageNumber, currentImage.HorizontalResolution, dataContext)
                            Dim labelImage As New AnnotationImage(renderImage)
                            imageAnnotation.Image = labelImage
                        End If
                        imageAnnotation.Location = New Point(stamp.Left, stamp.Top)
                        imageAnnotation.Size = New Size(stamp.Width, stamp.Height)
                        imageAnnotation.Rotation = stamp.Rotation
                        uiLayer.Items.Add(imageAnnotation)
                        labelCount = labelCount + 1
                    Next
                    stampViewer.Annotations.Layers.Add(uiLayer)
                Next

                Dim burnedImage As AtalaImage = AtalaImage.FromBitmap(currentImage)
                Try
                    ' Burning is skipped when there are no stamps, but the page still round-trips
                    ' through AtalaImage and replaces the stored image.
                    If labelCount > 0 Then
                        stampViewer.Burn(burnedImage)
                    End If
                    documentImage.Image = burnedImage.ToBitmap
                    Dim tiffList = CType(_images, TiffImageList)
                    tiffList.ReplaceImage(pageNumber, documentImage.Image)
                Finally
                    If Not burnedImage Is Nothing Then DirectCast(burnedImage, IDisposable).Dispose()
                End Try


            End Using
            ' The page bitmap from GetImage is disposed here once the burned copy has been stored.
            currentImage.Dispose()
        End Sub

        Public Sub ChangeInstrument(ByVal instrumentID As Integer)
            ' Label presence is checked for both the old and the new instrument before
            ' _InstrumentID changes.
            Dim oldHasLabels = Repository.Instruments.FindInstrumentLabelsDefined(_InstrumentID)
            Dim newHasLabels = Repository.Instruments.FindInstrumentLabelsDefined(instrumentID)

            _InstrumentID = instrumentID
            NotifyPropertyChanged("InstrumentID")
            Dim doc_inst As IInstrumentType = Repository.Instruments.FindInstrumentTypeById(_InstrumentID)
            If Not doc_inst Is Nothing Then
                _InstrumentName = doc_inst.Name
                NotifyPropertyChanged("InstrumentName")
            End If
            Dim parentRcpt = CType(_parent.Package.Receipt, Receipt)
            ' The old receipt item is removed so the item ForceInitDoc creates for the new
            ' instrument does not add to the old fees.
            parentRcpt.Items.Remove(_receiptItem)
            Me.ForceInitDoc(oldHasLabels Or newHasLabels)
            ' Page bindings are rebuilt, replacing ghost labels, only when either instrument
            ' defines labels.
            If oldHasLabels Or newHasLabels Then
                LoadPageBindings()
            End If


        End Sub

        Public Sub RecalculateFees()
            ' Needs a receipt item from ForceInitDoc; the current page count is passed to the
            ' receipt as the [pages] input.
            _receiptItem.SetInput("[pages]", _pages)
        End Sub

        Public Sub InsertNewPage(ByVal page As Integer)
            ' Valid positions run from 1 to one past the last page, so a page can be added at the
            ' end.
            If page > 0 And page <= _pages + 1 Then
                Dim newDic As New Dictionary(Of Integer, PageBinding)

                Dim newPageBinding = CreateBinding(page)

                For Each itm In _pageBindings
                    ' Pages at or after the insert point move up by one. Example: pages 1,2,3 with
                    ' insert at 2 give 1,3,4, then the new binding takes 2 and _pages becomes 4.
                    If itm.Key >= page Then
                        itm.Value.Number = itm.Value.Number + 1
                    End If
                    newDic.Add(itm.Value.Number, itm.Value)
                Next

                newDic.Add(page, newPageBinding)
                _pageBindings = newDic
                _pages = newDic.Count
            End If
        End Sub

        ''' <summary>
        ''' Changes only the shown name; the instrument id and receipt item stay as they are.
        ''' </summary>
        Public Sub SetInst(ByVal name As String)
            _InstrumentName = name
            NotifyPropertyChanged("InstrumentName")
            NotifyPropertyChanged("Approved")
        End Sub

        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Private Sub NotifyPropertyChanged(ByVal info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub

        Private Function LoadDocImages()
            If Not _document Is Nothing Then
                If _document.EmbeddedFile.DocumentImages.Count > 0 Then
                    ' The primary image bytes are read as a multi-page TIFF, and its page count
                    ' becomes the document's page count.
                    Using ms As New IO.MemoryStream(_document.EmbeddedFile.PrimaryImage.Image)
                        _images = New DocuPro.DocImaging.TiffImageList(ms)
                        _pages = _images.PageCount
                        ms.Close()
                        ms.Dispose()
                    End Using
                End If
                If _document.EmbeddedFile.SecondaryImages.Count > 0 Then
                    ' Only the first secondary image is loaded, into HelperImages.
                    Using ms As New IO.MemoryStream(_document.EmbeddedFile.SecondaryImages(0).Image)
                        _helperImages = New DocuPro.DocImaging.TiffImageList(ms)
                        ms.Close()
                        ms.Dispose()
                    End Using
                End If
                ' First-page resolution and size are kept because AddLabelsToBinding places labels
                ' on every page by these values.
                If _pages > 0 Then
                    Dim firstImage As Bitmap = _images.GetImage(1)
                    _firstPageDPI = firstImage.HorizontalResolution
                    _firstPageWidth = firstImage.Width
                    _firstPageHeight = firstImage.Height
                End If
            End If
        End Function

        Private Sub AddAnnotationsToBindings()
            Dim tiffList = CType(_images, TiffImageList)
            For Each pageArg As KeyValuePair(Of Integer, PageBinding) In PageBindings
                ' Annotation XML saved in the TIFF is read for each page's number and rebuilt as
                ' that page's stamp set.
                Dim annotations As String = tiffList.GetAnnotationXML(pageArg.Value.Number)
                If Not String.IsNullOrEmpty(annotations) Then
                    Dim annotationsToLoad As New StampSet
                    annotationsToLoad.FromXML(annotations)
                    pageArg.Value.LoadStampSet(annotationsToLoad)
                End If
            Next
        End Sub

        Public Sub LoadPageBindings()
            ' With zero pages the existing bindings are left as they are rather than cleared.
            If _pages > 0 Then
                _pageBindings.Clear()
                For PageNum As Integer = 1 To _pages
                    AddPageBinding(PageNum)
                Next
                ' Stored annotations are loaded after every binding exists, on top of any ghost
                ' labels already added.
                AddAnnotationsToBindings()
            End If
        End Sub

        Private Sub AddPageBinding(ByVal page As Integer)
            ' The Termination queue is the only one where stamps are created on their own; other
            ' queues show only saved annotations.
            Dim newPageBinding = CreateBinding(page)
            'automatically add stamps for pages with label definitions
            If _parent.RequestPackage.QueueManager.CurrentQueue.IsTermination Then
                AddLabelsToBinding(newPageBinding, page)
            End If

            _pageBindings.Add(page, newPageBinding)
        End Sub

        Private Function CreateBinding(ByVal page As Integer) As PageBinding
            Dim newPageBinding As New PageBinding
            newPageBinding.Number = page
            Try
                ' A page that cannot be read keeps the binding's default DPI, because the
                ' exception is swallowed.
                Dim dpi As Single = Images.GetImage(page).HorizontalResolution
                newPageBinding.DPI = dpi
            Catch ex As Exception
            End Try
            Return newPageBinding

        End Function

        Private Sub AddLabelsToBinding(ByVal binding As PageBinding, ByVal page As Integer)
            Dim labels = GetLabels(page)
            Dim labelCount = 0
            Dim dpi = _firstPageDPI
            Dim verticalOffset = 0
            For Each label_def As LabelDefinition In labels
                labelCount += 1
                Try
                    Dim label = binding.AddLabelStamp(label_def)
                    ' Every page uses the first page's size and DPI, and the shared offset stacks
                    ' labels down the right edge in order.
                    label.Location = GetLabelPosition(New System.Windows.Size(_firstPageWidth, _firstPageHeight), label.Size, dpi, verticalOffset)
                Catch ex As Exception
                    Dim message As String = "An error occurred rendering ghost labels to the image."
                    ' A failing label shows an error and the loop goes on to the next label.
                    MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next
        End Sub

        Private Sub BuildRejectionBindings()
            _rejections.Clear()
            Dim stored_rejections = Repository.Rejections.GetRejectionReasons(TypeDefinition.ValidationFilterType.NotApplicable)
            ' Only errors already recorded against this document's Sequence are treated as active.
            Dim activeErrors = _parent.RequestPackage.Status.Errors.Where(Function(e) e.PRIADocumentIndex = _document.Sequence)

            For Each rejection In stored_rejections
                Dim reject = rejection
                Dim active_current = activeErrors.Where(Function(e) e.RejectionReasonId = reject.RejectionReasonId)
                ' A stored reason with a matching active error starts checked and is marked as
                ' coming from an earlier pass.
                If active_current.Any Then
                    _rejections.Add(New RejectionBinding With {.IsChecked = True, .IsFromPrevious = True, .Predefined = reject.IsRejection, .Reason = reject.Message, .ReasonID = reject.RejectionReasonId})
                Else
                    _rejections.Add(New RejectionBinding With {.IsChecked = False, .IsFromPrevious = False, .Predefined = reject.IsRejection, .Reason = reject.Message, .ReasonID = reject.RejectionReasonId})
                End If
            Next

            ' Active errors that are not rejections have no stored reason entry, so each is
            ' appended as its own unchecked item.
            For Each rejection In activeErrors.Where(Function(r) r.IsRejection = False)

                _rejections.Add(New RejectionBinding With {.IsChecked = False, .IsFromPrevious = True, .Predefined = rejection.IsRejection, .Reason = rejection.Message, .ReasonID = rejection.RejectionReasonId})
            Next
        End Sub


        Private Function GetLabels(ByVal page As Integer) As List(Of LabelDefinition)
            Dim labels As New List(Of LabelDefinition)
            Dim inputs As New Dictionary(Of String, String)
            inputs.Add("[erec]", "True")
            ' With no mortgage consideration, -1 is passed so label rules still receive a value.
            inputs.Add("[mtgamount]", If(Me.Document.MortgageConsideration, -1))
            inputs.Add("[user]", """" + modMain.CurrentUser.UserName + """")
            inputs.Add("[dept]", """" + Me.DepartmentName + """")

            Dim labelDefs = LabelController.GetForCurrentInstrument(_InstrumentID, inputs)
            For Each labelDef As LabelContract In labelDefs
                If labelDef.IsPrintable Then
                    Dim defin As New LabelDefinition
                    defin.Open(labelDef)
                    ' Labels marked OnePerPage go on every page; all others go on page 1 only.
                    If defin.OnePerPage = True Or page = 1 Then

                        labels.Add(defin)
                    End If
                End If
            Next
            Return labels

        End Function

#Region " IDisposable Support "

        Private disposedValue As Boolean ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    _images = Nothing
                    _helperImages = Nothing
                    _grantors = Nothing
                    _grantees = Nothing
                    _rejections = Nothing
                    _assessorNames = Nothing
                    ' Bindings are disposed by keys 1 to Count, so page keys are expected to be
                    ' consecutive from 1.
                    For pgNum As Integer = 1 To _pageBindings.Count
                        _pageBindings(pgNum).Dispose()
                        _pageBindings(pgNum) = Nothing
                    Next
                End If

                ' Parent, document and receipt references are cleared whether or not disposing is
                ' True.
                _parent = Nothing
                _document = Nothing
                _receiptItem = Nothing

            End If
            Me.disposedValue = True
        End Sub

        ' This code added by Visual Basic to correctly implement the disposable pattern.
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Do not change this code.  Put cleanup code in Dispose(disposing As [Boolean]) above.
            Dispose(True)
            ' Finalization is suppressed because cleanup has already run.
            GC.SuppressFinalize(Me)

        End Sub

#End Region

    End Class
End Namespace
