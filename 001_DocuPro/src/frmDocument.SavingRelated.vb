' Writes a document form's related-document links and legal descriptions to the database, using a
' connection and transaction supplied by the caller. Both routines follow the same pattern. They
' first run one batched DELETE for rows the user removed. They then walk the list view items,
' whose Tag holds the row data, inserting rows not yet stored and updating stored rows by their
' key. SaveRelated also stamps fully released documents with this document's number, logs each
' release and, when the auto-release option is on, flags their title liens released. SaveLegals
' may first show auto-index prompts and uses the chosen subdivision aliases to fill legals that
' have no subdivision.
Imports CSA.Titles
Imports DocuPro.Import
Imports PureComponents.EntrySet

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

#Region "Variables"

#End Region

#Region "Relationships"
    ''' <summary>
    ''' Saves all the related documents to the database
    ''' </summary>
    ''' <history>
    '''     Created - 08/21/2009 - [V5.5 - B4]
    '''         - Remove/Added references to ArrayLists or object of type lvi and replaced
    '''           with the type it represents (modMain.RelatedDocInfo).
    ''' </history>
    Public Sub SaveRelated(ByVal con As OleDb.OleDbConnection, ByVal tTrans As OleDb.OleDbTransaction)
        Dim nCount As Integer = 0
        Dim cmd As New OleDb.OleDbCommand
        Dim sSQL As String
        Dim item As ListViewItem
        Dim relInfo As modMain.RelatedDocInfo
        ' The option text must equal "yes" exactly, so any other value, including a different
        ' casing, leaves lien auto-release off.
        Dim bAutoRelease As Boolean = GetOption(Options.Keys.AutoReleaseLiens) = "yes"
        Dim sDate As String

        ' The record date picker's displayed text becomes the lien release date, written as a
        ' quoted string.
        sDate = RecordDatePicker.Text
        cmd.Connection = con
        ' Every statement joins the caller's transaction, so a failure lets the caller roll back
        ' the whole save, logged release events included.
        cmd.Transaction = tTrans

        ' Clears the release stamp on every document this one had released, and the loop below
        ' stamps again only rows still flagged FullRelease, so unticking a full release takes
        ' effect; running this after the loop would wipe the fresh stamps.
        If bCanRelease Then 'document should have been offered for release during the save process for form with this data
            sSQL = "UPDATE Documents SET ReleasedBy = '' WHERE ReleasedBy = '" & SQLSafe(DocNumber) & "'"
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
        End If
        If _removedRelated.Count > 0 Then
            sSQL = ""
            For Each nID As Integer In _removedRelated
                ' All deletes travel in one command separated by semicolons: removed IDs 4 and 9
                ' give two DELETE statements in a single ExecuteNonQuery.
                sSQL &= "DELETE FROM RelatedDocs WHERE PrimaryID = " & nID & "; "
            Next
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
            ' Emptying the list keeps a later save from issuing the same deletes again.
            _removedRelated.Clear()
        End If

        ' nCount starts at the number of incoming links and grows by one for each outgoing row
        ' written.
        nCount = lvwRelateFrom.Items.Count
        For Each item In lvwRelateTo.Items
            relInfo = CType(item.Tag, modMain.RelatedDocInfo)

            ' A PrimaryID of -1 or 0 marks a link with no RelatedDocs row yet, so it is inserted;
            ' any other value is the key of the row to update.
            If relInfo.PrimaryID = -1 Or relInfo.PrimaryID = 0 Then
                ' A positive DocID means the related document is in Documents, so only its ID is
                ' stored; otherwise the typed number, book, page and volume/certificate text are
                ' stored.
                If relInfo.DocID > 0 Then
                    sSQL = _
                        "INSERT INTO RelatedDocs " & _
                        "([DocID], [RelatedDocID], [PartialRelease], [FullRelease], [Released], [SortOrder]) " & _
                        "VALUES (" & lDocID & ", " & _
                        relInfo.DocID & ", " & _
                        IIf(relInfo.PartialRelease, "<TRUE />", "<FALSE />") & ", " & _
                        IIf(relInfo.FullRelease, "<TRUE />", "<FALSE />") & ", " & _
                        IIf(relInfo.Released, "<TRUE />", "<FALSE />") & ", " & _
                        relInfo.Sort & ")"

                    ' Flags are embedded as <TRUE /> and <FALSE /> tokens, and the finished text
                    ' passes through SQLCompat before it runs, unlike the batched DELETE above.
                    cmd.CommandText = SQLCompat(sSQL)
                    cmd.ExecuteNonQuery()
                    nCount += 1

                    ' A full release stamps the related document's ReleasedBy with this document's
                    ' number and logs the change against that document inside the same
                    ' transaction.
                    If relInfo.FullRelease Then
                        sSQL = "UPDATE Documents SET ReleasedBy = '" & SQLSafe(DocNumber) & "' WHERE DocID = " & relInfo.DocID
                        cmd.CommandText = SQLCompat(sSQL)
                        cmd.ExecuteNonQuery()

                        LogEvent("Document Modified", "Document released by document #" & DocNumber & ".", EventItemType.Document, relInfo.DocID, con, tTrans)

                        ' With auto-release on, every lien row of the released document is set
                        ' released with the picker's record date.
                        If bAutoRelease Then 'ER 7664 
                            sSQL = "UPDATE TitleLiens SET Released = 1, ReleaseDateTime = '" & SQLSafe(sDate) & "' WHERE DocID = " & relInfo.DocID
                            cmd.CommandText = SQLCompat(sSQL)
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                Else
                    ' Text-only link: no document ID is stored, so the row is found later only by
                    ' the typed values.
                    sSQL = "INSERT INTO RelatedDocs ([DocID], [RelatedDocNumber], [RelatedBook], [RelatedPage], [PartialRelease], [FullRelease], [Released], [SortOrder], RelatedVolCert) VALUES (" & lDocID & ", '" & _
                        SQLSafe(relInfo.DocNumber) & "', '" & SQLSafe(relInfo.Book) & "', '" & SQLSafe(relInfo.Page) & "', " & _
                        IIf(relInfo.PartialRelease, "<TRUE />", "<FALSE />") & ", " & _
                        IIf(relInfo.FullRelease, "<TRUE />", "<FALSE />") & ", " & _
                        IIf(relInfo.Released, "<TRUE />", "<FALSE />") & ", " & _
                        relInfo.Sort & ", '" & SQLSafe(relInfo.VolCert) & "')"
                    cmd.CommandText = SQLCompat(sSQL)
                    cmd.ExecuteNonQuery()
                    nCount += 1
                End If
            Else
                ' Stored row linked to a known document: its typed number, book, page and volume
                ' text columns are left untouched and only the link fields change.
                If relInfo.DocID > 0 Then

                    'Since the end user may change a related doc number. There is the chance that the stored doc number in RelatedDocs table
                    'will be incorrect if they change the primary id to a doc id that is in the RelatedDocs table.
                    sSQL = "UPDATE RelatedDocs SET [DocID] = " & lDocID & _
                           ", [RelatedDocID] = " & relInfo.DocID & _
                           ", [PartialRelease] = " & IIf(relInfo.PartialRelease, "<TRUE />", "<FALSE />") & _
                           ", [FullRelease] = " & IIf(relInfo.FullRelease, "<TRUE />", "<FALSE />") & _
                           ", [Released] = " & IIf(relInfo.Released, "<TRUE />", "<FALSE />") & _
                           ", [SortOrder] = " & relInfo.Sort & _
                           " WHERE PrimaryID = " & relInfo.PrimaryID
                    cmd.CommandText = SQLCompat(sSQL)
                    cmd.ExecuteNonQuery()
                    nCount += 1

                    ' Repeats the release steps used for new links, so each save of a still-full
                    ' release stamps, logs and, with auto-release on, releases the liens again.
                    If relInfo.FullRelease Then
                        sSQL = "UPDATE Documents SET ReleasedBy = '" & SQLSafe(DocNumber) & "' WHERE DocID = " & relInfo.DocID
                        cmd.CommandText = SQLCompat(sSQL)
                        cmd.ExecuteNonQuery()

                        LogEvent("Document Modified", "Document released by document #" & DocNumber & ".", EventItemType.Document, relInfo.DocID, con, tTrans)

                        If bAutoRelease Then 'ER 7664 
                            sSQL = "UPDATE TitleLiens SET Released = 1, ReleaseDateTime = '" & SQLSafe(sDate) & "' WHERE DocID = " & relInfo.DocID
                            cmd.CommandText = SQLCompat(sSQL)
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                Else
                    ' Stored text-only link: every text column is rewritten from the current item.
                    sSQL = "UPDATE RelatedDocs SET [DocID] = " & lDocID & ", " & _
                        "[RelatedDocNumber] = '" & SQLSafe(relInfo.DocNumber) & "', " & _
                        "[RelatedBook] = '" & SQLSafe(relInfo.Book) & "', " & _
                        "[RelatedPage] = '" & SQLSafe(relInfo.Page) & "', " & _
                        "[PartialRelease] = " & IIf(relInfo.PartialRelease, "<TRUE />", "<FALSE />") & ", " & _
                        "[FullRelease] = " & IIf(relInfo.FullRelease, "<TRUE />", "<FALSE />") & ", " & _
                        "[Released] = " & IIf(relInfo.Released, "<TRUE />", "<FALSE />") & ", " & _
                        "[SortOrder] = " & relInfo.Sort & _
                        ", RelatedVolCert = '" & SQLSafe(relInfo.VolCert) & "'" & _
                        " WHERE PrimaryID = " & relInfo.PrimaryID
                    cmd.CommandText = SQLCompat(sSQL)
                    cmd.ExecuteNonQuery()
                    nCount += 1
                End If
            End If
        Next

        ' Called after all rows are written and the removal list has been cleared.
        UpdateRelatedEditStatus()

        cmd.Dispose()
    End Sub
#End Region

#Region "Legals"
    ''' <summary>
    ''' Saves all the legals to the database
    ''' </summary>
    ''' <history>
    '''     Created - 08/21/2009 - [V5.5 - B4]
    '''         - Remove/Added references to ArrayLists or object of type lvi and replaced
    '''           with the type it represents (modMain.LegalInfo).
    '''     ER 6561 - 12/03/2010
    '''         - implimented the auto indexing.
    ''' </history>
    Public Sub SaveLegals(ByVal con As OleDb.OleDbConnection, ByVal tTrans As OleDb.OleDbTransaction)
        ' Starts as an empty dictionary keyed by LegalID, so the lookups below work when no
        ' prompting happens.
        Dim promptSubdivisionResults As Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias) = New Dictionary(Of Integer, SubdivisionAliasPromptForm.SelectedAlias)
        'Tracks if an alias was selected from the format. If none was selected we will not update.
        'This will keep the legal from being cleared out with an update when all they had to do was
        'click OK on the format form.
        If _autoIndexing IsNot Nothing AndAlso _autoIndexing.Count > 0 AndAlso lvwLegals.Items.Count > 0 Then
            If _autoIndexing IsNot Nothing AndAlso _autoIndexing.Count <> 0 Then
                ' Prompts run only when there are auto-index entries and at least one legal; the
                ' result may be Nothing, which every later use checks for.
                promptSubdivisionResults = HandleAutoIndexPrompts(Nothing)
            End If
        End If
        Dim cmd As New OleDb.OleDbCommand
        Dim sSQL As String = ""
        Dim item As ListViewItem

        Dim legalInfo As modMain.LegalInfo
        Dim nID As Integer

        cmd.Connection = con
        cmd.Transaction = tTrans

        If _removedLegals.Count > 0 Then
            For Each nID In _removedLegals
                ' Same batched delete as for related documents, one statement per removed LegalID.
                sSQL &= "DELETE FROM Legals WHERE LegalID = " & nID & "; "
            Next
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
            _removedLegals.Clear()
        End If

        For Each item In lvwLegals.Items
            legalInfo = CType(item.Tag, modMain.LegalInfo)

            ' Only -1 marks a new legal here; any other ID is updated in place.
            If legalInfo.LegalID = -1 Then
                ' Lot, Block and the custom fields are trimmed after escaping, so "  12 " is saved
                ' as "12".
                sSQL = "INSERT INTO Legals ([DocID], [CityID], [SubdivisionID], [Lot], [Block], [Twp], [Rge], [Sec], [AbstractNumber], [SurveyName], [Legal], [LegalCompare], [Custom1], [Custom2], [Custom3], [Notes], [Sort], [Page]) VALUES (" & _
                    lDocID & ", " & _
                    legalInfo.CityID & ", " & _
                    legalInfo.SubdivisionID & ", '" & SQLSafe(legalInfo.Lot).Trim & "', '" & SQLSafe(legalInfo.Block).Trim & "', '" & _
                    SQLSafe(legalInfo.Twp) & "', '" & _
                    SQLSafe(legalInfo.Rge) & "', '" & _
                    SQLSafe(legalInfo.Sec) & "', " & _
                    Val(legalInfo.Abstract) & ", '" & _
                    SQLSafe(legalInfo.Survey) & "', '" & SQLSafe(legalInfo.Legal) & "', " & _
                    legalInfo.LegalCompare & ", '" & _
                    SQLSafe(legalInfo.Custom1).Trim & "', '" & _
                    SQLSafe(legalInfo.Custom2).Trim & "', '" & _
                    SQLSafe(legalInfo.Custom3).Trim & "', '" & _
                    SQLSafe(legalInfo.Notes) & "', " & _
                    legalInfo.Sort & ", " & _
                    legalInfo.Page & ")"
            Else
                '5106 if there is a subdivision alias prompt result for this legal that has a subdivision that is different
                'change the subdivision
                If legalInfo.SubdivisionID = 0 AndAlso promptSubdivisionResults IsNot Nothing AndAlso promptSubdivisionResults.ContainsKey(legalInfo.LegalID) Then
                    ' Applies only when the legal has no subdivision in memory; the chosen alias
                    ' supplies both subdivision and city, and its entry is removed so the pass
                    ' after the loop does not repeat it.
                    Dim aliasSelected As SubdivisionAliasPromptForm.SelectedAlias = promptSubdivisionResults(legalInfo.LegalID)
                    legalInfo.SubdivisionID = aliasSelected.SubdivisionId
                    legalInfo.CityID = promptSubdivisionResults(legalInfo.LegalID).CityId
                    promptSubdivisionResults.Remove(legalInfo.LegalID)
                End If
                sSQL = "UPDATE Legals SET [DocID] = " & lDocID & ", " & _
                    "[CityID] = " & legalInfo.CityID & ", " & _
                    "[SubdivisionID] = " & legalInfo.SubdivisionID & ", " & _
                    "[Lot] = '" & SQLSafe(legalInfo.Lot).Trim & "', " & _
                    "[Block] = '" & SQLSafe(legalInfo.Block).Trim & "', " & _
                    "[Twp] = '" & SQLSafe(legalInfo.Twp) & "', " & _
                    "[Rge] = '" & SQLSafe(legalInfo.Rge) & "', " & _
                    "[Sec] = '" & SQLSafe(legalInfo.Sec) & "', " & _
                    "[AbstractNumber] = " & Val(legalInfo.Abstract) & ", " & _
                    "[SurveyName] = '" & SQLSafe(legalInfo.Survey) & "', " & _
                    "[Legal] = '" & SQLSafe(legalInfo.Legal) & "', " & _
                    "[LegalCompare] = " & legalInfo.LegalCompare & ", " & _
                    "[Custom1] = '" & SQLSafe(legalInfo.Custom1).Trim & "', " & _
                    "[Custom2] = '" & SQLSafe(legalInfo.Custom2).Trim & "', " & _
                    "[Custom3] = '" & SQLSafe(legalInfo.Custom3).Trim & "', " & _
                    "[Notes] = '" & SQLSafe(legalInfo.Notes) & "', " & _
                    "[Sort] = " & legalInfo.Sort & ", " & _
                    "[Page] = " & legalInfo.Page & _
                    " WHERE LegalID = " & legalInfo.LegalID
            End If

            ' Inserts and updates share this single execute per legal.
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
        Next
        ' Leftover entries belong to legals the loop did not fill; each sets only the subdivision,
        ' never the city, and only where the stored value is still 0 or NULL, so a saved
        ' subdivision is kept.
        If promptSubdivisionResults IsNot Nothing AndAlso promptSubdivisionResults.Count > 0 Then
            sSQL = ""
            For Each prompt As KeyValuePair(Of Integer, SubdivisionAliasPromptForm.SelectedAlias) In promptSubdivisionResults
                sSQL &= "UPDATE Legals SET SubdivisionID = " & prompt.Value.SubdivisionId & " WHERE LegalID = " & prompt.Key & " AND (SubdivisionID = 0 OR SubdivisionID IS NULL); "
            Next
            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()
        End If

        ' The command is disposed only when every statement has run without an exception.
        cmd.Dispose()
    End Sub
#End Region
End Class
