' Handles the start page's event-driven views: opening eRecording packages from their grid,
' building messages when a package cannot be opened, expanding and collapsing master-detail grids,
' and turning tree-view selections into date-ranged title and receipt searches. Double-clicking an
' eRecording row either activates an open review window for that package id or loads the package,
' checks access, checks it out and opens a new MDI child. That child's FormClosing and FormClosed
' handlers later remove its package from the pending queue and dispose it. Packages that cannot be
' opened go to an error box when failed, or to a dialog whose text comes from
' BuildCheckedoutMessage, which uses GetPackageRejections for rejected packages. Title and receipt
' views share one pattern: the selected node's Tag picks a date range and caption format, then the
' matching load runs.
Imports System.Text
Imports CSA.Titles.Domain
Imports DevExpress.XtraGrid
Imports DocuPro.Data.Criteria
Imports DocuPro.ReceiptSearchControl.ReceiptSearch
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DocuPro.Repositories

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Works only on the first selected row. rowSelected is 1 or 0, and the If relies on VB
    ''' treating a nonzero Integer as True; GetSelectedRows is checked for both Nothing and an empty
    ''' array.
    ''' </summary>
    Private Sub gveRecording_DoubleClick(sender As System.Object, e As System.EventArgs) Handles gveRecording.DoubleClick
        Dim rowSelected As Integer
        rowSelected = If(gveRecording.GetSelectedRows() IsNot Nothing AndAlso gveRecording.GetSelectedRows.Length > 0, 1, 0)
        If (rowSelected) Then

            Me.Cursor = Cursors.WaitCursor
            ' The id is read from the cell's display text and converted implicitly to Integer, so
            ' the ePackageId column must display a plain number.
            Dim packageId As Integer = gveRecording.GetRowCellDisplayText(gveRecording.GetSelectedRows()(0), "ePackageId")

            Dim packageAlreadyOpen As Boolean = False
            Dim eFrm As frmeRecordingPackageReview

            Dim Parent = DirectCast(MainForm, frmMain)
            ' Scans the main form's MDI children so one package is not opened in two review
            ' windows; eFrm is set only when a match is found.
            For Each frm In Parent.MdiChildren
                If TypeOf frm Is frmeRecordingPackageReview Then
                    Dim rForm = DirectCast(frm, frmeRecordingPackageReview)
                    ' This flag is overwritten for each review form; it stays True only because
                    ' the loop exits on the first match.
                    packageAlreadyOpen = (rForm.EPackageId = packageId)

                    If packageAlreadyOpen Then
                        eFrm = DirectCast(frm, frmeRecordingPackageReview)
                        Exit For 'exit if already opened
                    End If
                End If
            Next
            If (packageAlreadyOpen) Then
                eFrm.Activate()
            Else
                ' A new review form is built only when the package is Pending and CanAccess allows
                ' it; both conditions must hold.
                Dim package = ERecordingModule.Repository.Packages.GetSinglePackageForViewing(packageId, New PRIA_Conversion.ConversionController)
                Dim IsAccessAvailable = ERecordingModule.Repository.Checkouts.CanAccess(package)
                If (package.Status.Description = ERecordingModule.TypeDefinition.StatusType.Pending AndAlso IsAccessAvailable = True) Then
                    ' ----- Convert original request if in new format -----
                    Dim converter As New PRIA_Conversion.ConversionController
                    ' Rehydration runs on the package before the form is constructed, so the
                    ' review form receives the converted request.
                    converter.ReHydrateOriginalRequest(package)

                    eFrm = New frmeRecordingPackageReview(package)
                    ' The check-out comes after the form is built and before it is shown; the
                    ' handlers attached next are what later release the package.
                    ERecordingModule.Repository.Checkouts.CheckOut(package)
                    ' Each form gets its own handlers, and eRecordingClosed removes them with the
                    ' same AddressOf targets.
                    AddHandler eFrm.FormClosing, AddressOf eRecordingClosing
                    AddHandler eFrm.FormClosed, AddressOf eRecordingClosed
                    eFrm.MdiParent = MainForm
                    eFrm.Show()
                ElseIf (package.Status.Description = ERecordingModule.TypeDefinition.StatusType.Failed) Then

                    ' Each error's Message becomes its own line under the heading; an empty Errors
                    ' list shows only the heading.
                    Dim message = String.Format("The package contains errors: {0} {1}", Environment.NewLine, String.Join(Environment.NewLine, ConvertErrors(package.Status.Errors)))
                    MessageBox.Show(message, "Package Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else
                    ' Reached for any other status, and also for a Pending package the user cannot
                    ' access; BuildCheckedoutMessage picks the dialog text and title.
                    Dim errorMessage = BuildCheckedoutMessage(package)
                    Dim rejectionDialog As New eRecordingRejectionDetailDialog
                    rejectionDialog.RejectionDetailsLabel.Text = errorMessage.Message
                    rejectionDialog.Text = errorMessage.Title
                    rejectionDialog.ShowDialog(Me)

                End If

            End If

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Runs while the closing form can still save, so the package is only taken out of the pending
    ''' queue held by _queueSelector here; disposal waits for eRecordingClosed.
    ''' </summary>
    Private Sub eRecordingClosing(sender As Object, e As FormClosingEventArgs)

        'form is closing so remove it from the pending queue
        _queueSelector.Packages.RemoveFromPendingQueue(CType(sender, frmeRecordingPackageReview).Package)

        'dont dispose here as it prevents you from saving in FormClosing

    End Sub

    ''' <summary>
    ''' Cleanup order matters: the package is disposed first, then both handlers are detached, then
    ''' the form is disposed. The collect, wait for finalizers, collect sequence also reclaims
    ''' objects released by finalizers during the first pass.
    ''' </summary>
    Private Sub eRecordingClosed(sender As Object, e As FormClosedEventArgs)
        CType(sender, frmeRecordingPackageReview).Package.Dispose()

        RemoveHandler CType(sender, Form).FormClosing, AddressOf eRecordingClosing
        RemoveHandler CType(sender, Form).FormClosed, AddressOf eRecordingClosed
        CType(sender, Form).Dispose()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Maps each recording error to its Message, keeping list order; an empty list gives an empty
    ''' array.
    ''' </summary>
    Private Function ConvertErrors(list As List(Of ERecordingModule.IRecordingError)) As String()
        Dim converted As New List(Of String)

        For Each recordingError In list
            converted.Add(recordingError.Message)
        Next

        Return converted.ToArray
    End Function

    ''' <summary>
    ''' Message and title pair returned by BuildCheckedoutMessage and copied into the rejection
    ''' dialog.
    ''' </summary>
    Private Structure CheckedOutMessage
        Public Message As String
        Public Title As String
    End Structure

    ''' <summary>
    ''' Starts from an "unknown reason" default and overrides it. Status 2 and 4 get fixed texts,
    ''' with rejection details added for 4. Any other status looks up who holds the check-out. If no
    ''' check-out record is found, the default message and "ePackage Checked Out" title are kept.
    ''' </summary>
    Private Function BuildCheckedoutMessage(ByVal package As ERecordingModule.IRequestPackage) As CheckedOutMessage
        Dim outMessage As New CheckedOutMessage With {
            .Message = "Unable to check out eRecorded package. Reason unknown.",
            .Title = "ePackage Checked Out"
        }

        If package.Status.Description = 2 Then 'recorded
            outMessage.Message = "This package has already been processed and was recorded into Document Pro."
            outMessage.Title = "Unable to Load ePackage"
        ElseIf package.Status.Description = 4 Then 'rejected
            outMessage.Message = String.Format("This package has already been processed and was rejected. {0}", GetPackageRejections(package))
            outMessage.Title = "Unable to Load ePackage"
        Else
            Dim checkOutInfo = ERecordingModule.Repository.Checkouts.GetCheckOutInformation(Of ERecordingModule.IRequestPackage)(package)
            If checkOutInfo IsNot Nothing Then
                ' A check-out record with no User shows "Unknown"; the workstation is printed as
                ' stored.
                outMessage.Message = String.Format("ePackage is currently checked out by {0} on {1}.", If(checkOutInfo.User IsNot Nothing, CStr(checkOutInfo.User.FullName), "Unknown"), checkOutInfo.Workstation)
            End If
        End If

        Return outMessage
    End Function

    ''' <summary>
    ''' Lists each rejected document with its instrument, grantors, grantees and reasons. Errors are
    ''' sorted by document id, and documents matching each error are sorted by Sequence. A header
    ''' block is written only when the sequence differs from the last one written, so repeated
    ''' errors for one document add reason lines only. Example: errors for ids 7, 7, 9 give document
    ''' #1 with two reasons, then document #2 with one.
    ''' </summary>
    Private Function GetPackageRejections(package As ERecordingModule.IRequestPackage) As String
        Dim rejectMessage As New StringBuilder
        'cant pass along dialog line breaks so add separately
        rejectMessage.AppendLine()
        Try
            ' Starting at -1 makes the first document always get a header, as long as no document
            ' has Sequence -1; documentCount numbers headers from 1.
            Dim documentSequence As Integer = -1 'simply did not trust the package id I was give and so created my own id.
            Dim documentCount As Integer = 0
            For Each errorMessage In package.Status.Errors.OrderBy(Function(x) x.ERecordDocumentID)

                Dim errorMsg = errorMessage 'so that I do not go crazy trying to determine which document is the parent
                'of the rejection error collection

                For Each document In package.Package.Documents.Where(Function(x) x.Id = errorMsg.ERecordDocumentID).OrderBy(Function(y) y.Sequence)
                    If (documentSequence <> document.Sequence) Then
                        documentCount = documentCount + 1
                        ' A row of 65 underscores separates one document block from the next.
                        rejectMessage.AppendLine(New String("_"c, 65))
                        rejectMessage.AppendLine()
                        rejectMessage.AppendLine(String.Format("REJECTED DOCUMENT #{0} Details:", documentCount))
                        rejectMessage.AppendLine()
                        rejectMessage.AppendLine("     Instrument:")
                        ' Any exception in the loop, including one from this lookup, ends the
                        ' listing; the catch appends its fallback line after the text already
                        ' written.
                        rejectMessage.AppendLine("          " & ERecordingModule.Repository.Instruments.FindInstrumentTypeByCode(document.InstrumentCode).Name)
                        rejectMessage.AppendLine("     Grantors:")
                        For Each grantor In document.Grantors
                            rejectMessage.AppendLine("          " & grantor.FullName)
                        Next
                        rejectMessage.AppendLine("     Grantees:")
                        For Each grantee In document.Grantees
                            rejectMessage.AppendLine("          " & grantee.FullName)
                        Next
                        rejectMessage.AppendLine("     Rejection Reasons:")
                        documentSequence = document.Sequence
                    End If
                    rejectMessage.AppendLine("          " & errorMsg.Message)
                Next
            Next
        Catch ex As Exception
            ' Text built before the failure is kept, so a partial listing can appear above this
            ' line.
            rejectMessage.AppendLine("Package details are not available.")
        End Try

        Return rejectMessage.ToString
    End Function

    ''' <summary>
    ''' Overload for the count event: a Nothing argument is ignored. Invoke runs the badge update on
    ''' the thread that owns this form and waits for it to finish.
    ''' </summary>
    Private Sub UpdatePendingERecordingCount(sender As Object, e As Utilities.Contracts.TypeEventArgs(Of Integer))
        If e IsNot Nothing Then
            Dim Parent = DirectCast(MainForm, frmMain)
            Me.Invoke(New MethodInvoker(Sub() Parent.SetERecordingBadgeCount(e.Value)))
        End If
    End Sub

    ''' <summary>
    ''' Same badge update for a count supplied directly.
    ''' </summary>
    Private Sub UpdatePendingERecordingCount(packageCount As Integer)
        Dim Parent = DirectCast(MainForm, frmMain)
        Me.Invoke(New MethodInvoker(Sub() Parent.SetERecordingBadgeCount(packageCount)))
    End Sub

    Private Sub tbbPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPreview.ItemClick
        gridDocs.ShowPreview()
    End Sub

    Private Sub tvwDocView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwDocView.AfterSelect
        ' Skips reloading documents while FormLoading is set or when no node is selected.
        If Not FormLoading AndAlso tvwDocView.SelectedNode IsNot Nothing Then
            LoadDocs()
        End If
    End Sub

    Private Sub btnExpandReceipts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpandReceipts.Click
        ExpandReceipts()
    End Sub

    Private Sub btnCollapseReceipts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapseReceipts.Click
        CollapseReceipts()
    End Sub

    ''' <summary>
    ''' Expands the "SearchDocuments" detail of every receipt row. The 1-based counter is turned
    ''' into visible indexes 0 to RowCount-1 for GetRowHandle, and BeginUpdate and EndUpdate make
    ''' the grid repaint once.
    ''' </summary>
    Private Sub ExpandReceipts()
        Me.Cursor = Cursors.WaitCursor
        ReceiptsGridView.BeginUpdate()
        If ReceiptsGridView.RowCount > 0 Then
            For loop1 As Integer = 1 To ReceiptsGridView.RowCount
                ReceiptsGridView.SetMasterRowExpanded(ReceiptsGridView.GetRowHandle((loop1 - 1)), "SearchDocuments", True)
            Next
        End If
        ReceiptsGridView.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Collapsing is done in a single grid call, so no wait cursor is set.
    ''' </summary>
    Private Sub CollapseReceipts()
        ReceiptsGridView.BeginUpdate()
        ReceiptsGridView.CollapseAllDetails()
        ReceiptsGridView.EndUpdate()
    End Sub

    Private Sub DocumentsExpandAllButton_Click(sender As Object, e As EventArgs) Handles DocumentsExpandAllButton.Click
        ExpandDocuments()
    End Sub

    Private Sub DocumentsCollapseAllButton_Click(sender As Object, e As EventArgs) Handles DocumentsCollapseAllButton.Click
        CollapseDocuments()
    End Sub

    ''' <summary>
    ''' Same expansion as the receipts grid, but no relation name is passed, so each row's default
    ''' detail is opened.
    ''' </summary>
    Private Sub ExpandDocuments()
        Me.Cursor = Cursors.WaitCursor
        gvMain.BeginUpdate()
        If gvMain.RowCount > 0 Then
            For loop1 As Integer = 1 To gvMain.RowCount
                gvMain.SetMasterRowExpanded(gvMain.GetRowHandle((loop1 - 1)), True)
            Next
        End If
        gvMain.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CollapseDocuments()
        gvMain.BeginUpdate()
        gvMain.CollapseAllDetails()
        gvMain.EndUpdate()
    End Sub

    Private Sub eRecordingCollapseAllButton_Click(sender As Object, e As EventArgs) Handles eRecordingCollapseAllButton.Click
        CollapseERecording()
    End Sub

    Private Sub eRecordingExpandAllButton_Click(sender As Object, e As EventArgs) Handles eRecordingExpandAllButton.Click
        ExpandERecording()
    End Sub

    ''' <summary>
    ''' Expands every eRecording row's default detail the same way as the documents grid.
    ''' </summary>
    Private Sub ExpandERecording()
        Me.Cursor = Cursors.WaitCursor
        gveRecording.BeginUpdate()
        If gveRecording.RowCount > 0 Then
            For loop1 As Integer = 1 To gveRecording.RowCount
                gveRecording.SetMasterRowExpanded(gveRecording.GetRowHandle((loop1 - 1)), True)
            Next
        End If
        gveRecording.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CollapseERecording()
        gveRecording.BeginUpdate()
        gveRecording.CollapseAllDetails()
        gveRecording.EndUpdate()
    End Sub

    ''' <summary>
    ''' The eRecording panel header follows whatever title the queue selector reports.
    ''' </summary>
    Private Sub eQueueSelector_DisplayChanged(title As String) Handles eQueueSelector.DisplayChanged
        headeRecording.Text = title
    End Sub

    ' Show full column header
    Private Sub gvTitles_CustomDrawColumnHeader(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.ColumnHeaderCustomDrawEventArgs) Handles gvTitles.CustomDrawColumnHeader
        ' Make Text Area a little bigger
        Dim filterButtonWidth As Integer = 16
        ' The caption area is the header width less the 16-pixel filter button and a 4-pixel
        ' margin; a 120-pixel header gets a 100-pixel caption.
        Dim captionSize As New Size(e.Info.Bounds.Width - filterButtonWidth - 4, e.Info.Bounds.Height)
        e.Info.CaptionRect = New Rectangle(e.Info.Bounds.Location, captionSize)

        ' Get FilterButton Info Arg
        For Each element As DevExpress.Utils.Drawing.DrawElementInfo In e.Info.InnerElements
            If TypeOf element.ElementInfo Is DevExpress.XtraEditors.Drawing.GridFilterButtonInfoArgs Then
                Dim filterInfo As DevExpress.XtraEditors.Drawing.GridFilterButtonInfoArgs = DirectCast(element.ElementInfo, DevExpress.XtraEditors.Drawing.GridFilterButtonInfoArgs)

                ' Make Filter Button Area a little bigger
                Dim filterSize As New Size(filterButtonWidth, filterInfo.Bounds.Height)

                ' Align the filterbutton
                Dim filterLocation As New Point(e.Info.Bounds.Right - filterButtonWidth - 4, filterInfo.Bounds.Y)
                ' The button is moved to sit just before the 4-pixel right margin, keeping its Y
                ' and height. Handled stays False, so default drawing runs with the adjusted
                ' rectangles.
                filterInfo.Bounds = New Rectangle(filterLocation, filterSize)
            End If
        Next

        ' Apply Changes
        e.Handled = False

    End Sub

    ''' <summary>
    ''' Clears and collapses the search bar. When TitleCriteria has not been set yet, it falls back
    ''' to the first node before loading.
    ''' </summary>
    Private Sub tvwTitlesViews_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwTitlesViews.AfterSelect
        TitleSearchBar.ClearForm()
        TitleSearchBar.CollapseBar()
        If TitleCriteria Is Nothing Then
            tvwTitlesViews.SelectedNode = tvwTitlesViews.Nodes(0)
        End If
        LoadSelectedTitlesView()
    End Sub

    ''' <summary>
    ''' Builds fresh TitleCriteria on each call from the selected node's Tag. Single-day views use a
    ''' caption with one placeholder and range views use two. An unmatched Tag leaves fresh criteria
    ''' with no dates. LoadTitles runs even with no node selected, using whatever TitleCriteria
    ''' already holds.
    ''' </summary>
    Friend Sub LoadSelectedTitlesView()
        If tvwTitlesViews.SelectedNode IsNot Nothing Then
            TitleCriteria = New CSA.Titles.Data.Criteria.TitleCriteria

            Dim selectedView As String = tvwTitlesViews.SelectedNode.Tag
            Select Case selectedView
                Case "Today"
                    TitleCriteria.DateFrom = Today
                    TitleCriteria.DateTo = Today
                    TitleCriteria.SearchTitle = "Today's Titles [{0}]"
                Case "Yesterday"
                    TitleCriteria.DateFrom = Today.AddDays(-1)
                    TitleCriteria.DateTo = Today.AddDays(-1)
                    TitleCriteria.SearchTitle = "Yesterday's Titles [{0}]"
                Case "ThisWeek"
                    TitleCriteria.DateFrom = Today.getBeginningOfWeek()
                    TitleCriteria.DateTo = Today.getEndOfWeek()
                    TitleCriteria.SearchTitle = "This Week's Titles [{0} to {1}]"
                Case "ThisMonth"
                    TitleCriteria.DateFrom = Today.getBeginningOfMonth()
                    TitleCriteria.DateTo = Today.getEndOfMonth()
                    TitleCriteria.SearchTitle = "This Month's Titles [{0} to {1}]"
                Case "LastWeek"
                    ' Taking the week bounds of the date seven days back covers the whole previous
                    ' week, whatever weekday today is.
                    TitleCriteria.DateFrom = Today.AddDays(-7).getBeginningOfWeek
                    TitleCriteria.DateTo = Today.AddDays(-7).getEndOfWeek
                    TitleCriteria.SearchTitle = "Last Week's Titles [{0} to {1}]"
                Case "LastMonth"
                    ' On the 31st, AddMonths(-1) clamps to the last day of a shorter previous
                    ' month, which is still in that month, so the month bounds stay correct.
                    TitleCriteria.DateFrom = Today.AddMonths(-1).getBeginningOfMonth
                    TitleCriteria.DateTo = Today.AddMonths(-1).getEndOfMonth
                    TitleCriteria.SearchTitle = "Last Month's Titles [{0} to {1}]"
                Case Else
            End Select

        End If

        LoadTitles()

    End Sub

    Private Sub ReceiptsGridSelectorTreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ReceiptsGridSelectorTreeView.AfterSelect
        Me.ReceiptSearchControl.ClearForm()
        LoadSelectedReceiptsView()
    End Sub

    ''' <summary>
    ''' Ensures ReceiptCriteria is never Nothing, even when no node is selected, and then rebuilds
    ''' it from the node's Tag. "Suspended" filters by receipt type instead of dates. An unknown Tag
    ''' falls back to the generic "Receipt Search" caption.
    ''' </summary>
    Friend Sub LoadSelectedReceiptsView()
        If ReceiptCriteria Is Nothing Then
            ReceiptCriteria = New ReceiptSearchCriteria
        End If
        If ReceiptsGridSelectorTreeView.SelectedNode IsNot Nothing Then
            ReceiptCriteria = New ReceiptSearchCriteria
            Dim selectedView As String = ReceiptsGridSelectorTreeView.SelectedNode.Tag
            Select Case selectedView
                Case "Today"
                    ReceiptCriteria.DateFrom = Today
                    ReceiptCriteria.DateTo = Today
                    ReceiptCriteria.SearchTitle = "Today's Receipts [{0}]"
                Case "Yesterday"
                    ReceiptCriteria.DateFrom = Today.AddDays(-1)
                    ReceiptCriteria.DateTo = Today.AddDays(-1)
                    ReceiptCriteria.SearchTitle = "Yesterday's Receipts [{0}]"
                Case "ThisWeek"
                    ReceiptCriteria.DateFrom = Today.getBeginningOfWeek()
                    ReceiptCriteria.DateTo = Today.getEndOfWeek()
                    ReceiptCriteria.SearchTitle = "This Week's Receipts [{0} to {1}]"
                Case "ThisMonth"
                    ReceiptCriteria.DateFrom = Today.getBeginningOfMonth()
                    ReceiptCriteria.DateTo = Today.getEndOfMonth()
                    ReceiptCriteria.SearchTitle = "This Month's Receipts [{0} to {1}]"
                Case "LastWeek"
                    ReceiptCriteria.DateFrom = Today.AddDays(-7).getBeginningOfWeek
                    ReceiptCriteria.DateTo = Today.AddDays(-7).getEndOfWeek
                    ReceiptCriteria.SearchTitle = "Last Week's Receipts [{0} to {1}]"
                Case "LastMonth"
                    ReceiptCriteria.DateFrom = Today.AddMonths(-1).getBeginningOfMonth
                    ReceiptCriteria.DateTo = Today.AddMonths(-1).getEndOfMonth
                    ReceiptCriteria.SearchTitle = "Last Month's Receipts [{0} to {1}]"
                Case "Suspended"
                    ReceiptCriteria.ReceiptType = "Suspended"
                    ReceiptCriteria.SearchTitle = "All Suspended Receipts"
                Case Else
                    ReceiptCriteria.SearchTitle = "Receipt Search"
            End Select
            ' The results are loaded before the search control is cleared, and the bar is
            ' collapsed for every named view except the generic search.
            LoadReceipts(GetResults(ReceiptCriteria))
            ReceiptSearchControl.ClearForm()

            If Not ReceiptCriteria.SearchTitle = "Receipt Search" Then ReceiptSearchControl.CollapseBar()

        End If

    End Sub

    ''' <summary>
    ''' The connection is set up once, guarded by ConnectionInitialized; the current user is also
    ''' set on that first call.
    ''' </summary>
    Private Sub InitializeTitles()
        If Not CSA.Titles.DataManager.ConnectionInitialized Then
            CSA.Titles.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
            EventManager.CurrentUser = New DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        End If
    End Sub

    ''' <summary>
    ''' Same one-time connection and user setup, applied to the birth and death data manager.
    ''' </summary>
    Private Sub InitializeBirthDeath()
        If Not Tyler.BirthAndDeath.DataManager.ConnectionInitialized Then
            Tyler.BirthAndDeath.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
            Tyler.BirthAndDeath.Domain.EventManager.CurrentUser = New Tyler.BirthAndDeath.Domain.DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        End If
    End Sub

    ''' <summary>
    ''' Order matters: the connection is initialized, the current user is refreshed on every call,
    ''' and only then is the search started with TitleCriteria.
    ''' </summary>
    Public Sub LoadTitles()
        InitializeTitles()
        EventManager.CurrentUser = New DocuProUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        TitleSearchBar.StartSearch(TitleCriteria)

    End Sub


End Class
