' Run-time stand-in for WPF's PresentationFramework on Mono (which has none): plain, inert element types
' (FrameworkElement, the controls, panels and text elements the views name) and
' Application.LoadComponent, so that a WPF user control hosted in a Windows Forms window (the start
' page's NewsList, frmStartPage.InitializeComponent.Designer.vb; the document search's views, frmDocSearch.Designer.vb)
' can be constructed and given its items and values (frmStartPage.Loading.vb LoadNews, SectionPicker.BuildCells).
' Put on MONO_PATH at run time only; never referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("4.0.0.0")>

Namespace System.Windows

    Public Class FrameworkElement
        Inherits UIElement

        Public Event Loaded As RoutedEventHandler

        Public Property Name As String = ""
        Public Property DataContext As Object
        Public Property Margin As Thickness
        Public Property Width As Double = Double.NaN
        Public Property Height As Double = Double.NaN
        Public Shared ReadOnly TagProperty As DependencyProperty = DependencyProperty.Register("Tag", GetType(Object), GetType(FrameworkElement))

        Public Property Tag As Object
            Get
                Return GetValue(TagProperty)
            End Get
            Set(value As Object)
                SetValue(TagProperty, value)
            End Set
        End Property

        ''' <summary>There is no template to build here.</summary>
        Public Function ApplyTemplate() As Boolean
            Return False
        End Function
    End Class

    Public Class FrameworkContentElement
        Inherits System.Windows.DependencyObject
    End Class

    Public Structure Thickness
        Public Sub New(uniformLength As Double)
            Left = uniformLength : Top = uniformLength : Right = uniformLength : Bottom = uniformLength
        End Sub

        Public Sub New(left As Double, top As Double, right As Double, bottom As Double)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub

        Public Property Left As Double
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double
    End Structure

    <Flags>
    Public Enum FrameworkPropertyMetadataOptions
        None = 0
        BindsTwoWayByDefault = 256
    End Enum

    Public Class FrameworkPropertyMetadata
        Inherits PropertyMetadata

        ''' <summary>
        ''' The flags argument is dropped here, so BindsTwoWayByDefault has no effect, unlike WPF,
        ''' where it makes bindings two-way by default.
        ''' </summary>
        Public Sub New(defaultValue As Object, flags As FrameworkPropertyMetadataOptions, propertyChangedCallback As PropertyChangedCallback)
            MyBase.New(defaultValue, propertyChangedCallback)
        End Sub

        Public Sub New(defaultValue As Object, flags As FrameworkPropertyMetadataOptions)
            MyBase.New(defaultValue)
        End Sub

        Public Sub New(defaultValue As Object, propertyChangedCallback As PropertyChangedCallback)
            MyBase.New(defaultValue, propertyChangedCallback)
        End Sub
    End Class

    Public Class DataTemplate
    End Class

    Public Class Application

        ''' <summary>
        ''' Called by a XAML class's InitializeComponent. No XAML is read here: each named element
        ''' field (a field of an element type that is still empty) gets a blank element of its type,
        ''' so code after InitializeComponent finds its elements; a field of the component's own type
        ''' gets the component.
        ''' </summary>
        Public Shared Sub LoadComponent(component As Object, resourceLocator As Uri)
            ' WPF reads the XAML at resourceLocator and builds the elements it describes; this
            ' stub ignores resourceLocator and fills empty element-typed fields, from the
            ' component's own type up to but not including UIElement. A field whose type is
            ' abstract or has no parameterless constructor stays Nothing.
            If component Is Nothing Then Return
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly
            Dim t As Type = component.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(UIElement)
                For Each f In t.GetFields(flags)
                    If Not GetType(UIElement).IsAssignableFrom(f.FieldType) Then Continue For
                    If f.GetValue(component) IsNot Nothing Then Continue For
                    If f.FieldType.IsInstanceOfType(component) Then
                        f.SetValue(component, component)
                    ElseIf Not f.FieldType.IsAbstract AndAlso f.FieldType.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                        f.SetValue(component, Activator.CreateInstance(f.FieldType))
                    End If
                Next
                t = t.BaseType
            Loop
        End Sub

    End Class

End Namespace

Namespace System.ComponentModel

    Public NotInheritable Class DesignerProperties
        Private Sub New()
        End Sub

        ''' <summary>Never in a designer here.</summary>
        Public Shared Function GetIsInDesignMode(element As System.Windows.DependencyObject) As Boolean
            Return False
        End Function
    End Class

End Namespace

Namespace System.Windows.Controls

    Public Class Control
        Inherits FrameworkElement
    End Class

    ''' <summary>The children of a panel; kept in order, shown nowhere.</summary>
    Public Class UIElementCollection
        Implements Collections.IEnumerable

        Private ReadOnly _items As New Collections.Generic.List(Of UIElement)

        ''' <summary>
        ''' In WPF, adding Nothing throws ArgumentNullException; here Nothing is stored like any
        ''' other item and counted in the returned index.
        ''' </summary>
        Public Function Add(element As UIElement) As Integer
            _items.Add(element)
            Return _items.Count - 1
        End Function

        Public Sub Clear()
            _items.Clear()
        End Sub

        Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public MustInherit Class Panel
        Inherits FrameworkElement

        Public ReadOnly Property Children As New UIElementCollection
    End Class

    Public Class Grid
        Inherits Panel
    End Class

    Public Class ColumnDefinition
        Inherits FrameworkContentElement
    End Class

    Public Class Decorator
        Inherits FrameworkElement
    End Class

    Public Class Border
        Inherits Decorator
    End Class

    Public Class StackPanel
        Inherits Panel
    End Class

    Public Class Image
        Inherits FrameworkElement
    End Class

    Public Class ContextMenu
        Inherits ItemsControl
    End Class

    Public Class TextBlock
        Inherits FrameworkElement

        Public Property Text As String = ""
    End Class

    Public Class Label
        Inherits ContentControl
    End Class

    Public Class HeaderedContentControl
        Inherits ContentControl
    End Class

    Public Class ToolTip
        Inherits ContentControl

        Public Property IsOpen As Boolean
        Public Property PlacementTarget As UIElement
    End Class

    Public Class GroupBox
        Inherits HeaderedContentControl
    End Class

    Public Class ScrollViewer
        Inherits ContentControl
    End Class

    Public Class Button
        Inherits Primitives.ButtonBase
    End Class

    Public Class RadioButton
        Inherits Primitives.ToggleButton
    End Class

    Public Class TextBox
        Inherits Primitives.TextBoxBase

        Public Property Text As String = ""
    End Class

    Public Class ComboBox
        Inherits Primitives.Selector

        Public Property Text As String = ""
    End Class

    Public Class DataGrid
        Inherits Primitives.Selector
    End Class

    Public Class SelectionChangedEventArgs
        Inherits RoutedEventArgs

        Public Sub New(id As RoutedEvent, removedItems As Collections.IList, addedItems As Collections.IList)
            MyBase.New(id)
            Me.RemovedItems = removedItems
            Me.AddedItems = addedItems
        End Sub

        Public ReadOnly Property AddedItems As Collections.IList
        Public ReadOnly Property RemovedItems As Collections.IList
    End Class

    ''' <summary>The type of the Telerik grid's SelectionMode, which the search results' grid holds.</summary>
    Public Enum SelectionMode
        [Single]
    End Enum

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    Public Class ContentControl
        Inherits Control

        Public Shared ReadOnly ContentProperty As DependencyProperty = DependencyProperty.Register("Content", GetType(Object), GetType(ContentControl))

        ''' <summary>
        ''' In WPF, Content is stored in ContentProperty. Here it is a plain auto-property, so
        ''' GetValue(ContentProperty) never sees what Content was set to, unlike Tag above.
        ''' </summary>
        Public Property Content As Object
    End Class

    Public Class UserControl
        Inherits ContentControl
    End Class

    ''' <summary>A list of items; keeps its ItemsSource and shows nothing.</summary>
    Public Class ItemsControl
        Inherits Control

        Public Property ItemsSource As Collections.IEnumerable
    End Class

    Public Class ListBox
        Inherits Primitives.Selector
    End Class

End Namespace

Namespace System.Windows.Controls.Primitives

    Public MustInherit Class ButtonBase
        Inherits ContentControl

        Public Event Click As RoutedEventHandler
    End Class

    Public Class ToggleButton
        Inherits ButtonBase

        ''' <summary>
        ''' In WPF, setting IsChecked to True raises Checked; here setting it raises nothing.
        ''' </summary>
        Public Property IsChecked As Boolean? = False
        Public Event Checked As RoutedEventHandler
    End Class

    Public MustInherit Class TextBoxBase
        Inherits Control
    End Class

    ''' <summary>Items with a selection; the selection is kept and shown nowhere.</summary>
    Public MustInherit Class Selector
        Inherits ItemsControl

        Public Shared ReadOnly SelectionChangedEvent As New RoutedEvent

        ''' <summary>
        ''' In WPF, setting SelectedIndex, SelectedItem or SelectedValue updates the other two and
        ''' raises SelectionChanged. Here they are three independent values, and the event fires
        ''' only if code raises it itself.
        ''' </summary>
        Public Property SelectedIndex As Integer = -1
        Public Property SelectedItem As Object
        Public Property SelectedValue As Object

        Private _selectionChanged As SelectionChangedEventHandler

        Public Custom Event SelectionChanged As SelectionChangedEventHandler
            AddHandler(value As SelectionChangedEventHandler)
                _selectionChanged = CType([Delegate].Combine(_selectionChanged, value), SelectionChangedEventHandler)
            End AddHandler
            RemoveHandler(value As SelectionChangedEventHandler)
                _selectionChanged = CType([Delegate].Remove(_selectionChanged, value), SelectionChangedEventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As SelectionChangedEventArgs)
                If _selectionChanged IsNot Nothing Then _selectionChanged(sender, e)
            End RaiseEvent
        End Event
    End Class

    Public Class UniformGrid
        Inherits Panel

        Public Property Rows As Integer
        Public Property Columns As Integer
    End Class

End Namespace

Namespace System.Windows.Data

    ''' <summary>A binding's path, kept; nothing is bound here.</summary>
    Public Class Binding
        Public Sub New()
        End Sub

        Public Sub New(path As String)
            Me.Path = New PropertyPath(path)
        End Sub

        Public Property Path As PropertyPath
    End Class

    Public Class BindingExpression
        ''' <summary>Nothing is bound here, so there is nothing to read again.</summary>
        Public Sub UpdateTarget()
        End Sub
    End Class

    Public NotInheritable Class BindingOperations
        Private Sub New()
        End Sub

        ''' <summary>
        ''' WPF returns Nothing when the property has no binding; this stub always returns a new
        ''' expression whose UpdateTarget does nothing.
        ''' </summary>
        Public Shared Function GetBindingExpression(target As DependencyObject, dp As DependencyProperty) As BindingExpression
            Return New BindingExpression
        End Function
    End Class

End Namespace

Namespace System.Windows

    Public NotInheritable Class PropertyPath
        ''' <summary>
        ''' pathParameters is ignored here; in WPF it supplies the values that indexed tokens in the
        ''' path refer to.
        ''' </summary>
        Public Sub New(path As String, ParamArray pathParameters As Object())
            Me.Path = path
        End Sub

        Public Property Path As String
    End Class

End Namespace

Namespace System.Windows.Media.Animation

    ''' <summary>An animation of the view; never runs here.</summary>
    Public Class Storyboard
        Public Event Completed As EventHandler

        Public Sub Begin()
        End Sub
    End Class

End Namespace

Namespace System.Windows.Shapes

    Public MustInherit Class Shape
        Inherits FrameworkElement
    End Class

    Public Class Rectangle
        Inherits Shape
    End Class

End Namespace

Namespace System.Windows.Markup

    ''' <summary>What the compiled views implement to connect styled elements' events.</summary>
    Public Interface IStyleConnector
        Sub Connect(ByVal connectionId As Integer, ByVal target As Object)
    End Interface

End Namespace
