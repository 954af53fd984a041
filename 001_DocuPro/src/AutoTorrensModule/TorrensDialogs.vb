' AutoTorrensModule dialogs that frmTorrensCertificate opens: frmTorrensMemorialEdit (edit one
' memorial, filled from the recorded document of its number), frmTorrensTransferring with
' TorrensTransferringControl (confirm a transfer and choose the memorials carried forward) and
' frmTorrensAttachRecord (pick an existing document as the certificate's recording). Written from
' the calls in frmTorrensCertificate.
Imports AutoTorrensModule.Domain

Namespace Global.AutoTorrensModule

    ''' <summary>A captioned OK/Cancel dialog laid out as label/field rows.</summary>
    Public Class TorrensDialogBase
        Inherits Form
        ''' <summary>
        ''' OK has no DialogResult of its own, so each dialog's OK handler decides whether to close;
        ''' Cancel closes a modal dialog by itself and is also the Esc key through CancelButton.
        ''' </summary>
        Protected Friend ReadOnly btnOK As New Button With {.Text = "OK", .Width = 80}
        Protected Friend ReadOnly btnCancel As New Button With {.Text = "Cancel", .Width = 80, .DialogResult = DialogResult.Cancel}
        ''' <summary>
        ''' The top of the next label/field row; every AddField call moves it down, and FinishLayout
        ''' reads it to place the buttons.
        ''' </summary>
        Protected NextTop As Integer = 12

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            AcceptButton = btnOK
            CancelButton = btnCancel
            ' The width set here is read by AddField to size each field, so it has to be in place
            ' before a derived constructor adds its rows.
            ClientSize = New Size(460, 200)
        End Sub

        ''' <summary>
        ''' Puts the caption at x 12 and the field at x 130, as wide as the client area less 142
        ''' (460 gives 318, ending 12 short of the edge), then moves NextTop down by the height plus
        ''' 8. With the default height, rows start at 12, 41, 70 and so on. It returns the field so
        ''' that callers can adjust it.
        ''' </summary>
        Protected Function AddField(Of T As Control)(ByVal caption As String, ByVal field As T, Optional ByVal height As Integer = 21) As T
            Controls.Add(New Label With {.Text = caption, .AutoSize = True, .Location = New Point(12, NextTop + 3)})
            field.SetBounds(130, NextTop, ClientSize.Width - 142, height)
            Controls.Add(field)
            NextTop += height + 8
            Return field
        End Function

        ''' <summary>Places OK and Cancel under the last row and sizes the dialog to fit.</summary>
        Protected Sub FinishLayout()
            ' Call this once, after the last AddField. The dialog grows to NextTop + 44 so the
            ' 8-pixel gap and the buttons fit below the last row; OK sits at width − 176 and
            ' Cancel at width − 90.
            ClientSize = New Size(ClientSize.Width, NextTop + 44)
            btnOK.Location = New Point(ClientSize.Width - 176, NextTop + 8)
            btnCancel.Location = New Point(ClientSize.Width - 90, NextTop + 8)
            Controls.Add(btnOK)
            Controls.Add(btnCancel)
        End Sub
    End Class

    ''' <summary>
    ''' Edits a working copy of one memorial and writes it back to the caller's object only when OK
    ''' passes validation, so Cancel or Close leaves the memorial as it was.
    ''' </summary>
    Public Class frmTorrensMemorialEdit
        Inherits TorrensDialogBase

        ''' <summary>
        ''' Raised from Finish after the edits have been copied into the caller's memorial.
        ''' </summary>
        Public Event EditFinished(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensMemorial))

        ''' <summary>
        ''' The caller's memorial, or a new one when the event args carry none; it changes only in
        ''' Finish.
        ''' </summary>
        Private ReadOnly _memorial As ITorrensMemorial
        ''' <summary>
        ''' The scratch copy that FindDocument and Finish write into.
        ''' </summary>
        Private ReadOnly _work As TorrensMemorial
        Friend ReadOnly txtDocumentNumber As New TextBox
        Friend ReadOnly btnFind As New Button With {.Text = "Find", .Width = 60}
        Friend ReadOnly txtInstrument As New TextBox
        Friend ReadOnly dtpDocumentDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True}
        Friend ReadOnly dtpRecordDate As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .ShowCheckBox = True}
        Friend ReadOnly txtConsideration As New TextBox
        Friend ReadOnly txtRunningFavor As New TextBox With {.Multiline = True}
        Friend ReadOnly txtSignature As New TextBox
        Friend ReadOnly txtNotes As New TextBox With {.Multiline = True}

        Public Sub New(ByVal e As TorrensMemorialEventArgs)
            _memorial = If(e.Memorial, New TorrensMemorial)
            _work = New TorrensMemorial
            CopyMemorial(_memorial, _work)
            Text = If(e.IsNew, "New Memorial", "Memorial " & _memorial.DocumentNumber)
            ' The number field is made 68 narrower to leave room for the 60-wide Find button and
            ' its 8-pixel gap.
            AddField("Document #", txtDocumentNumber).Width -= 68
            ' Find is placed from the number field's final bounds, so the field must already be
            ' added and narrowed.
            btnFind.Location = New Point(txtDocumentNumber.Right + 8, txtDocumentNumber.Top - 1)
            Controls.Add(btnFind)
            AddField("Instrument", txtInstrument)
            AddField("Document Date", dtpDocumentDate).Width = 130
            AddField("Recorded", dtpRecordDate).Width = 130
            AddField("Consideration", txtConsideration).Width = 130
            ' A 50-high multiline row; AddField moves NextTop down by 58 for it instead of 29.
            AddField("In Favor Of", txtRunningFavor, 50)
            AddField("Signature", txtSignature)
            AddField("Notes", txtNotes, 50)
            FinishLayout()

            txtDocumentNumber.Text = _work.DocumentNumber
            txtInstrument.Text = _work.InstrumentType
            SetDate(dtpDocumentDate, _work.DocumentDate)
            SetDate(dtpRecordDate, _work.RecordDate)
            ' A stored amount shows with two decimals (1500 shows as "1500.00"); no amount leaves
            ' the box empty.
            txtConsideration.Text = If(_work.Consideration.HasValue, _work.Consideration.Value.ToString("0.00"), "")
            txtRunningFavor.Text = _work.RunningFavor
            txtSignature.Text = _work.Signature
            txtNotes.Text = _work.Notes

            ' Read-only mode: text boxes become ReadOnly so their text can still be selected,
            ' pickers and Find are disabled, labels are left alone, and only the Close button
            ' remains.
            If Not e.CanEdit Then
                For Each c As Control In Controls
                    ' Only the form's direct children are looped over, which covers every field
                    ' because AddField adds each one straight to the form.
                    If TypeOf c Is TextBox Then DirectCast(c, TextBox).ReadOnly = True Else If TypeOf c Is DateTimePicker OrElse c Is btnFind Then c.Enabled = False
                Next
                btnOK.Visible = False
                btnCancel.Text = "Close"
            End If
            ' The handlers are still attached in read-only mode, but Find is disabled and OK is
            ' hidden, so neither can be clicked.
            AddHandler btnFind.Click, AddressOf FindDocument
            AddHandler btnOK.Click, AddressOf Finish
        End Sub

        ''' <summary>
        ''' A missing date unchecks the picker and leaves its displayed value as it was; Finish then
        ''' reads the unchecked picker back as no date.
        ''' </summary>
        Private Shared Sub SetDate(ByVal picker As DateTimePicker, ByVal value As Date?)
            picker.Checked = value.HasValue
            If value.HasValue Then picker.Value = value.Value
        End Sub

        ''' <summary>
        ''' Copies the twelve memorial properties one by one. It is used both ways: caller to
        ''' working copy in the constructor and working copy to caller in Finish.
        ''' </summary>
        Private Shared Sub CopyMemorial(ByVal source As ITorrensMemorial, ByVal target As ITorrensMemorial)
            With target
                .Id = source.Id : .TorrensCertificateId = source.TorrensCertificateId : .DocumentId = source.DocumentId
                .DocumentNumber = source.DocumentNumber : .InstrumentType = source.InstrumentType : .RecordDate = source.RecordDate
                .DocumentDate = source.DocumentDate : .Consideration = source.Consideration : .RunningFavor = source.RunningFavor
                .Signature = source.Signature : .SortOrder = source.SortOrder : .Notes = source.Notes
            End With
        End Sub

        ''' <summary>Fills the document fields from the program's document with the typed number.</summary>
        Private Sub FindDocument(ByVal sender As Object, ByVal e As EventArgs)
            ' The typed number is stored first, so Finish later sees it as unchanged and keeps the
            ' DocumentId found here instead of looking it up again.
            _work.DocumentNumber = txtDocumentNumber.Text.Trim
            _work.Consideration = Nothing
            If Repository.Documents.FillMemorial(_work) Then
                txtInstrument.Text = _work.InstrumentType
                SetDate(dtpDocumentDate, _work.DocumentDate)
                SetDate(dtpRecordDate, _work.RecordDate)
                If _work.Consideration.HasValue Then txtConsideration.Text = _work.Consideration.Value.ToString("0.00")
            Else
                ' On a miss the memorial is detached from any document, but the number and the
                ' other typed fields stay.
                _work.DocumentId = 0
                MessageBox.Show("No document numbered " & _work.DocumentNumber & " was found.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub

        Private Sub Finish(ByVal sender As Object, ByVal e As EventArgs)
            If txtDocumentNumber.Text.Trim = "" Then
                MessageBox.Show("A memorial needs the number of its document.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' A blank consideration is allowed and saved as no amount; anything else must pass
            ' IsNumeric.
            If txtConsideration.Text.Trim <> "" AndAlso Not IsNumeric(txtConsideration.Text) Then
                MessageBox.Show("The consideration must be an amount.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' Covers a number typed without pressing Find. If "100" became "101", a separate probe
            ' memorial is looked up so that its filled fields do not overwrite the user's edits;
            ' only its DocumentId is taken, or 0 on a miss.
            If _work.DocumentNumber <> txtDocumentNumber.Text.Trim Then
                ' A changed number is matched to its document again (0 when there is none).
                _work.DocumentNumber = txtDocumentNumber.Text.Trim
                Dim probe As New TorrensMemorial With {.DocumentNumber = _work.DocumentNumber}
                _work.DocumentId = If(Repository.Documents.FillMemorial(probe), probe.DocumentId, 0)
            End If
            _work.InstrumentType = txtInstrument.Text.Trim
            ' The document date keeps only the date part, while the recorded date keeps the
            ' picker's full value, time included.
            _work.DocumentDate = If(dtpDocumentDate.Checked, dtpDocumentDate.Value.Date, New Date?)
            _work.RecordDate = If(dtpRecordDate.Checked, dtpRecordDate.Value, New Date?)
            _work.Consideration = If(IsNumeric(txtConsideration.Text), CDec(txtConsideration.Text), New Decimal?)
            _work.RunningFavor = txtRunningFavor.Text.Trim
            _work.Signature = txtSignature.Text.Trim
            _work.Notes = txtNotes.Text.Trim
            ' The caller's memorial is updated before the event is raised, so handlers of
            ' EditFinished see the new values; setting DialogResult afterwards closes the modal
            ' dialog.
            CopyMemorial(_work, _memorial)
            RaiseEvent EditFinished(Me, New TorrensEventArgs(Of ITorrensMemorial)(_memorial))
            DialogResult = DialogResult.OK
        End Sub
    End Class

    ''' <summary>Shows the certificate transferred from and the memorials to carry forward.</summary>
    Public Class TorrensTransferringControl
        Inherits UserControl

        ''' <summary>
        ''' Raised on both Transfer and Cancel; ResultIsOK tells the two apart.
        ''' </summary>
        Public Event CloseTransferDialog(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensTransfer))

        Private ReadOnly _transfer As ITorrensTransfer
        ''' <summary>
        ''' The new certificate's memorial list, shared with the caller; Finish appends to this same
        ''' list.
        ''' </summary>
        Private ReadOnly _memorials As List(Of ITorrensMemorial)
        Friend ReadOnly lblSource As New Label With {.Dock = DockStyle.Top, .Height = 64}
        Friend ReadOnly lstMemorials As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
        Friend ReadOnly btnOK As New Button With {.Text = "Transfer", .Width = 90}
        Friend ReadOnly btnCancel As New Button With {.Text = "Cancel", .Width = 90}

        ''' <summary>True when the user confirmed the transfer.</summary>
        Public Property ResultIsOK As Boolean

        Public Sub New(ByVal transfer As ITorrensTransfer, ByVal memorials As List(Of ITorrensMemorial))
            _transfer = transfer
            _memorials = memorials
            Dim source = transfer.TransferredFromCertificate
            lblSource.Text = String.Format("Transfer from certificate {0} ({1}, {2}){3}Owner: {4}{3}The earlier certificate is cancelled when this one is processed. Memorials to carry forward:",
                                           source.Number, source.CertificateType, source.CertificateDate.ToShortDateString, vbCrLf, source.Owner)
            ' The earlier certificate's memorials are listed in SortOrder, and each starts
            ' checked, so by default every one is carried forward.
            For Each m In source.Memorials.OrderBy(Function(x) x.SortOrder)
                lstMemorials.Items.Add(New MemorialItem(m), True)
            Next
            ' RightToLeft flow puts the first control added (Cancel) at the right edge and
            ' Transfer to its left.
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            buttons.Controls.Add(btnCancel)
            buttons.Controls.Add(btnOK)
            ' The Fill list is added before the Top label and the Bottom buttons so that it docks
            ' last and takes only the space they leave.
            Controls.Add(lstMemorials)
            Controls.Add(lblSource)
            Controls.Add(buttons)
            AddHandler btnOK.Click, Sub() Finish(True)
            AddHandler btnCancel.Click, Sub() Finish(False)
        End Sub

        ''' <summary>OK copies the checked memorials into the new certificate's list.</summary>
        Friend Sub Finish(ByVal ok As Boolean)
            ResultIsOK = ok
            If ok Then
                ' Numbering continues after the highest SortOrder already in the list, or after 0
                ' for an empty list. With existing orders 1, 2 and 5, two checked memorials become
                ' 6 and 7, in the order they are listed.
                Dim order = If(_memorials.Count = 0, 0, _memorials.Max(Function(m) m.SortOrder))
                For Each item As MemorialItem In lstMemorials.CheckedItems
                    ' Each copy is a new memorial: Id, TorrensCertificateId and SortOrder are not
                    ' taken from the source, so the earlier certificate's memorials are never
                    ' moved.
                    Dim copy = New TorrensMemorial
                    Dim src = item.Memorial
                    With copy
                        .DocumentId = src.DocumentId : .DocumentNumber = src.DocumentNumber : .InstrumentType = src.InstrumentType
                        .RecordDate = src.RecordDate : .DocumentDate = src.DocumentDate : .Consideration = src.Consideration
                        .RunningFavor = src.RunningFavor : .Signature = src.Signature : .Notes = src.Notes
                    End With
                    order += 1
                    copy.SortOrder = order
                    _memorials.Add(copy)
                Next
            End If
            RaiseEvent CloseTransferDialog(Me, New TorrensEventArgs(Of ITorrensTransfer)(_transfer))
        End Sub

        ''' <summary>
        ''' A list entry that keeps the memorial and shows its number, instrument and, if there is
        ''' one, the recorded short date, separated by two spaces.
        ''' </summary>
        Private Class MemorialItem
            Public Sub New(ByVal m As ITorrensMemorial)
                Memorial = m
            End Sub
            Public ReadOnly Property Memorial As ITorrensMemorial
            Public Overrides Function ToString() As String
                Return Memorial.DocumentNumber & "  " & Memorial.InstrumentType & If(Memorial.RecordDate.HasValue, "  " & Memorial.RecordDate.Value.ToShortDateString, "")
            End Function
        End Class
    End Class

    Public Class frmTorrensTransferring
        Inherits Form

        ''' <summary>Raised with the TorrensTransferringControl as sender when the user finishes.</summary>
        Public Event CloseTransferDialog(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensTransfer))

        ''' <summary>
        ''' Created in the constructor and docked to fill the form.
        ''' </summary>
        Friend ReadOnly TransferControl As TorrensTransferringControl

        Public Sub New(ByVal transfer As ITorrensTransfer, ByVal memorials As List(Of ITorrensMemorial))
            Text = "Torrens Transfer"
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
            ClientSize = New Size(480, 360)
            TransferControl = New TorrensTransferringControl(transfer, memorials) With {.Dock = DockStyle.Fill}
            Controls.Add(TransferControl)
            ' Re-raises the control's event with the control as sender. _finished is set before
            ' DialogResult because setting DialogResult closes the form, which fires FormClosing;
            ' without the flag, that handler would call Finish(False) and raise a second,
            ' cancelling event.
            AddHandler TransferControl.CloseTransferDialog, Sub(s, e)
                                                                _finished = True
                                                                RaiseEvent CloseTransferDialog(s, e)
                                                                DialogResult = If(TransferControl.ResultIsOK, DialogResult.OK, DialogResult.Cancel)
                                                            End Sub
            ' Closing with the window's box counts as Cancel.
            AddHandler FormClosing, Sub() If Not _finished Then TransferControl.Finish(False)
        End Sub
        ''' <summary>
        ''' True once the control has reported a finish, so closing afterwards does not count as a
        ''' Cancel.
        ''' </summary>
        Private _finished As Boolean
    End Class

    ''' <summary>Asks for the number of an existing document to attach as the recording.</summary>
    Public Class frmTorrensAttachRecord
        Inherits TorrensDialogBase

        Friend ReadOnly txtDocumentNumber As New TextBox
        Friend ReadOnly lblFound As New Label With {.AutoSize = True}

        ''' <summary>The chosen document's ID (0 when none).</summary>
        Public Property DocumentId As Integer

        Public Sub New()
            Text = "Attach Recording"
            AddField("Document #", txtDocumentNumber)
            ' The message label gets its own 20-pixel row under the number field, reserved before
            ' FinishLayout places the buttons.
            lblFound.Location = New Point(130, NextTop) : Controls.Add(lblFound)
            NextTop += 20
            FinishLayout()
            ' Any edit clears a stale "not found" message.
            AddHandler txtDocumentNumber.TextChanged, Sub() lblFound.Text = ""
            ' A miss shows the message and leaves DialogResult unset, so the dialog stays open; a
            ' match records the ID and closes it with OK. The text is passed to FindByNumber as
            ' typed.
            AddHandler btnOK.Click, Sub()
                                        Dim doc = Repository.Documents.FindByNumber(txtDocumentNumber.Text)
                                        If doc Is Nothing Then
                                            lblFound.Text = "No document has that number."
                                        Else
                                            DocumentId = doc.Id
                                            DialogResult = DialogResult.OK
                                        End If
                                    End Sub
        End Sub
    End Class

End Namespace
