' Hosts a torrens certificate editor control in a form and drives it from a toolbar. Every button
' funnels into toolcode, which checks user rights, asks the control to save, process, record,
' delete or print, and then moves the form between locked and editable states. SetToolBarAccess
' chooses which buttons are enabled and ChangeState locks or unlocks the hosted control; most
' state changes call the two as a pair. Recording builds or refreshes a document from the
' certificate, copies the deed's grantees and legal descriptions onto it, and replaces its images
' with the certificate report. Control events are wired in the Load handler, document deletions
' arrive through the notifier given to AttachEvent, and the _isSaved flag links the save commands,
' the title asterisk and the close prompt.
Imports System.Data.Linq.SqlClient
Imports System.Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraExport
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data.Filtering

Imports AutoTorrensModule.ControlHandler
Imports AutoTorrensModule
Imports AutoTorrensModule.Domain
Imports AutoTorrensModule.Repository
Imports AutoTorrensModule.Util
Imports AutoTorrensModule.Domain.TypeDefinition
Imports DocuPro.Automation

Public Class frmTorrensCertificate : Inherits DocuPro.DocuproFormTemplate : Implements IDocumentObserver

    ''' <summary>
    ''' Id of the certificate as passed to LoadTorrensCertificate; nothing else in this form assigns
    ''' it, so it keeps the loaded value after later saves.
    ''' </summary>
    Private _torrensId As Integer
    Public ReadOnly Property TorrensId() As Integer
        Get
            Return _torrensId
        End Get
    End Property
#Region "Event Declarations"
    ''' <summary>
    ''' Raised after the Save, Process, Record and Delete commands whether or not the underlying
    ''' save succeeded, unless toolcode returned early on the recorded-document check.
    ''' </summary>
    Public Event UpdateGrid()
#End Region
    ''' <summary>
    ''' Modes passed to SetToolBarAccess and SetToolbarMode; EditOfProcessedItem is produced only
    ''' inside SetToolBarAccess, when an Edit request meets a certificate that already has a number.
    ''' </summary>
    Private Enum EditType
        IsNew = 1
        Edit = 2
        Locked = 3
        Unknown = 4
        EditOfProcessedItem = 5
    End Enum
    ''' <summary>
    ''' Last mode passed to SetToolBarAccess; the Activated handler replays it, so the toolbar is
    ''' reapplied whenever the form regains focus.
    ''' </summary>
    Private _editType As EditType
    ''' <summary>
    ''' Starts False; LoadTorrensCertificate sets it for a stored certificate, so closing one that
    ''' was opened but never changed does not ask whether to save.
    ''' </summary>
    Private _isSaved As Boolean

    ''' <summary>
    ''' Lets code outside the form mark it saved or unsaved; the close prompt and the title asterisk
    ''' both read this same field.
    ''' </summary>
    Public Property IsSaved() As Boolean
        Get
            Return _isSaved
        End Get
        Set(ByVal value As Boolean)
            _isSaved = value
        End Set
    End Property

#Region "Constructor"
    ''' <summary>
    ''' Editor control created by GetTorrensControl; it is cast to Control for docking and to
    ''' ILockable in ChangeState, so the returned object must be both.
    ''' </summary>
    Private TorrensCertificateControl As ITorrensCertificateControl
    ''' <summary>
    ''' Starts False and is only set back to False by CreateRecordedTorrens in this form; when True,
    ''' a successful Save closes the form and a successful Process leaves it editable.
    ''' </summary>
    Private _formWillCloseAfterProcessing As Boolean = False
    ''' <summary>
    ''' Initializes a new instance of the <see cref="frmTorrensCertificate" /> class.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The control must exist before the memorial rights are copied onto it, and
        ' SetMemorialSecurity applies the three flags only after all are set.
        TorrensCertificateControl = GetTorrensControl()
        TorrensCertificateControl.CanAddMemorials = CurrentUser.HasRights("at_add_memorial")
        TorrensCertificateControl.CanEditMemorials = CurrentUser.HasRights("at_edit_memorial")
        TorrensCertificateControl.CanDeleteMemorials = CurrentUser.HasRights("at_delete_memorial")
        TorrensCertificateControl.SetMemorialSecurity()
        Me.Controls.Add(TorrensCertificateControl)
        With DirectCast(TorrensCertificateControl, Control)
            .Dock = DockStyle.Fill
        End With


        ' Delete is offered only to users holding at_delete_torrens; Unlock later disables it
        ' again, and Save, Process and Record re-enable it for the same right.
        If CurrentUser.HasRights("at_delete_torrens") Then
            btnDeleteCertificate.Enabled = True
        Else
            btnDeleteCertificate.Enabled = False
        End If
    End Sub
#End Region

    Public Sub LoadTorrensCertificate(ByVal torrensCertifcate As ITorrensCertificate)
        ' A Nothing argument opens a blank certificate, so one method serves both new and stored
        ' records.
        If torrensCertifcate Is Nothing Then torrensCertifcate = New TorrensCertificate
        _torrensId = torrensCertifcate.Id
        TorrensCertificateControl.LoadTorrensForm(torrensCertifcate, 0)

        ' An id of zero or below marks a certificate not yet stored, which opens editable with the
        ' IsNew toolbar; a positive id opens locked.
        If torrensCertifcate.Id <= 0 Then
            ChangeState(LockableState.Edit)
            SetToolBarAccess(EditType.IsNew)
        Else
            ChangeState(LockableState.Locked)
            SetToolBarAccess(EditType.Locked)
            _isSaved = True
        End If

        ' The caption tells the user which path toolcode's Record command will take:
        ' AttachExistingRecording when the setting is on, CreateRecordedTorrens otherwise.
        If ShouldUseAttachedRecording() Then
            btnRecord.Caption = "Attach Recording"
        Else
            btnRecord.Caption = "Record"
        End If
    End Sub

    ''' <summary>
    ''' Builds the report definition for the certificate's type and either prints it or opens a
    ''' preview titled with the certificate number. The type must equal the Print or Preview
    ''' constant; any other string does nothing. When the type has no report, the error names the
    ''' type, or Unknown when the type is blank.
    ''' </summary>
    Private Sub ReportPrint(ByVal type As String)
        Dim definition As ReportDesigner.ReportDefinition = GetDefinition(TorrensCertificateControl.TorrensCertificate)
        Dim certificate As ITorrensCertificate = TorrensCertificateControl.TorrensCertificate
        If definition IsNot Nothing Then
            If type = Print Then
                definition.Print()
            ElseIf type = Preview Then
                Dim newPreview As frmPreview = definition.Preview()
                newPreview.Text = "Torrens Certificate " & TorrensCertificateControl.TorrensCertificate.Number
            End If
        Else
            Dim certtype As String = If(String.IsNullOrEmpty(certificate.CertificateType), "Unknown", certificate.CertificateType)
            MessageBox.Show("There is no report defined for the Certificate Type of " & certtype & ".", "Torrens Certificate Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Runs the certificate's report and hands it to ReportToDocument to replace the images of
    ''' document docID; when the certificate type has no report, the document is left untouched.
    ''' </summary>
    Public Sub AttachTorrensReportToRecordedDocument(ByVal docID As Integer, ByVal certificate As ITorrensCertificate)
        Dim reportDefinition As ReportDesigner.ReportDefinition = GetDefinition(certificate)
        If reportDefinition IsNot Nothing Then
            Dim report As DataDynamics.ActiveReports.ActiveReport = reportDefinition.Run()
            Dim docImager As New ReportToDocument
            docImager.ReplaceDocumentImages(report, docID)
        End If
    End Sub

    ''' <summary>
    ''' Copies each legal description of the source document whose aqk flag is False onto the target
    ''' as a new row, with one SubmitChanges at the end; a source with no such rows writes nothing.
    ''' Because of that filter, every copy also has aqk False. Subdivision and SubdivisionID are
    ''' copied only when the source row has a subdivision.
    ''' </summary>
    Private Sub CloneLegal(ByVal cloneFromId As Integer, ByVal cloneToId As Integer)
        Dim dc As New ServerDataDC
        ' The query is deferred: Any runs it once and the For Each runs it again against the same
        ' data context.
        Dim legs = (From l In dc.Legals Where l.DocID = cloneFromId And l.aqk = False Select l)
        If legs.Any = False Then Exit Sub
        For Each leg In legs
            Dim newLegal As New Legal
            newLegal.AbstractNumber = leg.AbstractNumber
            newLegal.Block = leg.Block
            newLegal.City = leg.City
            newLegal.Custom1 = leg.Custom1
            newLegal.Custom2 = leg.Custom2
            newLegal.Custom3 = leg.Custom3
            newLegal.DocID = cloneToId
            newLegal.aqk = leg.aqk
            newLegal.LegalCompare = leg.LegalCompare
            newLegal.Lot = leg.Lot
            newLegal.Notes = leg.Notes
            newLegal.Page = leg.Page
            newLegal.Rge = leg.Rge
            newLegal.Sec = leg.Sec
            newLegal.Sort = leg.Sort
            newLegal.SurveyName = leg.SurveyName
            newLegal.Twp = leg.Twp
            If leg.Subdivision IsNot Nothing Then
                newLegal.Subdivision = leg.Subdivision
                newLegal.SubdivisionID = leg.SubdivisionID
            End If
            dc.Legals.InsertOnSubmit(newLegal)
        Next
        dc.SubmitChanges()
    End Sub


    ''' <summary>
    ''' Looks up the report id stored for the certificate's type. A positive id opens that
    ''' definition as a torrens report with a one-certificate data source; zero or less returns
    ''' Nothing, which ReportPrint and AttachTorrensReportToRecordedDocument both treat as no
    ''' report.
    ''' </summary>
    Private Function GetDefinition(ByVal certificate As ITorrensCertificate) As DocuPro.ReportDesigner.ReportDefinition
        Dim reportId As Integer = Repository.Reports.RetrieveReport(certificate.CertificateTypeId)
        If reportId > 0 Then
            Dim reportDefinition As New ReportDesigner.ReportDefinition()
            reportDefinition.Open(reportId, ReportDesigner.ReportTypeEnum.Torrens)
            ' TorrensReport.Convert takes a list, so the single certificate is wrapped in one.
            Dim certs As New List(Of ITorrensCertificate)
            certs.Add(certificate)
            reportDefinition.DataSource = ReportDesigner.TorrensReport.Convert(certs.ToList)
            Return reportDefinition
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Opens the recorded document the control asks for; any failure is shown in the warning list
    ''' and re-enables the Record button.
    ''' </summary>
    Private Sub OpenRecordedDocument(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer))
        Try
            OpenDocument(e.Value, DocOpenSource.Grid, Nothing)
        Catch ex As Exception
            Dim wl As New frmWarnList
            wl.AddWarning(String.Format("Failed to Open the requested Document because: {0}", ex.Message), False, -1)
            wl.ShowDialog(Me)
            wl.Dispose()
            LockRecordingButton(False)
        End Try
    End Sub

    ''' <summary>
    ''' Enabled is the inverse of the argument. SetToolBarAccess, AttachExistingRecording and
    ''' CreateRecordedTorrens lock the button once a recording exists, while DocDeleted and failed
    ''' document opens unlock it.
    ''' </summary>
    Public Sub LockRecordingButton(ByVal recordingIsLocked As Boolean)
        If recordingIsLocked Then
            btnRecord.Enabled = False
        Else
            btnRecord.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Enabled is the inverse of the argument; SetToolBarAccess calls this on every toolbar change.
    ''' </summary>
    Public Sub LockPrintingButton(ByVal printingIsLocked As Boolean)
        If printingIsLocked Then
            btnPrint.Enabled = False
        Else
            btnPrint.Enabled = True
        End If
    End Sub

#Region "TorrensCertificateControl Events"
    ''' <summary>
    ''' A transfer whose source certificate exists and has a positive id opens the transferring
    ''' dialog modally with this certificate's memorials, and its CloseTransferDialog event reports
    ''' the outcome through completingTransfer. Otherwise the user is warned; only Cancel tells the
    ''' control the transfer failed, and OK makes no call back to it.
    ''' </summary>
    Private Sub OpenTransferringDialog(ByVal sender As Object, ByVal e As TorrensEventArgs(Of AutoTorrensModule.Domain.ITorrensTransfer))
        Dim transfer = e.Value
        If transfer.TransferredFromCertificate IsNot Nothing AndAlso transfer.TransferredFromCertificate.Id > 0 Then
            Dim form As New frmTorrensTransferring(transfer, TorrensCertificateControl.TorrensCertificate.Memorials)
            AddHandler form.CloseTransferDialog, AddressOf completingTransfer
            form.ShowDialog(Me)
            form.Dispose()
        Else
            Dim result As DialogResult = MessageBox.Show("That transferrable item does not exist.", "Torrens Transfer Error", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
            If result = Windows.Forms.DialogResult.Cancel Then
                TorrensCertificateControl.TransferCompleting(transfer, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sender must be a TorrensTransferringControl; its ResultIsOK becomes the success flag the
    ''' control receives.
    ''' </summary>
    Private Sub completingTransfer(ByVal sender As Object, ByVal e As TorrensEventArgs(Of AutoTorrensModule.Domain.ITorrensTransfer))
        Dim transferControl = CType(sender, TorrensTransferringControl)
        TorrensCertificateControl.TransferCompleting(e.Value, transferControl.ResultIsOK)
    End Sub

    ''' <summary>
    ''' Called when the memorial editor finishes; the edited memorial goes back to the control to be
    ''' saved.
    ''' </summary>
    Public Sub MemorialEdit_Complete(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensMemorial))
        TorrensCertificateControl.SaveMemorial(e.Value)
    End Sub

    ''' <summary>
    ''' Adds warnings as non-critical and criticals as critical entries to one list. The dialog
    ''' appears only when at least one message exists, and after it closes the form is forced back
    ''' to the locked state through LockForm. CreateRecordedTorrens also calls this handler for its
    ''' own messages.
    ''' </summary>
    Private Sub ValidationHandler(ByVal sender As Object, ByVal e As ValidationErrorEventArgs)
        Dim AnyWarnings As Boolean
        Dim wl As New frmWarnList
        If e.Warnings IsNot Nothing Then
            For Each warning As String In e.Warnings
                wl.AddWarning(warning, False, -1)
                AnyWarnings = True
            Next
        End If
        If e.Criticals IsNot Nothing Then
            For Each warning As String In e.Criticals
                wl.AddWarning(warning, True, -1)
                AnyWarnings = True
            Next
        End If
        If AnyWarnings Then
            wl.ShowDialog(Me)

            LockForm(Me, Nothing)
        End If
        wl.Dispose()
    End Sub

    ''' <summary>
    ''' Drops everything from the first asterisk onward and appends a single asterisk when unsaved.
    ''' Example: "Torrens Certificate 12*" with isSaved True becomes "Torrens Certificate 12"; with
    ''' False it stays "Torrens Certificate 12*", so repeated calls never stack asterisks.
    ''' </summary>
    Private Sub handleAsteriskDisplay(ByVal isSaved As Boolean)
        Dim asterisk As Integer = Me.Text.IndexOf("*")
        Dim titleText = Me.Text.Substring(0, If(asterisk > -1, asterisk, Text.Length))
        If Not isSaved Then
            Me.Text = titleText + "*"
        Else
            Me.Text = titleText
        End If
    End Sub


    ''' <summary>
    ''' Handles TorrensSaved and LockTorrens and is called by ValidationHandler; going through
    ''' toolcode("Lock") also refreshes the title asterisk.
    ''' </summary>
    Private Sub LockForm(ByVal sender As Object, ByVal e As EventArgs)
        toolcode("Lock")
    End Sub

    ''' <summary>
    ''' Shows the memorial editor modally; EditFinished routes the edited memorial to
    ''' MemorialEdit_Complete before the editor is disposed.
    ''' </summary>
    Private Sub OpenMemorialEdit(ByVal sender As Object, ByVal e As TorrensMemorialEventArgs)
        Dim memorialForm = New frmTorrensMemorialEdit(e)
        AddHandler memorialForm.EditFinished, AddressOf MemorialEdit_Complete
        memorialForm.ShowDialog()
        memorialForm.Dispose()
    End Sub

    ''' <summary>
    ''' Handles DocumentSelected exactly as OpenRecordedDocument handles OpenRecordedTorrens,
    ''' including re-enabling Record on failure.
    ''' </summary>
    Private Sub OpenDocumentEdit(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer))
        Try
            OpenDocument(e.Value, DocOpenSource.Grid, Nothing)
        Catch ex As Exception
            Dim wl As New frmWarnList
            wl.AddWarning(String.Format("Failed to Open the requested Document because: {0}", ex.Message), False, -1)
            wl.ShowDialog(Me)
            wl.Dispose()
            LockRecordingButton(False)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the control's preview flag onto the Preview or Print constant that ReportPrint compares
    ''' against.
    ''' </summary>
    Private Sub DisplayReport(ByVal sender As Object, ByVal e As TorrensReportEventArgs)
        ReportPrint(If(e.Preview, Preview, Print))
    End Sub

    ''' <summary>
    ''' Only an OK result with a positive document id links the chosen document; the certificate is
    ''' then saved with the Record save type and the Record button locked. The picker is disposed on
    ''' every path.
    ''' </summary>
    Private Sub AttachExistingRecording()
        Dim TorrensAttachForm As New frmTorrensAttachRecord
        If TorrensAttachForm.ShowDialog() = DialogResult.OK AndAlso TorrensAttachForm.DocumentId > 0 Then
            TorrensCertificateControl.TorrensCertificate.RecordedDocumentId = CInt(TorrensAttachForm.DocumentId)
            TorrensCertificateControl.Save(TorrensSaveType.Record)
            LockRecordingButton(True)
        End If
        TorrensAttachForm.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the recorded torrens.
    ''' </summary>
    ''' <param name="showDocument">if set to <c>true</c> [show document].</param>
    ''' <remarks></remarks>
    Private Sub CreateRecordedTorrens(ByVal certificate As ITorrensCertificate, Optional ByVal showDocument As Boolean = True, Optional ByVal recordToForm As Boolean = True)
        ' Instrument and department come from settings and must both be positive; otherwise a
        ' single message names the first one missing. The document gets the date from
        ' getRecordedDate, the certificate's current RecordedDocumentId as its DocID, the default
        ' grantor when one is set, and the deed's grantees.
        Dim instrument As Integer = GetRecordingInstrument()
        Dim department As Integer = GetRecordingDepartment()
        If instrument > 0 And department > 0 Then
            Dim dc As New ServerDataDC
            Dim doc As New Automation.Documents.Document(instrument, department, getRecordedDate(certificate), 0, "Torrens Certificate Module")
            doc.DocID = certificate.RecordedDocumentId
            doc.FileNumber = certificate.FileNumber
            doc.DocNumber = certificate.Number
            ' The record date is formatted as a short date and parsed back, so DocumentDate and
            ' RecordDateTime both carry midnight of that day.
            If certificate.RecordDate IsNot Nothing Then
                doc.DocumentDate = CDate(certificate.RecordDate.Value.ToShortDateString)
                doc.RecordDateTime = CDate(certificate.RecordDate.Value.ToShortDateString)
            End If
            Dim granter As String = DefaultGrantorName()
            If Not String.IsNullOrEmpty(granter) Then
                doc.Grantors.Add(New Automation.Documents.Party(granter, 1))
            End If

            If certificate.DeedDocument IsNot Nothing Then
                ' PartyType 2 selects the deed's grantee rows; each becomes a grantee on the
                ' document, numbered 1, 2, 3 in the order the query returns them.
                Dim grantees = From p In dc.Parties Where p.PartyType = 2 And p.DocID = certificate.DeedDocument.Id
                Dim i As Integer = 1
                If grantees.Any Then
                    For Each party In grantees
                        doc.Grantees.Add(New Automation.Documents.Party(party.PartyName, i))
                        i = i + 1
                    Next
                End If
                ' The deed is added as a related document by number only when DeedDocumentId is
                ' positive, while the grantee copy above needs only a non-null DeedDocument.
                If certificate.DeedDocumentId > 0 Then
                    doc.RelatedDocs.Add(New Automation.Documents.RelatedDocument(certificate.DeedDocument.Number))
                End If
            End If

            ' Pages is taken from the images already on the document object, before the report
            ' images are attached further down.
            doc.Pages = doc.Images.Count

            ' The DocID read after this save is the one the legal copy, the control update and the
            ' report attachment below all use.
            doc.Save(dc, True)
            If certificate.DeedDocument IsNot Nothing Then
                CloneLegal(certificate.DeedDocument.Id, doc.DocID)
            End If

            ' recordToForm is False when UpdateRecordedDocs re-records the cancelled source
            ' certificate of a transfer, so the certificate on this form is neither changed nor
            ' saved for it.
            If recordToForm = True Then
                TorrensCertificateControl.TorrensDocumentRecorded(doc.DocID)
                _formWillCloseAfterProcessing = False
                TorrensCertificateControl.Save(TorrensSaveType.Record)
            End If
            AttachTorrensReportToRecordedDocument(doc.DocID, certificate)
            ' showDocument is False on the refresh path from UpdateRecordedDocs; when True, the
            ' document is opened and unlocked and the Record button locked.
            If showDocument Then
                OpenDocument(doc.DocID, DocOpenSource.Grid, Nothing).UnlockDoc()
                LockRecordingButton(True)
            End If
        Else
            Dim warnings As New List(Of String)
            If instrument <= 0 Then
                warnings.Add("An instrument must be selected to create the License document")
            ElseIf department <= 0 Then
                warnings.Add("A Department must be selected to create a License document")
            Else
                warnings.Add("The License document could not be created.")
            End If

            ValidationHandler(Me, New ValidationErrorEventArgs(Nothing, warnings))
        End If

    End Sub

    ''' <summary>
    ''' Uses the deed's recorded date only when the setting asks for it and the deed has one; in
    ''' every other case the current time is used.
    ''' </summary>
    Private Function getRecordedDate(ByVal certificate As ITorrensCertificate) As Date
        Dim shouldUseDeedDate As Boolean = ShouldUseDeedDateAsRecordedDate()
        If shouldUseDeedDate AndAlso certificate.DeedDocument IsNot Nothing AndAlso certificate.DeedDocument.Recorded.HasValue Then
            Return certificate.DeedDocument.Recorded.Value
        Else
            Return Now
        End If
    End Function

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Connects each control event to its form handler; TorrensSaved and LockTorrens both end in
    ''' LockForm.
    ''' </summary>
    Private Sub frmTorrensCertificate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddHandler TorrensCertificateControl.TorrensSaved, AddressOf LockForm
        AddHandler TorrensCertificateControl.ReportPrint, AddressOf DisplayReport
        AddHandler TorrensCertificateControl.ValidationError, AddressOf ValidationHandler
        AddHandler TorrensCertificateControl.LockTorrens, AddressOf LockForm
        AddHandler TorrensCertificateControl.EditMemorial, AddressOf OpenMemorialEdit
        AddHandler TorrensCertificateControl.DocumentSelected, AddressOf OpenDocumentEdit
        AddHandler TorrensCertificateControl.OpenRecordedTorrens, AddressOf OpenRecordedDocument

        AddHandler TorrensCertificateControl.OpenTransferDialog, AddressOf OpenTransferringDialog
    End Sub

    ''' <summary>
    ''' Reapplies the last toolbar mode, which also re-evaluates from the certificate's current
    ''' state whether recording is locked.
    ''' </summary>
    Private Sub frmAutoTorrens_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        SetToolBarAccess(_editType)
    End Sub


    'Start 1.5.0.7 Check for unsaved modification before closing.
    Private Sub frmTorrensCertificate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Answering Yes runs Save; the form closes only when the save completes.
        ' TorrensCertificateControl.Closing runs on every path, including a cancelled close.
        If Not _isSaved Then
            Dim result As DialogResult = _
                MessageBox.Show( _
                    "Do you want to save the changes you made to this certificate?", _
                    "Save changes?", _
                    MessageBoxButtons.YesNoCancel, _
                    MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1)

            ' A failed save or a blocked recorded-document check leaves _isSaved False, which
            ' keeps the form open.
            If result = Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
                toolcode("Save")
                e.Cancel = Not _isSaved
            ElseIf result = Windows.Forms.DialogResult.No Then
                e.Cancel = False
            Else
                'Cancel
                e.Cancel = True
            End If
        End If
        TorrensCertificateControl.Closing()
    End Sub
    'End 1.5.0.7 Check for unsaved modification before closing.

    Private Sub frmTorrensCertificate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If _docuProNotifier IsNot Nothing Then RemoveHandler _docuProNotifier.DocumentDeleted, AddressOf DocDeleted
        Me.Events.Dispose()
        Dispose(True)
        Me.Finalize()
    End Sub

#End Region

#Region "Tool Buttons Click Events"
    Private Sub btnUnlock_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnUnlock.ItemClick
        toolcode("Unlock")
    End Sub

    Private Sub btnSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        toolcode("Save")
    End Sub
    ''' <summary>
    ''' The flag makes a second Record click that arrives while one is still running, for example
    ''' through Application.DoEvents inside toolcode, do nothing; Finally clears it even when
    ''' recording throws.
    ''' </summary>
    Private Sub btnRecord_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRecord.ItemClick
        If Not _runningExclusiveProcess Then
            _runningExclusiveProcess = True
            Try
                toolcode("Record")
            Finally
                _runningExclusiveProcess = False
            End Try
        End If
    End Sub
    Private Sub btnProcess_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnProcess.ItemClick
        toolcode("Process")
    End Sub
    Private Sub btnViewDetails_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnViewDetails.ItemClick
        toolcode("ViewDetails")
    End Sub

    ''' <summary>
    ''' Both print buttons share this handler and the Print constant.
    ''' </summary>
    Private Sub btnPrintCert_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrintCert.ItemClick, btnPrint.ItemClick
        toolcode(Print)
    End Sub
    Private Sub btnPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPreview.ItemClick
        toolcode(Preview)
    End Sub
    Private Sub btnCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCancel.ItemClick
        toolcode("Cancel")
    End Sub
    Private Sub btnDeleteCertificate_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnDeleteCertificate.ItemClick
        toolcode("Delete")
    End Sub
#End Region

#Region "Process Controls"
    ''' <summary>
    ''' These constants are both command names matched in toolcode and type strings compared in
    ''' ReportPrint, so the two uses must stay equal.
    ''' </summary>
    Private Const Print As String = "Print"
    Private Const Preview As String = "Preview"
    Private _nonVisible As BarItemVisibility = BarItemVisibility.Never
    Private _visible As BarItemVisibility = BarItemVisibility.Always

    Private _runningExclusiveProcess As Boolean = False
    ''' <summary>
    ''' Central dispatcher for toolbar commands and control events. Every command that does not
    ''' return early ends by redrawing the title asterisk from _isSaved; an unrecognised command
    ''' does nothing except that redraw.
    ''' </summary>
    Public Sub toolcode(ByVal sCommand As String)

        Dim infoform As frmDocInfo

        Application.DoEvents() 'allow all events (clicks) to execute before processing toolstrip commands

        ' Edit rights are read once per command; Save, Process and Unlock need them, Delete checks
        ' the delete right, and Record, Lock and printing check none.
        Dim EditRights = CurrentUser.HasRights("at_edit_torrens")
        Select Case sCommand

            Case "Save"

                If CurrentUser.HasRights("at_delete_torrens") Then btnDeleteCertificate.Enabled = True
                If EditRights Then

                    ' After a successful save, the recorded document is checked before it is
                    ' regenerated. If it is open or locked, toolcode returns at once, skipping the
                    ' lock, the UpdateGrid event and the asterisk update and leaving _isSaved
                    ' unchanged.
                    If TorrensCertificateControl.Save(TorrensSaveType.Save) Then
                        If CanRecordDocument(TorrensCertificateControl.TorrensCertificate.RecordedDocumentId) = False Then Return
                        UpdateRecordedDocs()
                        _isSaved = True
                        SetToolBarAccess(EditType.Locked)
                        ChangeState(LockableState.Locked)
                        If _formWillCloseAfterProcessing Then
                            ' Nothing converts to enum value 0, which matches no EditType case, so
                            ' only the number field and the Record and Print buttons are updated
                            ' before the form closes.
                            SetToolBarAccess(Nothing)
                            Me.Close()
                        End If
                    Else
                        ChangeState(LockableState.Edit)

                        SetToolBarAccess(EditType.Edit)
                    End If

                    RaiseEvent UpdateGrid()
                Else
                    InsRightsMessage()
                End If

            Case "Process"
                If CurrentUser.HasRights("at_delete_torrens") Then btnDeleteCertificate.Enabled = True
                If EditRights Then
                    ' Process mirrors Save with TorrensSaveType.Process. After success the title
                    ' is reset to the certificate's current number; when the form is set to close
                    ' after processing, it is left editable instead of locked.
                    If TorrensCertificateControl.Save(TorrensSaveType.Process) Then
                        If CanRecordDocument(TorrensCertificateControl.TorrensCertificate.RecordedDocumentId) = False Then Return
                        _isSaved = True
                        UpdateRecordedDocs()
                        If Not _formWillCloseAfterProcessing Then
                            SetToolBarAccess(EditType.Locked)
                            Me.Text = "Torrens Certificate " & TorrensCertificateControl.TorrensCertificate.Number
                            ChangeState(LockableState.Locked)
                        Else
                            ChangeState(LockableState.Edit)

                            SetToolBarAccess(EditType.Edit)
                        End If
                    Else
                        ChangeState(LockableState.Edit)

                        SetToolBarAccess(EditType.Edit)
                    End If

                    RaiseEvent UpdateGrid()
                Else
                    InsRightsMessage()
                End If

            ' Unlocking disables Delete and marks the form unsaved, so closing afterwards prompts
            ' even if nothing was changed.
            Case "Unlock"

                btnDeleteCertificate.Enabled = False

                If EditRights Then
                    ChangeState(LockableState.Edit)
                    SetToolBarAccess(EditType.Edit)
                    If Not TorrensCertificateControl.InitialFocusControl Is Nothing Then TorrensCertificateControl.InitialFocusControl.Focus()
                    _isSaved = False
                Else
                    InsRightsMessage()
                End If
            Case "Lock"
                ChangeState(LockableState.Locked)
                SetToolBarAccess(EditType.Locked)
            Case "Refresh"
                Refresh()

            ' Record checks no edit right; Delete is re-enabled for users with the delete right
            ' before the recording runs.
            Case "Record"

                If CurrentUser.HasRights("at_delete_torrens") Then btnDeleteCertificate.Enabled = True
                If ShouldUseAttachedRecording() Then
                    AttachExistingRecording()
                Else
                    CreateRecordedTorrens(TorrensCertificateControl.TorrensCertificate, True, True)
                End If

                RaiseEvent UpdateGrid()

            Case "Cancel"
                Me.Close()

            Case Print
                ReportPrint(Print)
            Case Preview
                ReportPrint(Preview)


            Case "ViewDetails", "ViewTorrensInfo"
                infoform = New frmDocInfo(EventLogItemType.Torrens, TorrensCertificateControl.TorrensCertificate.Id, Nothing)
                infoform.StartPosition = FormStartPosition.CenterScreen
                infoform.Show(Me)

            ' Without the delete right nothing is deleted, but UpdateGrid is still raised.
            Case "Delete"

                If CurrentUser.HasRights("at_delete_torrens") Then

                    TorrensCertificateControl.Delete()

                    Me.Close()

                End If
                RaiseEvent UpdateGrid()

        End Select

        handleAsteriskDisplay(_isSaved)

    End Sub 'toolcode

    ''' <summary>
    ''' Returns True when there is no recorded document, meaning an id of 0. Otherwise it returns
    ''' False if IsDocumentOpen reports the document open (with a message naming its number), if
    ''' RecordedDocumentCheckedOutToOther returns True, or if CanSaveDoc refuses its images (again
    ''' with a message).
    ''' </summary>
    Private Function CanRecordDocument(ByVal recordedId As Integer) As Boolean
        If recordedId <> 0 Then
            If IsDocumentOpen(recordedId) Then
                MessageBox.Show("The recorded document associated with this certificate is open and cannot be updated.  " & _
                                "Please close the document (#" & GetDocNumberFromIDLinq(recordedId) & ") before continuing.", _
                                "Recorded Document Open", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return False
            End If

            If RecordedDocumentCheckedOutToOther(recordedId, True) = True Then Return False

            If CanSaveDoc(recordedId) = False Then
                MessageBox.Show("The images of the recorded document (#" & GetDocNumberFromIDLinq(recordedId) & ") associated with this certificate cannot be modified.", _
                                 "Images Locked", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return False
            End If

        End If
        Return True
    End Function

    Private Sub SetToolBarAccess(ByVal type As EditType)
        Dim accessCertificate As ITorrensCertificate = TorrensCertificateControl.TorrensCertificate
        Dim accessControl As Boolean = False
        Dim lockPrinting As Boolean = False
        Dim lockRecording As Boolean = False

        ' Recording is locked when no number is assigned or when a recorded document already
        ' exists. In Edit mode, an assigned number selects EditOfProcessedItem, which turns Process
        ' off.
        Dim numberAssigned As Boolean = accessCertificate.IsNumberAssigned
        If Not numberAssigned OrElse accessCertificate.HasRecordedDocument Then
            lockRecording = True
        End If

        Dim form As frmMain = DirectCast(MainForm, frmMain)
        Select Case type
            Case EditType.IsNew
                SetToolbarMode(EditType.IsNew)

            Case EditType.Locked
                SetToolbarMode(EditType.Locked)
                accessControl = True
            Case EditType.Edit
                If numberAssigned Then
                    SetToolbarMode(EditType.EditOfProcessedItem)
                Else
                    SetToolbarMode(EditType.Edit)
                End If
        End Select

        ' Only the Locked mode passes True to AccessNumberField; every other mode, including
        ' IsNew, passes False.
        TorrensCertificateControl.AccessNumberField(accessControl)
        LockRecordingButton(lockRecording)
        ' lockPrinting is never set to True, so every call to this method enables btnPrint.
        LockPrintingButton(lockPrinting)
        _editType = type
    End Sub

    ''' <summary>
    ''' Makes Record, Print, Cancel, Unlock and Process visible, then sets enabled states per mode:
    ''' the editing modes enable Save and Cancel and disable Unlock, only Edit and IsNew enable
    ''' Process, and Locked enables only Unlock. Save's visibility is set only in the editing modes,
    ''' so Locked leaves it as it was.
    ''' </summary>
    Private Sub SetToolbarMode(ByVal mode As EditType)
        btnRecord.Visibility = BarItemVisibility.Always
        btnPrint.Visibility = BarItemVisibility.Always
        btnCancel.Visibility = BarItemVisibility.Always
        btnUnlock.Visibility = BarItemVisibility.Always
        btnProcess.Visibility = BarItemVisibility.Always
        If mode = EditType.Edit Then
            btnSave.Visibility = BarItemVisibility.Always
            btnSave.Enabled = True
            btnProcess.Enabled = True
            btnUnlock.Enabled = False
            btnCancel.Enabled = True
        ElseIf mode = EditType.EditOfProcessedItem Then
            btnSave.Visibility = BarItemVisibility.Always
            btnSave.Enabled = True
            btnProcess.Enabled = False
            btnUnlock.Enabled = False
            btnCancel.Enabled = True
        ElseIf mode = EditType.IsNew Then
            btnSave.Visibility = BarItemVisibility.Always
            btnCancel.Enabled = True
            btnProcess.Enabled = True
            btnSave.Enabled = True
            btnUnlock.Enabled = False
        ElseIf mode = EditType.Locked Then
            btnUnlock.Enabled = True
            btnSave.Enabled = False
            btnCancel.Enabled = False
            btnProcess.Enabled = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs after a successful Save or Process. When this certificate has a recorded document, it
    ''' is regenerated without being opened; this goes through recordToForm, so the control is saved
    ''' again with the Record save type. Each transfer whose source is cancelled and already
    ''' recorded is then regenerated for that source certificate.
    ''' </summary>
    Private Sub UpdateRecordedDocs()
        Dim recordedId = TorrensCertificateControl.TorrensCertificate.RecordedDocumentId
        If recordedId > 0 Then
            CreateRecordedTorrens(TorrensCertificateControl.TorrensCertificate, False)
        End If
        Dim transfers = From c In TorrensCertificateControl.TorrensCertificate.Transfers Where c.TransferredFromIsCancelled
        Dim t As ITorrensTransfer
        For Each t In transfers
            If t.TransferredFromCertificate.RecordedDocumentId <> 0 Then
                CreateRecordedTorrens(t.TransferredFromCertificate, False, False)
            End If
        Next

    End Sub



    ''' <summary>
    ''' DocDeleted is removed from the notifier when the form closes. The
    ''' IsDisposed check stops a call that arrives after the form is gone. A deleted document that
    ''' is this certificate's recording is cleared and saved.
    ''' </summary>
    Public Sub DocDeleted(ByVal sender As Object, ByVal e As Utilities.Contracts.TypeEventArgs(Of Automation.Documents.Document))
        If Me.IsDisposed Then Exit Sub
        If e.Value IsNot Nothing Then
            Dim certificate = TorrensCertificateControl.TorrensCertificate
            Dim modified As Boolean = False
            ' Clearing the id also re-enables Record, and the change is written back with a normal
            ' save, so the certificate no longer points at the deleted document.
            If e.Value.DocID = certificate.RecordedDocumentId Then
                certificate.RecordedDocumentId = 0
                LockRecordingButton(False)
                modified = True
            End If
            If e.Value.DocID = certificate.RecordedDocumentId Then
                certificate.RecordedDocumentId = 0
                modified = True
            End If

            If modified Then
                TorrensCertificateControl.Save(TorrensSaveType.Save)
            End If
        End If
    End Sub

#Region "IChangeStateable<LockableState> Implementation"
    ''' <summary>
    ''' Forwards the state to the control through ILockable; entering Edit reapplies memorial
    ''' security from the rights set in New.
    ''' </summary>
    Public Overloads Sub ChangeState(ByVal state As LockableState)
        Dim dcStateControl As ILockable = DirectCast(TorrensCertificateControl, ILockable)
        dcStateControl.ChangeState(state)
        If state = LockableState.Edit Then
            Dim canManage As Boolean
            canManage = TorrensCertificateControl.CanAddMemorials
            canManage = TorrensCertificateControl.CanEditMemorials
            canManage = TorrensCertificateControl.CanDeleteMemorials
            TorrensCertificateControl.SetMemorialSecurity()
        End If
    End Sub
#End Region


#Region " IObserver Implementation "



    ''' <summary>
    ''' Nothing until AttachEvent runs; FormClosed reads it to detach DocDeleted from the same
    ''' notifier it was attached to.
    ''' </summary>
    Private _docuProNotifier As DocuProNotifier = Nothing
    Friend Overloads Sub AttachEvent(ByVal subject As DocuPro.DocuProNotifier) Implements IDocumentObserver.AttachEvent
        _docuProNotifier = subject
        AddHandler subject.DocumentDeleted, AddressOf DocDeleted
    End Sub

#End Region

End Class
