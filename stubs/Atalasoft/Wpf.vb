' Stand-in for Atalasoft's WPF image and annotation viewer, used by DocuPro's ImageEditor view.
' WPF does not run here: these types hold the viewer's state (image, zoom, mouse tool, layers,
' selection) so the view compiles and its logic can be followed; nothing is drawn. Written from the
' calls in DocuPro.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Windows
Imports Atalasoft.Annotate

Namespace Atalasoft.Imaging.Wpf

    ''' <summary>
    ''' Keeps the state of an image viewer with annotation layers and ties its parts together.
    ''' Adding a layer to a canvas's Layers sets the layer's Canvas and makes it the CurrentLayer
    ''' when none is set, while removing or clearing layers unsets both. Adding an annotation to a
    ''' layer's Items sets its Parent, and setting Selected goes through that Parent to the canvas
    ''' to raise SelectedAnnotationsChanged on every set, even an unchanged one. SelectedAnnotations
    ''' scans all layers again on each read. AtalaAnnotationViewer shows its own AtalaImageViewer as
    ''' content, whose Save passes straight to Image.
    ''' </summary>
    Public Enum AutoZoomMode
        None
        FitAlways
        FitSmallest
    End Enum

    Public MustInherit Class ViewerMouseTool
        Public Property Cursor As System.Windows.Input.Cursor
    End Class

    Public Class PanningMouseTool
        Inherits ViewerMouseTool
        Public Property GrabCursor As System.Windows.Input.Cursor
    End Class

    Public Class SelectionMouseTool
        Inherits ViewerMouseTool
    End Class

    Public Class MagnifierMouseTool
        Inherits ViewerMouseTool
        Public Property Magnification As Double = 2
        Public Property RenderGeometry As System.Windows.Media.Geometry
    End Class

    Public Class AtalaImageViewer
        Inherits System.Windows.Controls.Control
        Public Property Image As AtalaImage
        Public Property AutoZoom As AutoZoomMode = AutoZoomMode.None
        Public Property Zoom As Double = 1
        Public Property MouseTool As ViewerMouseTool

        ''' <summary>Writes the shown image with the given encoder.</summary>
        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder, progress As Object)
            Image.Save(fileName, encoder, progress)
        End Sub
    End Class

End Namespace

Namespace Atalasoft.Annotate.Wpf

    Public Enum AnnotationConfinementMode
        None
        ConfinedContentsWithoutChanging
    End Enum

    ''' <summary>Base of the WPF annotations: bounds in image pixels, editing rights and selection.</summary>
    Public Class WpfAnnotationUI
        Inherits DependencyObject
        Public Property Location As System.Windows.Point
        Public Property Size As System.Windows.Size
        Public Property Rotation As Double
        Public Property CanMove As Boolean = True
        Public Property CanResize As Boolean = True
        Public Property CanRotate As Boolean = True
        Public Property CanSelect As Boolean = True
        Public Property Security As AnnotationLock
        Public Property UserName As String
        Friend Parent As WpfLayerAnnotation

        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                _selected = value
                Dim canvas = If(Parent Is Nothing, Nothing, Parent.Canvas)
                If canvas IsNot Nothing Then canvas.SelectionChanged(Me)
            End Set
        End Property
        Private _selected As Boolean

        ''' <summary>Takes the annotation out of its layer.</summary>
        Public Sub Remove()
            Selected = False
            If Parent IsNot Nothing Then Parent.Items.Remove(Me)
        End Sub
    End Class

    Public Class WpfAnnotationUICollection
        Inherits ObservableCollection(Of WpfAnnotationUI)
        Private ReadOnly _owner As WpfLayerAnnotation
        Friend Sub New(owner As WpfLayerAnnotation)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As WpfAnnotationUI)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    Public Class WpfLayerAnnotation
        Inherits WpfAnnotationUI
        Public Property Name As String
        Public Property IsVisible As Boolean = True
        Public ReadOnly Property Items As WpfAnnotationUICollection
        ''' <summary>The canvas that holds this layer, if any.</summary>
        Public Property Canvas As WpfAnnotationCanvas
        Public Sub New()
            Items = New WpfAnnotationUICollection(Me)
        End Sub
    End Class

    Public Class WpfEmbeddedImageAnnotation
        Inherits WpfAnnotationUI
        Public Property Image As AnnotationImage
    End Class

    Public Class WpfLineAnnotation
        Inherits WpfAnnotationUI
        Public Property Data As LineData
        Public Sub New(data As LineData)
            Me.Data = data
        End Sub
    End Class

    Public Class WpfPolygonAnnotation
        Inherits WpfAnnotationUI
        Public Property Data As PolygonData
        Public Sub New(data As PolygonData)
            Me.Data = data
        End Sub
    End Class

    Public Class WpfLayerCollection
        Inherits ObservableCollection(Of WpfLayerAnnotation)
        Private ReadOnly _owner As WpfAnnotationCanvas
        Friend Sub New(owner As WpfAnnotationCanvas)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As WpfLayerAnnotation)
            item.Canvas = _owner
            MyBase.InsertItem(index, item)
            If _owner.CurrentLayer Is Nothing Then _owner.CurrentLayer = item
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim removed = Me(index)
            removed.Canvas = Nothing
            MyBase.RemoveItem(index)
            If _owner.CurrentLayer Is removed Then _owner.CurrentLayer = Nothing
        End Sub
        Protected Overrides Sub ClearItems()
            For Each l In Me
                l.Canvas = Nothing
            Next
            MyBase.ClearItems()
            _owner.CurrentLayer = Nothing
        End Sub
    End Class

    ''' <summary>The annotation layers over the WPF viewer's image.</summary>
    Public Class WpfAnnotationCanvas
        Public ReadOnly Property Layers As WpfLayerCollection
        Public Property CurrentLayer As WpfLayerAnnotation
        ''' <summary>The selected annotations of all layers, as a list taken now.</summary>
        Public ReadOnly Property SelectedAnnotations As ReadOnlyCollection(Of WpfAnnotationUI)
            Get
                Return Layers.SelectMany(Function(l) l.Items).Where(Function(a) a.Selected).ToList().AsReadOnly()
            End Get
        End Property
        Public Property RotationSnapInterval As Double
        Public Property RotationSnapThreshold As Double
        Public Property AnnotationConfinement As AnnotationConfinementMode
        Public Event SelectedAnnotationsChanged As EventHandler

        Public Sub New()
            Layers = New WpfLayerCollection(Me)
        End Sub

        Friend Sub SelectionChanged(item As WpfAnnotationUI)
            RaiseEvent SelectedAnnotationsChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>An image viewer with annotation layers over it.</summary>
    Public Class AtalaAnnotationViewer
        Inherits System.Windows.Controls.ContentControl
        Public ReadOnly Property ImageViewer As New Imaging.Wpf.AtalaImageViewer
        Public ReadOnly Property Annotations As New WpfAnnotationCanvas
        Public Sub New()
            Content = ImageViewer
        End Sub
    End Class

End Namespace
