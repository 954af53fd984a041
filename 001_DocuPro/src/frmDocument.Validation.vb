' Checks a document form before saving and cleans up around the save. ValidateDoc first commits
' any pending collateral and legal edits. It then runs a series of checks, and each failed check
' adds a message to a single frmWarnList; if any check fails, the list is shown and pressing OK
' overrides the failure, unless a township or range was flagged invalid. The image helpers read
' the dtImages table, whose rows carry Path, Filename, OldFilename, OldPath, New and Status
' columns. HandleAutoIndexPrompts finds unhandled subdivision prompts for the current document and
' lets the user pick aliases in a dialog, and ValidateLegal uses the same warn-then-override
' pattern for township and range lengths.
Imports Atalasoft.Imaging
Imports System.Linq
Imports System.Xml.Linq
Imports System.Collections.Generic
Imports System.Data.Linq
Imports DocuPro.DataServiceReference.SearchCriteria
Imports System.Data.Linq.SqlClient
Imports System.Transactions

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    'Keeps track of the editing mode for the collateral

    'Keeps track of whether or not to attempt to save images.  This is set to true if we are unable to read the scan path from a document type

    Private Function HandleAutoIndexPrompts(Optional ByVal legalId As Integer? = Nothing) As Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias)
        Dim db As New ServerDataDC
        Dim options As New System.Data.Linq.DataLoadOptions

        ' Eager-loads each prompt's field entry and prompt type, so the filter and the dialog can
        ' read them without a lazy load per prompt; LINQ to SQL only accepts LoadOptions before
        ' the context runs its first query, which is why they are set right after it is created.
        options.LoadWith(Of AutoIndexPrompt)(Function(prompt) prompt.AutoIndexFieldEntry)
        options.LoadWith(Of AutoIndexPrompt)(Function(prompt) prompt.AutoIndexPromptType)

        db.LoadOptions = options

        ' The query is deferred. A Nothing legalId keeps prompts for every legal, while a value
        ' keeps only prompts whose field entry ItemID matches it. The query first runs at Any, and
        ' the Where on the next branch runs it again with the subdivision filter.
        Dim prompts = db.AutoIndexPrompts.Where(Function(aip) aip.Handled = False And aip.DocID = lDocID And (legalId Is Nothing OrElse aip.AutoIndexFieldEntry.ItemID = legalId))
        If prompts.Any(Function(x) x.AutoIndexPromptType.PromptTypeID = PromptType.Subdivision) Then
            Dim promptList = prompts.Where(Function(x) x.AutoIndexPromptType.PromptTypeID = PromptType.Subdivision).ToList

            Dim index As Integer = 0
            ' Uses the first selected legal row, or row 0 when nothing is selected. That row's
            ' LegalInfo Tag supplies the city that scopes the alias dialog.
            If Not lvwLegals.SelectedIndices Is Nothing AndAlso lvwLegals.SelectedIndices.Count > 0 Then
                index = lvwLegals.SelectedIndices.Item(0)
            End If

            Dim legal As modMain.LegalInfo = lvwLegals.Items(index).Tag
            Dim cityID As Integer = legal.CityID

            Dim aliasForm As New SubdivisionAliasPromptForm
            aliasForm.SubdivisionPrompts = promptList
            aliasForm.CurrentCity = cityID
            aliasForm.SubdivisionOnly = bSubdivisionOnlyMode

            ' The aliases the dialog collected are returned however the dialog was closed.
            Dim result = aliasForm.ShowDialog(Me)

            Return aliasForm.AddedAliases
        Else
            ' Returns an empty dictionary rather than Nothing, so callers can iterate the result
            ' directly.
            Return New Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias)
        End If

    End Function

    'Deletes the temporary images on form close (called when "save" is clicked, since clsDocImage doesn't automatically handle it
    Public Sub DeleteTempImages()
        ' First pass: a non-empty OldFilename means the row points at a temporary edited copy. The
        ' copy is deleted and the row is pointed back at its original file. Clearing the Old
        ' columns afterwards means a second call skips the row. Appending "" turns a DBNull cell
        ' into an empty string.
        For Each img As DataRow In dtImages.Rows
            'Delete temporary modified images only if dtImages.row("New") is not true, otherwise this temp image does not exist yet.
            If img("OldFilename") & "" <> "" Then
                Dim sImgFilename As String = img("Path") & "\" & img("Filename")
                If System.IO.File.Exists(sImgFilename) Then
                    Try
                        System.IO.File.Delete(sImgFilename)

                    Catch ex As Exception
                        ' A failed delete is only logged, so the row is still restored and the
                        ' remaining rows are still processed.
                        LogEvent("Error deleting image", "Temporary image " & sImgFilename & " could not be deleted (modified temp).", EventItemType.Document, lDocID)
                    End Try
                End If

                img("Filename") = img("OldFilename")
                img("Path") = img("OldPath")
                img("OldFilename") = ""
                img("OldPath") = ""
            End If
        Next

        'Delete all temporary newly scanned images
        For Each img As DataRow In dtImages.Rows

            ' Second pass: deletes the files of newly scanned rows but leaves the rows in the
            ' table. The first loop has already reset modified rows, so a row that is both New and
            ' modified has its restored original file removed here.
            If img("New") = True Then
                Dim sImgFilename As String = img("Path") & "\" & img("Filename")
                If System.IO.File.Exists(sImgFilename) Then
                    Try
                        System.IO.File.Delete(sImgFilename)
                    Catch ex As Exception
                        LogEvent("Error deleting image", "Temporary image " & sImgFilename & " could not be deleted (new temp).", EventItemType.Document, lDocID)
                    End Try

                End If
            End If
        Next
    End Sub

    'Add the class names to the classes text box
    Public Sub DisplayClassList()
        Dim strClassList As String
        Dim cls As ClassInfo
        Dim bFirst As Boolean = True
        strClassList = ""
        ' Joins the class names with ", " (classes A and B give "A, B"). An empty collection
        ' leaves the text box empty.
        For Each cls In colClasses
            If bFirst = True Then
                strClassList = cls.ClassName
                bFirst = False
            Else
                strClassList = strClassList & ", " & cls.ClassName
            End If
        Next
        txtClasses.Text = strClassList
    End Sub

    Public Function ValidateLegal() As Boolean
        'This function checks the lengths of the twp and rge fields without the modifiers

        Dim warnings As New frmWarnList
        ' Starts as valid; each failed length check adds a warning and clears it.
        ValidateLegal = True

        Dim twp As String = txtTwp.Text & String.Empty
        Dim rge As String = txtRge.Text & String.Empty

        ' Drops everything from the last "." onward before counting, so "12.5N" is measured as
        ' "12".
        If twp.Contains(".") Then
            twp = twp.Substring(0, twp.LastIndexOf("."))
        End If

        If rge.Contains(".") Then
            rge = rge.Substring(0, rge.LastIndexOf("."))
        End If

        ' Val reads the leading number of the option text as the maximum length.
        If StripChars(twp).Length > Val(GetOption("max_twp_digits")) Then
            warnings.AddWarning("Township length is greater than the maximum allowed.", True, -1)
            ValidateLegal = False
        End If

        If StripChars(rge).Length > Val(GetOption("max_rge_digits")) Then
            warnings.AddWarning("Range length is greater than the maximum allowed.", True, -1)
            ValidateLegal = False
        End If

        ' Pressing OK in the warning list accepts the over-long values anyway.
        If ValidateLegal = False Then
            If warnings.ShowDialog = Windows.Forms.DialogResult.OK Then
                ValidateLegal = True
            End If
        End If
    End Function

    'Validates the document based on the selections of the document setup form and other checks
    Public Function ValidateDoc() As Boolean
        'Makes sure that the all of the selected options are valid and saves the information to the database and reports any errors

        Dim warnings As New frmWarnList
        ValidateDoc = True

        Dim sError As String
        Dim iDocID As Integer
        Dim col As New List(Of InstrumentExceptionDef)
        Dim bTimeUsed As Boolean = False

        ' Reset on every call. It is set again only when CanSaveDoc fails below.
        bSkipImageSave = False

        ' Moves focus across two controls so that focus-change handlers on the control being
        ' edited run before its value is read.
        cboInstrument.Focus()
        txtDocID.Focus()
        ' In edit mode, a failed collateral update aborts at once without showing warnings.
        ' Otherwise, new collateral is validated and added only when year, make or VIN holds text.
        If bEditingCollateral = True Then
            If UpdateCollateral() = False Then
                Return False
            End If
        Else
            If Not (txtCollateralYear.Text = "" And txtCollateralMake.Text = "" And txtCollateralVIN.Text = "") Then
                If CollateralIsValid(False) = True Then
                    AddCollateral()
                Else
                    Return False
                End If
            End If
        End If

        ' A legal still being added or edited is saved first. Otherwise bTwpOrRgeInvalid is
        ' cleared so the final check cannot block on a stale flag.
        If bLegalEditMode = True Or bLegalAddMode = True Then
            SaveCurrentLegal()
        Else
            bTwpOrRgeInvalid = False
        End If

        If Not txtAssessorFrom.Text = "" Then
            ProcessAssessorNumbers()
        End If

        'Clear the selection on the image annotations (to allow the validation to go more smoothly
        ImageControl.imgMain.Annotations.ClearSelection()
        ' DocNumberTaken is consulted only when a document number was entered.
        If txtDocID.Text.Trim() = "" Then
            ValidateDoc = False
            warnings.AddWarning("Please enter a document number.", True, -1)
        ElseIf DocNumberTaken() = True Then
            ValidateDoc = False
            warnings.AddWarning("Document number is assigned to another document in this department.", True, -1)
        End If

        If cboInstrument.Text.Trim() = "" Or cboInstrument.SelectedItem Is Nothing Then
            ValidateDoc = False
            warnings.AddWarning("Please select an Instrument Type before saving.", True, -1)
        End If

        Dim parsedDate As DateTime

        ' The date must parse and fall between 1/1/1800 and today. A future date with
        ' AllowFutureDates set to "yes" gets its own message and is passed False as the second
        ' AddWarning argument instead of True.
        If DateTime.TryParse(RecordDatePicker.Text, parsedDate) = False Then
            ValidateDoc = False
            warnings.AddWarning("Please enter a valid record date.", True, -1)
        Else
            If Date.Parse(RecordDatePicker.Text) < Date.Parse("1/1/1800") Then
                'Make sure the record date is not old
                ValidateDoc = False

                warnings.AddWarning("Please enter a valid record date.", True, -1)
            ElseIf Date.Parse(RecordDatePicker.Text) > Date.Today Then
                'Make sure the record date isn't in the future
                If GetOption("AllowFutureDates") = "yes" Then
                    ValidateDoc = False

                    warnings.AddWarning("Record date is later than today's date.", False, -1)
                Else
                    ValidateDoc = False

                    warnings.AddWarning("Future dates are not valid.  Please enter a valid record date.", True, -1)
                End If
            End If
        End If

        ' In back-index mode, the user must still be in the department the document was started
        ' under.
        If BackIndexMode Then
            If CurrentUser.CurrentDeptID <> iOriginalDeptID Then
                ValidateDoc = False
                warnings.AddWarning("Document was started while logged into " & GetDeptName(iOriginalDeptID) & " Department.", True, -1)
            End If
        End If

        ' The document date is optional. An empty date adds a warning only when warn_nodocdate is
        ' "yes".
        If DocumentDatePicker.Text <> "" Then
            If DateTime.TryParse(DocumentDatePicker.Text, parsedDate) = False Then
                ValidateDoc = False
                warnings.AddWarning("Please enter a valid document date.", True, -1)
            Else
                If Date.Parse(DocumentDatePicker.Text) < Date.Parse("1/1/1800") Then
                    'Make sure the document date is not old
                    ValidateDoc = False

                    warnings.AddWarning("Please enter a valid document date.", True, -1)
                ElseIf Date.Parse(DocumentDatePicker.Text) > Date.Today Then
                    'Make sure the document date isn't in the future
                    If GetOption("AllowFutureDates") = "yes" Then
                        ValidateDoc = False

                        warnings.AddWarning("Document date is later than today's date.", False, -1)
                    Else
                        ValidateDoc = False

                        warnings.AddWarning("Future dates are not valid.  Please enter a valid document date.", True, -1)
                    End If
                End If
            End If
        Else
            If GetOption("warn_nodocdate") = "yes" Then
                ValidateDoc = False

                warnings.AddWarning("Document date is missing.", False, -1)
            End If
        End If

        ' Any warn_pages value other than "no" enables this check, including an unset option. For
        ' example, 3 typed pages against 4 recorded images adds a warning.
        If Not GetOption("warn_pages") = "no" Then
            If Not Val(txtPages.Text) = RecordedImageCount() Then
                warnings.AddWarning("Number of pages scanned does not equal number of pages indexed.", False, -1)
                ValidateDoc = False
            End If
        End If


        ' If the user accepts this warning, bSkipImageSave stays true so that only indexing data
        ' is saved.
        If CanSaveDoc(lDocID) = False Then
            warnings.AddWarning("Unable to save images.  Only indexing information will be saved.", False, -1)

            bSkipImageSave = True
            ValidateDoc = False
        End If

        If ContainsInvalidImages() = True Then
            warnings.AddWarning("One or more images are not black and white.", True, -1)
            ValidateDoc = False
        End If

        If BackIndexMode Then
            If txtRecordTime.Text = "" Then
                warnings.AddWarning("Please enter a valid record time.", True, -1)
                ValidateDoc = False
            End If
        End If

        ' The duplicate record-time check is skipped when the selected instrument's value appears
        ' in the stored exception list. Here iDocID holds that instrument value, not a document
        ' ID.
        If GetOption("warn_duprectime") = "yes" Then
            If Val(cboInstrument.SelectedValue & "") > 0 Then
                col = InstrumentExceptionDef.StoredExceptions
                iDocID = Val(cboInstrument.SelectedValue.ToString())

                'Checks to see if the selected instrument type is among the instruments listed as ignored
                For Each def As InstrumentExceptionDef In col
                    If def.ID = iDocID Then
                        bTimeUsed = True
                        Exit For
                    End If
                Next

                If bTimeUsed = False And RecDateTimeTaken() Then
                    warnings.AddWarning("Record date and time has been used on another document.", True, -1)
                    ValidateDoc = False
                End If
            End If
        End If

        ' For index-queue workflow documents, indexing counts as complete when no fields are
        ' missing; otherwise its state is taken from bRequiredFieldsMissing. Each missing field is
        ' listed, and the assessor field is named by its tab caption.
        If FromWorkflow And OpenedFrom = DocOpenSource.IndexQueue Then
            Dim missingFields = GetMissingFields()

            If missingFields.Count = 0 Then
                bIndexingComplete = True
            Else
                bIndexingComplete = Not bRequiredFieldsMissing

                ValidateDoc = False

                For Each workflowField In missingFields
                    If workflowField.WorkflowField.FieldKey = "assessor" Then
                        sError = tabAssessors.Text
                    Else
                        sError = workflowField.WorkflowField.FieldName
                    End If

                    If workflowField.Required = True Then
                        warnings.AddWarning("Missing required workflow field: " & sError, False, -1)
                    Else
                        warnings.AddWarning("Missing workflow field: " & sError, False, -1)
                    End If
                Next
            End If
        ElseIf OpenedFrom = DocOpenSource.ValidationQueue Then
            ' One row is subtracted from the grid count before comparing it with the original: 3
            ' grid rows match 2 expected grantors.
            If Not pleGrantors.GridView1.RowCount - 1 = mValidator.Grantors.Count Then
                warnings.AddWarning("Number of grantors does not match original (expected " & mValidator.Grantors.Count & ")", False, -1)
                ValidateDoc = False
            End If
            If Not pleGrantees.GridView1.RowCount - 1 = mValidator.Grantees.Count Then
                warnings.AddWarning("Number of grantees does not match original (expected " & mValidator.Grantees.Count & ")", False, -1)
                ValidateDoc = False
            End If

            If mValidator IsNot Nothing Then
                ' Each rekey field not marked Valid adds its own warning.
                For Each valc In mValidator.RekeyFields.Values
                    If Not valc.Valid Then
                        warnings.AddWarning(valc.FieldName & " was not validated.", False, -1)
                        ValidateDoc = False
                    End If
                Next
            End If
        End If

        'Display the warnings that have stacked up (throw OK and Cancel selection).
        If ValidateDoc = False Then
            ' OK accepts every warning shown, blocking ones included.
            If warnings.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ValidateDoc = True
            End If
        End If

        ' Applied after the dialog, so an invalid township or range blocks the save even when the
        ' user pressed OK.
        If bTwpOrRgeInvalid = True Then ValidateDoc = False

    End Function

    'Checks to see if any of the active images are not black & white
    Public Function ContainsInvalidImages() As Boolean
        Dim ix As String
        ContainsInvalidImages = False

        ' Skips deleted rows and rows whose file is missing. For each remaining file it reads only
        ' the image header, and any pixel format other than 1bpp indexed makes the result true and
        ' stops the scan.
        For Each imgRow As DataRow In dtImages.Rows
            If imgRow("Status") & "" <> "deleted" Then
                ix = imgRow("Path") & "\" & imgRow("Filename")
                If System.IO.File.Exists(ix) = True Then
                    Dim ii As Atalasoft.Imaging.Codec.ImageInfo = Atalasoft.Imaging.Codec.RegisteredDecoders.GetImageInfo(ix)
                    If Not ii.PixelFormat = PixelFormat.Pixel1bppIndexed Then
                        ContainsInvalidImages = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Function


End Class
