' Stand-in for DevExpress XtraEditors: text, button, spin and date editors holding an EditValue (on a Windows Forms text box),
' their repository settings, simple buttons and group boxes; written from the calls in DocuPro.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        RegEx
        Numeric
        DateTime
        Regular
    End Enum

    Public Class MaskProperties
        Public Property MaskType As MaskType = MaskType.None
        Public Property EditMask As String = ""
        Public Property ShowPlaceHolders As Boolean = True

        ''' <summary>True when the text satisfies the mask (an empty text always does).</summary>
        Public Function IsMatch(ByVal text As String) As Boolean
            If String.IsNullOrEmpty(text) OrElse String.IsNullOrEmpty(EditMask) Then Return True
            Select Case MaskType
                ' A Regular mask is matched here as a .NET regular expression, and a pattern that
                ' fails to parse lets every text pass; DevExpress gives Regular masks their own
                ' simplified syntax.
                Case MaskType.RegEx, MaskType.Regular
                    Try
                        Return Regex.IsMatch(text, "^(?:" & EditMask & ")$")
                    Catch ex As ArgumentException
                        Return True
                    End Try
                Case MaskType.Numeric
                    Dim d As Decimal
                    Return Decimal.TryParse(text, d)
                Case MaskType.DateTime
                    Dim dt As Date
                    Return Date.TryParse(text, dt)
            End Select
            Return True
        End Function

        ''' <summary>True when a typed character may enter the text.</summary>
        Friend Function AllowsChar(ByVal c As Char) As Boolean
            If Char.IsControl(c) Then Return True
            If MaskType = MaskType.Numeric Then Return Char.IsDigit(c) OrElse (Not EditMask.StartsWith("#") AndAlso (c = "."c OrElse c = "-"c))
            Return True
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum BorderStyles
        [Default]
        NoBorder
        HotFlat
        UltraFlat
        Office2003
    End Enum

    Public Enum ButtonPredefines
        Ellipsis
        Glyph
        Combo
        Left
        Right
        Up
        Down
        Close
        Delete
        OK
        Plus
        Minus
        SpinUp
        SpinDown
        SpinLeft
        SpinRight
        DropDown
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>A button at the edge of a button editor; changing it updates the shown button.</summary>
    Public Class EditorButton
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Friend Changed As Action

        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        ''' <summary>
        ''' The alignment argument is never stored, and Shortcut and ToolTip are kept but never
        ''' acted on. Every button is docked at the right edge, while DevExpress places Left-aligned
        ''' buttons at the left edge, clicks a button on its shortcut and shows its tool tip.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isDefaultButton As Boolean, ByVal alignment As HorzAlignment, ByVal image As Image, ByVal shortcut As KeyShortcut, ByVal toolTip As String, ByVal tag As Object)
            Me.New(kind)
            Me.Caption = caption
            Me.Width = width
            mEnabled = enabled
            mVisible = visible
            Me.IsDefaultButton = isDefaultButton
            Me.Image = image
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isDefaultButton As Boolean, ByVal alignment As HorzAlignment, ByVal image As Image, ByVal shortcut As KeyShortcut, ByVal appearance As AppearanceObject, ByVal toolTip As String)
            Me.New(kind, caption, width, enabled, visible, isDefaultButton, alignment, image, shortcut, toolTip, Nothing)
            If appearance IsNot Nothing Then Me.Appearance = appearance
        End Sub

        Public Property Kind As ButtonPredefines
        Public Property Caption As String = ""
        Public Property Width As Integer = -1
        Public Property IsDefaultButton As Boolean
        Public Property Image As Image
        Public Property Shortcut As KeyShortcut
        Public Property ToolTip As String = ""
        Public Property Tag As Object
        Public Property Appearance As AppearanceObject = New AppearanceObject

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        ''' <summary>The text the shown button carries.</summary>
        Friend ReadOnly Property DisplayText As String
            Get
                If Caption <> "" Then Return Caption
                Select Case Kind
                    Case ButtonPredefines.Left, ButtonPredefines.SpinLeft : Return "<"
                    Case ButtonPredefines.Right, ButtonPredefines.SpinRight : Return ">"
                    Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down, ButtonPredefines.SpinDown : Return "v"
                    Case ButtonPredefines.Up, ButtonPredefines.SpinUp : Return "^"
                    Case ButtonPredefines.Close, ButtonPredefines.Delete : Return "x"
                    Case ButtonPredefines.Plus : Return "+"
                    Case ButtonPredefines.Minus : Return "-"
                    Case ButtonPredefines.OK : Return "OK"
                    Case Else : Return "..."
                End Select
            End Get
        End Property
    End Class

    Public Class EditorButtonCollection
        Inherits ObjectModel.Collection(Of EditorButton)
        Friend Changed As Action
        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As EditorButton)
            MyBase.InsertItem(index, item)
            item.Changed = Sub() OnChanged()
            OnChanged()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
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

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
        Public ReadOnly Property Button As EditorButton
    End Class

    Public Class ComboBoxItemCollection
        Inherits ObjectModel.Collection(Of Object)
        Public Sub AddRange(ByVal items As Object())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>The settings of an editor kind, used by a standalone editor (its Properties), a bar editor or a grid column.</summary>
    <DesignTimeVisible(False)> Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Friend Changed As Action

        Public Property Name As String = ""
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
        Protected Sub OnChanged()
            If Changed IsNot Nothing Then Changed()
        End Sub

        ''' <summary>The text a grid cell of this kind shows for a value.</summary>
        Friend Overridable Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private mMaxLength As Integer
        Public ReadOnly Property Mask As New Mask.MaskProperties

        Public Property MaxLength As Integer
            Get
                Return mMaxLength
            End Get
            Set(ByVal value As Integer)
                mMaxLength = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private mStyle As TextEditStyles = TextEditStyles.Standard

        Public Sub New()
            Buttons.Changed = Sub() OnChanged()
        End Sub

        Public ReadOnly Property Buttons As New EditorButtonCollection
        ''' <summary>
        ''' ButtonsStyle is only stored; no code here reads it when the buttons are built.
        ''' </summary>
        Public Property ButtonsStyle As BorderStyles

        Public Property TextEditStyle As TextEditStyles
            Get
                Return mStyle
            End Get
            Set(ByVal value As TextEditStyles)
                mStyle = value
                OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property Items As New ComboBoxItemCollection
        Public Property ShowPopupShadow As Boolean = True
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
        Public Property UseCtrlIncrement As Boolean = True
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Friend Overrides Function GetDisplayText(ByVal value As Object) As String
            If TypeOf value Is Date Then Return DirectCast(value, Date).ToShortDateString()
            Return MyBase.GetDisplayText(value)
        End Function
    End Class

    Public Enum StyleIndeterminate
        Unchecked
    End Enum

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Public Property NullStyle As StyleIndeterminate
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False

        ''' <summary>Whether a value counts as checked.</summary>
        Friend Function IsChecked(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If Object.Equals(value, ValueChecked) OrElse Convert.ToString(value) = Convert.ToString(ValueChecked) Then Return True
            If TypeOf value Is Boolean Then Return CBool(value)
            Return False
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits DevExpress.XtraBars.NotifyingCollection(Of RepositoryItem)
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' A text editor on a Windows Forms text box: EditValue holds the value (Text shows it), typing sets EditValue to the text,
    ''' and a change of EditValue raises EditValueChanged. Properties carries MaxLength and the input mask that DoValidate checks.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Private mValue As Object
        Private mSetting As Boolean
        Private mProps As RepositoryItemTextEdit

        Public Event EditValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            mProps = CreateProperties()
            mProps.Changed = Sub() ApplyProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return mProps
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                SetEditValue(value, True)
            End Set
        End Property

        Private Sub SetEditValue(ByVal value As Object, ByVal updateText As Boolean)
            Dim same = Object.Equals(mValue, value)
            mValue = value
            If updateText Then
                mSetting = True
                Try
                    Dim s = FormatValue(value)
                    If MyBase.Text <> s Then MyBase.Text = s
                Finally
                    mSetting = False
                End Try
            End If
            If Not same Then OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanged(ByVal e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        ''' <summary>The text shown for a value.</summary>
        Protected Overridable Function FormatValue(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return Convert.ToString(value)
        End Function

        ''' <summary>The value a typed text stands for.</summary>
        Protected Overridable Function ParseText(ByVal text As String) As Object
            Return text
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not mSetting Then SetEditValue(ParseText(MyBase.Text), False)
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not mProps.Mask.AllowsChar(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overridable Sub ApplyProperties()
            If mProps.MaxLength > 0 Then MaxLength = mProps.MaxLength Else MaxLength = 32767
            If mProps.Appearance.Options.UseBackColor Then BackColor = mProps.Appearance.BackColor
            If mProps.Appearance.Options.UseForeColor Then ForeColor = mProps.Appearance.ForeColor
        End Sub

        ''' <summary>Checks the text against the mask; False when it does not fit.</summary>
        Public Function DoValidate() As Boolean
            Return mProps.Mask.IsMatch(Text)
        End Function
    End Class

    ''' <summary>A text editor with buttons at its right edge; a click raises ButtonClick with the button.</summary>
    Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly mPanel As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .WrapContents = False, .Margin = Padding.Empty, .Padding = Padding.Empty}

        Public Event ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

        Public Sub New()
            Controls.Add(mPanel)
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If mPanel Is Nothing Then Return
            ' Both non-standard styles only make the text read-only in this stub; DevExpress's
            ' HideTextEditor hides the text area altogether.
            Me.ReadOnly = Properties.TextEditStyle <> TextEditStyles.Standard
            mPanel.SuspendLayout()
            For Each c As Control In mPanel.Controls.Cast(Of Control).ToList()
                c.Dispose()
            Next
            For Each eb In Properties.Buttons
                Dim b = eb
                Dim btn As New Button With {.Text = b.DisplayText, .Enabled = b.Enabled, .Visible = b.Visible, .Margin = Padding.Empty, .FlatStyle = FlatStyle.Flat, .Height = Math.Max(ClientSize.Height, 16), .Tag = b}
                btn.Width = If(b.Width > 0, b.Width, 20)
                If b.Image IsNot Nothing Then btn.Image = b.Image
                If b.Appearance.Options.UseBackColor Then btn.BackColor = b.Appearance.BackColor
                AddHandler btn.Click, Sub(s, e) If b.Enabled AndAlso Enabled Then RaiseEvent ButtonClick(Me, New ButtonPressedEventArgs(b))
                mPanel.Controls.Add(btn)
            Next
            mPanel.ResumeLayout()
        End Sub
    End Class

    ''' <summary>A numeric editor: Value (Decimal) kept within MinValue..MaxValue; Up/Down keys step it by one.</summary>
    Public Class SpinEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemSpinEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Public Property Value As Decimal
            Get
                Dim d As Decimal
                If EditValue IsNot Nothing AndAlso Not IsDBNull(EditValue) AndAlso Decimal.TryParse(Convert.ToString(EditValue), d) Then Return d
                Return 0D
            End Get
            Set(ByVal v As Decimal)
                EditValue = Clamp(v)
            End Set
        End Property

        Private Function Clamp(ByVal v As Decimal) As Decimal
            If Properties.MaxValue > Properties.MinValue Then v = Math.Min(Math.Max(v, Properties.MinValue), Properties.MaxValue)
            Return v
        End Function

        Protected Overrides Function ParseText(ByVal text As String) As Object
            Dim d As Decimal
            If Decimal.TryParse(text, d) Then Return d
            Return 0D
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> "."c AndAlso e.KeyChar <> "-"c Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Each key press steps the value by a fixed 1, since this stub has no Increment
            ' setting, which DevExpress uses for the step.
            If e.KeyCode = Keys.Up Then Value += 1 : e.Handled = True
            If e.KeyCode = Keys.Down Then Value -= 1 : e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            Value = Clamp(Value)
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>
        ''' The button list is emptied on every settings change, so a SpinEdit here shows no buttons
        ''' at all and only the Up/Down keys step it; DevExpress shows spin buttons on its SpinEdit.
        ''' </summary>
        Protected Overrides Sub ApplyProperties()
            Properties.Buttons.Changed = Nothing
            Properties.Buttons.Clear()
            Properties.Buttons.Changed = Sub() ApplyProperties()
            MyBase.ApplyProperties()
        End Sub
    End Class

    ''' <summary>A date editor: EditValue is a Date (Nothing when empty), shown as a short date.</summary>
    Public Class DateEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemDateEdit
        End Function

        Protected Overrides Function FormatValue(ByVal value As Object) As String
            If TypeOf value Is Date Then Return DirectCast(value, Date).ToShortDateString()
            Return MyBase.FormatValue(value)
        End Function

        Protected Overrides Function ParseText(ByVal text As String) As Object
            Dim d As Date
            If Date.TryParse(text, d) Then Return d
            Return Nothing
        End Function
    End Class

    ''' <summary>A push button with a tool tip.</summary>
    Public Class SimpleButton
        Inherits Button

        Private ReadOnly mTip As New ToolTip
        Private mToolTip As String = ""

        Public Property ButtonStyle As BorderStyles
        ''' <summary>
        ''' ButtonStyle and Appearance are only stored and never applied to the drawn button, unlike
        ''' DevExpress, which paints with them.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = If(value, "")
                mTip.SetToolTip(Me, mToolTip)
            End Set
        End Property

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A captioned group box.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
