' Handles the start page's menu, grid and search-bar events for the titles, receipts, birth and
' death, Torrens, marriage license and e-recording panes. A search bar first raises SearchStarted,
' which places a waiting overlay over its grid. It then raises a Found event, whose handler binds
' the results, writes the pane header and count label, and hides the overlay. Title context-menu
' actions read the first selected row of gvTitles and check the user's rights. They then either
' open a TitleForm as an MDI child, or cancel or reactivate the title through a new repository and
' copy the outcome back onto the grid row. TitleCriteria and ReceiptCriteria hold the criteria of
' the last search and feed the pane headers.
Imports ERecordingModule
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CSA.Titles.Data
Imports System.ComponentModel

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

#Region "Title Page Properties"

#End Region

#Region "Receipt Properties"

#End Region

#Region "Birth&Death Menu"

    ''' <summary>
    ''' Builds the birth and death domain user from the logged-in user's name, IDs, department and
    ''' cash drawer. This is assigned before StartSearch, so it is in place by the time the first
    ''' search runs.
    ''' </summary>
    Public Sub LoadBirthAndDeath()
        InitializeBirthDeath()
        Tyler.BirthAndDeath.Domain.EventManager.CurrentUser = New Tyler.BirthAndDeath.Domain.DocuProUser(modMain.CurrentUser.UserName, modMain.CurrentUser.UserID, modMain.CurrentUser.FullName, modMain.CurrentUser.CurrentDept, modMain.CurrentUser.CurrentDeptID, modMain.CurrentUser.CashDrawerID)
        BirthDeathSearchBar.StartSearch(BirthDeathCriteria)
    End Sub

    ''' <summary>
    ''' A search bar counts as open whenever its Height is above zero, so this button toggles it.
    ''' Opening it clears the tree selection, so no saved view looks active while a free search is
    ''' shown.
    ''' </summary>
    Private Sub BirthDeathSearchButton_Click(sender As Object, e As EventArgs) Handles BirthDeathSearchButton.Click
        If BirthDeathSearchBar.Height > 0 Then
            BirthDeathSearchBar.CollapseBar()
        Else
            BirthDeathSearchBar.ShowBar()
            BirthDeathSelectorTreeView.SelectedNode = Nothing
            BirthDeathHeader.Text = "Birth && Death Record Search"
        End If
    End Sub

    ''' <summary>
    ''' Choosing a saved view clears and collapses the search bar before loading that view. With no
    ''' criteria yet, the first root node is selected, so the tree is expected to hold at least one
    ''' node.
    ''' </summary>
    Private Sub BirthDeathSelectorTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles BirthDeathSelectorTreeView.AfterSelect
        BirthDeathSearchBar.ClearForm()
        BirthDeathSearchBar.ClearForm()
        BirthDeathSearchBar.CollapseBar()
        ' Setting SelectedNode to a different node raises AfterSelect again, so this handler can
        ' run once more before LoadSelectedBirthDeathView below.
        If BirthDeathCriteria Is Nothing Then
            BirthDeathSelectorTreeView.SelectedNode = BirthDeathSelectorTreeView.Nodes(0)
        End If
        LoadSelectedBirthDeathView()
    End Sub

#End Region

#Region "Title Menu"

    ''' <summary>
    ''' Only the first selected row is opened; see OpenSelectedTitle.
    ''' </summary>
    Private Sub gridTitles_DoubleClick(sender As Object, e As EventArgs) Handles gridTitles.DoubleClick
        OpenSelectedTitle()
    End Sub

    Private Sub AddRegularTitleLink_Click(sender As Object, e As EventArgs) Handles AddRegularTitleLink.Click
        modMain.NewRegularTitle()
    End Sub

    Private Sub AddWatercraftTitleLink_Click(sender As Object, e As EventArgs) Handles AddWatercraftTitleLink.Click
        modMain.NewWatercraftTitle()
    End Sub

    Private Sub AddOlderRegularTitleLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddOlderRegularTitleLinkLabel.LinkClicked
        modMain.NewOlderTitle(CSA.Titles.Domain.TitleTypes.Regular)
    End Sub

    Private Sub AddOlderWatercraftTitleLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddOlderWatercraftTitleLinkLabel.LinkClicked
        modMain.NewOlderTitle(CSA.Titles.Domain.TitleTypes.Watercraft)
    End Sub

    ''' <summary>
    ''' The header and count are built from newCriteria, the criteria carried by the event.
    ''' </summary>
    Private Sub TitleSearchBar_FoundTitles(titles As List(Of CSA.Titles.Domain.Title), newCriteria As Criteria.TitleCriteria) Handles TitleSearchBar.FoundTitles
        TitleCriteria = newCriteria

        gridTitles.DataSource = titles
        ' A missing start date or end date shows as today. With neither set, the header reads
        ' today's date for both.
        headerTitles.Text = String.Format(TitleCriteria.SearchTitle, If(TitleCriteria.DateFrom, Date.Today).ToShortDateString(), If(TitleCriteria.DateTo, Date.Today).ToShortDateString())
        ' Zero or fewer titles gives the fixed text. Otherwise {0} takes the count and {1} takes a
        ' suffix that is empty only for exactly one: 1 gives "Found 1 title" and 3 gives "Found 3
        ' titles".
        TitleCountLabel.Text = If(titles.Count <= 0, "No titles found", "Found {0} title{1}").FormatWith(titles.Count, If(titles.Count = 1, "", "s"))
        TitlesSearchingControl.Visible = False

        ' After the header is built, the stored criteria are replaced by the search bar's own
        ' TitleCriteria, so later code sees the bar's copy rather than the event argument.
        TitleCriteria = TitleSearchBar.TitleCriteria
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike TitleSearchButton, this link always opens the bar and never collapses it.
    ''' </summary>
    Private Sub SearchTitlesLink_Click(sender As Object, e As EventArgs) Handles SearchTitlesLink.Click
        TitleSearchBar.ShowBar()

        tvwTitlesViews.SelectedNode = Nothing
        headerTitles.Text = "Title Search"
    End Sub

    Private Sub TitleSearchButton_Click(sender As Object, e As EventArgs) Handles TitleSearchButton.Click
        If TitleSearchBar.Height > 0 Then
            TitleSearchBar.CollapseBar()
        Else
            TitleSearchBar.ShowBar()
            tvwTitlesViews.SelectedNode = Nothing
            headerTitles.Text = "Title Search"
        End If
    End Sub

    ''' <summary>
    ''' With several rows selected, only the first selected handle is opened. The wait cursor covers
    ''' the OpenTitle call.
    ''' </summary>
    Private Sub OpenSelectedTitle()
        If gvTitles.GetSelectedRows().Count > 0 Then
            Cursor = Cursors.WaitCursor
            Dim row As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            OpenTitle(row.ID)
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The mouse position is converted to grid client coordinates before hit-testing. The menu is
    ''' cancelled unless the pointer is over a data row, so the handlers below always find a row.
    ''' </summary>
    Private Sub TitlesContextMenu_Opening(sender As Object, e As CancelEventArgs) Handles TitlesContextMenu.Opening
        Dim p = gridTitles.PointToClient(Control.MousePosition)
        Dim info = gvTitles.CalcHitInfo(p)
        If Not info.InRow Then e.Cancel = True
    End Sub

    Private Sub OpenTitleMenuItem_Click(sender As Object, e As EventArgs) Handles OpenTitleMenuItem.Click
        OpenSelectedTitle()
    End Sub

    ''' <summary>
    ''' Transfer needs both the tl_add and tl_edit rights. A title with one or more active liens is
    ''' refused before any form opens. Otherwise a TitleForm seeded from the selected title's ID is
    ''' shown as an MDI child of MainForm.
    ''' </summary>
    Private Sub TransferTitleMenuItem_Click(sender As Object, e As EventArgs) Handles TransferTitleMenuItem.Click
        If modMain.CurrentUser.HasRights("tl_add") AndAlso modMain.CurrentUser.HasRights("tl_edit") Then
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            If selectedTitle.ActiveLienCount > 0 Then
                MessageBox.Show("Title cannot be transferred while active liens exist.", "Transfer Title", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            Dim frm As New TitleForm
            frm.NewTitleFromPrevious(selectedTitle.ID, TitleActionTypes.Transfer)
            frm.MdiParent = MainForm
            frm.Show()
            Cursor = Cursors.Default
        Else
            modMain.InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Same rights check and form flow as Transfer, but with the Duplicate action and no lien
    ''' check.
    ''' </summary>
    Private Sub DuplicateTitleMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateTitleMenuItem.Click
        If modMain.CurrentUser.HasRights("tl_add") AndAlso modMain.CurrentUser.HasRights("tl_edit") Then
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            Cursor = Cursors.WaitCursor
            Dim frm As New TitleForm
            frm.NewTitleFromPrevious(selectedTitle.ID, TitleActionTypes.Duplicate)
            frm.MdiParent = MainForm
            frm.Show()
            Cursor = Cursors.Default
        Else
            modMain.InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Same as Duplicate, but seeded with the InLieuOf action.
    ''' </summary>
    Private Sub InLieuOfTitleMenuItem_Click(sender As Object, e As EventArgs) Handles InLieuOfTitleMenuItem.Click
        If modMain.CurrentUser.HasRights("tl_add") AndAlso modMain.CurrentUser.HasRights("tl_edit") Then
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            Cursor = Cursors.WaitCursor
            Dim frm As New TitleForm
            frm.NewTitleFromPrevious(selectedTitle.ID, TitleActionTypes.InLieuOf)
            frm.MdiParent = MainForm
            frm.Show()
            Cursor = Cursors.Default
        Else
            modMain.InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' The dialog is shown only when Cancelled is False or has no value.
    ''' </summary>
    Private Sub CancelTitleMenuItem_Click(sender As Object, e As EventArgs) Handles CancelTitleMenuItem.Click
        If CanCancelTitles Then
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            selectedTitle.ObjectState = CSA.Titles.Domain.DomainObjectStates.Modified
            ' A title with Cancelled set to True gets the already-cancelled message instead.
            If selectedTitle.Cancelled.HasFalseOrNullValue Then
                Dim frm As New TitleCancelForm
                If frm.ShowDialog() = DialogResult.OK Then
                    ' The title is reloaded by ID through a new repository, and that copy is
                    ' cancelled and saved. The grid row is not saved directly.
                    Dim rep As New CSA.Titles.Data.Repository
                    Dim repTitle As CSA.Titles.Domain.Title = rep.Titles.GetByID(selectedTitle.ID)
                    rep.Titles.CancelTitle(repTitle, frm.SelectedCancelDateTime, frm.CancelReasonText.Text)
                    rep.Titles.Save(repTitle)
                    ' Setting Cancelled on the bound row makes the next ShowGridMenu show
                    ' Reactivate instead of Cancel without a new search.
                    selectedTitle.Cancelled = True
                End If
            Else
                MessageBox.Show("Title has already been cancelled.", "Cancel Title", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            modMain.InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Shown modally with this form as owner.
    ''' </summary>
    Private Sub TitlesExportLink_Click(sender As Object, e As EventArgs) Handles TitlesExportLink.Click
        Dim frm As New TitleExportForm
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Reloads the workflow only while the workflow pane is selected and a task node is chosen. Val
    ''' reads the leading number from the node's Tag, so "12" gives 12 and a non-numeric tag gives
    ''' 0.
    ''' </summary>
    Private Sub cboWorkflowFilterDept_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboWorkflowFilterDept.SelectedIndexChanged
        If navBar.SelectedPane.Tag = "workflow" Then
            If tvwWorkflowTasks.SelectedNode IsNot Nothing Then
                Dim SelectedTask As Integer = Val(tvwWorkflowTasks.SelectedNode.Tag)
                LoadWorkflow(SelectedTask)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CancelTitleMenuItem_Click. It needs no dialog and acts only when Cancelled is True,
    ''' reloading, reactivating and saving the repository copy before clearing the flag on the grid
    ''' row.
    ''' </summary>
    Private Sub ReActivateMenuItem_Click(sender As Object, e As EventArgs) Handles ReActivateMenuItem.Click
        If CanReactivateTitles Then
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(gvTitles.GetSelectedRows()(0)), CSA.Titles.Domain.Title)
            selectedTitle.ObjectState = CSA.Titles.Domain.DomainObjectStates.Modified
            If selectedTitle.Cancelled.HasTrueValue Then
                Dim rep As New CSA.Titles.Data.Repository
                Dim repTitle As CSA.Titles.Domain.Title = rep.Titles.GetByID(selectedTitle.ID)
                rep.Titles.ReactivateTitle(repTitle)
                rep.Titles.Save(repTitle)
                selectedTitle.Cancelled = False
            Else
                MessageBox.Show("Title has already been reactivated.", "Reactivate Title", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            modMain.InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Focuses the row under the right-click and sets which title actions are visible before the
    ''' grid menu appears.
    ''' </summary>
    Private Sub gvTitles_ShowGridMenu(sender As Object, e As GridMenuEventArgs) Handles gvTitles.ShowGridMenu
        Dim view As GridView = DirectCast(sender, GridView)
        Dim Info As GridHitInfo = view.CalcHitInfo(e.Point)
        If Info.InRow Then
            view.FocusedRowHandle = Info.RowHandle
            Dim selectedTitle As CSA.Titles.Domain.Title = DirectCast(gvTitles.GetRow(Info.RowHandle), CSA.Titles.Domain.Title)
            If selectedTitle IsNot Nothing Then
                ' A cancelled title hides Cancel, Transfer, In Lieu Of and Duplicate. Reactivate
                ' is shown only when the user may reactivate titles.
                If selectedTitle.Cancelled = True Then
                    CancelTitleMenuItem.Visible = False
                    TransferTitleMenuItem.Visible = False
                    InLieuOfTitleMenuItem.Visible = False
                    DuplicateTitleMenuItem.Visible = False
                    If CanReactivateTitles Then ReActivateMenuItem.Visible = True
                Else
                    ' An active title shows the three create actions. Cancel is shown only when
                    ' the user may cancel titles.
                    If CanCancelTitles Then CancelTitleMenuItem.Visible = True
                    ReActivateMenuItem.Visible = False
                    TransferTitleMenuItem.Visible = True
                    InLieuOfTitleMenuItem.Visible = True
                    DuplicateTitleMenuItem.Visible = True
                End If
            End If
        End If
    End Sub

#End Region

#Region "EntrySet Menu"

    ''' <summary>
    ''' Same Height-based toggle as the title and birth and death search buttons.
    ''' </summary>
    Private Sub ReceiptSearchButton_Click(sender As Object, e As EventArgs) Handles ReceiptSearchButton.Click
        If ReceiptSearchControl.Height > 0 Then
            ReceiptSearchControl.CollapseBar()
        Else
            ReceiptSearchControl.ShowBar()
            ReceiptsGridSelectorTreeView.SelectedNode = Nothing
            headReceipts.Text = "Receipt Search"
        End If
    End Sub

    ''' <summary>
    ''' The criteria are read from the search control itself, since the event carries only the
    ''' result list.
    ''' </summary>
    Private Sub ReceiptSearchControl_FoundReceipts(receipts As List(Of ReceiptSearchResults)) Handles ReceiptSearchControl.FoundReceipts
        ReceiptsGridSelectorTreeView.SelectedNode = Nothing

        ReceiptCriteria = ReceiptSearchControl.ReceiptCriteria
        LoadReceipts(receipts)
    End Sub

#End Region

#Region "Receipt(s) Grid"

    ''' <summary>
    ''' Binds the receipt results, attaches the detail view and sets the count and header. It also
    ''' hides both the info bar and the searching overlay.
    ''' </summary>
    Private Sub LoadReceipts(receipts As List(Of ReceiptSearchResults))
        gcReceipts.DataSource = receipts

        ' The level name must match the detail relation the bound rows expose, or
        ' ReceiptItemsGridView shows no child rows.
        gcReceipts.LevelTree.Nodes.Add("SearchDocuments", ReceiptItemsGridView)
        ' Same wording rule as the titles count: 1 gives "Found 1 receipt" and 2 gives "Found 2
        ' receipts".
        ReceiptCountLabel.Text = If(receipts.Count <= 0, "No receipts found", "Found {0} receipt{1}").FormatWith(receipts.Count, If(receipts.Count = 1, "", "s"))
        pnlReceiptInfoBar.Visible = False

        FormatReceiptGrid()

        If ReceiptCriteria Is Nothing Then
            SetReceiptPaneHeader("Receipt Search")
        Else
            ' With neither date set, SearchTitle is shown as it stands. Otherwise a missing date
            ' of either kind becomes today, as in the titles header.
            If ReceiptCriteria.DateFrom Is Nothing AndAlso ReceiptCriteria.DateTo Is Nothing Then
                SetReceiptPaneHeader(ReceiptCriteria.SearchTitle)
            Else
                ' Example: DateFrom set to the first of a month with no DateTo fills {0} with that
                ' date and {1} with today.
                SetReceiptPaneHeader(String.Format(ReceiptCriteria.SearchTitle, If(ReceiptCriteria.DateFrom, Date.Today).ToShortDateString(), If(ReceiptCriteria.DateTo, Date.Today).ToShortDateString()))
            End If
        End If
        ReceiptsSearchingControl.Visible = False
    End Sub

    ''' <summary>
    ''' Expects the bound rows to expose Void, eRecorded and SortDate fields, since each column is
    ''' looked up by field name.
    ''' </summary>
    Private Sub FormatReceiptGrid()
        ' Clearing first keeps repeated loads from stacking duplicate conditions.
        ReceiptsGridView.FormatConditions.Clear()

        Dim style As New DevExpress.XtraGrid.StyleFormatCondition()
        ' The strikeout font is derived from the condition's default appearance font, keeping its
        ' family and size.
        Dim strikethru As New Font(style.Appearance.Font, FontStyle.Strikeout)

        ReceiptsGridView.FormatConditions.Add(style)
        style.Column = ReceiptsGridView.Columns("Void")
        style.Condition = DevExpress.XtraGrid.FormatConditionEnum.Equal
        style.Value1 = True
        ' Any row whose Void value equals True is drawn in maroon strikethrough across the whole
        ' row, not only in the Void cell.
        style.ApplyToRow = True
        style.Appearance.ForeColor = Color.Maroon
        style.Appearance.Font = strikethru

        bReceiptGridValid = True
        pnlReceiptInfoBar.Visible = False

        ' Both flag columns share one check-box editor.
        ReceiptsGridView.Columns("eRecorded").ColumnEdit = ReceiptGridRepositoryCheckBoxItem
        ReceiptsGridView.Columns("Void").ColumnEdit = ReceiptGridRepositoryCheckBoxItem
        ' SortDate is hidden and also removed from the customization form, so the user cannot
        ' bring it back.
        ReceiptsGridView.Columns("SortDate").OptionsColumn.ShowInCustomizationForm = False
        ReceiptsGridView.Columns("SortDate").Visible = False
        ' The eRecorded column is hidden and locked away unless the installation is licensed for
        ' "ER".
        If Not modMain.IsLicensedFor("ER") Then
            ReceiptsGridView.Columns("eRecorded").Visible = False
            ReceiptsGridView.Columns("eRecorded").OptionsColumn.ShowInCustomizationForm = False
        End If

        ' Ends the wait cursor set before the search.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Torrens Grid"

    ''' <summary>
    ''' Expands every group or detail in the Torrens grid.
    ''' </summary>
    Private Sub TorrensExpandAllButton_Click(sender As Object, e As EventArgs) Handles TorrensExpandAllButton.Click
        TorrensGridControl.ExpandAll()
    End Sub

    Private Sub TorrensExpandSearchButton_Click(sender As Object, e As EventArgs) Handles TorrensExpandSearchButton.Click
        ' The header is set whether ToggleBar opened or closed the bar.
        TorrensGridSearchControl.ToggleBar()
        headerAutoTorrens.Text = "Torrens Search"
    End Sub

    Private Sub TorrensCollapseAllButton_Click(sender As Object, e As EventArgs) Handles TorrensCollapseAllButton.Click
        TorrensGridControl.CollapseAll()
    End Sub

#End Region

#Region "Marriage License Grid"

    ''' <summary>
    ''' Expands every group or detail in the marriage license grid.
    ''' </summary>
    Private Sub MarriageLicenseExpandAllButton_Click(sender As Object, e As EventArgs) Handles MarriageLicenseExpandAllButton.Click
        MarriageLicensingGridControl.ExpandAll()
    End Sub

    Private Sub MarriageLicenseCollapseAllButton_Click(sender As Object, e As EventArgs) Handles MarriageLicenseCollapseAllButton.Click
        MarriageLicensingGridControl.CollapseAll()
    End Sub

    Private Sub MarriageLicenseSearchButton_Click(sender As Object, e As EventArgs) Handles MarriageLicenseSearchButton.Click
        ' As with Torrens, the header is written on both open and close.
        MarriageLicensingGridSearchControl.ToggleBar()
        headerMarriageLicense.Text = "Marriage License Search"
    End Sub

#End Region

#Region "Waiting Screen"

    ''' <summary>
    ''' Shows the overlay over the receipts grid while a search runs. LoadReceipts hides it again.
    ''' </summary>
    Private Sub ReceiptSearchControl_SearchStarted() Handles ReceiptSearchControl.SearchStarted
        ShowWaiting(ReceiptsSearchingControl, gcReceipts)
    End Sub

    ''' <summary>
    ''' Shows the overlay over the titles grid. TitleSearchBar_FoundTitles hides it again.
    ''' </summary>
    Private Sub TitleSearchBar_SearchStarted() Handles TitleSearchBar.SearchStarted
        ShowWaiting(TitlesSearchingControl, gridTitles)
    End Sub

    ''' <summary>
    ''' Gives the overlay a fixed 187 by 128 size, centres it across the grid and places it 125
    ''' pixels below the grid's top edge.
    ''' </summary>
    Private Sub ShowWaiting(ByRef waitingControl As SearchingOverlayControl, gridControl As Control)
        waitingControl.BringToFront()
        waitingControl.Visible = True
        waitingControl.Height = 128
        waitingControl.Width = 187
        ' The halves are Double and round to even on assignment. A grid with Left 10 and Width 600
        ' gives 10 + 300 - 93.5 = 216.5, which rounds to 216.
        waitingControl.Left = gridControl.Left + gridControl.Width / 2 - waitingControl.Width / 2
        waitingControl.Top = gridControl.Top + 125
    End Sub


#End Region

    ''' <summary>
    ''' Opens the receipt search bar and clears the saved-view selection, the same as the button's
    ''' opening branch.
    ''' </summary>
    Private Sub SearchReceiptsLinkButton_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SearchReceiptsLinkButton.LinkClicked
        ReceiptSearchControl.ShowBar()

        ReceiptsGridSelectorTreeView.SelectedNode = Nothing

        headReceipts.Text = "Receipt Search"
    End Sub

    ''' <summary>
    ''' Reruns the currently selected titles view.
    ''' </summary>
    Private Sub TitlesRefreshViewButton_Click(sender As Object, e As EventArgs) Handles TitlesRefreshViewButton.Click
        LoadSelectedTitlesView()
    End Sub

    ''' <summary>
    ''' Clicking the info label reloads the workflow grid with an empty argument.
    ''' </summary>
    Private Sub WorkflowInfoLabel_Click(sender As Object, e As EventArgs) Handles WorkflowInfoLabel.Click
        LoadWorkflowGridView("")
    End Sub

    ''' <summary>
    ''' The panes are checked in this order and the first match wins. The documents and welcome
    ''' panes open a new document search child of this form's MdiParent, while workflow and
    ''' e-recording only beep.
    ''' </summary>
    Public Sub SearchHotkeyPressed()
        If navDocuments.Visible Or navWelcome.Visible Then
            Dim frm As New frmDocSearch
            frm.MdiParent = Me.MdiParent
            frm.Show()
        ElseIf navReceipts.Visible Then
            ' While the receipt login panel is shown, the hotkey only beeps and opens no search.
            If pnlReceiptLogin.Visible Then
                Beep()
                Exit Sub
            End If

            Me.ReceiptSearchControl.ShowBar()

            ReceiptsGridSelectorTreeView.SelectedNode = Nothing

            headReceipts.Text = "Receipt Search"
        ElseIf navWorkflow.Visible Then
            Beep()
        ElseIf MarriageLicensingGridControl.Visible Then
            MarriageLicensingGridSearchControl.ShowBar()
            headerMarriageLicense.Text = "Marriage License Search"
        ElseIf TorrensGridControl.Visible Then
            TorrensGridSearchControl.ShowBar()
            headerAutoTorrens.Text = "Torrens Search"
        ElseIf navERecording.Visible Then
            Beep()
        ElseIf navTitles.Visible Then
            TitleSearchBar.ShowBar()

            tvwTitlesViews.SelectedNode = Nothing
            headerTitles.Text = "Title Search"
        End If
    End Sub

#Region "E-Recording Page"

#Region "Grid/Count Updating"

    ''' <summary>
    ''' GetRow returns Object, so DocID is resolved late-bound at run time. The sender is expected
    ''' to be a GridView.
    ''' </summary>
    Private Sub gridERecordingDocuments_DoubleClick(sender As Object, e As EventArgs) Handles gridERecordingDocuments.DoubleClick
        Cursor = Cursors.WaitCursor
        Dim view As GridView = DirectCast(sender, GridView)
        If view.SelectedRowsCount > 0 Then
            Dim document = view.GetRow(view.GetSelectedRows()(0))
            OpenDocument(document.DocID, modMain.DocOpenSource.Search, Nothing)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the documents grid, reading ReceiptID late-bound from the first selected
    ''' row.
    ''' </summary>
    Private Sub gridERecordingReceipts_DoubleClick(sender As Object, e As EventArgs) Handles gridERecordingReceipts.DoubleClick
        Cursor = Cursors.WaitCursor
        Dim view As GridView = DirectCast(sender, GridView)
        If view.SelectedRowsCount > 0 Then
            Dim receipt = view.GetRow(view.GetSelectedRows()(0))
            OpenReceipt(receipt.ReceiptID)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A Nothing notification is ignored.
    ''' </summary>
    Public Sub UpdateERecordingGridAndCounts(notification As DocuProNotificationModule.INotification)
        If notification Is Nothing Then Exit Sub
        ' The notification data is converted into a package. The cast fails for data that is not
        ' an ERecordNotificationPackage.
        Dim notificationPackage = DirectCast(DocuProNotificationModule.ERecordingNotification.ConvertData(notification.Data), DocuProNotificationModule.ERecordNotificationPackage)
        ' The package is dropped from its current pending queue, and then the pending count is
        ' refetched for the current user rather than decremented locally.
        _queueSelector.Packages.RemoveFromPendingQueue(notificationPackage.Id, notificationPackage.CurrentQueueId)
        UpdatePendingERecordingCount(ERecordingModule.Repository.Packages.RetrievePendingPackageCount(CurrentUser.UserID, Nothing))
    End Sub

#End Region

#End Region


    ''' <summary>
    ''' SetCaps is called with True on entering the password box and with False on leaving it, both
    ''' times passing _originalCapsOn, so the two calls pair up around each visit to the field.
    ''' </summary>
    Private Sub txtPassword_Enter(sender As Object, e As EventArgs) Handles txtPassword.Enter
        SetCaps(True, _originalCapsOn)
    End Sub

    Private Sub txtPassword_Leave(sender As Object, e As EventArgs) Handles txtPassword.Leave
        SetCaps(False, _originalCapsOn)
    End Sub

End Class
