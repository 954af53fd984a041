Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports DocuPro.GridViews

Public Class SearchResults

#Region " Events "

  Public Event DocOpenRequest(DocID As Integer)
  Public Event NewSearchRequested()
  Public Event ModifySearchRequested()
  Public Event ReportRequested()
  Public Event RowCountChanged()

#End Region

#Region " Fields "

  ''' <summary>
  ''' Set from the mod_doc_grid right in the Loaded handler, where it switches column reordering,
  ''' column resizing and the context menu together.
  ''' </summary>
  Private _canEditView As Boolean = True
  ''' <summary>
  ''' Records whether the sidebar was open when the column chooser appeared, so that closing the
  ''' chooser re-expands it only in that case.
  ''' </summary>
  Private _detailsVisible As Boolean = False
  Private _timeFormat As String
  Private _dateFormat As String = "M/d/yyyy"
  ''' <summary>
  ''' Both counts are written by UpdateCounts just before RowCountChanged is raised, so handlers of
  ''' that event read current values.
  ''' </summary>
  Public Property GridItemsTotal As Integer = 0
  Public Property GridItemsFiltered As Integer = 0

#End Region

#Region " Constructor "

  Public Sub New()
    InitializeComponent()
  End Sub

#End Region

#Region " Grid Events "

  ''' <summary>
  ''' Columns are matched by their generated header text. Cancelling DocID hides it from view, yet
  ''' GetSelectedDocID still reads DocID from the row object through reflection.
  ''' </summary>
  Private Sub ResultsGrid_AutoGeneratingColumn(sender As Object, e As Telerik.Windows.Controls.GridViewAutoGeneratingColumnEventArgs) Handles ResultsGrid.AutoGeneratingColumn
    Dim columnName As String = e.Column.Header.ToString()
    Select Case columnName
      Case "Consideration"
        e.Column.CellTemplate = grid.Resources("ConsiderationDataTemplate")
      Case "DocID"
        e.Cancel = True
      Case "DocNumber"
      ' leave as default
      Case "Extended"
        e.Cancel = True
      Case "DocumentDate", "Recorded", "DateReturned", "ValidatedDate"
        DirectCast(e.Column, Telerik.Windows.Controls.GridViewDataColumn).DataFormatString = _dateFormat
      Case "RecordTime"
        DirectCast(e.Column, Telerik.Windows.Controls.GridViewDataColumn).DataFormatString = _timeFormat
      Case "VolCert"
        ' Appending an empty string turns a Nothing option into "", so a missing option and an
        ' empty one both fall back to the "Volume" header.
        Dim label As String = GetOption("volcert_display") & ""
        e.Column.Header = If(label = "", "Volume", label)
      Case "Book"
        e.Column.Header = BookLabel
      Case "Page"
        e.Column.Header = PageLabel
    End Select

    ' These settings and the filter control below run for every generated column, including the
    ' ones cancelled above.
    e.Column.TextWrapping = TextWrapping.NoWrap
    e.Column.TextTrimming = TextTrimming.CharacterEllipsis

    ' The DirectCast requires each generated column to derive from GridViewBoundColumnBase; any
    ' other column type throws InvalidCastException here.
    Dim columnFilter = DirectCast(e.Column, Telerik.Windows.Controls.GridViewBoundColumnBase)
    Dim filter = New Telerik.Windows.Controls.GridView.FilteringControl()
    filter.Width = 360
    columnFilter.FilteringControl = filter

  End Sub
  Private Sub ResultsGrid_DataLoaded(sender As Object, e As EventArgs) Handles ResultsGrid.DataLoaded
    ' The freeze is reapplied on every data load, so the first column stays pinned after each new
    ' result set.
    ResultsGrid.FrozenColumnCount = 1
    UpdateCounts()
  End Sub

  ''' <summary>
  ''' Add extended field columns that are not already in the column list
  ''' </summary>
  ''' <param name="fields">Extended field list for the current document type</param>
  Public Sub LoadExtendedFieldColumns(fields As List(Of ExtendedFieldDetail))
    ' Old xt_ columns are removed first, so loading another document type's fields replaces the
    ' previous set rather than adding to it.
    RemoveExtendedColumns()
    For Each field In fields
      AddExtendedColumn(field.Name, field.FieldID, field.Type)
    Next
  End Sub

  Public Sub RemoveExtendedColumns()
    ' ToList below takes a snapshot of the matches, so columns can be removed without changing the
    ' collection being enumerated.
    Dim colsToRemove = From c As Telerik.Windows.Controls.GridViewColumn In ResultsGrid.Columns.Cast(Of Object)()
                      Where c.UniqueName.StartsWith("xt_")
    For Each col In colsToRemove.ToList()
      ResultsGrid.Columns.Remove(col)
    Next
  End Sub

  ''' <summary>
  ''' Add a column for the given extended field
  ''' </summary>
  Private Sub AddExtendedColumn(name As String, id As Integer, type As String)
    ' Extended columns are keyed as "xt_" plus the field ID; for ID 12 the key is "xt_12". A
    ' repeated ID in the field list adds no second column.
    Dim foundCols = From c As Telerik.Windows.Controls.GridViewColumn In ResultsGrid.Columns.Cast(Of Object)()
                    Where c.UniqueName = "xt_" & id


    If foundCols.Any = False Then
      Dim colNew As New Telerik.Windows.Controls.GridViewDataColumn()
      ' Only the type "bool" gets a Boolean column; every other type string, including unknown
      ' ones, is shown as text.
      Select Case type
        Case "bool"
          colNew.DataType = GetType(Boolean)
        Case Else
          colNew.DataType = GetType(String)
      End Select
      colNew.UniqueName = "xt_" & id
      colNew.Name = colNew.UniqueName
      colNew.Header = name
      ' The binding path "[12]" for ID 12 requires each row object to expose an indexer that
      ' accepts that key.
      colNew.DataMemberBinding = New Windows.Data.Binding("[" & id & "]")
      ResultsGrid.Columns.Add(colNew)
    End If
  End Sub

  Private Sub ResultsGrid_Filtered(sender As Object, e As Telerik.Windows.Controls.GridView.GridViewFilteredEventArgs) Handles ResultsGrid.Filtered
    UpdateCounts()
  End Sub

  Private Sub UpdateCounts()
    ' Called after each data load and each filter change, so both properties track the grid's
    ' current item collection.
    GridItemsTotal = ResultsGrid.Items.TotalItemCount
    GridItemsFiltered = ResultsGrid.Items.Count
    RaiseEvent RowCountChanged()
  End Sub

  Private Sub ResultsGrid_MouseDoubleClick(sender As Object, e As MouseButtonEventArgs) Handles ResultsGrid.MouseDoubleClick
    ' A double-click whose hit-tested element is a Grid panel opens nothing; other hits open the
    ' single selected document.
    Dim dep = ResultsGrid.InputHitTest(e.GetPosition(ResultsGrid))
    If (TypeOf dep Is Grid) = False Then
      Dim docID As Integer = GetSelectedDocID()
      If docID > -1 Then
        RaiseEvent DocOpenRequest(docID)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns -1 unless exactly one row is selected and its type has a DocID property. The value
  ''' passes through a string, so 42 is read as "42" and then converted to 42.
  ''' </summary>
  Private Function GetSelectedDocID() As Integer
    Dim docID As Integer = -1
    If ResultsGrid.SelectedItems.Count = 1 Then
      Dim selItem = ResultsGrid.SelectedItems(0)
      Dim doc = From pi As System.Reflection.PropertyInfo In selItem.GetType().GetProperties()
                Where pi.Name = "DocID"
                Select s = pi.GetValue(selItem, Nothing).ToString
      If doc.Any Then
        docID = CInt(doc.FirstOrDefault.ToString)
      End If
    End If
    Return docID
  End Function

  Private Sub ResultsGrid_RowLoaded(sender As Object, e As Telerik.Windows.Controls.GridView.RowLoadedEventArgs) Handles ResultsGrid.RowLoaded
    e.Row.MaxHeight = ResultsGrid.RowHeight
  End Sub

  Private Sub ResultsGrid_SelectionChanged(sender As Object, e As Telerik.Windows.Controls.SelectionChangeEventArgs) Handles ResultsGrid.SelectionChanged
    SetSidebarDC()
  End Sub

  Public Sub SetSidebarDC()
    Dim search = New DocSearchEngine()
    Dim docID = GetSelectedDocID()
    ' This test is stricter than the double-click check: a DocID of 0 can be opened but never
    ' fills the sidebar, and with no single selection the sidebar keeps its previous content.
    If docID > 0 Then
      DocSidebar.DataContext = search.GetDocDetails(docID)
      DocSidebar.RelatedList.ItemsSource = search.GetRelatedDocs(docID)
      DocSidebar.ExtendedList.ItemsSource = search.GetExtendedData(docID)
    End If
  End Sub
#End Region

  ''' <summary>
  ''' The context menu lists the grid's own columns as its items.
  ''' </summary>
  Private Sub GridContextMenu_Opened(sender As Object, e As RoutedEventArgs)
    ResultsGrid.ContextMenu.ItemsSource = ResultsGrid.Columns
  End Sub

#Region " Toolbar Events "

  Private Sub NewSearchButton_Click(sender As Object, e As RoutedEventArgs) Handles NewSearchButton.Click
    ' Column filters are cleared before the request is raised, so old filters cannot hide rows of
    ' the next result set.
    ResultsGrid.FilterDescriptors.Clear()
    RaiseEvent NewSearchRequested()
  End Sub

  Private Sub ModifySearchButton_Click(sender As Object, e As RoutedEventArgs) Handles ModifySearchButton.Click
    ResultsGrid.FilterDescriptors.Clear()
    RaiseEvent ModifySearchRequested()
  End Sub

  Private Sub ReportButton_Click(sender As Object, e As RoutedEventArgs) Handles ReportButton.Click
    RaiseEvent ReportRequested()
  End Sub

#End Region

#Region " Doc Sidebar Events "

  Private Sub DocSidebar_RelatedClick(docID As Integer) Handles DocSidebar.RelatedClick
    RaiseEvent DocOpenRequest(docID)
  End Sub

  Private Sub DocSidebar_SidebarExpanded() Handles DocSidebar.SidebarExpanded
    ' Stored per user and read back in the Loaded handler, where only the exact string "False"
    ' collapses the sidebar.
    SetOptionByUser("search_sidebar_expanded", CurrentUser.UserID, True)
  End Sub

  Private Sub DocSidebar_SidebarCollapsed() Handles DocSidebar.SidebarCollapsed
    SetOptionByUser("search_sidebar_expanded", CurrentUser.UserID, False)
  End Sub

#End Region

#Region " Grid Views "

  Private Sub GridViewList_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles GridViewList.SelectionChanged
    ' Custom labels are applied after the view loads, so they replace whatever headers the view
    ' set.
    ' The combo text updates only after this event, so the load waits until it holds the new view.
    Dispatcher.BeginInvoke(New Action(Sub()
                                        LoadCurrentGridView()
                                        ShowCustomFieldNames()
                                      End Sub))
  End Sub

  ''' <summary>
  ''' Each label replaces its column's header only when the option is non-empty; the columns are
  ''' looked up by the names Custom1, Custom2, Custom3 and AssessorNumber.
  ''' </summary>
  Private Sub ShowCustomFieldNames()
    Dim label = GetOption("legal_custom1_label")
    If String.IsNullOrEmpty(label) = False Then
      ResultsGrid.Columns("Custom1").Header = label
    End If

    label = GetOption("legal_custom2_label")
    If String.IsNullOrEmpty(label) = False Then
      ResultsGrid.Columns("Custom2").Header = label
    End If

    label = GetOption("legal_custom3_label")
    If String.IsNullOrEmpty(label) = False Then
      ResultsGrid.Columns("Custom3").Header = label
    End If

    label = GetOption("assessor_tab_label")
    If String.IsNullOrEmpty(label) = False Then
      ResultsGrid.Columns("AssessorNumber").Header = label
    End If
  End Sub

  Public Sub LoadCurrentGridView()
    Dim manager = New GridViewManager()
    ' The view name comes from the combo text, which is why the SelectionChanged handler defers
    ' this call.
    Dim viewName = GridViewList.Text
    Debug.WriteLine("Loading " & viewName & " view")
    manager.LoadGridView(Me.ResultsGrid, GridViewTypeEnum.Search, viewName)
  End Sub

  ''' <summary>
  ''' Save the current layout of the grid to the selected view
  ''' </summary>
  Public Sub SaveGridView()
    Dim manager As New GridViewManager()
    manager.SaveGridView(Me.ResultsGrid, GridViewTypeEnum.Search, GridViewList.Text)
  End Sub

  ''' <summary>
  ''' Restore the current view to the original layout
  ''' </summary>
  Public Sub RestoreGridView()
    Dim manager As New GridViewManager()
    manager.RestoreDefaultView(Me.ResultsGrid, GridViewTypeEnum.Search, GridViewList.Text)
  End Sub

#End Region

#Region " Form Events and Column Chooser Panel "

  Private Sub SearchResults_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
    If GetOptionByUser("search_sidebar_expanded", CurrentUser.UserID) = "False" Then
      DocSidebar.CollapseSidebar()
    End If

    ResultsGrid.CanUserFreezeColumns = True

    _canEditView = CurrentUser.HasRights("mod_doc_grid")
    With ResultsGrid
      .CanUserReorderColumns = _canEditView
      .CanUserResizeColumns = _canEditView
      .ContextMenu.IsEnabled = _canEditView
    End With

    ' Only the exact value "yes" selects seconds; a time then shows as 3:05:09 PM instead of 3:05
    ' PM.
    If GetOption("use_long_time_format") = "yes" Then
      _timeFormat = "h:mm:ss tt"
    Else
      _timeFormat = "h:mm tt"
    End If

    ' The tooltip is cleared when the right is present, so the privilege message appears only on
    ' the disabled button.
    If CurrentUser.HasRights("run_srch_rep") = True Then
      ReportButton.IsEnabled = True
      ReportButton.ToolTip = ""
    Else
      ReportButton.IsEnabled = False
      ReportButton.ToolTip = "Insufficient Privileges"
    End If
  End Sub

  Private Sub MenuClicked(sender As Object, e As RoutedEventArgs)
    Dim clickedMenu = CType(e.OriginalSource, System.Windows.Controls.MenuItem)
    Select Case clickedMenu.Name
      Case "ChooseColumnMenuItem"
        ' A sidebar wider than 200 counts as expanded, and it is collapsed while the chooser is
        ' shown.
        _detailsVisible = DocSidebar.Width > 200
        ColumnChooser.DataContext = ResultsGrid
        ColumnChooserContainer.Visibility = Windows.Visibility.Visible
        If _detailsVisible Then
          DocSidebar.CollapseSidebar()
        End If
    End Select
  End Sub

  Private Sub ColumnChooser_CloseRequested() Handles ColumnChooser.CloseRequested
    ' Hidden, unlike Collapsed, keeps the container's layout space reserved.
    ColumnChooserContainer.Visibility = Windows.Visibility.Hidden
    If _detailsVisible Then
      DocSidebar.ExpandSidebar()
    End If
  End Sub

#End Region

End Class
