Option Strict Off

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPivotGrid
Imports DocuPro.Import
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid

Imports DevExpress.XtraCharts
Imports ImageAccess9
Imports System.Transactions
Imports System.ServiceModel

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

    Public Sub LoadCashDrawers()
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim CD As Integer
        Dim CDItem As Infragistics.Win.ValueListItem
        Dim CDUser As Integer
        Dim strSQL As String
        Dim strStation As String

        ' The list is cleared before BeginUpdate, so the combo starts empty no matter whether an
        ' earlier load filled it.
        cboCashDrawer.Items.Clear()
        cboCashDrawer.BeginUpdate()

        strStation = GetMachineName()

        'get the user's assigned cash drawer
        strSQL = "SELECT CashDrawerID FROM Users WHERE UserID = ?"
        cn.ConnectionString = DBConStr
        cn.Open()

        cmd.Connection = cn
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
        ' ExecuteScalar returns Nothing when no user row exists and DBNull when the column is
        ' empty; appending "" and passing the result through Val turns both into 0, which no
        ' drawer ID is compared against as a match.
        CDUser = Val(cmd.ExecuteScalar & "")

        strSQL = "SELECT * FROM CashDrawers WHERE Active = 1 ORDER BY Name"
        cmd.Parameters.Clear()
        cmd.CommandText = strSQL
        ' Only active drawers are listed, sorted by name, and the reader runs on the same command
        ' object once its user parameter is cleared.
        rs = cmd.ExecuteReader

        ' Each row becomes a combo item that carries the drawer ID as its value and the
        ' workstation name in its Tag. Both auto-select tests run per row, so the last matching
        ' row in name order wins. For example, if the user's drawer is "B Drawer" and the
        ' workstation's drawer is "A Drawer", row A is selected first and row B then overrides it.
        Do While rs.Read
            CDItem = New Infragistics.Win.ValueListItem
            CDItem.DisplayText = rs.Item("Name") & ""
            CDItem.DataValue = rs.Item("CashDrawerID")
            CDItem.Tag = rs.Item("Workstation") & ""
            cboCashDrawer.Items.Add(CDItem)

            'the form load event will call this sub procedure; when it does
            'we want to auto select the user's assigned cash drawer and/or
            'we want to auto select the cash drawer assigned to the current
            'workstation
            If CDItem.DataValue = CDUser Then cboCashDrawer.Value = CDItem.DataValue
            'this data will be stored capitalized in the DB
            'but capitalization may not be consistently applied, as such
            'I'm using UCase to ensure that everything is equal.
            If UCase(CDItem.Tag) = UCase(strStation) Then cboCashDrawer.Value = CDItem.DataValue
        Loop

        cboCashDrawer.EndUpdate()

        ' The reader is closed before the connection is closed and disposed; the combo has already
        ' been released from BeginUpdate.
        rs.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True when the MD5 hash of the typed password equals the stored value for the current
    ''' user. A blank entry is also accepted when the stored password is blank. If no user row is
    ''' found, strPassword stays Nothing, which VB string comparison treats the same as "".
    ''' </summary>
    Public Function CheckReceiptLogin() As Boolean
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim strPassword As String, strEnteredPassword As String
        Dim strSQL As String

        strEnteredPassword = txtPassword.Text

        cn.ConnectionString = DBConStr
        cn.Open()

        strSQL = "SELECT * FROM Users WHERE UserID = ?"

        cmd.Connection = cn
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)

        rs = cmd.ExecuteReader

        If rs.Read Then
            strPassword = rs.Item("Password") & ""
        End If

        ' Or is not short-circuiting, so GetMD5Hash runs even for a blank entry.
        If GetMD5Hash(strEnteredPassword) = strPassword Or _
        (strEnteredPassword = "" And strPassword = "") Then
            CheckReceiptLogin = True
        Else
            CheckReceiptLogin = False
        End If

        rs.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
    End Function

    ''' <summary>
    ''' Shared by the password box and the drawer combo, so pressing Enter in either one submits the
    ''' login; setting Handled stops the control from also processing the key.
    ''' </summary>
    Private Sub ReceiptLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown, cboCashDrawer.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ReceiptLogin()
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' The password is checked before the drawer. A valid password with no drawer picked keeps the
    ''' user on the login panel with focus on the combo. A wrong password selects the whole entry,
    ''' so the next attempt overwrites it.
    ''' </summary>
    Private Sub ReceiptLogin()

        If CheckReceiptLogin() Then
            ' With Option Strict Off this is a late-bound comparison; an empty selection compares
            ' as 0 and falls into the error branch.
            If cboCashDrawer.Value > 0 Then
                ' The drawer is applied before the receipt page is shown, so the page and its grid
                ' load with the new drawer already set.
                SetCashDrawer(cboCashDrawer.Value)

                ' Records when this successful receipt login happened.
                dtLastReceiptLogin = Now
                'do receipts
                ShowReceiptPage()
                LoadReceiptGridView("")
            Else
                MessageBox.Show("Please select a cash drawer before continuing.", _
                "Select a Cash Drawer", MessageBoxButtons.OK, MessageBoxIcon.Error)
                cboCashDrawer.Focus()
            End If
        Else
            MessageBox.Show("Incorrect password.  Please try again.", _
                "Receipt Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPassword.Focus()
            txtPassword.SelectAll()
        End If
    End Sub

    Private Sub btnReceiptLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiptLogin.Click
        ReceiptLogin()
    End Sub

    ''' <summary>
    ''' Stores the chosen drawer ID, makes the main form's drawer status item visible, and then has
    ''' the main form reload its drawer list and refresh its status bar. The ID is assigned before
    ''' either of those calls runs.
    ''' </summary>
    Public Sub SetCashDrawer(ByVal DrawerID As Integer)
        With CType(MainForm, frmMain)

            iCashDrawerID = DrawerID
            .siDrawer.Visibility = BarItemVisibility.Always

            .LoadCashDrawers()
            .UpdateStatusBar()
        End With
    End Sub

    Private Sub btnReceiptClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiptClear.Click

        ' Reloading the drawers restores the automatic selection of the user's or workstation's
        ' drawer that LoadCashDrawers makes.
        txtPassword.Text = ""
        LoadCashDrawers()
        txtPassword.Focus()

    End Sub

    Private Sub gridDocs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocs.DoubleClick
        OpenSelectedDoc()
    End Sub

    Private Sub cboGridView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGridView.SelectedIndexChanged

        With cboGridView

            ' The view is chosen by the combo's display text, so a new entry only loads a grid
            ' view if its exact text is added here. Any other text leaves the grid as it is.
            Select Case .Text
                Case "By Rural Legal"
                    LoadDocGridView(DocGridViewEnum.TRSView)
                Case "By City Legal"
                    LoadDocGridView(DocGridViewEnum.CityView)
                Case "By Party"
                    LoadDocGridView(DocGridViewEnum.PartyView)
            End Select

        End With

        gridDocs.Focus()

    End Sub

    Private Sub linkChangeDept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles linkChangeDept.Click
        DirectCast(Me.MdiParent, frmMain).ShowDeptMenu()
    End Sub

    Private Sub ReceiptsGridView_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles ReceiptsGridView.CustomColumnDisplayText
        ' Only the ReceiptDateTime column is reformatted, as month/day/year with a 12-hour clock;
        ' for example, a value of 14:05 displays its time as "02:05 PM". The underlying cell value
        ' is not changed.
        If e.Column.FieldName = "ReceiptDateTime" AndAlso Not e.Value Is Nothing Then
            e.DisplayText = Date.Parse(e.Value).ToString("MM/dd/yyyy hh:mm tt")
        End If
    End Sub

    Private Sub ReceiptsGridView_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceiptsGridView.DataSourceChanged
        ' Runs on every rebind, so the Void column stays hidden even when the grid regenerates its
        ' columns. Columns("Void") returns Nothing when no such field exists, and the test skips
        ' the hide in that case.
        If ReceiptsGridView.Columns.Count > 0 And Not ReceiptsGridView.Columns("Void") Is Nothing Then ReceiptsGridView.Columns("Void").Visible = False
    End Sub

    Public Sub UpdateReceiptLines()
        ' Repaints the receipt rows from the current data source without rebinding it.
        ReceiptsGridView.RefreshData()
    End Sub

    Private Sub gcReceipts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcReceipts.DoubleClick
        OpenSelectedReceipt()
    End Sub

    Private Sub linkReturnDocs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkReturnDocs.LinkClicked
        Dim frmReturn As New frmReturnDocuments
        frmReturn.ShowDialog(Me)
    End Sub

    Private Sub linkWelcomeFindDocs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWelcomeFindDocs.LinkClicked
        Dim frmFindDocs As New frmDocSearch
        frmFindDocs.MdiParent = Me.MdiParent
        frmFindDocs.Show()
    End Sub

    Private Sub linkWelcomeReturnDocs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWelcomeReturnDocs.LinkClicked
        Dim frmReturn As New frmReturnDocuments
        frmReturn.ShowDialog(Me)
    End Sub

    Private Sub linkWelcomeFNRReport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkWelcomeFNRReport.LinkClicked

        Dim frmFNR As New frmFeeAndReceptionReport_II
        frmFNR.Owner = Me.MdiParent
        frmFNR.Show()
    End Sub

    Private Sub linkExpandReceipts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkExpandReceipts.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        ReceiptsGridView.BeginUpdate()
        If ReceiptsGridView.RowCount > 0 Then
            ' The loop runs over visible indexes 0 to RowCount-1 and converts each to a row handle
            ' before expanding its "RecItems" detail. BeginUpdate above batches the repaints, and
            ' the wait cursor covers what can be a long loop.
            For i As Integer = 1 To ReceiptsGridView.RowCount
                ReceiptsGridView.SetMasterRowExpanded(ReceiptsGridView.GetRowHandle(i - 1), "RecItems", True)
            Next
        End If
        ReceiptsGridView.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub linkCollapseReceipts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCollapseReceipts.LinkClicked
        ReceiptsGridView.BeginUpdate()
        ReceiptsGridView.CollapseAllDetails()
        ReceiptsGridView.EndUpdate()
    End Sub

    Private Sub lblReceiptInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReceiptInfo.Click
        RefreshReceipts()
    End Sub

    Private Sub lblReceiptInfo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReceiptInfo.MouseEnter
        With lblReceiptInfo
            .BackColor = System.Drawing.SystemColors.Highlight
            .ForeColor = System.Drawing.Color.White
            .Cursor = Cursors.Hand
        End With

    End Sub

    Private Sub lblReceiptInfo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReceiptInfo.MouseLeave
        With lblReceiptInfo
            .BackColor = System.Drawing.Color.LightYellow
            .ForeColor = System.Drawing.Color.Black
            .Cursor = Cursors.Default
        End With
    End Sub

    Private Sub cboDocFilterDept_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDocFilterDept.SelectedIndexChanged
        ' Documents are reloaded only while the documents pane is the one shown; otherwise the new
        ' filter takes effect the next time that pane loads.
        If CType(navBar.SelectedPane, Control).Tag = "documents" Then
            LoadDocs()
        End If
    End Sub

    Private Sub tmrNewsUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrNewsUpdate.Tick
        ' The news panel is reloaded on every timer tick.
        LoadNews()
    End Sub

    Private Sub linkRefund_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkRefund.LinkClicked
        ' The refund is started against the drawer stored by SetCashDrawer.
        NewRefund(iCashDrawerID)
    End Sub

    Private Sub navWelcome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles navWelcome.Click


    End Sub

    Private Sub tvwWorkflowTasks_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwWorkflowTasks.AfterSelect

        If Not tvwWorkflowTasks.SelectedNode Is Nothing Then
            ' Each tree node's Tag holds the task ID; Val returns 0 for a missing or non-numeric
            ' tag.
            Dim lTask As Integer = Val(tvwWorkflowTasks.SelectedNode.Tag)
            LoadWorkflow(lTask)
        End If

    End Sub

    Private Sub gridWorkflow_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridWorkflow.DoubleClick

        ' Only the first selected row is opened, even when several rows are selected.
        If Not gvWorkflow.GetSelectedRows() Is Nothing _
        AndAlso gvWorkflow.GetSelectedRows().Length > 0 Then
            Me.Cursor = Cursors.WaitCursor

            ' DocID is read from the cell's display text and converted with CInt, so the column
            ' must show a plain integer.
            Dim lDocID As Integer = CInt(gvWorkflow.GetRowCellDisplayText(gvWorkflow.GetSelectedRows()(0), "DocID"))


            ' The open source is chosen by the selected task node's text, so renaming a node
            ' changes how its documents open. Any unnamed task opens as OtherWorkflow, while "All
            ' tasks" opens nothing.
            If tvwWorkflowTasks.SelectedNode.Text = "Need to be Indexed" Then
                OpenDocument(lDocID, DocOpenSource.IndexQueue, Nothing)
            ElseIf tvwWorkflowTasks.SelectedNode.Text = "Need to be Validated" Then
                OpenDocument(lDocID, DocOpenSource.ValidationQueue, Nothing)
            ElseIf tvwWorkflowTasks.SelectedNode.Text = "Need to be Scanned" Then
                OpenDocument(lDocID, DocOpenSource.ScanQueue, Nothing)
            ElseIf tvwWorkflowTasks.SelectedNode.Text = "All tasks" Then
                'don't need to do anything as there are no rights associated
                'with "All tasks"...it's just an items wrapper
            Else
                OpenDocument(lDocID, DocOpenSource.OtherWorkflow, Nothing)
            End If


            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Tries to check out every selected workflow row and counts the successes. On success the
    ''' row's cells are updated in place to show the current user, so the grid reflects the change
    ''' without reloading the workflow.
    ''' </summary>
    Private Sub linkCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkCheckOut.Click
        Dim lChecked As Integer = 0
        Dim lRowHandle As Integer
        Dim lDocID As Integer
        Dim arrSelected() As Integer
        Dim lRow As Integer

        If gvWorkflow.SelectedRowsCount > 0 Then
            arrSelected = gvWorkflow.GetSelectedRows

            For lRow = 0 To arrSelected.Length - 1
                lRowHandle = arrSelected(lRow)
                lDocID = CInt(gvWorkflow.GetRowCellDisplayText(lRowHandle, "DocID"))

                'check out file
                If CheckoutDoc(lDocID, Nothing, -1) Then
                    gvWorkflow.SetRowCellValue(lRowHandle, "CheckoutUserID", CurrentUser.UserID)
                    gvWorkflow.SetRowCellValue(lRowHandle, "CheckedOut", CurrentUser.UserName)

                    lChecked += 1
                End If

            Next
            If lChecked > 0 Then
                ' One summary message covers the whole batch; if any checkout succeeded, failures
                ' are not reported separately.
                MessageBox.Show("Checked out " & lChecked & " documents.", "Workflow Checkout", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Unable to check out documents.", "Workflow Checkout", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If
    End Sub

    ''' <summary>
    ''' With rows selected, only those rows are checked in. With none selected, the user is offered
    ''' a check-in of every visible row, with No as the default button. A successful check-in sets
    ''' CheckoutUserID to -1 and clears CheckedOut in the grid.
    ''' </summary>
    Private Sub linkCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkCheckIn.Click
        Dim lChecked As Integer = 0
        Dim lRowHandle As Integer
        Dim lDocID As Integer
        Dim arrSelected() As Integer
        Dim lRow As Integer
        Dim lVisibleRow As Integer
        Dim bGetout As Boolean = False

        If gvWorkflow.SelectedRowsCount > 0 Then
            arrSelected = gvWorkflow.GetSelectedRows

            For lRow = 0 To arrSelected.Length - 1
                lRowHandle = arrSelected(lRow)
                lDocID = CInt(gvWorkflow.GetRowCellDisplayText(lRowHandle, "DocID"))

                'check in file
                If CheckInDoc(lDocID) Then
                    gvWorkflow.SetRowCellValue(lRowHandle, "CheckoutUserID", -1)
                    gvWorkflow.SetRowCellValue(lRowHandle, "CheckedOut", "")

                    lChecked += 1
                End If
            Next

        Else
            If gvWorkflow.RowCount > 0 Then
                If MessageBox.Show("Would you like to check in all documents in this view that are checked out to you?", _
                "Check In Documents", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                    For lVisibleRow = 1 To gvWorkflow.RowCount
                        ' Visible indexes are converted to row handles, so rows hidden by a filter
                        ' or inside collapsed groups are skipped.
                        lRowHandle = gvWorkflow.GetVisibleRowHandle(lVisibleRow - 1)
                        lDocID = CInt(gvWorkflow.GetRowCellDisplayText(lRowHandle, "DocID"))
                        If CheckInDoc(lDocID) Then
                            gvWorkflow.SetRowCellValue(lRowHandle, "CheckoutUserID", -1)
                            gvWorkflow.SetRowCellValue(lRowHandle, "CheckedOut", "")

                            lChecked += 1
                        End If
                    Next
                Else
                    ' Declining the prompt sets this flag so that no result message is shown. An
                    ' empty grid with no selection still reaches the "Unable" warning, because
                    ' lChecked stays 0.
                    bGetout = True
                End If
            End If
        End If

        If Not bGetout Then
            If lChecked > 0 Then
                MessageBox.Show("Checked in " & lChecked & " documents.", "Workflow Checkin", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Unable to check in documents.", "Workflow Checkin", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub btnRefreshWorkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshWorkflow.Click
        If Not tvwWorkflowTasks.SelectedNode Is Nothing Then
            Dim lTask As Integer = Val(tvwWorkflowTasks.SelectedNode.Tag)
            LoadWorkflow(lTask)
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the DefaultView flag on all of the current user's Type 1 workflow tasks, setting it
    ''' to True only for the task whose ID is in the context menu's Tag. SubmitChanges then saves
    ''' every changed row in one call.
    ''' </summary>
    Private Sub tsbWorkflowSetDefaultView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWorkflowSetDefaultView.Click
        'set all users tasks to not be the default view

        Dim db As New ServerDataDC
        'this will be the new default task id
        Dim lTask As Integer = Val(cmWorkflowView.Tag)
        Dim bChanged As Boolean = False

        'make all tasks' default view that the user can access NOT be default
        For Each ut As UserWorkflowTask In (From t As UserWorkflowTask In db.UserWorkflowTasks _
                                            Where t.UserID = CurrentUser.UserID And t.WorkflowTask.Type = 1)

            If ut.TaskID = lTask Then
                ut.DefaultView = True
                ' bChanged is set only when the chosen task is among the user's tasks. If it is
                ' not, every flag is still cleared, but the tree is left unchanged.
                bChanged = True
            Else
                ut.DefaultView = False
            End If
        Next
        db.SubmitChanges()

        'update tree view
        If bChanged Then
            Dim c As TreeNode

            ' Only root nodes are visited. The node whose Tag matches is drawn bold, and all other
            ' nodes fall back to the tree's default font.
            For Each c In tvwWorkflowTasks.Nodes
                If c.Tag = cmWorkflowView.Tag Then
                    c.NodeFont = New Font(tvwWorkflowTasks.Font, FontStyle.Bold)
                    c.Text = c.Text
                Else
                    c.NodeFont = Nothing
                End If
            Next
        End If

    End Sub

    Private Sub tvwWorkflowTasks_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwWorkflowTasks.NodeMouseClick
        ' The clicked node's tag is copied to the context menu, so the set-default and open-view
        ' actions use the node under the mouse, including on a right-click, rather than the
        ' selected node.
        cmWorkflowView.Tag = e.Node.Tag
    End Sub

    ''' <summary>
    ''' Does the same thing as the no-selection branch of linkCheckIn_Click, but ignores any row
    ''' selection and always prompts before checking in every visible row.
    ''' </summary>
    Private Sub linkCheckInAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkCheckInAll.LinkClicked
        Dim lChecked As Integer = 0
        Dim lRowHandle As Integer
        Dim lDocID As Integer
        Dim lVisibleRow As Integer
        Dim bGetout As Boolean = False

        If gvWorkflow.RowCount > 0 Then
            If MessageBox.Show("Would you like to check in all documents in this view that are checked out to you?", _
            "Check In Documents", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                For lVisibleRow = 1 To gvWorkflow.RowCount
                    lRowHandle = gvWorkflow.GetVisibleRowHandle(lVisibleRow - 1)
                    lDocID = CInt(gvWorkflow.GetRowCellDisplayText(lRowHandle, "DocID"))
                    If CheckInDoc(lDocID) Then
                        gvWorkflow.SetRowCellValue(lRowHandle, "CheckoutUserID", -1)
                        gvWorkflow.SetRowCellValue(lRowHandle, "CheckedOut", "")

                        lChecked += 1
                    End If
                Next
            Else
                ' When the user declines, the flag skips the result message.
                bGetout = True
            End If
        End If

        If Not bGetout Then
            If lChecked > 0 Then
                MessageBox.Show("Checked in " & lChecked & " documents.", "Workflow Checkin", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Unable to check in documents.", "Workflow Checkin", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub tsbWorkflowOpenView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbWorkflowOpenView.Click
        'switch to the current default workflow task
        Dim lTask As Integer = Val(cmWorkflowView.Tag)
        Dim ntask As TreeNode
        Dim n As TreeNode

        ' Searches root nodes only for the first one whose Tag equals the task ID stored by the
        ' context menu; ntask stays Nothing when none matches.
        For Each n In tvwWorkflowTasks.Nodes
            If n.Tag = lTask Then
                ntask = n
                Exit For
            End If
        Next

        If Not ntask Is Nothing Then
            ' Setting SelectedNode raises AfterSelect, which loads that task's workflow grid.
            tvwWorkflowTasks.SelectedNode = ntask
        End If
    End Sub

    Private Sub navMarriageLicenses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles navMarriageLicenses.Click
        ' The add-license right is read again on every click, so rights changed during the session
        ' apply the next time the pane is opened.
        MarriageLicensingTaskControl.CanAddNew = CurrentUser.HasRights("ml_add_license")
        MarriageLicensingTaskControl.Focus()

    End Sub

End Class
