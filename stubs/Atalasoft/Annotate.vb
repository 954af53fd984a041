' Stand-in for Atalasoft DotAnnotate (Windows Forms side): annotation layers and the rectangle,
' text and embedded-image annotations kept per page, painted over the image, burned into it, and
' saved to and loaded from the XMP annotation data DocuPro stores, written from the calls in DocuPro.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports Atalasoft.Annotate.UI

Namespace Atalasoft.Annotate

    Public Class AnnotationBrush
        Public Property Color As Color = Color.Black
        Public Sub New()
        End Sub
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    ''' <summary>An outline; when Brush is set its colour is used for the stroke.</summary>
    Public Class AnnotationPen
        Public Property Color As Color = Color.Black
        Public Property Width As Single = 1
        Public Property Brush As AnnotationBrush
        Public Sub New()
        End Sub
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Sub New(color As Color, width As Single)
            Me.Color = color
            Me.Width = width
        End Sub
        Friend ReadOnly Property StrokeColor As Color
            Get
                Return If(Brush IsNot Nothing, Brush.Color, Color)
            End Get
        End Property
    End Class

    Public Class AnnotationImage
        Public Property Image As Image
        Public Sub New(image As Image)
            Me.Image = image
        End Sub
    End Class

    ''' <summary>Marks an annotation as locked against editing.</summary>
    Public Class AnnotationLock
    End Class

    Public Class LineData
        ''' <summary>
        ''' Neither argument is stored: this stub's constructor has an empty body, unlike the
        ''' library's LineData, which keeps the outline pen and the two end points it is given.
        ''' </summary>
        Public Sub New(outline As AnnotationPen, startPoint As PointF, endPoint As PointF)
        End Sub
    End Class

    Public Class PolygonData
        Public ReadOnly Property Points As New List(Of PointF)
    End Class

    ''' <summary>Clockwise turns of a page with its annotations.</summary>
    Public Enum DocumentRotation
        Rotate90 = 90
        Rotate180 = 180
        Rotate270 = 270
    End Enum

    Public Enum AnnotationDataFormat
        Xmp
    End Enum

    Public Class AnnotationEventArgs
        Inherits EventArgs
        Public ReadOnly Property Annotation As AnnotationUI
        Public Sub New(annotation As AnnotationUI)
            Me.Annotation = annotation
        End Sub
    End Class

End Namespace

Namespace Atalasoft.Annotate.Formatters

    ''' <summary>
    ''' Writes and reads annotation layers as an XMP packet of plain ASCII XML. The packet wrapper
    ''' and the embedded images' pixels can be left out.
    ''' </summary>
    Public Class XmpFormatter
        Private Const Ns As String = "urn:annotations"
        Public Property Formatting As Formatting
        Public Property Indentation As Integer
        Public Property WritePacketWrapper As Boolean = True
        Public Property EmbedImages As Boolean = True

        Public Sub New()
        End Sub
        Public Sub New(formatting As Formatting, indentation As Integer, writePacketWrapper As Boolean, embedImages As Boolean)
            Me.Formatting = formatting
            Me.Indentation = indentation
            Me.WritePacketWrapper = writePacketWrapper
            Me.EmbedImages = embedImages
        End Sub

        Friend Function Serialize(layers As IEnumerable(Of LayerAnnotation)) As Byte()
            Dim ms As New MemoryStream
            Dim settings As New XmlWriterSettings With {.Encoding = New System.Text.ASCIIEncoding(), .OmitXmlDeclaration = True,
                .Indent = (Formatting = Formatting.Indented), .IndentChars = New String(" "c, Math.Max(0, Indentation))}
            Using w = XmlWriter.Create(ms, settings)
                If WritePacketWrapper Then w.WriteProcessingInstruction("xpacket", "begin="""" id=""W5M0MpCehiHzreSzNTczkc9d""")
                w.WriteStartElement("x", "xmpmeta", "adobe:ns:meta/")
                w.WriteStartElement("rdf", "RDF", "http://www.w3.org/1999/02/22-rdf-syntax-ns#")
                w.WriteStartElement("rdf", "Description", "http://www.w3.org/1999/02/22-rdf-syntax-ns#")
                w.WriteAttributeString("rdf", "about", "http://www.w3.org/1999/02/22-rdf-syntax-ns#", "")
                w.WriteStartElement("ann", "Layers", Ns)
                For Each layer In layers
                    w.WriteStartElement("Layer", Ns)
                    w.WriteAttributeString("Name", If(layer.Name, ""))
                    w.WriteAttributeString("Visible", If(layer.Visible, "1", "0"))
                    For Each item In layer.Items
                        item.WriteXml(w, Ns, EmbedImages)
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement() : w.WriteEndElement() : w.WriteEndElement() : w.WriteEndElement()
                If WritePacketWrapper Then w.WriteProcessingInstruction("xpacket", "end=""w""")
            End Using
            Return ms.ToArray()
        End Function

        Friend Shared Function Deserialize(data As Byte()) As List(Of LayerAnnotation)
            Dim result As New List(Of LayerAnnotation)
            Dim text = System.Text.Encoding.UTF8.GetString(data).Trim(ChrW(&HFEFF), ChrW(0), " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab)
            Dim doc = XDocument.Parse(text)
            For Each le In doc.Descendants().Where(Function(e) e.Name.LocalName = "Layer")
                ' Only elements named Layer are taken up, and within them only Rectangle, Text and
                ' Image elements become annotations (ReadXml gives Nothing for any other name).
                ' Annotation types the library has beyond these three, such as ellipses, lines or
                ' polygons, are therefore dropped when data is read through this stub.
                Dim layer As New LayerAnnotation With {.Name = CStr(le.Attribute("Name")), .Visible = CStr(le.Attribute("Visible")) <> "0"}
                For Each ie In le.Elements()
                    Dim item = AnnotationUI.ReadXml(ie)
                    If item IsNot Nothing Then layer.Items.Add(item)
                Next
                result.Add(layer)
            Next
            Return result
        End Function
    End Class

End Namespace

Namespace Atalasoft.Annotate.UI

    ''' <summary>Base of every annotation: bounds in image pixels, visibility, selection and rotation.</summary>
    Public MustInherit Class AnnotationUI
        Public Property Location As PointF
        Public Property Size As SizeF
        Public Property Visible As Boolean = True
        Public Property Selected As Boolean
        ''' <summary>Clockwise turn in degrees about Location, Size laid out from Location before the turn.</summary>
        Public Property Rotation As Single
        Public Property Name As String
        Friend Parent As LayerAnnotation

        ''' <summary>The area covered on the page, after the quarter turns of Rotation; set on unturned annotations.</summary>
        Public Property Bounds As RectangleF
            Get
                Dim w = Size.Width, h = Size.Height
                Select Case CInt(Rotation)
                    Case 90 : Return New RectangleF(Location.X - h, Location.Y, h, w)
                    Case 180 : Return New RectangleF(Location.X - w, Location.Y - h, w, h)
                    Case 270 : Return New RectangleF(Location.X, Location.Y - w, h, w)
                End Select
                Return New RectangleF(Location, Size)
            End Get
            Set(value As RectangleF)
                Location = value.Location
                Size = value.Size
            End Set
        End Property

        ''' <summary>Turns the annotation clockwise about its Location by the given degrees; Location and Size stay.</summary>
        Public Overridable Sub Rotate(angle As Single)
            Rotation = ((Rotation + angle) Mod 360 + 360) Mod 360
        End Sub

        Friend Overridable Function HitTest(p As PointF) As Boolean
            Return Visible AndAlso Bounds.Contains(p)
        End Function

        ''' <summary>Paints in image pixel coordinates.</summary>
        Friend Sub Paint(g As Graphics)
            If Not Visible Then Return
            Dim state = g.Save()
            g.TranslateTransform(Location.X, Location.Y)
            g.RotateTransform(Rotation)
            PaintContents(g, New RectangleF(PointF.Empty, Size))
            g.Restore(state)
        End Sub

        Protected MustOverride Sub PaintContents(g As Graphics, r As RectangleF)

        Friend Shared Sub FillAndOutline(g As Graphics, r As RectangleF, fill As AnnotationBrush, outline As AnnotationPen, translucent As Boolean)
            If fill IsNot Nothing Then
                Dim c = fill.Color
                If translucent AndAlso c.A = 255 Then c = Color.FromArgb(128, c)
                Using b As New SolidBrush(c)
                    g.FillRectangle(b, r)
                End Using
            End If
            If outline IsNot Nothing AndAlso outline.Width > 0 Then
                Using p As New Pen(outline.StrokeColor, outline.Width)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub

        ' --- XML form used by the XmpFormatter ---

        Friend MustOverride Sub WriteXml(w As XmlWriter, ns As String, embedImages As Boolean)

        Protected Sub WriteCommon(w As XmlWriter)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            w.WriteAttributeString("X", Location.X.ToString(inv))
            w.WriteAttributeString("Y", Location.Y.ToString(inv))
            w.WriteAttributeString("Width", Size.Width.ToString(inv))
            w.WriteAttributeString("Height", Size.Height.ToString(inv))
            w.WriteAttributeString("Rotation", Rotation.ToString(inv))
            w.WriteAttributeString("Visible", If(Visible, "1", "0"))
            If Name IsNot Nothing Then w.WriteAttributeString("Name", Name)
        End Sub

        Protected Shared Sub WriteFill(w As XmlWriter, attr As String, b As AnnotationBrush)
            If b IsNot Nothing Then w.WriteAttributeString(attr, b.Color.ToArgb().ToString("X8"))
        End Sub

        Protected Shared Sub WritePen(w As XmlWriter, p As AnnotationPen)
            If p Is Nothing Then Return
            w.WriteAttributeString("Outline", p.StrokeColor.ToArgb().ToString("X8"))
            w.WriteAttributeString("OutlineWidth", p.Width.ToString(Globalization.CultureInfo.InvariantCulture))
        End Sub

        Private Shared Function Num(e As XElement, name As String) As Single
            Dim a = e.Attribute(name)
            If a Is Nothing Then Return 0
            Return Single.Parse(a.Value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Brush(e As XElement, name As String) As AnnotationBrush
            Dim a = e.Attribute(name)
            If a Is Nothing Then Return Nothing
            Return New AnnotationBrush(Color.FromArgb(Integer.Parse(a.Value, Globalization.NumberStyles.HexNumber)))
        End Function

        Friend Shared Function ReadXml(e As XElement) As AnnotationUI
            Dim item As AnnotationUI
            Select Case e.Name.LocalName
                Case "Rectangle"
                    item = New RectangleAnnotation With {.Fill = Brush(e, "Fill"), .Translucent = CStr(e.Attribute("Translucent")) = "1"}
                Case "Text"
                    Dim style = CType(CInt(Num(e, "FontStyle")), FontStyle)
                    item = New TextAnnotation With {.Text = CStr(e.Attribute("Text")), .Fill = Brush(e, "Fill"), .FontBrush = Brush(e, "FontColor"),
                        .Font = New Font(If(CStr(e.Attribute("Font")), "Arial"), Math.Max(1, Num(e, "FontSize")), style, GraphicsUnit.Pixel)}
                Case "Image"
                    Dim ei As New EmbeddedImageAnnotation
                    Dim data = CStr(e.Attribute("Data"))
                    If Not String.IsNullOrEmpty(data) Then
                        Using bmp As New Bitmap(New MemoryStream(Convert.FromBase64String(data)))
                            ei.Image = New AnnotationImage(New Bitmap(bmp))
                        End Using
                    End If
                    item = ei
                Case Else
                    Return Nothing
            End Select
            Dim outline = Brush(e, "Outline")
            If outline IsNot Nothing Then
                Dim pen As New AnnotationPen(outline.Color, Num(e, "OutlineWidth"))
                If TypeOf item Is RectangleAnnotation Then CType(item, RectangleAnnotation).Outline = pen
                If TypeOf item Is TextAnnotation Then CType(item, TextAnnotation).Outline = pen
            End If
            item.Location = New PointF(Num(e, "X"), Num(e, "Y"))
            item.Size = New SizeF(Num(e, "Width"), Num(e, "Height"))
            item.Rotation = Num(e, "Rotation")
            item.Visible = CStr(e.Attribute("Visible")) <> "0"
            item.Name = CStr(e.Attribute("Name"))
            Return item
        End Function
    End Class

    ''' <summary>A filled and/or outlined rectangle; with a black fill it is a redaction.</summary>
    Public Class RectangleAnnotation
        Inherits AnnotationUI
        Public Property Fill As AnnotationBrush
        Public Property Outline As AnnotationPen
        ''' <summary>An opaque fill is drawn half transparent.</summary>
        Public Property Translucent As Boolean

        Public Sub New()
            Fill = New AnnotationBrush(Color.Yellow)
            Outline = New AnnotationPen(Color.Black)
        End Sub
        Public Sub New(bounds As RectangleF, fill As AnnotationBrush, outline As AnnotationPen)
            Me.Bounds = bounds
            Me.Fill = fill
            Me.Outline = outline
        End Sub

        Protected Overrides Sub PaintContents(g As Graphics, r As RectangleF)
            FillAndOutline(g, r, Fill, Outline, Translucent)
        End Sub

        Friend Overrides Sub WriteXml(w As XmlWriter, ns As String, embedImages As Boolean)
            w.WriteStartElement("Rectangle", ns)
            WriteCommon(w)
            WriteFill(w, "Fill", Fill)
            WritePen(w, Outline)
            w.WriteAttributeString("Translucent", If(Translucent, "1", "0"))
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>Text in a box; the font size is in image pixels.</summary>
    Public Class TextAnnotation
        Inherits AnnotationUI
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Arial", 36, FontStyle.Regular, GraphicsUnit.Pixel)
        Public Property FontBrush As AnnotationBrush = New AnnotationBrush(Color.Black)
        Public Property Fill As AnnotationBrush
        Public Property Outline As AnnotationPen

        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Protected Overrides Sub PaintContents(g As Graphics, r As RectangleF)
            FillAndOutline(g, r, Fill, Outline, False)
            Using b As New SolidBrush(If(FontBrush Is Nothing, Color.Black, FontBrush.Color)),
                  f As New Font(Font.FontFamily, Font.Size, Font.Style, GraphicsUnit.Pixel)
                g.DrawString(Text, f, b, r)
            End Using
        End Sub

        Friend Overrides Sub WriteXml(w As XmlWriter, ns As String, embedImages As Boolean)
            w.WriteStartElement("Text", ns)
            WriteCommon(w)
            w.WriteAttributeString("Text", If(Text, ""))
            w.WriteAttributeString("Font", Font.FontFamily.Name)
            w.WriteAttributeString("FontSize", Font.Size.ToString(Globalization.CultureInfo.InvariantCulture))
            w.WriteAttributeString("FontStyle", CInt(Font.Style).ToString())
            WriteFill(w, "FontColor", FontBrush)
            WriteFill(w, "Fill", Fill)
            WritePen(w, Outline)
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>A picture (such as a stamp) stretched over its bounds.</summary>
    Public Class EmbeddedImageAnnotation
        Inherits AnnotationUI
        Public Property Image As AnnotationImage

        Protected Overrides Sub PaintContents(g As Graphics, r As RectangleF)
            If Image IsNot Nothing AndAlso Image.Image IsNot Nothing Then g.DrawImage(Image.Image, r)
        End Sub

        Friend Overrides Sub WriteXml(w As XmlWriter, ns As String, embedImages As Boolean)
            w.WriteStartElement("Image", ns)
            WriteCommon(w)
            If embedImages AndAlso Image IsNot Nothing AndAlso Image.Image IsNot Nothing Then
                Dim ms As New MemoryStream
                Using copy As New Bitmap(Image.Image)
                    copy.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                w.WriteAttributeString("Data", Convert.ToBase64String(ms.ToArray()))
            End If
            w.WriteEndElement()
        End Sub
    End Class

    ''' <summary>A layer: an ordered list of annotations shown or hidden together.</summary>
    Public Class LayerAnnotation
        Inherits AnnotationUI
        Public ReadOnly Property Items As AnnotationUICollection

        Public Sub New()
            Items = New AnnotationUICollection(Me)
        End Sub

        Protected Overrides Sub PaintContents(g As Graphics, r As RectangleF)
            For Each item In Items
                item.Paint(g)
            Next
        End Sub

        Friend Overrides Function HitTest(p As PointF) As Boolean
            Return False
        End Function

        Friend Overrides Sub WriteXml(w As XmlWriter, ns As String, embedImages As Boolean)
        End Sub
    End Class

    Public Class AnnotationUICollection
        Inherits System.Collections.ObjectModel.Collection(Of AnnotationUI)
        Private ReadOnly _owner As LayerAnnotation
        Friend Sub New(owner As LayerAnnotation)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As AnnotationUI)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As AnnotationUI)
            item.Parent = _owner
            MyBase.SetItem(index, item)
        End Sub
    End Class

    ''' <summary>The layers of a viewer; the first layer added becomes the current one.</summary>
    Public Class LayerCollection
        Inherits System.Collections.ObjectModel.Collection(Of LayerAnnotation)
        Private ReadOnly _owner As AnnotationController
        Friend Sub New(owner As AnnotationController)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As LayerAnnotation)
            MyBase.InsertItem(index, item)
            If _owner.CurrentLayer Is Nothing Then _owner.CurrentLayer = item
            _owner.OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim removed = Me(index)
            MyBase.RemoveItem(index)
            If _owner.CurrentLayer Is removed Then _owner.CurrentLayer = If(Count > 0, Me(0), Nothing)
            _owner.OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.CurrentLayer = Nothing
            _owner.OnChanged()
        End Sub
    End Class

    ''' <summary>The annotations of a viewer's current page.</summary>
    Public Class AnnotationController
        Public ReadOnly Property Layers As LayerCollection
        Public Property CurrentLayer As LayerAnnotation
        ''' <summary>The annotation the next drag on the viewer will place, if any.</summary>
        Public ReadOnly Property PendingAnnotation As AnnotationUI
        Friend Event Changed As EventHandler

        Public Sub New()
            Layers = New LayerCollection(Me)
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Every annotation of every layer, bottom first.</summary>
        Public Function AllItems() As IEnumerable(Of AnnotationUI)
            Return Layers.SelectMany(Function(l) l.Items)
        End Function

        Public ReadOnly Property SelectedItems As IList(Of AnnotationUI)
            Get
                Return AllItems().Where(Function(a) a.Selected).ToList()
            End Get
        End Property

        Public Sub ClearSelection()
            For Each a In AllItems()
                a.Selected = False
            Next
            OnChanged()
        End Sub

        ''' <summary>The user's next drag on the viewer sets the bounds of this annotation and adds it to the current layer.</summary>
        Public Sub CreateAnnotation(annotation As AnnotationUI)
            _PendingAnnotation = annotation
        End Sub

        Public Sub CancelCreation()
            _PendingAnnotation = Nothing
        End Sub

        Friend Sub FinishCreation(bounds As RectangleF)
            Dim a = _PendingAnnotation
            _PendingAnnotation = Nothing
            a.Bounds = bounds
            If CurrentLayer Is Nothing Then Layers.Add(New LayerAnnotation)
            CurrentLayer.Items.Add(a)
            OnChanged()
        End Sub

        ''' <summary>The topmost visible annotation under the point (image pixels).</summary>
        Public Function HitTest(p As PointF) As AnnotationUI
            For i As Integer = Layers.Count - 1 To 0 Step -1
                If Not Layers(i).Visible Then Continue For
                For j As Integer = Layers(i).Items.Count - 1 To 0 Step -1
                    If Layers(i).Items(j).HitTest(p) Then Return Layers(i).Items(j)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>Paints the visible layers in image pixel coordinates.</summary>
        Public Sub Paint(g As Graphics)
            For Each l In Layers
                l.Paint(g)
            Next
        End Sub

        ''' <summary>Draws the visible annotations into the image's pixels.</summary>
        Public Sub Burn(image As Imaging.AtalaImage)
            Dim oneBit = image.PixelFormat = Imaging.PixelFormat.Pixel1bppIndexed
            Using g = image.GetGraphics()
                Paint(g)
            End Using
            If oneBit Then
                Dim bw = image.GetChangedPixelFormat(Imaging.PixelFormat.Pixel1bppIndexed)
                image.Bitmap.Dispose()
                image.Bitmap = bw.Bitmap
            End If
        End Sub

        ''' <summary>The layers as annotation data, or Nothing when there are no layers.</summary>
        Public Function Save(formatter As Formatters.XmpFormatter) As Byte()
            If Layers.Count = 0 Then Return Nothing
            Return formatter.Serialize(Layers)
        End Function

        ''' <summary>Adds the layers held in annotation data; the first becomes current if none is.</summary>
        Public Sub Load(data As Byte(), format As AnnotationDataFormat)
            ' The format argument is never read, and the bytes are always parsed by
            ' XmpFormatter.Deserialize. The library, by contrast, reads the data in the format it
            ' is told.
            If data Is Nothing OrElse data.Length = 0 Then Return
            For Each l In Formatters.XmpFormatter.Deserialize(data)
                Layers.Add(l)
            Next
        End Sub

        ''' <summary>Turns every annotation with a clockwise turn of a width x height page: its Location goes where that
        ''' point of the page goes and it turns about it, keeping its Size.</summary>
        Friend Sub RotateAll(angle As Integer, width As Integer, height As Integer)
            For Each a In AllItems()
                Dim p = a.Location
                Select Case angle
                    Case 90 : a.Location = New PointF(height - p.Y, p.X)
                    Case 180 : a.Location = New PointF(width - p.X, height - p.Y)
                    Case 270 : a.Location = New PointF(p.Y, width - p.X)
                End Select
                a.Rotate(angle)
            Next
            OnChanged()
        End Sub
    End Class

End Namespace
