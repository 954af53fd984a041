' Run-time stand-in for ClickOnce's System.Deployment on Mono (which has none): the program is never
' network-deployed here, so IsNetworkDeployed is False, there is no CurrentDeployment, and the
' ClickOnce branches (desktop shortcut, deployed version) are skipped (modMain.Types.vb AddDesktopShortcut, frmMain.ToolbarEvents.vb, frmAbout.vb,
' frmDocument.KeyboardShortcuts.vb). Put on MONO_PATH at run time only; never referenced by the build.

<Assembly: System.Reflection.AssemblyVersion("4.0.0.0")>

Namespace System.Deployment.Application

    Public NotInheritable Class ApplicationDeployment
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property IsNetworkDeployed As Boolean
            Get
                Return False
            End Get
        End Property

        Public Shared ReadOnly Property CurrentDeployment As ApplicationDeployment
            Get
                Throw New InvalidOperationException("The application is not network deployed.")
            End Get
        End Property

        Public ReadOnly Property CurrentVersion As Version
    End Class

End Namespace
