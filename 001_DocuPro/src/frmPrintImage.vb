' The document window's print dialog: prints all pages, the selected page or a range to a printer
' of this machine, one page per sheet fitted to the margins. Redactions are always printed solid;
' other annotations only when asked. With the user's TrackPrinting flag each printed page is logged
' in UserPrints.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging

''' <summary>
''' Load reads _Images, SelectedPage and ShowAnnotations into the controls, so they must be set
''' before the form is shown; changing them later does not reach the controls. PagesToPrint,
''' CreatePrintDocument, PrintOnePage and PageImage then run in that order when Print is clicked.
''' </summary>
Public Class frmPrintImage
    Inherits System.Windows.Forms.Form

    ''' <summary>The document's pages that may be printed (deleted pages are left out by the caller).</summary>
    Friend _Images As New List(Of ImageInfo)
    ''' <summary>
    ''' DocForm supplies the document number for the job name and the log, the on-screen page's
    ''' unsaved annotations, and the DocID for UserPrints. When it is Nothing, every page takes its
    ''' annotations from its file and LogPrints writes nothing.
    ''' </summary>
    Public Property DocForm As frmDocument
    ''' <summary>One-based page selected in the thumbnails, or 0.</summary>
    Public Property SelectedPage As Integer
    ''' <summary>
    ''' Only the starting state of chkAnnotations; PageImage reads the check box, so this property
    ''' has no effect after Load.
    ''' </summary>
    Public Property ShowAnnotations As Boolean

    Friend WithEvents optAll As RadioButton
    Friend WithEvents optSelected As RadioButton
    Friend WithEvents optRange As RadioButton
    Friend WithEvents numFrom As NumericUpDown
    Friend WithEvents numTo As NumericUpDown
    Friend WithEvents chkAnnotations As CheckBox
    Friend WithEvents chkExtra As CheckBox
    Friend WithEvents cboPrinter As ComboBox
    Friend WithEvents numCopies As NumericUpDown
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnCancel As Button

    ''' <summary>
    ''' CreatePrintDocument rebuilds _queue, and PrintOnePage reads it. _next is the index of the
    ''' next queue entry to print, and BeginPrint resets it to 0 so each run starts at the first
    ''' page.
    ''' </summary>
    Private _queue As List(Of ImageInfo)
    Private _next As Integer

    Public Sub New()
        Text = "Print Images"
        Name = "frmPrintImage"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(360, 250)
        optAll = New RadioButton With {.Text = "&All pages", .Location = New Point(14, 12), .AutoSize = True, .Checked = True}
        optSelected = New RadioButton With {.Text = "&Selected page", .Location = New Point(14, 36), .AutoSize = True}
        optRange = New RadioButton With {.Text = "Pa&ges", .Location = New Point(14, 60), .AutoSize = True}
        ' The maximum starts at 1; Load raises both maxima to the highest page number before
        ' setting the values, since a value above Maximum would throw.
        numFrom = New NumericUpDown With {.Location = New Point(90, 58), .Width = 56, .Minimum = 1, .Maximum = 1}
        Dim lblTo As New Label With {.Text = "to", .Location = New Point(152, 62), .AutoSize = True}
        numTo = New NumericUpDown With {.Location = New Point(174, 58), .Width = 56, .Minimum = 1, .Maximum = 1}
        chkAnnotations = New CheckBox With {.Text = "Print a&nnotations", .Location = New Point(14, 92), .AutoSize = True}
        chkExtra = New CheckBox With {.Text = "Include non-document &pages", .Location = New Point(14, 116), .AutoSize = True, .Checked = True}
        Dim lblPrinter As New Label With {.Text = "P&rinter:", .Location = New Point(14, 150), .AutoSize = True}
        cboPrinter = New ComboBox With {.Location = New Point(80, 146), .Width = 266, .DropDownStyle = ComboBoxStyle.DropDownList}
        Dim lblCopies As New Label With {.Text = "&Copies:", .Location = New Point(14, 180), .AutoSize = True}
        numCopies = New NumericUpDown With {.Location = New Point(80, 176), .Width = 56, .Minimum = 1, .Maximum = 99, .Value = 1}
        btnPrint = New Button With {.Text = "Print", .Location = New Point(184, 214), .Size = New Size(76, 26)}
        btnCancel = New Button With {.Text = "Cancel", .Location = New Point(270, 214), .Size = New Size(76, 26), .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {optAll, optSelected, optRange, numFrom, lblTo, numTo, chkAnnotations, chkExtra, lblPrinter, cboPrinter, lblCopies, numCopies, btnPrint, btnCancel})
        AcceptButton = btnPrint
        CancelButton = btnCancel
    End Sub

    Private Sub frmPrintImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The up-downs run over page numbers, not a count of pages. Pages numbered 1, 2 and 5 give
        ' 5, and an empty list gives 1.
        Dim last As Integer = Math.Max(1, If(_Images.Count = 0, 1, _Images.Max(Function(i) i.PageNumber)))
        numFrom.Maximum = last : numTo.Maximum = last
        numFrom.Value = 1 : numTo.Value = last
        ' With no selected page the option stays disabled, so PagesToPrint never filters on page
        ' 0.
        optSelected.Enabled = SelectedPage > 0
        If SelectedPage > 0 Then optSelected.Text = "&Selected page (" & SelectedPage & ")"
        chkAnnotations.Checked = ShowAnnotations
        ' The machine's default printer comes from a fresh PrinterSettings and is preselected when
        ' installed; otherwise the first installed printer is chosen.
        Dim defaultPrinter As String = New PrinterSettings().PrinterName
        For Each p As String In PrinterSettings.InstalledPrinters
            cboPrinter.Items.Add(p)
        Next
        If cboPrinter.Items.Count > 0 Then
            cboPrinter.SelectedItem = If(cboPrinter.Items.Contains(defaultPrinter), defaultPrinter, cboPrinter.Items(0))
        End If
        ' Print stays disabled when there are no pages or no installed printers, so btnPrint_Click
        ' never builds a job in either case.
        btnPrint.Enabled = _Images.Count > 0 AndAlso cboPrinter.Items.Count > 0
    End Sub

    ''' <summary>
    ''' Changing either bound selects the range option, so a typed range is used without clicking
    ''' its radio button.
    ''' </summary>
    Private Sub numFrom_ValueChanged(sender As Object, e As EventArgs) Handles numFrom.ValueChanged, numTo.ValueChanged
        optRange.Checked = True
    End Sub

    ''' <summary>The pages the choices on the form select, in page order.</summary>
    Friend Function PagesToPrint() As List(Of ImageInfo)
        ' The filters stack: non-document pages go first when unchecked, then the selected page or
        ' the range narrows the rest, and All pages keeps what is left.
        Dim pages As IEnumerable(Of ImageInfo) = _Images
        If Not chkExtra.Checked Then pages = pages.Where(Function(i) Not i.IsExtra)
        If optSelected.Checked Then
            pages = pages.Where(Function(i) i.PageNumber = SelectedPage)
        ElseIf optRange.Checked Then
            ' Reversed bounds are swapped. From 7 to 3 keeps pages 3 through 7, both ends
            ' included.
            Dim a = CInt(Math.Min(numFrom.Value, numTo.Value)), b = CInt(Math.Max(numFrom.Value, numTo.Value))
            pages = pages.Where(Function(i) i.PageNumber >= a AndAlso i.PageNumber <= b)
        End If
        ' Sorting by PageNumber makes the job print in page order whatever the order of _Images.
        Return pages.OrderBy(Function(i) i.PageNumber).ToList()
    End Function

    ''' <summary>A print job for the chosen pages on the chosen printer.</summary>
    Friend Function CreatePrintDocument() As PrintDocument
        ' _queue is set here and read by btnPrint_Click and PrintOnePage, so this must run before
        ' the job prints.
        _queue = PagesToPrint()
        Dim doc As New PrintDocument()
        doc.DocumentName = "Document " & If(DocForm Is Nothing, "", DocForm.txtDocID.Text)
        If cboPrinter.SelectedItem IsNot Nothing Then doc.PrinterSettings.PrinterName = CStr(cboPrinter.SelectedItem)
        ' numCopies is capped at 99, so the CShort conversion cannot overflow.
        doc.PrinterSettings.Copies = CShort(numCopies.Value)
        ' BeginPrint fires at the start of every Print call, so _next restarts at the first queued
        ' page each time.
        AddHandler doc.BeginPrint, Sub(s, ev) _next = 0
        AddHandler doc.PrintPage, AddressOf PrintOnePage
        Return doc
    End Function

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim doc = CreatePrintDocument()
        ' The count comes from the current choices. A selection that matches nothing, such as a
        ' range holding only non-document pages with that box cleared, prints and logs nothing.
        If _queue.Count = 0 Then
            MessageBox.Show("No pages match the choices.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Cursor = Cursors.WaitCursor
        Try
            ' LogPrints runs only after Print returns without an exception, so a failed job is not
            ' logged.
            doc.Print()
            LogPrints(_queue)
        Catch ex As Exception
            ' On failure the dialog stays open with no result set, so the user can change the
            ' choices and try again.
            Cursor = Cursors.Default
            MessageBox.Show("Printing failed: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            doc.Dispose()
        End Try
        Cursor = Cursors.Default
        ' Setting DialogResult closes the modal dialog and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub PrintOnePage(sender As Object, e As PrintPageEventArgs)
        ' Guards an empty queue, so the job ends without drawing anything.
        If _next >= _queue.Count Then e.HasMorePages = False : Return
        Dim info = _queue(_next)
        _next += 1
        ' A missing image file yields Nothing. That sheet comes out blank but still uses up its
        ' place in the queue.
        Using img = PageImage(info)
            If img IsNot Nothing Then
                ' Page units are hundredths of an inch; the page is fitted inside the margins.
                Dim w = CSng(img.Width / Math.Max(1, img.Resolution.X) * 100), h = CSng(img.Height / Math.Max(1, img.Resolution.Y) * 100)
                Dim area As RectangleF = e.MarginBounds
                ' The scale is capped at 1, so pages are shrunk to fit but never enlarged. For
                ' example, 1700x2800 pixels at 200 dpi is 850x1400 hundredths; in a 650x900 margin
                ' area s = min(650/850, 900/1400) = 0.643, giving about 546x900.
                Dim s = Math.Min(1.0F, Math.Min(area.Width / w, area.Height / h))
                w *= s : h *= s
                Using bmp = img.ToBitmap()
                    ' Half the leftover width and height is added on each side, which centres the
                    ' page inside the margins.
                    e.Graphics.DrawImage(bmp, area.X + (area.Width - w) / 2, area.Y + (area.Height - h) / 2, w, h)
                End Using
            End If
        End Using
        ' HasMorePages stays true while entries remain, so PrintPage fires again for the next
        ' index.
        e.HasMorePages = _next < _queue.Count
    End Sub

    ''' <summary>The page as it should print: redactions burned in, other annotations if chosen.</summary>
    Friend Function PageImage(info As ImageInfo) As AtalaImage
        ' Returns Nothing for a missing file; PrintOnePage then leaves that sheet blank.
        If Not File.Exists(info.ImagePath) Then Return Nothing
        Dim img As New AtalaImage(info.ImagePath)
        Dim data As Byte() = Nothing
        ' Only the page currently on screen, and only while an image is loaded there, takes its
        ' annotations from the viewer. Every other page reads the XMP data stored in its image
        ' file.
        Dim isCurrent = DocForm IsNot Nothing AndAlso DocForm.ImageControl.CurrentPage = info.PageNumber AndAlso DocForm.ImageControl.imgMain.Image IsNot Nothing
        If isCurrent Then
            ' The page on screen may carry annotations not saved yet.
            data = DocForm.ImageControl.imgMain.Annotations.Save(New Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True))
        Else
            data = New Metadata.XmpParser().BytesFromImage(info.ImagePath)
        End If
        ' With no annotation data the page prints as scanned.
        If data Is Nothing OrElse data.Length = 0 Then Return img
        Dim annotations As New AnnotationController()
        Try
            ' Malformed annotation XML is skipped, so the page still prints, only without
            ' annotations.
            annotations.Load(data, AnnotationDataFormat.Xmp)
        Catch ex As System.Xml.XmlException
            Return img
        End Try
        For Each layer In annotations.Layers
            ' Every layer is made visible so that hidden layers are still burned in.
            layer.Visible = True
            ' ToList takes a copy, so items can be removed from the layer while looping.
            For Each item In layer.Items.ToList()
                Dim isRedaction = item.Name = DocImageControl.RedactionName
                ' Unnamed see-through rectangles are the auto-index highlights of the screen.
                Dim isHighlight = TypeOf item Is RectangleAnnotation AndAlso item.Name Is Nothing AndAlso CType(item, RectangleAnnotation).Translucent
                ' Highlights are always removed, other non-redaction annotations are removed
                ' unless Print annotations is checked, and redactions are always kept.
                If isHighlight OrElse (Not isRedaction AndAlso Not chkAnnotations.Checked) Then
                    layer.Items.Remove(item)
                ElseIf isRedaction Then
                    item.Visible = True
                    ' Redaction items are cast to RectangleAnnotation, then filled solid black and
                    ' made opaque, so nothing under them shows on paper.
                    CType(item, RectangleAnnotation).Fill = New AnnotationBrush(Color.Black)
                    CType(item, RectangleAnnotation).Translucent = False
                End If
            Next
        Next
        ' Burn draws the remaining annotations into the image pixels, which PrintOnePage then
        ' scales and draws.
        annotations.Burn(img)
        Return img
    End Function

    ''' <summary>Logs each printed page for users whose printing is tracked.</summary>
    Private Sub LogPrints(pages As List(Of ImageInfo))
        ' Logging needs a signed-in user with TrackPrinting and a document window; otherwise
        ' nothing is written.
        If CurrentUser Is Nothing OrElse Not CurrentUser.TrackPrinting OrElse DocForm Is Nothing Then Return
        ' One connection serves every row. Each printed page gets one row however many copies were
        ' asked for, so a three-page job with two copies writes three rows.
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            For Each p In pages
                ' OleDb binds the ? placeholders by position and ignores the parameter names, so
                ' the AddWithValue calls must follow the column order.
                Using cmd As New OleDbCommand("INSERT INTO UserPrints (UserID, DocID, DocNumber, Page, Workstation, DateStamp) VALUES (?, ?, ?, ?, ?, ?)", con)
                    cmd.Parameters.AddWithValue("@userid", CurrentUser.UserID)
                    cmd.Parameters.AddWithValue("@docid", CInt(DocForm.lDocID))
                    cmd.Parameters.AddWithValue("@docnumber", DocForm.txtDocID.Text)
                    cmd.Parameters.AddWithValue("@page", p.PageNumber)
                    cmd.Parameters.AddWithValue("@workstation", GetMachineName())
                    cmd.Parameters.AddWithValue("@datestamp", Now)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

End Class
