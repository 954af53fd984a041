' Manages the auto-indexing overlay of the document form: it loads stored field entries for a
' document, matches them to form controls, and marks those controls and image regions.
' LoadAutoIndexing builds the _autoIndexing list, then hands off to background/tooltip and
' image-highlight routines. ClearAutoIndexing undoes that work by removing rectangle annotations,
' resetting control colours and tooltips, and detaching focus handlers. The
' _autoIndexingSelections dictionary and the _handlesAdded name list are shared state that these
' routines fill and empty together. ConvertMetesAndRtsValues remaps township/range/section names
' according to the current legal-description mode.
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports System.Linq
Imports System.Windows.Forms
Imports System.Drawing
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports System.ServiceModel
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Annotate
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmDocument
    Inherits DocuproFormTemplate
#Region "Auto Indexing"
#Region "Highlighting Logic"
    ''' <summary>
    ''' Runs when an indexed control loses focus. It turns off focused-row and focused-cell styling
    ''' on both party grids. It then repaints every stored rectangle in half-transparent yellow
    ''' (alpha 128 of 255) and shows it, so all regions return to the same neutral look.
    ''' </summary>
    Private Sub AutoIndex_Deselected()
        pleGrantors.GridView1.OptionsSelection.EnableAppearanceFocusedRow = False
        pleGrantors.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        pleGrantees.GridView1.OptionsSelection.EnableAppearanceFocusedRow = False
        pleGrantees.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False

        For Each annotationList As List(Of Atalasoft.Annotate.UI.RectangleAnnotation) In _autoIndexingSelections.Values
            For Each rectAnnotation As Atalasoft.Annotate.UI.RectangleAnnotation In annotationList
                rectAnnotation.Fill = New AnnotationBrush(Color.FromArgb(128, 255, 255, 0))
                rectAnnotation.Outline = New AnnotationPen(Color.FromArgb(128, 255, 255, 0))
                rectAnnotation.Visible = True
            Next
        Next
    End Sub

    ''' <summary>
    ''' Takes each stored rectangle off the first annotation layer of the main image, then empties
    ''' the dictionary so later highlighting starts from nothing.
    ''' </summary>
    Private Sub ClearHighlights()
        For Each annotationList As List(Of Atalasoft.Annotate.UI.RectangleAnnotation) In _autoIndexingSelections.Values
            For Each rectAnnotation As Atalasoft.Annotate.UI.RectangleAnnotation In annotationList
                ImageControl.imgMain.Annotations.Layers(0).Items.Remove(rectAnnotation)
                rectAnnotation = Nothing
            Next
        Next
        _autoIndexingSelections.Clear()

    End Sub
#End Region
    ''' <summary>
    ''' Reloads only when the flag actually changes, so repeated calls with the same value cost no
    ''' database query. Loading itself exits when the flag is False.
    ''' </summary>
    Public Sub ActivateFromWorkflow(ByVal activatedFromWorkflow As Boolean)
        If Not FromWorkflow = activatedFromWorkflow Then
            FromWorkflow = activatedFromWorkflow
            LoadAutoIndexing(lDocID)
        End If
    End Sub

    ''' <summary>
    ''' Clears image highlights and the loaded entries first, then resets every control that had
    ''' handlers attached.
    ''' </summary>
    Private Sub ClearAutoIndexing()
        ClearHighlights()
        _autoIndexing.Clear()
        ' Iterates a snapshot because RemoveIndexHandler removes each name from _handlesAdded
        ' inside this loop; enumerating the live collection would fail once it changes.
        For Each handle As String In _handlesAdded.ToArray
            Dim targetControl As Control
            ' Find with True also searches nested containers, so controls inside panels or tabs
            ' are reached by name.
            targetControl = Me.Controls.Find(handle, True).FirstOrDefault()
            RemoveIndexHandler(targetControl)
            targetControl.BackColor = Color.White
            autoIndexTooltip.SetToolTip(targetControl, String.Empty)
        Next

        _handlesAdded.Clear()
    End Sub

    ''' <summary>
    ''' Skips any unsaved document (id 0) and any form not opened from a workflow.
    ''' </summary>
    Private Sub LoadAutoIndexing(ByVal docId As Integer)
        If docId = 0 Or Not FromWorkflow Then Exit Sub
        Dim dcContext As New ServerDataDC
        ' Eager-loads locations, prompts and prompt types with each entry, so later highlighting
        ' code reads them without further round trips on this context.
        Dim dataLoader As New DataLoadOptions
        dataLoader.LoadWith(Of AutoIndexFieldEntry)(Function(entry) entry.AutoIndexEntryLocations)
        dataLoader.LoadWith(Of AutoIndexFieldEntry)(Function(entry) entry.AutoIndexPrompts)
        dataLoader.LoadWith(Of AutoIndexPrompt)(Function(prompt) prompt.AutoIndexPromptType)
        dcContext.LoadOptions = dataLoader

        ' The inner join keeps only entries whose FieldName equals a workflow FieldKey. Unmatched
        ' entries are dropped, and an entry matching two workflow fields produces two objects.
        _autoIndexing = (From aife In dcContext.AutoIndexFieldEntries
                        Join wf In dcContext.WorkflowFields On aife.FieldName Equals wf.FieldKey
                        Where aife.DocumentID = docId
                        Select New AutoIndexObject() With {.AutoIndexFieldEntry = aife, .ControlName = wf.ControlName, .ParentControl = wf.ParentControl, .FieldName = wf.FieldName, .IsContainer = wf.IsContainer}).ToList
        AddAutoIndexingBackgroundsAndTooltips(Nothing, Nothing)

        HighlightImage(1, True)
    End Sub
    ''' <summary>
    ''' Arguments are image coordinates. They are multiplied by Zoom to compare against the scroll
    ''' rectangle, whose negated Left/Top give the visible origin.
    ''' </summary>
    Private Sub ScrollToAnnotation(ByVal topMost As Integer, ByVal leftMost As Integer, ByVal bottomMost As Integer, ByVal rightMost As Integer)

        Dim visibleZone As Rectangle = ImageControl.imgMain.ScrollRectangle
        Dim xOffset As Integer = (ImageControl.imgMain.Width / 10)
        Dim yOffset As Integer = (ImageControl.imgMain.Height / 10)
        ' Scrolling happens only when some edge of the box lies outside the view; a box already
        ' fully visible leaves the view where it is.
        If visibleZone.Left * -1 < leftMost * ImageControl.imgMain.Zoom And visibleZone.Top * -1 < topMost * ImageControl.imgMain.Zoom And visibleZone.Left * -1 + ImageControl.imgMain.Width > rightMost * ImageControl.imgMain.Zoom And visibleZone.Top * -1 + ImageControl.imgMain.Height > bottomMost * ImageControl.imgMain.Zoom Then

        Else
            ' Places the box near the top-left with a margin of a tenth of the control size. For
            ' example, a width of 800 gives an xOffset of 80, so leftMost 500 at zoom 1 scrolls to
            ' x = -420.
            ImageControl.imgMain.ScrollPosition = New Point(((leftMost - xOffset) * ImageControl.imgMain.Zoom) * -1, ((topMost - yOffset) * ImageControl.imgMain.Zoom) * -1)
        End If
    End Sub

    ''' <summary>
    ''' Returns the LegalID of the first selected item tagged with LegalInfo. It returns 0 if the
    ''' control is missing, is not a ListView, has no such selection, or that ID is DBNull.
    ''' </summary>
    Private Function GetSelectedParentId(ByVal parentName As String) As Integer
        Dim parentID As Integer = 0
        Dim parentControl As Control = Me.Controls.Find(parentName, True).FirstOrDefault()
        If parentControl Is Nothing Then Return 0
        Dim parentListView As ListView = TryCast(parentControl, ListView)
        If parentListView IsNot Nothing Then
            For Each selectedItem As ListViewItem In parentListView.SelectedItems
                If TypeOf selectedItem.Tag Is LegalInfo Then
                    Dim legalInfo As LegalInfo = selectedItem.Tag
                    If Not IsDBNull(legalInfo.LegalID) Then
                        Dim lInfo As LegalInfo = selectedItem.Tag
                        parentID = lInfo.LegalID
                    End If
                    ' Stops at the first LegalInfo item even when its ID was DBNull, so later
                    ' selections are never consulted.
                    Exit For
                End If
            Next

        End If
        Return parentID
    End Function

    ''' <summary>
    ''' Only "lvwLegals" is handled. It strips colour, tooltip and focus handlers from each
    ''' legal-detail control and hides the subdivision alias icon; any other parent name does
    ''' nothing.
    ''' </summary>
    Private Sub RemoveChildFormatting(ByVal parentName As String)
        Select Case parentName

            Case "lvwLegals"
                cboCity.BackColor = Color.White
                autoIndexTooltip.SetToolTip(cboCity, String.Empty)
                RemoveIndexHandler(cboCity)

                cboSubdiv.BackColor = Color.White
                autoIndexTooltip.SetToolTip(cboSubdiv, String.Empty)
                RemoveIndexHandler(cboSubdiv)

                LegalSubdivisionReadOnlyTextBox.BackColor = Color.White
                autoIndexTooltip.SetToolTip(LegalSubdivisionReadOnlyTextBox, String.Empty)
                RemoveIndexHandler(LegalSubdivisionReadOnlyTextBox)

                LegalCityReadOnlyTextBox.BackColor = Color.White
                autoIndexTooltip.SetToolTip(LegalCityReadOnlyTextBox, String.Empty)
                RemoveIndexHandler(LegalCityReadOnlyTextBox)

                txtLot.BackColor = Color.White
                txtLotEnd.BackColor = Color.White
                autoIndexTooltip.SetToolTip(txtLot, String.Empty)
                autoIndexTooltip.SetToolTip(txtLotEnd, String.Empty)
                RemoveIndexHandler(txtLot)
                RemoveIndexHandler(txtLotEnd)

                txtBlock.BackColor = Color.White
                autoIndexTooltip.SetToolTip(txtBlock, String.Empty)
                RemoveIndexHandler(txtBlock)

                txtTwp.BackColor = Color.White
                txtRge.BackColor = Color.White
                txtSec.BackColor = Color.White
                autoIndexTooltip.SetToolTip(txtTwp, String.Empty)
                autoIndexTooltip.SetToolTip(txtRge, String.Empty)
                autoIndexTooltip.SetToolTip(txtSec, String.Empty)
                RemoveIndexHandler(txtTwp)
                RemoveIndexHandler(txtRge)
                RemoveIndexHandler(txtSec)

                txtLegal.BackColor = Color.White
                txtCustom1.BackColor = Color.White
                txtCustom2.BackColor = Color.White
                txtCustom3.BackColor = Color.White
                RemoveIndexHandler(txtLegal)
                RemoveIndexHandler(txtCustom1)
                RemoveIndexHandler(txtCustom2)
                RemoveIndexHandler(txtCustom3)
                autoIndexTooltip.SetToolTip(txtLegal, String.Empty)
                autoIndexTooltip.SetToolTip(txtCustom1, String.Empty)
                autoIndexTooltip.SetToolTip(txtCustom2, String.Empty)
                autoIndexTooltip.SetToolTip(txtCustom3, String.Empty)

                txtLegalNotes.BackColor = Color.White
                autoIndexTooltip.SetToolTip(txtLegalNotes, String.Empty)
                RemoveIndexHandler(txtLegalNotes)

                autoIndexTooltip.SetToolTip(SubdivisionAliasPictureBox, String.Empty)
                SubdivisionAliasPictureBox.Tag = ""
                SubdivisionAliasPictureBox.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Only ComboBoxes are reset to white; other control types and Nothing pass through unchanged.
    ''' </summary>
    Private Sub RemoveIndexFormatting(ByVal targetObject As Control)
        If targetObject Is Nothing Then Return
        If TypeOf targetObject Is ComboBox Then
            DirectCast(targetObject, ComboBox).BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Detaches both focus handlers and drops the control's name from _handlesAdded, so
    ''' ClearAutoIndexing no longer visits it.
    ''' </summary>
    Private Sub RemoveIndexHandler(ByVal targetObject As Control)
        If targetObject Is Nothing Then Return
        Try
            RemoveHandler targetObject.GotFocus, AddressOf AutoIndex_Selected
            RemoveHandler targetObject.Leave, AddressOf AutoIndex_Deselected
        Catch ex As Exception
            'nothing, no event attached
        End Try

        _handlesAdded.Remove(targetObject.Name)
    End Sub

    ''' <summary>
    ''' Remaps a control name or field label to its counterpart when metes mode or
    ''' section-township-range order is active. For example, with bUseSTR set, "txtRge" becomes
    ''' "txtTwp" and "Legal Range" becomes "Legal Section". With only bMetesMode set, just the
    ''' township entries change: "txtTwp" becomes "txtSec".
    ''' </summary>
    Private Function ConvertMetesAndRtsValues(ByVal originalValue As String) As String
        Select Case originalValue
            Case "txtTwp"
                If bMetesMode Or bUseSTR Then
                    Return "txtSec"
                End If
            Case "Legal Township"
                If bMetesMode Or bUseSTR Then
                    Return "Legal Range"
                End If

            Case "txtRge"
                If bUseSTR Then
                    Return "txtTwp"
                End If
            Case "Legal Range"
                If bUseSTR Then
                    Return "Legal Section"
                End If

            Case "txtSec"
                If bUseSTR Then
                    Return "txtRge"
                End If
            Case "Legal Section"
                If bUseSTR Then
                    Return "Legal Township"
                End If

            Case Else
                Return originalValue
        End Select

        ' Reached when a matched case's mode flag is off, so the value is returned unchanged.
        Return originalValue
    End Function
#End Region


End Class
