' Manage > Titles > Body / Brands / Colors / Makes / Models / Odometer: edits one titles lookup list
' (Lookup) in a grid. Rows are added or changed, never deleted (an entry no longer used is made not
' Active). Save writes every row and refreshes the open title windows' lists.
Imports System.ComponentModel
Imports CSA.Titles.Data
Imports CSA.Titles.Domain

Public Class TitleEditLookup
    Inherits Form

    Private ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly ButtonPanel As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
    Private WithEvents SaveButton As New Button With {.Text = "&Save", .Width = 75, .Anchor = AnchorStyles.Top Or AnchorStyles.Right}
    Private ReadOnly CancelDialogButton As New Button With {.Text = "Cancel", .Width = 75, .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .DialogResult = DialogResult.Cancel}

    Private _items As IList
    Private _save As Action(Of Object)

    ''' <summary>The list edited.</summary>
    Public Property Lookup As LookupType = LookupType.Make

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        ClientSize = New Size(480, 420)
        SaveButton.Location = New Point(ClientSize.Width - 168, 8)
        CancelDialogButton.Location = New Point(ClientSize.Width - 87, 8)
        ButtonPanel.Controls.AddRange(New Control() {SaveButton, CancelDialogButton})
        Controls.Add(Grid)
        Controls.Add(ButtonPanel)
        CancelButton = CancelDialogButton
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim repo As New Repository
        Select Case Lookup
            Case LookupType.Make : Bind(repo.Makes, "Makes")
            Case LookupType.Model : Bind(repo.Models, "Models")
            Case LookupType.Color : Bind(repo.Colors, "Colors")
            Case LookupType.Brand : Bind(repo.Brands, "Brands")
            Case LookupType.BodyType : Bind(repo.BodyTypes, "Body Types")
            Case LookupType.OdometerStatus : Bind(repo.OdometerFlags, "Odometer Flags")
        End Select
    End Sub

    Private Sub Bind(Of T As New)(ByVal table As LookupRepository(Of T), ByVal caption As String)
        Dim list As New BindingList(Of T)(table.GetAll())
        _items = list
        _save = Sub(item) table.Save(DirectCast(item, T))
        Text = "Title " & caption
        Grid.DataSource = list
        For Each columnName In {"ID", "CodeName", "CodeNameCombo", "AlphaNameCombo"}
            If Grid.Columns.Contains(columnName) Then Grid.Columns(columnName).Visible = False
        Next
        Dim order = 0
        For Each columnName In {"Alpha", "Code", "Name", "Active"}
            If Grid.Columns.Contains(columnName) Then
                Grid.Columns(columnName).DisplayIndex = order
                order += 1
            End If
        Next
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        If _items Is Nothing Then Return
        Grid.EndEdit()
        Try
            For Each item In _items
                Dim code = CallByName(item, "Code", CallType.Get)
                If code Is Nothing OrElse CStr(code).Trim() = "" OrElse String.IsNullOrWhiteSpace(CallByName(item, "Name", CallType.Get)) Then
                    MessageBox.Show("Every entry needs a code and a name.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
            Next
            For Each item In _items
                _save(item)
            Next
        Catch ex As Exception
            MessageBox.Show("The list could not be saved: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If MainForm IsNot Nothing Then UpdateTitlesLookups(Lookup)
        DialogResult = DialogResult.OK
    End Sub

End Class
