' Sizes itself and stores a callback when ShowDialog is called, then reports the user's choice
' through the one status object that DialogStatus returns. Accepting clears Cancelled, raises
' Closing, then invokes the callback; cancelling sets Cancelled and raises Closing only.
Imports System.Windows.Controls

Partial Public Class eRecMovePrompt
    Inherits UserControl
    Implements IeRecDialog
    ' VARIABLES
    Private _status As New eRecDialogStatus
    Private _callback As Action(Of IeRecDialog)

    ' EVENTS
    Public Event Closing(sender As IeRecDialog) Implements IeRecDialog.Closing

    ' PROPERTIES
    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    ' METHODS
    Public Sub New()
        ' INITIALIZATIONS
        InitializeComponent()
    End Sub

    Public Sub ShowDialog(width As Integer, height As Integer, callback As Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
        _callback = callback
    End Sub
    Private Sub AcceptButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles AcceptButton.Click
        _status.Cancelled = False

        RaiseEvent Closing(Me)
        ' The callback runs after the Closing handlers, and only if ShowDialog was given one; the
        ' cancel path never invokes it.
        If _callback IsNot Nothing Then _callback(Me)
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles CancelButton.Click
        _status.Cancelled = True
        RaiseEvent Closing(Me)
    End Sub
End Class
