' "View Details": who created and last changed an item (for a document: Documents.CreatorID /
' LastModID) and its event log entries, newest first.
Imports System.Data.OleDb

Public Class frmDocInfo
    Inherits Form

    Private ReadOnly _itemType As EventItemType
    Private ReadOnly _itemID As Integer
    Friend WithEvents lblCreated As New Label
    Friend WithEvents lblModified As New Label
    Friend WithEvents lvwEvents As New ListView
    Friend WithEvents btnClose As New Button

    ''' <summary>db is not used: the details are read through a connection of their own.</summary>
    Friend Sub New(ByVal itemType As EventItemType, ByVal itemID As Integer, ByVal db As ServerDataDC)
        _itemType = itemType
        _itemID = itemID
        Text = "Details"
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(560, 340)
        lblCreated.SetBounds(8, 8, 544, 18)
        lblModified.SetBounds(8, 28, 544, 18)
        lvwEvents.SetBounds(8, 52, 544, 250)
        lvwEvents.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lvwEvents.View = View.Details
        lvwEvents.FullRowSelect = True
        lvwEvents.Columns.Add("Date", 130) : lvwEvents.Columns.Add("User", 100)
        lvwEvents.Columns.Add("Event", 120) : lvwEvents.Columns.Add("Details", 300)
        btnClose.SetBounds(477, 308, 75, 25) : btnClose.Text = "Close" : btnClose.DialogResult = DialogResult.Cancel
        btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Controls.AddRange({lblCreated, lblModified, lvwEvents, btnClose})
        CancelButton = btnClose
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            If _itemType = EventItemType.Document Then
                Using cmd As New OleDbCommand("SELECT Documents.CreateDateTime, c.FullName AS Creator, Documents.LastModDateTime, m.FullName AS Modifier FROM Documents" &
                                              " LEFT JOIN Users c ON c.UserID = Documents.CreatorID LEFT JOIN Users m ON m.UserID = Documents.LastModID WHERE Documents.DocID = ?", con)
                    cmd.Parameters.AddWithValue("@DocID", _itemID)
                    Using dr As OleDbDataReader = cmd.ExecuteReader
                        If dr.Read Then
                            lblCreated.Text = "Created: " & dr("CreateDateTime") & " by " & dr("Creator")
                            lblModified.Text = "Last modified: " & dr("LastModDateTime") & " by " & dr("Modifier")
                        End If
                    End Using
                End Using
            End If
            Using cmd As New OleDbCommand("SELECT EventLog.EventDateTime, Users.FullName, EventLog.Title, EventLog.Details FROM EventLog LEFT JOIN Users ON Users.UserID = EventLog.UserID" &
                                          " WHERE EventLog.ItemType = ? AND EventLog.ItemID = ? ORDER BY EventLog.EventDateTime DESC, EventLog.EntryID DESC", con)
                cmd.Parameters.AddWithValue("@ItemType", CInt(_itemType))
                cmd.Parameters.AddWithValue("@ItemID", _itemID)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        lvwEvents.Items.Add(New ListViewItem(New String() {dr(0) & "", dr(1) & "", dr(2) & "", dr(3) & ""}))
                    End While
                End Using
            End Using
        End Using
    End Sub
End Class
