' Run-time stand-in for WPF's PresentationFramework on Mono (which has none): plain, inert element types
' (FrameworkElement, Control, ContentControl, UserControl, ItemsControl, ListBox) and
' Application.LoadComponent, so that a WPF user control hosted in a Windows Forms window (the start
' page's NewsList, frmStartPage.2.Designer.vb) can be constructed and its list given items
' (frmStartPage.6.vb LoadNews). Put on MONO_PATH at run time only; never referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("4.0.0.0")>

Namespace System.Windows

    Public Class FrameworkElement
        Inherits UIElement
    End Class

    Public Class Application

        ''' <summary>
        ''' Called by a XAML class's InitializeComponent. No XAML is read here: each named element
        ''' field (a field of an element type that is still empty) gets a blank element of its type,
        ''' so code after InitializeComponent finds its elements; a field of the component's own type
        ''' gets the component.
        ''' </summary>
        Public Shared Sub LoadComponent(component As Object, resourceLocator As Uri)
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

Namespace System.Windows.Controls

    Public Class Control
        Inherits FrameworkElement
    End Class

    Public Class ContentControl
        Inherits Control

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
        Inherits ItemsControl
    End Class

End Namespace

Namespace System.Windows.Markup

    ''' <summary>What the compiled views implement to connect styled elements' events.</summary>
    Public Interface IStyleConnector
        Sub Connect(ByVal connectionId As Integer, ByVal target As Object)
    End Interface

End Namespace
