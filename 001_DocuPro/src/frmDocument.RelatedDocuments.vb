' Supports the document form's required-field check, image counts, duplicate checks and
' related-document list. GetMissingFields compares the instrument's required workflow fields
' against the form's controls and sets bRequiredFieldsMissing as it goes. RecDateTimeTaken and
' DocNumberTaken each open their own connection, query the Documents table and close the
' connection in a Finally block. AddRelated and EditSelectedRelated both use frmRelatedDoc and
' keep each list item's Tag as a RelatedDocInfo, with sub-items in the fixed order volcert, book,
' page, instrument, sort. OpenSelectedRelateTo reads those sub-items back to find and open the
' related document.
Imports System.Data.OleDb
Imports DocuPro.Import
Imports DocuPro.DocuPro_Objects_and_Interfaces.DataTransferObjects.ServerData
Imports System.Linq.Expressions
Imports System.Data.Linq.SqlClient
Imports DocuPro.DocuPro_Objects_and_Interfaces
Imports System.Windows.Annotations.Storage
Imports Telerik.WinControls.UI
Imports System.Linq.Dynamic
Imports Ascend.Linq.DataTypeExtensions
Imports System.IO.File
Imports Tyler.BirthAndDeath.Domain
Imports System.Dynamic
Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Returns every required field of the primary instrument's workflow schema whose matching
    ''' control is empty or invalid. As a side effect it sets bRequiredFieldsMissing. Field keys
    ''' that match no Case are never reported.
    ''' </summary>
    Public Function GetMissingFields() As IEnumerable(Of WorkflowSchemaField)
        Dim dataDC As New ServerDataDC()
        Dim ins As Instrument
        Dim bHasEmptyFields As Boolean
        bHasEmptyFields = False

        Dim missingFields As New List(Of WorkflowSchemaField)
        ' First throws if no Instrument row matches iiPrimary.InstrumentID, so a primary
        ' instrument must be loaded before this is called.
        ins = (From i In dataDC.Instruments Where i.InstrumentID = iiPrimary.InstrumentID).First
        Dim fields = From f In ins.WorkflowSchema.WorkflowSchemaFields Where f.Required = True
        For Each fld As WorkflowSchemaField In fields
            Dim fieldName = fld.WorkflowField.FieldName
            Dim bIsEmpty = False

            Select Case fld.WorkflowField.FieldKey
                Case "docnum"
                    If txtDocID.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "inst"
                    If cboInstrument.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "docdate"
                    ' The date pickers are checked with IsDate rather than for blank text, so text
                    ' that does not parse as a date also counts as missing.
                    If Not IsDate(DocumentDatePicker.Text) Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "recdate"
                    If Not IsDate(RecordDatePicker.Text) Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "rectime"
                    ' The time is checked by parsing it with a fixed dummy date in front, so
                    ' "14:30" passes and "25:99" or "abc" is reported as missing.
                    If txtRecordTime.Text.Trim = "" Or Not IsDate("1/1/2000 " & txtRecordTime.Text) Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "pages"
                    If txtPages.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "grantors"
                    ' Party fields count as filled only when their grid has at least one data row;
                    ' text boxes elsewhere count as filled when the trimmed text is non-blank.
                    If pleGrantors.GridView1.DataRowCount = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "grantees"
                    If pleGrantees.GridView1.DataRowCount = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "book"
                    If txtBook.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "page"
                    If txtPage.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "volcert"
                    If VolCertTextBox.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "fileno"
                    If txtFileNumber.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "consider"
                    If txtConsideration.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "desc"
                    If txtDescription.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "notes"
                    If txtNotes.Text.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "classes"
                    If colClasses.Count = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "returnto"
                    If mReturnTo.Name.Trim = "" Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "related"
                    If lvwRelateTo.Items.Count = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "legal"
                    If lvwLegals.Items.Count = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "assessor"
                    If lvwAssessors.Items.Count = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If
                Case "coll"
                    If lvwCollateral.Items.Count = 0 Then
                        missingFields.Add(fld)
                        bIsEmpty = True
                    End If

            End Select

            ' Only required fields are iterated, so this reduces to bIsEmpty: an empty field gives
            ' fld.Required, which is True, and a filled field gives False.
            If (If(bIsEmpty = False, False, fld.Required)) Then
                bHasEmptyFields = True
            End If


        Next

        ' The flag is set only when the loop ends, so an exception in the query or the loop leaves
        ' its previous value unchanged.
        Me.bRequiredFieldsMissing = bHasEmptyFields
        Return missingFields
    End Function

    ''' <summary>
    ''' Counts image rows whose Status is not "deleted", using the function name as the running
    ''' total, which starts at 0. An empty table gives 0.
    ''' </summary>
    Public Function ImageCount() As Integer
        Dim dr As DataRow
        For Each dr In dtImages.Rows
            If dr.Item("Status") <> "deleted" Then ImageCount = ImageCount + 1
        Next
    End Function

    ''' <summary>
    ''' Like ImageCount, but counts only non-deleted rows whose ImageTypeID converts to 1. And
    ''' evaluates both conditions on every row.
    ''' </summary>
    Public Function RecordedImageCount() As Integer
        Dim dr As DataRow
        For Each dr In dtImages.Rows
            If dr.Item("Status") <> "deleted" And Val(dr.Item("ImageTypeID")) = 1 Then RecordedImageCount = RecordedImageCount + 1
        Next
    End Function

    Public Function RecDateTimeTaken() As Boolean
        ' Determines if the date and/or timed entered for this document have already been taken
        ' by another document.
        Dim objConPayInts As New OleDbConnection
        Dim ocmPayInts As New OleDbCommand
        Dim bTaken As Boolean = False
        Dim bAllowed As Boolean = False
        Dim oReader As OleDbDataReader
        Dim inList As New List(Of InstrumentExceptionDef)
        Dim isNewReceipt As Integer
        Dim notInClause = ""
        Dim selfClause As String = ""
        Dim SQLDate As String
        Dim insClause As String = ""
        Dim selectSQL As String
        Dim compareTime As String

        ' Duplicates are allowed only when the option is "yes" and the form is in back-index mode
        ' or has no receipt. Even then the query below still runs, and its result is overridden
        ' afterwards.
        If GetOption("allow_duprectime_di") = "yes" And (BackIndexMode Or iReceiptID = 0) Then bAllowed = True

        ' Build an exception list in case multiple instruments that normally would prohibit duplicate times
        ' simultaneously shared a date and time and were all issued under one receipt
        inList = InstrumentExceptionDef.StoredExceptions
        ' Builds a comma-separated list of stored exception instrument IDs, so IDs 3 and 7 give "
        ' AND DocInstruments.InstrumentID NOT IN(3, 7)". Documents with those instruments never
        ' count as clashes, and an empty list adds no filter.
        If inList.Count > 0 Then
            For Each iex In inList
                If notInClause = "" Then
                    notInClause = notInClause & iex.ID
                Else
                    notInClause = notInClause & ", " & iex.ID
                End If
            Next
            insClause = " AND DocInstruments.InstrumentID NOT IN(" & notInClause & ")"
        Else
            insClause = ""
        End If

        ' The comparetime is a combined date and time
        ' If we didn't make provision to compare the time, the compare time is just the date section
        compareTime = txtRecordTime.Text
        ' If the time box does not parse as a time, only the date is used, so the value compared
        ' is the date followed by a single space.
        If Not IsDate("1/1/04 " & compareTime) Then
            compareTime = ""
        End If
        SQLDate = RecordDatePicker.Text
        ' The date and time are wrapped in <DT> markers, and the finished statement passes through
        ' SQLCompat before it runs.
        SQLDate = "<DT>" & SQLDate & " " & compareTime & "</DT>"

        ' An existing document excludes its own number so it does not clash with itself. A new
        ' document has no number to exclude yet.
        If Not bIsNewDoc Then
            selfClause = " AND DocNumber <> '" & SQLSafe(DocNumber, False) & "'"
        Else
            selfClause = ""
        End If

        objConPayInts.ConnectionString = DBConStr
        Try
        objConPayInts.Open()
        ' A single matching row is enough: the reader is read once and only its success is used.
        selectSQL = "SELECT * FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID WHERE RecordDateTime = " & SQLDate & selfClause & insClause
        ocmPayInts.Connection = objConPayInts
        ocmPayInts.CommandText = SQLCompat(selectSQL)
        oReader = ocmPayInts.ExecuteReader
        If oReader.Read = True Then
            bTaken = True
        Else
            bTaken = False
        End If

        If bTaken = True Then
            If bAllowed Then bTaken = False
        End If
        Finally
        ' The reader is checked for Nothing because Open or ExecuteReader may throw before it is
        ' assigned.
        If oReader IsNot Nothing Then oReader.Close()
        ocmPayInts.Dispose()
        objConPayInts.Close()
        objConPayInts.Dispose()
        End Try
        RecDateTimeTaken = bTaken

    End Function

    ''' <summary>
    ''' Reports whether the trimmed number in txtDocID already belongs to another document in the
    ''' same department.
    ''' </summary>
    Public Function DocNumberTaken() As Boolean
        Dim oConnection As New OleDbConnection
        Dim oCommand As New OleDbCommand
        Dim bTaken As Boolean = False
        Dim lDocID As Integer
        Dim sSQL As String

        oConnection.ConnectionString = DBConStr
        Try
        oConnection.Open()
        Dim deptID As Integer = CurrentUser.CurrentDeptID
        ' When _birthDeath is set, the department comes from the configured department option
        ' instead of the current user's department.
        If _birthDeath IsNot Nothing Then
            deptID = Val(GetOption(Tyler.BirthAndDeath.Options.Keys.Department))
        End If
        sSQL = "SELECT DocID FROM Documents WHERE DocNumber = '" & SQLSafe(txtDocID.Text.Trim, False) & "' AND DepartmentID = " & deptID
        oCommand.Connection = oConnection
        oCommand.CommandText = sSQL
        lDocID = Val(oCommand.ExecuteScalar())

        ' The local lDocID shadows the form field, so Me.lDocID is this document's own ID. If the
        ' lookup finds 42 while this form has 42 open, the number is not taken. A different
        ' positive ID means it is taken.
        If lDocID > 0 And lDocID <> Me.lDocID Then bTaken = True

        Finally
        oCommand.Dispose()
        oConnection.Close()
        oConnection.Dispose()
        End Try
        DocNumberTaken = bTaken

    End Function

    Private Sub frmDocument_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' When the form is shown, set the focus in the DocumentID text box
        If bIsNewDoc Then
            txtDocID.Focus()
        End If
    End Sub

    Private Sub btnMoreClasses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoreClasses.Click
        Dim frmClasses As New frmDocClasses
        frmClasses.Owner = Me
        frmClasses.ShowDialog()
        ' The class list is redrawn after the modal dialog closes, so changes made there show on
        ' this form.
        DisplayClassList()
    End Sub

    Private Sub btnMoreInstruments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoreInstruments.Click
        Dim dlgMoreInsts As New frmMoreInstruments
        dlgMoreInsts.Owner = Me
        dlgMoreInsts.ShowDialog()

    End Sub

    Private Sub btnRelated_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        AddRelated()
    End Sub

    ''' <summary>
    ''' Lets the user add related documents one after another through a single reusable dialog. Each
    ''' accepted entry becomes a list item with a RelatedDocInfo in its Tag, and the count label is
    ''' refreshed at the end.
    ''' </summary>
    Public Sub AddRelated()

        Dim bLoop, bWarnDuplicate As Boolean
        Dim dlgRelated As New frmRelatedDoc
        bLoop = True
        bWarnDuplicate = True
        Dim iRelatedNumber As Integer = Val(lblRelatedToCount.Text & "")

        dlgRelated.SourceDocNumber = txtDocID.Text & String.Empty
        dlgRelated.SourceDocBook = txtBook.Text & String.Empty
        dlgRelated.SourceDocPage = txtPage.Text & String.Empty
        dlgRelated.VolCertDisplay = _volCertDisplay
        ' Duplicate warnings are on unless the option is exactly "no".
        If GetOption("warn_duprelating") = "no" Then
            bWarnDuplicate = False
        End If
        Do While bLoop
            ' The reused dialog's number, book and page are cleared on each pass so the previous
            ' entry is not shown again. iSort defaults to the position after the last list item.
            dlgRelated.DocumentNumber = ""
            dlgRelated.DocumentBook = ""
            dlgRelated.DocumentPage = ""
            dlgRelated.iSort = lvwRelateTo.Items.Count + 1
            dlgRelated.ShowDialog(Me)
            ' Any result other than Cancel, including Retry, adds the entry.
            If dlgRelated.DialogResult <> Windows.Forms.DialogResult.Cancel Then
                Dim lvwRelated As New ListViewItem
                Dim ari As New RelatedDocInfo
                ari.DocNumber = dlgRelated.DocumentNumber
                ari.VolCert = dlgRelated.DocumentVolCert
                ari.Book = dlgRelated.DocumentBook
                ari.Page = dlgRelated.DocumentPage
                ari.DocID = dlgRelated.DocID
                ari.InstrumentType = dlgRelated.InstrumentName
                ari.Sort = dlgRelated.iSort
                ' New entries get PrimaryID -1, which marks them as not yet saved in
                ' EditSelectedRelated's terms, since an edit carries the existing PrimaryID
                ' forward.
                ari.PrimaryID = -1


                ' A duplicate is only reported with a toast and skipped; the loop still continues
                ' if the dialog returned Retry.
                If bWarnDuplicate And IsDuplicateRelated(ari) Then
                    ShowToast("That document has already been related to this one.", 4000)
                Else
                    ' When the user agrees to release the related document, it is marked as a full
                    ' release and gets list image 0.
                    If PromptToRelease(ari, True) Then
                        ari.Released = True
                        ari.FullRelease = True
                    End If

                    lvwRelated = New ListViewItem
                    lvwRelated.Text = ari.DocNumber
                    ' The sub-item order (volcert, book, page, instrument, sort) is relied on by
                    ' index in EditSelectedRelated and OpenSelectedRelateTo.
                    lvwRelated.SubItems.Add(ari.VolCert & "")
                    lvwRelated.SubItems.Add(ari.Book & "")
                    lvwRelated.SubItems.Add(ari.Page & "")
                    lvwRelated.SubItems.Add(ari.InstrumentType & "")
                    lvwRelated.SubItems.Add(ari.Sort & "")
                    lvwRelated.Tag = ari
                    If ari.FullRelease Then lvwRelated.ImageIndex = 0
                    lvwRelateTo.Items.Add(lvwRelated)
                    iRelatedNumber = iRelatedNumber + 1
                End If
            End If
            ' Only Retry keeps the loop going, so OK or Cancel ends it after one entry.
            If dlgRelated.DialogResult <> Windows.Forms.DialogResult.Retry Then bLoop = False
        Loop
        ShowRelatedToCount()

    End Sub

    Private Sub EditSelectedRelated()
        ' Editing needs exactly one selected item; otherwise nothing happens.
        If lvwRelateTo.SelectedItems.Count <> 1 Then Exit Sub

        Dim selectedItem = lvwRelateTo.SelectedItems(0)
        Dim ri = DirectCast(selectedItem.Tag, RelatedDocInfo)

        Dim frmRelated As New frmRelatedDoc
        frmRelated.bEditMode = True
        frmRelated.SourceDocNumber = txtDocID.Text & String.Empty
        frmRelated.SourceDocBook = txtBook.Text & String.Empty
        frmRelated.SourceDocPage = txtPage.Text & String.Empty
        frmRelated.DocumentNumber = ri.DocNumber
        frmRelated.SourceDocVolCert = ri.VolCert
        frmRelated.DocumentBook = ri.Book
        frmRelated.DocumentPage = ri.Page
        frmRelated.iSort = ri.Sort
        frmRelated.VolCertDisplay = _volCertDisplay

        frmRelated.ShowDialog(Me)
        ' The original PrimaryID is kept so the edited entry still points to the same stored
        ' relation, even though a new RelatedDocInfo replaces the Tag.
        Dim iPrimaryID As Integer = ri.PrimaryID

        If frmRelated.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            ri = New RelatedDocInfo
            ri.DocNumber = frmRelated.DocumentNumber
            ri.Book = frmRelated.DocumentBook
            ri.Page = frmRelated.DocumentPage
            ri.VolCert = frmRelated.DocumentVolCert
            ri.DocID = frmRelated.DocID
            ri.InstrumentType = frmRelated.InstrumentName
            ri.Sort = frmRelated.iSort
            ri.PrimaryID = iPrimaryID

            ' The release flags are rebuilt only from this prompt, so declining clears the
            ' full-release icon through ImageIndex -1 below.
            If PromptToRelease(ri, True) Then
                ri.Released = True
                ri.FullRelease = True
            End If

            selectedItem.Text = frmRelated.DocumentNumber
            selectedItem.SubItems(1).Text = frmRelated.DocumentVolCert
            selectedItem.SubItems(2).Text = frmRelated.DocumentBook
            selectedItem.SubItems(3).Text = frmRelated.DocumentPage
            selectedItem.SubItems(4).Text = frmRelated.InstrumentName
            ' iSort is an Integer, so it is converted implicitly to text for the sub-item.
            selectedItem.SubItems(5).Text = frmRelated.iSort
            selectedItem.Tag = ri
            If ri.FullRelease Then selectedItem.ImageIndex = 0 Else selectedItem.ImageIndex = -1
        End If
    End Sub

    Private Sub lvwRelateTo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwRelateTo.MouseClick
        SetListViewSelection(sender)
    End Sub

    Private Sub lvwRelateTo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwRelateTo.MouseUp
        ' Right click will display the context menu
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        If Not (bEditMode Or BackIndexMode) Then Exit Sub

        ' Delete, open and the release options are enabled only for exactly one selection, and
        ' their checks mirror that item's release flags. Otherwise they are all unchecked and
        ' disabled.
        If lvwRelateTo.SelectedItems.Count = 1 Then
            Dim selectedItem = lvwRelateTo.SelectedItems(0)
            Dim ri = DirectCast(selectedItem.Tag, RelatedDocInfo)
            miRelatedPartialRelease.Checked = ri.PartialRelease
            miRelatedFullRelease.Checked = ri.FullRelease
            miRelatedDelete.Enabled = True
            miRelatedOpen.Enabled = True
            miRelatedPartialRelease.Enabled = True
            miRelatedFullRelease.Enabled = True
        Else
            miRelatedPartialRelease.Checked = False
            miRelatedFullRelease.Checked = False
            miRelatedDelete.Enabled = False
            miRelatedOpen.Enabled = False
            miRelatedPartialRelease.Enabled = False
            miRelatedFullRelease.Enabled = False

        End If
        cmRelatedDocs.Show(lvwRelateTo, New Point(e.X, e.Y))
    End Sub

    Private Sub miRelatedOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miRelatedOpen.Click
        ' The context menu is shared with the related-from list, so SourceControl decides which
        ' list's selection is opened.
        If cmRelatedDocs.SourceControl Is lvwRelateTo Then
            OpenSelectedRelateTo()
        ElseIf cmRelatedDocs.SourceControl Is lvwRelateFrom Then
            OpenSelectedRelateFrom()
        End If
    End Sub

    ''' <summary>
    ''' Opens the first selected related document. If a document form with the same number is
    ''' already open in the MDI parent, that form is activated instead.
    ''' </summary>
    Public Sub OpenSelectedRelateTo()
        Dim ocmRel As New OleDbCommand
        Dim Frm As frmDocument
        Dim lRelDocID As Long
        Dim sDocNumber As String
        Dim sDeptClause As String = String.Empty
        Dim sInstType As String
        Dim sTypeClause, sRelVolCert, sRelBook, sRelPage, sRelInstrument, checkSQL As String
        sRelVolCert = String.Empty
        sRelInstrument = String.Empty
        sRelBook = String.Empty
        sRelPage = String.Empty
        sInstType = String.Empty
        sTypeClause = String.Empty

        If lvwRelateTo.SelectedItems.Count > 0 Then
            sDocNumber = lvwRelateTo.SelectedItems(0).Text
            sRelVolCert = lvwRelateTo.SelectedItems(0).SubItems(1).Text
            sRelBook = lvwRelateTo.SelectedItems(0).SubItems(2).Text
            sRelPage = lvwRelateTo.SelectedItems(0).SubItems(3).Text
            sRelInstrument = lvwRelateTo.SelectedItems(0).SubItems(4).Text

            For Each mdiChild As System.Windows.Forms.Form In Me.MdiParent.MdiChildren
                ' Open windows are matched by their full type name and then by the exact text of
                ' the number box.
                If mdiChild.GetType.ToString = "DocuPro.frmDocument" Then
                    Frm = DirectCast(mdiChild, frmDocument)
                    If Frm.txtDocID.Text = sDocNumber Then
                        Frm.Activate()
                        Exit Sub
                    End If
                End If
            Next

            ' Users without the "view_res" right cannot find documents whose instrument is
            ' restricted.
            If Not CurrentUser.HasRights("view_res") Then
                sDeptClause = "AND (Instruments.Restricted = 0) "
            Else
                sDeptClause = ""
            End If

            ' Book and page are added together when either one has text, so book "12" with an
            ' empty page also requires Page = ''.
            If Not (String.IsNullOrEmpty(sRelBook) And String.IsNullOrEmpty(sRelPage)) Then
                sTypeClause &= "AND DocInstruments.Book = '" & SQLSafe(sRelBook, False) & "' AND DocInstruments.Page = '" & SQLSafe(sRelPage, False) & "' "
            End If

            If Not String.IsNullOrEmpty(sRelVolCert) Then
                sTypeClause &= "AND DocInstruments.VolCert = '" & SQLSafe(sRelVolCert, False) & "' "
            End If

            If Not String.IsNullOrEmpty(sRelInstrument) Then
                sInstType &= " AND DocInstruments.InstrumentID = (SELECT InstrumentID FROM Instruments WHERE [Name] = '" & SQLSafe(sRelInstrument, False) & "') "
            End If

            ' The LEFT JOINs plus the IsPrimary TRUE-or-NULL test let documents with no instrument
            ' rows match too. Results are limited to departments the current user belongs to, and
            ' only the first DocID returned is used.
            checkSQL = "SELECT Documents.DocID FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocNumber = '" & SQLSafe(sDocNumber, False) & "' AND (DocInstruments.IsPrimary = " & SQL_TRUE & " OR DocInstruments.IsPrimary IS NULL) " & sDeptClause & sTypeClause & sInstType & "AND Documents.DepartmentID IN(SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ")"
            ocmRel.Connection = SharedConnection
            ocmRel.CommandText = checkSQL
            lRelDocID = Val(ocmRel.ExecuteScalar)
            ' A new document form is opened only when a positive DocID was found; otherwise the
            ' click does nothing.
            If lRelDocID > 0 Then
                Frm = New frmDocument
                Frm.MdiParent = Me.MdiParent
                Frm.OpenDoc(lRelDocID)
                Frm.Show()
            End If
        End If

    End Sub

End Class
