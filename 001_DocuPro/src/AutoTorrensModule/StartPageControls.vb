' AutoTorrensModule start-page controls: TorrensTaskControl (the navigation pane's task links),
' TorrensGridControl (the certificate list with expandable memorials, on AGridControl's saved
' layouts) and TorrensSearchControl (the search bar), written from the calls in frmStartPage
' (frmStartPage.ModulePanes.vb, .TitleMenu.vb, .Navigation.vb and the designer) and frmMain.AfterLogin.vb.
Imports AutoTorrensModule.Domain
Imports AutoTorrensModule.Model.Data

Namespace Global.AutoTorrensModule

    Public Class TorrensTaskControl
        Inherits UserControl

        ''' <summary>
        ''' Raised by each date-view link with criteria whose DateFrom and DateTo bound the view and
        ''' whose SearchTitle is a format text with {0} and {1} slots for those dates, or whose
        ''' dates are both empty for the All view.
        ''' </summary>
        Public Event SearchTorrens(ByVal criteria As TorrensSearchCriteria)
        Public Event AddNewTorrens(ByVal sender As Object, ByVal e As EventArgs)
        Public Event OpenSearch()

        Private ReadOnly _links As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        ''' <summary>
        ''' Created hidden and shown only through CanAddNew. The constructor does not place it in
        ''' the pane; LoadTorrensTaskViews puts it first, so the link's position stays fixed whether
        ''' it is visible or not.
        ''' </summary>
        Private ReadOnly _newLink As New LinkLabel With {.Text = "New Torrens Certificate", .AutoSize = True, .Margin = New Padding(8, 8, 3, 8), .Visible = False}
        Private _canAddNew As Boolean

        Public Sub New()
            Controls.Add(_links)
            ' The pane stays empty until LoadTorrensTaskViews runs; only the New link's handler is
            ' wired here, once, because that link is reused on every reload.
            AddHandler _newLink.LinkClicked, Sub() RaiseEvent AddNewTorrens(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Shows the New link (the user's at_add_torrens right).</summary>
        Public Property CanAddNew As Boolean
            Get
                Return _canAddNew
            End Get
            Set(ByVal value As Boolean)
                ' The flag and the link's visibility are set together so the getter always matches
                ' what the user sees, even before the pane is loaded.
                _canAddNew = value
                _newLink.Visible = value
            End Set
        End Property

        ''' <summary>Fills the pane with New, Search and the date views.</summary>
        Public Sub LoadTorrensTaskViews()
            ' Clearing first lets the method be called again without duplicating links. The New
            ' link survives because it is a field and is added back on the next line.
            _links.Controls.Clear()
            _links.Controls.Add(_newLink)
            AddLink("Search Certificates...", Sub() RaiseEvent OpenSearch())
            ' DayOfWeek counts from Sunday as 0, so weeks start on Sunday. On a Wednesday this
            ' subtracts 3 days, and This Week runs from that Sunday to Saturday (weekStart + 6).
            Dim weekStart = Today.AddDays(-CInt(Today.DayOfWeek))
            Dim monthStart = New Date(Today.Year, Today.Month, 1)
            AddView("Today's Certificates", Today, Today, "Today's Certificates [{0}]")
            AddView("This Week's Certificates", weekStart, weekStart.AddDays(6), "This Week's Certificates [{0} to {1}]")
            AddView("Last Week's Certificates", weekStart.AddDays(-7), weekStart.AddDays(-1), "Last Week's Certificates [{0} to {1}]")
            ' The month ends one day before the first of the next month, which handles 28-, 30-
            ' and 31-day months alike. For February in a leap year, March 1 minus one day gives
            ' February 29.
            AddView("This Month's Certificates", monthStart, monthStart.AddMonths(1).AddDays(-1), "This Month's Certificates [{0} to {1}]")
            ' Passing Nothing for both dates leaves the criteria unbounded, so this view searches
            ' with no date filter.
            AddView("All Certificates", Nothing, Nothing, "All Certificates")
        End Sub

        Private Sub AddView(ByVal caption As String, ByVal from As Date?, ByVal [to] As Date?, ByVal title As String)
            ' The lambda captures this call's parameters, so each link keeps its own range even
            ' though all links share this method.
            AddLink(caption, Sub() RaiseEvent SearchTorrens(New TorrensSearchCriteria With {.DateFrom = from, .DateTo = [to], .SearchTitle = title}))
        End Sub

        Private Sub AddLink(ByVal caption As String, ByVal action As Action)
            Dim link As New LinkLabel With {.Text = caption, .AutoSize = True, .Margin = New Padding(8, 4, 3, 4)}
            ' The handler ignores LinkClicked's sender and arguments and just runs the action
            ' passed in, which keeps every link's wiring uniform.
            AddHandler link.LinkClicked, Sub() action()
            _links.Controls.Add(link)
        End Sub
    End Class

    ''' <summary>A grid whose column layout the user can save as his default and restore.</summary>
    Public MustInherit Class AGridControl
        Inherits UserControl

        ''' <summary>
        ''' Raised with the text from GetGridLayout; the host decides where to keep it.
        ''' </summary>
        Public Event StoreGridView(ByVal layout As String)

        Protected ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .AllowUserToOrderColumns = True, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
            .BackgroundColor = SystemColors.Window, .BorderStyle = BorderStyle.None}

        Public Sub New()
            Controls.Add(Grid)
        End Sub

        ''' <summary>The layout: name:width:displayIndex:visible for each column, ';'-separated.</summary>
        Public Function GetGridLayout() As String
            ' Boolean values are written as "True" or "False", which Boolean.TryParse in
            ' LoadGridLayout reads back, so a saved layout round-trips through these two methods.
            Return String.Join(";", Grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) String.Format("{0}:{1}:{2}:{3}", c.Name, c.Width, c.DisplayIndex, c.Visible)))
        End Function

        ''' <summary>Applies a saved layout; text of another form (or none) leaves the grid as it is.</summary>
        Public Sub LoadGridLayout(ByVal layout As String)
            If String.IsNullOrEmpty(layout) Then Return
            For Each part In layout.Split(";"c)
                Dim f = part.Split(":"c)
                ' Parts that do not have four fields, or that name a column this grid does not
                ' have, are skipped rather than failing. An old layout thus still applies to the
                ' columns that remain.
                If f.Length <> 4 OrElse Not Grid.Columns.Contains(f(0)) Then Continue For
                Dim col = Grid.Columns(f(0))
                Dim width, index As Integer
                Dim visible As Boolean
                ' A width that does not parse or is zero or below keeps the current width.
                If Integer.TryParse(f(1), width) AndAlso width > 0 Then col.Width = width
                ' The index is checked against the column count because DataGridView rejects an
                ' out-of-range DisplayIndex. Setting one column's index shifts the others, so the
                ' parts are applied in their saved order.
                If Integer.TryParse(f(2), index) AndAlso index >= 0 AndAlso index < Grid.Columns.Count Then col.DisplayIndex = index
                If Boolean.TryParse(f(3), visible) Then col.Visible = visible
            Next
        End Sub

        ''' <summary>Hands the current layout to the host to store as the user's default.</summary>
        Public Sub SaveGridViewSettings()
            RaiseEvent StoreGridView(GetGridLayout())
        End Sub

        ''' <summary>Puts back the default layout and stores it as the user's.</summary>
        Public Sub RestoreGridLayout(ByVal layout As String)
            ' The columns are rebuilt before the layout is applied, so anything the layout omits
            ' falls back to ResetColumns' defaults. The result is then raised through
            ' StoreGridView as the user's new layout.
            ResetColumns()
            LoadGridLayout(layout)
            SaveGridViewSettings()
        End Sub

        ''' <summary>
        ''' Must add every column afresh, since RestoreGridLayout relies on it to undo all user
        ''' changes before a layout is reapplied.
        ''' </summary>
        Protected MustOverride Sub ResetColumns()
    End Class

    Public Class TorrensGridControl
        Inherits AGridControl

        Public Event TorrensSelected(ByVal sender As Object, ByVal e As SelectedTorrensEventArgs)
        Public Event ShowRecordedDocument(ByVal documentId As Integer)
        Public Event MemorialSelected(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer))
        Public Event SearchComplete(ByVal resultCount As Integer)

        Private _certificates As New List(Of ITorrensCertificate)
        ''' <summary>
        ''' Holds the Ids of certificates whose memorials are shown. It is not cleared by a new
        ''' search or by ClearGrid, so a certificate expanded earlier opens expanded when it appears
        ''' again.
        ''' </summary>
        Private ReadOnly _expanded As New HashSet(Of Integer)

        Public Sub New()
            ' The base constructor has already added Grid, so the columns can be built here.
            ResetColumns()
            AddHandler Grid.CellDoubleClick, AddressOf Grid_CellDoubleClick
            AddHandler Grid.CellContentClick, AddressOf Grid_CellContentClick
        End Sub

        Protected Overrides Sub ResetColumns()
            Grid.Columns.Clear()
            ' Column order must match the nine values FillGrid passes to Rows.Add: Expand, seven
            ' text columns, then Recorded.
            Grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Expand", .HeaderText = "", .Width = 22})
            ' Each entry is name|header|width, split on the next line.
            For Each c In {"Number|Certificate #|80", "Date|Date|75", "Type|Type|100", "Owner|Owner|160", "Legal|Legal|200", "Status|Status|70", "FileNumber|File #|70"}
                Dim f = c.Split("|"c)
                Grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = f(0), .HeaderText = f(1), .Width = CInt(f(2))})
            Next
            Grid.Columns.Add(New DataGridViewLinkColumn With {.Name = "Recorded", .HeaderText = "Recorded", .Width = 70})
        End Sub

        ''' <summary>Runs the search and lists the certificates; SearchComplete gives the count.</summary>
        Public Sub LoadTorrensSearch(ByVal criteria As TorrensSearchCriteria)
            Try
                ' On any exception the grid is shown empty and the error is reported.
                ' SearchComplete is still raised, with 0, so the host always hears that the search
                ' has ended.
                _certificates = Repository.Torrens.Search(criteria)
            Catch ex As Exception
                _certificates = New List(Of ITorrensCertificate)
                EventManager.RaiseApplicationError(Me, "The Torrens search failed: " & ex.Message, ex)
            End Try
            FillGrid()
            RaiseEvent SearchComplete(_certificates.Count)
        End Sub

        Public Sub ClearGrid()
            _certificates.Clear()
            FillGrid()
        End Sub

        Public Sub ExpandAll()
            For Each c In _certificates
                _expanded.Add(c.Id)
            Next
            FillGrid()
        End Sub

        Public Sub CollapseAll()
            _expanded.Clear()
            FillGrid()
        End Sub

        ''' <summary>
        ''' Rebuilds every row from _certificates and _expanded. Expanding, collapsing and clearing
        ''' all just change that state and call this method.
        ''' </summary>
        Private Sub FillGrid()
            Grid.Rows.Clear()
            For Each c In _certificates
                Dim hasMemorials = c.Memorials.Count > 0
                ' The Expand cell shows "-" when expanded, "+" when collapsed and nothing when
                ' there are no memorials. Legal has its line breaks turned into spaces and is cut
                ' to 80 characters so each row stays one line.
                Dim i = Grid.Rows.Add(If(hasMemorials, If(_expanded.Contains(c.Id), "-", "+"), ""), c.Number, c.CertificateDate.ToShortDateString, c.CertificateType,
                                      c.Owner, Strings.Left(Replace(c.Legal, vbCrLf, " "), 80), c.Status.ToString, c.FileNumber, If(c.HasRecordedDocument, "Open", ""))
                ' The certificate is kept in Tag so the click handlers can tell certificate rows
                ' from memorial rows by type.
                Grid.Rows(i).Tag = c
                If hasMemorials AndAlso _expanded.Contains(c.Id) Then
                    For Each m In c.Memorials
                        ' Memorial rows reuse the certificate columns: record date under Date,
                        ' instrument type under Type, running favor under Owner, and the document
                        ' number under Legal. The Recorded cell is empty, so these rows have no
                        ' link.
                        Dim j = Grid.Rows.Add("", "", If(m.RecordDate.HasValue, m.RecordDate.Value.ToShortDateString, ""), m.InstrumentType,
                                              m.RunningFavor, "Memorial " & m.DocumentNumber, "", "", "")
                        Grid.Rows(j).Tag = m
                        Grid.Rows(j).DefaultCellStyle.ForeColor = SystemColors.GrayText
                    Next
                End If
            Next
        End Sub

        Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            ' Memorial rows hold an ITorrensMemorial in Tag, so the cast fails and their clicks
            ' are ignored.
            Dim c = TryCast(Grid.Rows(e.RowIndex).Tag, ITorrensCertificate)
            If c Is Nothing Then Return
            ' Only a certificate with a recorded document shows "Open" in this column, so this
            ' check matches what the cell displays.
            If Grid.Columns(e.ColumnIndex).Name = "Recorded" AndAlso c.HasRecordedDocument Then
                RaiseEvent ShowRecordedDocument(c.RecordedDocumentId)
            End If
        End Sub

        Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            Dim tag = Grid.Rows(e.RowIndex).Tag
            If TypeOf tag Is ITorrensMemorial Then
                RaiseEvent MemorialSelected(Me, New TorrensEventArgs(Of Integer)(DirectCast(tag, ITorrensMemorial).Id))
            ElseIf TypeOf tag Is ITorrensCertificate Then
                Dim c = DirectCast(tag, ITorrensCertificate)
                If e.ColumnIndex >= 0 AndAlso Grid.Columns(e.ColumnIndex).Name = "Expand" Then
                    ' HashSet.Remove returns False when the Id was absent, so this one line
                    ' toggles between expanded and collapsed.
                    If Not _expanded.Remove(c.Id) Then _expanded.Add(c.Id)
                    FillGrid()
                Else
                    ' A double-click on any other cell of a certificate row opens that certificate
                    ' instead of toggling it.
                    RaiseEvent TorrensSelected(Me, New SelectedTorrensEventArgs(c))
                End If
            End If
        End Sub
    End Class

    Public Class TorrensSearchControl
        Inherits UserControl

        Public Event SearchTorrens(ByVal criteria As TorrensSearchCriteria)
        Public Event ClearResults()

        ''' <summary>
        ''' The four field rows start at y = 6 and sit 27 pixels apart, so the buttons land at y =
        ''' 114. A height of 150 leaves room for them below.
        ''' </summary>
        Private Const BarHeight As Integer = 150
        Friend ReadOnly txtNumber As New TextBox
        Friend ReadOnly txtOwner As New TextBox
        Friend ReadOnly txtFileNumber As New TextBox
        Friend ReadOnly txtDocumentNumber As New TextBox
        Friend ReadOnly txtLegal As New TextBox
        Friend ReadOnly dtpFrom As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
        Friend ReadOnly dtpTo As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
        Friend ReadOnly chkCancelled As New CheckBox With {.Text = "Include cancelled", .AutoSize = True, .Checked = True}
        Friend ReadOnly btnSearch As New Button With {.Text = "Search", .Width = 75}
        Friend ReadOnly btnClear As New Button With {.Text = "Clear", .Width = 75}

        Public Sub New()
            Dim y = 6
            For Each f In {Tuple.Create("Certificate #", CType(txtNumber, Control), "Owner", CType(txtOwner, Control)),
                           Tuple.Create("File #", CType(txtFileNumber, Control), "Document #", CType(txtDocumentNumber, Control)),
                           Tuple.Create("From", CType(dtpFrom, Control), "To", CType(dtpTo, Control)),
                           Tuple.Create("Legal", CType(txtLegal, Control), "", CType(chkCancelled, Control))}
                Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True, .Location = New Point(6, y + 3)})
                ' Labels sit at x = 6 and x = 216, with their fields at 86 and 290. Each label is
                ' 3 pixels lower so its text lines up with the field's.
                f.Item2.SetBounds(86, y, 120, 21) : Controls.Add(f.Item2)
                Controls.Add(New Label With {.Text = f.Item3, .AutoSize = True, .Location = New Point(216, y + 3)})
                f.Item4.SetBounds(290, y, 130, 21) : Controls.Add(f.Item4)
                y += 27
            Next
            btnSearch.Location = New Point(86, y) : Controls.Add(btnSearch)
            btnClear.Location = New Point(168, y) : Controls.Add(btnClear)
            ' Must run after every control has been added, because it wires only the controls
            ' present at the time, and only direct children.
            AcceptSearchOnEnter(Me)
            AddHandler btnSearch.Click, AddressOf DoSearch
            AddHandler btnClear.Click, Sub()
                                           ClearForm()
                                           RaiseEvent ClearResults()
                                       End Sub
        End Sub

        Private Sub AcceptSearchOnEnter(ByVal parent As Control)
            For Each c As Control In parent.Controls
                AddHandler c.KeyDown, Sub(s, e)
                                          ' The sender is passed on, but DoSearch ignores it and
                                          ' reads all fields itself.
                                          If e.KeyCode = Keys.Enter Then DoSearch(s, e)
                                      End Sub
            Next
        End Sub

        Private Sub DoSearch(ByVal sender As Object, ByVal e As EventArgs)
            ' Empty text boxes give empty strings, not Nothing. Dates are used only when a
            ' picker's check box is ticked, and .Date drops the time part.
            Dim criteria As New TorrensSearchCriteria With {
                .CertificateNumber = txtNumber.Text, .Owner = txtOwner.Text, .FileNumber = txtFileNumber.Text, .DocumentNumber = txtDocumentNumber.Text,
                .Legal = txtLegal.Text, .IncludeCancelled = chkCancelled.Checked,
                .DateFrom = If(dtpFrom.Checked, dtpFrom.Value.Date, New Date?), .DateTo = If(dtpTo.Checked, dtpTo.Value.Date, New Date?)}
            ' The {0} and {1} slots are used only when at least one date is given. With one date
            ' missing, that slot has no value.
            criteria.SearchTitle = If(criteria.DateFrom.HasValue OrElse criteria.DateTo.HasValue, "Torrens Search [{0} to {1}]", "Torrens Search")
            ' The button stays disabled until the host calls SearchComplete, which prevents a
            ' second search from starting while one is running.
            btnSearch.Enabled = False
            RaiseEvent SearchTorrens(criteria)
        End Sub

        Public Sub ClearForm()
            For Each t In {txtNumber, txtOwner, txtFileNumber, txtDocumentNumber, txtLegal}
                t.Clear()
            Next
            dtpFrom.Checked = False
            dtpTo.Checked = False
            ' Puts the fields back to the values the constructor gives them, including Include
            ' cancelled ticked.
            chkCancelled.Checked = True
        End Sub

        ''' <summary>The search that began here has finished.</summary>
        Public Sub SearchComplete()
            btnSearch.Enabled = True
        End Sub

        Public Sub ShowBar()
            Height = BarHeight
            txtNumber.Focus()
        End Sub

        Public Sub CollapseBar()
            Height = 0
        End Sub

        Public Sub ToggleBar()
            ' Height is the only record of whether the bar is open: 0 means collapsed, and any
            ' other height counts as shown.
            If Height > 0 Then CollapseBar() Else ShowBar()
        End Sub
    End Class

End Namespace
