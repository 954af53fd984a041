' DocuPro's Manage > Torrens Certificates windows: frmTorrensLookupEditor (the certificate-type
' and consideration-type lists, each certificate type with the report that prints it) and
' frmTorrensManagement (the module's recording options), written from the calls in frmMain.8 and
' frmMain.9. They keep their data through AutoTorrensModule.Repository and Util.
Imports AutoTorrensModule
Imports AutoTorrensModule.Domain

''' <summary>
''' Call LoadLookupValue before the form is shown, because SaveAndClose saves through the type and
''' table stored there.
''' </summary>
Public Class frmTorrensLookupEditor
    Inherits Form

    Private _type As TypeDefinition.ValidationType
    Private _table As DataTable
    ''' <summary>
    ''' AutoGenerateColumns is off, so only the columns that LoadLookupValue adds appear, whatever
    ''' other columns the table has.
    ''' </summary>
    Friend ReadOnly gridLookups As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .RowHeadersWidth = 24,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend ReadOnly btnOK As New Button With {.Text = "OK", .Width = 80}
    Friend ReadOnly btnCancel As New Button With {.Text = "Cancel", .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        ClientSize = New Size(460, 340)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(btnCancel)
        buttons.Controls.Add(btnOK)
        ' The Fill grid is added before the Bottom button panel so that it docks into the space
        ' left above the buttons.
        Controls.Add(gridLookups)
        Controls.Add(buttons)
        CancelButton = btnCancel
        AddHandler btnOK.Click, AddressOf SaveAndClose
        ' A cell value that the grid cannot show, such as a report ID missing from the combo list,
        ' is ignored rather than raising the grid's default error dialog.
        AddHandler gridLookups.DataError, Sub(s, e) e.ThrowException = False
    End Sub

    ''' <summary>Shows one lookup list for editing; certificate types also choose their report.</summary>
    Public Sub LoadLookupValue(ByVal type As TypeDefinition.ValidationType)
        _type = type
        Text = If(type = TypeDefinition.ValidationType.CertificateType, "Certificate Types", "Consideration Types")
        _table = Repository.Lookups.GetList(type)
        ' Cleared so that a second call does not stack up duplicate columns.
        gridLookups.Columns.Clear()
        gridLookups.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "LookupName", .HeaderText = "Name", .DataPropertyName = "Name"})
        If type = TypeDefinition.ValidationType.CertificateType Then
            Dim reports = Repository.Reports.GetTorrensReports()
            ' A "(none)" entry with ID 0 at the top of the report list gives a certificate type
            ' without a report a value it can show and choose.
            Dim none = reports.NewRow()
            none("ReportDefinitionID") = 0
            none("Name") = "(none)"
            reports.Rows.InsertAt(none, 0)
            gridLookups.Columns.Add(New DataGridViewComboBoxColumn With {.Name = "Report", .HeaderText = "Certificate Report", .DataPropertyName = "ReportDefinitionID",
                .DataSource = reports, .ValueMember = "ReportDefinitionID", .DisplayMember = "Name", .ValueType = GetType(Integer)})
        End If
        ' The table is bound after the columns exist so that each column's DataPropertyName binds
        ' to its table column.
        gridLookups.DataSource = _table
    End Sub

    Private Sub SaveAndClose(ByVal sender As Object, ByVal e As EventArgs)
        ' EndEdit commits the cell being typed in, and EndCurrentEdit pushes the current row into
        ' the DataTable; without both, the last edit would be missing from the saved list.
        gridLookups.EndEdit()
        BindingContext(_table).EndCurrentEdit()
        Repository.Lookups.SaveList(_type, _table)
        DialogResult = DialogResult.OK
    End Sub
End Class

''' <summary>
''' Reads the options when the form loads, shows them for editing, and writes all five back on OK.
''' </summary>
Public Class frmTorrensManagement
    Inherits Form

    Friend ReadOnly chkAttach As New CheckBox With {.Text = "Record by attaching an existing document", .AutoSize = True}
    Friend ReadOnly cboInstrument As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend ReadOnly cboDepartment As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend ReadOnly txtGrantor As New TextBox
    Friend ReadOnly chkDeedDate As New CheckBox With {.Text = "Use the deed's recorded date as the recorded date", .AutoSize = True}
    Friend ReadOnly btnOK As New Button With {.Text = "OK", .Width = 80}
    Friend ReadOnly btnCancel As New Button With {.Text = "Cancel", .Width = 80, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Torrens Certificate Options"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(440, 210)
        chkAttach.Location = New Point(12, 12)
        Controls.Add(chkAttach)
        Dim y = 40
        ' Three label/field rows 28 apart, starting at y 40 (rows at 40, 68 and 96), so y ends at
        ' 124; the deed-date box then goes at 128 and the buttons at 164, inside the 210-high
        ' client area.
        For Each f In {Tuple.Create("Recording instrument", CType(cboInstrument, Control)), Tuple.Create("Recording department", CType(cboDepartment, Control)),
                       Tuple.Create("Default grantor", CType(txtGrantor, Control))}
            Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True, .Location = New Point(12, y + 3)})
            f.Item2.SetBounds(150, y, 270, 21)
            Controls.Add(f.Item2)
            y += 28
        Next
        chkDeedDate.Location = New Point(12, y + 4)
        Controls.Add(chkDeedDate)
        btnOK.Location = New Point(254, y + 40)
        btnCancel.Location = New Point(340, y + 40)
        Controls.Add(btnOK)
        Controls.Add(btnCancel)
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' The options are read when the form loads, not in the constructor.
        AddHandler Load, AddressOf LoadOptions
        AddHandler btnOK.Click, AddressOf SaveOptions
    End Sub

    Private Sub LoadOptions(ByVal sender As Object, ByVal e As EventArgs)
        Fill(cboInstrument, Repository.Lookups.GetInstruments(), "InstrumentID", "Name", Util.GetRecordingInstrument())
        Fill(cboDepartment, Repository.Lookups.GetDepartments(), "DeptID", "DeptName", Util.GetRecordingDepartment())
        chkAttach.Checked = Util.ShouldUseAttachedRecording()
        txtGrantor.Text = Util.DefaultGrantorName()
        chkDeedDate.Checked = Util.ShouldUseDeedDateAsRecordedDate()
    End Sub

    ''' <summary>
    ''' Adds a "(none)" row with ID 0 to the given table, binds the combo and selects the row whose
    ''' ID equals the saved one. With a saved 12 and IDs 0, 5 and 12, index 2 is selected. An unset
    ''' option reads as 0 and selects "(none)". If no row matches, the selection stays where binding
    ''' put it.
    ''' </summary>
    Private Shared Sub Fill(ByVal combo As ComboBox, ByVal table As DataTable, ByVal idColumn As String, ByVal nameColumn As String, ByVal selected As Integer)
        Dim none = table.NewRow()
        none(idColumn) = 0
        none(nameColumn) = "(none)"
        table.Rows.InsertAt(none, 0)
        combo.DisplayMember = nameColumn
        combo.ValueMember = idColumn
        combo.DataSource = table
        For i As Integer = 0 To table.Rows.Count - 1
            If CInt(Val(table.Rows(i)(idColumn).ToString)) = selected Then combo.SelectedIndex = i
        Next
    End Sub

    Private Sub SaveOptions(ByVal sender As Object, ByVal e As EventArgs)
        Util.SetSetting(Util.AttachRecordingKey, chkAttach.Checked.ToString)
        ' Appending "" turns a missing SelectedValue into "", which Val reads as 0 and stores as
        ' "0", the same as "(none)".
        Util.SetSetting(Util.RecordingInstrumentKey, CInt(Val(cboInstrument.SelectedValue & "")).ToString)
        Util.SetSetting(Util.RecordingDepartmentKey, CInt(Val(cboDepartment.SelectedValue & "")).ToString)
        Util.SetSetting(Util.DefaultGrantorKey, txtGrantor.Text.Trim)
        ' Booleans are stored as "True" or "False", the strings that Util compares against when it
        ' reads them.
        Util.SetSetting(Util.DeedDateKey, chkDeedDate.Checked.ToString)
        DialogResult = DialogResult.OK
    End Sub
End Class
