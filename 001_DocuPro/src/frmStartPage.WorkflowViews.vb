' Loads the workflow grid with one row per open workflow event for the current user, and supports
' the start page's grids and selector trees. LoadWorkflow builds a department clause and opens a
' connection. GetWorkflowGridData then builds and runs the SQL, retrying when a deadlock occurs.
' The grid is rebound and its columns, highlighting and sort are reapplied, then
' CountWorkflowTasks refreshes the header count. RemoveWorkflowTask drops a finished row and
' recounts the same way. LoadCustomColumnHeaders caches option-driven captions in form fields on
' first use and applies them to both gvMain and gvWorkflow.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Threading
Imports System.ComponentModel
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

#Region "Workflow Methods"

   Public Sub LoadWorkflow(ByVal WorkflowTaskID As Integer)
      Dim newdt As New DataTable
      Dim dataAdapter As New OleDbDataAdapter
      Dim dataCommand As New OleDbCommand
      Dim conn As New OleDbConnection
      Dim sText As String
      Dim i As Integer
      ' Read once per load and passed down; it only matters when task 4 is loaded (see
      ' GetWorkflowGridData).
      Dim validateOwnWork As Boolean = (GetOption("wf_valownwork") = "yes")
      Dim tableLoaded As Boolean
      Dim retryQuery As Boolean

      sText = String.Empty
      Dim fcpairDept As NameValuePair = CType(cboWorkflowFilterDept.SelectedItem, NameValuePair)
      ' A filter lock forces the combo to "All Depts", disables it and adds no department clause.
      ' Otherwise a positive Value filters one department; for example, Value 7 gives " AND
      ' DepartmentID = 7 ". Zero or less limits rows to the departments linked to the user in
      ' UserDept.
      If DoFilterLock(CurrentUser.UserID) Then
         cboWorkflowFilterDept.Text = "All Depts"
         cboWorkflowFilterDept.Enabled = False
      ElseIf fcpairDept IsNot Nothing Then
         If fcpairDept.Value > 0 Then
            sText = " AND DepartmentID = " & fcpairDept.Value & " "
         Else
            sText = " AND DepartmentID IN (SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ") "
         End If
      End If

      Cursor = Cursors.WaitCursor
      Application.DoEvents()

      ' Every exit path below (giving up after deadlocks, any other exception, normal completion)
      ' calls EndUpdate, so the grid is never left frozen.
      gvWorkflow.BeginUpdate()

      conn.ConnectionString = DBConStr
      conn.Open()
      dataCommand.Connection = conn

      'Select the workflow data and load it into the grid
      'On deadlock error, keep trying a few times
      i = 0
      tableLoaded = False
      ' i counts attempts. A deadlock on attempts 1 to 5 sleeps 4 seconds and retries, so at most
      ' 6 queries run with up to 20 seconds of waiting. A sixth deadlock shows the manual-refresh
      ' bar and returns without rebinding.
      While Not tableLoaded
         Try
            retryQuery = False
            i += 1
            ' The same command, adapter and table are reused across retries, so the Finally block
            ' must keep the connection open while retryQuery is True.
            GetWorkflowGridData(WorkflowTaskID, validateOwnWork, sText, dataCommand, dataAdapter, newdt)
            tableLoaded = True
         Catch ex As OleDbException
            If ex.Message.ToLower.Contains("deadlocked") Then
               Dim orgCursor = Cursor
               Cursor = Cursors.WaitCursor
               If i <= 5 Then
                  retryQuery = True
                  ' This sleeps on the UI thread, so the form does not respond during each
                  ' 4-second wait.
                  Thread.Sleep(New TimeSpan(0, 0, 4))
               Else
                  'Block people from working for a while before next attempting to refresh
                  gvWorkflow.EndUpdate()
                  Cursor = Cursors.Default
                  ShowManualWorkflowRefresh()
                  Exit Sub
               End If
            End If
         Catch ex As Exception
            gvWorkflow.EndUpdate()
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Workflow", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
         Finally
            'Close connection, clean things up
            If Not retryQuery Then
               dataAdapter.Dispose()
               dataCommand.Dispose()
               conn.Close()
               conn.Dispose()
            End If
         End Try
      End While

      'Release DB connection, flag for garbage collection
      dataAdapter.Dispose()
      dataCommand.Dispose()
      conn.Close()
      conn.Dispose()

      ' Rebinding and PopulateColumns regenerate the columns from the new table. That is why
      ' hiding, format conditions, sort and time format are all reapplied below on every load.
      gridWorkflow.DataSource = newdt
      gridWorkflow.DefaultView.PopulateColumns()

      gvWorkflow.ClearSelection()

      With gvWorkflow
         ' DocID and CheckoutUserID stay in the data because RemoveWorkflowTask reads DocID and
         ' the format conditions read CheckoutUserID. They are only hidden from the user.
         .Columns("DocID").OptionsColumn.ShowInCustomizationForm = False
         .Columns("CheckoutUserID").OptionsColumn.ShowInCustomizationForm = False
         .Columns("DocID").Visible = False
         .Columns("CheckoutUserID").Visible = False
      End With

      'Highlight codes
      Dim sfcCheckedOut As New StyleFormatCondition
      ' CheckoutUserID comes from a LEFT JOIN on unexpired, not-checked-in checkouts, so it is
      ' null for documents nobody holds. Rows with a value are grayed, and the second condition
      ' marks the current user's own checkouts green.
      gvWorkflow.FormatConditions.Add(sfcCheckedOut)
      sfcCheckedOut.Column = gvWorkflow.Columns("CheckoutUserID")
      sfcCheckedOut.Condition = FormatConditionEnum.GreaterOrEqual
      sfcCheckedOut.Value1 = "0"
      sfcCheckedOut.ApplyToRow = True
      sfcCheckedOut.Appearance.ForeColor = Color.Gray

      Dim sfcCheckedOutByMe As New StyleFormatCondition
      gvWorkflow.FormatConditions.Add(sfcCheckedOutByMe)
      sfcCheckedOutByMe.Column = gvWorkflow.Columns("CheckoutUserID")
      sfcCheckedOutByMe.Condition = FormatConditionEnum.Equal
      sfcCheckedOutByMe.Value1 = CurrentUser.UserID
      sfcCheckedOutByMe.ApplyToRow = True
      sfcCheckedOutByMe.Appearance.ForeColor = Color.Green

      gvWorkflow.BestFitColumns()

      LoadWorkflowGridView("")

      'Apply sort info
      If gvWorkflow.SortInfo.Count = 0 Then
         'Apply sort info if it does not exist. This can occur on new views.
         gvWorkflow.SortInfo.Add(gvWorkflow.Columns("Recorded"), DevExpress.Data.ColumnSortOrder.Ascending)
         gvWorkflow.SortInfo.Add(gvWorkflow.Columns("DocNumber"), DevExpress.Data.ColumnSortOrder.Ascending)
      End If

      CountWorkflowTasks()

      gvWorkflow.EndUpdate()
      ' RecordTime holds the same RecordDateTime as Recorded but shows only the 12-hour time. For
      ' example, 14:05:09 shows as "02:05:09 PM" with the long format or "02:05 PM" without it.
      gvWorkflow.Columns("RecordTime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
      If GetOption("use_long_time_format") = "yes" Then
         gvWorkflow.Columns("RecordTime").DisplayFormat.FormatString = "hh:mm:ss tt"
      Else
         gvWorkflow.Columns("RecordTime").DisplayFormat.FormatString = "hh:mm tt"
      End If

      Cursor = Cursors.Default
      Application.DoEvents()

   End Sub

   Private Sub GetWorkflowGridData(workFlowTaskId As Integer, validateOwnWork As Boolean, departmentWhereClause As String, ByRef dataCommand As OleDbCommand, ByRef dataAdapter As OleDbDataAdapter, ByRef targetTable As DataTable)
      Dim myCommand As String
      ' Rows are open EventLog entries (EventDateTime IS NULL) for tasks assigned to the user in
      ' UserWorkflowTasks. Only documents with a primary instrument are included, with the first
      ' grantor (type 1) and grantee (type 2) by SortOrder. The checkout expiry is compared
      ' against the current time formatted with the invariant culture.
      myCommand = "SELECT 'Need to be ' + EventLog.Title AS Task, EventLog.DueDateTime AS Due, Documents.DocID, Documents.DocNumber, Documents.RecordDateTime AS Recorded, " &
                  "Documents.RecordDateTime AS RecordTime, Documents.Pages, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS Instrument, Documents.DateReturned AS Returned, " &
                  "Documents.ValidatedDate AS Validated, Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, Documents.Notes, Documents.eRecorded, " &
                  "Departments.DeptName AS Department, DocumentCheckout.UserID AS CheckoutUserID, Users.UserName AS CheckedOut, IndexedEvents.IndexedBy, Creator.CreatedBy " &
                  "FROM Documents " &
                  "LEFT JOIN Departments ON Documents.DepartmentID = Departments.DeptID " &
                  "INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND IsPrimary = 1 " &
                  "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " &
                  "INNER JOIN EventLog ON Documents.DocID = EventLog.ItemID " &
                  "LEFT JOIN Parties AS Grantors ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 " &
                  "LEFT JOIN Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 " &
                  "LEFT JOIN (SELECT Users.UserName AS CreatedBy, Users.UserID FROM Users) AS Creator ON Documents.CreatorID = Creator.UserID " &
                  "LEFT JOIN DocumentCheckout ON Documents.DocID = DocumentCheckout.DocID AND (DocumentCheckout.CheckedIn = 0 OR DocumentCheckout.CheckedIn IS NULL) AND DocumentCheckout.Expires > '" & Now.ToString("yyyy-MM-dd'T'HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "' " &
                  "LEFT JOIN Users ON DocumentCheckout.UserID = Users.UserID " &
                  "LEFT JOIN (SELECT Users.UserName AS IndexedBy, Eventlog.WorkflowTaskID, Eventlog.ItemID " &
                  "FROM Eventlog " &
                  "INNER JOIN Users ON Eventlog.UserID = Users.UserID " &
                  "WHERE Eventlog.WorkflowTaskID = " & 3 & ") AS IndexedEvents ON Documents.DocID = IndexedEvents.ItemID " &
                  "WHERE EventLog.WorkflowTaskID = " & workFlowTaskId & " " &
                  "AND EventLog.EventDateTime IS NULL " &
                  "AND EventLog.WorkflowTaskID IN (SELECT TaskID FROM UserWorkflowTasks WHERE UserID = " & CurrentUser.UserID & ") "

      ' When task 4 is loaded and the wf_valownwork option is not "yes", documents on which the
      ' current user logged a task 3 event are excluded.
      Dim readIsOwnWork = workFlowTaskId = 4 And Not validateOwnWork
      Dim docsIndexedByMeExclude = IIf(readIsOwnWork, "AND Documents.DocID NOT IN (SELECT ItemID FROM EventLog WHERE WorkflowTaskID = " & 3 & " AND UserID = " & CurrentUser.UserID & ") ", "")

      ' Order matters: exclusion clause, then the department clause (which starts with " AND " and
      ' ends with a space), then ORDER BY. Each clause ends with a space so the pieces join
      ' cleanly even when some are empty.
      myCommand = myCommand & docsIndexedByMeExclude & "" & departmentWhereClause & "" & "ORDER BY Documents.RecordDateTime, Documents.DocNumber"

      ' For task 0 the exact text "EventLog.WorkflowTaskID = 0 AND " is removed, so open events of
      ' every assigned task are returned and the Task column labels each one. For any other task
      ' that column is removed because all rows share one task. Both Replace calls depend on the
      ' query text above matching exactly.
      If workFlowTaskId = 0 Then
         myCommand = myCommand.Replace("EventLog.WorkflowTaskID = 0 AND ", "")
      Else
         myCommand = myCommand.Replace("'Need to be ' + EventLog.Title AS Task, ", "")
      End If


      dataCommand.CommandText = myCommand
      dataAdapter.SelectCommand = dataCommand
      ' Fill appends to targetTable and opens or closes nothing itself here, because the caller
      ' already opened the connection.
      dataAdapter.Fill(targetTable)

   End Sub

   Private Sub ShowManualWorkflowRefresh()
      ' Shown after repeated deadlocks, so the user triggers the next refresh instead of an
      ' automatic retry.
      WorkflowInfoBar.Visible = True
   End Sub

   Sub CountWorkflowTasks()
      Dim TaskCount As Integer
      ' The count comes from the grid view rather than the DataTable, so it follows what the view
      ' currently holds. For example, the header reads "<node text> (12 tasks)".
      TaskCount = gvWorkflow.RowCount
      If tvwWorkflowTasks.SelectedNode Is Nothing Then Exit Sub
      headWorkflow.Text = tvwWorkflowTasks.SelectedNode.Text & " (" & TaskCount & " tasks)"
   End Sub

   Function RemoveWorkflowTask(ByVal DocID As Integer) As Boolean
      Dim dt As DataTable
      dt = CType(gridWorkflow.DataSource, DataTable)

      RemoveWorkflowTask = False

      'Set this here before delete. After delete, the focused row pops up one below the one deleted
      Dim DesiredFocusedIndex As Integer
      ' With 5 rows and the focus at visible index 2, DesiredFocusedIndex is 2, and after the
      ' delete the next row slides into that position. Focus on the last row (index 4) wraps to 0.
      ' With a single row the result is -1 and focus is left alone.
      Dim nextVisibleRowPosition As Integer = gvWorkflow.GetVisibleIndex(gvWorkflow.FocusedRowHandle)
      If nextVisibleRowPosition < gvWorkflow.RowCount - 1 Then
         DesiredFocusedIndex = nextVisibleRowPosition
      ElseIf gvWorkflow.RowCount > 1 Then
         DesiredFocusedIndex = 0
      Else
         DesiredFocusedIndex = -1
      End If

      If dt IsNot Nothing Then
         For Each dr As DataRow In dt.Rows
            ' Only Unchanged rows are checked because reading a field of a row already marked
            ' Deleted throws. Only the first row matching DocID is removed, and the return value
            ' tells the caller whether any row was removed.
            If dr.RowState = DataRowState.Unchanged Then
               If CInt(dr.Item("DocID")) = DocID Then
                  dr.Delete()
                  RemoveWorkflowTask = True
                  Exit For
               End If
            End If
         Next
      End If

      ' Lets the grid process the deletion before the saved visible index is turned back into a
      ' row handle.
      Application.DoEvents()
      If DesiredFocusedIndex > -1 Then gvWorkflow.FocusedRowHandle = gvWorkflow.GetVisibleRowHandle(DesiredFocusedIndex)
      CountWorkflowTasks()

   End Function

   Sub LoadDocViewOptions()
      'Loads the options you see in the document view selector:  in the form of a treeview with
      'Today's Documents, for example.  Each node carries its view value in the Tag.
      'Today's Documents is selected by default.

      Dim newNode As TreeNode

      tvwDocView.BeginUpdate()
      tvwDocView.Nodes.Clear()

      ' Tag values do not follow node order (1, 4, 2, 5, 3, 6), so code reading the selection must
      ' use Tag rather than the node's Index.
      newNode = New TreeNode()
      newNode.Text = "Today's Documents"
      newNode.Tag = "1"
      tvwDocView.Nodes.Add(newNode)
      tvwDocView.SelectedNode = newNode

      newNode = New TreeNode
      newNode.Text = "Yesterday's Documents"
      newNode.Tag = "4"
      tvwDocView.Nodes.Add(newNode)

      newNode = New TreeNode
      newNode.Text = "This Week's Documents"
      newNode.Tag = "2"
      tvwDocView.Nodes.Add(newNode)

      newNode = New TreeNode
      newNode.Text = "Last Week's Documents"
      newNode.Tag = "5"
      tvwDocView.Nodes.Add(newNode)

      newNode = New TreeNode
      newNode.Text = "This Month's Documents"
      newNode.Tag = "3"
      tvwDocView.Nodes.Add(newNode)

      newNode = New TreeNode
      newNode.Text = "Last Month's Documents"
      newNode.Tag = "6"
      tvwDocView.Nodes.Add(newNode)

      tvwDocView.EndUpdate()

   End Sub

   Private Sub LoadTitlesViews()
      ' Populates the titles views tree view with expected values.
      tvwTitlesViews.BeginUpdate()
      tvwTitlesViews.Nodes.Clear()

      ' Tags are string keys rather than numbers, and no node is preselected here. The title
      ' search bar is reset after the tree is rebuilt.
      Dim newNode = New TreeNode("Today's Titles")
      newNode.Tag = "Today"
      tvwTitlesViews.Nodes.Add(newNode)

      newNode = New TreeNode("Yesterday's Titles")
      newNode.Tag = "Yesterday"
      tvwTitlesViews.Nodes.Add(newNode)


      newNode = New TreeNode("This Week's Titles")
      newNode.Tag = "ThisWeek"
      tvwTitlesViews.Nodes.Add(newNode)

      newNode = New TreeNode("Last Week's Titles")
      newNode.Tag = "LastWeek"
      tvwTitlesViews.Nodes.Add(newNode)

      newNode = New TreeNode("This Month's Titles")
      newNode.Tag = "ThisMonth"
      tvwTitlesViews.Nodes.Add(newNode)

      newNode = New TreeNode("Last Month's Titles")
      newNode.Tag = "LastMonth"
      tvwTitlesViews.Nodes.Add(newNode)

      tvwTitlesViews.EndUpdate()
      TitleSearchBar.ClearForm()
   End Sub

   Private Sub LoadReceiptTasksViews()
      ReceiptsGridSelectorTreeView.BeginUpdate()
      ReceiptsGridSelectorTreeView.Nodes.Clear()

      ' Same date-range keys as the titles tree, plus a seventh "Suspended" node. No node is
      ' selected by default.
      Dim newNode = New TreeNode("Today's Receipts")
      newNode.Tag = "Today"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Yesterday's Receipts")
      newNode.Tag = "Yesterday"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("This Week's Receipts")
      newNode.Tag = "ThisWeek"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Last Week's Receipts")
      newNode.Tag = "LastWeek"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("This Month's Receipts")
      newNode.Tag = "ThisMonth"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Last Month's Receipts")
      newNode.Tag = "LastMonth"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("All Suspended Receipts")
      newNode.Tag = "Suspended"
      ReceiptsGridSelectorTreeView.Nodes.Add(newNode)

      ReceiptsGridSelectorTreeView.EndUpdate()
   End Sub

   Private Sub LoadBirthDeathViews()
      BirthDeathSelectorTreeView.BeginUpdate()
      BirthDeathSelectorTreeView.Nodes.Clear()

      ' Same six date-range keys as the titles and receipts trees.
      Dim newNode = New TreeNode("Today's Records")
      newNode.Tag = "Today"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Yesterday's Records")
      newNode.Tag = "Yesterday"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("This Week's Records")
      newNode.Tag = "ThisWeek"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Last Week's Records")
      newNode.Tag = "LastWeek"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("This Month's Records")
      newNode.Tag = "ThisMonth"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      newNode = New TreeNode("Last Month's Records")
      newNode.Tag = "LastMonth"
      BirthDeathSelectorTreeView.Nodes.Add(newNode)

      BirthDeathSelectorTreeView.EndUpdate()
   End Sub

#End Region

#Region "GridView Events and Methods"

   Sub LoadCustomColumnHeaders()

      ' Each label and flag is read from options only while its field is still Nothing or has no
      ' value, so options are read once per form instance. Appending "" turns a Nothing option
      ' into an empty string.
      If _custom1Label Is Nothing Then
         _custom1Label = GetOption("legal_custom1_label") & ""
      End If
      If _custom2Label Is Nothing Then
         _custom2Label = GetOption("legal_custom2_label") & ""
      End If
      If _custom3Label Is Nothing Then
         _custom3Label = GetOption("legal_custom3_label") & ""
      End If

      If Not _showCustom1.HasValue Then
         _showCustom1 = (GetOption("show_custom1") = "yes")
      End If

      If Not _showCustom2.HasValue Then
         _showCustom2 = (GetOption("show_custom2") = "yes")
      End If

      If Not _showCustom3.HasValue Then
         _showCustom3 = (GetOption("show_custom3") = "yes")
      End If

      ' An empty option falls back to "Custom N". The field is then non-Nothing, so later calls
      ' keep the fallback without reading the option again.
      _custom1Label = If(_custom1Label <> "", _custom1Label, "Custom 1")
      _custom2Label = If(_custom2Label <> "", _custom2Label, "Custom 2")
      _custom3Label = If(_custom3Label <> "", _custom3Label, "Custom 3")

      ReceiptItemBookGridColumn.Caption = BookLabel
      ReceiptItemPageGridColumn.Caption = PageLabel

      SetCustomColumns(gvMain)
      SetCustomColumns(gvWorkflow)

   End Sub

   Private Sub SetCustomColumns(ByRef eachGridView As GridView)
      ' A view with no columns yet, for example before its first data bind, is skipped. Each
      ' column is also optional, so a view may lack any of these fields.
      If eachGridView.Columns.Count > 0 Then
         If eachGridView.Columns("Book") IsNot Nothing Then
            eachGridView.Columns("Book").Caption = BookLabel
         End If
         If eachGridView.Columns("Page") IsNot Nothing Then
            eachGridView.Columns("Page").Caption = PageLabel
         End If
         If eachGridView.Columns("Custom1") IsNot Nothing Then
            eachGridView.Columns("Custom1").Caption = _custom1Label
            ' This controls only whether the user can add the column from the customization form;
            ' it does not change the column's current visibility.
            eachGridView.Columns("Custom1").OptionsColumn.ShowInCustomizationForm = _showCustom1
         End If
         If eachGridView.Columns("Custom2") IsNot Nothing Then
            eachGridView.Columns("Custom2").Caption = _custom2Label
            eachGridView.Columns("Custom2").OptionsColumn.ShowInCustomizationForm = _showCustom2
         End If
         If eachGridView.Columns("Custom3") IsNot Nothing Then
            eachGridView.Columns("Custom3").Caption = _custom3Label
            eachGridView.Columns("Custom3").OptionsColumn.ShowInCustomizationForm = _showCustom3
         End If
      End If
   End Sub

   Public Sub MarkSelectedAsRead()
      ' Uses the focused row, whereas OpenSelectedDoc marks the first selected row.
      gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "Viewed", 1)
   End Sub

   Private Sub frmStartPage_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
   End Sub

   Public Sub OpenSelectedDoc()
      Dim DocID As Integer
      Dim HasSelection As Integer
      If gvMain.GetSelectedRows IsNot Nothing AndAlso gvMain.GetSelectedRows.Length > 0 Then
         HasSelection = 1
      Else
         HasSelection = 0
      End If

      If HasSelection Then
         Cursor = Cursors.WaitCursor
         ' DocID is parsed from the display text of the first selected row, so a multi-row
         ' selection opens only that row's document.
         DocID = CInt(gvMain.GetRowCellDisplayText(gvMain.GetSelectedRows(0), "DocID"))
         OpenDocument(DocID, DocOpenSource.None, Nothing)
         gvMain.SetRowCellValue(gvMain.GetSelectedRows(0), "Viewed", 1)
         Cursor = Cursors.Default
      End If
   End Sub
#End Region

#Region "Lawyer Workflow Methods"
   Public Sub OpenSelectedReceipt()
      Dim dg As DevExpress.XtraGrid.Views.Grid.GridView = CType(gcReceipts.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)
      Dim activityType As String = Nothing

      ' Anything other than exactly one selected row does nothing.
      If dg.SelectedRowsCount <> 1 Then
         Exit Sub
      End If

      Dim intDocID As Integer
      Cursor = Cursors.WaitCursor

      ' Master rows are receipts keyed by ReceiptId and dispatched on Type. POA opens with the
      ' current cash drawer, ROA only shows a message, and any other type does nothing.
      If dg.IsMasterRow(dg.FocusedRowHandle) Then
         Dim intReceiptId As Integer
         intReceiptId = CInt(dg.GetRowCellDisplayText(dg.GetSelectedRows(0), "ReceiptId"))
         activityType = dg.GetRowCellDisplayText(dg.GetSelectedRows(0), "Type")
         Select Case activityType
            Case "Receipt", "Suspended"
               OpenReceipt(intReceiptId)
            Case "POA"
               OpenPOA(intReceiptId, iCashDrawerID)

            Case "ROA"
               MessageBox.Show("Refund receipts cannot be viewed or modified.", "Can't Open Refund", MessageBoxButtons.OK, MessageBoxIcon.Information)
         End Select
      Else
         Try
            ' Detail rows carry a DocumentId. Val turns non-numeric display text into 0, and 0
            ' opens nothing.
            intDocID = CInt(Val(dg.GetRowCellDisplayText((dg.GetSelectedRows(0)), "DocumentId")))
            If intDocID > 0 Then
               OpenDocument(intDocID, DocOpenSource.Grid, Nothing)
            End If
         Catch ex As Exception
            'No documents link to view yet...
            If activityType = "ROA" Then
               MessageBox.Show("Refund receipts cannot be viewed or modified.", "Can't Open Refund", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
         End Try
      End If
      Cursor = Cursors.Default
   End Sub

#End Region

End Class
