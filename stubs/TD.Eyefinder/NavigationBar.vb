' Stand-in for TD.Eyefinder's NavigationBar and NavigationPane: an Outlook-style bar that shows one
' pane at a time under a header with the pane's Text, with a button per listed pane below it (the
' first ShowPanes as large buttons, the rest as small ones in the bottom row, whose menu also shows
' more or fewer large buttons). Clicking a button selects its pane, raises SelectedPaneChanged and
' the pane's Click. Written from the calls in DocuPro.

Namespace TD.Eyefinder

    ''' <summary>
    ''' One page of a NavigationBar. Only the selected pane is shown, so Visible tells whether the
    ''' pane is the one showing. Setting Visible to False takes the pane out of the bar (no button);
    ''' setting it to True puts it back. Listed False leaves it out of the buttons only.
    ''' </summary>
    Public Class NavigationPane
        Inherits Panel

        Private _listed As Boolean = True
        Private _removed As Boolean
        Private _largeImage As Image
        Friend Bar As NavigationBar
        ''' <summary>Rank of the pane's adding to the bar; buttons go from the last added to the first.</summary>
        Friend AddOrder As Integer

        ''' <summary>Drawn on the pane's button.</summary>
        Public Property LargeImage As Image
            Get
                Return _largeImage
            End Get
            Set(value As Image)
                _largeImage = value
                Changed()
            End Set
        End Property

        ''' <summary>Whether the pane has a button in the bar.</summary>
        Public Property Listed As Boolean
            Get
                Return _listed
            End Get
            Set(value As Boolean)
                _listed = value
                Changed()
            End Set
        End Property

        ''' <summary>True while the pane is the one showing; False takes the pane out of the bar.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return MyBase.Visible
            End Get
            Set(value As Boolean)
                _removed = Not value
                If Bar Is Nothing Then
                    MyBase.Visible = value
                Else
                    Bar.PaneStateChanged(Me)
                End If
            End Set
        End Property

        ''' <summary>Whether the pane is in the bar at all (not taken out by Visible = False).</summary>
        Friend ReadOnly Property InBar As Boolean
            Get
                Return Not _removed
            End Get
        End Property

        ''' <summary>Shows or hides the pane's content; only the bar calls it.</summary>
        Friend Sub ShowContent(value As Boolean)
            MyBase.Visible = value
        End Sub

        Friend Sub PerformClick()
            OnClick(EventArgs.Empty)
        End Sub

        Private Sub Changed()
            If Bar IsNot Nothing Then Bar.PaneStateChanged(Me)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Changed()
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            Changed()
        End Sub
    End Class

    ''' <summary>
    ''' Holds NavigationPanes (Controls.Add) and shows the SelectedPane. Buttons follow the panes'
    ''' order from the last added to the first, as the designer writes them.
    ''' </summary>
    Public Class NavigationBar
        Inherits Control

        Private Const OverflowHeight As Integer = 28
        Private Const SmallButtonWidth As Integer = 26
        Private Const MenuButtonWidth As Integer = 18

        Private _selected As NavigationPane
        Private _showPanes As Integer = 5
        Private _headerFont As Font
        Private _paneFont As Font
        Private _hot As Object
        Private ReadOnly _menu As New ContextMenuStrip

        ''' <summary>Raised after SelectedPane changes.</summary>
        Public Event SelectedPaneChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Control
        End Sub

        ''' <summary>The pane showing. Setting it shows that pane, hides the others and raises SelectedPaneChanged.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SelectedPane As NavigationPane
            Get
                Return _selected
            End Get
            Set(value As NavigationPane)
                If value Is _selected Then Return
                _selected = value
                For Each pane As NavigationPane In Panes()
                    If pane IsNot value Then pane.ShowContent(False)
                Next
                If value IsNot Nothing Then
                    value.ShowContent(True)
                    value.BringToFront()
                End If
                PerformLayout()
                Invalidate()
                OnSelectedPaneChanged(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>How many listed panes get a large button; the rest go to the bottom row.</summary>
        Public Property ShowPanes As Integer
            Get
                Return _showPanes
            End Get
            Set(value As Integer)
                _showPanes = Math.Max(0, value)
                PerformLayout()
                Invalidate()
            End Set
        End Property

        ''' <summary>Font of the header naming the selected pane.</summary>
        Public Property HeaderFont As Font
            Get
                Return If(_headerFont, Font)
            End Get
            Set(value As Font)
                _headerFont = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        ''' <summary>Font of the pane buttons.</summary>
        Public Property PaneFont As Font
            Get
                Return If(_paneFont, Font)
            End Get
            Set(value As Font)
                _paneFont = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        ''' <summary>Set by the designer; only changes the looks of the bottom row.</summary>
        Public Property DrawActionsButton As Boolean

        Protected Overridable Sub OnSelectedPaneChanged(e As EventArgs)
            RaiseEvent SelectedPaneChanged(Me, e)
        End Sub

        ' ---- panes ----

        ''' <summary>The panes in button order: the last added first.</summary>
        Private Function Panes() As List(Of NavigationPane)
            Dim result As New List(Of NavigationPane)
            For Each control As Control In Controls
                Dim pane As NavigationPane = TryCast(control, NavigationPane)
                If pane IsNot Nothing Then result.Add(pane)
            Next
            ' Controls keeps z-order, which BringToFront changes, so the order of adding is kept apart.
            result.Sort(Function(a, b) b.AddOrder.CompareTo(a.AddOrder))
            Return result
        End Function

        Private Function ListedPanes() As List(Of NavigationPane)
            Return Panes().FindAll(Function(p) p.Listed AndAlso p.InBar)
        End Function

        Private _added As Integer

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim pane As NavigationPane = TryCast(e.Control, NavigationPane)
            If pane Is Nothing Then Return
            pane.Bar = Me
            _added += 1
            pane.AddOrder = _added
            pane.ShowContent(pane Is _selected)
            PerformLayout()
            Invalidate()
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim pane As NavigationPane = TryCast(e.Control, NavigationPane)
            If pane Is Nothing Then Return
            pane.Bar = Nothing
            If pane Is _selected Then SelectedPane = FirstAvailable()
            Invalidate()
        End Sub

        Private Function FirstAvailable() As NavigationPane
            For Each pane As NavigationPane In Panes()
                If pane.InBar AndAlso pane.Enabled Then Return pane
            Next
            Return Nothing
        End Function

        ''' <summary>A pane's Text, image, Listed, Enabled or Visible changed.</summary>
        Friend Sub PaneStateChanged(pane As NavigationPane)
            If pane.InBar Then
                pane.ShowContent(pane Is _selected)
            ElseIf pane Is _selected Then
                pane.ShowContent(False)
                SelectedPane = FirstAvailable()
            Else
                pane.ShowContent(False)
            End If
            PerformLayout()
            Invalidate()
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If _selected Is Nothing Then SelectedPane = FirstAvailable()
        End Sub

        ' ---- layout ----

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return HeaderFont.Height + 8
            End Get
        End Property

        Private ReadOnly Property ButtonHeight As Integer
            Get
                Return Math.Max(32, PaneFont.Height + 16)
            End Get
        End Property

        ''' <summary>The large buttons, the small ones and the content area for the current size.</summary>
        Private Sub Arrange(ByRef large As List(Of KeyValuePair(Of NavigationPane, Rectangle)),
                            ByRef small As List(Of KeyValuePair(Of NavigationPane, Rectangle)),
                            ByRef content As Rectangle, ByRef menuButton As Rectangle)
            large = New List(Of KeyValuePair(Of NavigationPane, Rectangle))
            small = New List(Of KeyValuePair(Of NavigationPane, Rectangle))
            Dim listed As List(Of NavigationPane) = ListedPanes()
            Dim area As Rectangle = ClientRectangle
            Dim overflowTop As Integer = area.Bottom - OverflowHeight
            ' Large buttons never leave the content area less than a header's height.
            Dim room As Integer = Math.Max(0, (overflowTop - HeaderHeight * 2) \ ButtonHeight)
            Dim count As Integer = Math.Min(Math.Min(_showPanes, listed.Count), room)
            Dim top As Integer = overflowTop - count * ButtonHeight
            For index As Integer = 0 To count - 1
                large.Add(New KeyValuePair(Of NavigationPane, Rectangle)(listed(index),
                          New Rectangle(area.Left, top + index * ButtonHeight, area.Width, ButtonHeight)))
            Next
            menuButton = New Rectangle(area.Right - MenuButtonWidth, overflowTop, MenuButtonWidth, OverflowHeight)
            Dim x As Integer = area.Right - MenuButtonWidth - SmallButtonWidth
            For index As Integer = listed.Count - 1 To count Step -1
                If x < area.Left Then Exit For
                small.Insert(0, New KeyValuePair(Of NavigationPane, Rectangle)(listed(index),
                             New Rectangle(x, overflowTop, SmallButtonWidth, OverflowHeight)))
                x -= SmallButtonWidth
            Next
            content = Rectangle.FromLTRB(area.Left + 1, area.Top + HeaderHeight, area.Right - 1, Math.Max(area.Top + HeaderHeight, top))
        End Sub

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim large As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim small As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim content As Rectangle, menuButton As Rectangle
            Arrange(large, small, content, menuButton)
            If _selected IsNot Nothing Then _selected.Bounds = content
        End Sub

        ' ---- painting ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim large As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim small As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim content As Rectangle, menuButton As Rectangle
            Arrange(large, small, content, menuButton)

            Dim header As New Rectangle(0, 0, Width, HeaderHeight)
            Using brush As New Drawing2D.LinearGradientBrush(header, Color.FromArgb(89, 135, 214), Color.FromArgb(0, 45, 150), Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(brush, header)
            End Using
            Dim title As String = If(_selected Is Nothing, Text, _selected.Text)
            TextRenderer.DrawText(g, title, HeaderFont, Rectangle.Inflate(header, -4, 0), Color.White,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)

            For Each entry As KeyValuePair(Of NavigationPane, Rectangle) In large
                DrawButton(g, entry.Key, entry.Value, True)
            Next
            Dim overflow As New Rectangle(0, Height - OverflowHeight, Width, OverflowHeight)
            Using brush As New Drawing2D.LinearGradientBrush(overflow, Color.FromArgb(227, 239, 255), Color.FromArgb(173, 209, 255), Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(brush, overflow)
            End Using
            For Each entry As KeyValuePair(Of NavigationPane, Rectangle) In small
                DrawButton(g, entry.Key, entry.Value, False)
            Next
            TextRenderer.DrawText(g, "»", Font, menuButton, Color.FromArgb(21, 66, 139),
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Using pen As New Pen(Color.FromArgb(101, 147, 207))
                g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
            End Using
        End Sub

        Private Sub DrawButton(g As Graphics, pane As NavigationPane, bounds As Rectangle, large As Boolean)
            Dim top As Color = Color.FromArgb(227, 239, 255)
            Dim bottom As Color = Color.FromArgb(173, 209, 255)
            If pane Is _selected Then
                top = Color.FromArgb(255, 217, 170) : bottom = Color.FromArgb(255, 187, 110)
            ElseIf pane Is _hot AndAlso pane.Enabled Then
                top = Color.FromArgb(255, 244, 204) : bottom = Color.FromArgb(255, 215, 140)
            End If
            Using brush As New Drawing2D.LinearGradientBrush(bounds, top, bottom, Drawing2D.LinearGradientMode.Vertical)
                g.FillRectangle(brush, bounds)
            End Using
            Using pen As New Pen(Color.FromArgb(101, 147, 207))
                g.DrawLine(pen, bounds.Left, bounds.Top, bounds.Right, bounds.Top)
            End Using
            Dim textColour As Color = If(pane.Enabled, Color.FromArgb(21, 66, 139), SystemColors.GrayText)
            Dim side As Integer = Math.Min(24, bounds.Height - 8)
            If Not large Then side = Math.Min(16, bounds.Height - 8)
            Dim imageBox As New Rectangle(bounds.Left + If(large, 6, (bounds.Width - side) \ 2), bounds.Top + (bounds.Height - side) \ 2, side, side)
            If pane.LargeImage IsNot Nothing Then
                g.DrawImage(pane.LargeImage, imageBox)
            ElseIf Not large Then
                TextRenderer.DrawText(g, Left1(pane.Text), PaneFont, bounds, textColour,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
            End If
            If large Then
                Dim textBox As Rectangle = Rectangle.FromLTRB(imageBox.Right + 6, bounds.Top, bounds.Right - 2, bounds.Bottom)
                TextRenderer.DrawText(g, pane.Text, PaneFont, textBox, textColour, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
        End Sub

        Private Shared Function Left1(text As String) As String
            Dim plain As String = If(text, "").Replace("&", "").Trim()
            If plain = "" Then Return ""
            Return plain.Substring(0, 1)
        End Function

        ' ---- mouse ----

        Private Function HitTest(location As Point) As Object
            Dim large As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim small As List(Of KeyValuePair(Of NavigationPane, Rectangle)) = Nothing
            Dim content As Rectangle, menuButton As Rectangle
            Arrange(large, small, content, menuButton)
            For Each entry As KeyValuePair(Of NavigationPane, Rectangle) In large
                If entry.Value.Contains(location) Then Return entry.Key
            Next
            For Each entry As KeyValuePair(Of NavigationPane, Rectangle) In small
                If entry.Value.Contains(location) Then Return entry.Key
            Next
            If menuButton.Contains(location) Then Return _menu
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit As Object = HitTest(e.Location)
            If hit IsNot _hot Then
                _hot = hit
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _hot = Nothing
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim hit As Object = HitTest(e.Location)
            If hit Is _menu Then
                ShowMenu(e.Location)
            ElseIf TypeOf hit Is NavigationPane Then
                ChoosePane(DirectCast(hit, NavigationPane))
            End If
        End Sub

        ''' <summary>A click on a pane's button: an enabled pane is selected and gets a Click.</summary>
        Private Sub ChoosePane(pane As NavigationPane)
            If Not pane.Enabled Then Return
            SelectedPane = pane
            pane.PerformClick()
        End Sub

        Private Sub ShowMenu(location As Point)
            _menu.Items.Clear()
            Dim listed As List(Of NavigationPane) = ListedPanes()
            Dim shown As Integer = Math.Min(_showPanes, listed.Count)
            Dim more As New ToolStripMenuItem("Show &More Buttons")
            more.Enabled = shown < listed.Count
            AddHandler more.Click, Sub(sender, e) ShowPanes = shown + 1
            Dim fewer As New ToolStripMenuItem("Show &Fewer Buttons")
            fewer.Enabled = shown > 0
            AddHandler fewer.Click, Sub(sender, e) ShowPanes = shown - 1
            _menu.Items.Add(more)
            _menu.Items.Add(fewer)
            If listed.Count > shown Then _menu.Items.Add(New ToolStripSeparator)
            For index As Integer = shown To listed.Count - 1
                Dim pane As NavigationPane = listed(index)
                Dim entry As New ToolStripMenuItem(pane.Text, pane.LargeImage)
                entry.Enabled = pane.Enabled
                entry.Checked = pane Is _selected
                AddHandler entry.Click, Sub(sender, e) ChoosePane(pane)
                _menu.Items.Add(entry)
            Next
            _menu.Show(Me, location)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _menu.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
