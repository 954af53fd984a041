''' <summary>
''' The edit dialog of a SetupListForm: one labelled editor per field (text box, check box, or a
''' drop-down for lookups and choices), checked on OK; Values then holds the entered values keyed
''' by column.
''' </summary>
Public Class SetupEditForm

    ''' <summary>
    ''' The parent list supplies the fields in order and the cached lookup tables; the editors are
    ''' built in the order of `_list.Fields`, and `ReadValues` walks that same list.
    ''' </summary>
    Private ReadOnly _list As SetupListForm
    Private ReadOnly _editors As New Dictionary(Of String, Control)

    Public ReadOnly Property Values As Dictionary(Of String, Object)

    Public Sub New(list As SetupListForm, values As Dictionary(Of String, Object))
        InitializeComponent()
        _list = list
        ' This is the caller's own dictionary, not a copy, so `ReadValues` writes the entered
        ' values straight back into it.
        Me.Values = values
        BuildEditors()
    End Sub

    ''' <summary>The editor of a column, for callers that fill or read it directly.</summary>
    Public ReadOnly Property Editor(column As String) As Control
        Get
            ' The dictionary indexer throws `KeyNotFoundException` for a column that is not one of
            ' the list's fields.
            Return _editors(column)
        End Get
    End Property

    Private Sub BuildEditors()
        Dim height As Integer = 0
        tlpFields.RowCount = _list.Fields.Count + 1
        For Each f As SetupField In _list.Fields
            ' A column missing from Values reads as Nothing, and a `DBNull` from a database row is
            ' turned into Nothing too, so a check box starts unchecked and a text box starts with
            ' "".
            Dim value As Object = If(Values.ContainsKey(f.Column), Values(f.Column), Nothing)
            If IsDBNull(value) Then value = Nothing
            Dim ctl As Control
            Select Case f.Kind
                Case SetupFieldKind.Check
                    ctl = New CheckBox With {.Text = f.Caption, .Checked = value IsNot Nothing AndAlso CBool(value), .AutoSize = True}
                Case SetupFieldKind.Lookup
                    Dim cbo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
                    Dim items As New DataTable
                    items.Columns.Add("Value", GetType(Object))
                    items.Columns.Add("Text", GetType(String))
                    ' An optional lookup gets a first "(none)" row holding `DBNull`; choosing it
                    ' makes `ReadValues` return `DBNull`, which `SetupField.ToDbValue` stores as
                    ' `DBNull`.
                    If Not f.Required Then items.Rows.Add(DBNull.Value, "(none)")
                    For Each r As DataRow In _list.GetLookup(f).Rows
                        ' The rows are copied into a new table, so the "(none)" row never enters
                        ' the list's cached lookup table; `& ""` turns a `DBNull` text into "".
                        items.Rows.Add(r(0), r(1) & "")
                    Next
                    cbo.DisplayMember = "Text"
                    cbo.ValueMember = "Value"
                    cbo.DataSource = items
                    ' Tag keeps the table so that the Load handler and `ReadValues` can map a
                    ' `SelectedIndex` back to the stored value by row position.
                    cbo.Tag = items
                    ctl = cbo
                Case SetupFieldKind.Choice
                    Dim cbo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
                    If f.Choices IsNot Nothing Then cbo.Items.AddRange(f.Choices)
                    ' A drop-down that accepts typing also keeps a stored value that is not among
                    ' the Choices.
                    cbo.Text = If(value, "").ToString
                    ctl = cbo
                Case Else
                    Dim txt As New TextBox With {.Text = If(value, "").ToString}
                    ' A `MaxLength` of 0 leaves the text box's own limit in place.
                    If f.MaxLength > 0 Then txt.MaxLength = f.MaxLength
                    If f.Kind = SetupFieldKind.Memo Then
                        txt.Multiline = True
                        txt.ScrollBars = ScrollBars.Vertical
                        txt.Height = 60
                    End If
                    ctl = txt
            End Select
            ctl.Dock = DockStyle.Fill
            ctl.Name = "edt" & f.Column
            ' A check box shows its own caption, so its label is blank; a required field's caption
            ' gets " *".
            Dim lbl As New Label With {.Text = If(f.Kind = SetupFieldKind.Check, "", f.Caption & If(f.Required, " *", "")), .AutoSize = True, .Anchor = AnchorStyles.Left}
            tlpFields.Controls.Add(lbl)
            tlpFields.Controls.Add(ctl)
            _editors(f.Column) = ctl
            ' Each row counts its editor's height, at least 20, plus 6; for example, a memo box
            ' adds 66.
            height += Math.Max(ctl.Height, 20) + 6
        Next
        ' For example, rows totalling 500 with a 40-pixel bottom panel give 560; any total above
        ' 640 is held at 640.
        Me.ClientSize = New Size(Me.ClientSize.Width, Math.Min(height + pnlBottom.Height + 20, 640))
    End Sub

    Private Sub SetupEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lookup selections are set once the combo boxes have their bindings.
        For Each f As SetupField In _list.Fields
            If f.Kind <> SetupFieldKind.Lookup Then Continue For
            Dim cbo As ComboBox = DirectCast(_editors(f.Column), ComboBox)
            Dim value As Object = If(Values.ContainsKey(f.Column), Values(f.Column), Nothing)
            ' The first item is chosen by default: "(none)" for an optional lookup, the first
            ' entry for a required one, and -1 when there are no items.
            cbo.SelectedIndex = If(cbo.Items.Count > 0, 0, -1)
            ' With no stored value the default selection stays in place, so a required lookup then
            ' offers its first entry rather than an empty choice.
            If value Is Nothing OrElse IsDBNull(value) Then Continue For
            Dim items As DataTable = DirectCast(cbo.Tag, DataTable)
            For i As Integer = 0 To items.Rows.Count - 1
                ' Values are compared as text, so an Integer 5 matches a stored "5"; the loop does
                ' not stop, so the last matching row wins.
                If items.Rows(i)(0).ToString = value.ToString Then cbo.SelectedIndex = i
            Next
        Next
    End Sub

    ''' <summary>Reads the editors into Values; returns an error message, or "" when every value is valid.</summary>
    Public Function ReadValues() As String
        For Each f As SetupField In _list.Fields
            Dim ctl As Control = _editors(f.Column)
            Dim value As Object
            Select Case f.Kind
                Case SetupFieldKind.Check
                    ' A check box always gives True or False, never an empty value, so Required
                    ' never rejects it.
                    value = DirectCast(ctl, CheckBox).Checked
                Case SetupFieldKind.Lookup
                    Dim cbo As ComboBox = DirectCast(ctl, ComboBox)
                    ' With no selection the value is `DBNull`; otherwise the row at the same index
                    ' in the Tag table gives the stored value.
                    value = If(cbo.SelectedIndex < 0, DBNull.Value, DirectCast(cbo.Tag, DataTable).Rows(cbo.SelectedIndex)(0))
                Case Else
                    ' Text, memo, number, money and choice editors all give their trimmed text.
                    value = ctl.Text.Trim
            End Select
            Dim empty As Boolean = IsDBNull(value) OrElse value.ToString = ""
            If f.Required AndAlso empty Then Return f.Caption & " is required."
            ' Only non-empty number and money values are checked: "12.5" passes and "12a" fails;
            ' `ToDbValue` converts them later.
            If Not empty AndAlso (f.Kind = SetupFieldKind.Number OrElse f.Kind = SetupFieldKind.Money) AndAlso Not IsNumeric(value) Then
                Return f.Caption & " must be a number."
            End If
            ' Values are written one field at a time, so on an early return the fields before the
            ' failing one are already updated.
            Values(f.Column) = value
        Next
        Return ""
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim problem As String = ReadValues()
        If problem <> "" Then
            MessageBox.Show(problem, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The dialog stays open so the user can correct the entry.
            Return
        End If
        ' The caller's `ShowDialog` then returns OK, and `EditRow` passes Values to `SaveRow`.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
