' The results' details sidebar (DocDetailsControl.xaml): shows the selected document; a double-click on a
' related document asks to open it (RelatedClick); it collapses to a 24-wide strip and expands to 260
' (SearchResults takes a width over 200 as expanded).
Imports System.Windows
Imports System.Windows.Input

Public Class DocDetailsControl

    Public Event RelatedClick(ByVal docID As Integer)
    Public Event SidebarExpanded()
    Public Event SidebarCollapsed()

    Private Const ExpandedWidth As Double = 260
    Private Const CollapsedWidth As Double = 24

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub CollapseSidebar()
        Me.Width = CollapsedWidth
        DetailsPanel.Visibility = Visibility.Collapsed
        ToggleButton.Content = "<<"
        RaiseEvent SidebarCollapsed()
    End Sub

    Public Sub ExpandSidebar()
        Me.Width = ExpandedWidth
        DetailsPanel.Visibility = Visibility.Visible
        ToggleButton.Content = ">>"
        RaiseEvent SidebarExpanded()
    End Sub

    Private Sub ToggleButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles ToggleButton.Click
        If Me.Width > 200 Then CollapseSidebar() Else ExpandSidebar()
    End Sub

    ''' <summary>Only a related document that is in the system (DocID above 0) can be opened.</summary>
    Private Sub RelatedList_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseButtonEventArgs) Handles RelatedList.MouseDoubleClick
        Dim related = TryCast(RelatedList.SelectedItem, RelatedDocDetail)
        If related IsNot Nothing AndAlso related.DocID > 0 Then RaiseEvent RelatedClick(related.DocID)
    End Sub

End Class
