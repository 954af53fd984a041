' Raises ProcessPackage on a mouse-down over the process button and lets a caller bind the warning
' panel to a package binding.
Imports System.Windows.Controls
Imports System.Windows.Input

Partial Public Class eRecPackageInfo
    Inherits UserControl
    ' EVENTS
    Public Event ProcessPackage()

    ' METHODS
    Public Sub New()
        ' INITIALIZATIONS
        InitializeComponent()
    End Sub
    
    ' HANDLERS
    Private Sub Accept_Event(sender As Object, e As MouseButtonEventArgs)

    End Sub
    Private Sub ProcessButton_MouseDown(sender As Object, e As MouseButtonEventArgs) Handles ProcessButton.MouseDown
        RaiseEvent ProcessPackage()
    End Sub

    ' FUNCTIONS
    Public Sub SetWarningPanelDataContext(context As eRecording.UI.PackageBinding)
        ' Only the warning panel gets this context, so other elements keep theirs.
        WarningPanel.DataContext = context
    End Sub
End Class
