' eRecordingLookupEditorControl: the options window's list of eRecording rejection reasons (all
' of eRejectionReasons, inactive ones in grey). Selecting one raises OnReasonSelected with it;
' "Add..." opens frmERecordingSingleLookup to add one. The list reloads whenever a reason is
' added or saved.

Imports ERecordingModule
Imports DocuPro.Utilities.Contracts

Public Class eRecordingLookupEditorControl
    Inherits UserControl

    ''' <summary>Raised when a reason is selected in the list.</summary>
    Public Event OnReasonSelected As EventHandler(Of TypeEventArgs(Of IRecordingError))

    ''' <summary>
    ''' WithEvents lets the Handles clause below wire SelectedIndexChanged to this list, which is
    ''' built in code, not by a designer.
    ''' </summary>
    Friend WithEvents lvwLookupValues As New ListView
    Private WithEvents btnAdd As New Button

    ''' <summary>Set by the designer; the list is always the rejection reasons.</summary>
    Public Property ID As Integer

    ''' <summary>A stored reason as the selection event hands it on.</summary>
    Private Class StoredReason
        Implements IRecordingError
        ''' <summary>
        ''' Only the ID, the message and IsRejection are filled when a reason is selected; the other
        ''' two members stay 0.
        ''' </summary>
        Public Property RejectionReasonId As Integer Implements IRecordingError.RejectionReasonId
        Public Property Message As String = "" Implements IRecordingError.Message
        Public Property IsRejection As Boolean Implements IRecordingError.IsRejection
        Public Property ERecordDocumentID As Integer Implements IRecordingError.ERecordDocumentID
        Public Property PRIADocumentIndex As Integer Implements IRecordingError.PRIADocumentIndex
    End Class

    Public Sub New()
        lvwLookupValues.View = View.Details
        lvwLookupValues.FullRowSelect = True
        lvwLookupValues.HideSelection = False
        lvwLookupValues.MultiSelect = False
        lvwLookupValues.HeaderStyle = ColumnHeaderStyle.Nonclickable
        lvwLookupValues.Columns.Add("Reason", 300)
        lvwLookupValues.Columns.Add("Sort", 50)
        lvwLookupValues.Columns.Add("Active", 60)
        lvwLookupValues.Location = New Point(0, 0)
        lvwLookupValues.Size = New Size(448, 140)
        lvwLookupValues.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Bottom
        btnAdd.Text = "Add..."
        btnAdd.Size = New Size(75, 24)
        btnAdd.Location = New Point(0, 146)
        btnAdd.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Controls.Add(lvwLookupValues)
        Controls.Add(btnAdd)
        Size = New Size(448, 172)
        ' ReasonsChanged is a Shared event, so this subscription holds the control for as long as
        ' it stays on the event.
        AddHandler eRecordingSingleLookupValue.ReasonsChanged, AddressOf Reasons_Changed
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The handler is removed when the control is disposed; otherwise the shared event would
        ' keep calling into a disposed control.
        If disposing Then RemoveHandler eRecordingSingleLookupValue.ReasonsChanged, AddressOf Reasons_Changed
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>Fills the list from eRejectionReasons in sort order; Tag is the RejectionReasonID.</summary>
    Public Sub LoadRejectionReasons()
        ' The selected reason is remembered by its ID before the list is cleared, so after a
        ' reload the same reason is selected again; 0 stands for no selection.
        Dim selectedId As Integer = If(lvwLookupValues.SelectedItems.Count > 0, CInt(lvwLookupValues.SelectedItems(0).Tag), 0)
        lvwLookupValues.BeginUpdate()
        lvwLookupValues.Items.Clear()
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Using cmd As New OleDb.OleDbCommand("SELECT RejectionReasonID, Reason, IsRejection, IsActive, SortOrder FROM eRejectionReasons ORDER BY SortOrder, Reason", cn)
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                    While rd.Read
                        ' IsActive may be read as a number or as "True"/"False" text; either
                        ' counts. For example "-1" gives Val -1 and is active, while "False" gives
                        ' Val 0, is not "true", and is inactive.
                        Dim active As Boolean = Val(rd("IsActive") & "") <> 0 OrElse (rd("IsActive") & "").ToLower = "true"
                        Dim item As New ListViewItem(CStr(rd("Reason") & ""))
                        item.SubItems.Add(rd("SortOrder") & "")
                        item.SubItems.Add(If(active, "Yes", "No"))
                        ' Tag holds an Integer, which the selection check below and the selection
                        ' handler both convert back.
                        item.Tag = CInt(rd("RejectionReasonID"))
                        If Not active Then item.ForeColor = Color.Gray
                        lvwLookupValues.Items.Add(item)
                        If item.Tag = selectedId Then item.Selected = True
                    End While
                End Using
            End Using
        End Using
        lvwLookupValues.EndUpdate()
    End Sub

    Private Sub Reasons_Changed(ByVal sender As Object, ByVal e As EventArgs)
        ' The shared event can still fire while this control is being torn down, so a disposed
        ' control does not reload.
        If Not IsDisposed Then LoadRejectionReasons()
    End Sub

    Private Sub lvwLookupValues_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwLookupValues.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared, for example between
        ' leaving one item and picking another, so an empty selection raises nothing.
        If lvwLookupValues.SelectedItems.Count = 0 Then Return
        Dim item As ListViewItem = lvwLookupValues.SelectedItems(0)
        ' The event carries only the ID and the shown text; LoadReason reads the rest again from
        ' the table by that ID.
        Dim reason As New StoredReason With {.RejectionReasonId = CInt(item.Tag), .Message = item.Text, .IsRejection = True}
        RaiseEvent OnReasonSelected(Me, New TypeEventArgs(Of IRecordingError)(reason))
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        Using f As New frmERecordingSingleLookup
            ' The inner control's AddMode is set as well so that its Save button is hidden. The
            ' list reloads itself through ReasonsChanged once the reason is added.
            f.AddMode = True
            f.ERecordingSingleLookupValue1.AddMode = True
            f.ShowDialog(Me)
        End Using
    End Sub
End Class
