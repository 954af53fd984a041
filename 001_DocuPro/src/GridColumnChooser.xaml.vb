' The results grid's column chooser (GridColumnChooser.xaml): SearchResults sets its DataContext to the
' grid and hides it again on CloseRequested.
Imports System.Windows

Public Class GridColumnChooser

    Public Event CloseRequested()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles CloseButton.Click
        RaiseEvent CloseRequested()
    End Sub

End Class
