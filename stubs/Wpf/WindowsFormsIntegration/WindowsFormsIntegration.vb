' Run-time stand-in for WPF's WindowsFormsIntegration on Mono (which has none): ElementHost is a blank
' Windows Forms control that keeps its WPF Child without showing it (frmStartPage.InitializeComponent.Designer.vb NewsListHost,
' frmeRecordingPackageReview.Designer.vb ElementHost1). Put on MONO_PATH at run time only; never
' referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("4.0.0.0")>

Namespace System.Windows.Forms.Integration

    Public Class ElementHost
        Inherits System.Windows.Forms.Control

        ''' <summary>The hosted WPF element, kept but not drawn: the host shows as a blank area.</summary>
        Public Property Child As System.Windows.UIElement

    End Class

End Namespace
