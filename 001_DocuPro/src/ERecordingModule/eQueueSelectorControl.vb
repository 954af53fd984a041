' eQueueSelectorControl: the e-recording pane of the start page. It lists the views of the user
' (each of the user's e-recording queues with its pending count, then the packages accepted and
' rejected in the last 30 days), loads the packages of the selected view in the background for the
' start page's grid (QueueLoadingComplete), and reports the user's pending count for the badge on
' the main window (PendingPackagesCountChanged).

Imports System.ComponentModel
Imports ERecordingModule
Imports ERecordingModule.Model.Entities

Public Class eQueueSelectorControl
    Inherits UserControl

    ''' <summary>One entry of the list: a queue's pending packages, or the recently processed ones.</summary>
    Private Class QueueView
        Public Property Caption As String = ""
        Public Property QueueId As Integer
        Public Property ProcessedStatus As TypeDefinition.StatusType?
        Public Property Count As Integer?

        Public ReadOnly Property Title As String
            Get
                Return If(ProcessedStatus.HasValue, Caption, Caption & " Queue")
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(Count.HasValue, String.Format("{0} ({1})", Caption, Count.Value), Caption)
        End Function
    End Class

    ''' <summary>The result of a background load.</summary>
    Private Class LoadResult
        Public Packages As ERecordingPackages
        Public PendingTotal As Integer
        Public QueueCounts As New Dictionary(Of Integer, Integer)
    End Class

    Public Event QueueLoadingComplete As RunWorkerCompletedEventHandler
    Public Event PendingPackagesCountChanged As EventHandler(Of Utilities.Contracts.TypeEventArgs(Of Integer))
    Public Event DisplayChanged(ByVal title As String)

    Private WithEvents _viewList As ListBox
    Private _user As cUser
    Private _initializing As Boolean

    ''' <summary>The packages last loaded into the start page's grid.</summary>
    Public ReadOnly Property Packages As New ERecordingPackages

    Public Sub New()
        _viewList = New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False, .BorderStyle = BorderStyle.None}
        Controls.Add(_viewList)
    End Sub

    ''' <summary>Lists the user's views and selects the first.</summary>
    Public Sub InitViews(ByVal user As cUser)
        _user = user
        _initializing = True
        Try
            _viewList.Items.Clear()
            For Each q In Repository.Queues.GetQueuesForUser(user.UserID)
                _viewList.Items.Add(New QueueView With {.Caption = q.Name, .QueueId = q.Id})
            Next
            _viewList.Items.Add(New QueueView With {.Caption = "Accepted Packages", .ProcessedStatus = TypeDefinition.StatusType.Recorded})
            _viewList.Items.Add(New QueueView With {.Caption = "Rejected Packages", .ProcessedStatus = TypeDefinition.StatusType.Rejected})
            _viewList.SelectedIndex = 0
        Finally
            _initializing = False
        End Try
        RaiseEvent DisplayChanged(SelectedView.Title)
    End Sub

    Private ReadOnly Property SelectedView As QueueView
        Get
            Return TryCast(_viewList.SelectedItem, QueueView)
        End Get
    End Property

    ''' <summary>
    ''' Loads the selected view's packages on a worker thread; QueueLoadingComplete carries them as
    ''' e.Result (or the error), and PendingPackagesCountChanged the user's pending total.
    ''' </summary>
    Public Sub LoadPackages(ByVal user As cUser)
        _user = user
        Dim view = SelectedView
        Dim queueIds = _viewList.Items.Cast(Of QueueView).Where(Function(v) Not v.ProcessedStatus.HasValue).Select(Function(v) v.QueueId).ToList
        Dim worker As New BackgroundWorker
        AddHandler worker.DoWork, Sub(s, e)
                                      Dim result As New LoadResult
                                      For Each id In queueIds
                                          result.QueueCounts(id) = Repository.Packages.RetrievePendingPackageCount(user.UserID, id)
                                      Next
                                      result.PendingTotal = result.QueueCounts.Values.Sum
                                      If view Is Nothing Then
                                          result.Packages = New ERecordingPackages
                                      ElseIf view.ProcessedStatus.HasValue Then
                                          result.Packages = Repository.Packages.RetrieveProcessedPackages(view.ProcessedStatus.Value, Today.AddDays(-30))
                                      Else
                                          result.Packages = Repository.Packages.RetrievePendingPackages(view.QueueId)
                                      End If
                                      e.Result = result
                                  End Sub
        AddHandler worker.RunWorkerCompleted, AddressOf Worker_RunWorkerCompleted
        worker.RunWorkerAsync()
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        DirectCast(sender, BackgroundWorker).Dispose()
        If e.Error IsNot Nothing Then
            RaiseEvent QueueLoadingComplete(Me, e)
            Return
        End If
        Dim result = DirectCast(e.Result, LoadResult)
        Packages.Clear()
        For Each p In result.Packages
            Packages.Add(p)
        Next
        For i As Integer = 0 To _viewList.Items.Count - 1
            Dim v = DirectCast(_viewList.Items(i), QueueView)
            If result.QueueCounts.ContainsKey(v.QueueId) AndAlso Not v.ProcessedStatus.HasValue Then
                v.Count = result.QueueCounts(v.QueueId)
                _viewList.Items(i) = v
            End If
        Next
        RaiseEvent QueueLoadingComplete(Me, New RunWorkerCompletedEventArgs(Packages, Nothing, False))
        RaiseEvent PendingPackagesCountChanged(Me, New Utilities.Contracts.TypeEventArgs(Of Integer)(result.PendingTotal))
    End Sub

    Private Sub _viewList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _viewList.SelectedIndexChanged
        If _initializing OrElse SelectedView Is Nothing Then Return
        RaiseEvent DisplayChanged(SelectedView.Title)
        If _user IsNot Nothing Then LoadPackages(_user)
    End Sub

End Class
