' Stand-in for Atalasoft dotImage WinControls: the scrolling image viewer (zoom, auto zoom, pan,
' rubber-band selection, annotations drawn and moved by the mouse, rotation), the
' annotation viewer that opens, burns and saves pages, and image printing, written from the calls
' in DocuPro.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging.ImageProcessing

Namespace Atalasoft.Imaging.WinControls

    Public Enum AutoZoomMode
        None
        FitToWidth
        BestFit
        BestFitShrinkOnly
    End Enum

    Public Enum MouseToolType
        None
        Pan
        ''' <summary>Drag draws a selection rectangle; annotations can be picked and moved.</summary>
        Selection
        ZoomIn
        ZoomOut
    End Enum

    Public Enum AntialiasDisplayMode
        None
        Full
    End Enum

    ''' <summary>Earlier images of the viewer: none are kept, as nothing undoes a command.</summary>
    Public Class UndoCollection
        Public Sub Clear()
        End Sub
    End Class

    ''' <summary>Shows an image with its annotations, scrolled and zoomed.</summary>
    Public Class WorkspaceViewer
        Inherits ScrollableControl

        Private _activeIndex As Integer
        Private _zoom As Double = 1
        Private _autoZoom As AutoZoomMode = AutoZoomMode.None
        Private _centered As Boolean
        Private _display As Bitmap
        Private _layingOut As Boolean
        ' Mouse drag state
        Private _dragKind As String
        Private _dragStart As Point
        Private _dragScroll As Point
        Private _dragRect As RectangleF
        Private _dragItem As AnnotationUI
        Private _dragItemStart As PointF
        Private _selection As Rectangle

        Public ReadOnly Property Images As New ImageCollection
        Public ReadOnly Property Undos As New UndoCollection
        Public ReadOnly Property Annotations As New AnnotationController
        Public Property AntialiasDisplay As AntialiasDisplayMode = AntialiasDisplayMode.Full
        Public Property MouseTool As MouseToolType = MouseToolType.None

        Public Event AnnotationCreated As EventHandler(Of AnnotationEventArgs)
        Public Event AnnotationMoved As EventHandler(Of AnnotationEventArgs)
        Public Event AnnotationDeleted As EventHandler(Of AnnotationEventArgs)

        Public Sub New()
            ' Not double-buffered: Mono's back buffer of a scrolling control never reaches the screen
            ' until it is scrolled, so a loaded page stayed grey.
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            AddHandler Images.Changed, Sub() ImageUpdated()
            AddHandler Annotations.Changed, Sub() Invalidate()
        End Sub

        ''' <summary>The image shown: setting it replaces the active image, or adds one to an empty list.</summary>
        Public Property Image As AtalaImage
            Get
                If Images.Count = 0 Then Return Nothing
                Return Images(Math.Min(_activeIndex, Images.Count - 1))
            End Get
            Set(value As AtalaImage)
                If value Is Nothing Then
                    Images.Clear()
                ElseIf Images.Count = 0 Then
                    _activeIndex = 0
                    Images.Add(value)
                Else
                    Images(Math.Min(_activeIndex, Images.Count - 1)) = value
                End If
            End Set
        End Property

        Private Sub ImageUpdated()
            If _display IsNot Nothing Then _display.Dispose() : _display = Nothing
            _selection = Rectangle.Empty
            UpdateLayout()
        End Sub

        ''' <summary>Display scale; setting it turns auto zoom off.</summary>
        Public Property Zoom As Double
            Get
                Return _zoom
            End Get
            Set(value As Double)
                If value <= 0 Then Return
                _autoZoom = AutoZoomMode.None
                SetZoom(value)
            End Set
        End Property

        Public Property AutoZoom As AutoZoomMode
            Get
                Return _autoZoom
            End Get
            Set(value As AutoZoomMode)
                _autoZoom = value
                UpdateLayout()
            End Set
        End Property

        ''' <summary>An image smaller than the window is shown in its middle.</summary>
        Public Property Centered As Boolean
            Get
                Return _centered
            End Get
            Set(value As Boolean)
                _centered = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The scroll offset, zero or negative as AutoScrollPosition reports it; either sign may be set.</summary>
        Public Property ScrollPosition As Point
            Get
                Return AutoScrollPosition
            End Get
            Set(value As Point)
                AutoScrollPosition = New Point(Math.Abs(value.X), Math.Abs(value.Y))
                Invalidate()
            End Set
        End Property

        ''' <summary>Where the zoomed image lies in the window (Left and Top are zero or negative when scrolled).</summary>
        Public ReadOnly Property ScrollRectangle As Rectangle
            Get
                Dim o = Origin()
                Dim img = Image
                If img Is Nothing Then Return New Rectangle(o, Size.Empty)
                Return New Rectangle(o.X, o.Y, CInt(img.Width * _zoom), CInt(img.Height * _zoom))
            End Get
        End Property

        ''' <summary>The rubber-band selection in image pixels (empty when none).</summary>
        Public Property Selection As Rectangle
            Get
                Return _selection
            End Get
            Set(value As Rectangle)
                _selection = value
                Invalidate()
            End Set
        End Property

        Private Sub SetZoom(value As Double)
            If Math.Abs(value - _zoom) > 0.000001 Then
                _zoom = value
                If _display IsNot Nothing Then _display.Dispose() : _display = Nothing
            End If
            Dim img = Image
            AutoScrollMinSize = If(img Is Nothing, Size.Empty, New Size(CInt(img.Width * _zoom), CInt(img.Height * _zoom)))
            Invalidate()
        End Sub

        Private Sub UpdateLayout()
            If _layingOut Then Return
            _layingOut = True
            Try
                Dim img = Image
                If img IsNot Nothing AndAlso _autoZoom <> AutoZoomMode.None AndAlso ClientSize.Width > 0 AndAlso ClientSize.Height > 0 Then
                    Dim cw = ClientSize.Width + If(VerticalScroll.Visible, SystemInformation.VerticalScrollBarWidth, 0)
                    Dim ch = ClientSize.Height + If(HorizontalScroll.Visible, SystemInformation.HorizontalScrollBarHeight, 0)
                    Dim fit = Math.Min(CDbl(cw) / img.Width, CDbl(ch) / img.Height)
                    Select Case _autoZoom
                        Case AutoZoomMode.FitToWidth
                            Dim z = CDbl(cw) / img.Width
                            If img.Height * z > ch Then z = CDbl(cw - SystemInformation.VerticalScrollBarWidth) / img.Width
                            SetZoom(z)
                        Case AutoZoomMode.BestFit : SetZoom(fit)
                        Case AutoZoomMode.BestFitShrinkOnly : SetZoom(Math.Min(1.0, fit))
                    End Select
                Else
                    SetZoom(_zoom)
                End If
            Finally
                _layingOut = False
            End Try
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateLayout()
            Invalidate()
        End Sub

        ''' <summary>Top-left corner of the image in window pixels.</summary>
        Private Function Origin() As Point
            Dim o = AutoScrollPosition
            Dim img = Image
            If img IsNot Nothing AndAlso _centered Then
                Dim w = CInt(img.Width * _zoom), h = CInt(img.Height * _zoom)
                If w < ClientSize.Width Then o.X = (ClientSize.Width - w) \ 2
                If h < ClientSize.Height Then o.Y = (ClientSize.Height - h) \ 2
            End If
            Return o
        End Function

        Public Function WindowToImage(p As Point) As PointF
            Dim o = Origin()
            Return New PointF(CSng((p.X - o.X) / _zoom), CSng((p.Y - o.Y) / _zoom))
        End Function

        Public Function ImageToWindow(p As PointF) As Point
            Dim o = Origin()
            Return New Point(CInt(p.X * _zoom) + o.X, CInt(p.Y * _zoom) + o.Y)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim img = Image
            If img Is Nothing Then Return
            Dim w = Math.Max(1, CInt(img.Width * _zoom)), h = Math.Max(1, CInt(img.Height * _zoom))
            If _display Is Nothing Then
                ' The zoomed page is drawn once and reused while scrolling.
                _display = New Bitmap(w, h, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                Using dg = Graphics.FromImage(_display)
                    dg.InterpolationMode = If(AntialiasDisplay = AntialiasDisplayMode.None, InterpolationMode.NearestNeighbor, InterpolationMode.HighQualityBilinear)
                    dg.PixelOffsetMode = PixelOffsetMode.Half
                    dg.DrawImage(img.Bitmap, New Rectangle(0, 0, w, h))
                End Using
            End If
            Dim o = Origin()
            g.DrawImageUnscaled(_display, o.X, o.Y)
            Dim state = g.Save()
            g.TranslateTransform(o.X, o.Y)
            g.ScaleTransform(CSng(_zoom), CSng(_zoom))
            Annotations.Paint(g)
            g.Restore(state)
            Using pen As New Pen(Color.Blue, 1) With {.DashStyle = DashStyle.Dash}
                For Each a In Annotations.SelectedItems
                    g.DrawRectangle(pen, ToWindow(a.Bounds))
                Next
                If Not _selection.IsEmpty Then g.DrawRectangle(pen, ToWindow(_selection))
                If _dragKind = "create" OrElse _dragKind = "select" Then g.DrawRectangle(pen, ToWindow(_dragRect))
            End Using
            MyBase.OnPaint(e)
        End Sub

        Private Function ToWindow(r As RectangleF) As Rectangle
            Dim a = ImageToWindow(r.Location), b = ImageToWindow(New PointF(r.Right, r.Bottom))
            Return New Rectangle(a.X, a.Y, b.X - a.X, b.Y - a.Y)
        End Function

        Private Shared Function Normalize(a As PointF, b As PointF) As RectangleF
            Return RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left OrElse Image Is Nothing Then Return
            _dragStart = e.Location
            Dim p = WindowToImage(e.Location)
            _dragRect = New RectangleF(p, SizeF.Empty)
            If Annotations.PendingAnnotation IsNot Nothing Then
                _dragKind = "create"
            ElseIf MouseTool = MouseToolType.Pan Then
                _dragKind = "pan"
                _dragScroll = AutoScrollPosition
                Cursor = Cursors.SizeAll
            ElseIf MouseTool = MouseToolType.ZoomIn OrElse MouseTool = MouseToolType.ZoomOut Then
                Zoom = _zoom * If(MouseTool = MouseToolType.ZoomIn, 1.25, 0.8)
            Else
                Dim hit = Annotations.HitTest(p)
                Annotations.ClearSelection()
                If hit IsNot Nothing Then
                    hit.Selected = True
                    _dragKind = "move"
                    _dragItem = hit
                    _dragItemStart = hit.Location
                ElseIf MouseTool = MouseToolType.Selection Then
                    _dragKind = "select"
                End If
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _dragKind Is Nothing Then Return
            Dim p = WindowToImage(e.Location), start = WindowToImage(_dragStart)
            Select Case _dragKind
                Case "pan"
                    AutoScrollPosition = New Point(-_dragScroll.X - (e.X - _dragStart.X), -_dragScroll.Y - (e.Y - _dragStart.Y))
                Case "move"
                    _dragItem.Location = New PointF(_dragItemStart.X + p.X - start.X, _dragItemStart.Y + p.Y - start.Y)
                Case Else
                    _dragRect = Normalize(start, p)
            End Select
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim kind = _dragKind
            _dragKind = Nothing
            Cursor = Cursors.Default
            Select Case kind
                Case "create"
                    Dim r = _dragRect
                    ' A click without a drag places a default-sized annotation.
                    If r.Width < 4 OrElse r.Height < 4 Then r = New RectangleF(r.Location, New SizeF(300, 100))
                    Dim a = Annotations.PendingAnnotation
                    Annotations.FinishCreation(r)
                    RaiseEvent AnnotationCreated(Me, New AnnotationEventArgs(a))
                Case "move"
                    If _dragItem.Location <> _dragItemStart Then RaiseEvent AnnotationMoved(Me, New AnnotationEventArgs(_dragItem))
                    _dragItem = Nothing
                Case "select"
                    Selection = Rectangle.Round(_dragRect)
            End Select
            Invalidate()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Delete Then Return
            For Each a In Annotations.SelectedItems
                If a.Parent IsNot Nothing Then a.Parent.Items.Remove(a)
                RaiseEvent AnnotationDeleted(Me, New AnnotationEventArgs(a))
            Next
            Invalidate()
        End Sub

        ''' <summary>Runs a command on the shown image.</summary>
        Public Function ApplyCommand(command As ImageCommand) As ImageResults
            Dim img = Image
            If img Is Nothing Then Return Nothing
            Dim result = command.Apply(img)
            If result.IsImageSourceImage Then ImageUpdated() Else Image = result.Image
            Return result
        End Function

        ''' <summary>Turns the page and its annotations clockwise.</summary>
        Public Sub RotateDocument(rotation As DocumentRotation)
            Dim img = Image
            If img Is Nothing Then Return
            Dim w = img.Width, h = img.Height
            ApplyCommand(New Transforms.RotateCommand(CInt(rotation)))
            Annotations.RotateAll(CInt(rotation), w, h)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _display IsNot Nothing Then _display.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Enum PrintScaleMode
        None
        FitToEdges
        FitToMargins
    End Enum

    ''' <summary>Prints images one per page, at their own size (None) or fitted to the page.</summary>
    Public Class ImagePrintDocument
        Inherits PrintDocument

        Private ReadOnly _images As New List(Of AtalaImage)
        Private _next As Integer
        Public Property Center As Boolean
        Public Property ScaleMode As PrintScaleMode = PrintScaleMode.FitToMargins

        Public Sub SetImagesFromImageCollection(images As ImageCollection)
            _images.Clear()
            _images.AddRange(images)
        End Sub

        ''' <summary>The first image to be printed.</summary>
        Public Property Image As AtalaImage
            Get
                Return If(_images.Count > 0, _images(0), Nothing)
            End Get
            Set(value As AtalaImage)
                _images.Clear()
                If value IsNot Nothing Then _images.Add(value)
            End Set
        End Property

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            _next = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If _next >= _images.Count Then e.HasMorePages = False : Return
            Dim img = _images(_next)
            _next += 1
            ' Page units are hundredths of an inch.
            Dim w = CSng(img.Width / Math.Max(1, img.Resolution.X) * 100), h = CSng(img.Height / Math.Max(1, img.Resolution.Y) * 100)
            Dim area As RectangleF = If(ScaleMode = PrintScaleMode.FitToEdges, e.PageBounds, e.MarginBounds)
            If ScaleMode <> PrintScaleMode.None Then
                Dim s = Math.Min(area.Width / w, area.Height / h)
                w *= s : h *= s
            End If
            Dim x = area.X, y = area.Y
            If Center Then x = area.X + (area.Width - w) / 2 : y = area.Y + (area.Height - h) / 2
            e.Graphics.DrawImage(img.Bitmap, x, y, w, h)
            e.HasMorePages = _next < _images.Count
        End Sub
    End Class

End Namespace

Namespace Atalasoft.Annotate.UI

    ''' <summary>A viewer that opens a page with its stored annotations, burns them in and saves it.</summary>
    Public Class AnnotateViewer
        Inherits Imaging.WinControls.WorkspaceViewer

        ''' <summary>Opens one frame of an image file, and its annotation data when asked.</summary>
        Public Sub Open(fileName As String, frame As Integer, loadAnnotations As Boolean)
            Dim bytes = File.ReadAllBytes(fileName)
            Images.Clear()
            Annotations.Layers.Clear()
            Image = New Imaging.AtalaImage(New MemoryStream(bytes), frame)
            If loadAnnotations Then
                Dim xmp = New Imaging.Metadata.XmpParser().BytesFromImage(New MemoryStream(bytes))
                If xmp IsNot Nothing Then
                    Try
                        Annotations.Load(xmp, AnnotationDataFormat.Xmp)
                    Catch ex As System.Xml.XmlException
                        ' The packet holds no annotation layers this viewer can read.
                    End Try
                End If
            End If
        End Sub

        ''' <summary>Burns the annotations into the shown image and removes them.</summary>
        Public Sub Burn()
            If Image Is Nothing Then Return
            Burn(Image)
            Annotations.Layers.Clear()
            Invalidate()
        End Sub

        ''' <summary>Burns the annotations into the given image.</summary>
        Public Sub Burn(image As Imaging.AtalaImage)
            Annotations.Burn(image)
        End Sub

        Public Sub Save(stream As Stream, encoder As Imaging.Codec.ImageEncoder)
            Image.Save(stream, encoder, Nothing)
        End Sub
    End Class

End Namespace
