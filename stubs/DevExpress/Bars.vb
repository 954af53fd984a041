' Stand-in for DevExpress XtraBars: bars, menus and bar items shown as Windows Forms tool strips on the form that owns the
' BarManager, raising ItemClick, with shortcuts and the merging of an MDI child's bar into a bar of the parent; written from the calls in DocuPro.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    ''' <summary>
    ''' Imitates DevExpress bars with Windows Forms tool strips. Each link of a bar or container
    ''' item is turned by its item's CreateViews into tool strip items whose ViewTag points back to
    ''' that item and link, and every setter of a shown property repeats UpdateView on all of those
    ''' views. A Bar rebuilds its strip from its own links joined with the links of bars passed to
    ''' Merge, and releases the old views first so items stop updating them. The BarManager builds
    ''' the strips once it has a form and is outside BeginInit, then stacks them in one
    ''' BarDockControl per form edge. A message filter shared by all managers sends key presses to
    ''' the shortcuts of the active form and its active MDI child, and activating an MDI child
    ''' raises Merge and UnMerge.
    ''' </summary>
    Public Enum BarItemVisibility
        Always
        Never
        OnlyInRuntime
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags> Public Enum BarCanDockStyle
        None = 0
        Bottom = 16
        All = 63
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionInMenu
        CaptionGlyph
    End Enum

    <Flags> Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        PaintStyle = 4
        Width = 8
    End Enum

    ''' <summary>How an item of a merged (child) bar joins the parent bar: added, replacing or merged into the parent's item of the same caption, or removing it.</summary>
    Public Enum BarMenuMerge
        Add
        Replace
        MergeItems
        Merge
        Remove
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
        CheckDropDown
    End Enum

    Public Enum BarStaticItemSize
        None
        Content
        Spring
    End Enum

    Public Class BarShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As BarItem, ByVal link As LinkPersistInfo)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As LinkPersistInfo
    End Class

    Public Class ListItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal index As Integer)
            Me.Index = index
        End Sub
        Public ReadOnly Property Index As Integer
    End Class

    Public Class BarManagerMergeEventArgs
        Inherits EventArgs
        Public Sub New(ByVal childManager As BarManager)
            Me.ChildManager = childManager
        End Sub
        Public ReadOnly Property ChildManager As BarManager
    End Class

    ''' <summary>One link of an item in a bar, menu or popup.</summary>
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub
        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal paintStyle As BarItemPaintStyle)
            Me.New(item)
            Me.UserDefine = userDefine
            Me.PaintStyle = paintStyle
        End Sub
        ''' <summary>
        ''' mostRecentlyUsed is dropped in this stub, whereas DevExpress keeps it on the link as
        ''' MostRecentlyUsed.
        ''' </summary>
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, ByVal beginGroup As Boolean, ByVal mostRecentlyUsed As Boolean, ByVal visible As Boolean, ByVal width As Integer)
            Me.New(item, beginGroup)
            Me.UserDefine = userDefine
            Me.Caption = caption
            Me.Visible = visible
            Me.Width = width
        End Sub
        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, ByVal beginGroup As Boolean, ByVal mostRecentlyUsed As Boolean, ByVal visible As Boolean, ByVal width As Integer, ByVal glyph As Image, ByVal paintStyle As BarItemPaintStyle)
            Me.New(userDefine, item, caption, beginGroup, mostRecentlyUsed, visible, width)
            Me.Glyph = glyph
            Me.PaintStyle = paintStyle
        End Sub

        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property Width As Integer
        Public Property Glyph As Image
    End Class

    ''' <summary>A collection that tells its owner when it changes.</summary>
    Public Class NotifyingCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action
        Public Sub AddRange(ByVal values As IEnumerable(Of T))
            For Each i In values
                Items.Add(i)
            Next
            OnChanged()
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub
        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
        Private Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    Public Class LinksInfo
        Inherits NotifyingCollection(Of LinkPersistInfo)
    End Class

    ''' <summary>Where a tool strip item shows: on a bar, a main menu, a status bar or inside a drop-down.</summary>
    Friend Enum ViewPlace
        Bar
        MainMenu
        StatusBar
        DropDown
    End Enum

    ''' <summary>Ties a tool strip item back to the bar item and link it shows.</summary>
    Friend Class ViewTag
        Public Item As BarItem
        Public Link As LinkPersistInfo
        Public Place As ViewPlace
        Public Extra As IList(Of LinkPersistInfo)
        Public Index As Integer = -1
    End Class

    Friend Module BarViews
        ''' <summary>Detaches the tool strip items (and their drop-downs) from the bar items they show, then removes and disposes them
        ''' (an edit box left to the finalizer would be disposed on its thread).</summary>
        Public Sub Release(ByVal items As ToolStripItemCollection)
            Dim views = items.Cast(Of ToolStripItem).ToList()
            For Each v As ToolStripItem In views
                Dim dd = TryCast(v, ToolStripDropDownItem)
                If dd IsNot Nothing AndAlso dd.HasDropDownItems Then Release(dd.DropDownItems)
                Dim t = TryCast(v.Tag, ViewTag)
                If t IsNot Nothing AndAlso t.Item IsNot Nothing Then t.Item.Views.Remove(v)
            Next
            items.Clear()
            For Each v As ToolStripItem In views
                v.Dispose()
            Next
        End Sub

        ''' <summary>Fills a tool strip collection with the views of the given links, with separators for BeginGroup.</summary>
        Public Sub Fill(ByVal target As ToolStripItemCollection, ByVal links As IEnumerable(Of LinkPersistInfo), ByVal place As ViewPlace, Optional ByVal extras As IDictionary(Of LinkPersistInfo, IList(Of LinkPersistInfo)) = Nothing)
            For Each l In links
                If l Is Nothing OrElse l.Item Is Nothing Then Continue For
                If l.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                Dim extra As IList(Of LinkPersistInfo) = Nothing
                If extras IsNot Nothing AndAlso extras.ContainsKey(l) Then extra = extras(l)
                For Each v In l.Item.CreateViews(l, place, extra)
                    target.Add(v)
                Next
            Next
        End Sub

        Public Function StripMnemonic(ByVal s As String) As String
            Return If(s, "").Replace("&", "").Trim()
        End Function
    End Module

    ''' <summary>Base of every bar item: caption, glyph, state and the ItemClick event, shown through tool strip items.</summary>
    <DesignTimeVisible(False)> Public MustInherit Class BarItem
        Inherits Component

        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Private mGlyph As Image
        Private mHint As String = ""
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property MergeOrder As Integer
        Public Property MergeType As BarMenuMerge = BarMenuMerge.Add
        Public Property ItemShortcut As BarShortcut
        Public Property Manager As BarManager

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = If(value, "")
                UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                UpdateViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(ByVal value As BarItemVisibility)
                mVisibility = value
                UpdateViews()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return mGlyph
            End Get
            Set(ByVal value As Image)
                mGlyph = value
                UpdateViews()
            End Set
        End Property

        Public Property Hint As String
            Get
                Return mHint
            End Get
            Set(ByVal value As String)
                mHint = If(value, "")
                UpdateViews()
            End Set
        End Property

        ''' <summary>True when the item shows at run time.</summary>
        Friend ReadOnly Property IsShown As Boolean
            Get
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Clicks the item as the user would: a disabled or hidden item does nothing.</summary>
        Public Sub PerformClick()
            If Not mEnabled OrElse Not IsShown Then Return
            OnClick(Nothing)
        End Sub

        Friend Overridable Sub OnClick(ByVal link As LinkPersistInfo)
            RaiseItemClick(link)
        End Sub

        Protected Sub RaiseItemClick(ByVal link As LinkPersistInfo)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ''' <summary>The tool strip items that show this item through one link.</summary>
        Friend Overridable Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim v As ToolStripItem
            If place = ViewPlace.DropDown OrElse place = ViewPlace.MainMenu Then
                v = New ToolStripMenuItem
            Else
                v = New ToolStripButton
            End If
            Return {Register(v, link, place, extra)}
        End Function

        Friend Function Register(ByVal v As ToolStripItem, ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As ToolStripItem
            v.Tag = New ViewTag With {.Item = Me, .Link = link, .Place = place, .Extra = extra}
            AddHandler v.Click, AddressOf View_Click
            Views.Add(v)
            UpdateView(v)
            Return v
        End Function

        Private Sub View_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim t = TryCast(DirectCast(sender, ToolStripItem).Tag, ViewTag)
            If Not mEnabled Then Return
            OnViewClick(t)
        End Sub

        Friend Overridable Sub OnViewClick(ByVal t As ViewTag)
            OnClick(t.Link)
        End Sub

        Protected Sub UpdateViews()
            For Each v In Views.ToList()
                UpdateView(v)
            Next
        End Sub

        Friend Overridable Sub UpdateView(ByVal v As ToolStripItem)
            Dim t = DirectCast(v.Tag, ViewTag)
            Dim link = t.Link
            Dim text = mCaption
            If link IsNot Nothing AndAlso (link.UserDefine And BarLinkUserDefines.Caption) <> 0 AndAlso link.Caption <> "" Then text = link.Caption
            v.Text = text
            v.Enabled = mEnabled
            v.Visible = IsShown AndAlso (link Is Nothing OrElse link.Visible)
            v.ToolTipText = If(mHint <> "", mHint, BarViews.StripMnemonic(text))
            Dim img = If(link IsNot Nothing AndAlso link.Glyph IsNot Nothing, link.Glyph, mGlyph)
            v.Image = img
            If t.Place = ViewPlace.Bar Then
                Dim style = If(link Is Nothing, BarItemPaintStyle.Standard, link.PaintStyle)
                If img Is Nothing OrElse style = BarItemPaintStyle.Caption OrElse style = BarItemPaintStyle.CaptionInMenu Then
                    v.DisplayStyle = If(img Is Nothing OrElse style <> BarItemPaintStyle.Caption, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.Text)
                ElseIf style = BarItemPaintStyle.CaptionGlyph Then
                    v.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                Else
                    v.DisplayStyle = ToolStripItemDisplayStyle.Image
                End If
            Else
                v.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End If
            Dim mi = TryCast(v, ToolStripMenuItem)
            If mi IsNot Nothing AndAlso ItemShortcut IsNot Nothing AndAlso ItemShortcut.Key <> Keys.None Then
                mi.ShortcutKeyDisplayString = New KeysConverter().ConvertToString(ItemShortcut.Key)
            End If
        End Sub
    End Class

    ''' <summary>A push button or check button; a DropDown button opens its DropDownControl's links.</summary>
    Public Class BarButtonItem
        Inherits BarItem

        Private mDown As Boolean
        Private mStyle As BarButtonStyle

        Public Event DownChanged(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public Property DropDownControl As PopupMenu

        Public Property ButtonStyle As BarButtonStyle
            Get
                Return mStyle
            End Get
            Set(ByVal value As BarButtonStyle)
                mStyle = value
                UpdateViews()
            End Set
        End Property

        ''' <summary>Pressed state of a Check button; changing it raises DownChanged.</summary>
        Public Property Down As Boolean
            Get
                Return mDown
            End Get
            Set(ByVal value As Boolean)
                If mDown = value Then Return
                mDown = value
                UpdateViews()
                RaiseEvent DownChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub OnClick(ByVal link As LinkPersistInfo)
            If mStyle = BarButtonStyle.Check OrElse mStyle = BarButtonStyle.CheckDropDown Then Down = Not mDown
            RaiseItemClick(link)
        End Sub

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            If DropDownControl IsNot Nothing AndAlso (mStyle = BarButtonStyle.DropDown OrElse mStyle = BarButtonStyle.CheckDropDown) Then
                Dim v As ToolStripDropDownItem
                If place = ViewPlace.Bar Then v = New ToolStripSplitButton Else v = New ToolStripMenuItem
                Dim popup = DropDownControl
                v.DropDownItems.Add(New ToolStripSeparator)
                AddHandler v.DropDownOpening, Sub(s, e)
                                                  BarViews.Release(v.DropDownItems)
                                                  BarViews.Fill(v.DropDownItems, popup.LinksPersistInfo, ViewPlace.DropDown)
                                              End Sub
                Return {Register(v, link, place, extra)}
            End If
            Return MyBase.CreateViews(link, place, extra)
        End Function

        Friend Overrides Sub UpdateView(ByVal v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim b = TryCast(v, ToolStripButton)
            If b IsNot Nothing Then b.Checked = mDown
            Dim m = TryCast(v, ToolStripMenuItem)
            If m IsNot Nothing Then m.Checked = mDown
        End Sub
    End Class

    ''' <summary>A button whose Checked state flips on every click, raising CheckedChanged.</summary>
    Public Class BarCheckItem
        Inherits BarItem

        Private mChecked As Boolean
        Public Event CheckedChanged(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(ByVal value As Boolean)
                If mChecked = value Then Return
                mChecked = value
                UpdateViews()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Nothing))
            End Set
        End Property

        Friend Overrides Sub OnClick(ByVal link As LinkPersistInfo)
            Checked = Not mChecked
            RaiseItemClick(link)
        End Sub

        Friend Overrides Sub UpdateView(ByVal v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim b = TryCast(v, ToolStripButton)
            If b IsNot Nothing Then b.Checked = mChecked
            Dim m = TryCast(v, ToolStripMenuItem)
            If m IsNot Nothing Then m.Checked = mChecked
        End Sub
    End Class

    ''' <summary>A text (and glyph) label, a status-bar panel in a status bar; Spring fills the free width.</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public Property LeftIndent As Integer
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
        Public Property Width As Integer

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            If place = ViewPlace.DropDown Then Return MyBase.CreateViews(link, place, extra)
            Dim v As ToolStripLabel
            ' Spring has an effect here only in a status bar, because only a status label is given
            ' it, whereas DevExpress stretches a Spring item over the free space of any bar.
            If place = ViewPlace.StatusBar Then
                Dim s As New ToolStripStatusLabel
                s.Spring = (AutoSize = BarStaticItemSize.Spring)
                v = s
            Else
                v = New ToolStripLabel
            End If
            v.TextAlign = If(TextAlignment = StringAlignment.Center, ContentAlignment.MiddleCenter, If(TextAlignment = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
            If AutoSize = BarStaticItemSize.None AndAlso Width > 0 Then
                v.AutoSize = False
                v.Width = Width
            End If
            If LeftIndent > 0 Then v.Padding = New Padding(LeftIndent, 0, 0, 0)
            Return {Register(v, link, place, extra)}
        End Function

        Friend Overrides Sub UpdateView(ByVal v As ToolStripItem)
            MyBase.UpdateView(v)
            If TypeOf v Is ToolStripLabel Then v.DisplayStyle = If(Glyph Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
        End Sub
    End Class

    ''' <summary>An item that holds links of other items.</summary>
    Public MustInherit Class BarCustomContainerItem
        Inherits BarItem

        Public Sub New()
            LinksPersistInfo.Changed = Sub() OnLinksChanged()
        End Sub

        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        Protected Overridable Sub OnLinksChanged()
        End Sub
    End Class

    ''' <summary>A submenu: a drop-down of its links, built afresh (after GetItemData and Popup) each time it opens.</summary>
    Public Class BarSubItem
        Inherits BarCustomContainerItem

        Public Event Popup(ByVal sender As Object, ByVal e As EventArgs)
        Public Event GetItemData(ByVal sender As Object, ByVal e As EventArgs)

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim v As ToolStripDropDownItem
            If place = ViewPlace.Bar OrElse place = ViewPlace.StatusBar Then v = New ToolStripDropDownButton Else v = New ToolStripMenuItem
            Register(v, link, place, extra)
            FillDropDown(v, extra)
            AddHandler v.DropDownOpening, Sub(s, e)
                                              RaiseEvent GetItemData(Me, EventArgs.Empty)
                                              RaiseEvent Popup(Me, EventArgs.Empty)
                                              FillDropDown(v, extra)
                                          End Sub
            Return {v}
        End Function

        Private Sub FillDropDown(ByVal v As ToolStripDropDownItem, ByVal extra As IList(Of LinkPersistInfo))
            BarViews.Release(v.DropDownItems)
            Dim links As IEnumerable(Of LinkPersistInfo) = LinksPersistInfo
            If extra IsNot Nothing AndAlso extra.Count > 0 Then
                links = links.Concat(extra).OrderBy(Function(l) If(l.Item Is Nothing, 0, l.Item.MergeOrder)).ToList()
            End If
            BarViews.Fill(v.DropDownItems, links, ViewPlace.DropDown)
        End Sub

        Protected Overrides Sub OnLinksChanged()
            For Each v In Views.OfType(Of ToolStripDropDownItem).ToList()
                FillDropDown(v, DirectCast(v.Tag, ViewTag).Extra)
            Next
        End Sub

        Friend Overrides Sub OnViewClick(ByVal t As ViewTag)
            RaiseItemClick(t.Link)
        End Sub
    End Class

    ''' <summary>Shows its links in place, inside the menu or bar that holds it.</summary>
    Public Class BarLinkContainerItem
        Inherits BarCustomContainerItem

        ''' <summary>
        ''' The views are made once, when the holding bar or menu fills itself, and are not kept in
        ''' this item's Views. A later change to these links or to this item's Visibility therefore
        ''' shows only after that holder rebuilds, whereas DevExpress updates the container's links
        ''' in place.
        ''' </summary>
        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim col As New ToolStrip
            If IsShown Then BarViews.Fill(col.Items, LinksPersistInfo, place)
            Dim list = col.Items.Cast(Of ToolStripItem).ToList()
            col.Items.Clear()
            Return list
        End Function
    End Class

    ''' <summary>A list of strings shown as menu entries; a click raises ListItemClick with the string's index.</summary>
    Public Class BarListItem
        Inherits BarItem

        Public Event ListItemClick(ByVal sender As Object, ByVal e As ListItemClickEventArgs)

        Public ReadOnly Property Strings As New Specialized.StringCollection

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            If place = ViewPlace.DropDown Then
                Dim list As New List(Of ToolStripItem)
                If Not IsShown Then Return list
                For i = 0 To Strings.Count - 1
                    Dim v = Register(New ToolStripMenuItem, link, place, extra)
                    DirectCast(v.Tag, ViewTag).Index = i
                    v.Text = Strings(i)
                    list.Add(v)
                Next
                Return list
            End If
            Dim dd As New ToolStripDropDownButton
            Register(dd, link, place, extra)
            dd.DropDownItems.Add(New ToolStripSeparator)
            AddHandler dd.DropDownOpening, Sub(s, e)
                                               BarViews.Release(dd.DropDownItems)
                                               For Each v In CreateViews(link, ViewPlace.DropDown, extra)
                                                   dd.DropDownItems.Add(v)
                                               Next
                                           End Sub
            Return {dd}
        End Function

        Friend Overrides Sub UpdateView(ByVal v As ToolStripItem)
            Dim t = DirectCast(v.Tag, ViewTag)
            MyBase.UpdateView(v)
            If t.Index >= 0 AndAlso t.Index < Strings.Count Then v.Text = Strings(t.Index) : v.Image = Nothing
        End Sub

        Friend Overrides Sub OnViewClick(ByVal t As ViewTag)
            If t.Index < 0 Then Return
            RaiseEvent ListItemClick(Me, New ListItemClickEventArgs(t.Index))
            RaiseItemClick(t.Link)
        End Sub
    End Class

    ''' <summary>Lists the MDI children of the manager's form; a click activates the child.</summary>
    Public Class BarMdiChildrenListItem
        Inherits BarItem

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim list As New List(Of ToolStripItem)
            Dim f = If(Manager Is Nothing, Nothing, TryCast(Manager.Form, Form))
            If f Is Nothing OrElse Not IsShown Then Return list
            For Each child In f.MdiChildren
                Dim c = child
                Dim v As New ToolStripMenuItem(c.Text)
                v.Checked = (f.ActiveMdiChild Is c)
                AddHandler v.Click, Sub(s, e) c.Activate()
                list.Add(v)
            Next
            Return list
        End Function
    End Class

    ''' <summary>Lists the manager's bars; a click shows or hides a bar.</summary>
    Public Class BarToolbarsListItem
        Inherits BarItem

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim list As New List(Of ToolStripItem)
            If Manager Is Nothing OrElse Not IsShown Then Return list
            For Each b In Manager.Bars
                Dim bar = b
                Dim v As New ToolStripMenuItem(bar.Text)
                v.Checked = bar.Visible
                AddHandler v.Click, Sub(s, e) bar.Visible = Not bar.Visible
                list.Add(v)
            Next
            Return list
        End Function
    End Class

    ''' <summary>An editor on a bar: a text box, or a combo box for a RepositoryItemComboBox, holding EditValue.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private mValue As Object
        Private mSyncing As Boolean
        Public Event EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Property Edit As RepositoryItem
        Public Property Width As Integer = 100

        Public Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(mValue, value) Then Return
                mValue = value
                UpdateViews()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateViews(ByVal link As LinkPersistInfo, ByVal place As ViewPlace, ByVal extra As IList(Of LinkPersistInfo)) As IEnumerable(Of ToolStripItem)
            Dim w = If(link IsNot Nothing AndAlso link.Width > 0, link.Width, Width)
            Dim combo = TryCast(Edit, RepositoryItemComboBox)
            Dim v As ToolStripControlHost
            If combo IsNot Nothing Then
                Dim c As New ToolStripComboBox
                For Each i In combo.Items
                    c.Items.Add(i)
                Next
                If combo.TextEditStyle <> XtraEditors.Controls.TextEditStyles.Standard Then c.DropDownStyle = ComboBoxStyle.DropDownList
                AddHandler c.SelectedIndexChanged, Sub(s, e) FromView(c.SelectedItem)
                v = c
            Else
                ' Every repository item other than a combo box becomes a plain text box in this
                ' stub, whereas DevExpress hosts the editor the repository item describes, such as
                ' a spin, date or check editor.
                Dim t As New EditBox With {.Wanted = w}
                ' The value is posted as the editor's is: on Enter and on leaving the box.
                AddHandler t.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then FromView(t.Text)
                AddHandler t.Leave, Sub(s, e) FromView(t.Text)
                v = t
            End If
            v.AutoSize = False
            v.Width = w
            Register(v, link, place, extra)
            Return {v}
        End Function

        ''' <summary>A tool strip text box as wide as the item: Mono lays a hosted text box out at its preferred width only.</summary>
        Private Class EditBox
            Inherits ToolStripTextBox
            Public Wanted As Integer
            Public Overrides Function GetPreferredSize(ByVal constrainingSize As Size) As Size
                Return New Size(Wanted, MyBase.GetPreferredSize(constrainingSize).Height)
            End Function
        End Class

        Private Sub FromView(ByVal value As Object)
            If mSyncing Then Return
            EditValue = value
        End Sub

        Friend Overrides Sub UpdateView(ByVal v As ToolStripItem)
            mSyncing = True
            Try
                v.Enabled = Enabled
                Dim link = DirectCast(v.Tag, ViewTag).Link
                v.Visible = IsShown AndAlso (link Is Nothing OrElse link.Visible)
                v.ToolTipText = If(Hint <> "", Hint, Caption)
                Dim c = TryCast(v, ToolStripComboBox)
                If c IsNot Nothing Then
                    If mValue Is Nothing Then
                        c.SelectedIndex = -1
                    ElseIf c.Items.Contains(mValue) Then
                        c.SelectedItem = mValue
                    ElseIf c.DropDownStyle <> ComboBoxStyle.DropDownList Then
                        c.Text = Convert.ToString(mValue)
                    Else
                        c.Items.Add(mValue)
                        c.SelectedItem = mValue
                    End If
                Else
                    Dim s = If(mValue Is Nothing OrElse IsDBNull(mValue), "", Convert.ToString(mValue))
                    If v.Text <> s Then v.Text = s
                End If
            Finally
                mSyncing = False
            End Try
        End Sub

        Friend Overrides Sub OnViewClick(ByVal t As ViewTag)
        End Sub
    End Class

    ''' <summary>
    ''' These options are only stored in this stub and change nothing on the tool strip, whereas in
    ''' DevExpress UseWholeRow stretches the bar across its dock row and MultiLine wraps its links
    ''' onto more lines.
    ''' </summary>
    Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowRename As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    ''' <summary>A toolbar, main menu or status bar: a tool strip in the manager's dock control; Merge shows another bar's links in it until UnMerge.</summary>
    <DesignTimeVisible(False)> Public Class Bar
        Inherits Component

        Private mVisible As Boolean = True
        Private mDockStyle As BarDockStyle = BarDockStyle.Top
        Private ReadOnly mMerged As New List(Of Bar)
        Friend Strip As ToolStrip

        Public Sub New()
            LinksPersistInfo.Changed = Sub() Rebuild()
        End Sub

        Public Property Manager As BarManager
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property FloatLocation As Point
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property BarItemHorzIndent As Integer
        Public ReadOnly Property OptionsBar As New OptionsBar
        Public ReadOnly Property LinksPersistInfo As New LinksInfo

        Public Property DockStyle As BarDockStyle
            Get
                Return mDockStyle
            End Get
            Set(ByVal value As BarDockStyle)
                mDockStyle = value
                If Manager IsNot Nothing Then Manager.Relayout()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If Strip IsNot Nothing Then Strip.Visible = value
                If Manager IsNot Nothing Then Manager.Relayout()
            End Set
        End Property

        ''' <summary>Shows the links of another (child) bar in this bar, placed by their items' MergeOrder and joined by their MergeType.</summary>
        Public Sub Merge(ByVal bar As Bar)
            If bar Is Nothing OrElse bar Is Me OrElse mMerged.Contains(bar) Then Return
            mMerged.Add(bar)
            Rebuild()
        End Sub

        ''' <summary>Removes every merged bar's links.</summary>
        Public Sub UnMerge()
            mMerged.Clear()
            Rebuild()
        End Sub

        Friend ReadOnly Property Place As ViewPlace
            Get
                If Manager IsNot Nothing AndAlso Manager.MainMenu Is Me Then Return ViewPlace.MainMenu
                If Manager IsNot Nothing AndAlso Manager.StatusBar Is Me Then Return ViewPlace.StatusBar
                Return ViewPlace.Bar
            End Get
        End Property

        ''' <summary>The links shown now: own links, joined with merged ones.</summary>
        Friend Function EffectiveLinks(ByRef extras As Dictionary(Of LinkPersistInfo, IList(Of LinkPersistInfo))) As List(Of LinkPersistInfo)
            Dim result = LinksPersistInfo.Where(Function(l) l.Item IsNot Nothing).ToList()
            extras = New Dictionary(Of LinkPersistInfo, IList(Of LinkPersistInfo))
            If mMerged.Count = 0 Then Return result
            For Each b In mMerged
                For Each l In b.LinksPersistInfo
                    If l.Item Is Nothing Then Continue For
                    Dim cap = BarViews.StripMnemonic(l.Item.Caption)
                    Dim same = result.FirstOrDefault(Function(o) BarViews.StripMnemonic(o.Item.Caption) = cap AndAlso cap <> "")
                    Select Case l.Item.MergeType
                        Case BarMenuMerge.Replace
                            If same IsNot Nothing Then result.Remove(same)
                            result.Add(l)
                        Case BarMenuMerge.Remove
                            If same IsNot Nothing Then result.Remove(same)
                        Case BarMenuMerge.MergeItems, BarMenuMerge.Merge
                            Dim sub1 = If(same Is Nothing, Nothing, TryCast(same.Item, BarSubItem))
                            Dim sub2 = TryCast(l.Item, BarSubItem)
                            If sub1 IsNot Nothing AndAlso sub2 IsNot Nothing Then
                                If Not extras.ContainsKey(same) Then extras(same) = New List(Of LinkPersistInfo)
                                For Each x In sub2.LinksPersistInfo
                                    extras(same).Add(x)
                                Next
                            Else
                                result.Add(l)
                            End If
                        Case Else
                            result.Add(l)
                    End Select
                Next
            Next
            Return result.OrderBy(Function(l) l.Item.MergeOrder).ToList()
        End Function

        ''' <summary>(Re)creates the tool strip items of this bar.</summary>
        Friend Sub Rebuild()
            If Strip Is Nothing Then Return
            Strip.SuspendLayout()
            BarViews.Release(Strip.Items)
            Dim extras As Dictionary(Of LinkPersistInfo, IList(Of LinkPersistInfo)) = Nothing
            Dim links = EffectiveLinks(extras)
            BarViews.Fill(Strip.Items, links, Place, extras)
            Strip.ResumeLayout()
            If Manager IsNot Nothing Then Manager.Relayout()
        End Sub

        Friend Function CreateStrip() As ToolStrip
            Select Case Place
                Case ViewPlace.MainMenu
                    Strip = New MenuStrip
                Case ViewPlace.StatusBar
                    Strip = New StatusStrip With {.SizingGrip = False}
                Case Else
                    Strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
            End Select
            Strip.Text = Text
            Strip.Dock = System.Windows.Forms.DockStyle.None
            Strip.AutoSize = False
            Strip.Visible = mVisible
            If mDockStyle = BarDockStyle.Left OrElse mDockStyle = BarDockStyle.Right Then Strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            Rebuild()
            Return Strip
        End Function
    End Class

    Public Class Bars
        Inherits NotifyingCollection(Of Bar)
    End Class

    ''' <summary>An edge of the form on which the manager docks its bars' tool strips, one row per bar, as tall (or wide) as they need.</summary>
    Public Class BarDockControl
        Inherits Panel

        Public Sub New()
            Size = New Size(0, 0)
        End Sub

        Friend Sub ArrangeStrips(ByVal bars As IEnumerable(Of Bar))
            Dim vertical = (Dock = System.Windows.Forms.DockStyle.Left OrElse Dock = System.Windows.Forms.DockStyle.Right)
            Dim pos = 0
            ' Each bar gets a row, or a column on a side edge, of its own here, ordered by DockRow
            ' and then DockCol, whereas DevExpress places bars with the same DockRow side by side
            ' in one row.
            For Each b In bars.OrderBy(Function(x) x.DockRow).ThenBy(Function(x) x.DockCol)
                Dim s = b.Strip
                If s.Parent IsNot Me Then Controls.Add(s)
                If Not b.Visible Then s.Visible = False : Continue For
                s.Visible = True
                Dim pref = s.GetPreferredSize(Size.Empty)
                If vertical Then
                    Dim w = Math.Max(pref.Width, 24)
                    s.SetBounds(pos, 0, w, ClientSize.Height)
                    pos += w
                Else
                    Dim h = Math.Max(pref.Height, If(TypeOf s Is MenuStrip, 24, 25))
                    s.SetBounds(0, pos, ClientSize.Width, h)
                    pos += h
                End If
            Next
            If vertical Then Width = pos Else Height = pos
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            Dim vertical = (Dock = System.Windows.Forms.DockStyle.Left OrElse Dock = System.Windows.Forms.DockStyle.Right)
            For Each s In Controls.OfType(Of ToolStrip)()
                If vertical Then s.Height = ClientSize.Height Else s.Width = ClientSize.Width
            Next
        End Sub
    End Class

    Public Class BarPropertiesBar
        Public Property AllowLinkLighting As Boolean = True
    End Class

    ''' <summary>Shared look settings of bars (stored only).</summary>
    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        ''' <summary>
        ''' DevExpress applies PaintStyleName to the look of the bars whose managers use this
        ''' controller. Here it has no effect.
        ''' </summary>
        Public Property PaintStyleName As String = ""
        Public ReadOnly Property PropertiesBar As New BarPropertiesBar
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A popup menu of links; used here as the drop-down of a DropDown button.</summary>
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Property Manager As BarManager
        Public Property Name As String = ""
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Owns the bars and items of one form: builds each bar's tool strip in the dock control of its side, handles item shortcuts
    ''' while its form (or its form's active MDI child) is active, and on an MDI parent raises Merge / UnMerge as MDI children
    ''' with a manager of their own are activated and left.
    ''' </summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly AllManagers As New List(Of WeakReference)
        Private Shared FilterInstalled As Boolean
        Private mForm As Control
        Private mInit As Boolean
        Private mUpdate As Integer
        Private mBuilt As Boolean
        Private mMergedChild As BarManager

        Public Event Merge(ByVal sender As Object, ByVal e As BarManagerMergeEventArgs)
        Public Event UnMerge(ByVal sender As Object, ByVal e As BarManagerMergeEventArgs)

        Public Sub New()
            Bars.Changed = Sub() OnBarsChanged()
            Items.Changed = Sub() OnItemsChanged()
            SyncLock AllManagers
                AllManagers.RemoveAll(Function(w) Not w.IsAlive)
                AllManagers.Add(New WeakReference(Me))
                If Not FilterInstalled Then
                    FilterInstalled = True
                    Application.AddMessageFilter(New ShortcutFilter)
                End If
            End SyncLock
        End Sub

        Public ReadOnly Property Bars As New Bars
        Public ReadOnly Property Items As New NotifyingCollection(Of BarItem)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property RepositoryItems As New NotifyingCollection(Of RepositoryItem)
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer
        ''' <summary>
        ''' These three flags are only stored in this stub, whereas DevExpress uses
        ''' AllowCustomization and AllowQuickCustomization to enable its bar customization features.
        ''' </summary>
        Public Property ShowFullMenus As Boolean
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property Controller As BarAndDockingController

        ''' <summary>The form (or control) on whose edges the bars show.</summary>
        Public Property Form As Control
            Get
                Return mForm
            End Get
            Set(ByVal value As Control)
                If mForm Is value Then Return
                Dim f = TryCast(mForm, Form)
                If f IsNot Nothing Then RemoveHandler f.MdiChildActivate, AddressOf Form_MdiChildActivate
                If mForm IsNot Nothing Then RemoveHandler mForm.HandleCreated, AddressOf Form_HandleCreated
                mForm = value
                f = TryCast(mForm, Form)
                If f IsNot Nothing Then AddHandler f.MdiChildActivate, AddressOf Form_MdiChildActivate
                If mForm IsNot Nothing Then AddHandler mForm.HandleCreated, AddressOf Form_HandleCreated
                If Not mInit Then Build()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            Build()
        End Sub

        Public Sub BeginUpdate()
            mUpdate += 1
        End Sub

        Public Sub EndUpdate()
            If mUpdate > 0 Then mUpdate -= 1
            If mUpdate = 0 AndAlso mBuilt Then
                For Each b In Bars
                    b.Rebuild()
                Next
            End If
        End Sub

        Private Sub OnItemsChanged()
            For Each i In Items
                i.Manager = Me
            Next
        End Sub

        Private Sub OnBarsChanged()
            For Each b In Bars
                b.Manager = Me
            Next
            If mBuilt Then Build()
        End Sub

        Private Sub Form_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
            If Not mBuilt Then Build()
        End Sub

        ''' <summary>Creates the tool strips of all bars and places them in the dock controls.</summary>
        Private Sub Build()
            If mForm Is Nothing OrElse mInit Then Return
            OnItemsChanged()
            For Each b In Bars
                b.Manager = Me
                If b.Strip Is Nothing Then b.CreateStrip()
            Next
            mBuilt = True
            Relayout()
        End Sub

        Private Function DockControlFor(ByVal style As BarDockStyle) As BarDockControl
            Dim d As DockStyle
            Select Case style
                Case BarDockStyle.Left : d = DockStyle.Left
                Case BarDockStyle.Right : d = DockStyle.Right
                Case BarDockStyle.Bottom : d = DockStyle.Bottom
                Case Else : d = DockStyle.Top
            End Select
            Dim dc = DockControls.FirstOrDefault(Function(c) c.Dock = d)
            If dc Is Nothing Then
                dc = New BarDockControl With {.Dock = d}
                DockControls.Add(dc)
            End If
            If dc.Parent Is Nothing AndAlso mForm IsNot Nothing Then mForm.Controls.Add(dc)
            Return dc
        End Function

        ''' <summary>Places every bar's strip on its side and sizes the dock controls.</summary>
        Friend Sub Relayout()
            If Not mBuilt OrElse mForm Is Nothing Then Return
            ' A bar with DockStyle None or Standalone is docked at the top here, whereas
            ' DevExpress floats a None bar at its FloatLocation and places a Standalone bar in a
            ' standalone dock control.
            For Each grp In Bars.Where(Function(b) b.Strip IsNot Nothing).GroupBy(Function(b) If(b.DockStyle = BarDockStyle.None OrElse b.DockStyle = BarDockStyle.Standalone, BarDockStyle.Top, b.DockStyle))
                DockControlFor(grp.Key).ArrangeStrips(grp)
            Next
        End Sub

        Private Shared Function ManagerOf(ByVal f As Form) As BarManager
            If f Is Nothing Then Return Nothing
            SyncLock AllManagers
                For Each w In AllManagers
                    Dim m = TryCast(w.Target, BarManager)
                    If m IsNot Nothing AndAlso m.mForm Is f Then Return m
                Next
            End SyncLock
            Return Nothing
        End Function

        Private Sub Form_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs)
            Dim f = TryCast(mForm, Form)
            If f Is Nothing Then Return
            Dim child = f.ActiveMdiChild
            Dim childManager = If(child Is Nothing OrElse child.IsDisposed, Nothing, ManagerOf(child))
            If childManager Is mMergedChild Then Return
            If mMergedChild IsNot Nothing Then
                Dim old = mMergedChild
                mMergedChild = Nothing
                RaiseEvent UnMerge(Me, New BarManagerMergeEventArgs(old))
            End If
            If childManager IsNot Nothing Then
                mMergedChild = childManager
                RemoveHandler child.FormClosed, AddressOf MergedChild_FormClosed
                AddHandler child.FormClosed, AddressOf MergedChild_FormClosed
                RaiseEvent Merge(Me, New BarManagerMergeEventArgs(childManager))
            End If
        End Sub

        Private Sub MergedChild_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            RemoveHandler DirectCast(sender, Form).FormClosed, AddressOf MergedChild_FormClosed
            If mMergedChild Is Nothing OrElse mMergedChild.mForm IsNot sender Then Return
            Dim old = mMergedChild
            mMergedChild = Nothing
            RaiseEvent UnMerge(Me, New BarManagerMergeEventArgs(old))
        End Sub

        ''' <summary>Runs the item whose shortcut is the key, among the managers of the active form and its active MDI child.</summary>
        Friend Shared Function ProcessShortcut(ByVal key As Keys) As Boolean
            Dim active = System.Windows.Forms.Form.ActiveForm
            If active Is Nothing Then Return False
            Dim forms As New List(Of Form) From {active}
            If active.ActiveMdiChild IsNot Nothing Then forms.Insert(0, active.ActiveMdiChild)
            Dim managers As New List(Of BarManager)
            SyncLock AllManagers
                For Each w In AllManagers
                    Dim m = TryCast(w.Target, BarManager)
                    If m IsNot Nothing AndAlso m.mForm IsNot Nothing AndAlso Not m.mForm.IsDisposed AndAlso forms.Contains(m.mForm.FindForm()) Then managers.Add(m)
                Next
            End SyncLock
            For Each f In forms
                For Each m In managers.Where(Function(x) x.mForm.FindForm() Is f)
                    For Each i In m.Items
                        If i.ItemShortcut IsNot Nothing AndAlso i.ItemShortcut.Key = key AndAlso i.Enabled AndAlso i.IsShown Then
                            i.PerformClick()
                            Return True
                        End If
                    Next
                Next
            Next
            Return False
        End Function

        Private Class ShortcutFilter
            Implements IMessageFilter
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                If m.Msg <> &H100 AndAlso m.Msg <> &H104 Then Return False
                Dim key = CType(CInt(m.WParam.ToInt64() And &HFFFF), Keys)
                If key = Keys.ControlKey OrElse key = Keys.ShiftKey OrElse key = Keys.Menu Then Return False
                Return ProcessShortcut(key Or Control.ModifierKeys)
            End Function
        End Class
    End Class

End Namespace
