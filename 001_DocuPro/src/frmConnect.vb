''' <summary>
''' Opens when no database could be reached: pick a saved connection or enter a server and a
''' database. Connect saves it as the default and answers Retry, so Main connects again.
''' </summary>
Public Class frmConnect
    ''' <summary>
    ''' Saved connections: listed on load, added to and re-saved by Connect.
    ''' </summary>
    Private _connections As New DatabaseConnections

    Private Sub frmConnect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstConnections.Items.AddRange(_connections.Connections.ToArray)
    End Sub

    Private Sub lstConnections_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstConnections.SelectedIndexChanged
        Dim info As DatabaseConnectionInfo = TryCast(lstConnections.SelectedItem, DatabaseConnectionInfo)
        If info Is Nothing Then Return
        txtServer.Text = info.Server
        txtDatabase.Text = info.Database
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        If txtServer.Text = "" Or txtDatabase.Text = "" Then
            MessageBox.Show("Enter a server and a database.", "Connect", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Reusing an entry with the same server and database keeps repeated connects from adding
        ' duplicates.
        Dim info As DatabaseConnectionInfo = _connections.Connections.FirstOrDefault(Function(c) c.Server = txtServer.Text And c.Database = txtDatabase.Text)
        If info Is Nothing Then
            ' The display name drops "docupro_" and proper-cases the rest, e.g. database
            ' "docupro_main" gives "Main".
            info = New DatabaseConnectionInfo With {.Name = StrConv(txtDatabase.Text.Replace("docupro_", ""), VbStrConv.ProperCase), .Server = txtServer.Text, .Database = txtDatabase.Text}
            _connections.Connections.Add(info)
        End If
        ' Exactly one entry, the chosen one, ends up marked as the default before saving.
        For Each c As DatabaseConnectionInfo In _connections.Connections
            c.IsDefault = c Is info
        Next
        _connections.Save()
        ' Retry tells the caller to try connecting again with the new default.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
