' Handles several jobs for the document editing form: opening related documents, setting up the
' form for the chosen instrument type, filling book, page and document numbers automatically,
' zooming the image, closing the form, re-keying the instrument during validation, and moving
' between documents. Choosing an instrument in cboInstrument runs LoadInstrumentOptions, which
' reads that Instruments row and from it sets the visible tabs, the party captions, iiPrimary and
' bCanRelease. LoadInstrumentOptions opens its own connection from DBConStr, while the other
' lookups here use SharedConnection. A related document is either brought forward, when an MDI
' child already shows that document number, or opened in a new frmDocument through OpenDoc. DoNav
' instead reloads this same form with the document chosen by DocNavigator or by the search grid.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.Remoting.Messaging
Imports System.Text.RegularExpressions
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Data
Imports Tyler.BirthAndDeath.Workflow
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Works only on the first selected row of lvwRelateFrom. Column 0 holds the document number,
    ''' column 2 the book, column 3 the page and column 4 the instrument name. It first looks for an
    ''' open window showing that number. Otherwise it runs a query for the DocID, limited to the
    ''' current user's departments, and opens the result in a new MDI child. With no row selected,
    ''' nothing happens.
    ''' </summary>
    Sub OpenSelectedRelateFrom()
        Dim oCMD As New OleDbCommand
        Dim frmDoc As frmDocument
        Dim frm As Form
        Dim lID As Long
        Dim sDocID As String
        Dim sSQL As String
        Dim sRestricted As String = String.Empty
        Dim sInstID As String
        Dim sBook As String
        Dim sPage As String
        Dim sWhere As String
        Dim sWhereJoin As String
        Dim sOldBook As String

        sInstID = String.Empty
        sBook = String.Empty
        sPage = String.Empty
        sWhere = String.Empty
        sWhereJoin = String.Empty

        sOldBook = String.Empty


        'get info for open document
        If lvwRelateFrom.SelectedItems.Count > 0 Then
            'get info we're going to search for
            sDocID = lvwRelateFrom.SelectedItems(0).Text
            sOldBook = lvwRelateFrom.SelectedItems(0).SubItems(1).Text
            sInstID = lvwRelateFrom.SelectedItems(0).SubItems(4).Text
            sBook = lvwRelateFrom.SelectedItems(0).SubItems(2).Text
            sPage = lvwRelateFrom.SelectedItems(0).SubItems(3).Text


            'search open windows
            For Each frm In Me.MdiParent.MdiChildren
                'make sure it's a document window
                If frm.GetType.ToString = "DocuPro.frmDocument" Then
                    frmDoc = CType(frm, frmDocument)

                    'does doc id match?
                    If frmDoc.txtDocID.Text = sDocID Then
                        'yes, show the window and exit
                        frmDoc.Activate()

                        ' Returning here means a second window is not opened for a document that
                        ' is already on screen.
                        Exit Sub
                    End If
                End If
            Next

            'document not already open; add code to get other info

            'restriction check
            If Not CurrentUser.HasRights("view_res") Then
                ' Because Instruments is LEFT JOINed, a document with no instrument row has a NULL
                ' Restricted value. That fails "= 0", so users without view_res do not see such
                ' documents either.
                sRestricted = "AND (Instruments.Restricted = 0) "
            Else
                sRestricted = ""
            End If

            'book page
            If Not (String.IsNullOrEmpty(sBook) And String.IsNullOrEmpty(sPage)) Then
                ' The filter is added unless both values are empty. If only one is given, the
                ' other is compared with an empty string: book "12" and page "" gives Page = ''.
                sWhereJoin += "AND DocInstruments.Book = '" & _
                SQLSafe(sBook, False) & "' AND DocInstruments.Page = '" & _
                SQLSafe(sPage, False) & "' "
            End If

            'type
            If Not String.IsNullOrEmpty(sInstID) Then sWhere &= " AND DocInstruments.InstrumentID = (SELECT InstrumentID FROM Instruments WHERE [Name] = '" & SQLSafe(sInstID, False) & "') "

            'build sql text
            sSQL = "SELECT Documents.DocID " &
                "FROM Documents LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID " &
                "LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
                "WHERE DocNumber = '" & SQLSafe(sDocID, False) & "' " &
                "AND (DocInstruments.IsPrimary = " & SQL_TRUE & " OR DocInstruments.IsPrimary IS NULL) " &
                sRestricted & sWhereJoin & sWhere &
                "AND Documents.DepartmentID IN(SELECT DeptID FROM UserDept WHERE UserID = " & CurrentUser.UserID & ")"

            'assign connection
            oCMD.Connection = SharedConnection

            'assign sql
            oCMD.CommandText = sSQL

            'run sql
            lID = Val(oCMD.ExecuteScalar)

            ' Only the first DocID returned is used. A value of 0 means no match was visible to
            ' this user, and no window is opened.
            If lID > 0 Then
                'open new document
                frmDoc = New frmDocument
                'make sure that new form displays inside main form
                frmDoc.MdiParent = Me.MdiParent
                'open document info
                frmDoc.OpenDoc(lID)
                ' OpenDoc loads the data before the form is shown.
                frmDoc.Show()
            End If
        End If
    End Sub

    Private Sub lvwRelateTo_DoubleClick(sender As Object, e As EventArgs) Handles lvwRelateTo.DoubleClick
        OpenSelectedRelateTo()
    End Sub

    Private Sub lvwRelateFrom_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwRelateFrom.MouseUp
    End Sub

    Private Sub lvwRelateFrom_DoubleClick(sender As Object, e As EventArgs) Handles lvwRelateFrom.DoubleClick
        OpenSelectedRelateFrom()
    End Sub

    Private Sub frmDocument_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' Zoom changes only while Ctrl is held. Only the sign of Delta is used, so each wheel
        ' event is one zoom step whatever its size.
        If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            'ctrl key
            If e.Delta > 0 Then
                ZoomIn(1)
            ElseIf e.Delta < 0 Then
                ZoomOut(1)
            End If
        End If
    End Sub

    Public Sub ZoomIn(Optional lAmount As Long = 1)
        ' Each call scales the zoom by 10 percent: 1.0 becomes 1.1, then 1.21.
        ImageControl.imgMain.Zoom *= 1.1
    End Sub

    Public Sub ZoomOut(Optional lAmount As Long = 1)
        ' An in step followed by an out step gives 1.1 × 0.9 = 0.99, so the two steps are not
        ' exact inverses.
        ImageControl.imgMain.Zoom *= 0.9
    End Sub

    Private Sub cboInstrument_DropDown(sender As Object, e As EventArgs) Handles cboInstrument.DropDown
        ' Autocomplete is switched off once the list is opened. This handler does not switch it
        ' back on.
        cboInstrument.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    Private Sub cboInstrument_SelectionChanged(sender As Object, e As EventArgs) Handles cboInstrument.SelectedValueChanged
        ' Every change of the selected value reloads the tabs, the party captions and the custom
        ' fields for the new instrument.
        LoadInstrumentOptions()
    End Sub

    Sub LoadInstrumentOptions()
        'this sub will load buttons' sets that
        'are based on selected instrument
        Dim oCon As New OleDbConnection
        Dim oCMD As New OleDbCommand
        Dim lInstID As Integer
        Dim rs As OleDbDataReader
        Dim sSQL As String
        Dim sTemp As String
        Dim sID As String

        'get instrument info
        If cboInstrument.SelectedIndex > -1 Then
            ' SelectedValue carries the InstrumentID. Val turns text that is not numeric into 0,
            ' which matches no row, so the form is left unchanged.
            lInstID = Val(cboInstrument.SelectedValue.ToString)
        Else
            Exit Sub
        End If

        'open db
        oCon.ConnectionString = DBConStr  'set connection properties
        ' Uses a private connection, not SharedConnection. It is closed and disposed at the end of
        ' this method.
        oCon.Open()

        'get connection
        oCMD.Connection = oCon

        'get instrument data
        sSQL = "SELECT * FROM Instruments WHERE InstrumentID = " & lInstID
        oCMD.CommandText = sSQL

        'run sql
        rs = oCMD.ExecuteReader()

        ' When no row matches, iiPrimary, the tabs and the captions keep their earlier values.
        If rs.Read Then
            'save instrument id
            iiPrimary.InstrumentID = lInstID
            iiPrimary.Instrument = rs.Item("Name") & ""
            iiPrimary.Primary = True
            ' Each flag column is true only when it equals SQL_TRUE. Any other value, including
            ' NULL, counts as false.
            iiPrimary.CanRelease = IIf(rs.Item("CanRelease") = SQL_TRUE, True, False)

            ' bCanRelease mirrors the primary instrument's CanRelease setting.
            bCanRelease = iiPrimary.CanRelease

            'hide/show tabs based on instrument settings
            tabMain.PageVisible = IIf(rs.Item("ShowMainTab") = SQL_TRUE, True, False)
            tabFees.PageVisible = IIf(rs.Item("ShowFeeTab") = SQL_TRUE, True, False)
            tabRelating.PageVisible = IIf(rs.Item("ShowRelatingTab") = SQL_TRUE, True, False)
            tabLegal.PageVisible = IIf(rs.Item("ShowLegalsTab") = SQL_TRUE, True, False)
            tabExtended.PageVisible = IIf(rs.Item("ShowExtendedTab") = SQL_TRUE, True, False)
            tabAssessors.PageVisible = IIf(rs.Item("ShowAssessorTab") = SQL_TRUE, True, False)
            tabCollateral.PageVisible = IIf(rs.Item("ShowCollateralTab") = SQL_TRUE, True, False)

            'get party info
            sTemp = rs.Item("Party1") & ""
            ' Concatenating with "" turns a NULL Party1 into an empty string, so both NULL and
            ' blank fall back to "Grantor".
            If sTemp = "" Then sTemp = "Grantor"
            pleGrantors.Caption = sTemp

            sTemp = rs.Item("Party2") & ""
            If sTemp = "" Then sTemp = "Grantee"
            pleGrantees.Caption = sTemp

            'load custom fields used for new instrument
            LoadCustomFields()

            'load custom field values
            LoadCustomFieldValues()

            'show birth/death tab if instrument is selected
            sID = lInstID.ToString
            ' The birth and death instruments override the tab flags read above. All tabs are
            ' hidden, then only the matching tab is shown. The comparison uses the ID as text.
            If sID = BirthInstrument Then
                HideAllTabs()

                tabBirth.PageVisible = True
            ElseIf sID = DeathInstrument Then
                HideAllTabs()

                tabDeath.PageVisible = True
            End If
        End If

        'close connection
        rs.Close()
        ' The reader is closed before its connection is closed.
        oCMD.Dispose()
        oCon.Close()
        oCon.Dispose()
    End Sub

    Sub UpdateAutoBook()
        'this sub will enable or disable 
        'fields if instrument uses autobook
        Dim lInstID As Long

        ' Does nothing when no instrument is chosen or when the form came from the validation
        ' queue, so book and page values under validation are not overwritten.
        If cboInstrument.SelectedIndex = -1 Or OpenedFrom = DocOpenSource.ValidationQueue Then
            Exit Sub
        Else
            lInstID = Val(cboInstrument.SelectedValue.ToString)
        End If

        If UseAutoBook(lInstID) Then
            ' In autobook mode the book comes from GetBookType and the page shows the "<- auto ->"
            ' placeholder. Both boxes are locked.
            txtBook.Text = GetBookType(lInstID)
            txtBook.Enabled = False

            txtPage.Enabled = False
            txtPage.Text = "<- auto ->"
        Else
            txtBook.Enabled = True
            txtPage.Enabled = True

            ' Only the placeholder is cleared, so a book and page the user typed stay when the
            ' instrument does not use autobook.
            If txtPage.Text = "<- auto ->" Then
                txtBook.Text = ""
                txtPage.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same "&lt;- auto -&gt;" placeholder as the page box. Turning the mode off also
    ''' clears any document number already typed.
    ''' </summary>
    Sub SetAutoDocMode(bEnabled As Boolean)
        If bEnabled Then
            txtDocID.Enabled = False
            txtDocID.Text = "<- auto ->"
        Else
            txtDocID.Enabled = True
            txtDocID.Text = ""
        End If
    End Sub


    Function UseAutoDoc() As Boolean
        'this function will return whether or not
        'the department uses automatic doc numbers
        Dim oCMD As New OleDbCommand
        Dim sSQL As String
        Dim bRet As Boolean
        Dim lDeptID As Integer

        oCMD.Connection = SharedConnection

        'this segment checks to see if department
        'is set to use automatic doc id's
        lDeptID = CurrentUser.CurrentDeptID
        ' For birth and death records the department comes from the birth and death Department
        ' option instead of the user's current department. Val gives 0 for a missing or
        ' non-numeric option.
        If Not _birthDeath Is Nothing Then lDeptID = Val(GetOption(Tyler.BirthAndDeath.Options.Keys.Department))

        sSQL = "SELECT UseAutoNumber FROM Departments WHERE DeptID = " & lDeptID
        oCMD.CommandText = sSQL

        ' Returns True only when UseAutoNumber for that department equals SQL_TRUE.
        If oCMD.ExecuteScalar = SQL_TRUE Then
            bRet = True
        Else
            bRet = False
        End If

        oCMD.Dispose()

        'return whether or not dept. uses autonumber
        Return bRet
    End Function

    Private Sub txtRecordTime_Leave(sender As Object, e As EventArgs) Handles txtRecordTime.Leave
        'autoformat time
        txtRecordTime.Text = AutoFormatTime(txtRecordTime.Text, False)
    End Sub

    ''' <summary>
    ''' A dirty document prompts to save. Yes saves, and a failed save keeps the form open. No
    ''' checks the document in unless it came from a workflow. Cancel keeps the form open, still
    ''' checks the document in, and resets _documentOpened to the current time. The cleanup below
    ''' runs only when closing goes ahead.
    ''' </summary>
    Private Sub frmDocument_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'close active document (check for dirty flag, etc.)
        ClearData()

        ' Stays False for a document that is not dirty, so such a document always reaches the
        ' cleanup step.
        Dim bCancel As Boolean = False

        If bDirty Then
            Select Case MessageBox.Show("Do you want to save the changes you made to this document?", "Save changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Case vbYes
                    If Not SaveDoc() Then e.Cancel = True
                Case vbNo
                    If Not FromWorkflow Then CheckInDoc(lDocID)
                Case vbCancel
                    e.Cancel = True
                    CheckInDoc(lDocID)
                    _documentOpened = Now
            End Select

            bCancel = e.Cancel
        End If

        If bCancel = False Then
            ClearData()

            'save column widths on listviews
            SaveListViewSettings(lvwLegals, "DocLegals")
            SaveListViewSettings(lvwCollateral, "DocCollateral")
            ' Errors from closing the viewer are ignored so that the rest of the cleanup still
            ' runs.
            If _viewerForm IsNot Nothing Then
                Try
                    _viewerForm.CloseWithoutNotify()
                Catch
                End Try
            End If
            DeleteTempImages()
        End If
    End Sub

    ''' <summary>
    ''' A file that fails to delete is logged against lDocID and the loop continues. The list is
    ''' cleared afterwards, including failed files, so they are not tried again.
    ''' </summary>
    Sub ProcessImagesToDelete()
        'this sub will delete any temp images
        'that were on screen on this document
        For Each sImg As String In colImagesToDelete
            Try
                IO.File.Delete(sImg)
            Catch ex As Exception
                LogEvent("Error deleting image", "Temporary image " & sImg & " could not be deleted.", EventItemType.Document, lDocID)
            End Try
        Next

        colImagesToDelete.Clear()
    End Sub

    Private Sub cboInstrument_KeyDown(sender As Object, e As KeyEventArgs) Handles cboInstrument.KeyDown
        ' Ctrl+Enter expands a typed instrument code into its full name.
        If e.Control And e.KeyCode = Keys.Enter Then
            MatchInstrumentCode()
        End If
    End Sub

    ''' <summary>
    ''' When part of the text is selected, only the text before the selection is matched, which is
    ''' the part the user typed. For example, "MORTGAGE" with the selection starting at index 3 is
    ''' matched as "MOR". On a match the full name replaces the text and is selected.
    ''' </summary>
    Public Sub MatchInstrumentCode()
        'this sub will take any portion of text entered in 
        'instrument type and match beginning of code if necessary
        Dim inst As InstrumentInfo
        Dim sCheck As String

        If cboInstrument.SelectionLength > 0 Then
            sCheck = cboInstrument.Text.Substring(0, cboInstrument.SelectionStart)
        Else
            sCheck = cboInstrument.Text
        End If

        If sCheck <> "" Then
            'find the code in the table
            inst = GetInstrumentByCode(sCheck)

            ' An empty Instrument name means no code matched, and the typed text is left alone.
            If inst.Instrument <> "" Then
                'code was found, so replace the code with the full name
                cboInstrument.Text = inst.Instrument
                'select the full name
                cboInstrument.SelectionStart = 0
                cboInstrument.SelectionLength = inst.Instrument.Length
            End If
        End If
    End Sub

    Private Sub cboInstrument_Leave(sender As Object, e As EventArgs) Handles cboInstrument.Leave
        'match instrument in case user didn't hit tab
        If cboInstrument.SelectedIndex < 0 Then MatchInstrumentCode()

        'rekey check
        If OpenedFrom = DocOpenSource.ValidationQueue And Not mValidator Is Nothing Then
            ' Runs only while the validator still tracks the "inst" field. The entry is read out,
            ' changed, and stored back under the same key, so the change takes effect even if
            ' ValidationInfo is a value type.
            If mValidator.RekeyFields.ContainsKey("inst") Then
                'rekey field still active
                Dim info As DocValidator.ValidationInfo = mValidator.RekeyFields("inst")
                Dim frmV As frmValidate
                Dim cOriginal As System.Drawing.Color

                'see if new value is different
                If cboInstrument.Text <> mValidator.Instrument Then
                    'yes, it's different so validate it
                    frmV = New frmValidate

                    'set info
                    frmV.OldValue = mValidator.Instrument
                    ' OK applies the dialog's chosen value and Override flag and marks the field
                    ' valid. Closing the dialog any other way only returns focus to the combo, and
                    ' the field stays invalid.
                    frmV.NewValue = cboInstrument.Text

                    'prompt
                    If frmV.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        'change field
                        cboInstrument.Text = frmV.SelectedValue

                        'change color
                        cboInstrument.BackColor = cOriginal

                        'set override status
                        info.Overridden = frmV.Override

                        'set validated to true
                        info.Valid = True
                    Else
                        'make sure field remains on page
                        'User requested that the focus was shifted to this control
                        'even if the field did not require override.
                        cboInstrument.Focus()
                    End If
                Else
                    'setting validated to true so rekey
                    'step will succeed
                    info.Valid = True
                    ' An unchanged value is accepted as valid without showing the dialog.
                    cboInstrument.BackColor = cOriginal
                End If

                'set back into collection
                mValidator.RekeyFields("inst") = info
            End If
        End If
    End Sub

    ''' <summary>
    ''' The selected items are first copied into a separate collection because removing items while
    ''' looping over SelectedItems would change that list. The remaining rows are then renumbered
    ''' from 1 upwards.
    ''' </summary>
    Sub DeleteRelateTo()
        'this sub will delete selected related-to's in the listview
        Dim c As New Collection
        Dim lCount As Integer = 0
        Dim lTotal As Integer = Val(lblRelatedToCount.Text & "")

        For Each lvw As ListViewItem In lvwRelateTo.SelectedItems
            c.Add(lvw)
        Next

        lvwRelateTo.BeginUpdate()

        'delete from collection
        For Each lvw As ListViewItem In c
            ' Records the PrimaryID of each removed relation in _removedRelated.
            _removedRelated.Add(CType(lvw.Tag, RelatedDocInfo).PrimaryID)

            lvw.Remove()

            lTotal -= 1
        Next

        'make sure it's listed properly
        For Each lvw As ListViewItem In lvwRelateTo.Items
            'update the sort order - hidden
            lCount += 1
            ' After the second of three rows is deleted, the remaining two get Sort values 1 and
            ' 2, and column 5 shows the same numbers. The Tag is assigned again after the change,
            ' which matters if RelatedDocInfo is a value type.
            Dim di As RelatedDocInfo = CType(lvw.Tag, RelatedDocInfo)

            di.Sort = lCount
            lvw.SubItems(5).Text = lCount

            lvw.Tag = di
        Next

        lvwRelateTo.EndUpdate()

        ' Updates the count label from the list as it now stands.
        ShowRelatedToCount()
    End Sub


    Private Sub miRelatedDelete_Click(sender As Object, e As EventArgs) Handles miRelatedDelete.Click
        DeleteRelateTo()
    End Sub

    Private Sub btnDeleteRelated_Click(sender As Object, e As EventArgs)
        DeleteRelateTo()
    End Sub

    Private Sub miRelatedNew_Click(sender As Object, e As EventArgs) Handles miRelatedNew.Click
        AddRelated()
    End Sub

    Private Sub lglGrid_ValueChanged() Handles lglGrid.ValueChanged
        ' Copies every change in the legal grid into txtLegal.
        txtLegal.Text = lglGrid.Value
    End Sub

    ''' <summary>
    ''' Chooses an action by command name. Any other name does nothing.
    ''' </summary>
    Sub ToolCode(sCommand As String)
        Select Case sCommand
            Case "DocumentReport"
                ' Shows the wait cursor while the report is built, then puts the normal cursor
                ' back once the preview is shown.
                Cursor = Cursors.WaitCursor
                Dim oRpt As New rptDocument
                Dim oView As New frmPreview
                oRpt.PrepareReport(lDocID)
                oRpt.Run()
                oView.arView.Document = oRpt.Document
                oView.Text = "Document Report Preview"
                oView.MdiParent = Me.MdiParent
                oView.Show()
                Cursor = Cursors.Default
            Case "SaveDefaultZoom"
                SaveDefaultZoom()
            Case "F5"
                tabSections.SelectedTabPage = tabMain
            Case "ShowGovLots"
                Dim f As New frmGovernmentLotLookup
                f.Show(Me)

                ' The two branches pass the three fields to ShowTemplate in different orders and
                ' label the caption differently. Only the bUseSTR branch converts txtTwp with Val.
                If bUseSTR Then
                    f.GovLotLookup.ShowTemplate(Me.txtRge.Text, Me.txtSec.Text, Val(Me.txtTwp.Text))
                    f.lblCaption.Text = "Section: " & Me.txtTwp.Text & ", Township: " & Me.txtRge.Text & ", Range: " & Me.txtSec.Text
                Else
                    f.GovLotLookup.ShowTemplate(Me.txtTwp.Text, Me.txtRge.Text, Me.txtSec.Text)
                    f.lblCaption.Text = "Township: " & Me.txtTwp.Text & ", Range: " & Me.txtRge.Text & ", Section: " & Me.txtSec.Text
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Builds the image list from dtImages, using Path\Filename for each entry. Rows whose Status
    ''' is "deleted" and rows of private image types are left out. The dialog is modal.
    ''' </summary>
    Sub SendEmail()
        'this sub will open image emailer dialog
        Dim frm As New frmEmailImage
        Dim colPrivate As Collection = GetPrivateImageTypes()

        frm.CurrentImage = iCurrentImage

        frm.DocumentNumber = DocNumber

        'set images
        For Each dr As DataRow In dtImages.Rows
            If dr.Item("Status") & "" <> "deleted" Then
                ' Collection.Contains looks up by key, so this check matches a key equal to the ID
                ' in text form. For example, type 3 matches the key "3".
                If Not colPrivate.Contains(Val(dr.Item("ImageTypeID") & "")) Then
                    frm.Images.Add(dr.Item("Path") & "\" & dr.Item("Filename"))
                End If
            End If
        Next

        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' When IsUnlocked is set, it only beeps and does nothing else. Otherwise the navigation mode
    ''' comes from cboNavType. The three database orders ask DocNavigator for the next ID, while
    ''' "Search Results" moves through the grid of the search that opened this form. The found
    ''' document is loaded into this same form, and a beep is given when there is none.
    ''' </summary>
    Sub DoNav(navDirection As String)

        'all set, do the nav
        If IsUnlocked Then
            Beep()

            Exit Sub
        End If

        Dim frmMainForm As frmMain

        frmMainForm = MainForm

        Dim targetDoc As Integer = 0
        Dim newSort As DocNavigationSort
        Dim navigator As DocNavigator = New DocNavigator

        Dim dir As DocNavigationDirection

        Select Case ((cboNavType.EditValue).ToString)
            Case "By Doc #"
                newSort = DocNavigationSort.DocNumber
            Case "By Book/Page"
                newSort = DocNavigationSort.BookPage
            Case "By Rec. Date"
                newSort = DocNavigationSort.RecordDate
            Case "Search Results"
                newSort = DocNavigationSort.SearchGrid
        End Select


        Select Case newSort
            Case DocNavigationSort.DocNumber, DocNavigationSort.BookPage, DocNavigationSort.RecordDate
                Select Case navDirection
                    Case "NavFirst"
                        dir = DocNavigationDirection.First
                    Case "NavPrevious"
                        dir = DocNavigationDirection.Previous
                    Case "NavNext"
                        dir = DocNavigationDirection.Next
                    Case "NavLast"
                        dir = DocNavigationDirection.Last
                End Select
                ' The target is worked out from the current lDocID. A result of 0 means there is
                ' no document in that direction.
                targetDoc = navigator.GetDocID(lDocID, dir, newSort)


            Case Else 'DocNavigationSort.SearchGrid
                ' Only a form opened from a DocumentSearch can move through search results.
                ' Otherwise targetDoc stays 0, which ends in a beep.
                If TypeOf OpeningOwner() Is DocumentSearch Then
                    Dim ds As DocumentSearch = DirectCast(OpeningOwner(), DocumentSearch)
                    Dim grid = ds.SearchResults1.ResultsGrid
                    Select Case navDirection
                        Case "NavFirst"
                            grid.Items().MoveCurrentToFirst()
                        Case "NavPrevious"
                            grid.Items().MoveCurrentToPrevious()
                        Case "NavNext"
                            grid.Items().MoveCurrentToNext()
                        Case "NavLast"
                            grid.Items().MoveCurrentToLast()
                    End Select

                    ' Moving past either end is pulled back to the first or last row, with a beep.
                    If grid.Items().IsCurrentBeforeFirst Then
                        grid.Items().MoveCurrentToFirst()
                        Beep()
                    End If

                    If grid.Items().IsCurrentAfterLast Then
                        grid.Items().MoveCurrentToLast()
                        Beep()
                    End If

                    ' When the list is still outside its range, for example because it is empty,
                    ' the current item goes back to the selected one.
                    If grid.Items().IsCurrentAfterLast Or grid.Items().IsCurrentBeforeFirst Then
                        grid.CurrentItem = grid.SelectedItem
                        Beep()
                    Else
                        grid.SelectedItem = grid.CurrentItem

                        ' The DocID is read by reflection from the grid row's property, so any row
                        ' type that has a DocID property works here.
                        Dim pDP As System.Reflection.PropertyInfo = grid.CurrentItem.[GetType]().GetProperty("DocID")
                        Dim currValue = pDP.GetValue(grid.CurrentItem, Nothing)
                        targetDoc = currValue
                    End If

                End If

        End Select

        ' Reloads in place: the fields are cleared, then OpenDoc loads the target, with combo
        ' updates held off during the load.
        If targetDoc > 0 Then
            cboInstrument.BeginUpdate()
            ClearDocFields()
            OpenDoc(targetDoc)
            cboInstrument.EndUpdate()
        Else
            Beep()
        End If

    End Sub


End Class
