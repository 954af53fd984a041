' Tools ▸ Database Server: the database this program is connected to (CurrentConnectionInfo and
' the schema version, option db_ver) and the connections saved for this user (DatabaseConnections,
' which DBConnect reads at start): they can be added, changed, removed and one made the default.
Public Class frmDatabaseInfo

    Private ReadOnly _saved As New DatabaseConnections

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
        ' The grid is filled from the connections and read back on OK rather than data-bound:
        ' Mono's bound grid fails on the row a user adds.
        For Each column In {"Name", "Server", "Database"}
            grdConnections.Columns.Add(column, column)
        Next
        grdConnections.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "IsDefault", .HeaderText = "IsDefault"})
        For Each c In _saved.Connections
            grdConnections.Rows.Add(c.Name, c.Server, c.Database, c.IsDefault)
        Next
    End Sub

    Private Sub grdConnections_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdConnections.CellValueChanged
        ' Only one connection is the default.
        If e.RowIndex < 0 OrElse grdConnections.Columns(e.ColumnIndex).Name <> "IsDefault" OrElse Not IsDefault(grdConnections.Rows(e.RowIndex)) Then Return
        For Each row As DataGridViewRow In grdConnections.Rows
            If row.Index <> e.RowIndex AndAlso Not row.IsNewRow Then row.Cells("IsDefault").Value = False
        Next
    End Sub

    Private Shared Function IsDefault(row As DataGridViewRow) As Boolean
        Return CBool(If(row.Cells("IsDefault").Value, False))
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        grdConnections.EndEdit()
        Dim list = grdConnections.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).
            Select(Function(r) New DatabaseConnectionInfo With {.Name = r.Cells("Name").Value & "", .Server = r.Cells("Server").Value & "", .Database = r.Cells("Database").Value & "", .IsDefault = IsDefault(r)}).
            Where(Function(c) Not String.IsNullOrWhiteSpace(c.Server) OrElse Not String.IsNullOrWhiteSpace(c.Database)).ToList
        For Each c In list
            If String.IsNullOrWhiteSpace(c.Name) Then c.Name = c.Server & " " & c.Database
        Next
        If list.Count > 0 AndAlso Not list.Any(Function(c) c.IsDefault) Then list(0).IsDefault = True
        _saved.Connections = list
        _saved.Save()
        DialogResult = DialogResult.OK
    End Sub

End Class
