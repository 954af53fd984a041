' eRecRejection: the rejection reasons of one document: the stored reasons to check and the clerk's own (DataContext: DocumentBinding).

Imports System.Windows
Imports System.Windows.Controls

Partial Public Class eRecRejection
    Inherits UserControl
    Implements IeRecDialog

    ''' <summary>
    ''' Holds the Cancelled flag that Closing handlers and the callback read through DialogStatus;
    ''' the same object is reused for every answer this control gives.
    ''' </summary>
    Private ReadOnly _status As New eRecDialogStatus
    Private _callback As Action(Of IeRecDialog)

    Public Event Closing(ByVal dialog As IeRecDialog) Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Public Sub New(ByVal document As DocuPro.eRecording.UI.DocumentBinding)
        InitializeComponent()
        _document = document
    End Sub

    ''' <summary>
    ''' Only sizes the control and keeps the callback for Answer; nothing here makes the control
    ''' visible.
    ''' </summary>
    Public Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByVal callback As Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
        _callback = callback
    End Sub

    ''' <summary>
    ''' Cancelled is set before Closing is raised so handlers see the outcome; the callback runs
    ''' after Closing and only for OK, and is skipped when none was given.
    ''' </summary>
    Private Sub Answer(ByVal cancelled As Boolean)
        _status.Cancelled = cancelled
        RaiseEvent Closing(Me)
        If Not cancelled AndAlso _callback IsNot Nothing Then _callback(Me)
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles OkButton.Click
        Answer(False)
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles CancelButton.Click
        Answer(True)
    End Sub
    ''' <summary>
    ''' The binding whose Rejections the Add button extends; it is set once, in the constructor.
    ''' </summary>
    Private ReadOnly _document As DocuPro.eRecording.UI.DocumentBinding

    ''' <summary>
    ''' Blank or whitespace input is ignored. Otherwise the trimmed text becomes a checked,
    ''' non-predefined reason, the box is cleared, and Items.Refresh rebuilds the list's view so the
    ''' new reason shows.
    ''' </summary>
    Private Sub AddReasonButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles AddReasonButton.Click
        If String.IsNullOrWhiteSpace(OtherReasonText.Text) Then Return
        _document.Rejections.Add(New DocuPro.eRecording.UI.RejectionBinding With {.Reason = OtherReasonText.Text.Trim, .IsChecked = True, .Predefined = False})
        OtherReasonText.Text = ""
        ReasonList.Items.Refresh()
    End Sub
End Class
