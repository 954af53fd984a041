' The start page's birth and death tab builds search criteria from a preset date view, shows the
' records a search returns in a grid and opens or creates birth and death documents as MDI child
' windows. A tree node choice fills BirthDeathCriteria and then calls LoadBirthAndDeath, while the
' search bar raises SearchStarted to cover the grid with a waiting overlay and FoundBirthDeath to
' fill the grid, header and count label. BirthDeathCriteria is the state these handlers share, and
' several handlers set a wait cursor that is reset once their work ends.
Imports Tyler.BirthAndDeath.Data
Imports Tyler.BirthAndDeath.Domain
Imports Tyler.BirthAndDeath.Enums
Imports Tyler.BirthAndDeath.Service
Imports DocuPro.Import
Imports Tyler.BirthAndDeath

Partial Public Class frmStartPage
    Inherits DocuproFormTemplate

#Region "Properties"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Each node tag maps to a date range plus a title whose {0} and {1} are filled in later by the
    ''' FoundBirthDeath handler; "&amp;&amp;" is needed so the label shows a single ampersand. With
    ''' no node selected the criteria are not rebuilt, so LoadBirthAndDeath runs with the previous
    ''' ones.
    ''' </summary>
    Private Sub LoadSelectedBirthDeathView()
        If Not Me.BirthDeathSelectorTreeView.SelectedNode Is Nothing Then
            'first load the criteria then pass it on
            Me.BirthDeathCriteria = New Tyler.BirthAndDeath.SearchCriteria()
            Dim view As String = Me.BirthDeathSelectorTreeView.SelectedNode.Tag
            ' An unrecognised tag leaves both dates unset, so the header's date arguments become
            ' empty strings.
            If view = "Today" Then
                BirthDeathCriteria.RecDateFrom = Today
                BirthDeathCriteria.RecDateTo = Today
                BirthDeathCriteria.SearchTitle = "Today's Birth && Death Records [{0}]"
            ElseIf view = "Yesterday" Then
                BirthDeathCriteria.RecDateFrom = Today.AddDays(-1)
                BirthDeathCriteria.RecDateTo = Today.AddDays(-1)
                BirthDeathCriteria.SearchTitle = "Yesterday's Birth && Death Records [{0}]"
            ElseIf view = "ThisWeek" Then
                BirthDeathCriteria.RecDateFrom = Today.getBeginningOfWeek
                BirthDeathCriteria.RecDateTo = Today.getEndOfWeek
                BirthDeathCriteria.SearchTitle = "This Week's Birth && Death Records [{0} to {1}]"
            ElseIf view = "ThisMonth" Then
                BirthDeathCriteria.RecDateFrom = Today.getBeginningOfMonth
                BirthDeathCriteria.RecDateTo = Today.getEndOfMonth
                BirthDeathCriteria.SearchTitle = "This Month's Birth && Death Records [{0} to {1}]"
            ElseIf view = "LastWeek" Then
                ' Going back seven days from any day of this week lands inside the previous week,
                ' so that week's bounds are taken from that date.
                BirthDeathCriteria.RecDateFrom = Today.AddDays(-7).getBeginningOfWeek
                BirthDeathCriteria.RecDateTo = Today.AddDays(-7).getEndOfWeek
                BirthDeathCriteria.SearchTitle = "Last Week's Birth && Death Records [{0} to {1}]"
            ElseIf view = "LastMonth" Then
                ' AddMonths clamps to the end of the shorter month, for example the 31st of March
                ' becomes the 28th or 29th of February, so the result always stays inside last
                ' month.
                BirthDeathCriteria.RecDateFrom = Today.AddMonths(-1).getBeginningOfMonth
                BirthDeathCriteria.RecDateTo = Today.AddMonths(-1).getEndOfMonth
                BirthDeathCriteria.SearchTitle = "Last Month's Birth && Death Records [{0} to {1}]"
            Else
                BirthDeathCriteria.SearchTitle = "Birth && Death Records Search"
            End If
        End If
        LoadBirthAndDeath()
    End Sub

    Private Sub OpenSelectedBirthDeath()
        Me.Cursor = Cursors.WaitCursor
        ' Only the first selected row is opened, and the checks run in order: images in use, a
        ' window already open, restriction, then existence.
        If Me.BirthDeathGridView.GetSelectedRows.Count > 0 Then
            Dim bd As Tyler.BirthAndDeath.Domain.BirthAndDeath = Me.BirthDeathGridView.GetRow(Me.BirthDeathGridView.GetSelectedRows(0))
            If Not modMain.CanOpenDoc(bd.Document.DocID) Then
                MessageBox.Show("Document could not be opened because one or more images are in use.", "Open Document", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A window that already shows this DocID is brought forward instead of a second copy
            ' being opened.
            For Each frm As Form In MainForm.MdiChildren
                If frm.GetType.ToString = "DocuPro.frmDocument" Then
                    If CType(frm, frmDocument).lDocID = bd.Document.DocID Then
                        frm.Activate()
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Next

            ' Set to 1 only when the document is restricted and the user lacks the "view_res"
            ' right, which blocks the open.
            Dim intRestrYN As Integer = 0
            If modMain.IsDocRestricted(bd.Document.DocID) Then
                If Not modMain.CurrentUser.HasRights("view_res") Then
                    intRestrYN = 1
                    modMain.ShowToast("That document is restricted.", 4000)
                End If
            End If

            If intRestrYN = 0 Then
                If modMain.DocExists(bd.Document.DocID) Then
                    Dim f As New frmDocument
                    f.OpenedFrom = DocOpenSource.Grid
                    f.OpeningOwner = Me.Owner
                    f.FromWorkflow = False
                    f.OpenBirthDeathDoc(bd)
                    f.MdiParent = modMain.MainForm
                    f.Show()
                Else
                    modMain.ShowToast("Document not found.", 4000)
                End If
            End If
        End If
        ' Also reached when no row is selected, so the cursor never stays as a wait cursor.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Methods"

    Private Sub BirthDeathGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BirthDeathGrid.DoubleClick
        Me.OpenSelectedBirthDeath()
    End Sub

    ''' <summary>
    ''' Raised by the search bar once a search finishes, and it also hides the overlay that
    ''' SearchStarted showed.
    ''' </summary>
    Private Sub BirthDeathSearchBar_FoundBirthDeath(ByVal birthDeathRecords As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath), ByVal newCriteria As Tyler.BirthAndDeath.SearchCriteria) Handles BirthDeathSearchBar.FoundBirthDeath
        BirthDeathCriteria = newCriteria

        'actually set the data source
        BirthDeathGrid.DataSource = birthDeathRecords

        ' The end date shown is one day before the stored RecDateTo. Titles with only {0}, such as
        ' Today's, ignore the second argument.
        BirthDeathHeader.Text = [String].Format(BirthDeathCriteria.SearchTitle, If(BirthDeathCriteria.RecDateFrom.HasValue, BirthDeathCriteria.RecDateFrom.Value.ToShortDateString, ""), If(BirthDeathCriteria.RecDateTo.HasValue, BirthDeathCriteria.RecDateTo.Value.AddDays(-1).ToShortDateString, ""))
        ' A count of 0 gives "No records found" and ignores the arguments, 1 gives "Found 1
        ' Record" and 3 gives "Found 3 Records".
        BirthDeathCountLabel.Text = String.Format(If(birthDeathRecords.Count <= 0, "No records found", "Found {0} Record{1}"), birthDeathRecords.Count, If(birthDeathRecords.Count <> 1, "s", ""))
        BirthDeathSearchingControl.Visible = False
        ' The header above is built from the event's criteria, but after this line the field holds
        ' the bar's own criteria.
        BirthDeathCriteria = BirthDeathSearchBar.BirthDeathCriteria
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BirthDeathSearchBar_SearchStarted() Handles BirthDeathSearchBar.SearchStarted
        ShowWaiting(BirthDeathSearchingControl, BirthDeathGrid)
    End Sub

    Private Sub BirthDeathSearchBar_BarResize(ByVal height As Integer) Handles BirthDeathSearchBar.BarResize
        ' The grid docked below the bar moves as the bar opens or closes; an overlay showing over
        ' the grid moves with it.
        If BirthDeathSearchingControl.Visible Then ShowWaiting(BirthDeathSearchingControl, BirthDeathGrid)
    End Sub

    ''' <summary>
    ''' Clearing the tree selection means a later refresh keeps the criteria already in place rather
    ''' than a preset view.
    ''' </summary>
    Private Sub SearchBirthDeathLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SearchBirthDeathLinkLabel.LinkClicked
        BirthDeathSearchBar.ShowBar()
        BirthDeathSelectorTreeView.SelectedNode = Nothing
        BirthDeathHeader.Text = "Birth && Death Record Search"
    End Sub

    Private Sub BirthDeathRefreshViewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BirthDeathRefreshViewButton.Click
        LoadSelectedBirthDeathView()
    End Sub

    Private Sub NewBirthLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles NewBirthLinkLabel.LinkClicked
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the new record and document window are built.
        Application.DoEvents()
        Dim doc As Tyler.BirthAndDeath.Domain.BirthAndDeath = New Tyler.BirthAndDeath.Domain.BirthAndDeath(Tyler.BirthAndDeath.Enums.Types.Birth)
        NewBirthDeath(doc)
    End Sub

    Private Sub NewDeathLinkLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewDeathLinkLabel.Click
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim doc As Tyler.BirthAndDeath.Domain.BirthAndDeath = New Tyler.BirthAndDeath.Domain.BirthAndDeath(Tyler.BirthAndDeath.Enums.Types.Death)
        NewBirthDeath(doc)
    End Sub

    ''' <summary>
    ''' Unlike opening an existing record, the window starts in BackIndexMode.
    ''' </summary>
    Private Sub NewBirthDeath(ByRef birthDeath As Tyler.BirthAndDeath.Domain.BirthAndDeath)
        Dim f As New frmDocument
        f.BackIndexMode = True
        f.OpenedFrom = DocOpenSource.Grid
        f.OpeningOwner = Me.Owner
        f.FromWorkflow = False
        f.CreateBirthDeathDoc(birthDeath)
        f.MdiParent = modMain.MainForm
        ' CreateBirthDeathDoc can leave the form disposed, and in that case it is not shown.
        If Not f.IsDisposed Then
            f.Show()
        End If
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' TRS, City and Party are aliases that hold the same values as TRSView, CityView and
    ''' PartyView, so either name compares equal.
    ''' </summary>
    Friend Enum DocGridViewEnum As Integer
        TRSView = 0
        CityView = 1
        PartyView = 2
        TRS = TRSView
        City = CityView
        Party = PartyView
    End Enum

End Class
