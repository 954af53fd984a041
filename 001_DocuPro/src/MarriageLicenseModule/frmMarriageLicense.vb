' frmMarriageLicense: the window of one marriage license (an MDI child of frmMain), written from
' the calls in frmStartPage (LicenseSelected, AddNewLicense). It loads a license by id (0: a new
' one), edits the license, both applicants and the ceremony, checks and saves it, issues it (issue
' and expiration dates), prints or previews it (CustomLayouts.MarriageLayout), logs its events and
' shows them (View Details of the main window's Marriages menu, which it shows) and listens to the
' notifier so a deleted document is no longer linked.
Imports MarriageLicenseModule
Imports MarriageLicenseModule.Domain
Imports MLData = MarriageLicenseModule.Data.MarriageDataFactory
Imports MLOptions = DocuPro.MarriageLicense.MarriageOptions
Imports License = MarriageLicenseModule.Domain.MarriageLicense

''' <summary>
''' The window edits one License object in place. ShowLicense copies it into the controls, and
''' ReadLicense copies the controls back. _loading silences change tracking while code fills the
''' controls. IsSaved drives the title star and the prompt on closing.
''' </summary>
Public Class frmMarriageLicense : Inherits DocuPro.DocuproFormTemplate : Implements IDocumentObserver

    Private _license As License
    Private _isSaved As Boolean = True
    ''' <summary>
    ''' True while ShowLicense or IssueLicense set controls from code, so FieldChanged does not mark
    ''' the window changed.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' Only stored through CanExportLicense; nothing else in the class reads it.
    ''' </summary>
    Private _canExport As Boolean

    Private ReadOnly tools As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
    Private ReadOnly btnSave As New ToolStripButton("Save")
    Private ReadOnly btnIssue As New ToolStripButton("Issue License")
    Private ReadOnly btnPrint As New ToolStripButton("Print")
    Private ReadOnly btnPreview As New ToolStripButton("Print Preview")
    Private ReadOnly btnClose As New ToolStripButton("Close")
    Private ReadOnly body As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .Padding = New Padding(6)}

    Private ReadOnly txtNumber As New TextBox With {.Name = "txtNumber", .Width = 140}
    Private ReadOnly cboStatus As New ComboBox With {.Name = "cboStatus", .DropDownStyle = ComboBoxStyle.DropDownList, .Width = 140}
    Private ReadOnly dtApplication As DateTimePicker = NewDate("dtApplication")
    Private ReadOnly dtIssue As DateTimePicker = NewDate("dtIssue")
    Private ReadOnly dtExpiration As DateTimePicker = NewDate("dtExpiration")
    Private ReadOnly lblExported As New Label With {.AutoSize = True}
    Private ReadOnly applicant1 As New ApplicantEditor("Applicant 1")
    Private ReadOnly applicant2 As New ApplicantEditor("Applicant 2")
    Private ReadOnly dtMarriage As DateTimePicker = NewDate("dtMarriage")
    Private ReadOnly txtCity As New TextBox With {.Name = "txtCeremonyCity", .Width = 200}
    Private ReadOnly txtCounty As New TextBox With {.Name = "txtCeremonyCounty", .Width = 200}
    Private ReadOnly txtOfficiant As New TextBox With {.Name = "txtOfficiant", .Width = 250}
    Private ReadOnly txtOfficiantTitle As New TextBox With {.Name = "txtOfficiantTitle", .Width = 200}
    Private ReadOnly txtNotes As New TextBox With {.Name = "txtNotes", .Multiline = True, .Width = 560, .Height = 60, .ScrollBars = ScrollBars.Vertical}

    Public Sub New()
        MyBase.New()
        Size = New Size(660, 720)
        tools.Items.AddRange(New ToolStripItem() {btnSave, btnIssue, New ToolStripSeparator, btnPrint, btnPreview, New ToolStripSeparator, btnClose})
        ' The combo holds the enum values themselves, so ReadLicense can cast SelectedItem
        ' straight back to LicenseStatus.
        For Each s As LicenseStatus In [Enum].GetValues(GetType(LicenseStatus))
            cboStatus.Items.Add(s)
        Next

        ' NewGroup returns the inner table. Its Parent is the GroupBox, which is why lic.Parent
        ' and the others are added to body.
        Dim lic = NewGroup("License", 2)
        AddField(lic, "License #", txtNumber)
        AddField(lic, "Status", cboStatus)
        AddField(lic, "Application Date", dtApplication)
        AddField(lic, "Issue Date", dtIssue)
        AddField(lic, "Expiration Date", dtExpiration)
        AddField(lic, "", lblExported)
        Dim cer = NewGroup("Ceremony", 2)
        AddField(cer, "Date of Marriage", dtMarriage)
        AddField(cer, "City", txtCity)
        AddField(cer, "County", txtCounty)
        AddField(cer, "Officiant", txtOfficiant)
        AddField(cer, "Officiant's Title", txtOfficiantTitle)
        Dim notes = NewGroup("Notes", 1)
        notes.Controls.Add(txtNotes)
        body.Controls.AddRange(New Control() {lic.Parent, applicant1, applicant2, cer.Parent, notes.Parent})
        Controls.Add(body)
        ' Docking is laid out from the last-added control first. The strip added last therefore
        ' takes the top, and body fills the space below it.
        Controls.Add(tools)

        AddHandler btnSave.Click, Sub() Save()
        AddHandler btnIssue.Click, Sub() IssueLicense()
        AddHandler btnPrint.Click, Sub() PrintLicense(False)
        AddHandler btnPreview.Click, Sub() PrintLicense(True)
        AddHandler btnClose.Click, Sub() Close()
        ' Runs after every field exists and recurses into the group boxes and applicant editors. A
        ' control added later would not be watched.
        WatchChanges(Me)
    End Sub

#Region " Layout helpers "
    Friend Shared Function NewDate(ByVal name As String) As DateTimePicker
        ' The check box stands for "no date": unchecked, GetDate returns Nothing.
        Return New DateTimePicker With {.Name = name, .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False, .Width = 140}
    End Function

    ''' <summary>A group box holding a table of label/field pairs, columns pairs wide.</summary>
    Friend Shared Function NewGroup(ByVal title As String, ByVal columns As Integer) As TableLayoutPanel
        Dim box As New GroupBox With {.Text = title, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .MinimumSize = New Size(600, 0)}
        ' Each field takes a label cell and a field cell. Two columns mean four cells per row, so
        ' two pairs side by side.
        Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoSize = True, .ColumnCount = columns * 2}
        box.Controls.Add(table)
        Return table
    End Function

    Friend Shared Sub AddField(ByVal table As TableLayoutPanel, ByVal label As String, ByVal field As Control)
        ' TableLayoutPanel fills cells in order, so the label always lands just before its field.
        table.Controls.Add(New Label With {.Text = label, .AutoSize = True, .Anchor = AnchorStyles.Left})
        table.Controls.Add(field)
    End Sub

    Friend Shared Sub SetDate(ByVal picker As DateTimePicker, ByVal value As Date?)
        If value.HasValue Then
            picker.Value = value.Value
            picker.Checked = True
        Else
            ' With no value, Today is only a placeholder shown unchecked; GetDate ignores it.
            picker.Value = Today
            picker.Checked = False
        End If
    End Sub

    Friend Shared Function GetDate(ByVal picker As DateTimePicker) As Date?
        ' .Date drops the time part the picker may carry.
        If picker.Checked Then Return picker.Value.Date
        Return Nothing
    End Function

    ''' <summary>
    ''' ToolStrip buttons are not in Controls, so only the form fields are hooked.
    ''' </summary>
    Private Sub WatchChanges(ByVal parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then AddHandler c.TextChanged, AddressOf FieldChanged
            If TypeOf c Is ComboBox Then AddHandler DirectCast(c, ComboBox).SelectedIndexChanged, AddressOf FieldChanged
            If TypeOf c Is DateTimePicker Then AddHandler DirectCast(c, DateTimePicker).ValueChanged, AddressOf FieldChanged
            If TypeOf c Is NumericUpDown Then AddHandler DirectCast(c, NumericUpDown).ValueChanged, AddressOf FieldChanged
            WatchChanges(c)
        Next
    End Sub

    Private Sub FieldChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not _loading Then IsSaved = False
    End Sub
#End Region

    Public ReadOnly Property LicenseId As Integer
        Get
            ' 0 until a license has been loaded.
            Return If(_license Is Nothing, 0, _license.Id)
        End Get
    End Property

    Public ReadOnly Property License As License
        Get
            Return _license
        End Get
    End Property

    ''' <summary>False marks the window as changed (a "*" after its title).</summary>
    Public Property IsSaved As Boolean
        Get
            Return _isSaved
        End Get
        Set(ByVal value As Boolean)
            _isSaved = value
            ' Strips any trailing star and spaces before adding one. "Marriage License 12 *"
            ' becomes "Marriage License 12", so repeated sets never stack stars.
            Dim t = Text.TrimEnd("*"c, " "c)
            Text = If(value, t, t & " *")
        End Set
    End Property

    ''' <summary>The user may export this license; this window sends nothing itself.</summary>
    Public Property CanExportLicense As Boolean
        Get
            Return _canExport
        End Get
        Set(ByVal value As Boolean)
            _canExport = value
        End Set
    End Property

    ''' <summary>Loads the license of the id; 0 (or an id with no license) starts a new one.</summary>
    Public Sub LoadLicense(ByVal licenseId As Integer)
        Dim l As License = Nothing
        Try
            ' Lookups are filled before the license is shown, so SelectLookup in ShowApplicant
            ' finds the entries. A read error still falls through to a new blank license.
            applicant1.LoadLookups()
            applicant2.LoadLookups()
            If licenseId > 0 Then l = MLData.GetLicense(licenseId)
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license could not be read: " & ex.Message & ".", ex)
        End Try
        If l Is Nothing Then
            l = New License With {.ApplicationDate = Today}
            Try
                ' A failure to read the default county is ignored, and the new license keeps an
                ' empty county.
                l.CeremonyCounty = MLData.GetSetting(MLOptions.DefaultCounty)
            Catch
            End Try
        End If
        ShowLicense(l)
    End Sub

    Private Sub ShowLicense(ByVal l As License)
        ' Try/Finally resets _loading even if filling a control throws. Otherwise every later edit
        ' would go untracked.
        _loading = True
        Try
            _license = l
            txtNumber.Text = l.LicenseNumber
            cboStatus.SelectedItem = l.Status
            SetDate(dtApplication, l.ApplicationDate)
            SetDate(dtIssue, l.IssueDate)
            SetDate(dtExpiration, l.ExpirationDate)
            lblExported.Text = If(l.Exported, "Exported " & If(l.ExportedDate.HasValue, l.ExportedDate.Value.ToShortDateString, ""), "Not exported")
            applicant1.ShowApplicant(l.Applicant1)
            applicant2.ShowApplicant(l.Applicant2)
            SetDate(dtMarriage, l.MarriageDate)
            txtCity.Text = l.CeremonyCity
            txtCounty.Text = l.CeremonyCounty
            txtOfficiant.Text = l.OfficiantName
            txtOfficiantTitle.Text = l.OfficiantTitle
            txtNotes.Text = l.Notes
            ' Issuing is offered only while the license is still an application.
            btnIssue.Enabled = l.Status = LicenseStatus.Application
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>The license with the window's values (the same object, updated).</summary>
    Private Function ReadLicense() As License
        ' Writes into the loaded object rather than a copy. A declined or failed Save therefore
        ' still leaves _license holding the edited values.
        Dim l = _license
        l.LicenseNumber = txtNumber.Text.Trim
        ' With no status selected, the license counts as an application.
        l.Status = If(cboStatus.SelectedItem Is Nothing, LicenseStatus.Application, CType(cboStatus.SelectedItem, LicenseStatus))
        l.ApplicationDate = GetDate(dtApplication)
        l.IssueDate = GetDate(dtIssue)
        l.ExpirationDate = GetDate(dtExpiration)
        applicant1.ReadApplicant(l.Applicant1)
        applicant2.ReadApplicant(l.Applicant2)
        l.MarriageDate = GetDate(dtMarriage)
        l.CeremonyCity = txtCity.Text.Trim
        l.CeremonyCounty = txtCounty.Text.Trim
        l.OfficiantName = txtOfficiant.Text.Trim
        l.OfficiantTitle = txtOfficiantTitle.Text.Trim
        l.Notes = txtNotes.Text
        Return l
    End Function

    ''' <summary>Checks and saves the license. Criticals stop the save; warnings are shown and
    ''' the user chooses to go on. Returns True when saved.</summary>
    Public Function Save() As Boolean
        Dim l = ReadLicense()
        Dim warnings As New List(Of String), criticals As New List(Of String)
        Try
            MarriageLicenseModule.Model.BLL.LicenseValidator.Validate(l, warnings, criticals)
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license could not be checked: " & ex.Message & ".", ex)
            Return False
        End Try
        If criticals.Count > 0 Then
            ' Criticals are listed before warnings in the single message.
            MessageBox.Show(Me, "The license cannot be saved:" & vbCrLf & vbCrLf & String.Join(vbCrLf, criticals.Concat(warnings)), "Marriage License", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If warnings.Count > 0 AndAlso MessageBox.Show(Me, String.Join(vbCrLf, warnings) & vbCrLf & vbCrLf & "Save the license anyway?", "Marriage License", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return False
        End If
        ' IsNew is read before SaveLicense, so the log says "Created" or "Modified" as the license
        ' was before the write. The log entry uses l.Id after the save.
        Dim wasNew = l.IsNew
        Try
            MLData.SaveLicense(l)
            ' LogEvent shares the Try. An error from it is reported as a failed save and returns
            ' False, leaving the window marked unsaved.
            LogEvent(If(wasNew, "Created", "Modified"), "Marriage license " & l.LicenseNumber & " was " & If(wasNew, "created", "modified") & " (" & l.Status.ToString & ").", EventItemType.MarriageLicense, l.Id)
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license could not be saved: " & ex.Message & ".", ex)
            Return False
        End Try
        ' Redisplays the saved object, which also resets the Issue button for the new status, then
        ' retitles the window and clears the star.
        ShowLicense(l)
        Text = "Marriage License " & l.LicenseNumber
        IsSaved = True
        Return True
    End Function

    ''' <summary>Issues the license today: valid for the ml_valid_days setting (90 when unset).</summary>
    Public Function IssueLicense() As Boolean
        ' Val turns an empty or non-numeric setting into 0, which falls back to 90. A setting of
        ' "30" gives an expiration 30 days after today.
        Dim days = CInt(Val(MLData.GetSetting(MLOptions.ValidDays)))
        If days <= 0 Then days = 90
        ' The issue values are set with tracking off. Save reads them back from the controls
        ' through ReadLicense.
        _loading = True
        cboStatus.SelectedItem = LicenseStatus.Issued
        SetDate(dtIssue, Today)
        SetDate(dtExpiration, Today.AddDays(days))
        _loading = False
        If Save() Then Return True
        ' Not saved: the window keeps the issued values to be corrected.
        IsSaved = False
        Return False
    End Function

    ''' <summary>Prints (or previews) the saved license; unsaved changes are saved first.</summary>
    Public Sub PrintLicense(ByVal preview As Boolean)
        ' Saves first when there are unsaved changes or the license was never stored. A declined
        ' or failed save cancels the print, so only a stored license is printed.
        If (Not IsSaved OrElse _license.IsNew) AndAlso Not Save() Then Return
        Try
            Dim layout As New DocuPro.CustomLayouts.MarriageLayout
            layout.Load(MLData.GetSetting(MLOptions.LicenseLayout))
            layout.Print(_license, preview)
        Catch ex As Exception
            EventManager.RaiseApplicationError(Me, "The marriage license could not be printed: " & ex.Message & ".", ex)
        End Try
    End Sub

    ''' <summary>The main window's Marriages menu: View Details shows the saved license's details and events.</summary>
    Public Sub ToolCode(ByVal sCode As String)
        Select Case sCode
            Case "ViewMarriageInfo"
                ' A new or unsaved license has no id to show details and events for.
                If _license Is Nothing OrElse _license.IsNew Then Return
                Using info As New frmDocInfo(EventLogItemType.MarriageLicense, _license.Id, _license.LicenseNumber)
                    info.ShowDialog(Me)
                End Using
        End Select
    End Sub

    Private Sub frmMarriageLicense_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Switches the main toolbar to the Marriages section each time this window becomes active.
        If TypeOf MdiParent Is frmMain Then DirectCast(MdiParent, frmMain).SetToolbarMode(frmMain.ToolbarSection.Marriages)
    End Sub

    Private Sub frmMarriageLicense_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' No prompt when nothing changed or when the application is exiting through code.
        If IsSaved OrElse e.CloseReason = CloseReason.ApplicationExitCall Then Return
        Select Case MessageBox.Show(Me, "Save the changes to this marriage license?", "Marriage License", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                ' Choosing Yes with a failed or declined save keeps the window open.
                If Not Save() Then e.Cancel = True
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub

#Region " IObserver Implementation "
    Private _docuProNotifier As DocuProNotifier = Nothing

    Friend Overloads Sub AttachEvent(ByVal subject As DocuPro.DocuProNotifier) Implements IDocumentObserver.AttachEvent
        ' The handler is detached from the previous notifier first, so calling AttachEvent again
        ' never handles one deletion twice. Passing Nothing just detaches.
        If _docuProNotifier IsNot Nothing Then RemoveHandler _docuProNotifier.DocumentDeleted, AddressOf DocDeleted
        _docuProNotifier = subject
        If subject IsNot Nothing Then AddHandler subject.DocumentDeleted, AddressOf DocDeleted
    End Sub

    ''' <summary>A deleted document is no longer linked (the database row was cleared by the
    ''' deletion itself).</summary>
    Private Sub DocDeleted(ByVal sender As Object, ByVal e As EventArgs)
        If InvokeRequired Then
            ' BeginInvoke queues the call on the UI thread without making the notifier's thread
            ' wait.
            BeginInvoke(New EventHandler(AddressOf DocDeleted), sender, e)
            Return
        End If
        If _license Is Nothing OrElse e Is Nothing Then Return
        Dim docId As Integer
        Try
            ' The document id is read late-bound from e.Value.DocID. Event args without that
            ' member throw, and the deletion is then ignored.
            docId = CInt(CObj(e).Value.DocID)
        Catch
            Return
        End Try
        If docId <= 0 Then Return
        ' Only the in-memory links are cleared. IsSaved is not touched, so no prompt follows.
        If _license.DocId = docId Then _license.DocId = 0
        If _license.RecordedDocId = docId Then _license.RecordedDocId = 0
    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' Detaching on close stops the notifier from calling into a closed window.
        If _docuProNotifier IsNot Nothing Then RemoveHandler _docuProNotifier.DocumentDeleted, AddressOf DocDeleted
        MyBase.OnFormClosed(e)
    End Sub
#End Region

    ''' <summary>The fields of one applicant.</summary>
    Friend Class ApplicantEditor
        Inherits GroupBox

        Private ReadOnly txtFirst As New TextBox With {.Width = 160}
        Private ReadOnly txtMiddle As New TextBox With {.Width = 160}
        Private ReadOnly txtLast As New TextBox With {.Width = 160}
        Private ReadOnly txtNewLast As New TextBox With {.Width = 160}
        Private ReadOnly dtBirth As DateTimePicker = NewDate("dtBirth")
        Private ReadOnly txtBirthPlace As New TextBox With {.Width = 160}
        Private ReadOnly txtAddress As New TextBox With {.Width = 160}
        Private ReadOnly txtCity As New TextBox With {.Width = 160}
        Private ReadOnly txtState As New TextBox With {.Width = 60}
        Private ReadOnly txtZip As New TextBox With {.Width = 80}
        Private ReadOnly cboRace As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
        Private ReadOnly numPrevious As New NumericUpDown With {.Maximum = 20, .Width = 60}
        Private ReadOnly cboEndReason As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
        Private ReadOnly dtEnd As DateTimePicker = NewDate("dtEnd")
        Private ReadOnly cboProof As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
        Private ReadOnly txtProofNumber As New TextBox With {.Width = 160}

        Public Sub New(ByVal title As String)
            Text = title
            ' The name is the title without spaces; "Applicant 1" gives "Applicant1".
            Name = title.Replace(" ", "")
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            MinimumSize = New Size(600, 0)
            ' Four columns hold two label and field pairs per row.
            Dim table As New TableLayoutPanel With {.Dock = DockStyle.Fill, .AutoSize = True, .ColumnCount = 4}
            AddField(table, "First Name", txtFirst)
            AddField(table, "Middle Name", txtMiddle)
            AddField(table, "Last Name", txtLast)
            AddField(table, "Last Name After", txtNewLast)
            AddField(table, "Date of Birth", dtBirth)
            AddField(table, "Place of Birth", txtBirthPlace)
            AddField(table, "Address", txtAddress)
            AddField(table, "City", txtCity)
            AddField(table, "State", txtState)
            AddField(table, "Zip", txtZip)
            AddField(table, "Race", cboRace)
            AddField(table, "Previous Marriages", numPrevious)
            AddField(table, "Last Ended By", cboEndReason)
            AddField(table, "Ended On", dtEnd)
            AddField(table, "Proof", cboProof)
            AddField(table, "Proof Number", txtProofNumber)
            Controls.Add(table)
        End Sub

        Public Sub LoadLookups()
            FillLookup(cboRace, TypeDefinition.ValidationType.Race)
            FillLookup(cboEndReason, TypeDefinition.ValidationType.EndReason)
            FillLookup(cboProof, TypeDefinition.ValidationType.Proof)
        End Sub

        Private Shared Sub FillLookup(ByVal combo As ComboBox, ByVal type As TypeDefinition.ValidationType)
            combo.Items.Clear()
            ' A blank first entry stands for "none chosen" and is what a fresh fill selects.
            combo.Items.Add(New LookupValue With {.Description = ""})
            ' GetLookups is called without the second argument that frmMarriageEditLookup passes
            ' as True to include inactive entries.
            For Each v In MLData.GetLookups(type)
                combo.Items.Add(v)
            Next
            combo.SelectedIndex = 0
        End Sub

        ''' <summary>Selects the entry of the id; an inactive entry still in use is listed again.</summary>
        Private Shared Sub SelectLookup(ByVal combo As ComboBox, ByVal id As Integer)
            ' An id of 0 or less selects the blank first entry.
            If id <= 0 Then
                If combo.Items.Count > 0 Then combo.SelectedIndex = 0
                Return
            End If
            ' The cast holds because FillLookup adds only LookupValue items.
            Dim item = combo.Items.Cast(Of LookupValue).FirstOrDefault(Function(v) v.Id = id)
            If item Is Nothing Then
                ' An id missing from the list gets an entry built from GetLookupDescription and
                ' flagged inactive. The license keeps showing and saving its id.
                item = New LookupValue With {.Id = id, .Description = MLData.GetLookupDescription(id), .Inactive = True}
                combo.Items.Add(item)
            End If
            combo.SelectedItem = item
        End Sub

        Private Shared Function LookupId(ByVal combo As ComboBox) As Integer
            Dim v = TryCast(combo.SelectedItem, LookupValue)
            Return If(v Is Nothing, 0, v.Id)
        End Function

        Public Sub ShowApplicant(ByVal a As MarriageApplicant)
            txtFirst.Text = a.FirstName
            txtMiddle.Text = a.MiddleName
            txtLast.Text = a.LastName
            txtNewLast.Text = a.NewLastName
            SetDate(dtBirth, a.BirthDate)
            txtBirthPlace.Text = a.BirthPlace
            txtAddress.Text = a.Address
            txtCity.Text = a.City
            txtState.Text = a.State
            txtZip.Text = a.Zip
            SelectLookup(cboRace, a.RaceId)
            ' Clamps to 0 through the maximum of 20, because setting a NumericUpDown outside its
            ' range throws. A stored 25 shows as 20.
            numPrevious.Value = Math.Max(0, Math.Min(numPrevious.Maximum, a.PreviousMarriages))
            SelectLookup(cboEndReason, a.EndReasonId)
            SetDate(dtEnd, a.EndDate)
            SelectLookup(cboProof, a.ProofId)
            txtProofNumber.Text = a.ProofNumber
        End Sub

        Public Sub ReadApplicant(ByVal a As MarriageApplicant)
            a.FirstName = txtFirst.Text.Trim
            a.MiddleName = txtMiddle.Text.Trim
            a.LastName = txtLast.Text.Trim
            a.NewLastName = txtNewLast.Text.Trim
            a.BirthDate = GetDate(dtBirth)
            a.BirthPlace = txtBirthPlace.Text.Trim
            a.Address = txtAddress.Text.Trim
            a.City = txtCity.Text.Trim
            a.State = txtState.Text.Trim
            a.Zip = txtZip.Text.Trim
            a.RaceId = LookupId(cboRace)
            ' The control's Decimal value is converted to the integer count the applicant stores.
            a.PreviousMarriages = CInt(numPrevious.Value)
            a.EndReasonId = LookupId(cboEndReason)
            a.EndDate = GetDate(dtEnd)
            a.ProofId = LookupId(cboProof)
            a.ProofNumber = txtProofNumber.Text.Trim
        End Sub
    End Class

End Class
