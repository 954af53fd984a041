' "View Details": who created and last changed an item (for a document: Documents.CreatorID /
' LastModID) and its event log entries, newest first; for an ePackage, its status history.

Public Class frmDocInfo
    Inherits Form

    ''' <summary>
    ''' The item type picks the history shown. ERecording reads package status history, Document
    ''' adds the creator and modifier lines, and every other type shows only its event log entries.
    ''' </summary>
    Private ReadOnly _itemType As EventLogItemType
    Private ReadOnly _itemID As Integer
    Friend WithEvents lblCreated As New Label
    Friend WithEvents lblModified As New Label
    Friend WithEvents lvwEvents As New ListView
    Friend WithEvents btnClose As New Button

    ''' <summary>itemNumber, when given, names the item in the caption.</summary>
    Friend Sub New(ByVal itemType As EventLogItemType, ByVal itemID As Integer, ByVal itemNumber As String)
        _itemType = itemType
        _itemID = itemID
        ' An empty or missing itemNumber gives the plain caption "Details".
        Text = If(String.IsNullOrEmpty(itemNumber), "Details", "Details: " & itemNumber)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(560, 340)
        lblCreated.SetBounds(8, 8, 544, 18)
        lblModified.SetBounds(8, 28, 544, 18)
        lvwEvents.SetBounds(8, 52, 544, 250)
        ' Anchored on all sides, the list grows with the window while the labels and the Close
        ' button keep their places.
        lvwEvents.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        lvwEvents.View = View.Details
        lvwEvents.FullRowSelect = True
        lvwEvents.Columns.Add("Date", 130) : lvwEvents.Columns.Add("User", 100)
        lvwEvents.Columns.Add("Event", 120) : lvwEvents.Columns.Add("Details", 300)
        ' Close uses DialogResult Cancel and is the CancelButton, so Esc also closes the window.
        btnClose.SetBounds(477, 308, 75, 25) : btnClose.Text = "Close" : btnClose.DialogResult = DialogResult.Cancel
        btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Controls.AddRange({lblCreated, lblModified, lvwEvents, btnClose})
        CancelButton = btnClose
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Packages return before the event log query, so their list holds only status history.
        If _itemType = EventLogItemType.ERecording Then
            ShowPackageHistory()
            Return
        End If
        If _itemType = EventLogItemType.Document Then
            ' The LEFT JOINs keep the row when a creator or modifier user is missing, leaving the
            ' name blank. An unknown DocID returns no rows and leaves both labels empty.
            For Each r As DataRow In AdminDb.Table("SELECT Documents.CreateDateTime, c.FullName AS Creator, Documents.LastModDateTime, m.FullName AS Modifier FROM Documents" &
                                                   " LEFT JOIN Users c ON c.UserID = Documents.CreatorID LEFT JOIN Users m ON m.UserID = Documents.LastModID WHERE Documents.DocID = ?", _itemID).Rows
                lblCreated.Text = "Created: " & r("CreateDateTime") & " by " & r("Creator")
                lblModified.Text = "Last modified: " & r("LastModDateTime") & " by " & r("Modifier")
            Next
        End If
        ' ItemType is matched on the enum's integer value. Entries with the same time are ordered
        ' by EntryID, highest first, so the latest written comes first.
        For Each r As DataRow In AdminDb.Table("SELECT EventLog.EventDateTime, Users.FullName, EventLog.Title, EventLog.Details FROM EventLog LEFT JOIN Users ON Users.UserID = EventLog.UserID" &
                                               " WHERE EventLog.ItemType = ? AND EventLog.ItemID = ? ORDER BY EventLog.EventDateTime DESC, EventLog.EntryID DESC", CInt(_itemType), _itemID).Rows
            lvwEvents.Items.Add(New ListViewItem(New String() {r(0) & "", r(1) & "", r(2) & "", r(3) & ""}))
        Next
    End Sub

    ''' <summary>
    ''' A package writes no event log: its history is eStatusHistory, each entry with the queue the
    ''' package was in and the reasons recorded under it.
    ''' </summary>
    Private Sub ShowPackageHistory()
        ' Reasons are grouped by StatusHistoryID as text to match the key built from each history
        ' row below. The lookup gives an empty sequence for an entry with no reasons.
        Dim reasons = AdminDb.Table("SELECT StatusHistoryID, Message FROM ePackageErrors WHERE ePackageID = ? ORDER BY ePackageErrorID", _itemID).Rows.Cast(Of DataRow).ToLookup(Function(m) m(0) & "", Function(m) m(1) & "")
        For Each r As DataRow In AdminDb.Table("SELECT h.StatusHistoryID, h.EntryDateTime, Users.FullName, h.HistoryType, WorkflowTasks.TaskName FROM eStatusHistory h" &
                                               " LEFT JOIN Users ON Users.UserID = h.UserID LEFT JOIN WorkflowTasks ON WorkflowTasks.TaskID = h.QueueID" &
                                               " WHERE h.ePackageID = ? ORDER BY h.EntryDateTime DESC, h.StatusHistoryID DESC", _itemID).Rows
            Dim messages = reasons(r("StatusHistoryID") & "")
            ' HistoryType is shown by its StatusHistoryType name. The last column is the queue
            ' name, followed by the reasons joined with "; " after a colon when there are any.
            lvwEvents.Items.Add(New ListViewItem(New String() {r("EntryDateTime") & "", r("FullName") & "", CType(CInt(r("HistoryType")), ERecordingModule.StatusHistoryType).ToString,
                                                               r("TaskName") & If(messages.Any, ": " & String.Join("; ", messages), "")}))
        Next
    End Sub
End Class

''' <summary>The item types the details window is opened for, with the values EventLog.ItemType stores.</summary>
Public Enum EventLogItemType As Integer
    ''' <summary>
    ''' Each member takes its value from EventItemType or the titles repository, so the number
    ''' stored in EventLog.ItemType matches across both.
    ''' </summary>
    Document = EventItemType.Document
    Receipt = EventItemType.Receipt
    Torrens = EventItemType.TorrensCertificates
    MarriageLicense = EventItemType.MarriageLicense
    Title = CSA.Titles.Data.TitleRepository.TitleEventItemType
    ''' <summary>
    ''' ERecording never reaches the EventLog query, because OnLoad sends it to the package history
    ''' instead.
    ''' </summary>
    ERecording = 8
End Enum
