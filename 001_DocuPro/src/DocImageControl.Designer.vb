' The document window's image viewer (ImageControl on frmDocument): its tool strip, page
' context menu, image-type header and the viewer itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DocImageControl
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tsImage = New System.Windows.Forms.ToolStrip()
        Me.tsbSelect = New System.Windows.Forms.ToolStripButton()
        Me.tsbRubberband = New System.Windows.Forms.ToolStripButton()
        Me.tsbTextAnn = New System.Windows.Forms.ToolStripButton()
        Me.tsdStamps = New System.Windows.Forms.ToolStripDropDownButton()
        Me.miStampDocNumber = New System.Windows.Forms.ToolStripMenuItem()
        Me.miStampReleased = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbRedact = New System.Windows.Forms.ToolStripButton()
        Me.tssEdit = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCopySelection = New System.Windows.Forms.ToolStripButton()
        Me.tsbCopyText = New System.Windows.Forms.ToolStripButton()
        Me.tssClean = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDeskew = New System.Windows.Forms.ToolStripButton()
        Me.tsbDespeckle = New System.Windows.Forms.ToolStripButton()
        Me.tsbRemoveBorders = New System.Windows.Forms.ToolStripButton()
        Me.tsbRotateLeft = New System.Windows.Forms.ToolStripButton()
        Me.tsbRotateRight = New System.Windows.Forms.ToolStripButton()
        Me.tssPages = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPreviousImage = New System.Windows.Forms.ToolStripButton()
        Me.tstCurrentImage = New System.Windows.Forms.ToolStripTextBox()
        Me.tsbNextImage = New System.Windows.Forms.ToolStripButton()
        Me.tscZoom = New System.Windows.Forms.ToolStripComboBox()
        Me.ImageTypeHeader = New TD.Eyefinder.HeaderControl()
        Me.imgMain = New Atalasoft.Annotate.UI.AnnotateViewer()
        Me.cmImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miImagePopInsertBefore = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopInsertAfter = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopReplace = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopDeleteImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.miImagePopSetType = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsImage.SuspendLayout()
        Me.cmImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsImage
        '
        Me.tsImage.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSelect, Me.tsbRubberband, Me.tsbTextAnn, Me.tsdStamps, Me.tsbRedact, Me.tssEdit, Me.tsbCopySelection, Me.tsbCopyText, Me.tssClean, Me.tsbDeskew, Me.tsbDespeckle, Me.tsbRemoveBorders, Me.tsbRotateLeft, Me.tsbRotateRight, Me.tssPages, Me.tsbPreviousImage, Me.tstCurrentImage, Me.tsbNextImage, Me.tscZoom})
        Me.tsImage.Location = New System.Drawing.Point(0, 0)
        Me.tsImage.Name = "tsImage"
        Me.tsImage.Size = New System.Drawing.Size(584, 25)
        Me.tsImage.TabIndex = 0
        '
        'tool buttons (text only; the icons are placeholders)
        '
        Me.tsbSelect.Name = "tsbSelect"
        Me.tsbSelect.Text = "Select"
        Me.tsbSelect.ToolTipText = "Select and move annotations (Ctrl+Shift+S)"
        Me.tsbRubberband.Name = "tsbRubberband"
        Me.tsbRubberband.Text = "Area"
        Me.tsbRubberband.ToolTipText = "Select an area of the page (Ctrl+Shift+Z)"
        Me.tsbTextAnn.Name = "tsbTextAnn"
        Me.tsbTextAnn.Text = "Text"
        Me.tsbTextAnn.ToolTipText = "Add a text annotation (Ctrl+Shift+A)"
        Me.tsdStamps.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miStampDocNumber, Me.miStampReleased})
        Me.tsdStamps.Name = "tsdStamps"
        Me.tsdStamps.Text = "Stamp"
        Me.miStampDocNumber.Name = "miStampDocNumber"
        Me.miStampDocNumber.Text = "Document Number"
        Me.miStampReleased.Name = "miStampReleased"
        Me.miStampReleased.Text = "Released"
        Me.tsbRedact.Name = "tsbRedact"
        Me.tsbRedact.Text = "Redact"
        Me.tsbRedact.ToolTipText = "Redact an area (Ctrl+Shift+R)"
        Me.tssEdit.Name = "tssEdit"
        Me.tsbCopySelection.Name = "tsbCopySelection"
        Me.tsbCopySelection.Text = "Copy"
        Me.tsbCopySelection.ToolTipText = "Copy the selected area (Ctrl+Shift+C)"
        Me.tsbCopyText.Name = "tsbCopyText"
        Me.tsbCopyText.Text = "Copy Text"
        Me.tsbCopyText.ToolTipText = "Copy the annotation text in the selected area (Ctrl+Shift+X)"
        Me.tssClean.Name = "tssClean"
        Me.tsbDeskew.Name = "tsbDeskew"
        Me.tsbDeskew.Text = "Deskew"
        Me.tsbDeskew.ToolTipText = "Straighten the page (Ctrl+Shift+K)"
        Me.tsbDespeckle.Name = "tsbDespeckle"
        Me.tsbDespeckle.Text = "Despeckle"
        Me.tsbDespeckle.ToolTipText = "Remove specks (Ctrl+Shift+P)"
        Me.tsbRemoveBorders.Name = "tsbRemoveBorders"
        Me.tsbRemoveBorders.Text = "Borders"
        Me.tsbRemoveBorders.ToolTipText = "Remove black borders (Ctrl+Shift+B)"
        Me.tsbRotateLeft.Name = "tsbRotateLeft"
        Me.tsbRotateLeft.Text = "Left"
        Me.tsbRotateLeft.ToolTipText = "Rotate left (Ctrl+Shift+Left)"
        Me.tsbRotateRight.Name = "tsbRotateRight"
        Me.tsbRotateRight.Text = "Right"
        Me.tsbRotateRight.ToolTipText = "Rotate right (Ctrl+Shift+Right)"
        Me.tssPages.Name = "tssPages"
        Me.tsbPreviousImage.Name = "tsbPreviousImage"
        Me.tsbPreviousImage.Text = "<"
        Me.tsbPreviousImage.ToolTipText = "Previous page"
        Me.tstCurrentImage.Name = "tstCurrentImage"
        Me.tstCurrentImage.Size = New System.Drawing.Size(60, 25)
        Me.tstCurrentImage.ToolTipText = "Type a page number and press Enter"
        Me.tsbNextImage.Name = "tsbNextImage"
        Me.tsbNextImage.Text = ">"
        Me.tsbNextImage.ToolTipText = "Next page"
        Me.tscZoom.Name = "tscZoom"
        Me.tscZoom.Size = New System.Drawing.Size(90, 25)
        Me.tscZoom.ToolTipText = "Zoom"
        '
        'ImageTypeHeader
        '
        Me.ImageTypeHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.ImageTypeHeader.Name = "ImageTypeHeader"
        Me.ImageTypeHeader.Size = New System.Drawing.Size(584, 24)
        Me.ImageTypeHeader.TabIndex = 1
        Me.ImageTypeHeader.Visible = False
        '
        'imgMain
        '
        Me.imgMain.ContextMenuStrip = Me.cmImage
        Me.imgMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgMain.Name = "imgMain"
        Me.imgMain.TabIndex = 2
        '
        'cmImage
        '
        Me.cmImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miImagePopInsertBefore, Me.miImagePopInsertAfter, Me.miImagePopReplace, Me.miImagePopDeleteImage, Me.miImagePopSetType})
        Me.cmImage.Name = "cmImage"
        Me.miImagePopInsertBefore.Name = "miImagePopInsertBefore"
        Me.miImagePopInsertBefore.Text = "Insert Before..."
        Me.miImagePopInsertAfter.Name = "miImagePopInsertAfter"
        Me.miImagePopInsertAfter.Text = "Insert After..."
        Me.miImagePopReplace.Name = "miImagePopReplace"
        Me.miImagePopReplace.Text = "Replace..."
        Me.miImagePopDeleteImage.Name = "miImagePopDeleteImage"
        Me.miImagePopDeleteImage.Text = "Delete Page"
        Me.miImagePopSetType.Name = "miImagePopSetType"
        Me.miImagePopSetType.Text = "Image Type"
        '
        'DocImageControl
        '
        Me.Controls.Add(Me.imgMain)
        Me.Controls.Add(Me.ImageTypeHeader)
        Me.Controls.Add(Me.tsImage)
        Me.Name = "DocImageControl"
        Me.Size = New System.Drawing.Size(584, 527)
        Me.tsImage.ResumeLayout(False)
        Me.tsImage.PerformLayout()
        Me.cmImage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents tsImage As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRubberband As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTextAnn As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsdStamps As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents miStampDocNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miStampReleased As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRedact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssEdit As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCopySelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCopyText As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssClean As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDeskew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDespeckle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRemoveBorders As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRotateLeft As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRotateRight As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssPages As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPreviousImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstCurrentImage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbNextImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ImageTypeHeader As TD.Eyefinder.HeaderControl
    Friend WithEvents imgMain As Atalasoft.Annotate.UI.AnnotateViewer
    Friend WithEvents cmImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miImagePopInsertBefore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopInsertAfter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopDeleteImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miImagePopSetType As System.Windows.Forms.ToolStripMenuItem
End Class
