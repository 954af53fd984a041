' Drives the legal-description grid on the document form. It resolves subdivision aliases found by
' auto-indexing, inserts legals at a chosen position by renumbering sort values, and handles the
' legal menu commands, tab visibility and the death-record return-to address dialog. Each row of
' lvwLegals carries its LegalInfo in Tag, and that value is read, changed and written back. The
' flags bLegalAddMode, bLegalEditMode and legalInsertMode are shared with the rest of the form and
' decide whether a tab switch may redisplay a legal.
Imports Atalasoft.Imaging
Imports DocuPro.CountyOptions
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.ImageProcessing
Imports Eyefinder
Imports DocuPro.CustomBindingList
Imports Atalasoft.Annotate
Imports Atalasoft.Formats.Pdf
Imports DocuPro.CFNumbering
Imports Atalasoft.Twain
Imports Atalasoft.Ocr
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports Atalasoft.Imaging.ImageProcessing.Filters
Imports Atalasoft.Imaging.ImageProcessing.Binarization
Imports characteristics = DocuPro.DocumentCharacteristics
Imports DocuPro.EFileIntegration

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    Private Sub SubdivisionAliasPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubdivisionAliasPictureBox.Click
        ' With no legals there is nothing to resolve, so the alias icon is simply hidden.
        If lvwLegals.Items.Count = 0 Then
            SubdivisionAliasPictureBox.Visible = False
            Exit Sub
        End If

        ' The auto-index branch below reads SelectedItems(0), so a selection is forced onto the
        ' first row.
        If lvwLegals.SelectedItems.Count = 0 Then
            lvwLegals.Items(0).Selected = True
        End If

        Dim selectedAliases As Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias) =
            New Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias)

        ' Without auto-index results the handler leaves before opening a data context, so nothing
        ' is written.
        If _autoIndexing IsNot Nothing AndAlso _autoIndexing.Count > 0 Then
            Dim selectedLegal As LegalInfo = CType(lvwLegals.SelectedItems(0).Tag, LegalInfo)
            selectedAliases = HandleAutoIndexPrompts(selectedLegal.LegalID)
        Else
            Exit Sub
        End If

        Dim db As New ServerDataDC()

        For Each selectedPrompt As KeyValuePair(Of Integer, SubdivisionAliasPromptForm.SelectedAlias) In selectedAliases
            ' For one chosen alias, this finds every unhandled prompt whose found text equals the
            ' text found for the prompt on the chosen legal, joined to its Legal row by ItemID =
            ' LegalID, so one choice fills every legal where the same text was read.
            Dim legals = (From aip In db.AutoIndexPrompts
                          Join l In db.Legals _
                On aip.AutoIndexFieldEntry.ItemID Equals l.LegalID _
                Where Not aip.Handled And aip.ValueFound = _
                (From aip2 In db.AutoIndexPrompts
                 Where aip2.AutoIndexFieldEntry.ItemID = selectedPrompt.Key
                 Select aip2.ValueFound).FirstOrDefault _
                Select l, aip).ToList()

            ' These edits go to rows tracked by db and are marked Handled so a later pass will not
            ' match them again; they are saved by the single SubmitChanges at the end.
            For Each match In legals
                match.l.SubdivisionID = selectedPrompt.Value.SubdivisionId
                match.l.CityID = selectedPrompt.Value.CityId
                match.aip.Handled = True
            Next

            ' The prompts are then removed from each in-memory auto-index entry's AutoIndexPrompts
            ' collection.
            Dim aipList As List(Of AutoIndexPrompt) = (From aip In _autoIndexing
                                                       Select aip.Prompts).ToList()

            For Each autoIndex In _autoIndexing
                For Each aip As AutoIndexPrompt In aipList
                    If autoIndex.AutoIndexFieldEntry.AutoIndexPrompts.Contains(aip) Then
                        autoIndex.AutoIndexFieldEntry.AutoIndexPrompts.Remove(aip)
                    End If
                Next
            Next
        Next

        For Each l As ListViewItem In lvwLegals.Items
            Dim li As LegalInfo = CType(l.Tag, LegalInfo)

            If selectedAliases.ContainsKey(li.LegalID) Then
                ' A SubdivisionId of -1 skips the update for this legal and only hides the icon.
                If selectedAliases(li.LegalID).SubdivisionId <> -1 Then
                    ' Only legals whose SubdivisionID is still 0 are filled, so a subdivision
                    ' already set is never overwritten. SubItems(0) is the city column and
                    ' SubItems(1) the subdivision column, matching InsertLegalInList.
                    If li.SubdivisionID = 0 AndAlso _
                        selectedAliases IsNot Nothing AndAlso _
                        selectedAliases.ContainsKey(li.LegalID) Then
                        li.SubdivisionID = selectedAliases(li.LegalID).SubdivisionId
                        li.Subdivision = selectedAliases(li.LegalID).SubdivisionName
                        l.SubItems(1).Text = selectedAliases(li.LegalID).SubdivisionName
                        li.CityID = selectedAliases(li.LegalID).CityId
                        li.City = selectedAliases(li.LegalID).CityName
                        l.SubItems(0).Text = selectedAliases(li.LegalID).CityName

                        ' Loaded through the same db context so these changes are saved at the
                        ' SubmitChanges below.
                        Dim legalRecord As Legal = (From l2 In db.Legals
                                                    Where l2.LegalID = li.LegalID).FirstOrDefault
                        legalRecord.SubdivisionID = li.SubdivisionID
                        legalRecord.CityID = li.CityID

                        SubdivisionAliasPictureBox.Visible = False

                        l.Tag = li
                    End If
                    ' The selected row also pushes the new city and subdivision into the edit
                    ' controls.
                    If l.Selected And selectedAliases.ContainsKey(li.LegalID) Then
                        cboCity.SelectedValue = selectedAliases(li.LegalID).CityId
                        LegalCityReadOnlyTextBox.Text = selectedAliases(li.LegalID).CityName
                        cboSubdiv.SelectedValue = selectedAliases(li.LegalID).SubdivisionId
                        LegalSubdivisionReadOnlyTextBox.Text = selectedAliases(li.LegalID).SubdivisionName
                    End If
                Else
                    SubdivisionAliasPictureBox.Visible = False
                End If
            End If
        Next

        db.SubmitChanges()
    End Sub

    Private Sub tabSections_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabSections.SelectedPageChanged
        If e.Page Is Nothing Then Exit Sub

        ' While a legal is being added or edited, switching to this tab leaves the edit fields
        ' untouched.
        If e.Page.Text = "Legal" Then
            If bLegalAddMode Or bLegalEditMode Then
                Exit Sub
            End If
            ' With legals present but not exactly one selected, for example 3 rows with 2
            ' selected, the selection is reset to the first row; otherwise, including an empty
            ' list, the current legal is displayed directly.
            If lvwLegals.Items.Count <> 0 AndAlso lvwLegals.SelectedItems.Count <> 1 Then
                lvwLegals.SelectedItems.Clear()
                lvwLegals.Items(0).Selected = True
            Else
                DisplaySelectedLegal(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sort is a 1-based order number. Example: rows with sorts 1, 2, 3 and an insert at sort 2
    ''' shift the old 2 and 3 to 3 and 4, and the new legal takes sort 2 at index 1.
    ''' </summary>
    Private Sub InsertLegal(ByVal insertSort As Integer, ByVal insertIndex As Integer)
        legalInsertMode = True

        Dim existingLegal As LegalInfo, item As ListViewItem

        For Each item In lvwLegals.Items
            existingLegal = CType(item.Tag, LegalInfo)

            If existingLegal.Sort >= insertSort Then
                existingLegal.Sort += 1

                ' existingLegal is a copy of the Tag value, so the changed copy is handed to
                ' UpdateLegal together with its row.
                UpdateLegal(existingLegal, item, False)
            End If
        Next

        Dim insertedLegal As LegalInfo

        insertedLegal.Sort = insertSort
        'temporarily set legal id to -1 to denote temp legal
        insertedLegal.LegalID = -1

        InsertLegalInList(insertedLegal, insertIndex)

        UpdateLegalCount()

        lvwLegals.SelectedItems.Clear()
        lvwLegals.Items(insertIndex).Selected = True

        RemoveChildFormatting("lvwLegals")
        UpdateLegalCount()

        ' With Hold Legals checked, the previous legal's field values are kept as a template for
        ' the new row instead of being cleared.
        If Not chkHoldLegals.Checked Then
            ClearLegal()
        Else
            EnsureMetesBoundsOnHold()
            SetHeldLegal()
        End If

        bLegalEditMode = True

        UpdateLegalEditStatus()

        ' Focus goes to the first field the user must fill: subdivision in subdivision-only mode,
        ' city otherwise.
        If bSubdivisionOnlyMode Then
            cboSubdiv.Focus()
        Else
            cboCity.Focus()
        End If
    End Sub

    Private Sub LegalInsertBeforeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegalInsertBeforeMenuItem.Click
        If lvwLegals.SelectedItems.Count >= 1 Then
            Dim selectedLegal As LegalInfo = CType(lvwLegals.SelectedItems(0).Tag, LegalInfo)

            ' Insert Before reuses the selected legal's sort and row index, pushing the selected
            ' legal and those after it down by one.
            InsertLegal(CInt(selectedLegal.Sort), lvwLegals.SelectedItems(0).Index)
        Else
            ' With no selection the new legal goes to the top, with sort 1.
            InsertLegal(1, 0)
        End If
    End Sub

    Private Sub LegalInsertAfterMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegalInsertAfterMenuItem.Click
        If lvwLegals.SelectedItems.Count >= 1 Then
            Dim selectedLegal As LegalInfo = CType(lvwLegals.SelectedItems(0).Tag, LegalInfo)

            ' Insert After uses the next sort and the next row index; with no selection it falls
            ' back to adding at the end.
            InsertLegal(CInt(selectedLegal.Sort + 1), lvwLegals.SelectedItems(0).Index + 1)
        Else
            AddNewLegal()
        End If
    End Sub

    Private Sub LegalEditMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegalEditMenuItem.Click
        bLegalEditMode = True

        UpdateLegalEditStatus()
    End Sub

    Private Sub LegalDeleteMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegalDeleteMenuItem.Click
        DeleteLegal()
    End Sub

    Private Sub LegalAddNewMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegalAddNewMenuItem.Click
        AddNewLegal()
    End Sub

    ''' <summary>
    ''' Column order must match the grid's headers. In metes mode Abstract and Survey replace Twp,
    ''' Rge and Sec, so the row has one column fewer, and Sort is always the last column.
    ''' </summary>
    Private Sub InsertLegalInList(ByVal insertedLegal As LegalInfo, ByVal insertIndex As Integer)
        Dim lvwItem As New ListViewItem

        lvwItem.Text = insertedLegal.City
        lvwItem.SubItems.Add(insertedLegal.Subdivision)
        lvwItem.SubItems.Add(insertedLegal.Lot)
        lvwItem.SubItems.Add(insertedLegal.Block)

        If bMetesMode Then
            lvwItem.SubItems.Add(insertedLegal.Abstract)
            lvwItem.SubItems.Add(insertedLegal.Survey)
        Else
            lvwItem.SubItems.Add(insertedLegal.Twp)
            lvwItem.SubItems.Add(insertedLegal.Rge)
            lvwItem.SubItems.Add(insertedLegal.Sec)
        End If

        lvwItem.SubItems.Add(insertedLegal.Legal)
        lvwItem.SubItems.Add(insertedLegal.Custom1)
        lvwItem.SubItems.Add(insertedLegal.Custom2)
        lvwItem.SubItems.Add(insertedLegal.Custom3)
        lvwItem.SubItems.Add(insertedLegal.Notes)
        lvwItem.SubItems.Add(CStr(insertedLegal.Sort))

        lvwItem.Tag = insertedLegal

        lvwLegals.Items.Insert(insertIndex, lvwItem)
    End Sub

    Private Sub HideAllTabs()
        ' Hides every section page; showing the ones a record type needs is left to the caller.
        tabMain.PageVisible = False
        tabFees.PageVisible = False
        tabRelating.PageVisible = False
        tabLegal.PageVisible = False
        tabExtended.PageVisible = False
        tabAssessors.PageVisible = False
        tabCollateral.PageVisible = False
        tabBirth.PageVisible = False
        tabDeath.PageVisible = False
    End Sub

    Private Sub DeathReturnEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeathReturnEditButton.Click
        Dim returnToDia As New frmReturnTo
        Dim res As DialogResult

        ' The dialog edits its own Address; mReturnTo and the label change only when the user
        ' confirms with OK.
        returnToDia.Address = mReturnTo
        returnToDia.Owner = Me

        res = returnToDia.ShowDialog()

        If res = Windows.Forms.DialogResult.OK Then
            mReturnTo = returnToDia.Address

            DeathReturnToLabel.Text = FormatAddress(mReturnTo)
        End If

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        returnToDia.Dispose()
    End Sub

End Class
