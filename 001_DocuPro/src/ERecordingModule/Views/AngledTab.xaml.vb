' AngledTab: a tab over the review's image viewer (document images, helper images); a click
' raises TabClicked, and the review colours the selected tab through TabBackground.

Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

Partial Public Class AngledTab
    Inherits UserControl

    Public Event TabClicked()

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Caption As String
        Get
            Return CaptionText.Text
        End Get
        Set(ByVal value As String)
            CaptionText.Text = value
        End Set
    End Property

    Public Property TabBackground As Brush
        Get
            Return TabBorder.Background
        End Get
        Set(ByVal value As Brush)
            TabBorder.Background = value
        End Set
    End Property

    Private Sub AngledTab_MouseLeftButtonUp(ByVal sender As Object, ByVal e As MouseButtonEventArgs) Handles Me.MouseLeftButtonUp
        RaiseEvent TabClicked()
    End Sub

End Class
