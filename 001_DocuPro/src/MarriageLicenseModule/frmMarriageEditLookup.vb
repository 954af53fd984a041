' frmMarriageEditLookup: edits one of the marriage lookup lists (races, end reasons, proofs of
' age and identity), written from the call in frmMain (btnMarriage_ItemClick: LoadLookupValue,
' Text, ShowDialog). Rows are added, changed and deleted in a grid and written on Save; an entry a
' license uses is made inactive instead of deleted.
Imports MarriageLicenseModule.Domain
Imports MLData = MarriageLicenseModule.Data.MarriageDataFactory

''' <summary>
''' The grid is bound to a DataTable that LoadLookupValue builds. SaveChanges walks the rows by
''' RowState, writes each change, then reloads the list so ids and inactive flags match the store.
''' </summary>
Public Class frmMarriageEditLookup : Inherits DocuPro.DocuproFormTemplate

    Private _type As TypeDefinition.ValidationType
    Private _table As DataTable
    Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AllowUserToDeleteRows = True, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly btnSave As New Button With {.Text = "Save", .Name = "btnSave"}
    ''' <summary>
    ''' Close carries DialogResult Cancel and is the form's CancelButton, so Close or Esc ends the
    ''' dialog. Save keeps it open.
    ''' </summary>
    Private ReadOnly btnClose As New Button With {.Text = "Close", .Name = "btnClose", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        MyBase.New()
        Size = New Size(480, 420)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        buttons.Controls.AddRange(New Control() {btnClose, btnSave})
        Controls.Add(grid)
        Controls.Add(buttons)
        CancelButton = btnClose
        ' SaveChanges' result is discarded here; failures are reported inside it.
        AddHandler btnSave.Click, Sub() SaveChanges()
    End Sub

    Public ReadOnly Property LookupType As TypeDefinition.ValidationType
        Get
            Return _type
        End Get
    End Property

    ''' <summary>Shows the entries of the list (inactive ones included).</summary>
    Public Sub LoadLookupValue(ByVal lookupType As TypeDefinition.ValidationType)
        _type = lookupType
        _table = New DataTable
        ' The column defaults give a row added in the grid Id 0, which SaveChanges treats as never
        ' stored.
        _table.Columns.Add("Id", GetType(Integer)).DefaultValue = 0
        _table.Columns.Add("Code", GetType(String)).DefaultValue = ""
        _table.Columns.Add("Description", GetType(String)).DefaultValue = ""
        _table.Columns.Add("Inactive", GetType(Boolean)).DefaultValue = False
        Try
            ' True includes inactive entries. If the read fails, the empty table is still bound,
            ' so the grid opens empty.
            For Each v In MLData.GetLookups(lookupType, True)
                _table.Rows.Add(v.Id, v.Code, v.Description, v.Inactive)
            Next
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The lookup list could not be read: " & ex.Message & ".", ex)
        End Try
        ' AcceptChanges marks the loaded rows Unchanged, so only the user's edits show up as
        ' Added, Modified or Deleted.
        _table.AcceptChanges()
        grid.DataSource = _table
        grid.Columns("Id").Visible = False
    End Sub

    ''' <summary>Writes the added, changed and deleted rows. Returns False when one failed.</summary>
    Public Function SaveChanges() As Boolean
        ' These two calls commit a cell still being edited and the current row. Without them the
        ' last value typed would not yet be in the table when row states are read.
        grid.EndEdit()
        BindingContext(_table).EndCurrentEdit()
        Dim kept As New List(Of String)
        Try
            ' The rows are copied to a list first because SaveChanges writes the Id of each saved
            ' row back into the table while looping over it.
            For Each r As DataRow In _table.Rows.Cast(Of DataRow).ToList
                Select Case r.RowState
                    Case DataRowState.Deleted
                        ' A deleted row's values can only be read through the Original version;
                        ' reading the current version throws.
                        Dim v As New LookupValue With {.Id = CInt(r("Id", DataRowVersion.Original)), .LookupType = _type,
                            .Code = CStr(r("Code", DataRowVersion.Original) & ""), .Description = CStr(r("Description", DataRowVersion.Original) & "")}
                        ' Rows with Id 0 were never stored, so nothing is deleted. A False from
                        ' DeleteLookup puts the description in the list shown below.
                        If v.Id > 0 AndAlso Not MLData.DeleteLookup(v) Then kept.Add(v.Description)
                    Case DataRowState.Added, DataRowState.Modified
                        ' A row with a blank description is not saved. The reload below then drops
                        ' it from the grid.
                        If String.IsNullOrWhiteSpace(r("Description") & "") Then Continue For
                        ' Val tolerates a DBNull or empty Id, giving 0 for a new row. A null
                        ' Inactive counts as False.
                        Dim v As New LookupValue With {.Id = CInt(Val(r("Id") & "")), .LookupType = _type, .Code = (r("Code") & "").Trim,
                            .Description = (r("Description") & "").Trim, .Inactive = Not IsDBNull(r("Inactive")) AndAlso CBool(r("Inactive"))}
                        ' The id that SaveLookup returns is written back into the row.
                        r("Id") = MLData.SaveLookup(v)
                End Select
            Next
        Catch ex As Exception
            ' The loop stops at the first exception, though rows before it were already written.
            ' With no reload, the grid keeps the user's edits.
            EventManager.RaiseApplicationError(Me, "The lookup list could not be saved: " & ex.Message & ".", ex)
            Return False
        End Try
        If kept.Count > 0 Then
            MessageBox.Show(Me, "These entries are used by licenses and were made inactive instead of deleted:" & vbCrLf & String.Join(vbCrLf, kept), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        LoadLookupValue(_type)
        Return True
    End Function

End Class
