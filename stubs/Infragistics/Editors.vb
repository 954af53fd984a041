' Stand-in for Infragistics Windows Forms editors (Infragistics.Win.UltraWinEditors): text, combo and
' check editors of the start page's receipt login, written from the calls in DocuPro.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>Text editor; the password box sets PasswordChar and reads Text.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
    End Class

    ''' <summary>Check editor; the "my documents" filter reads Checked and handles CheckedChanged.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
    End Class

    ''' <summary>
    ''' Combo editor listing ValueListItems (Items.Add). Value is the DataValue of the chosen item;
    ''' setting Value chooses the item holding it. Typed text counts only when it names an item,
    ''' otherwise Value is Nothing.
    ''' </summary>
    Public Class UltraComboEditor
        Inherits ComboBox

        Private _style As Infragistics.Win.DropDownStyle = Infragistics.Win.DropDownStyle.Default

        Public Sub New()
            MyBase.DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        ''' <summary>DropDown (and Default) let the user type an item's text as well as pick one.</summary>
        Public Shadows Property DropDownStyle As Infragistics.Win.DropDownStyle
            Get
                Return _style
            End Get
            Set(value As Infragistics.Win.DropDownStyle)
                _style = value
                MyBase.DropDownStyle = ComboBoxStyle.DropDown
            End Set
        End Property

        ''' <summary>The DataValue of the chosen item, or Nothing when no item is chosen.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Value As Object
            Get
                Dim item As ValueListItem = ChosenItem()
                If item Is Nothing Then Return Nothing
                Return item.DataValue
            End Get
            Set(value As Object)
                For index As Integer = 0 To Items.Count - 1
                    Dim item As ValueListItem = TryCast(Items(index), ValueListItem)
                    If item IsNot Nothing AndAlso SameValue(item.DataValue, value) Then
                        SelectedIndex = index
                        Exit Property
                    End If
                Next
                SelectedIndex = -1
                Text = ""
            End Set
        End Property

        ''' <summary>The selected item, else the item whose text was typed (case-insensitive).</summary>
        Private Function ChosenItem() As ValueListItem
            If SelectedIndex >= 0 Then Return TryCast(SelectedItem, ValueListItem)
            Dim typed As String = If(Text, "").Trim()
            If typed = "" Then Return Nothing
            For Each entry As Object In Items
                Dim item As ValueListItem = TryCast(entry, ValueListItem)
                If item IsNot Nothing AndAlso String.Equals(item.ToString(), typed, StringComparison.OrdinalIgnoreCase) Then Return item
            Next
            Return Nothing
        End Function

        ''' <summary>Numbers compare by value whatever their type (a database key may come as Int32 or Int64).</summary>
        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse b Is Nothing OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then
                Return (a Is Nothing OrElse TypeOf a Is DBNull) AndAlso (b Is Nothing OrElse TypeOf b Is DBNull)
            End If
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Return Convert.ToDecimal(a) = Convert.ToDecimal(b)
            End If
            Return a.Equals(b) OrElse String.Equals(a.ToString(), b.ToString())
        End Function

        ''' <summary>Typed text that names an item selects that item when the editor is left.</summary>
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            If SelectedIndex < 0 Then
                Dim item As ValueListItem = ChosenItem()
                If item IsNot Nothing Then SelectedItem = item
            End If
            MyBase.OnValidating(e)
        End Sub

    End Class

End Namespace
