' Stand-in for PureComponents ActionSet navigators: the options window's page list (SimpleNavigator
' with NavigatorGroupSubitem entries), written from the calls in DocuPro. The navigator draws its
' visible entries one under another; clicking an entry (or Up/Down) selects it and raises
' ItemSelected, on which frmOptions shows the tab page held in the entry's Tag.
Imports System.Collections.ObjectModel
Imports PureComponents.ActionSet.Navigators.Items

Namespace PureComponents.ActionSet.Common

    ''' <summary>A flag mark shown beside an entry. The options window sets none.</summary>
    Public Class NavigatorsFlag
    End Class

End Namespace

Namespace PureComponents.ActionSet.Controls

    ''' <summary>A tip shown over an entry. The options window sets none.</summary>
    Public Class ActionScreenTip
    End Class

End Namespace

Namespace PureComponents.ActionSet.Navigators.Items

    ''' <summary>One entry of a navigator: its Text is drawn; Tag holds what the entry stands for.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class NavigatorGroupSubitem
        Inherits Component

        Private _text As String = ""
        Private _visible As Boolean = True
        Private _image As Image
        Friend Owner As SimpleNavigator

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Changed()
            End Set
        End Property

        ''' <summary>A hidden entry is not drawn and cannot be clicked.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Changed()
            End Set
        End Property

        Public Property Tag As Object
        Public Property Expanded As Boolean
        Public Property ShowPlusMinus As Boolean
        Public Property Flag As PureComponents.ActionSet.Common.NavigatorsFlag
        Public Property ScreenTip As PureComponents.ActionSet.Controls.ActionScreenTip

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.ItemsChanged()
        End Sub

        Public Overrides Function ToString() As String
            Return _text
        End Function
    End Class

    ''' <summary>A menu entry of a navigator. The options window declares one and never shows it.</summary>
    <DesignTimeVisible(False), ToolboxItem(False)>
    Public Class NavigatorMenuItem
        Inherits Component
    End Class

End Namespace

Namespace PureComponents.ActionSet.Navigators

    ''' <summary>Height of one entry in pixels.</summary>
    Public Enum NavigatorItemSize
        Medium = 26
    End Enum

    ''' <summary>Arguments of ItemSelected: the entry selected.</summary>
    Public Class GroupEventArgs
        Inherits EventArgs

        Private ReadOnly _item As NavigatorGroupSubitem

        Public Sub New(item As NavigatorGroupSubitem)
            _item = item
        End Sub

        Public ReadOnly Property Item As NavigatorGroupSubitem
            Get
                Return _item
            End Get
        End Property
    End Class

    ''' <summary>The entries of a navigator, in the order drawn.</summary>
    Public Class NavigatorItemCollection
        Inherits Collection(Of NavigatorGroupSubitem)

        Private ReadOnly _owner As SimpleNavigator

        Friend Sub New(owner As SimpleNavigator)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavigatorGroupSubitem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As NavigatorGroupSubitem)
            Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            item.Owner = _owner
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.ItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As NavigatorGroupSubitem In Me
                item.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.ItemsChanged()
        End Sub
    End Class

    ''' <summary>
    ''' A list of entries, one row each. Clicking a visible entry, or moving with Up/Down, selects it;
    ''' setting SelectedItem does the same. Each new selection raises ItemSelected.
    ''' </summary>
    Public Class SimpleNavigator
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _items As NavigatorItemCollection
        Private _selected As NavigatorGroupSubitem
        Private _hot As NavigatorGroupSubitem
        Private _itemSize As NavigatorItemSize = NavigatorItemSize.Medium
        Private _showImages As Boolean = True

        Public Event ItemSelected As EventHandler(Of GroupEventArgs)

        Public Sub New()
            _items = New NavigatorItemCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As NavigatorItemCollection
            Get
                Return _items
            End Get
        End Property

        ''' <summary>The selected entry. Setting another entry selects it and raises ItemSelected.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SelectedItem As NavigatorGroupSubitem
            Get
                Return _selected
            End Get
            Set(value As NavigatorGroupSubitem)
                If value Is _selected Then Return
                _selected = value
                Invalidate()
                If value IsNot Nothing Then OnItemSelected(New GroupEventArgs(value))
            End Set
        End Property

        ''' <summary>Row height of each entry.</summary>
        Public Property ItemSize As NavigatorItemSize
            Get
                Return _itemSize
            End Get
            Set(value As NavigatorItemSize)
                _itemSize = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Whether each entry's Image is drawn before its text.</summary>
        Public Property ShowImages As Boolean
            Get
                Return _showImages
            End Get
            Set(value As Boolean)
                _showImages = value
                Invalidate()
            End Set
        End Property

        ' Set by the designer; they change only how the navigator animates, folds or marks groups.
        Public Property AllowAnimations As Boolean
        Public Property Maximalized As Boolean
        Public Property NavigatorMinimalizable As Boolean
        Public Property ShowPlusMinus As Boolean

        Protected Overridable Sub OnItemSelected(e As GroupEventArgs)
            RaiseEvent ItemSelected(Me, e)
        End Sub

        Friend Sub ItemsChanged()
            Invalidate()
        End Sub

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Math.Max(CInt(_itemSize), Font.Height + 4)
            End Get
        End Property

        Private Function VisibleItems() As List(Of NavigatorGroupSubitem)
            Dim shown As New List(Of NavigatorGroupSubitem)
            For Each item As NavigatorGroupSubitem In _items
                If item.Visible Then shown.Add(item)
            Next
            Return shown
        End Function

        Private Function ItemAt(location As Point) As NavigatorGroupSubitem
            If location.Y < 0 Then Return Nothing
            Dim shown As List(Of NavigatorGroupSubitem) = VisibleItems()
            Dim row As Integer = location.Y \ RowHeight
            If row < shown.Count Then Return shown(row)
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim height As Integer = RowHeight
            Dim y As Integer = 0
            For Each item As NavigatorGroupSubitem In VisibleItems()
                Dim row As New Rectangle(0, y, ClientSize.Width, height)
                Dim textColour As Color = ForeColor
                If item Is _selected Then
                    Using brush As New SolidBrush(SystemColors.Highlight)
                        g.FillRectangle(brush, row)
                    End Using
                    textColour = SystemColors.HighlightText
                ElseIf item Is _hot Then
                    Using brush As New SolidBrush(SystemColors.ControlLight)
                        g.FillRectangle(brush, row)
                    End Using
                End If
                Dim textLeft As Integer = 6
                If _showImages AndAlso item.Image IsNot Nothing Then
                    Dim side As Integer = Math.Min(16, height - 4)
                    g.DrawImage(item.Image, New Rectangle(4, y + (height - side) \ 2, side, side))
                    textLeft = side + 8
                End If
                TextRenderer.DrawText(g, item.Text, Font, New Rectangle(textLeft, y, row.Width - textLeft - 2, height),
                                      textColour, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                y += height
            Next
            Using pen As New Pen(SystemColors.ControlDark)
                g.DrawRectangle(pen, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End Using
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim item As NavigatorGroupSubitem = ItemAt(e.Location)
            If item IsNot _hot Then
                _hot = item
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            If _hot IsNot Nothing Then
                _hot = Nothing
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button = MouseButtons.Left Then
                Dim item As NavigatorGroupSubitem = ItemAt(e.Location)
                If item IsNot Nothing Then SelectedItem = item
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If keyData = Keys.Up OrElse keyData = Keys.Down Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down Then Return
            Dim shown As List(Of NavigatorGroupSubitem) = VisibleItems()
            If shown.Count = 0 Then Return
            Dim index As Integer = shown.IndexOf(_selected)
            If e.KeyCode = Keys.Up Then index = Math.Max(0, index - 1) Else index = Math.Min(shown.Count - 1, index + 1)
            SelectedItem = shown(index)
            e.Handled = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

    End Class

End Namespace
