' eRecDocList: the documents of the package under review (DataContext: PackageBinding). Selecting a
' document loads it, and the first is selected as soon as the documents arrive; Approve and Reject
' decide it. Approval needs every action item of the document validated, or ApprovalFailed is
' raised instead.

Imports System.Windows
Imports System.Windows.Controls
Imports DocuPro.eRecording.UI

Partial Public Class eRecDocList
    Inherits UserControl

    Public Event DocApproved(ByVal document As DocumentBinding)
    Public Event DocRejected(ByVal document As DocumentBinding)
    Public Event SelectionChanged(ByVal document As DocumentBinding)
    Public Event ApprovalFailed As RoutedEventHandler

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property CurrentItem As DocumentBinding
        Get
            Return TryCast(TheList.SelectedItem, DocumentBinding)
        End Get
    End Property

    ''' <summary>Selects the next undecided document after the current one (wrapping), if any.</summary>
    Public Sub GoToNextAvailableDoc()
        Dim count = TheList.Items.Count
        If count = 0 Then Return
        Dim start = Math.Max(TheList.SelectedIndex, 0)
        For i As Integer = 1 To count
            Dim candidate = TryCast(TheList.Items((start + i) Mod count), DocumentBinding)
            If candidate IsNot Nothing AndAlso Not candidate.Approved.HasValue Then
                TheList.SelectedItem = candidate
                Return
            End If
        Next
    End Sub

    Private Sub TheList_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs) Handles TheList.SelectionChanged
        If CurrentItem IsNot Nothing Then RaiseEvent SelectionChanged(CurrentItem)
    End Sub

    Private Sub ApproveButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles ApproveButton.Click
        Dim doc = CurrentItem
        If doc Is Nothing Then Return
        If doc.Document.ActionItems.Any(Function(a) Not a.IsValidated) Then
            RaiseEvent ApprovalFailed(Me, e)
            Return
        End If
        doc.Approved = True
        RaiseEvent DocApproved(doc)
    End Sub

    Private Sub RejectButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles RejectButton.Click
        Dim doc = CurrentItem
        If doc Is Nothing Then Return
        doc.Approved = False
        RaiseEvent DocRejected(doc)
    End Sub

End Class
