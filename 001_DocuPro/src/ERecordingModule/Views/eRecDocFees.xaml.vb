' eRecDocFees: the fees of one document (DataContext: DocumentBinding): its receipt item's amount and the taxes.

Imports System.Windows
Imports System.Windows.Controls

Partial Public Class eRecDocFees
    Inherits UserControl
    Implements IeRecDialog

    ''' <summary>
    ''' DialogStatus returns this instance. Cancelled keeps its default True until Answer sets it,
    ''' and with only an OK button it can only become False.
    ''' </summary>
    Private ReadOnly _status As New eRecDialogStatus
    Private _callback As Action(Of IeRecDialog)

    Public Event Closing(ByVal dialog As IeRecDialog) Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Public Sub New()
        InitializeComponent()

    End Sub

    Public Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByVal callback As Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
        ' The callback is only stored here. Answer calls it after a close that was not cancelled.
        _callback = callback
    End Sub

    Private Sub Answer(ByVal cancelled As Boolean)
        _status.Cancelled = cancelled
        ' Closing handlers run before the callback, and both see the status already set.
        RaiseEvent Closing(Me)
        If Not cancelled AndAlso _callback IsNot Nothing Then _callback(Me)
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles OkButton.Click
        Answer(False)
    End Sub


End Class
