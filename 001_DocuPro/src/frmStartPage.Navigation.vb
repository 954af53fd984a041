' Routes the start page's toolbar commands and navigation-bar pane changes, and provides a few
' per-user lookups that read the database. ToolCode picks the grid to save or restore by testing
' which pane or grid control is visible. It therefore relies on NavBarPaneChanged having left only
' the selected pane's panel visible. NavBarPaneChanged shows the selected panel, enables the save
' and restore buttons from the "save_grids" right, loads that pane's data and hides the rest.
' DoExport opens an export form seeded with the current document search results and a date range
' derived from the selected document view node.
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Imports LMModule
Imports NotificationModule
Imports ERecordingModule
Imports AutoTorrensModule
Imports DocuProUtilities
Imports BirthDeathCertificateModule
Imports CSA.Titles


Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Codes are compared after UCase, so "export" and "EXPORT" behave the same. The four VIEW
    ''' codes match but do nothing, and an unrecognised code falls through with no effect.
    ''' </summary>
    Public Sub ToolCode(ByVal sCode As String)
        Dim bResult As Boolean

        Select Case UCase(sCode)
            Case "VIEWDETAILS"
            Case "VIEWLARGE"
            Case "VIEWSMALL"
            Case "VIEWLIST"
            ' The ElseIf chain is tested in a fixed order and only the first visible surface is
            ' acted on. Reordering the branches changes which grid is saved when more than one
            ' reports Visible.
            Case "SAVEGRIDVIEW"
                If navDocuments.Visible Then
                    ' bResult is True only when the user answers Yes. Answering No leaves the
                    ' stored default untouched.
                    bResult = MessageBox.Show("Would you like to save your current view as your default view for documents?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        ' The document grid has several layouts, so the one currently shown, held
                        ' in mCurrentDocGridView, is what gets saved.
                        SaveDocGridView(mCurrentDocGridView)
                    End If
                ElseIf navReceipts.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default view for receipts?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        SaveReceiptGridView()
                    End If
                ElseIf navWorkflow.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default for workflow?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        SaveWorkflowGridView()
                    End If
                ElseIf MarriageLicensingGridControl.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default for mariage licenses?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        MarriageLicensingGridControl.SaveGridViewSettings()
                    End If
                ElseIf TorrensGridControl.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default for Auto Torrens?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        ' The cast reaches SaveGridViewSettings on AGridControl. If
                        ' TorrensGridControl is not that type at run time, CType throws
                        ' InvalidCastException.
                        CType(TorrensGridControl, AutoTorrensModule.AGridControl).SaveGridViewSettings()
                    End If
                ElseIf navERecording.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default for eRecording?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        SaveERecordingGridView()
                    End If
                ElseIf navTitles.Visible Then
                    bResult = MessageBox.Show("Would you like to save your current view as your default view for titles?", "Save as default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        SaveTitleGridView()
                    End If
                End If
            Case "RESTOREGRIDVIEW"
                If navDocuments.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default document view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreDocGridView(mCurrentDocGridView)
                    End If
                ElseIf navReceipts.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default receipt view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreReceiptGridView()
                    End If
                ElseIf navWorkflow.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default workflow view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreWorkflowGridView()
                    End If
                ElseIf MarriageLicensingGridControl.Visible Then
                    bResult = MessageBox.Show("Would you like to restore your default mariage licenses view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        ' Restoring here loads the layout from an embedded resource, not from a
                        ' previously saved user view.
                        MarriageLicensingGridControl.RestoreGridLayout(My.Resources.Resources.DefaultMarriageLicenseGrid)
                    End If
                ElseIf TorrensGridControl.Visible Then
                    bResult = MessageBox.Show("Would you like to restore your default auto-torrens view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        CType(TorrensGridControl, AutoTorrensModule.AGridControl).RestoreGridLayout(My.Resources.Resources.DefaultTorrensGrid)
                    End If
                ElseIf navERecording.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default eRecording view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreERecordingGridView()
                    End If
                ElseIf navTitles.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default titles view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreTitlesGridView()
                    End If
                ElseIf navBirthDeath.Visible Then
                    bResult = MessageBox.Show("Would you like to restore the default Birth & Death records view?", "Restore default view", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                    If bResult Then
                        RestoreBirthDeathGridView()
                    End If
                End If
            ' Export needs no confirmation and does not depend on which pane is visible.
            Case "EXPORT"
                DoExport()
        End Select
    End Sub

    ''' <summary>
    ''' Builds and shows a modeless export form. With no search results, the form still opens, but
    ''' Docs and the dates are left unset. With results, tvwDocView must have a selected node,
    ''' because its Text is read. A node whose text matches none of the branches exports the
    ''' documents with no date range.
    ''' </summary>
    Public Sub DoExport()
        Dim frmE As New frmExport
        If colSearchDocs.Count > 0 Then
            frmE.Docs = colSearchDocs
            If tvwDocView.SelectedNode.Text = "Today's Documents" Then
                Dim dToday As Date = Today
                ' Tomorrow minus one second is 23:59:59 today. ToShortDateString then drops the
                ' time, so the start and end strings are both today's date.
                Dim dTomorrow As Date = Today.AddDays(1)
                dTomorrow = dTomorrow.AddSeconds(-1)
                frmE.sStartDate = DateValue(dToday).ToShortDateString
                frmE.sEndDate = DateValue(dTomorrow).ToShortDateString
            ElseIf tvwDocView.SelectedNode.Text = "This Week's Documents" Then
                ' DayOfWeek counts Sunday as 0, so weeks run Sunday to Saturday. For Wednesday the
                ' 10th, DayOfWeek is 3, giving a start of Sunday the 7th. The end is the 14th
                ' minus one second, which shows as Saturday the 13th.
                Dim dThisWeekSt As Date = Today.AddDays(0 - Today.DayOfWeek)
                Dim dThisWeekEnd As Date = Today.AddDays(7 - Today.DayOfWeek)
                dThisWeekEnd = dThisWeekEnd.AddSeconds(-1)
                frmE.sStartDate = DateValue(dThisWeekSt).ToShortDateString
                frmE.sEndDate = DateValue(dThisWeekEnd).ToShortDateString
            ElseIf tvwDocView.SelectedNode.Text = "This Month's Documents" Then
                ' Subtracting Day - 1 days lands on the 1st. On the 17th it subtracts 16 days.
                Dim dFirstOfMonth As Date = Today.AddDays(-(Today.Day - 1))
                ' The first of next month minus one second falls on the last day of this month,
                ' whatever the month's length.
                Dim dFirstOfNextMonth As Date = dFirstOfMonth.AddMonths(1)
                dFirstOfNextMonth = dFirstOfNextMonth.AddSeconds(-1)
                frmE.sStartDate = DateValue(dFirstOfMonth).ToShortDateString
                frmE.sEndDate = DateValue(dFirstOfNextMonth).ToShortDateString
            ElseIf tvwDocView.SelectedNode.Text = "Yesterday's Documents" Then
                Dim dYesterdayStart As Date = Today.AddDays(-1)
                ' Today is midnight, so one second earlier is the last second of yesterday. The
                ' range covers exactly one calendar day.
                Dim dYesterdayEnd As Date = Today
                dYesterdayEnd = dYesterdayEnd.AddSeconds(-1)
                frmE.sStartDate = DateValue(dYesterdayStart).ToShortDateString
                frmE.sEndDate = DateValue(dYesterdayEnd).ToShortDateString
            ElseIf tvwDocView.SelectedNode.Text = "Last Week's Documents" Then
                ' This is the same calculation as this week's range, shifted back seven days. For
                ' Wednesday the 10th, it gives Sunday the 31st or 30th of the prior month through
                ' Saturday the 6th.
                Dim dThisWeekSt As Date = Today.AddDays(0 - Today.DayOfWeek - 7)
                Dim dThisWeekEnd As Date = Today.AddDays(7 - Today.DayOfWeek - 7)
                dThisWeekEnd = dThisWeekEnd.AddSeconds(-1)
                frmE.sStartDate = DateValue(dThisWeekSt).ToShortDateString
                frmE.sEndDate = DateValue(dThisWeekEnd).ToShortDateString
            ElseIf tvwDocView.SelectedNode.Text = "Last Month's Documents" Then
                Dim dFirstOfMonth As Date = Today.AddDays(-(Today.Day - 1))
                Dim dFirstOfLastMonth As Date = dFirstOfMonth.AddMonths(-1)
                ' Adding a month back to the first of last month returns to the first of this
                ' month. One second earlier is the last day of last month. For example, on 17
                ' March the range is 1 February to 28 or 29 February.
                Dim dFirstOfThisMonth As Date = dFirstOfLastMonth.AddMonths(1)
                dFirstOfThisMonth = dFirstOfThisMonth.AddSeconds(-1)
                frmE.sStartDate = DateValue(dFirstOfLastMonth).ToShortDateString
                frmE.sEndDate = DateValue(dFirstOfThisMonth).ToShortDateString
            End If
        End If

        ' Show(Me) opens the form modelessly and owned by the start page, so this method returns
        ' immediately.
        frmE.Show(Me)
    End Sub

    ''' <summary>
    ''' UserCapsLockOn being Nothing means the Caps Lock state has not been captured yet, so this
    ''' block runs only until it is set. The toolbar mode and pane refresh below run on every
    ''' activation, which reloads the selected pane's data each time the form regains focus.
    ''' </summary>
    Private Sub frmStartPage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If UserCapsLockOn Is Nothing Then
            Dim foregroundWindow As IntPtr = GetForegroundWindow()
            Dim isOwnWindow As Boolean = False
            ' Every running process is scanned for the one whose main window is the current
            ' foreground window.
            For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                Dim mainWindow As IntPtr = p.MainWindowHandle
                If mainWindow.Equals(foregroundWindow) Then
                    ' Only the first process owning the foreground window is checked. Its window
                    ' title decides whether the activation counts as this application's own
                    ' window.
                    isOwnWindow = p.MainWindowTitle = "Document Pro"
                    Exit For
                End If
            Next
            If isOwnWindow Then
                OnActivateApp(True, False)
            Else
                UserCapsLockOn = My.Computer.Keyboard.CapsLock
            End If
        End If

        ' DirectCast requires the MDI parent to be a frmMain. It throws if the form is shown
        ' without that parent.
        DirectCast(MdiParent, frmMain).SetToolbarMode(frmMain.ToolbarSection.StartPage, frmMain.ToolbarMode.NotSpecified)
        NavBarPaneChanged()
    End Sub

    Private Sub frmStartPage_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
    End Sub

    Public Sub RefreshReceipts()
        ' Re-runs the stored ReceiptCriteria against ReceiptSearch and reloads the grid.
        ' ReceiptCriteria must already be set.
        LoadReceipts(ReceiptSearch.GetResults(ReceiptCriteria))
    End Sub

    '---Get department list by user
    Public Function GetDeptListByUser(ByVal UserID As Integer) As String
        ' Returns the user's department IDs as a comma-separated string, such as "3,7,12". The
        ' result is suitable for splicing into an IN list.
        Dim sSQL, s As String
        Dim datreader As OleDb.OleDbDataReader
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        s = ""
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn
        ' OleDb binds "?" placeholders by position, so the "@UserID" name is ignored and only the
        ' order of parameters matters.
        sSQL = "SELECT DeptID FROM UserDept WHERE UserID = ?"
        cmd.CommandText = sSQL
        cmd.Parameters.AddWithValue("@UserID", UserID)
        datreader = cmd.ExecuteReader
        Do While datreader.Read
            ' A comma is added before every ID except the first, so there is no leading or
            ' trailing separator.
            If s <> "" Then s = s & ","
            ' Concatenating with "" converts the field value to a string.
            s = s & datreader.Item("DeptID") & ""
        Loop
        ' A user with no departments gets "0" instead of an empty string, so a list built from it
        ' is never empty.
        If s = "" Then s = "0"
        datreader.Close()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        Return s
    End Function

    Public Sub InvalidateReceipts()
        ' This only marks the receipt grid as stale and shows the info bar. Nothing is reloaded
        ' until receipts are refreshed.
        bReceiptGridValid = False
        pnlReceiptInfoBar.Visible = True
    End Sub

    Private Sub navBar_SelectedPaneChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles navBar.SelectedPaneChanged
        NavBarPaneChanged()
    End Sub

    ''' <summary>
    ''' Shows the panel for the selected navigation pane, chosen by the pane's Tag, and loads its
    ''' data. It then hides every other panel. Activated also calls it, so it must tolerate being
    ''' run repeatedly for the same pane.
    ''' </summary>
    Public Sub NavBarPaneChanged()
        Dim sNav As String = String.Empty
        ' Lets pending messages, such as the pane switch paint, be processed before the wait
        ' cursor is set and work begins.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        ' Appending "" turns a Nothing Tag into an empty string. With no pane or an unknown Tag,
        ' no case matches, and all non-selected panels are still hidden below.
        If Not navBar.SelectedPane Is Nothing Then sNav = CStr(navBar.SelectedPane.Tag & "")
        Me.SuspendLayout()
        With MainForm
            ' Both buttons start disabled, so panes that never enable them, such as welcome, leave
            ' them off.
            .tbbSaveView.Enabled = False
            .tbbRestoreGridView.Enabled = False
        End With
        pnlReceiptLogin.Visible = False
        Select Case sNav
            Case "welcome"
                With pnlWelcome
                    .Visible = True
                End With
                navWelcome.Focus()
                LoadNews()
            Case "documents"
                With pnlDocuments
                    ' The documents panel is moved onto the welcome panel's position so the two
                    ' occupy the same area.
                    .Location = pnlWelcome.Location
                    .Visible = True
                    MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                    MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                End With
                ' Or does not short-circuit, so both conditions are evaluated. Documents reload
                ' when the grid has no data source or a view node is selected.
                If gridDocs.DataSource Is Nothing Or Not tvwDocView.SelectedNode Is Nothing Then
                    LoadDocs()
                    ' The combo text picks the column layout. Any other text keeps the current
                    ' layout.
                    Select Case cboGridView.Text
                        Case "By Rural Legal"
                            LoadDocGridView(DocGridViewEnum.TRSView)
                        Case "By City Legal"
                            LoadDocGridView(DocGridViewEnum.CityView)
                        Case "By Party"
                            LoadDocGridView(DocGridViewEnum.PartyView)
                    End Select
                    tvwDocView.Focus()
                End If
            Case "receipts"
                ShowReceiptPage()
                MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                ' There are three outcomes. With no criteria and the search area collapsed, the
                ' view tree gets focus. With criteria, the last search is re-run. With no criteria
                ' and the search area open, nothing loads.
                If ReceiptCriteria Is Nothing And ReceiptSearchControl.Height = 0 Then
                    ReceiptsGridSelectorTreeView.Focus()
                ElseIf Not ReceiptCriteria Is Nothing Then
                    RefreshReceipts()
                End If
                If ReceiptSearchControl.Height > 0 Then headReceipts.Text = "Receipt Search"
            Case "workflow"
                ' The first visit loads the task list. Later visits reload the workflow for the
                ' selected task node, whose Tag must convert to an Integer, so a node must be
                ' selected.
                If Not _workflowLoaded Then
                    LoadWorkflowTasks()
                Else
                    LoadWorkflow(CType(tvwWorkflowTasks.SelectedNode.Tag, Integer))
                End If
                With pnlWorkflow
                    .Visible = True
                End With
                MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
            Case "marriagelicenses"
                With pnlMarriageLicenses
                    .Visible = True
                    MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                    MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                    ' Adding licenses is gated by its own right, separately from saving grids.
                    Me.MarriageLicensingTaskControl.CanAddNew = CurrentUser.HasRights("ml_add_license")
                    MarriageLicensingTaskControl.Focus()
                    RefreshMarriageLicenses()
                    If MarriageLicensingGridSearchControl.Height > 0 Then headerMarriageLicense.Text = "Marriage License Search"
                End With
            Case "autotorrens"
                With pnlAutoTorrens
                    .Refresh()
                    .Visible = True
                End With
                MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                TorrensTaskControl.Focus()
                RefreshTorrensGrid()
                If TorrensGridSearchControl.Height > 0 Then headerAutoTorrens.Text = "Torrens Search"
            Case "erecording"
                With pnlERecording
                    .Visible = True
                    MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                    MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                    LoadERecordingQueue_Start()
                End With
            Case "titles"
                'Set up titles page
                InitializeTitles()
                With pnlTitles
                    .Visible = True
                    MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                    MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                    LoadTitlesGridView("")
                    ' With neither a selected view nor search criteria, the first view node is
                    ' selected by default. That requires the tree to have at least one node.
                    ' Otherwise the titles are loaded for the current selection or criteria.
                    If tvwTitlesViews.SelectedNode Is Nothing And TitleCriteria Is Nothing Then
                        tvwTitlesViews.SelectedNode = tvwTitlesViews.Nodes(0)
                        tvwTitlesViews.Focus()
                    Else
                        LoadTitles()
                    End If

                    ' When the search bar is open, TitleCriteria is dereferenced, so it must be
                    ' non-null whenever the bar has height.
                    If TitleSearchBar.Height > 0 Then
                        headerTitles.Text = "Titles Search"
                        TitleCriteria.SearchTitle = "Titles Search"
                    End If
                End With
            Case "birthdeath"
                InitializeBirthDeath()
                With BirthDeathPanel
                    .Visible = True
                    MainForm.tbbSaveView.Enabled = CurrentUser.HasRights("save_grids")
                    MainForm.tbbRestoreGridView.Enabled = MainForm.tbbSaveView.Enabled
                    LoadBirthDeathGridView("")
                    If BirthDeathSelectorTreeView.SelectedNode Is Nothing And BirthDeathCriteria Is Nothing Then
                        BirthDeathSelectorTreeView.SelectedNode = BirthDeathSelectorTreeView.Nodes(0)
                        BirthDeathSelectorTreeView.Focus()
                    Else
                        LoadBirthAndDeath()
                    End If
                    If BirthDeathSearchBar.Height > 0 Then
                        ' A single "&" in label text marks a mnemonic, so "&&" is needed to
                        ' display one ampersand.
                        BirthDeathHeader.Text = "Birth && Death Records Search"
                        BirthDeathCriteria.SearchTitle = "Birth && Death Records Search"
                    End If
                End With
        End Select
        ' Panels are hidden only after the selected one has been shown. Each test compares against
        ' the selected pane, so exactly the non-selected panels are turned off.
        If Not navBar.SelectedPane Is navWelcome Then pnlWelcome.Visible = False
        If Not navBar.SelectedPane Is navReceipts Then pnlReceipts.Visible = False
        If Not navBar.SelectedPane Is navDocuments Then pnlDocuments.Visible = False
        If Not navBar.SelectedPane Is navWorkflow Then pnlWorkflow.Visible = False
        If Not navBar.SelectedPane Is navMarriageLicenses Then pnlMarriageLicenses.Visible = False
        If Not navBar.SelectedPane Is navAutoTorrens Then pnlAutoTorrens.Visible = False
        If Not navBar.SelectedPane Is navERecording Then pnlERecording.Visible = False
        If Not navBar.SelectedPane Is navTitles Then pnlTitles.Visible = False
        If Not navBar.SelectedPane Is navBirthDeath Then BirthDeathPanel.Visible = False
        Me.ResumeLayout()
        Me.Cursor = Cursors.Default
        ' Lets the layout and cursor change repaint before control returns to the caller.
        Application.DoEvents()
    End Sub

    Public Function SampleERData() As IEnumerable

    End Function

    Private Sub linkAddReceipt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkAddReceipt.LinkClicked
        ' Starts a new receipt on the cash drawer currently set for this session.
        modMain.NewReceipt(iCashDrawerID, Nothing)
    End Sub

    ''' <summary>
    ''' Decides whether receipt entry is allowed without a new login. The option value is a timeout
    ''' in minutes counted from dtLastReceiptLogin. For a timeout of 30 and a last login at 9:00,
    ''' access is valid until 9:30.
    ''' </summary>
    Public Function ReceiptLoginValid() As Boolean
        Dim bRet As Boolean = False
        ' Val turns a missing or non-numeric option into 0, which selects the one-year window
        ' below.
        Dim sTimeOut As String = CStr(Val(GetOption("receipt_session_timeout")))
        Dim dtTimeToLogin As Date
        If CDbl(sTimeOut) > 0 Then
            dtTimeToLogin = DateAdd(DateInterval.Minute, Val(sTimeOut), dtLastReceiptLogin)
        Else
            ' A zero or negative timeout means the login effectively stays valid for a year.
            dtTimeToLogin = DateAdd(DateInterval.Year, 1, dtLastReceiptLogin)
        End If
        ' Users who do not require receipt login always pass, whatever their last login time.
        If dtTimeToLogin > Now Or Not CurrentUser.RequireReceiptLogin Then
            bRet = True
            If Not CurrentUser.RequireReceiptLogin Then
                ' For those users, the cash drawer is set to their own assigned drawer.
                SetCashDrawer(CurrentUser.CashDrawerID)
            End If
        End If
        ReceiptLoginValid = bRet
    End Function

    ''' <summary>
    ''' Reads the user's LockDeptFilter flag.
    ''' </summary>
    Public Function DoFilterLock(ByVal UserID As Integer) As Boolean
        Dim sSQL As String
        Dim cn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn
        sSQL = "SELECT LockDeptFilter FROM Users WHERE UserID = ?"
        cmd.CommandText = sSQL
        cmd.Parameters.AddWithValue("@UserID", UserID)
        Try
            ' IIf evaluates all of its arguments, so the scalar query executes twice when the
            ' value is read. A DBNull value gives False. A missing user row returns Nothing, which
            ' IsDBNull treats as not null and CBool converts to False.
            Return CBool(IIf(IsDBNull(cmd.ExecuteScalar), False, cmd.ExecuteScalar))
        Finally
            ' The Finally block disposes the command and the connection even when the query
            ' throws.
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Function
End Class
