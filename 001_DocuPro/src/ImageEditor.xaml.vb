' Shows pages from one or more image sets in an annotation viewer and lets the user page through
' them, zoom, print, export and place label stamps on the current page. Page changes go through
' LoadPage, which records the requested page and hands it to a background worker; the worker moves
' the current set to that page and converts its bitmap, and the completion handler calls ShowImage
' on the result. ShowImage rebuilds the layers around one shared margin overlay layer, then asks
' the DocumentBinding held in DataContext to add that page's saved annotations. Stamps with
' ">[...]" fields go through a details dialog before the current page's PageBinding creates them.
Imports System.ComponentModel
Imports System.Windows.Media.Animation
Imports DocuPro.DocImaging
Imports Atalasoft.Imaging
Imports Atalasoft.Annotate.Wpf
Imports Atalasoft.Annotate
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Wpf
Imports System.Windows.Media.Imaging
Imports System.Windows.Interop
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class ImageEditor
    Implements IeImageEditor

    ''' <summary>
    ''' Image sets the editor can switch between; _currentImageSetIndex selects which one
    ''' CurrentImageSet, paging and printing use.
    ''' </summary>
    Private _imageSets As New List(Of IImageList)

    Private _availableStamps As New List(Of IStamp)

    ''' <summary>
    ''' Set to -1 by ClearImageSets, so CurrentImageSet and the HasNext/HasPrev checks need an
    ''' AddImageSet call before use.
    ''' </summary>
    Private _currentImageSetIndex As Integer

    ''' <summary>
    ''' One layer instance reused for every page: ShowImage clears the layers and adds this same
    ''' object back. Its margin lines and its IsVisible setting (changed by ToggleGrid) therefore
    ''' carry over between pages.
    ''' </summary>
    Private _baseOverlayLayer As New WpfLayerAnnotation

    ''' <summary>
    ''' Loads pages off the UI thread; LoadCurrentPage never starts it while it is busy.
    ''' </summary>
    Private WithEvents _loader As New BackgroundWorker

    Private WithEvents ShowBlocker As Storyboard
    Private WithEvents HideBlocker As Storyboard

    Private _mouseTool As EditorToolEnum

    ''' <summary>
    ''' The most recently requested page number. The worker receives it when a run starts, and a
    ''' pending reload reads it again, so only the latest request survives.
    ''' </summary>
    Private _pageToLoad As Integer = 0

    ''' <summary>
    ''' Set when a load is requested while the worker is busy; RunWorkerCompleted clears it and
    ''' starts one more load.
    ''' </summary>
    Private _reloadPending As Boolean = False

    ''' <summary>
    ''' Frees the GDI bitmap handle that GetStampPreview gets from Bitmap.GetHbitmap, which the
    ''' managed Bitmap does not release.
    ''' </summary>
    <DllImport("gdi32.dll")>
    Private Shared Function DeleteObject(ByVal hObject As IntPtr) As <MarshalAs(UnmanagedType.Bool)> Boolean
    End Function

    Public Event PageAdded() Implements IeImageEditor.PageAdded

    ''' <summary>
    ''' Setting the tool also installs the matching mouse tool on the viewer. Only Hand, Selector
    ''' and Magnify change the viewer; any other value is just stored.
    ''' </summary>
    Public Property EditorTool() As EditorToolEnum Implements IeImageEditor.EditorTool
        Get
            Return _mouseTool
        End Get
        Set(ByVal value As EditorToolEnum)
            _mouseTool = value
            Select Case value
                Case EditorToolEnum.Hand
                    ShowHandTool()
                Case EditorToolEnum.Selector
                    ShowSelectorTool()
                Case EditorToolEnum.Magnify
                    ShowMagnifierTool()
            End Select
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sets up the shared margin layer and rotation snapping, so rotated annotations snap to
    ''' multiples of 90 degrees within 30 degrees. Annotations are confined to the image without
    ''' being altered. Called once from the Loaded handler.
    ''' </summary>
    Private Sub AddAnnotationLayers()
        'Set BaseOverlay layer
        _baseOverlayLayer.Name = "BaseOverlay"
        Me.AnnotationViewer.Annotations.Layers.Add(_baseOverlayLayer)
        Me.AnnotationViewer.Annotations.RotationSnapInterval = 90
        Me.AnnotationViewer.Annotations.RotationSnapThreshold = 30
        Me.AnnotationViewer.Annotations.AnnotationConfinement = AnnotationConfinementMode.ConfinedContentsWithoutChanging
    End Sub

    Public Sub ClearImageSets() Implements IeImageEditor.ClearImageSets
        _imageSets.Clear()
        _currentImageSetIndex = -1
    End Sub

    ''' <summary>
    ''' Every added set makes the first set current again, not the newly added one.
    ''' </summary>
    Public Sub AddImageSet(ByVal imageset As IImageList) Implements IeImageEditor.AddImageSet
        _imageSets.Add(imageset)
        _currentImageSetIndex = 0
    End Sub

    Public ReadOnly Property ImageSetCount() As Integer Implements IeImageEditor.ImageSetCount
        Get
            Return _imageSets.Count
        End Get
    End Property

    ''' <summary>
    ''' An out-of-range index leaves the current set unchanged and returns False.
    ''' </summary>
    Public Function SetCurrentImageSet(ByVal index As Integer) As Boolean Implements IeImageEditor.SetCurrentImageSet
        If index >= 0 AndAlso index < _imageSets.Count Then
            _currentImageSetIndex = index
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' An out-of-range index skips the Return, so the function yields Nothing.
    ''' </summary>
    Public Function GetImageSet(ByVal index As Integer) As IImageList Implements IeImageEditor.GetImageSet
        If index >= 0 AndAlso index < _imageSets.Count Then
            Return _imageSets(index)
        End If
    End Function

    Public ReadOnly Property CurrentImageSet() As IImageList Implements IeImageEditor.CurrentImageSet
        Get
            ' There is no bounds check here; the index must be a valid position set by AddImageSet
            ' or SetCurrentImageSet.
            Return _imageSets(Me._currentImageSetIndex)
        End Get
    End Property

    Public ReadOnly Property AvailableStamps() As List(Of IStamp)
        Get
            Return _availableStamps
        End Get
    End Property

    Public Sub LoadNextPage() Implements IeImageEditor.LoadNextPage
        ' NextPage both advances the set and reports success, so at the last page nothing is
        ' loaded. The load itself is asynchronous.
        If CurrentImageSet.NextPage Then
            LoadPage(CurrentImageSet.CurrentPage)
        End If
    End Sub

    Public Sub LoadPrevPage() Implements IeImageEditor.LoadPrevPage
        If CurrentImageSet.PreviousPage Then
            LoadPage(CurrentImageSet.CurrentPage)
        End If
    End Sub

    Public Function HasNextPage() As Boolean Implements IeImageEditor.HasNextPage
        Return _imageSets(_currentImageSetIndex).HasNextPage
    End Function

    Public Function HasPrevPage() As Boolean Implements IeImageEditor.HasPrevPage
        Return _imageSets(_currentImageSetIndex).HasPreviousPage
    End Function

    ''' <summary>
    ''' Pages are 1-based, as used by PrintImages and the page label.
    ''' </summary>
    Public Sub LoadPage(ByVal page As Integer) Implements IeImageEditor.LoadPage
        _pageToLoad = page
        LoadCurrentPage()
    End Sub
    ''' <summary>
    ''' When the worker is busy, this does not queue another run. The flag makes RunWorkerCompleted
    ''' reload once with whatever _pageToLoad holds then. For example, requesting page 3 and then
    ''' page 5 during a load of page 2 loads page 5 only.
    ''' </summary>
    Private Sub LoadCurrentPage()
        If Not _loader.IsBusy Then
            _loader.RunWorkerAsync(_pageToLoad)
        Else
            _reloadPending = True
        End If
    End Sub

    ''' <summary>
    ''' Must run after ShowImage assigns the viewer image, because the resolution and size come from
    ''' it. Page 1 uses the first-page margin set and every other page the additional-pages set; an
    ''' empty set leaves the overlay with no lines.
    ''' </summary>
    Private Sub AddMargins()
        Dim currImage As AtalaImage = Me.AnnotationViewer.ImageViewer.Image
        ' Only the horizontal resolution is used for both axes when converting inches to pixels.
        Dim dpi As Integer = CInt(currImage.Resolution.X)

        Dim overlayLayer As WpfLayerAnnotation = _baseOverlayLayer

        overlayLayer.Items.Clear()

        Dim margins As PageMargins

        If Me.CurrentImageSet.CurrentPage = 1 Then
            margins = PageMargins.GetMargins(MarginTypes.eRecordingFirstPage)
        Else
            margins = PageMargins.GetMargins(MarginTypes.eRecordingAdditionalPages)
        End If

        If Not margins.IsEmpty Then
            AddMarginLines(overlayLayer, currImage, dpi, margins)
            LockItems(overlayLayer)
        End If
    End Sub

    ''' <summary>
    ''' Makes the margin lines fixed guides: they cannot be moved, resized, rotated or selected, and
    ''' each gets an AnnotationLock.
    ''' </summary>
    Private Sub LockItems(ByVal layer As WpfLayerAnnotation)
        For Each annItem As WpfAnnotationUI In layer.Items
            annItem.CanMove = False
            annItem.CanResize = False
            annItem.CanRotate = False
            annItem.CanSelect = False
            annItem.Security = New AnnotationLock
        Next
    End Sub

    ''' <summary>
    ''' Each margin in inches times dpi gives a pixel offset from its edge. At 300 dpi on a
    ''' 2550-pixel-wide image, a 1-inch left margin is drawn at x = 300 and a 0.5-inch right margin
    ''' at x = 2550 - 150 = 2400. Top and bottom work the same way against the image height. The Top
    ''' value is held in the variable named thickness.
    ''' </summary>
    Private Sub AddMarginLines(ByVal layer As WpfLayerAnnotation, ByVal image As AtalaImage, ByVal dpi As Integer, ByVal margins As PageMargins)
        Dim penColor As New AnnotationPen(System.Drawing.Color.DarkRed)
        Dim thickness As Decimal = margins.Top 'thickness in inches
        Dim leftTopInset As Decimal = margins.Left 'left & top distance in inches
        Dim rightInset As Decimal = margins.Right 'right distance in inches
        Dim bottomInset As Decimal = margins.Bottom 'bottom distance in inches
        ' Line width scales with resolution: 300 dpi gives 300 / 16 = 18.75 pixels.
        penColor.Width = CSng(dpi / 16)
        ' Semi-transparent red fill with alpha 32 of 255.
        penColor.Brush = New AnnotationBrush(Drawing.Color.FromArgb(32, 255, 0, 0))

        'First line: Left margin drawn all the way across full image height
        Dim lineStart As PointF = New PointF(Convert.ToSingle(leftTopInset * dpi), 0)
        Dim lineEnd As PointF = New PointF(Convert.ToSingle(leftTopInset * dpi), image.Height)
        Dim lineData As New LineData(penColor, lineStart, lineEnd)
        Dim annLine As WpfLineAnnotation = New WpfLineAnnotation(lineData)
        layer.Items.Add(annLine)

        'Second line: Right margin drawn all the way down full image height
        lineStart = New PointF(Convert.ToSingle(image.Width - (rightInset * dpi)), 0)
        lineEnd = New PointF(Convert.ToSingle(image.Width - (rightInset * dpi)), image.Height)
        lineData = New LineData(penColor, lineStart, lineEnd)
        annLine = New WpfLineAnnotation(lineData)
        layer.Items.Add(annLine)

        'Third line: Top margin drawn all the way across full image width
        lineStart = New PointF(0, Convert.ToSingle(thickness * dpi))
        lineEnd = New PointF(image.Width, Convert.ToSingle(thickness * dpi))
        lineData = New LineData(penColor, lineStart, lineEnd)
        annLine = New WpfLineAnnotation(lineData)
        layer.Items.Add(annLine)

        'Fourth line: Bottom margin drawn all the way across full image width
        lineStart = New PointF(0, Convert.ToSingle(image.Height - (bottomInset * dpi)))
        lineEnd = New PointF(image.Width, Convert.ToSingle(image.Height - (bottomInset * dpi)))
        lineData = New LineData(penColor, lineStart, lineEnd)
        annLine = New WpfLineAnnotation(lineData)
        layer.Items.Add(annLine)
    End Sub

    ''' <summary>
    ''' Width and height are whole inches multiplied by dpi, so 8 by 11 at 300 dpi gives a 2400 by
    ''' 3300 rectangle anchored at the origin.
    ''' </summary>
    Private Function GetRectAnnotation(ByVal width As Integer, ByVal height As Integer, ByVal dpi As Integer) As WpfPolygonAnnotation
        Dim ret As WpfPolygonAnnotation
        Dim pd As New PolygonData()
        Dim w As Integer = width * dpi
        Dim h As Integer = height * dpi
        pd.Points.Add(New PointF(0, 0))
        pd.Points.Add(New PointF(w, 0))
        pd.Points.Add(New PointF(w, h))
        pd.Points.Add(New PointF(0, h))
        ret = New WpfPolygonAnnotation(pd)
        Return ret
    End Function

    ''' <summary>
    ''' Converts every page of the current set into one collection, prints it unscaled and centred
    ''' with zero margins, and picks the paper size from the aspect ratio.
    ''' </summary>
    Public Sub PrintImages() Implements IeImageEditor.PrintImages
        Dim imgDoc As New ImagePrintDocument
        Dim PrintDialog1 As New System.Windows.Forms.PrintDialog()

        If CurrentImageSet.PageCount > 0 Then

            Dim imgCol As New ImageCollection()
            ' Page numbers run from 1 to PageCount inclusive. Each source bitmap is disposed once
            ' it has been copied into an AtalaImage.
            For i As Integer = 1 To CurrentImageSet.PageCount
                Using pageBitmap As Bitmap = CurrentImageSet.GetImage(i)
                    imgCol.Add(AtalaImage.FromBitmap(pageBitmap))
                End Using
            Next

            imgDoc.SetImagesFromImageCollection(imgCol)
            imgDoc.Center = True
            imgDoc.DefaultPageSettings.Margins.Top = 0
            imgDoc.DefaultPageSettings.Margins.Bottom = 0
            imgDoc.DefaultPageSettings.Margins.Left = 0
            imgDoc.DefaultPageSettings.Margins.Right = 0

            imgDoc.ScaleMode = PrintScaleMode.None
            PrintDialog1.Document = imgDoc
            PrintDialog1.AllowSelection = True
            PrintDialog1.AllowSomePages = True

            ' The width/height ratio picks the paper. Below 0.62, for example 2550 by 4200 =
            ' 0.607, Legal is used at 850 by 1400 hundredths of an inch. From 0.62 up to 0.75 the
            ' 11 by 17 size is used. At 0.75 or above, for example 2550 by 3300 = 0.773, the
            ' printer default is kept.
            If CDbl(CDec(imgDoc.Image.Width) / CDec(imgDoc.Image.Height)) < 0.62 Then
                imgDoc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Legal", 850, 1400)
            ElseIf CDbl(CDec(imgDoc.Image.Width) / CDec(imgDoc.Image.Height)) < 0.75 Then
                imgDoc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("ElevenSeventeen", 1100, 1700)
            End If

            If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                imgDoc.Print()
            End If

            ' The page images are disposed whether or not the user confirmed the print dialog.
            For Each pageImg As AtalaImage In imgCol
                pageImg.Dispose()
            Next
        End If

        imgDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a 4 by 1 inch placeholder (1200 by 300 pixels at 300 dpi): a white background, a light
    ''' grey border and diagonals, and the placeholder text centred. The caller owns the returned
    ''' bitmap.
    ''' </summary>
    Public Function GetStamp(ByVal dpi As Integer) As System.Drawing.Image Implements IeImageEditor.GetStamp
        Dim img As New Bitmap(4 * dpi, 1 * dpi)
        Dim txt As String = "LABEL PLACEHOLDER"
        Dim f As Drawing.Font

        Dim g As Graphics = Graphics.FromImage(img)
        g.Clear(Drawing.Color.White)
        Dim b As New SolidBrush(Drawing.Color.FromArgb(255, 230, 230, 230))
        Dim p As New Drawing.Pen(b, 10)
        g.DrawRectangle(p, 5, 5, img.Width - 5, img.Height - 5)

        g.DrawLine(p, 0, 0, img.Width, img.Height)
        g.DrawLine(p, 0, img.Height, img.Width, 0)

        f = New Drawing.Font("Arial", 48, Drawing.FontStyle.Bold)
        Dim sizedata As SizeF = g.MeasureString(txt, f)
        ' Centring subtracts half the measured text size from the image centre on each axis.
        g.DrawString(txt, f, Drawing.Brushes.DarkGray, New PointF(CSng((img.Width / 2) - (sizedata.Width / 2)), CSng((img.Height / 2) - (sizedata.Height / 2))))
        p.Dispose()
        b.Dispose()
        f.Dispose()
        g.Dispose()

        Return img
    End Function

    ''' <summary>
    ''' Deselects items on the current layer only; nothing happens when no layer is current.
    ''' </summary>
    Public Sub ClearAnnotationSelection() Implements IeImageEditor.ClearAnnotationSelection
        Dim currentLayer As WpfLayerAnnotation

        currentLayer = Me.AnnotationViewer.Annotations.CurrentLayer
        If (Not currentLayer Is Nothing) Then
            For Each ann As WpfAnnotationUI In Me.AnnotationViewer.Annotations.CurrentLayer.Items
                ann.Selected = False
            Next
        End If
    End Sub


    ''' <summary>
    ''' Writes the image currently shown in the viewer as TIFF, not the whole set.
    ''' </summary>
    Public Sub ExportImage(ByVal filename As String) Implements IeImageEditor.ExportImage
        Dim encoder As New Atalasoft.Imaging.Codec.TiffEncoder()
        Me.AnnotationViewer.ImageViewer.Save(filename, encoder, Nothing)
    End Sub

    Private Sub ShowHandTool()
        Dim tool As New PanningMouseTool()
        ' Cursors are built from embedded resource bytes. Each stream is disposed after its cursor
        ' is constructed.
        Using ms As Stream = New MemoryStream(My.Resources.hand)
            tool.Cursor = New Input.Cursor(ms)
        End Using

        Using ms As Stream = New MemoryStream(My.Resources.hand2)
            tool.GrabCursor = New Input.Cursor(ms)
        End Using

        Me.AnnotationViewer.ImageViewer.MouseTool = tool
    End Sub

    Private Sub ShowSelectorTool()
        Dim tool As New SelectionMouseTool()

        Me.AnnotationViewer.ImageViewer.MouseTool = tool
    End Sub

    ''' <summary>
    ''' Shows a 300 by 300 lens at 2.5 times magnification.
    ''' </summary>
    Private Sub ShowMagnifierTool()
        Dim tool As New MagnifierMouseTool()

        tool.Magnification = 2.5
        tool.RenderGeometry = New Media.RectangleGeometry(New Rect(0, 0, 300, 300))

        Me.AnnotationViewer.ImageViewer.MouseTool = tool
    End Sub

    ''' <summary>
    ''' Places the image 100 pixels from the top and right edges of the page. With a 2550-pixel page
    ''' and a 1200-pixel stamp, the left edge lands at 2550 - 1300 = 1250.
    ''' </summary>
    Public Sub AddStamp(img As System.Drawing.Image)

        Dim ann As New WpfEmbeddedImageAnnotation
        ann.Image = New AnnotationImage(img)
        ann.Location = New System.Windows.Point(Me.AnnotationViewer.ImageViewer.Image.Width - (img.Width + 100), 100)
        ann.Size = New System.Windows.Size(img.Width, img.Height)

        With Me.AnnotationViewer
            ' Adds a layer when none is current, before CurrentLayer is used.
            If .Annotations.CurrentLayer Is Nothing Then
                .Annotations.Layers.Add(New WpfLayerAnnotation)
            End If
            .Annotations.CurrentLayer.Items.Add(ann)
        End With

    End Sub

    Private Sub NextPage_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles NextPage.Click
        LoadNextPage()
    End Sub

    Private Sub PreviousPage_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles PreviousPage.Click
        LoadPrevPage()
    End Sub

    Private Sub Selector_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Selector.Click
        EditorTool = EditorToolEnum.Selector
    End Sub

    Private Sub Magnify_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Magnify.Click
        EditorTool = EditorToolEnum.Magnify
    End Sub

    Private Sub Print_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Print.Click
        PrintImages()
    End Sub

    Private Sub Hand_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Hand.Click
        EditorTool = EditorToolEnum.Hand
    End Sub

    Private Sub ToggleGrid_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles ToggleGrid.Click
        ' Shows or hides the margin guides; the state persists across pages because the same layer
        ' object is reused.
        _baseOverlayLayer.IsVisible = Not _baseOverlayLayer.IsVisible
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and moves the shared current set to the requested page as a side
    ''' effect. If GoToPage fails, Result stays Nothing and the completion handler shows nothing.
    ''' </summary>
    Private Sub _loader_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles _loader.DoWork
        Dim page As Integer = CInt(e.Argument)
        If Me.CurrentImageSet.GoToPage(page) Then
            Dim cached As AtalaImage = AtalaImage.FromBitmap(CurrentImageSet.GetCurrentImage)
            e.Result = cached
        End If
    End Sub
    Private Sub _loader_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles _loader.RunWorkerCompleted
        ' A failed or empty load is skipped, but a pending reload still runs afterwards.
        If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then
            ShowImage(e.Result)
        End If
        If _reloadPending Then
            _reloadPending = False
            LoadCurrentPage()
        End If
    End Sub
    ''' <summary>
    ''' Clearing all layers drops the previous page's annotations before the shared overlay is
    ''' re-added. The image is assigned before AddMargins because AddMargins reads its size and
    ''' resolution. The DataContext must be a DocumentBinding.
    ''' </summary>
    Private Sub ShowImage(ByVal image As Atalasoft.Imaging.AtalaImage)
        If Not image Is Nothing Then
            ' The page number is read before anything else, so annotations load for the page this
            ' image belongs to.
            Dim currentPage As Integer = Me.CurrentImageSet.CurrentPage
            Me.AnnotationViewer.Annotations.Layers.Clear()
            Me.AnnotationViewer.Annotations.Layers.Add(_baseOverlayLayer)

            SetPageDisplayText()

            Me.AnnotationViewer.ImageViewer.Image = image
            AddMargins()
            Dim binder As eRecording.UI.DocumentBinding = DirectCast(DataContext, eRecording.UI.DocumentBinding)

            'Recurring annotations only added to first set
            If _currentImageSetIndex = 0 Then
                binder.LoadAnnotations(Me.AnnotationViewer.Annotations, currentPage)
            End If


        End If
    End Sub

    Private Sub SetPageDisplayText()
        PageLabel.Text = CurrentImageSet.CurrentPage & " of " & CurrentImageSet.PageCount
    End Sub

    ''' <summary>
    ''' The storyboards must be fetched here before MenuItemClicked or the dialog handlers call
    ''' Begin on them. The layers are set up before any page is shown. Selection changes move focus
    ''' to the editor so its KeyDown handler receives Delete.
    ''' </summary>
    Private Sub ImageEditor_Loaded(sender As Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded
        ShowBlocker = DirectCast(FindResource("ShowBlocker"), Storyboard)
        HideBlocker = DirectCast(FindResource("HideBlocker"), Storyboard)

        AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.FitAlways
        AddAnnotationLayers()
        EditorTool = EditorToolEnum.Hand
        ' No image is usually shown yet at this point, so the stamp previews use the 300 dpi
        ' fallback.
        LoadStamps()
        Stamps.Focus()

        AddHandler AnnotationViewer.Annotations.SelectedAnnotationsChanged, AddressOf CreateFocus

    End Sub

    Private Sub ShowBlocker_Completed(sender As Object, e As System.EventArgs) Handles ShowBlocker.Completed

    End Sub

    Private Sub PageLabel_GotFocus(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles PageLabel.GotFocus
        PageLabel.SelectAll()
    End Sub

    ''' <summary>
    ''' Val reads the leading number, so "3 of 10" gives 3 and text without a leading number gives
    ''' 0. An out-of-range value restores the "n of m" text instead of loading.
    ''' </summary>
    Private Sub PageLabel_KeyDown(sender As System.Object, e As System.Windows.Input.KeyEventArgs) Handles PageLabel.KeyDown
        If e.Key = System.Windows.Input.Key.Enter Then
            Dim page As Integer = CInt(Val(PageLabel.Text))
            If page > 0 And page <= CurrentImageSet.PageCount Then
                LoadPage(page)
            Else
                SetPageDisplayText()
            End If
        End If

    End Sub

    Private Sub PageLabel_LostFocus(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles PageLabel.LostFocus
        SetPageDisplayText()
    End Sub

    Private Sub PageLabel_MouseUp(sender As System.Object, e As System.Windows.Input.MouseButtonEventArgs) Handles PageLabel.MouseUp
        PageLabel.SelectAll()
    End Sub

    ''' <summary>
    ''' Only the first added item is read. Named entries set fit modes; any other entry is read by
    ''' Val as a percentage, so "150%" becomes 150 and a zoom of 1.5.
    ''' </summary>
    Private Sub ViewList_SelectionChanged(sender As System.Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles ViewList.SelectionChanged
        Dim cbi As ComboBoxItem = DirectCast(e.AddedItems(0), ComboBoxItem)
        Dim scaleText As String = cbi.Content.ToString
        Dim scaleValue As Integer
        Select Case scaleText
            Case "Page Width"
                AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.FitAlways
            Case "Full Page"
                AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.FitSmallest
            Case Else
                scaleValue = CInt(Val(scaleText))
                AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.None
                AnnotationViewer.ImageViewer.Zoom = scaleValue / 100
        End Select
    End Sub

    ''' <summary>
    ''' Builds one preview per label for the current user; each entry's Tag holds its
    ''' LabelDefinition for MenuItemClicked. The dpi comes from the shown image, or 300 when none is
    ''' loaded.
    ''' </summary>
    Private Sub LoadStamps()

        StampMenu.Items.Clear()
        Dim labels As New List(Of LabelDefinition)
        Dim dpi As Integer
        Dim bmp As AtalaImage = Me.AnnotationViewer.ImageViewer.Image

        If bmp IsNot Nothing Then
            dpi = CInt(bmp.Resolution.X)
        Else
            dpi = 300
        End If

        Dim store As New StampStore
        labels = store.GetUserLabels(CurrentUser.UserID)

        For Each label As LabelDefinition In labels
            Dim cp As ContentPresenter
            cp = GetStampPreview(label, dpi)
            AddHandler cp.MouseUp, AddressOf MenuItemClicked
            cp.Tag = label
            StampMenu.Items.Add(cp)
        Next

    End Sub
    ''' <summary>
    ''' The label size in inches times dpi gives the bitmap size, and RenderToGraphics draws the
    ''' label at scale 1. WPF copies the pixels from the GDI handle, after which the handle and the
    ''' bitmap are released. The preview is capped at 200 by 100.
    ''' </summary>
    Private Function GetStampPreview(ByVal label As LabelDefinition, ByVal dpi As Integer) As UIElement
        Dim previewBitmap As New Bitmap(CInt(label.Width * dpi), CInt(label.Height * dpi))
        previewBitmap.SetResolution(dpi, dpi)

        Using g As Graphics = Drawing.Graphics.FromImage(previewBitmap)
            label.RenderToGraphics(g, 1)
        End Using

        Dim imgPreview As New Controls.Image()
        Dim hBitmap As IntPtr = previewBitmap.GetHbitmap()
        imgPreview.Source = Imaging.CreateBitmapSourceFromHBitmap(hBitmap, IntPtr.Zero, Int32Rect.Empty, BitmapSizeOptions.FromEmptyOptions())
        DeleteObject(hBitmap)
        previewBitmap.Dispose()
        imgPreview.MaxWidth = 200
        imgPreview.MaxHeight = 100

        Dim txtLabel As New TextBlock
        txtLabel.Text = label.DisplayName

        Dim spPreview As New StackPanel
        spPreview.Orientation = Controls.Orientation.Vertical
        spPreview.Children.Add(txtLabel)
        spPreview.Children.Add(imgPreview)

        Dim cp As New ContentPresenter
        cp.Content = spPreview

        Return cp

    End Function

    ''' <summary>
    ''' Opens the button's context menu above the button on a normal click.
    ''' </summary>
    Private Sub Stamps_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Stamps.Click
        Me.Stamps.ContextMenu.Placement = Controls.Primitives.PlacementMode.Top
        Me.Stamps.ContextMenu.PlacementTarget = Me.Stamps
        Me.Stamps.ContextMenu.IsOpen = True

    End Sub

    ''' <summary>
    ''' Any primary item containing "&gt;[" sends the label through the details dialog; the label is
    ''' stored in the dialog's Tag so the OK handler can read it. Labels without that marker are
    ''' stamped straight onto the current page.
    ''' </summary>
    Private Sub MenuItemClicked(sender As Object, e As System.Windows.Input.MouseButtonEventArgs)
        Dim label As LabelDefinition = DirectCast(DirectCast(sender, ContentPresenter).Tag, LabelDefinition)

        Dim hasVariables As Boolean = False
        ClearSelectedAnnotations()

        For Each li As LabelItem In label.PrimaryItems
            If li.Text.Contains(">[") Then
                hasVariables = True
                Exit For
            End If
        Next

        If hasVariables Then
            ShowBlocker.Begin()
            AnnDetailsDialog.Visibility = Visibility.Visible
            Dim tl As List(Of TextStampTag) = GetLabelTags(label)
            AnnDetailsDialog.TagList.ItemsSource = tl
            AnnDetailsDialog.Tag = label
        Else
            AddLabelStamp(label)
        End If

    End Sub

    Private Sub ClearSelectedAnnotations()
        If Not Me.AnnotationViewer.Annotations.CurrentLayer Is Nothing Then
            For Each ann As WpfAnnotationUI In Me.AnnotationViewer.Annotations.CurrentLayer.Items
                ann.Selected = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a LabelStamp from the label's file name and the tag list the user edited in the
    ''' dialog. Focus then returns to the viewer.
    ''' </summary>
    Private Sub AddLabelWithTags() Handles AnnDetailsDialog.OKClicked
        AnnDetailsDialog.Visibility = Visibility.Collapsed
        HideBlocker.Begin()
        Dim label As LabelDefinition = DirectCast(AnnDetailsDialog.Tag, LabelDefinition)
        Dim tl As List(Of TextStampTag) = DirectCast(AnnDetailsDialog.TagList.ItemsSource, List(Of TextStampTag))
        Dim stamp As New LabelStamp

        stamp.LabelFilename = label.Filename
        stamp.Fields = tl

        AddLabelStamp(stamp)

        Me.AnnotationViewer.Focusable = True
        Me.AnnotationViewer.Focus()

    End Sub

    Private Sub CancelAddLabel() Handles AnnDetailsDialog.CancelClicked
        AnnDetailsDialog.Visibility = Visibility.Collapsed
        HideBlocker.Begin()
    End Sub

    ''' <summary>
    ''' Collects each "&gt;[...]" field in the label text, with an optional "feeinput:" prefix and
    ''' an optional dotted name. "&gt;[feeinput:Doc_Fee]" gives caption "Doc Fee" and keeps the full
    ''' match as Tag. A field that appears twice yields two entries, and text that has "&gt;[" but
    ''' does not match yields none.
    ''' </summary>
    Private Function GetLabelTags(ByVal label As LabelDefinition) As List(Of TextStampTag)

        Dim retVal As New List(Of TextStampTag)
        Dim par As New RegexOptions
        par = RegexOptions.None
        Dim regex As New Regex("\>\[(feeinput:)*\w*\.*\w*\]", par)

        For Each li As LabelItem In label.PrimaryItems
            For Each m As Match In regex.Matches(li.Text)
                retVal.Add(New TextStampTag() With {
                               .Caption = m.Value.Replace(">[", "").Replace("]", "").Replace("_", " ").Replace("feeinput:", ""),
                               .Tag = m.Value
                           })
            Next
        Next

        Return retVal

    End Function

    ''' <summary>
    ''' Both overloads resolve the PageBinding for the current page number and let it create the
    ''' annotation.
    ''' </summary>
    Private Sub AddLabelStamp(ByVal stamp As LabelStamp)
        Dim binder As eRecording.UI.DocumentBinding = DirectCast(DataContext, eRecording.UI.DocumentBinding)
        Dim pageNumber As Integer = Me.CurrentImageSet.CurrentPage
        Dim pageBinding As eRecording.UI.PageBinding = binder.PageBindings(pageNumber)
        Dim ann As WpfEmbeddedImageAnnotation = pageBinding.AddStamp(stamp)
    End Sub

    Private Sub AddLabelStamp(ByVal label As LabelDefinition)
        Dim binder As eRecording.UI.DocumentBinding = DirectCast(DataContext, eRecording.UI.DocumentBinding)
        Dim pageNumber As Integer = Me.CurrentImageSet.CurrentPage
        Dim pageBinding As eRecording.UI.PageBinding = binder.PageBindings(pageNumber)
        pageBinding.AddLabelStamp(label)
    End Sub

    ''' <summary>
    ''' Delete marks the event handled only when an annotation was actually removed.
    ''' </summary>
    Public Sub ImageEditor_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
        Select Case e.Key
            Case Input.Key.Delete
                If DeleteSelectedAnnotation() Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub CreateFocus(sender As Object, e As EventArgs)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Only the first selected annotation is removed. It is allowed if the user holds the delete
    ''' right or the annotation's UserName matches the current user; otherwise there is a beep and
    ''' False.
    ''' </summary>
    Public Function DeleteSelectedAnnotation() As Boolean
        If Me.AnnotationViewer.Annotations.SelectedAnnotations.Count > 0 Then
            If CurrentUser.HasRights("eRecording_AllowPreviousStampDelete") OrElse Me.AnnotationViewer.Annotations.SelectedAnnotations(0).UserName = CurrentUser.UserName Then
                Me.AnnotationViewer.Annotations.SelectedAnnotations(0).Remove()
                Return True
            Else
                Beep()
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The current set must be a TiffImageList. The option value "front" inserts at page 1;
    ''' anything else appends after the last page. The binding gets the page before the image list,
    ''' and fees are recalculated before PageAdded is raised. The new page is displayed
    ''' asynchronously.
    ''' </summary>
    Private Sub AddPage_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles AddPage.Click
        Dim imgList As TiffImageList = DirectCast(Me.CurrentImageSet, TiffImageList)
        Dim currentBinding As eRecording.UI.DocumentBinding = DirectCast(Me.DataContext, eRecording.UI.DocumentBinding)
        Dim newPageNumber As Integer = 1
        If GetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack) = "front" Then
            newPageNumber = 1
        Else
            newPageNumber = imgList.PageCount + 1
        End If

        currentBinding.InsertNewPage(newPageNumber)
        imgList.InsertPage(newPageNumber)
        LoadPage(newPageNumber)
        currentBinding.RecalculateFees()
        RaiseEvent PageAdded()
    End Sub

    ''' <summary>
    ''' When a click opened the details dialog, its first field gets focus once the stamp menu has
    ''' closed.
    ''' </summary>
    Private Sub StampMenu_Closed(sender As Object, e As System.Windows.RoutedEventArgs) Handles StampMenu.Closed
        If AnnDetailsDialog.IsVisible Then
            AnnDetailsDialog.FocusFirstItem()
        End If
    End Sub

End Class
