' The document window's image viewer (ImageControl on frmDocument): shows the current page with
' its annotations, switches the mouse between panning, selecting, text annotation and redaction,
' copies a selected area, cleans and rotates the page, and asks its form (through events) to change
' pages, scan, delete, save a changed page and set the image type.
Imports System.Drawing
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.ImageProcessing.Document

''' <summary>What a drag on the viewer does.</summary>
Public Enum ImageMode
    ''' <summary>Drag pans the page.</summary>
    Drag
    ''' <summary>Click picks an annotation to move (Delete removes it); drag selects an area.</summary>
    [Select]
    ''' <summary>Drag selects an area to copy.</summary>
    RubberBand
    ''' <summary>The next drag places a text annotation.</summary>
    TextAnnotation
    ''' <summary>The next drag places a redaction.</summary>
    Redact
End Enum

Public Class DocImageControl

    ''' <summary>Name given to redaction rectangles, so that the view mode can find them again.</summary>
    Public Const RedactionName As String = "Redaction"

    Private _mode As ImageMode = ImageMode.Drag
    Private _showTransparentRedactions As Boolean
    Private _transparentRedactionBrush As New AnnotationBrush(Color.FromArgb(128, 0, 0, 128))
    Private _solidRedactionBrush As New AnnotationBrush(Color.Black)
    Private _unlocked As Boolean = True

    ''' <summary>An annotation was added, moved, removed or turned on the current page.</summary>
    Public Event AnnotationsChanged()
    Public Event DeletePage()
    Public Event InsertAfter()
    Public Event InsertBefore()
    Public Event ReplacePage()
    Public Event LoadNextPage()
    Public Event LoadPreviousPage()
    ''' <summary>The user typed a page number into the page box.</summary>
    Public Event LoadPage(page As Integer)
    ''' <summary>Asks the form for the document number stamped by the Document Number stamp.</summary>
    Public Event DocNumberRequest(ByRef docNumber As String)
    ''' <summary>Asks the form for the name stamped by the Released stamp.</summary>
    Public Event ReleasedByRequest(ByRef releasedBy As String)
    ''' <summary>The current page's pixels changed (cleaned or rotated) and should be kept.</summary>
    Public Event SaveTempPage()
    Public Event SetImageType(type As Integer)
    ''' <summary>The current page and its annotations were turned clockwise by rotation degrees.</summary>
    Public Event ImageRotated(rotation As Integer, isRedo As Boolean)

    Public Sub New()
        InitializeComponent()
        imgMain.Annotations.Layers.Add(New LayerAnnotation)
        imgMain.AutoZoom = AutoZoomMode.FitToWidth
        SetImageMode(ImageMode.Drag)
    End Sub

#Region "Properties"

    ''' <summary>Redactions are shown see-through (for users allowed to read under them).</summary>
    Public Property ShowTransparentRedactions As Boolean
        Get
            Return _showTransparentRedactions
        End Get
        Set(value As Boolean)
            _showTransparentRedactions = value
        End Set
    End Property

    Public Property TransparentRedactionBrush As AnnotationBrush
        Get
            Return _transparentRedactionBrush
        End Get
        Set(value As AnnotationBrush)
            _transparentRedactionBrush = value
        End Set
    End Property

    Public Property SolidRedactionBrush As AnnotationBrush
        Get
            Return _solidRedactionBrush
        End Get
        Set(value As AnnotationBrush)
            _solidRedactionBrush = value
        End Set
    End Property

    ''' <summary>The page shown, read from the page box ("3 of 12" gives 3); 0 when none.</summary>
    Public ReadOnly Property CurrentPage As Integer
        Get
            Dim parts = tstCurrentImage.Text.Trim().Split(" "c)
            Return CInt(Val(parts(0)))
        End Get
    End Property

    Public ReadOnly Property Mode As ImageMode
        Get
            Return _mode
        End Get
    End Property

#End Region

#Region "Zoom"

    ''' <summary>Fills the zoom list: the two fitting modes and the percentages of the zoom_rates option.</summary>
    Public Sub LoadZoomRates()
        Dim rates As String = GetOption("zoom_rates")
        If rates = "" Then rates = "25,50,75,100,150,200,400"
        tscZoom.Items.Clear()
        tscZoom.Items.Add("Page Width")
        tscZoom.Items.Add("Whole Page")
        For Each r As String In rates.Split(","c)
            If Val(r) > 0 Then tscZoom.Items.Add(CInt(Val(r)) & "%")
        Next
    End Sub

    ''' <summary>Zooms the viewer as the zoom box says: Page Width, Whole Page or a percentage.</summary>
    Public Sub ZoomImage()
        Dim z As String = tscZoom.Text.Trim()
        Select Case z.Replace(" ", "").ToUpper()
            Case "", "PAGEWIDTH"
                imgMain.AutoZoom = AutoZoomMode.FitToWidth
            Case "WHOLEPAGE"
                imgMain.AutoZoom = AutoZoomMode.BestFitShrinkOnly
            Case Else
                If Val(z) > 0 Then
                    imgMain.AutoZoom = AutoZoomMode.None
                    imgMain.Zoom = Val(z) / 100
                End If
        End Select
    End Sub

    Private Sub tscZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscZoom.SelectedIndexChanged
        ZoomImage()
    End Sub

    Private Sub tscZoom_KeyDown(sender As Object, e As KeyEventArgs) Handles tscZoom.KeyDown
        If e.KeyCode = Keys.Enter Then
            ZoomImage()
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

#Region "Modes and tools"

    ''' <summary>Sets what a drag on the viewer does and checks the matching tool button.</summary>
    Public Sub SetImageMode(mode As ImageMode)
        _mode = mode
        imgMain.Annotations.CancelCreation()
        Select Case mode
            Case ImageMode.Drag
                imgMain.MouseTool = MouseToolType.Pan
            Case Else
                imgMain.MouseTool = MouseToolType.Selection
        End Select
        If mode <> ImageMode.Select AndAlso mode <> ImageMode.RubberBand Then imgMain.Selection = Rectangle.Empty
        tsbSelect.Checked = (mode = ImageMode.Select)
        tsbRubberband.Checked = (mode = ImageMode.RubberBand)
        tsbTextAnn.Checked = (mode = ImageMode.TextAnnotation)
        tsbRedact.Checked = (mode = ImageMode.Redact)
    End Sub

    ''' <summary>Enables the tools that change the page for an unlocked document only.</summary>
    Public Sub UpdateTools(unlocked As Boolean)
        _unlocked = unlocked
        tsbRotateLeft.Enabled = unlocked
        tsbRotateRight.Enabled = unlocked
        tsdStamps.Enabled = unlocked
        miImagePopInsertBefore.Enabled = unlocked
        miImagePopInsertAfter.Enabled = unlocked
        miImagePopReplace.Enabled = unlocked
        miImagePopDeleteImage.Enabled = unlocked
        miImagePopSetType.Enabled = unlocked
        If Not unlocked AndAlso _mode <> ImageMode.RubberBand Then SetImageMode(ImageMode.Drag)
    End Sub

    ''' <summary>A checked tool clicked again goes back to panning.</summary>
    Private Sub ToggleMode(mode As ImageMode)
        SetImageMode(If(_mode = mode, ImageMode.Drag, mode))
    End Sub

    Private Sub tsbSelect_Click(sender As Object, e As EventArgs) Handles tsbSelect.Click
        ToggleMode(ImageMode.Select)
    End Sub

    Private Sub tsbRubberband_Click(sender As Object, e As EventArgs) Handles tsbRubberband.Click
        ToggleMode(ImageMode.RubberBand)
    End Sub

    Private Sub tsbTextAnn_Click(sender As Object, e As EventArgs) Handles tsbTextAnn.Click
        If imgMain.Image Is Nothing Then Return
        Dim text As String = InputBox("Annotation text:", "Text Annotation")
        If text = "" Then Return
        PlaceText(text)
    End Sub

    Private Sub miStampDocNumber_Click(sender As Object, e As EventArgs) Handles miStampDocNumber.Click
        Dim docNumber As String = ""
        RaiseEvent DocNumberRequest(docNumber)
        If imgMain.Image IsNot Nothing AndAlso docNumber <> "" Then PlaceText("Doc # " & docNumber)
    End Sub

    Private Sub miStampReleased_Click(sender As Object, e As EventArgs) Handles miStampReleased.Click
        Dim releasedBy As String = ""
        RaiseEvent ReleasedByRequest(releasedBy)
        If imgMain.Image Is Nothing Then Return
        Dim text As String = "RELEASED " & Format(Now, "Short Date")
        If releasedBy <> "" Then text &= " by " & releasedBy
        PlaceText(text)
    End Sub

    ''' <summary>The next drag (or click) on the page places the text.</summary>
    Private Sub PlaceText(text As String)
        SetImageMode(ImageMode.TextAnnotation)
        Dim size As Single = Math.Max(12, CSng(imgMain.Image.Resolution.Y) / 6)
        Dim ann As New TextAnnotation(text) With {
            .Font = New Font("Arial", size, FontStyle.Bold, GraphicsUnit.Pixel),
            .FontBrush = New AnnotationBrush(Color.Red)}
        imgMain.Annotations.CreateAnnotation(ann)
    End Sub

    Private Sub tsbRedact_Click(sender As Object, e As EventArgs) Handles tsbRedact.Click
        If _mode = ImageMode.Redact Then
            SetImageMode(ImageMode.Drag)
            Return
        End If
        If imgMain.Image Is Nothing Then Return
        SetImageMode(ImageMode.Redact)
        Dim brush As AnnotationBrush = If(_showTransparentRedactions, _transparentRedactionBrush, _solidRedactionBrush)
        Dim ann As New RectangleAnnotation(RectangleF.Empty, New AnnotationBrush(brush.Color), Nothing) With {.Name = RedactionName}
        imgMain.Annotations.CreateAnnotation(ann)
    End Sub

    ''' <summary>Shows every redaction of the page see-through or solid; saving always wants solid.</summary>
    Public Sub SetRedactionViewMode(transparent As Boolean)
        Dim brush As AnnotationBrush = If(transparent, _transparentRedactionBrush, _solidRedactionBrush)
        For Each layer As LayerAnnotation In imgMain.Annotations.Layers
            For Each item As AnnotationUI In layer.Items
                If item.Name = RedactionName AndAlso TypeOf item Is RectangleAnnotation Then
                    CType(item, RectangleAnnotation).Fill = New AnnotationBrush(brush.Color)
                End If
            Next
        Next
        imgMain.Invalidate()
    End Sub

    Private Sub imgMain_AnnotationCreated(sender As Object, e As AnnotationEventArgs) Handles imgMain.AnnotationCreated
        ' A placed annotation ends its tool; the user picks it again for the next one.
        SetImageMode(ImageMode.Drag)
        RaiseEvent AnnotationsChanged()
    End Sub

    Private Sub imgMain_AnnotationMoved(sender As Object, e As AnnotationEventArgs) Handles imgMain.AnnotationMoved
        RaiseEvent AnnotationsChanged()
    End Sub

    Private Sub imgMain_AnnotationDeleted(sender As Object, e As AnnotationEventArgs) Handles imgMain.AnnotationDeleted
        RaiseEvent AnnotationsChanged()
    End Sub

#End Region

#Region "Copy"

    ''' <summary>The selected area, or the whole page when nothing is selected.</summary>
    Private Function SelectedArea() As Rectangle
        Dim img = imgMain.Image
        Dim r As Rectangle = imgMain.Selection
        Dim page As New Rectangle(0, 0, img.Width, img.Height)
        If r.IsEmpty Then Return page
        r.Intersect(page)
        Return r
    End Function

    Private Sub tsbCopySelection_Click(sender As Object, e As EventArgs) Handles tsbCopySelection.Click
        If imgMain.Image Is Nothing Then Return
        Dim r = SelectedArea()
        If r.Width < 1 OrElse r.Height < 1 Then Return
        Using page As Bitmap = imgMain.Image.ToBitmap()
            Using part As New Bitmap(r.Width, r.Height)
                Using g = Graphics.FromImage(part)
                    g.DrawImage(page, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
                End Using
                Clipboard.SetImage(part)
            End Using
        End Using
    End Sub

    ''' <summary>Copies the text of the text annotations inside the selected area.</summary>
    Private Sub tsbCopyText_Click(sender As Object, e As EventArgs) Handles tsbCopyText.Click
        If imgMain.Image Is Nothing Then Return
        Dim r As RectangleF = SelectedArea()
        Dim lines As New List(Of String)
        For Each a As AnnotationUI In imgMain.Annotations.AllItems()
            If TypeOf a Is TextAnnotation AndAlso (a.Selected OrElse r.IntersectsWith(a.Bounds)) Then
                lines.Add(CType(a, TextAnnotation).Text)
            End If
        Next
        If lines.Count = 0 Then
            MessageBox.Show("There is no text in the selected area.", "Copy Text", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Clipboard.SetText(String.Join(Environment.NewLine, lines))
        End If
    End Sub

#End Region

#Region "Page commands"

    ''' <summary>Runs a cleaning command on the page and asks the form to keep the result.</summary>
    Private Sub CleanPage(command As Atalasoft.Imaging.ImageProcessing.ImageCommand)
        If imgMain.Image Is Nothing Then Return
        Cursor = Cursors.WaitCursor
        Try
            imgMain.ApplyCommand(command)
        Finally
            Cursor = Cursors.Default
        End Try
        RaiseEvent SaveTempPage()
    End Sub

    Private Sub tsbDeskew_Click(sender As Object, e As EventArgs) Handles tsbDeskew.Click
        CleanPage(New DeskewCommand())
    End Sub

    Private Sub tsbDespeckle_Click(sender As Object, e As EventArgs) Handles tsbDespeckle.Click
        CleanPage(New DespeckleCommand())
    End Sub

    Private Sub tsbRemoveBorders_Click(sender As Object, e As EventArgs) Handles tsbRemoveBorders.Click
        CleanPage(New BorderRemovalCommand())
    End Sub

    ''' <summary>
    ''' Turns the page and its annotations clockwise by 90, 180 or 270 degrees, tells the form
    ''' (ImageRotated, so it can turn what it drew on the page) and asks it to keep the page.
    ''' </summary>
    Public Sub RotateImage(rotation As Integer)
        rotation = ((rotation Mod 360) + 360) Mod 360
        If imgMain.Image Is Nothing OrElse rotation = 0 Then Return
        imgMain.RotateDocument(CType(rotation, DocumentRotation))
        RaiseEvent ImageRotated(rotation, False)
        RaiseEvent SaveTempPage()
        If imgMain.Annotations.AllItems().Any() Then RaiseEvent AnnotationsChanged()
    End Sub

    Private Sub tsbRotateLeft_Click(sender As Object, e As EventArgs) Handles tsbRotateLeft.Click
        RotateImage(270)
    End Sub

    Private Sub tsbRotateRight_Click(sender As Object, e As EventArgs) Handles tsbRotateRight.Click
        RotateImage(90)
    End Sub

#End Region

#Region "Pages"

    Private Sub tsbNextImage_Click(sender As Object, e As EventArgs) Handles tsbNextImage.Click
        RaiseEvent LoadNextPage()
    End Sub

    Private Sub tsbPreviousImage_Click(sender As Object, e As EventArgs) Handles tsbPreviousImage.Click
        RaiseEvent LoadPreviousPage()
    End Sub

    Private Sub tstCurrentImage_KeyDown(sender As Object, e As KeyEventArgs) Handles tstCurrentImage.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            RaiseEvent LoadPage(CInt(Val(tstCurrentImage.Text.Trim())))
        End If
    End Sub

    Private Sub tstCurrentImage_Enter(sender As Object, e As EventArgs) Handles tstCurrentImage.Enter
        tstCurrentImage.SelectAll()
    End Sub

    Private Sub cmImage_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmImage.Opening
        ' With no page shown only inserting makes sense.
        Dim hasPage As Boolean = imgMain.Image IsNot Nothing
        If Not hasPage Then
            miImagePopReplace.Enabled = False
            miImagePopDeleteImage.Enabled = False
            miImagePopSetType.Enabled = False
        End If
    End Sub

    Private Sub miImagePopInsertBefore_Click(sender As Object, e As EventArgs) Handles miImagePopInsertBefore.Click
        RaiseEvent InsertBefore()
    End Sub

    Private Sub miImagePopInsertAfter_Click(sender As Object, e As EventArgs) Handles miImagePopInsertAfter.Click
        RaiseEvent InsertAfter()
    End Sub

    Private Sub miImagePopReplace_Click(sender As Object, e As EventArgs) Handles miImagePopReplace.Click
        RaiseEvent ReplacePage()
    End Sub

    Private Sub miImagePopDeleteImage_Click(sender As Object, e As EventArgs) Handles miImagePopDeleteImage.Click
        If MessageBox.Show("Delete this page from the document?", "Delete Page", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            RaiseEvent DeletePage()
        End If
    End Sub

    Private Sub miImagePopSetType_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles miImagePopSetType.DropDownItemClicked
        RaiseEvent SetImageType(CInt(Val(e.ClickedItem.Tag & "")))
    End Sub

#End Region

End Class
