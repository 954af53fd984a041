' frmDBUpdate: shows the database updates DatabaseVersion.CheckDBVersion found pending (colCommands,
' DataCommand items above the stored db_ver) and runs them in version order. Each version's
' commands run in one transaction (a command marked NoTransaction runs on its own); after each
' version db_ver is set to it, so a failure leaves the database at the last version completed.
' Once every update ran, db_ver is the newest version the program knows, and the window closes
' with OK.

Imports System.Data.OleDb

Public Class frmDBUpdate
    Inherits Form

    ''' <summary>The pending DatabaseVersion.DataCommand items.</summary>
    Public colCommands As Collection

    ''' <summary>
    ''' Rows are added in PendingCommands order, so row n stands for the nth command RunAll runs,
    ''' and RunAll marks rows by that running index.
    ''' </summary>
    Private ReadOnly lvwCommands As New ListView
    Private ReadOnly lblStatus As New Label
    Private ReadOnly progUpdate As New ProgressBar
    Private ReadOnly btnUpdate As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        Text = "Database Update"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(520, 360)

        Dim lblInfo As New Label With {.Text = "The database must be updated before the program can use it. Back up the database, then click Update.",
                                       .Location = New Point(12, 10), .Size = New Size(496, 30)}
        lvwCommands.View = View.Details
        lvwCommands.FullRowSelect = True
        lvwCommands.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvwCommands.Columns.Add("Version", 70)
        lvwCommands.Columns.Add("Update", 330)
        lvwCommands.Columns.Add("Result", 90)
        lvwCommands.Location = New Point(12, 44)
        lvwCommands.Size = New Size(496, 230)
        lblStatus.Location = New Point(12, 280)
        lblStatus.Size = New Size(496, 16)
        progUpdate.Location = New Point(12, 298)
        progUpdate.Size = New Size(496, 16)
        btnUpdate.Text = "Update"
        btnUpdate.Location = New Point(352, 324)
        btnUpdate.Size = New Size(75, 24)
        btnCancel.Text = "Cancel"
        btnCancel.Location = New Point(433, 324)
        btnCancel.Size = New Size(75, 24)
        btnCancel.DialogResult = DialogResult.Cancel
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblInfo, lvwCommands, lblStatus, progUpdate, btnUpdate, btnCancel})

        AddHandler Load, AddressOf frmDBUpdate_Load
        AddHandler btnUpdate.Click, AddressOf btnUpdate_Click
    End Sub

    ''' <summary>The pending commands, oldest version first (the list order within a version is kept).</summary>
    Private Function PendingCommands() As List(Of DatabaseVersion.DataCommand)
        Dim list As New List(Of DatabaseVersion.DataCommand)
        ' With no collection set, the list is empty: the window shows 0 pending, and Update sets
        ' db_ver straight to the newest version.
        If colCommands IsNot Nothing Then
            For Each dc As DatabaseVersion.DataCommand In colCommands
                list.Add(dc)
            Next
        End If
        ' Each command is paired with its position in the collection, so ThenBy keeps the
        ' collection order among commands of one version. Example: versions 5, 3, 5 come out as 3,
        ' then both 5s in their first order.
        Return list.Select(Function(c, i) New With {c, i}).OrderBy(Function(x) x.c.Version).ThenBy(Function(x) x.i).Select(Function(x) x.c).ToList
    End Function

    Private Sub frmDBUpdate_Load(ByVal sender As Object, ByVal e As EventArgs)
        lvwCommands.Items.Clear()
        For Each dc In PendingCommands()
            Dim item As New ListViewItem(dc.Version.ToString)
            item.SubItems.Add(dc.Description)
            item.SubItems.Add("")
            lvwCommands.Items.Add(item)
        Next
        lblStatus.Text = lvwCommands.Items.Count & " update(s) pending."
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim commands = PendingCommands()
        btnUpdate.Enabled = False
        btnCancel.Enabled = False
        ' There is one progress step per command, and Math.Max keeps the maximum at 1 when there
        ' are none.
        progUpdate.Maximum = Math.Max(1, commands.Count)
        progUpdate.Value = 0
        Cursor = Cursors.WaitCursor
        Dim ok As Boolean = RunAll(commands)
        Cursor = Cursors.Default
        ' Only Cancel comes back. After a failure, Update stays disabled and the window can only
        ' be cancelled.
        btnCancel.Enabled = True
        If ok Then
            ' Once every batch has run, db_ver is set to NewestVersion whatever the highest
            ' version run was.
            SetOption("db_ver", New DatabaseVersion().NewestVersion.ToString)
            lblStatus.Text = "The database is up to date."
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    ''' <summary>Runs the commands version by version; False after the first failure (reported).</summary>
    Private Function RunAll(ByVal commands As List(Of DatabaseVersion.DataCommand)) As Boolean
        Dim index As Integer = 0
        ' Versions are taken in the sorted order of the commands, and each version gets its own
        ' connection and batch.
        For Each version In commands.Select(Function(c) c.Version).Distinct.ToList
            Dim batch = commands.Where(Function(c) c.Version = version).ToList
            ' first is the list row of this version's first command, kept to mark that version's
            ' rows if it fails.
            Dim first As Integer = index
            Try
                Using cn As New OleDbConnection(DBConStr)
                    cn.Open()
                    Dim tran As OleDbTransaction = Nothing
                    For Each dc In batch
                        lblStatus.Text = "Version " & version & ": " & dc.Description
                        ' DoEvents lets the status label, list and progress bar repaint between
                        ' commands, since the work runs on the UI thread.
                        Application.DoEvents()
                        ' A NoTransaction command commits any open transaction and runs with none;
                        ' the next ordinary command opens a new one. Example: A, B
                        ' (NoTransaction), C runs as transaction {A}, then B alone, then
                        ' transaction {C}.
                        If dc.NoTransaction Then
                            If tran IsNot Nothing Then tran.Commit() : tran = Nothing
                        ElseIf tran Is Nothing Then
                            tran = cn.BeginTransaction()
                        End If
                        Using cmd As New OleDbCommand(dc.SQL, cn, tran)
                            ' A timeout of 0 lets a long update run with no time limit.
                            cmd.CommandTimeout = 0
                            cmd.ExecuteNonQuery()
                        End Using
                        lvwCommands.Items(index).SubItems(2).Text = "Done"
                        index += 1
                        progUpdate.Value = index
                    Next
                    If tran IsNot Nothing Then tran.Commit()
                End Using
                ' db_ver is written after each version, so a later failure leaves it at the last
                ' version that ran to the end.
                SetOption("db_ver", version.ToString)
            Catch ex As Exception
                ' index is the row of the failing command. The bound check matters when the
                ' failure comes after the last command of the last version, for example at Commit.
                If index < lvwCommands.Items.Count Then lvwCommands.Items(index).SubItems(2).Text = "Failed"
                ' Commands of this version that ran inside the rolled-back transaction did not stay.
                For i As Integer = first To index - 1
                    If Not batch(i - first).NoTransaction Then lvwCommands.Items(i).SubItems(2).Text = "Undone"
                Next
                lblStatus.Text = "Update to version " & version & " failed."
                ' Returning False leaves the window open with Update disabled and db_ver at the
                ' last completed version.
                MessageBox.Show("Update to version " & version & " failed:" & Environment.NewLine & ex.Message, "Database Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        Next
        ' This is reached only when every version's batch ran and db_ver was written for each.
        Return True
    End Function
End Class
