' eRecordingSingleLookupValue: one eRecording rejection reason (eRejectionReasons: Reason,
' SortOrder, IsActive). In frmERecordingSingleLookup (AddMode) it adds a new reason; in the
' options window it shows the reason picked in eRecordingLookupEditorControl (LoadReason) and
' saves its changes. Every add or save raises ReasonsChanged so the lists reload.

Imports ERecordingModule

Public Class eRecordingSingleLookupValue
    Inherits UserControl

    ''' <summary>Raised after a reason is added or saved.</summary>
    Friend Shared Event ReasonsChanged As EventHandler

    Friend WithEvents txtName As New TextBox
    Friend WithEvents txtSort As New TextBox
    Friend WithEvents chkIsActive As New CheckBox
    Private ReadOnly lblSort As New Label
    ''' <summary>
    ''' WithEvents lets the Handles clause on btnSave_Click wire the button's Click.
    ''' </summary>
    Private WithEvents btnSave As New Button

    Private _addMode As Boolean
    ''' <summary>
    ''' 0 means no stored reason is shown, and Save then does nothing.
    ''' </summary>
    Private _id As Integer

    Public Sub New()
        txtName.Location = New Point(0, 0)
        txtName.Size = New Size(184, 20)
        txtName.MaxLength = 255
        lblSort.Text = "Sort:"
        lblSort.AutoSize = True
        lblSort.Location = New Point(0, 27)
        txtSort.Location = New Point(30, 24)
        txtSort.Size = New Size(36, 20)
        chkIsActive.Text = "Active"
        chkIsActive.AutoSize = True
        chkIsActive.Location = New Point(72, 26)
        btnSave.Text = "Save"
        btnSave.Location = New Point(132, 23)
        btnSave.Size = New Size(52, 22)
        Controls.AddRange(New Control() {txtName, lblSort, txtSort, chkIsActive, btnSave})
        Size = New Size(186, 58)
        ' Sets the Save button's visibility for the starting mode (not AddMode, so Save is shown).
        UpdateMode()
    End Sub

    ''' <summary>True when the control adds a new reason (no Save button; the dialog's OK adds).</summary>
    Public Property AddMode As Boolean
        Get
            Return _addMode
        End Get
        Set(ByVal value As Boolean)
            ' Changing the mode always updates the Save button's visibility.
            _addMode = value
            UpdateMode()
        End Set
    End Property

    ''' <summary>RejectionReasonID of the reason shown; 0 for none.</summary>
    Public Property ID As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            ' Setting ID loads nothing; only LoadReason fills the fields from the table.
            _id = value
        End Set
    End Property

    Public Property IsActive As Boolean
        Get
            Return chkIsActive.Checked
        End Get
        Set(ByVal value As Boolean)
            chkIsActive.Checked = value
        End Set
    End Property

    Public Property RejectionReasonName As String
        Get
            ' The name is trimmed, so stored reasons carry no leading or trailing spaces; IsValid
            ' tests the same trimmed text.
            Return txtName.Text.Trim
        End Get
        Set(ByVal value As String)
            txtName.Text = If(value, "")
        End Set
    End Property

    Public Property Sort As Integer
        Get
            ' Val reads the leading number: "12abc" gives 12, "" gives 0, and "3.7" gives 3.7,
            ' which CInt rounds to 4.
            Return CInt(Val(txtSort.Text))
        End Get
        Set(ByVal value As Integer)
            txtSort.Text = value.ToString
        End Set
    End Property

    Private Sub UpdateMode()
        btnSave.Visible = Not _addMode
    End Sub

    ''' <summary>One more than the highest sort value stored (1 when there are none).</summary>
    Public Function GetNextSort() As Integer
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Using cmd As New OleDb.OleDbCommand("SELECT MAX(SortOrder) FROM eRejectionReasons", cn)
                ' With no rows, MAX returns DBNull, which becomes "" and then Val 0, so the result
                ' is 1; with a highest SortOrder of 7 it is 8.
                Return CInt(Val(cmd.ExecuteScalar() & "")) + 1
            End Using
        End Using
    End Function

    ''' <summary>A reason needs a name and a whole-number sort value.</summary>
    Public Function IsValid() As Boolean
        If txtName.Text.Trim = "" Then Return False
        Dim n As Integer
        ' An empty sort is accepted and reads as 0 through Sort; "1.5" fails TryParse and is
        ' refused.
        Return txtSort.Text.Trim = "" OrElse Integer.TryParse(txtSort.Text.Trim, n)
    End Function

    ''' <summary>Stores the shown values as a new rejection reason.</summary>
    Public Sub AddRejectionReason()
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            ' A new reason is always stored with IsRejection 1 and FilterType 0; the values come
            ' from the trimmed name, the check box and Sort.
            Using cmd As New OleDb.OleDbCommand("INSERT INTO eRejectionReasons (Reason, IsRejection, IsActive, SortOrder, FilterType) VALUES (?, 1, ?, ?, 0)", cn)
                cmd.Parameters.AddWithValue("@Reason", RejectionReasonName)
                cmd.Parameters.AddWithValue("@IsActive", If(IsActive, 1, 0))
                cmd.Parameters.AddWithValue("@SortOrder", Sort)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Raised after the connection is closed, so every open list reloads and finds the new row.
        RaiseEvent ReasonsChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Shows the stored reason the given error names (by its RejectionReasonId).</summary>
    Public Sub LoadReason(ByVal reason As IRecordingError)
        ' Nothing leaves the shown values as they are.
        If reason Is Nothing Then Return
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Using cmd As New OleDb.OleDbCommand("SELECT Reason, IsActive, SortOrder FROM eRejectionReasons WHERE RejectionReasonID = ?", cn)
                cmd.Parameters.AddWithValue("@ID", reason.RejectionReasonId)
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                    ' When no row has the ID, the method returns here with _id, the fields, the
                    ' mode and the visibility unchanged.
                    If Not rd.Read Then Return
                    ' _id is taken only once the row is found, so a later Save updates the row
                    ' that is shown.
                    _id = reason.RejectionReasonId
                    RejectionReasonName = rd("Reason") & ""
                    ' The same active test as the list uses, so both agree on numeric and
                    ' "True"/"False" values.
                    IsActive = Val(rd("IsActive") & "") <> 0 OrElse (rd("IsActive") & "").ToLower = "true"
                    Sort = CInt(Val(rd("SortOrder") & ""))
                End Using
            End Using
        End Using
        ' A loaded reason is edited in place, so the Save button is shown again even if the
        ' control was in add mode.
        AddMode = False
        Visible = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' With no reason loaded there is no row to update.
        If _id = 0 Then Return
        If Not IsValid() Then
            MessageBox.Show("Enter a reason and a whole-number sort value.", "Rejection Reason", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtName.Focus()
            Return
        End If
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Using cmd As New OleDb.OleDbCommand("UPDATE eRejectionReasons SET Reason = ?, IsActive = ?, SortOrder = ? WHERE RejectionReasonID = ?", cn)
                cmd.Parameters.AddWithValue("@Reason", RejectionReasonName)
                cmd.Parameters.AddWithValue("@IsActive", If(IsActive, 1, 0))
                cmd.Parameters.AddWithValue("@SortOrder", Sort)
                cmd.Parameters.AddWithValue("@ID", _id)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The list in eRecordingLookupEditorControl reloads and keeps this reason selected by its
        ' ID.
        RaiseEvent ReasonsChanged(Me, EventArgs.Empty)
    End Sub
End Class
