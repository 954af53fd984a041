' Run-time stand-in for WPF's PresentationCore on Mono (which has none): a plain, inert UIElement/Visual
' base for hosted WPF elements, the routed-event and brush types their fields and handlers name, and the
' alert sound player that frmMain makes (frmMain.Constructor.vb, frmMain.ToolbarEvents.vb accessPlayer: Open, Position, Play).
' Put on MONO_PATH at run time only; never referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("4.0.0.0")>

Namespace System.Windows.Media

    ''' <summary>Base of what WPF draws; draws nothing here.</summary>
    Public MustInherit Class Visual
        Inherits System.Windows.DependencyObject
    End Class

    ''' <summary>
    ''' The alert sound player. Inert: Open rewinds, Play plays nothing.
    ''' </summary>
    Public Class MediaPlayer

        Public Sub Open(source As Uri)
            Position = TimeSpan.Zero
        End Sub

        Public Property Position As TimeSpan

        Public Sub Play()
        End Sub

    End Class

End Namespace

Namespace System.Windows

    Public Enum Visibility
        Visible
        Hidden
        Collapsed
    End Enum

    ''' <summary>Base of the WPF elements a Windows Forms ElementHost holds; shows nothing here.</summary>
    Public Class UIElement
        Inherits System.Windows.Media.Visual

        Public Property Visibility As Visibility = Visibility.Visible
        Public Property IsEnabled As Boolean = True

        Public Event GotFocus As RoutedEventHandler
        Public Event LostFocus As RoutedEventHandler
        Public Event KeyDown As System.Windows.Input.KeyEventHandler
        Public Event PreviewKeyDown As System.Windows.Input.KeyEventHandler
        Public Event MouseUp As System.Windows.Input.MouseButtonEventHandler
        Public Event MouseDown As System.Windows.Input.MouseButtonEventHandler
        Public Event MouseLeftButtonUp As System.Windows.Input.MouseButtonEventHandler

        Public Function Focus() As Boolean
            Return False
        End Function
    End Class

    Public Enum TextWrapping
        NoWrap = 1
    End Enum

    Public Enum TextTrimming
        None
        CharacterEllipsis
    End Enum

    ''' <summary>Names a routed event; nothing is routed here.</summary>
    Public NotInheritable Class RoutedEvent
    End Class

    Public Class RoutedEventArgs
        Inherits EventArgs

        Public Sub New()
        End Sub

        Public Sub New(routedEvent As RoutedEvent)
            Me.RoutedEvent = routedEvent
        End Sub

        Public Property RoutedEvent As RoutedEvent
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RoutedEventHandler(sender As Object, e As RoutedEventArgs)

End Namespace

Namespace System.Windows.Input

    Public Class KeyEventArgs
        Inherits System.Windows.RoutedEventArgs
    End Class

    Public Delegate Sub KeyEventHandler(sender As Object, e As KeyEventArgs)

    Public Class MouseEventArgs
        Inherits System.Windows.RoutedEventArgs
    End Class

    Public Class MouseButtonEventArgs
        Inherits MouseEventArgs
    End Class

    Public Delegate Sub MouseButtonEventHandler(sender As Object, e As MouseButtonEventArgs)

End Namespace

Namespace System.Windows.Media

    Public MustInherit Class Brush
        Inherits System.Windows.DependencyObject
    End Class

End Namespace
