' AutoTorrensModule.TorrensCertificateControl: the certificate editor that frmTorrensCertificate
' hosts (through ITorrensCertificateControl and ILockable): certificate, owner, consideration and
' legal fields, the deed and recorded documents, the transfer from an earlier certificate and the
' memorial list; it validates and saves through the Repository. Written from the calls in
' frmTorrensCertificate.
Imports AutoTorrensModule.Domain

Namespace Global.AutoTorrensModule

    ''' <summary>
    ''' Edits one Torrens certificate for a hosting form: it lays out the certificate, owner,
    ''' consideration and legal fields, a transfer strip and a memorial grid, then copies values
    ''' between those controls and the shared _cert object. BindForm pushes _cert into the controls
    ''' and ReadForm pulls edits back, and Save runs ReadForm before it validates and writes through
    ''' Repository.Torrens. Memorials and transfers change only in _cert's in-memory lists, through
    ''' SaveMemorial, TransferCompleting and DeleteSelectedMemorial, and they reach the store when
    ''' the certificate is saved. User actions that need other screens raise events for the host,
    ''' which later calls back into the public methods. Lock state, the number lock and the memorial
    ''' rights all meet in ApplyState and SetMemorialSecurity.
    ''' </summary>
    Public Class TorrensCertificateControl
        Inherits UserControl
        Implements ITorrensCertificateControl, ILockable

        Public Event TorrensSaved(ByVal sender As Object, ByVal e As EventArgs) Implements ITorrensCertificateControl.TorrensSaved
        Public Event ReportPrint(ByVal sender As Object, ByVal e As TorrensReportEventArgs) Implements ITorrensCertificateControl.ReportPrint
        Public Event ValidationError(ByVal sender As Object, ByVal e As ValidationErrorEventArgs) Implements ITorrensCertificateControl.ValidationError
        Public Event LockTorrens(ByVal sender As Object, ByVal e As EventArgs) Implements ITorrensCertificateControl.LockTorrens
        Public Event EditMemorial(ByVal sender As Object, ByVal e As TorrensMemorialEventArgs) Implements ITorrensCertificateControl.EditMemorial
        Public Event DocumentSelected(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer)) Implements ITorrensCertificateControl.DocumentSelected
        Public Event OpenRecordedTorrens(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer)) Implements ITorrensCertificateControl.OpenRecordedTorrens
        Public Event OpenTransferDialog(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensTransfer)) Implements ITorrensCertificateControl.OpenTransferDialog

        ''' <summary>
        ''' The certificate being edited, replaced by LoadTorrensForm; every bind, read, validation
        ''' and save goes through this one object.
        ''' </summary>
        Private _cert As ITorrensCertificate = New TorrensCertificate
        ''' <summary>
        ''' The control starts editable, and ChangeState can later set it to Locked.
        ''' </summary>
        Private _state As LockableState = LockableState.Edit
        ''' <summary>
        ''' A separate lock on the number field only; ApplyState makes it read-only if either this
        ''' or the lock state says so.
        ''' </summary>
        Private _numberLocked As Boolean
        ''' <summary>
        ''' The lookup lists are read once per control; the flag stays False after a failed read, so
        ''' the next LoadTorrensForm tries again.
        ''' </summary>
        Private _lookupsLoaded As Boolean

        Friend ReadOnly txtNumber As New TextBox
        Friend ReadOnly dtpDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
        Friend ReadOnly cboType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly txtFileNumber As New TextBox
        ''' <summary>
        ''' The checkbox stands for "has a record date": when it is unchecked, ReadForm stores
        ''' Nothing whatever date is shown.
        ''' </summary>
        Friend ReadOnly dtpRecordDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
        Friend ReadOnly txtDeedNumber As New TextBox
        Friend ReadOnly lnkDeed As New LinkLabel With {.AutoSize = True}
        Friend ReadOnly txtOwner As New TextBox
        Friend ReadOnly txtOwnerAddress As New TextBox
        Friend ReadOnly txtOwnerCity As New TextBox
        Friend ReadOnly txtOwnerCounty As New TextBox
        Friend ReadOnly cboOwnerState As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly txtOwnerType As New TextBox
        ''' <summary>
        ''' A free-text combo whose items are plain strings, so the value is read and written
        ''' through Text rather than a selected item.
        ''' </summary>
        Friend ReadOnly cboConsiderationType As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
        Friend ReadOnly txtConsideration As New TextBox
        Friend ReadOnly txtLegal As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical}
        Friend ReadOnly txtTransferFrom As New TextBox
        Friend ReadOnly btnTransfer As New Button With {.Text = "Transfer..."}
        Friend ReadOnly lblTransfers As New Label With {.AutoSize = True}
        Friend ReadOnly lblStatus As New Label With {.AutoSize = True, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Friend ReadOnly lnkRecorded As New LinkLabel With {.AutoSize = True}
        Friend ReadOnly btnPreviewCert As New Button With {.Text = "Preview Certificate", .Width = 120}
        ''' <summary>
        ''' The grid is display-only with one selectable row, and each row's Tag holds its memorial
        ''' object for SelectedMemorial to read back.
        ''' </summary>
        Friend ReadOnly gridMemorials As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .BackgroundColor = SystemColors.Window}
        Friend ReadOnly btnAddMemorial As New Button With {.Text = "Add Memorial..."}
        Friend ReadOnly btnEditMemorial As New Button With {.Text = "Edit Memorial..."}
        Friend ReadOnly btnDeleteMemorial As New Button With {.Text = "Delete Memorial"}
        Friend ReadOnly btnOpenMemorialDoc As New Button With {.Text = "Open Document"}

        ''' <summary>
        ''' These rights are False until the host sets them; SetMemorialSecurity and
        ''' OpenSelectedMemorial read them on each call.
        ''' </summary>
        Public Property CanAddMemorials As Boolean Implements ITorrensCertificateControl.CanAddMemorials
        Public Property CanEditMemorials As Boolean Implements ITorrensCertificateControl.CanEditMemorials
        Public Property CanDeleteMemorials As Boolean Implements ITorrensCertificateControl.CanDeleteMemorials

        Public Sub New()
            ' Rows in the fixed-height top panel sit 28 pixels apart, and the legal box takes 88
            ' because it is 80 high.
            Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 330}
            Dim y = 8
            AddRow(top, y, "Certificate #", txtNumber, 120, "Date", dtpDate, 110, "Type", cboType, 170)
            top.Controls.Add(lblStatus) : lblStatus.Location = New Point(720, y + 3)
            y += 28
            AddRow(top, y, "File #", txtFileNumber, 120, "Recorded", dtpRecordDate, 110, "Deed Doc #", txtDeedNumber, 120)
            top.Controls.Add(lnkDeed) : lnkDeed.Location = New Point(720, y + 3)
            y += 28
            AddRow(top, y, "Owner", txtOwner, 300, "Owner Type", txtOwnerType, 170, Nothing, Nothing, 0)
            y += 28
            AddRow(top, y, "Address", txtOwnerAddress, 300, "City", txtOwnerCity, 170, Nothing, Nothing, 0)
            y += 28
            AddRow(top, y, "County", txtOwnerCounty, 120, "State", cboOwnerState, 60, Nothing, Nothing, 0)
            y += 28
            AddRow(top, y, "Consideration", cboConsiderationType, 170, "Amount", txtConsideration, 100, Nothing, Nothing, 0)
            y += 28
            AddLabel(top, "Legal", 8, y) : txtLegal.SetBounds(100, y, 620, 80) : top.Controls.Add(txtLegal)
            y += 88
            AddRow(top, y, "Transfer from", txtTransferFrom, 120, Nothing, Nothing, 0, Nothing, Nothing, 0)
            btnTransfer.SetBounds(226, y - 1, 90, 23) : top.Controls.Add(btnTransfer)
            lblTransfers.Location = New Point(326, y + 3) : top.Controls.Add(lblTransfers)
            y += 30
            lnkRecorded.Location = New Point(100, y + 3) : top.Controls.Add(lnkRecorded)
            btnPreviewCert.Location = New Point(600, y) : top.Controls.Add(btnPreviewCert)

            Dim memorials As New GroupBox With {.Text = "Memorials", .Dock = DockStyle.Fill}
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 32}
            For Each b In {btnAddMemorial, btnEditMemorial, btnDeleteMemorial, btnOpenMemorialDoc}
                b.Width = 110
                buttons.Controls.Add(b)
            Next
            ' Column names drop the spaces, for example "DocumentDate"; BindMemorials fills cells
            ' by position, so its value order must match this list.
            For Each c In {"Document #", "Instrument", "Document Date", "Recorded", "Consideration", "In Favor Of", "Signature"}
                gridMemorials.Columns.Add(c.Replace(" ", ""), c)
            Next
            memorials.Controls.Add(gridMemorials)
            memorials.Controls.Add(buttons)
            ' The Fill group is added before the Top panel, which lets the panel claim its top
            ' strip first so the grid takes only the space below it.
            Controls.Add(memorials)
            Controls.Add(top)
            Size = New Size(900, 600)

            ' A new memorial carries this certificate's Id but is not put in the list here; it
            ' joins only when the host passes it back to SaveMemorial.
            AddHandler btnAddMemorial.Click, Sub() RaiseEvent EditMemorial(Me, New TorrensMemorialEventArgs(New TorrensMemorial With {.TorrensCertificateId = _cert.Id}, True, True))
            AddHandler btnEditMemorial.Click, Sub() OpenSelectedMemorial()
            ' RowIndex is -1 for the column header, so double-clicking a header does not open a
            ' memorial.
            AddHandler gridMemorials.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then OpenSelectedMemorial()
            AddHandler btnDeleteMemorial.Click, AddressOf DeleteSelectedMemorial
            AddHandler btnOpenMemorialDoc.Click, Sub()
                                                      Dim m = SelectedMemorial()
                                                      If m IsNot Nothing AndAlso m.DocumentId > 0 Then RaiseEvent DocumentSelected(Me, New TorrensEventArgs(Of Integer)(m.DocumentId))
                                                  End Sub
            AddHandler gridMemorials.SelectionChanged, Sub() SetMemorialSecurity()
            ' These link handlers check for an Id above zero, so clicking "Deed not found" or "Not
            ' recorded" raises nothing.
            AddHandler lnkDeed.LinkClicked, Sub() If _cert.DeedDocumentId > 0 Then RaiseEvent DocumentSelected(Me, New TorrensEventArgs(Of Integer)(_cert.DeedDocumentId))
            AddHandler lnkRecorded.LinkClicked, Sub() If _cert.RecordedDocumentId > 0 Then RaiseEvent OpenRecordedTorrens(Me, New TorrensEventArgs(Of Integer)(_cert.RecordedDocumentId))
            ' Leaving the deed box resolves the typed number at once, so the deed link updates
            ' before the user saves.
            AddHandler txtDeedNumber.Leave, Sub() LookUpDeed()
            AddHandler btnTransfer.Click, AddressOf StartTransfer
            ' ReadForm runs first so the preview shows unsaved edits, but the certificate is
            ' neither validated nor saved.
            AddHandler btnPreviewCert.Click, Sub()
                                                  ReadForm()
                                                  RaiseEvent ReportPrint(Me, New TorrensReportEventArgs(_cert, True))
                                              End Sub
        End Sub

        ''' <summary>The host adds this control after its toolbars; in front, it fills only the
        ''' space they leave.</summary>
        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            ' Bringing this control to the front makes it dock last, so it fills only the room the
            ' host's toolbars leave.
            If Parent IsNot Nothing Then BringToFront()
        End Sub

        Private Shared Sub AddLabel(ByVal parent As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer)
            parent.Controls.Add(New Label With {.Text = text, .AutoSize = True, .Location = New Point(x, y + 3)})
        End Sub

        ''' <summary>Up to three captioned fields on one line.</summary>
        Private Shared Sub AddRow(ByVal parent As Control, ByVal y As Integer, ByVal l1 As String, ByVal c1 As Control, ByVal w1 As Integer,
                                  ByVal l2 As String, ByVal c2 As Control, ByVal w2 As Integer, ByVal l3 As String, ByVal c3 As Control, ByVal w3 As Integer)
            ' Each field's label goes at x and its control 92 pixels to the right, and the next
            ' field starts past max(width, 120) plus 16. For a first width of 120 the second label
            ' lands at 8+92+120+16 = 236; a width of 60 still advances by 120.
            Dim x = 8
            For Each f In {Tuple.Create(l1, c1, w1), Tuple.Create(l2, c2, w2), Tuple.Create(l3, c3, w3)}
                ' Fields are positional, so the first Nothing control ends the row and any later
                ' field is ignored.
                If f.Item2 Is Nothing Then Exit For
                AddLabel(parent, f.Item1, x, y)
                f.Item2.SetBounds(x + 92, y, f.Item3, 21)
                parent.Controls.Add(f.Item2)
                x += 92 + Math.Max(f.Item3, 120) + 16
            Next
        End Sub

#Region " ITorrensCertificateControl "
        Public ReadOnly Property TorrensCertificate As ITorrensCertificate Implements ITorrensCertificateControl.TorrensCertificate
            Get
                Return _cert
            End Get
        End Property

        Public ReadOnly Property InitialFocusControl As Control Implements ITorrensCertificateControl.InitialFocusControl
            Get
                ' When the number box is read-only, focus starts on the owner box instead.
                Return If(txtNumber.ReadOnly, CType(txtOwner, Control), txtNumber)
            End Get
        End Property

        ''' <summary>Memorial buttons follow the lock state, the rights and the selection.</summary>
        Public Sub SetMemorialSecurity() Implements ITorrensCertificateControl.SetMemorialSecurity
            ' View stays available in every state, because opening a memorial needs only a
            ' selection; adding and deleting also need Edit state and the matching right.
            Dim editing = _state = LockableState.Edit
            Dim m = SelectedMemorial()
            btnAddMemorial.Enabled = editing AndAlso CanAddMemorials
            btnEditMemorial.Enabled = m IsNot Nothing
            ' The same button opens the memorial either way, and OpenSelectedMemorial decides
            ' whether the host may edit it.
            btnEditMemorial.Text = If(editing AndAlso CanEditMemorials, "Edit Memorial...", "View Memorial...")
            btnDeleteMemorial.Enabled = editing AndAlso CanDeleteMemorials AndAlso m IsNot Nothing
            ' Open Document needs a selected memorial with a document Id above zero, the same test
            ' the click handler makes.
            btnOpenMemorialDoc.Enabled = m IsNot Nothing AndAlso m.DocumentId > 0
        End Sub

        ''' <summary>Shows a certificate; a stored one is read again with its memorials and transfers.</summary>
        Public Sub LoadTorrensForm(ByVal certificate As ITorrensCertificate, ByVal selectedMemorialId As Integer) Implements ITorrensCertificateControl.LoadTorrensForm
            ' Lookups load before binding so that SelectId can find the stored type and state
            ' among the combo items.
            LoadLookups()
            If certificate Is Nothing Then certificate = New TorrensCertificate
            If certificate.Id > 0 Then
                Try
                    ' A stored certificate is read again from the repository; if that returns
                    ' Nothing, or fails and is reported, the object passed in is shown as it is.
                    certificate = If(Repository.Torrens.GetById(certificate.Id), certificate)
                Catch ex As Exception
                    EventManager.RaiseApplicationError(Me, "The certificate could not be read: " & ex.Message, ex)
                End Try
            End If
            _cert = certificate
            BindForm()
            For Each r As DataGridViewRow In gridMemorials.Rows
                ' Selection is restored by memorial Id after BindMemorials has rebuilt the rows,
                ' and an Id of zero or less selects no row.
                If DirectCast(r.Tag, ITorrensMemorial).Id = selectedMemorialId AndAlso selectedMemorialId > 0 Then r.Selected = True
            Next
        End Sub

        Public Function Save(ByVal saveType As TorrensSaveType) As Boolean Implements ITorrensCertificateControl.Save
            ' Save copies the controls into _cert, sorts problems into warnings and criticals, and
            ' stops on any critical. Warnings are shown only after a successful write, and the
            ' form is bound again from the saved object.
            ReadForm()
            Dim warnings As New List(Of String)
            Dim criticals As New List(Of String)
            If saveType = TorrensSaveType.Process AndAlso String.IsNullOrWhiteSpace(_cert.Number) Then
                ' Only a Process save with a blank number draws the next number, and that number
                ' is written back into the box so the form matches _cert.
                _cert.Number = Repository.Torrens.NextNumber()
                txtNumber.Text = _cert.Number
            End If
            ' The check passes the certificate's own Id, so that a stored certificate re-saving
            ' its own number is not reported as a clash.
            If Not String.IsNullOrWhiteSpace(_cert.Number) AndAlso Repository.Torrens.NumberInUse(_cert.Number, _cert.Id) Then
                criticals.Add("Certificate number " & _cert.Number & " is already in use.")
            End If
            ' ReadForm has already run LookUpDeed, so a filled deed box with no Id means the
            ' number matched no document; this only warns and does not stop the save.
            If txtDeedNumber.Text.Trim <> "" AndAlso _cert.DeedDocumentId <= 0 Then warnings.Add("No document numbered " & txtDeedNumber.Text.Trim & " was found for the deed.")
            ' ReadForm stores Nothing for text that is not numeric, so the raw text is tested here
            ' to tell a blank from an invalid amount.
            If txtConsideration.Text.Trim <> "" AndAlso Not IsNumeric(txtConsideration.Text) Then criticals.Add("The consideration must be an amount.")
            ' The owner, type and legal checks apply to a Process save or to a certificate whose
            ' number is marked assigned, while a plain draft save skips them.
            If saveType = TorrensSaveType.Process OrElse _cert.IsNumberAssigned Then
                If String.IsNullOrWhiteSpace(_cert.Owner) Then criticals.Add("An owner is required.")
                If _cert.CertificateTypeId <= 0 Then warnings.Add("No certificate type is selected; the certificate cannot be printed without one.")
                If String.IsNullOrWhiteSpace(_cert.Legal) Then warnings.Add("The certificate has no legal description.")
            End If
            If criticals.Count > 0 Then
                RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(warnings, criticals))
                Return False
            End If
            ' Only Process moves a Draft to Active; other statuses and other save types leave
            ' Status as it is.
            If saveType = TorrensSaveType.Process AndAlso _cert.Status = CertificateStatus.Draft Then _cert.Status = CertificateStatus.Active
            ' Taken before the write so the log can tell whether the certificate had an Id when
            ' the save began.
            Dim wasNew = _cert.Id <= 0
            Try
                Repository.Torrens.Save(_cert)
                If wasNew Then Repository.Torrens.LogEvent(_cert, "Certificate Created", "was created.")
                ' A new certificate saved without Process or Record logs only "Certificate
                ' Created", and the "Saved" entry is kept for later saves.
                Select Case saveType
                    Case TorrensSaveType.Process : Repository.Torrens.LogEvent(_cert, "Certificate Processed", "was processed.")
                    ' The record entry names the document number looked up from
                    ' RecordedDocumentId, which TorrensDocumentRecorded sets before this save.
                    Case TorrensSaveType.Record : Repository.Torrens.LogEvent(_cert, "Certificate Recorded", "was recorded as document " & DocuPro.GetDocNumberFromIDLinq(_cert.RecordedDocumentId) & ".")
                    Case Else : If Not wasNew Then Repository.Torrens.LogEvent(_cert, "Certificate Saved", "was saved.")
                End Select
            Catch ex As Exception
                ' On failure the exception message becomes the only critical, the warnings found
                ' earlier are dropped, and the form is not bound again.
                RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(Nothing, {"The certificate could not be saved: " & ex.Message}))
                Return False
            End Try
            ' Binding again refreshes values that the save or a drawn number changed, such as the
            ' status label, which shows "New" until an Id exists.
            BindForm()
            If warnings.Count > 0 Then RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(warnings, Nothing))
            RaiseEvent TorrensSaved(Me, EventArgs.Empty)
            Return True
        End Function

        ''' <summary>OK keeps the transfer (its memorials were carried by the dialog) and fills an
        ''' empty legal and deed from the earlier certificate; otherwise the transfer is dropped.</summary>
        Public Sub TransferCompleting(ByVal transfer As ITorrensTransfer, ByVal resultIsOK As Boolean) Implements ITorrensCertificateControl.TransferCompleting
            ' The host calls this after the transfer dialog closes; OK adds the transfer, and any
            ' other result removes it from the list.
            If resultIsOK AndAlso transfer IsNot Nothing Then
                ' Contains guards against adding the same transfer object twice when the dialog is
                ' completed again.
                If Not _cert.Transfers.Contains(transfer) Then _cert.Transfers.Add(transfer)
                Dim source = transfer.TransferredFromCertificate
                If source IsNot Nothing Then
                    ' Legal and deed are copied from the source certificate only into empty boxes,
                    ' so text the user already entered is kept.
                    If txtLegal.Text.Trim = "" Then txtLegal.Text = source.Legal
                    If txtDeedNumber.Text.Trim = "" AndAlso source.DeedDocument IsNot Nothing Then
                        txtDeedNumber.Text = source.DeedDocument.Number
                        ' The copied deed number is resolved at once so that DeedDocumentId and
                        ' the deed link match the new text.
                        LookUpDeed()
                    End If
                End If
            ElseIf transfer IsNot Nothing Then
                _cert.Transfers.Remove(transfer)
            End If
            ' The source number box is cleared on both outcomes, so the next transfer starts
            ' empty.
            txtTransferFrom.Text = ""
            BindMemorials()
            BindTransfers()
        End Sub

        ''' <summary>Puts an edited or new memorial in the list; it is stored with the certificate.</summary>
        Public Sub SaveMemorial(ByVal memorial As ITorrensMemorial) Implements ITorrensCertificateControl.SaveMemorial
            If memorial Is Nothing Then Return
            If Not _cert.Memorials.Contains(memorial) Then
                ' A memorial not already in the list gets a SortOrder one past the current
                ' highest: orders 1, 2 and 5 give 6, and an empty list gives 1. A memorial already
                ' in the list keeps its order.
                memorial.SortOrder = If(_cert.Memorials.Count = 0, 1, _cert.Memorials.Max(Function(m) m.SortOrder) + 1)
                _cert.Memorials.Add(memorial)
            End If
            BindMemorials()
        End Sub

        Public Sub TorrensDocumentRecorded(ByVal documentId As Integer) Implements ITorrensCertificateControl.TorrensDocumentRecorded
            ' Recording keeps an existing record date and uses today only when there is none, then
            ' shows it; nothing is saved until Save runs.
            _cert.RecordedDocumentId = documentId
            If Not _cert.RecordDate.HasValue Then _cert.RecordDate = Today
            dtpRecordDate.Value = _cert.RecordDate.Value
            dtpRecordDate.Checked = True
            BindRecorded()
        End Sub

        Public Sub AccessNumberField(ByVal locked As Boolean) Implements ITorrensCertificateControl.AccessNumberField
            ' The host can lock the number box on its own, apart from the overall lock state.
            _numberLocked = locked
            ApplyState()
        End Sub

        Public Sub Delete() Implements ITorrensCertificateControl.Delete
            ' An unsaved certificate has nothing to delete; on Yes the deletion is logged
            ' afterwards, and the form is left bound to the deleted object.
            If _cert.Id <= 0 Then Return
            If MessageBox.Show("Delete Torrens certificate " & _cert.Number & " and its memorials?", "Delete Certificate", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                Repository.Torrens.Delete(_cert)
                Repository.Torrens.LogEvent(_cert, "Certificate Deleted", "was deleted.")
            End If
        End Sub

        ''' <summary>Nothing is held open between calls, so closing has nothing to release.</summary>
        Public Sub Closing() Implements ITorrensCertificateControl.Closing
        End Sub

        Public Sub ChangeState(ByVal state As LockableState) Implements ILockable.ChangeState
            ' Storing the state before ApplyState matters because ApplyState and
            ' SetMemorialSecurity both read _state.
            _state = state
            ApplyState()
        End Sub
#End Region

        Private Sub ApplyState()
            ' Text boxes become read-only, which keeps their text selectable, while the date
            ' pickers, combos and transfer button are disabled.
            Dim locked = _state = LockableState.Locked
            For Each t In {txtFileNumber, txtDeedNumber, txtOwner, txtOwnerAddress, txtOwnerCity, txtOwnerCounty, txtOwnerType, txtConsideration, txtLegal, txtTransferFrom}
                t.ReadOnly = locked
            Next
            ' The number box is read-only when the control is locked or the host has locked the
            ' number alone.
            txtNumber.ReadOnly = locked OrElse _numberLocked
            For Each c As Control In {dtpDate, cboType, dtpRecordDate, cboOwnerState, cboConsiderationType, btnTransfer}
                c.Enabled = Not locked
            Next
            SetMemorialSecurity()
        End Sub

        Private Sub LoadLookups()
            ' Later loads reuse the lists read by the first successful call.
            If _lookupsLoaded Then Return
            Try
                cboType.Items.Clear()
                ' The blank item with Id 0 lets "no type" be selected, and SelectedId maps it back
                ' to 0.
                cboType.Items.Add(New TorrensListItem(0, ""))
                For Each r As DataRow In Repository.Lookups.GetList(TypeDefinition.ValidationType.CertificateType).Rows
                    cboType.Items.Add(New TorrensListItem(TorrensDb.ToInt(r("LookupID")), TorrensDb.ToStr(r("Name"))))
                Next
                cboConsiderationType.Items.Clear()
                For Each r As DataRow In Repository.Lookups.GetList(TypeDefinition.ValidationType.ConsiderationTypes).Rows
                    cboConsiderationType.Items.Add(TorrensDb.ToStr(r("Name")))
                Next
                cboOwnerState.Items.Clear()
                cboOwnerState.Items.Add(New TorrensListItem(0, ""))
                For Each r As DataRow In Repository.Lookups.GetStates().Rows
                    cboOwnerState.Items.Add(New TorrensListItem(TorrensDb.ToInt(r("StateID")), TorrensDb.ToStr(r("Abbreviation"))))
                Next
                ' The flag is set only after all three lists have loaded.
                _lookupsLoaded = True
            Catch ex As Exception
                EventManager.RaiseApplicationError(Me, "The Torrens lists could not be read: " & ex.Message, ex)
            End Try
        End Sub

        Private Shared Sub SelectId(ByVal combo As ComboBox, ByVal id As Integer)
            ' When no item has the Id, FirstOrDefault yields Nothing, which clears the selection
            ' instead of keeping the previous certificate's choice.
            combo.SelectedItem = combo.Items.Cast(Of Object).OfType(Of TorrensListItem).FirstOrDefault(Function(i) i.Id = id)
        End Sub

        Private Shared Function SelectedId(ByVal combo As ComboBox) As Integer
            Dim item = TryCast(combo.SelectedItem, TorrensListItem)
            ' No selection, or an entry that is not a list item, reads as Id 0, the same value as
            ' the blank entry.
            Return If(item Is Nothing, 0, item.Id)
        End Function

        Private Sub BindForm()
            txtNumber.Text = _cert.Number
            dtpDate.Value = _cert.CertificateDate
            SelectId(cboType, _cert.CertificateTypeId)
            txtFileNumber.Text = _cert.FileNumber
            ' Checked is set whether or not a date exists; without one, the picker keeps showing
            ' its last date but ReadForm ignores it.
            dtpRecordDate.Checked = _cert.RecordDate.HasValue
            If _cert.RecordDate.HasValue Then dtpRecordDate.Value = _cert.RecordDate.Value
            ' The deed box shows the loaded document's number, so a number that was never matched
            ' reappears blank after binding.
            txtDeedNumber.Text = If(_cert.DeedDocument Is Nothing, "", _cert.DeedDocument.Number)
            txtOwner.Text = _cert.Owner
            txtOwnerAddress.Text = _cert.OwnerAddress
            txtOwnerCity.Text = _cert.OwnerCity
            txtOwnerCounty.Text = _cert.OwnerCounty
            SelectId(cboOwnerState, _cert.OwnerStateId)
            txtOwnerType.Text = _cert.OwnerType
            cboConsiderationType.Text = _cert.ConsiderationType
            ' Two decimals without a currency sign keep the text valid for IsNumeric and CDec when
            ' ReadForm reads it back.
            txtConsideration.Text = If(_cert.Consideration.HasValue, _cert.Consideration.Value.ToString("0.00"), "")
            txtLegal.Text = _cert.Legal
            ' An unsaved certificate shows "New" whatever its Status, and a cancelled one is drawn
            ' in red.
            lblStatus.Text = If(_cert.Id <= 0, "New", _cert.Status.ToString)
            lblStatus.ForeColor = If(_cert.Status = CertificateStatus.Cancelled, Color.Firebrick, SystemColors.ControlText)
            BindDeed()
            BindRecorded()
            BindTransfers()
            BindMemorials()
        End Sub

        Private Sub ReadForm()
            ' All text fields are trimmed except Legal, whose line breaks and spacing are stored
            ' as typed.
            _cert.Number = txtNumber.Text.Trim
            _cert.CertificateDate = dtpDate.Value.Date
            _cert.CertificateTypeId = SelectedId(cboType)
            ' The type name is taken from the combo text, which is the list item's ToString, and
            ' only when a real type is selected.
            _cert.CertificateType = If(_cert.CertificateTypeId > 0, cboType.Text, "")
            _cert.FileNumber = txtFileNumber.Text.Trim
            _cert.RecordDate = If(dtpRecordDate.Checked, dtpRecordDate.Value.Date, New Date?)
            ' An empty box clears the deed, and a repository lookup happens only when the typed
            ' number differs from the loaded deed's number.
            If txtDeedNumber.Text.Trim = "" Then
                _cert.DeedDocument = Nothing
                _cert.DeedDocumentId = 0
            ElseIf _cert.DeedDocument Is Nothing OrElse _cert.DeedDocument.Number <> txtDeedNumber.Text.Trim Then
                LookUpDeed()
            End If
            _cert.Owner = txtOwner.Text.Trim
            _cert.OwnerAddress = txtOwnerAddress.Text.Trim
            _cert.OwnerCity = txtOwnerCity.Text.Trim
            _cert.OwnerCounty = txtOwnerCounty.Text.Trim
            _cert.OwnerStateId = SelectedId(cboOwnerState)
            _cert.OwnerType = txtOwnerType.Text.Trim
            _cert.ConsiderationType = cboConsiderationType.Text.Trim
            ' Text that is not numeric becomes Nothing here, and Save reports it from the raw
            ' text.
            _cert.Consideration = If(IsNumeric(txtConsideration.Text), CDec(txtConsideration.Text), New Decimal?)
            _cert.Legal = txtLegal.Text
        End Sub

        Private Sub LookUpDeed()
            Dim number = txtDeedNumber.Text.Trim
            If number = "" Then
                _cert.DeedDocument = Nothing
                _cert.DeedDocumentId = 0
            ElseIf _cert.DeedDocument Is Nothing OrElse _cert.DeedDocument.Number <> number Then
                ' An unknown number leaves DeedDocument as Nothing and the Id as 0, which Save
                ' warns about and BindDeed shows as "Deed not found".
                _cert.DeedDocument = Repository.Documents.FindByNumber(number)
                _cert.DeedDocumentId = If(_cert.DeedDocument Is Nothing, 0, _cert.DeedDocument.Id)
            End If
            BindDeed()
        End Sub

        Private Sub BindDeed()
            If _cert.DeedDocument IsNot Nothing Then
                lnkDeed.Text = "Deed " & _cert.DeedDocument.Number & If(_cert.DeedDocument.Recorded.HasValue, ", recorded " & _cert.DeedDocument.Recorded.Value.ToShortDateString, "")
            Else
                lnkDeed.Text = If(txtDeedNumber.Text.Trim = "", "", "Deed not found")
            End If
        End Sub

        Private Sub BindRecorded()
            ' The link area is added only for a recorded certificate, so "Not recorded" is plain
            ' text; Links.Clear first removes the span left by an earlier bind.
            lnkRecorded.Text = If(_cert.HasRecordedDocument, "Recorded as document ID " & _cert.RecordedDocumentId & " (open)", "Not recorded")
            lnkRecorded.Links.Clear()
            If _cert.HasRecordedDocument Then lnkRecorded.Links.Add(0, lnkRecorded.Text.Length)
        End Sub

        Private Sub BindTransfers()
            ' Each transfer shows the source certificate's number when it was found, or else the
            ' number typed, marked when that source is cancelled; for example "Transferred from
            ' certificate 101, 102 (cancelled)".
            Dim parts = _cert.Transfers.Select(Function(t) If(t.TransferredFromCertificate IsNot Nothing, t.TransferredFromCertificate.Number, t.TransferredFromCertificateNumber) &
                                                          If(t.TransferredFromIsCancelled, " (cancelled)", ""))
            lblTransfers.Text = If(parts.Any, "Transferred from certificate " & String.Join(", ", parts), "")
            ' A cancelled certificate adds its own cancellation note, joined with "; " only when
            ' transfer text comes before it.
            If _cert.Status = CertificateStatus.Cancelled Then
                lblTransfers.Text &= If(lblTransfers.Text = "", "", "; ") & "Cancelled" & If(_cert.CancelledDate.HasValue, " " & _cert.CancelledDate.Value.ToShortDateString, "")
            End If
        End Sub

        Private Sub BindMemorials()
            ' The grid is rebuilt from the list in SortOrder each time, so the previous selection
            ' is lost; the call at the end re-syncs the buttons.
            gridMemorials.Rows.Clear()
            For Each m In _cert.Memorials.OrderBy(Function(x) x.SortOrder)
                ' Cell values follow the column order set in the constructor, with amounts in the
                ' current culture's currency format.
                Dim i = gridMemorials.Rows.Add(m.DocumentNumber, m.InstrumentType, FormatDate(m.DocumentDate), FormatDate(m.RecordDate),
                                               If(m.Consideration.HasValue, m.Consideration.Value.ToString("C"), ""), m.RunningFavor, m.Signature)
                gridMemorials.Rows(i).Tag = m
            Next
            SetMemorialSecurity()
        End Sub

        Private Shared Function FormatDate(ByVal d As Date?) As String
            Return If(d.HasValue, d.Value.ToShortDateString, "")
        End Function

        Private Function SelectedMemorial() As ITorrensMemorial
            ' MultiSelect is off, so the first selected row is the only one.
            If gridMemorials.SelectedRows.Count = 0 Then Return Nothing
            Return TryCast(gridMemorials.SelectedRows(0).Tag, ITorrensMemorial)
        End Function

        Private Sub OpenSelectedMemorial()
            Dim m = SelectedMemorial()
            If m Is Nothing Then Return
            ' An existing memorial goes out as not new, and is editable only in Edit state with
            ' the edit right; otherwise the host gets it for viewing.
            RaiseEvent EditMemorial(Me, New TorrensMemorialEventArgs(m, False, _state = LockableState.Edit AndAlso CanEditMemorials))
        End Sub

        Private Sub DeleteSelectedMemorial(ByVal sender As Object, ByVal e As EventArgs)
            Dim m = SelectedMemorial()
            If m Is Nothing Then Return
            If MessageBox.Show("Remove memorial " & m.DocumentNumber & " from this certificate?", "Delete Memorial", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The memorial leaves only the in-memory list, and the store changes when the
                ' certificate is next saved.
                _cert.Memorials.Remove(m)
                BindMemorials()
            End If
        End Sub

        ''' <summary>Asks the host to complete a transfer from the certificate numbered in the box;
        ''' the transfer's source is Nothing when no active certificate has that number.</summary>
        Private Sub StartTransfer(ByVal sender As Object, ByVal e As EventArgs)
            ' With no number typed, the user is asked for one and the host is not called.
            Dim number = txtTransferFrom.Text.Trim
            If number = "" Then
                MessageBox.Show("Enter the number of the certificate this one is transferred from.", "Torrens Transfer", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            ' The lookup passes this certificate's Id along with the number, and a number with no
            ' match leaves the source as Nothing for the host's dialog to handle.
            Dim transfer As New TorrensTransfer With {.TransferredFromCertificateNumber = number, .TransferDate = Now,
                .TransferredFromCertificate = Repository.Torrens.GetTransferable(number, _cert.Id)}
            RaiseEvent OpenTransferDialog(Me, New TorrensEventArgs(Of ITorrensTransfer)(transfer))
        End Sub
    End Class

    ''' <summary>A combo box entry with an id.</summary>
    Friend Class TorrensListItem
        Public Sub New(ByVal id As Integer, ByVal text As String)
            Me.Id = id
            Me.Text = text
        End Sub
        Public ReadOnly Property Id As Integer
        Public ReadOnly Property Text As String
        ''' <summary>
        ''' The combo box displays this text, and cboType.Text returns it, which is how ReadForm
        ''' gets the certificate type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
