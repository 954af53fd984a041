' Run-time stand-in for WPF's PresentationCore on Mono (which has none): a plain, inert UIElement/Visual
' base for hosted WPF elements and the alert sound player that frmMain makes (frmMain.2.vb, frmMain.5.vb
' accessPlayer: Open, Position, Play). Put on MONO_PATH at run time only; never referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("4.0.0.0")>

Namespace System.Windows.Media

    ''' <summary>Base of what WPF draws; draws nothing here.</summary>
    Public MustInherit Class Visual
        Inherits System.Windows.DependencyObject
    End Class

    ''' <summary>
    ''' The alert sound player. Inert: Open remembers the file, Play plays nothing.
    ''' </summary>
    Public Class MediaPlayer

        Private _source As Uri

        Public Sub Open(source As Uri)
            _source = source
            Position = TimeSpan.Zero
        End Sub

        Public ReadOnly Property Source As Uri
            Get
                Return _source
            End Get
        End Property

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
    End Class

End Namespace
