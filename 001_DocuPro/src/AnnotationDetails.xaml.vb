' AnnotationDetails: the image editor's fill-in dialog for a stamp label's fields. TagList shows one
' row per TextStampTag (its Caption and an editable Value); OK (or Enter) raises OKClicked, Cancel (or
' Escape) raises CancelClicked. The editor keeps the label in Tag and reads the filled tags back.

Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

Partial Public Class AnnotationDetails
    Inherits UserControl

    Public Event OKClicked()
    Public Event CancelClicked()

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>Puts the caret in the first field's text box once the rows are laid out.</summary>
    Public Sub FocusFirstItem()
        TagList.UpdateLayout()
        Dim box As TextBox = FindTextBox(TagList)
        If box IsNot Nothing Then
            box.Focus()
            box.SelectAll()
        Else
            OKButton.Focus()
        End If
    End Sub

    Private Shared Function FindTextBox(ByVal parent As DependencyObject) As TextBox
        For i As Integer = 0 To VisualTreeHelper.GetChildrenCount(parent) - 1
            Dim child As DependencyObject = VisualTreeHelper.GetChild(parent, i)
            If TypeOf child Is TextBox Then Return DirectCast(child, TextBox)
            Dim found As TextBox = FindTextBox(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles OKButton.Click
        RaiseEvent OKClicked()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles CancelButton.Click
        RaiseEvent CancelClicked()
    End Sub

    Private Sub AnnotationDetails_PreviewKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.PreviewKeyDown
        If Not IsVisible Then Return
        Select Case e.Key
            Case Key.Enter
                e.Handled = True
                RaiseEvent OKClicked()
            Case Key.Escape
                e.Handled = True
                RaiseEvent CancelClicked()
        End Select
    End Sub

End Class
