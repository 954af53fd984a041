' Drives the start page's setup and its two list loaders. On Load, navigation items are hidden by
' license code and user rights, and every content panel is docked to fill with only the welcome
' panel visible. A fixed series of loaders then runs before the form is flagged as loaded.
' LoadDocs builds a DocID query for the date range named by the selected document-view node, adds
' department, restriction and validation filters, and passes the IDs to ShowDocList.
' LoadWorkflowTasks fills the workflow tree on its own connection and selects the user's default
' task or the closing "All tasks" node.
Option Explicit On
Imports System.Data.OleDb
Imports DocuPro.Data.Criteria
Imports MarriageLicenseModule.Model.Data


Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

    Protected Property TorrensCriteria As AutoTorrensModule.Model.Data.TorrensSearchCriteria
    Protected Property ReceiptCriteria As ReceiptSearchCriteria
    Protected Property MarriageLicenseCriteria As MarriageSearchCriteria
    Protected Property TitleCriteria As CSA.Titles.Data.Criteria.TitleCriteria
    Protected Property BirthDeathCriteria As Tyler.BirthAndDeath.SearchCriteria

    Private ReadOnly Property CanCancelTitles As Boolean
        Get
            ' The rights lookup runs only while the backing field is Nothing, so HasRights is
            ' called once per form instance and later rights changes are not seen.
            If _canCancelTitles Is Nothing Then _canCancelTitles = CurrentUser.HasRights("tl_cancel")
            Return _canCancelTitles
        End Get
    End Property

    Private ReadOnly Property CanReactivateTitles As Boolean
        Get
            ' Same one-time caching as CanCancelTitles, for the reactivate right.
            If _canReactivateTitles Is Nothing Then _canReactivateTitles = CurrentUser.HasRights("tl_reactivate")
            Return _canReactivateTitles
        End Get
    End Property

    ''' <summary>
    ''' When True, a user-initiated close is allowed instead of being cancelled in FormClosing.
    ''' </summary>
    Public Property OverrideCloseForm() As Boolean
        Get
            Return _overrideCloseForm
        End Get
        Set(ByVal value As Boolean)
            _overrideCloseForm = value
        End Set
    End Property

    Private Sub frmStartPage_FormClosing(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                         Handles Me.FormClosing
        ''this form cannot be closed by the user,  only by the system
        If e.CloseReason = CloseReason.UserClosing And _overrideCloseForm = False Then
            ' Only UserClosing is blocked; other close reasons such as MDI parent or application
            ' shutdown fall through and save settings.
            e.Cancel = True
        Else
            ' The navigation pane visibility is stored per user only when the close actually
            ' proceeds.
            Call SetOptionByUser("nav_items_visible", CurrentUser.UserID, navBar.ShowPanes)
        End If

    End Sub


    Private Sub frmStartPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paired with ResumeLayout further down, so the many visibility and dock changes cause a
        ' single layout pass.
        Me.SuspendLayout()
        ' Only an option value of exactly "yes" turns a mode on; any other value, including an
        ' empty one, leaves it False.
        Me.bMetesMode = IIf(GetOption("use_metes") = "yes", True, False)
        Me.bSubdivisionOnlyMode = IIf(GetOption("lgl_subdiv_only") = "yes", True, False)

        If IsLicensedFor("BS") Then
        End If

        ' An unlicensed module is both disabled and unlisted, so its navigation item disappears
        ' rather than showing greyed out.
        If IsLicensedFor("RC") = False Then
            Me.navReceipts.Enabled = False
            Me.navReceipts.Listed = False
        End If
        If IsLicensedFor("ML") = False Then
            Me.navMarriageLicenses.Enabled = False
            Me.navMarriageLicenses.Listed = False
        End If
        If IsLicensedFor("AT") = False Then
            Me.navAutoTorrens.Enabled = False
            Me.navAutoTorrens.Listed = False
        End If
        ' Birth/death needs both the license and the birthdeath_access right; missing either hides
        ' it.
        If IsLicensedFor("BD") = False Or (Not CurrentUser.HasRights("birthdeath_access")) Then
            Me.navBirthDeath.Enabled = False
            Me.navBirthDeath.Listed = False
        End If

        ' Every module panel starts hidden so the user lands on the welcome panel.
        Me.pnlWelcome.Visible = True
        Me.pnlReceipts.Visible = False
        Me.pnlDocuments.Visible = False
        Me.pnlWorkflow.Visible = False
        Me.pnlMarriageLicenses.Visible = False
        Me.pnlAutoTorrens.Visible = False
        Me.pnlReceiptLogin.Visible = False
        Me.pnlERecording.Visible = False
        Me.pnlTitles.Visible = False
        Me.BirthDeathPanel.Visible = False


        ' All panels fill the same client area, so their Visible flags alone decide which one is
        ' seen.
        Me.pnlWelcome.Dock = DockStyle.Fill
        Me.pnlReceipts.Dock = DockStyle.Fill
        Me.pnlDocuments.Dock = DockStyle.Fill
        Me.pnlWorkflow.Dock = DockStyle.Fill
        Me.pnlMarriageLicenses.Dock = DockStyle.Fill
        Me.pnlAutoTorrens.Dock = DockStyle.Fill
        Me.pnlERecording.Dock = DockStyle.Fill
        Me.pnlTitles.Dock = DockStyle.Fill
        Me.BirthDeathPanel.Dock = DockStyle.Fill

        ShowUser()
        LoadNews()
        LoadFilterDepartments()
        LoadWorkflowDeptFilter()
        cboGridView.Text = "By Party"
        ' The timer starts after the first LoadNews call, so the list is already filled before any
        ' timed refresh.
        tmrNewsUpdate.Enabled = True

        ' Module loaders run only for licensed modules, matching the navigation gating above.
        If IsLicensedFor("ML") Then
            LoadLicensingModule()
        End If

        If IsLicensedFor("AT") Then
            LoadTorrensModule()
        End If

        LoadDocViewOptions()
        LoadTitlesViews()
        LoadReceiptTasksViews()


        LoadBirthDeathViews()
        Me.ResumeLayout()


        ' The help file is looked up next to the executable, not in the current working directory.
        hpMain.HelpNamespace = System.IO.Path.Combine(Application.StartupPath, "docupro.chm")


        LoadCustomColumnHeaders()

        ' These flags are set last, after every loader has run.
        FormLoading = False
        Loaded = True
    End Sub


    Public Sub LoadNews()
        Dim Svr As New DocuProSvcReference.ServerDataDC
        ' The query is deferred and runs when the list control enumerates it; newest BeginDate
        ' comes first.
        Dim News = From art In Svr.CachedArticles Order By art.BeginDate Descending
        MyNewsList.TheList.ItemsSource = News
    End Sub

    Public Sub LoadDocs()

        Dim strSQL As String
        Dim cmd As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim dtBeginDate, dtEndDate As DateTime
        Dim dr As OleDbDataReader
        Dim ds As New DataSet
        Dim listDocuments As New Collection

        ' Pending UI messages are processed before the wait cursor is shown.
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor

        ' The checkbox state is read once, so every branch below applies the same creator filter.
        Dim chkMyDocuments As Boolean = chkMyDocs.Checked
        If MdiParent IsNot Nothing Then
            Dim frmMain As frmMain = DirectCast(MdiParent, frmMain)

        End If

        ' With no node selected, the query matches the "Today's Documents" branch.
        If tvwDocView.SelectedNode Is Nothing Then
            dtBeginDate = Today
            ' The end is today's midnight minus one second, i.e. 23:59:59, so the inclusive <=
            ' range covers the whole day.
            dtEndDate = Today.AddDays(1).AddSeconds(-1)

            ' Dates are embedded as text between <DT> markers, and the finished string goes
            ' through SQLCompat before it runs; the CreatorID clause is added only when the
            ' checkbox is ticked.
            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                      IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("Today's Documents [" & Today.ToShortDateString & "]")

        ElseIf tvwDocView.SelectedNode.Text = "Today's Documents" Then
            dtBeginDate = Today
            dtEndDate = Today.AddDays(1).AddSeconds(-1)

            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("Today's Documents [" & Today.ToShortDateString & "]")
        ElseIf tvwDocView.SelectedNode.Text = "This Week's Documents" Then
            ' DayOfWeek counts Sunday as 0, so on a Wednesday (3) the range runs from 3 days back
            ' (Sunday) to 4 days ahead minus one second (Saturday 23:59:59).
            dtBeginDate = Today.AddDays(0 - Today.DayOfWeek)
            dtEndDate = Today.AddDays(7 - Today.DayOfWeek).AddSeconds(-1)


            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("This Week's Documents [" & dtBeginDate.ToShortDateString & " - " & _
                             dtEndDate.ToShortDateString & "]")
        ElseIf tvwDocView.SelectedNode.Text = "This Month's Documents" Then
            ' Subtracting Day - 1 gives the 1st, e.g. the 17th minus 16 days; the end is the next
            ' month's 1st minus one second.
            dtBeginDate = Today.AddDays(0 - (Today.Day - 1))
            dtEndDate = dtBeginDate.AddMonths(1).AddSeconds(-1)

            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("This Month's Documents [" & MonthName(Today.Month) & " " & _
                             Today.Year.ToString & "]")
        ElseIf tvwDocView.SelectedNode.Text = "Yesterday's Documents" Then
            dtBeginDate = Today.AddDays(-1)
            ' Yesterday ends one second before today's midnight.
            dtEndDate = Today.AddSeconds(-1)
            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("Yesterday's Documents [" & dtBeginDate.ToShortDateString & "]")
        ElseIf tvwDocView.SelectedNode.Text = "Last Week's Documents" Then
            ' The same Sunday-to-Saturday window as this week, shifted back 7 days.
            dtBeginDate = Today.AddDays(0 - Today.DayOfWeek - 7)
            dtEndDate = Today.AddDays(7 - Today.DayOfWeek - 7).AddSeconds(-1)
            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("Last Week's Documents [" & dtBeginDate.ToShortDateString & " - " & _
                             dtEndDate.ToShortDateString & "]")
        ElseIf tvwDocView.SelectedNode.Text = "Last Month's Documents" Then
            ' The date moves to day 1 before AddMonths(-1), so short months cannot clip the day.
            dtBeginDate = Today.AddDays(0 - (Today.Day - 1)).AddMonths(-1)
            dtEndDate = dtBeginDate.AddMonths(1).AddSeconds(-1)
            strSQL = "SELECT DocID FROM Documents " & _
                     "WHERE Documents.RecordDateTime >= <DT>" & dtBeginDate.ToString & "</DT> " & _
                     "AND Documents.RecordDateTime <= <DT>" & dtEndDate.ToString & "</DT> " & _
                       IIf(chkMyDocuments, "AND Documents.CreatorID = " & CurrentUser.UserID & " ", "")
            SetDocPaneHeader("Last Month's Documents [" & MonthName(dtBeginDate.Month) & " " & _
                             dtBeginDate.Year & "]")
        End If

        ' When the filter is locked, the combo is forced to "All Depts" and disabled, and no
        ' department clause is added.
        If DoFilterLock(CInt(CurrentUser.UserID)) Then
            cboDocFilterDept.Text = "All Depts"
            cboDocFilterDept.Enabled = False
        Else
            Dim selectedItem As NameValuePair = DirectCast(cboDocFilterDept.SelectedItem, NameValuePair)
            If selectedItem IsNot Nothing Then
                ' A positive value filters to one department through a positional OleDb parameter;
                ' zero or less limits results to the user's assigned departments.
                If CDbl(selectedItem.Value) > 0 Then
                    strSQL &= "AND DepartmentID = ? "
                    cmd.Parameters.AddWithValue("@DepartmentID", CDbl(selectedItem.Value))
                Else
                    'user hasn't selected a department so filter docs to their assigned departments.
                    strSQL &= "AND DepartmentID IN (SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ") "
                End If
            End If
        End If

        ' Without view_res, documents whose primary instrument is Restricted are excluded.
        If Not CurrentUser.HasRights("view_res") Then
            strSQL &= "AND DocID NOT IN (SELECT Documents.DocID FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND IsPrimary = 1 INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE Restricted = 1) "
        End If

        If Not CurrentUser.HasRights("view_nonvalidated") Then
            strSQL &= "AND Documents.ValidatedDate IS NOT NULL "
        End If

        cmd.Connection = SharedConnection
        cmd.CommandText = SQLCompat(strSQL)
        dr = cmd.ExecuteReader
        ' Each matching DocID is collected into a VB Collection for ShowDocList.
        While dr.Read
            listDocuments.Add(dr.Item("DocID"))
        End While
        dr.Close()

        ' Produces "Found 1 document", "Found 3 documents" or "No documents found".
        DocumentsCountLabel.Text = String.Format(If(listDocuments.Count > 0, "Found {0} document{1}", "No documents found"), listDocuments.Count, If(listDocuments.Count = 1, "", "s"))

        ' When nothing matched, ShowDocList receives one ID of 0 rather than an empty collection;
        ' the label above still reports none.
        If listDocuments.Count = 0 Then
            listDocuments.Add(0)
        End If

        Call ShowDocList(listDocuments, False)
        ' Only the command is disposed; the shared connection stays open for other callers.
        cmd.Dispose()

    End Sub

    Public Sub LoadWorkflowTasks()

        Dim wDR As OleDbDataReader
        Dim myConnection As New OleDbConnection
        Dim myCommand As New OleDbCommand
        Dim tn As TreeNode
        Dim Svr As New DocuProSvcReference.ServerDataDC
        Dim taskID As Integer = 0
        Dim myselected As TreeNode
        ' The default is the first of this user's type-1 tasks marked DefaultView; taskID stays 0
        ' when none exists.
        Dim userTask = (From tsk In Svr.UserWorkflowTasks _
                                Where _
                                    tsk.UserID = CurrentUser.UserID _
                                    AndAlso _
                                    tsk.WorkflowTask.Type = 1 AndAlso _
                                    tsk.DefaultView = True).FirstOrDefault


        If Not userTask Is Nothing Then
            taskID = userTask.TaskID
        End If

        ' EndUpdate is called in Catch before rethrowing, otherwise after the Try, so the tree is
        ' never left suspended.
        Me.tvwWorkflowTasks.BeginUpdate()
        Try
        Me.tvwWorkflowTasks.Nodes.Clear()
        ' A private connection is opened here and closed in Finally, separate from
        ' SharedConnection.
        myConnection.ConnectionString = DBConStr
        myConnection.Open()
        myCommand.Connection = myConnection

        ' Only type-1 tasks with TaskID above 1 are listed, in ReportSort order.
        Dim whereCriteria = "WHERE TaskID > 1 AND Type = 1 "

        myCommand.CommandText = "SELECT * " & _
                                "FROM WorkflowTasks " & _
                                whereCriteria & _
                                "ORDER BY ReportSort"
        wDR = myCommand.ExecuteReader
        While wDR.Read

            tn = New TreeNode
            ' Appending "" turns a DBNull column into an empty string instead of failing.
            tn.Text = "Need to be " & wDR("TaskName") & ""
            tn.Tag = wDR("TaskID") & ""
            tn.ContextMenuStrip = cmWorkflowView

            ''find the custom option
            If tn.Tag = taskID Then
                tn.NodeFont = New Font(tvwWorkflowTasks.Font, FontStyle.Bold)
                ' If several nodes match, the last one read becomes the selection.
                myselected = tn
            End If

            Me.tvwWorkflowTasks.Nodes.Add(tn)
        End While

        Catch
            Me.tvwWorkflowTasks.EndUpdate()
            Throw
        Finally
            If wDR IsNot Nothing Then wDR.Close()
            myCommand.Dispose()
            myConnection.Close()
            myConnection.Dispose()
        End Try

        ' "All tasks" (Tag "0") is always added after the loop and is selected when no default
        ' task was found.
        tn = New TreeNode
        tn.Text = "All tasks"
        tn.Tag = "0"
        Me.tvwWorkflowTasks.Nodes.Add(tn)

        If Not myselected Is Nothing Then
            Me.tvwWorkflowTasks.SelectedNode = myselected
        Else
            Me.tvwWorkflowTasks.SelectedNode = tn
        End If

        ' Any exception from EndUpdate is discarded so the loaded flag is still set.
        Try
            Me.tvwWorkflowTasks.EndUpdate()
        Catch ex As Exception

        End Try

        _workflowLoaded = True

    End Sub

End Class
