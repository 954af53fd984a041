' Stand-in for DevExpress XtraTab and XtraTabbedMdi: a tab control whose pages can be hidden, and a manager that shows an MDI
' parent's children as tabs above its client area; written from the calls in DocuPro.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    <Flags> Public Enum TabButtons
        None = 0
        Prev = 1
        [Next] = 2
        Close = 4
        [Default] = 8
    End Enum

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    ''' <summary>A tab page; PageVisible False takes its tab out of the control until set True again.</summary>
    Public Class XtraTabPage
        Inherits TabPage

        Private mVisible As Boolean = True
        Friend Owner As XtraTabControl

        Public Property PageVisible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property
    End Class

    ''' <summary>A tab control of XtraTabPages: SelectedTabPage, SelectedPageChanged, hidden pages and an optional header.</summary>
    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mAll As New List(Of XtraTabPage)
        Private mSyncing As Boolean
        Private mInit As Boolean
        Private mPrev As XtraTabPage
        Private mHeader As DefaultBoolean = DefaultBoolean.Default

        Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)

        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return mHeader
            End Get
            Set(ByVal value As DefaultBoolean)
                mHeader = value
                ' A False value keeps the header strip here, shrinking the tabs to flat buttons
                ' one pixel high, whereas DevExpress hides the tab header altogether.
                If value = DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                Else
                    Appearance = TabAppearance.Normal
                    SizeMode = TabSizeMode.Normal
                    ItemSize = New Size(0, 18)
                End If
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not mSyncing AndAlso Not mAll.Contains(p) Then
                mAll.Add(p)
                p.Owner = Me
            End If
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not mSyncing Then
                mAll.Remove(p)
                p.Owner = Nothing
            End If
        End Sub

        ''' <summary>Brings the shown tabs in line with the pages' PageVisible, keeping their order.</summary>
        Friend Sub SyncPages()
            If mInit OrElse mSyncing Then Return
            mSyncing = True
            Try
                Dim selected = SelectedTab
                Dim i = 0
                For Each p In mAll
                    If p.PageVisible Then
                        If Not TabPages.Contains(p) Then TabPages.Insert(i, p)
                        i += 1
                    ElseIf TabPages.Contains(p) Then
                        TabPages.Remove(p)
                    End If
                Next
                If selected IsNot Nothing AndAlso TabPages.Contains(selected) Then SelectedTab = selected
            Finally
                mSyncing = False
            End Try
            RaiseChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            SyncPages()
        End Sub

        Protected Overrides Sub OnCreateControl()
            SyncPages()
            MyBase.OnCreateControl()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mSyncing Then RaiseChanged()
        End Sub

        Private Sub RaiseChanged()
            Dim cur = SelectedTabPage
            If cur Is mPrev Then Return
            Dim prev = mPrev
            mPrev = cur
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, cur))
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTabbedMdi

    ''' <summary>The tab of one MDI child.</summary>
    Public Class XtraMdiTabPage
        Private mImage As Image
        Friend Manager As XtraTabbedMdiManager
        Friend Bounds As Rectangle

        Friend Sub New(ByVal manager As XtraTabbedMdiManager, ByVal child As Form)
            Me.Manager = manager
            MdiChild = child
        End Sub

        Public ReadOnly Property MdiChild As Form

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                Manager.RefreshHeader()
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return If(MdiChild Is Nothing, "", MdiChild.Text)
            End Get
        End Property
    End Class

    Public Class MdiTabPageEventArgs
        Inherits EventArgs
        Public Sub New(ByVal page As XtraMdiTabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraMdiTabPage
    End Class

    Public Class XtraTabbedMdiHitInfo
        Public Property Page As XtraMdiTabPage
    End Class

    Public Class XtraMdiTabPageCollection
        Inherits ObjectModel.Collection(Of XtraMdiTabPage)
        ''' <summary>The page of an MDI child, Nothing when the child has none.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal child As Form) As XtraMdiTabPage
            Get
                Return Me.FirstOrDefault(Function(p) p.MdiChild Is child)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Shows the MDI children of MdiParent as tabs in a header above the MDI client area: each child gets a page (PageAdded) and
    ''' fills the client area without a border; clicking a tab activates its child; the selected page follows the active child
    ''' (SelectedPageChanged); a closed child loses its page. MouseUp and CalcHitInfo use the header's coordinates.
    ''' </summary>
    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Private mParent As Form
        Private mClient As MdiClient
        Private mSelected As XtraMdiTabPage
        Private ReadOnly mHeader As New TabHeader(Me)
        Private ReadOnly mStyles As New Dictionary(Of Form, FormBorderStyle)

        Public Event PageAdded(ByVal sender As Object, ByVal e As MdiTabPageEventArgs)
        Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As EventArgs)
        Public Event MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Pages As New XtraMdiTabPageCollection
        ''' <summary>
        ''' BorderStyle and Controller are only stored, and nothing in this stub reads them; in
        ''' DevExpress they change how the tabbed MDI header is drawn.
        ''' </summary>
        Public Property BorderStyle As XtraEditors.Controls.BorderStyles
        Public Property Controller As XtraBars.BarAndDockingController
        Public Property HeaderButtons As XtraTab.TabButtons = XtraTab.TabButtons.Default

        Public ReadOnly Property SelectedPage As XtraMdiTabPage
            Get
                Return mSelected
            End Get
        End Property

        Public Property MdiParent As Form
            Get
                Return mParent
            End Get
            Set(ByVal value As Form)
                If mParent Is value Then Return
                Detach()
                mParent = value
                Attach()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Attach()
        End Sub

        ''' <summary>The page whose tab is at a point of the header.</summary>
        Public Function CalcHitInfo(ByVal pt As Point) As XtraTabbedMdiHitInfo
            Return New XtraTabbedMdiHitInfo With {.Page = Pages.FirstOrDefault(Function(p) p.Bounds.Contains(pt))}
        End Function

        Private Sub Attach()
            If mParent Is Nothing Then Return
            RemoveHandler mParent.MdiChildActivate, AddressOf Parent_MdiChildActivate
            AddHandler mParent.MdiChildActivate, AddressOf Parent_MdiChildActivate
            If mClient Is Nothing Then
                mClient = mParent.Controls.OfType(Of MdiClient).FirstOrDefault()
                If mClient Is Nothing Then Return
                AddHandler mClient.ControlAdded, AddressOf Client_ControlAdded
                AddHandler mClient.ControlRemoved, AddressOf Client_ControlRemoved
            End If
            If mHeader.Parent IsNot mParent Then
                mParent.Controls.Add(mHeader)
                mHeader.BringToFront()
                mClient.BringToFront()
            End If
            For Each c In mParent.MdiChildren
                AddPage(c)
            Next
            SyncSelected()
        End Sub

        Private Sub Detach()
            If mParent Is Nothing Then Return
            RemoveHandler mParent.MdiChildActivate, AddressOf Parent_MdiChildActivate
            If mClient IsNot Nothing Then
                RemoveHandler mClient.ControlAdded, AddressOf Client_ControlAdded
                RemoveHandler mClient.ControlRemoved, AddressOf Client_ControlRemoved
                mClient = Nothing
            End If
            If mHeader.Parent IsNot Nothing Then mHeader.Parent.Controls.Remove(mHeader)
            For Each p In Pages.ToList()
                RemovePage(p.MdiChild)
            Next
            mSelected = Nothing
        End Sub

        Private Sub Client_ControlAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
            Dim f = TryCast(e.Control, Form)
            If f IsNot Nothing Then AddPage(f)
        End Sub

        Private Sub Client_ControlRemoved(ByVal sender As Object, ByVal e As ControlEventArgs)
            Dim f = TryCast(e.Control, Form)
            If f IsNot Nothing Then RemovePage(f)
            SyncSelected()
        End Sub

        Private Sub Parent_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
            Dim a = mParent.ActiveMdiChild
            If a IsNot Nothing AndAlso Not a.IsDisposed Then AddPage(a)
            SyncSelected()
        End Sub

        Private Sub AddPage(ByVal f As Form)
            If Pages(f) IsNot Nothing Then Return
            Dim p As New XtraMdiTabPage(Me, f)
            Pages.Add(p)
            mStyles(f) = f.FormBorderStyle
            f.FormBorderStyle = FormBorderStyle.None
            f.WindowState = FormWindowState.Maximized
            AddHandler f.TextChanged, AddressOf Child_TextChanged
            AddHandler f.FormClosed, AddressOf Child_FormClosed
            RaiseEvent PageAdded(Me, New MdiTabPageEventArgs(p))
            RefreshHeader()
        End Sub

        Private Sub RemovePage(ByVal f As Form)
            Dim p = Pages(f)
            If p Is Nothing Then Return
            Pages.Remove(p)
            RemoveHandler f.TextChanged, AddressOf Child_TextChanged
            RemoveHandler f.FormClosed, AddressOf Child_FormClosed
            If mStyles.ContainsKey(f) Then
                If Not f.IsDisposed Then f.FormBorderStyle = mStyles(f)
                mStyles.Remove(f)
            End If
            RefreshHeader()
        End Sub

        Private Sub Child_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            RefreshHeader()
        End Sub

        Private Sub Child_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            RemovePage(DirectCast(sender, Form))
            SyncSelected()
        End Sub

        ''' <summary>Makes the active child's page the selected one, raising SelectedPageChanged when it changes.</summary>
        Private Sub SyncSelected()
            Dim a = If(mParent Is Nothing, Nothing, mParent.ActiveMdiChild)
            Dim p = If(a Is Nothing, Nothing, Pages(a))
            If p Is Nothing AndAlso mSelected IsNot Nothing AndAlso Pages.Contains(mSelected) Then p = mSelected
            If p Is mSelected Then RefreshHeader() : Return
            mSelected = p
            RefreshHeader()
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub RefreshHeader()
            mHeader.Visible = Pages.Count > 0
            mHeader.Invalidate()
        End Sub

        Friend Sub SelectPage(ByVal p As XtraMdiTabPage)
            If p Is Nothing OrElse p.MdiChild Is Nothing Then Return
            p.MdiChild.Activate()
            SyncSelected()
        End Sub

        Friend Sub OnHeaderMouseUp(ByVal e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub

        ''' <summary>The strip of tabs above the MDI client area, with a close button when HeaderButtons includes Close.</summary>
        Private Class TabHeader
            Inherits Control

            Private ReadOnly mOwner As XtraTabbedMdiManager
            Private mCloseRect As Rectangle

            Public Sub New(ByVal owner As XtraTabbedMdiManager)
                mOwner = owner
                Dock = DockStyle.Top
                Height = 24
                Visible = False
                SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            End Sub

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                Dim g = e.Graphics
                g.Clear(SystemColors.Control)
                Dim x = 2
                For Each p In mOwner.Pages
                    Dim text = p.Text
                    Dim w = TextRenderer.MeasureText(text, Font).Width + 12 + If(p.Image IsNot Nothing, 20, 0)
                    p.Bounds = New Rectangle(x, 2, w, Height - 2)
                    Dim sel = p Is mOwner.SelectedPage
                    Using b As New SolidBrush(If(sel, SystemColors.Window, SystemColors.ControlLight))
                        g.FillRectangle(b, p.Bounds)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, p.Bounds.X, p.Bounds.Y, p.Bounds.Width - 1, p.Bounds.Height - 1)
                    Dim tx = x + 6
                    If p.Image IsNot Nothing Then
                        g.DrawImage(p.Image, New Rectangle(x + 4, 4, 16, 16))
                        tx += 20
                    End If
                    TextRenderer.DrawText(g, text, Font, New Rectangle(tx, 2, w - (tx - x), Height - 2), SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
                    x += w + 2
                Next
                mCloseRect = Rectangle.Empty
                ' Close is the only HeaderButtons flag this stub draws; DevExpress also shows Prev
                ' and Next buttons for scrolling through tabs that do not fit.
                If (mOwner.HeaderButtons And XtraTab.TabButtons.Close) <> 0 AndAlso mOwner.SelectedPage IsNot Nothing Then
                    mCloseRect = New Rectangle(Width - 22, 4, 16, 16)
                    TextRenderer.DrawText(g, "x", Font, mCloseRect, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If
            End Sub

            Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
                MyBase.OnMouseDown(e)
                If e.Button = MouseButtons.Left AndAlso mCloseRect.Contains(e.Location) Then
                    mOwner.SelectedPage.MdiChild.Close()
                    Return
                End If
                Dim p = mOwner.CalcHitInfo(e.Location).Page
                If p IsNot Nothing Then mOwner.SelectPage(p)
            End Sub

            Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
                MyBase.OnMouseUp(e)
                mOwner.OnHeaderMouseUp(e)
            End Sub
        End Class
    End Class
End Namespace
