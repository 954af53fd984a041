' OptionSettingsForm: the settings windows of the Tools menu (e-mail, workstation, user alerts)
' are each a column of option rows (text, yes/no check, choice, printer, folder, file) under OK
' and Cancel. A row shows the stored value of its option key and OK writes every row back through
' the window's ReadOption/WriteOption (per user or per workstation), in the form the code that
' reads the option expects ("yes"/"no" checks, "Printer|Source|Size" printers).
Imports System.Drawing.Printing

Public Class OptionSettingsForm

    Public Enum RowKind
        Text
        Check
        Choice
        Printer
        Folder
        File
    End Enum

    ''' <summary>One option on the window: its key, the control that edits it and how its value is stored.</summary>
    Public Class OptionRow
        Public Property Key As String
        Public Property Kind As RowKind
        Public Property Editor As Control
        Public Property OnValue As String = "yes"
        Public Property OffValue As String = "no"
        ''' <summary>The value as loaded, so a printer keeps its paper source and size.</summary>
        Public Property Loaded As String = ""
    End Class

    ''' <summary>Reads an option of this window's scope.</summary>
    Public Property ReadOption As Func(Of String, String) = Function(k) GetOption(k)
    ''' <summary>Writes an option of this window's scope.</summary>
    Public Property WriteOption As Action(Of String, String) = Sub(k, v) SetOption(k, v)
    Public ReadOnly Property Rows As New List(Of OptionRow)

    Private _top As Integer = 12

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function AddRow(ByVal key As String, ByVal caption As String, Optional ByVal kind As RowKind = RowKind.Text, Optional ByVal choices As String() = Nothing) As OptionRow
        Dim row As New OptionRow With {.Key = key, .Kind = kind}
        Dim editor As Control
        Dim width As Integer = 290
        Select Case kind
            Case RowKind.Check
                editor = New CheckBox With {.Text = caption, .AutoSize = True}
            Case RowKind.Choice, RowKind.Printer
                Dim cbo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
                If kind = RowKind.Printer Then
                    cbo.Items.Add("")
                    Try
                        For Each p As String In PrinterSettings.InstalledPrinters
                            cbo.Items.Add(p)
                        Next
                    Catch ex As Exception
                        ' No printing system: the name can still be typed.
                    End Try
                ElseIf choices IsNot Nothing Then
                    cbo.Items.AddRange(choices)
                End If
                editor = cbo
            Case Else
                editor = New TextBox
                If kind = RowKind.Folder OrElse kind = RowKind.File Then
                    width -= 34
                    Dim btnBrowse As New Button With {.Text = "...", .Location = New Point(194 + width + 4, _top - 1), .Size = New Size(30, 22), .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
                    AddHandler btnBrowse.Click, Sub() Browse(row)
                    pnlRows.Controls.Add(btnBrowse)
                End If
        End Select
        If kind <> RowKind.Check Then
            pnlRows.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, _top + 3), .Size = New Size(178, 16), .AutoEllipsis = True})
            editor.Size = New Size(width, 21)
            editor.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        End If
        editor.Location = New Point(194, _top)
        editor.Name = "opt_" & key
        pnlRows.Controls.Add(editor)
        row.Editor = editor
        Rows.Add(row)
        _top += 28
        ClientSize = New Size(ClientSize.Width, Math.Min(620, _top + 12 + pnlButtons.Height))
        Return row
    End Function

    ''' <summary>A heading above the rows that follow.</summary>
    Public Sub AddHeading(ByVal caption As String)
        _top += 4
        pnlRows.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, _top), .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
        _top += 22
    End Sub

    Private Sub Browse(ByVal row As OptionRow)
        If row.Kind = RowKind.Folder Then
            Using dlg As New FolderBrowserDialog With {.SelectedPath = row.Editor.Text}
                If dlg.ShowDialog(Me) = DialogResult.OK Then row.Editor.Text = dlg.SelectedPath
            End Using
        Else
            Using dlg As New OpenFileDialog With {.FileName = row.Editor.Text, .CheckFileExists = False}
                If dlg.ShowDialog(Me) = DialogResult.OK Then row.Editor.Text = dlg.FileName
            End Using
        End If
    End Sub

    Private Sub OptionSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadRows()
    End Sub

    Protected Overridable Sub LoadRows()
        For Each row In Rows
            row.Loaded = If(ReadOption.Invoke(row.Key), "")
            Select Case row.Kind
                Case RowKind.Check
                    DirectCast(row.Editor, CheckBox).Checked = (row.Loaded.ToLower = row.OnValue.ToLower)
                Case RowKind.Printer
                    Dim def As New PrinterDefinition
                    def.SetValue(row.Loaded)
                    row.Editor.Text = def.PrinterName
                Case Else
                    row.Editor.Text = row.Loaded
            End Select
        Next
    End Sub

    ''' <summary>The value a row stores now.</summary>
    Public Function ValueOf(ByVal row As OptionRow) As String
        Select Case row.Kind
            Case RowKind.Check
                Return If(DirectCast(row.Editor, CheckBox).Checked, row.OnValue, row.OffValue)
            Case RowKind.Printer
                Dim def As New PrinterDefinition
                def.SetValue(row.Loaded)
                If def.PrinterName <> row.Editor.Text.Trim Then def = New PrinterDefinition With {.PrinterName = row.Editor.Text.Trim}
                Return If(def.PrinterName = "", "", def.GetValue())
            Case Else
                Return row.Editor.Text.Trim
        End Select
    End Function

    Protected Overridable Function SaveRows() As Boolean
        For Each row In Rows
            WriteOption.Invoke(row.Key, ValueOf(row))
        Next
        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If SaveRows() Then DialogResult = DialogResult.OK
    End Sub

End Class
