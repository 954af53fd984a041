' Tools ▸ Database Server: the database this program is connected to (CurrentConnectionInfo and
' the schema version, option db_ver) and the connections saved for this user (DatabaseConnections,
' which DBConnect reads at start): they can be added, changed, removed and one made the default.
Imports System.ComponentModel

Public Class frmDatabaseInfo

    Private ReadOnly _saved As New DatabaseConnections
    Private _rows As BindingList(Of DatabaseConnectionInfo)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDatabaseInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim info = CurrentConnectionInfo
        Dim version As String = ""
        Try
            version = GetOption("db_ver")
        Catch ex As Exception
            version = "(unknown: " & ex.Message & ")"
        End Try
        If info Is Nothing Then
            lblCurrent.Text = "Not connected through a saved connection."
        Else
            lblCurrent.Text = "Connected to database " & info.Database & " on server " & info.Server & " (" & info.Name & ")." & vbCrLf & "Database version: " & version
        End If
        _rows = New BindingList(Of DatabaseConnectionInfo)(_saved.Connections.ToList) With {.AllowNew = True, .AllowRemove = True}
        grdConnections.DataSource = _rows
    End Sub

    Private Sub grdConnections_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdConnections.CellValueChanged
        ' Only one connection is the default.
        If e.RowIndex < 0 OrElse e.RowIndex >= _rows.Count OrElse grdConnections.Columns(e.ColumnIndex).DataPropertyName <> "IsDefault" Then Return
        If Not _rows(e.RowIndex).IsDefault Then Return
        For i As Integer = 0 To _rows.Count - 1
            If i <> e.RowIndex Then _rows(i).IsDefault = False
        Next
        grdConnections.Refresh()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        grdConnections.EndEdit()
        Dim list = _rows.Where(Function(c) Not String.IsNullOrWhiteSpace(c.Server) OrElse Not String.IsNullOrWhiteSpace(c.Database)).ToList
        For Each c In list
            If String.IsNullOrWhiteSpace(c.Name) Then c.Name = c.Server & " " & c.Database
        Next
        If list.Count > 0 AndAlso Not list.Any(Function(c) c.IsDefault) Then list(0).IsDefault = True
        _saved.Connections = list
        _saved.Save()
        DialogResult = DialogResult.OK
    End Sub

End Class
