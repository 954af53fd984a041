' Fills the open title from the current user's most recent title or liens, and writes the title's
' return-to address and document links to the server data context. The key handler sends Ctrl+plus
' presses to CopyFromPrevious by the prefix of the control's name, and the lien methods add to or
' overwrite _title.TitleLiens. UpdateDoc reads _title, so copied values reach stored documents
' only if it runs after the copies.
Imports CSA.Titles.Domain
Imports CSA.Titles.Data

Partial Public Class TitleForm
    Inherits DocuproFormTemplate

#Region "Fields"

#End Region

#Region "Documents"

    ''' <summary>
    ''' Copies the return-to address onto each document matching _title.DocID, then queues relation
    ''' rows: one to the prior title and one from each lien document back to this document. Nothing
    ''' is written until the final SubmitChanges, so an exception midway leaves stored data
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateDoc()
        Dim dc As New ServerDataDC
        Dim docs = From d In dc.Documents Where d.DocID = _title.DocID
        For Each doc In docs
            doc.ReturnTo = _title.ReturnToName
            doc.ReturnAdd1 = _title.ReturnToAddress1
            doc.ReturnAdd2 = _title.ReturnToAddress2
            doc.ReturnCity = _title.ReturnToCity
            doc.ReturnState = _title.ReturnToState
            doc.ReturnZip = _title.ReturnToZip
            ' Relations sourced from this document, used to skip the prior-title link when one
            ' with the same number exists.
            Dim relatedFrom = From rd In dc.RelatedDocs Where rd.DocID = doc.DocID
            ' Stripping "MSO" means a prior number of just "MSO" adds no link, while "MSO123"
            ' leaves "123" and passes; the option must equal "yes" exactly.
            If _title.PriorTitleNumber.Replace("MSO", "") <> "" AndAlso GetOption(CSA.Titles.Options.Keys.IndexPriorTitle) = "yes" AndAlso Not relatedFrom.Where(Function(ed) ed.RelatedDocNumber = _title.PriorTitleNumber).Any Then
                Dim priorDocs = From d In dc.Documents Where d.DocNumber = _title.PriorTitleNumber
                ' Next sort order: existing orders 1, 2, 3 give Max 3 and a new order of 4; with
                ' no relations Max has no value and the order starts at 1.
                Dim sortOrder = (From rd In dc.RelatedDocs Where rd.DocID = doc.DocID Select rdSortOrder = rd.SortOrder).Max
                If Not sortOrder.HasValue Then
                    sortOrder = 1
                Else
                    sortOrder += 1
                End If
                ' With no document carrying the prior number, the link is still inserted with
                ' RelatedDocID 0, identified only by the number.
                Dim priorDocID As Integer = 0
                If priorDocs.Any Then
                    priorDocID = priorDocs.First.DocID
                End If
                Dim priorRelated As New RelatedDoc With {
                    .DocID = doc.DocID,
                    .RelatedDocID = priorDocID,
                    .RelatedDocNumber = _title.PriorTitleNumber,
                    .RelationID = 0,
                    .RelatedBook = "",
                    .RelatedPage = "",
                    .PartialRelease = False,
                    .FullRelease = False,
                    .Released = False,
                    .SortOrder = sortOrder}
                dc.RelatedDocs.InsertOnSubmit(priorRelated)
                sortOrder += 1
            End If
            ' Relations already pointing at this document; a lien document linked here before is
            ' skipped, so repeated runs add no duplicate.
            Dim relatedTo = From rd In dc.RelatedDocs Where rd.RelatedDocID = doc.DocID
            For Each lien In _title.Liens
                If GetOption(CSA.Titles.Options.Keys.IndexLienDocument) = "yes" Then
                    Dim lienDocs = From d In dc.Documents Where d.DocID = lien.DocID
                    For Each lienDoc In lienDocs
                        If Not relatedTo.Where(Function(ed) ed.DocID = lienDoc.DocID).Any Then
                            ' Counted over the lien document's own relations, since the new row
                            ' belongs to the lien document.
                            Dim lienSortOrder = (From rd In dc.RelatedDocs Where rd.DocID = lienDoc.DocID Select rd.SortOrder).Max
                            If Not lienSortOrder.HasValue Then
                                lienSortOrder = 1
                            Else
                                lienSortOrder += 1
                            End If
                            ' Reverse direction from the prior-title link: the lien document is
                            ' the source and this document the target.
                            Dim lienRelated As New RelatedDoc With {
                                .DocID = lienDoc.DocID,
                                .RelatedDocID = doc.DocID,
                                .RelatedDocNumber = doc.DocNumber,
                                .RelationID = 0,
                                .RelatedBook = "",
                                .RelatedPage = "",
                                .PartialRelease = False,
                                .FullRelease = False,
                                .Released = False,
                                .SortOrder = lienSortOrder}
                            dc.RelatedDocs.InsertOnSubmit(lienRelated)
                        End If
                    Next
                End If
            Next
        Next
        dc.SubmitChanges()
    End Sub

#End Region

#Region "Numeric Text Boxes"

    Private Sub CopyTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' And binds tighter than Or, so both the main-keyboard plus key and the keypad plus
        ' require Ctrl.
        If e.Control And e.KeyCode = Keys.Oemplus Or e.Control And e.KeyCode = Keys.Add Then
            Try
                Dim controlName = DirectCast(sender, Control).Name
                ' A name matching no prefix does nothing.
                If controlName.StartsWith("Owner") Then
                    CopyFromPrevious("owner")
                ElseIf controlName.StartsWith("Seller") Then
                    CopyFromPrevious("seller")
                ElseIf controlName.StartsWith("Trust") Then
                    CopyFromPrevious("trust")
                ElseIf controlName.StartsWith("Return") Then
                    CopyFromPrevious("return")
                End If
            Catch ex As Exception
                ' Any exception while copying is swallowed and signalled only by a beep.
                Beep()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The previous title is fetched on every call, even when elementGroup matches no case. Each
    ''' group is overwritten whole, so blank previous values clear the current ones.
    ''' </summary>
    Private Sub CopyFromPrevious(ByVal elementGroup As String)
        Dim previousTitle = _repo.Titles.GetMostRecentTitle(CInt(CurrentUser.UserID))
        Select Case elementGroup
            Case "owner"
                _title.OwnerName = previousTitle.OwnerName
                _title.OwnerName2 = previousTitle.OwnerName2
                _title.OwnerAddress1 = previousTitle.OwnerAddress1
                _title.OwnerAddress2 = previousTitle.OwnerAddress2
                _title.OwnerCity = previousTitle.OwnerCity
                _title.OwnerState = previousTitle.OwnerState
                _title.OwnerZip = previousTitle.OwnerZip
            Case "seller"
                _title.SellerName = previousTitle.SellerName
                _title.SellerName2 = previousTitle.SellerName2
                _title.SellerAddress1 = previousTitle.SellerAddress1
                _title.SellerAddress2 = previousTitle.SellerAddress2
                _title.SellerCity = previousTitle.SellerCity
                _title.SellerState = previousTitle.SellerState
                _title.SellerZip = previousTitle.SellerZip
                _title.SellerCustomerId = previousTitle.SellerCustomerId
                ' Runs only after every seller field, including the customer id, is assigned.
                LoadSeller()
            Case "trust"
                _title.Trust1 = previousTitle.Trust1
                _title.Trust2 = previousTitle.Trust2
                _title.Trust3 = previousTitle.Trust3
                _title.Trust4 = previousTitle.Trust4
            Case "return"
                _title.ReturnToName = previousTitle.ReturnToName
                ' LongReturn takes the previous ReturnToName, not a previous LongReturn.
                _title.LongReturn = previousTitle.ReturnToName
                _title.ReturnToAddress1 = previousTitle.ReturnToAddress1
                _title.ReturnToAddress2 = previousTitle.ReturnToAddress2
                _title.ReturnToAddress3 = previousTitle.ReturnToAddress3
                _title.ReturnToCity = previousTitle.ReturnToCity
                _title.ReturnToState = previousTitle.ReturnToState
                _title.ReturnToZip = previousTitle.ReturnToZip
                _title.ReturnToPhone = previousTitle.ReturnToPhone
                _title.ReturnToCustomerId = previousTitle.ReturnToCustomerId
                ' Called after all return-to fields, the phone and customer id are set.
                LoadReturnTo()
        End Select
    End Sub

#End Region

#Region "Liens"

    ''' <summary>
    ''' Appends copies of the user's most recent liens, keeping existing liens; does nothing when
    ''' there are none.
    ''' </summary>
    Private Sub CopyPreviousLiens()
        Dim lienCount = LienRepeater.ItemCount
        Dim previousLiens = _repo.Titles.GetMostRecentLiens(CInt(CurrentUser.UserID))
        If Not previousLiens.Any Then
            Exit Sub
        End If
        For Each previousLien As TitleLien In previousLiens
            ' New TitleLien objects keep the previous DocID but are separate entries.
            Dim newLine = New TitleLien
            With newLine
                newLine.DocID = previousLien.DocID
                newLine.Amount = previousLien.Amount
                newLine.LienHolder = previousLien.LienHolder
                ' A missing NumberOfTitles becomes 0.
                newLine.NumberOfTitles = If(previousLien.NumberOfTitles, 0)
                newLine.Pages = previousLien.Pages
                newLine.Line1 = previousLien.Line1
                newLine.Line2 = previousLien.Line2
                newLine.Line3 = previousLien.Line3
                newLine.Line4 = previousLien.Line4
                newLine.Notes = previousLien.Notes
                newLine.Released = previousLien.Released
                newLine.ReleaseDateTime = previousLien.ReleaseDateTime
                newLine.RecreateDocument = False
                newLine.CopiedLien = True
            End With
            _title.TitleLiens.Add(newLine)
        Next
    End Sub

    ''' <summary>
    ''' Replaces only the four text lines of the lien selected in LienRepeater; CurrentItemIndex
    ''' must be a valid index into _title.TitleLiens.
    ''' </summary>
    Private Sub CopyPreviousLienLines()
        Dim previousLien = _repo.Liens.GetMostRecentLien(CInt(CurrentUser.UserID))
        If previousLien Is Nothing Then Exit Sub
        _title.TitleLiens(LienRepeater.CurrentItemIndex).Line1 = previousLien.Line1
        _title.TitleLiens(LienRepeater.CurrentItemIndex).Line2 = previousLien.Line2
        _title.TitleLiens(LienRepeater.CurrentItemIndex).Line3 = previousLien.Line3
        _title.TitleLiens(LienRepeater.CurrentItemIndex).Line4 = previousLien.Line4
    End Sub

#End Region

End Class
