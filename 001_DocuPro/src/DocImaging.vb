' Document imaging types the e-recording review and the automation engine share: a page list over
' a multipage TIFF (with per-page annotation XML kept in the file's XMP packet), the image
' editor's contract, and a page that an automated document files in the image store.
Imports System.IO
Imports System.Xml.Linq
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec

Namespace DocImaging

    ''' <summary>A set of pages with a current page; pages are numbered from 1.</summary>
    Public Interface IImageList
        ReadOnly Property PageCount As Integer
        ReadOnly Property CurrentPage As Integer
        Function NextPage() As Boolean
        Function PreviousPage() As Boolean
        Function HasNextPage() As Boolean
        Function HasPreviousPage() As Boolean
        Function GoToPage(page As Integer) As Boolean
        ''' <summary>A copy of the page, which the caller disposes.</summary>
        Function GetImage(page As Integer) As Bitmap
        Function GetCurrentImage() As Bitmap
    End Interface

    Public Enum EditorToolEnum
        Hand
        Selector
        Magnify
    End Enum

    ''' <summary>What the e-recording review asks of its image editor.</summary>
    Public Interface IeImageEditor
        Event PageAdded()
        Property EditorTool As EditorToolEnum
        Sub ClearImageSets()
        Sub AddImageSet(imageset As IImageList)
        ReadOnly Property ImageSetCount As Integer
        Function SetCurrentImageSet(index As Integer) As Boolean
        Function GetImageSet(index As Integer) As IImageList
        ReadOnly Property CurrentImageSet As IImageList
        Sub LoadNextPage()
        Sub LoadPrevPage()
        Function HasNextPage() As Boolean
        Function HasPrevPage() As Boolean
        Sub LoadPage(page As Integer)
        Sub PrintImages()
        Function GetStamp(dpi As Integer) As System.Drawing.Image
        Sub ClearAnnotationSelection()
        Sub ExportImage(filename As String)
    End Interface

    ''' <summary>
    ''' The pages of a multipage TIFF held in memory, with an annotation XML string per page. The
    ''' XML of all pages travels in the file's XMP packet as
    ''' &lt;PageAnnotations&gt;&lt;Page Number="n"&gt;xml&lt;/Page&gt;...&lt;/PageAnnotations&gt;.
    ''' </summary>
    Public Class TiffImageList
        Implements IImageList

        Private ReadOnly _pages As New List(Of Bitmap)
        Private _annotations As New Dictionary(Of Integer, String)
        Private _current As Integer

        Public Sub New(stream As Stream)
            Dim ms As New MemoryStream
            stream.CopyTo(ms)
            Dim frames As Integer = RegisteredDecoders.GetFrameCount(New MemoryStream(ms.ToArray()))
            For i As Integer = 0 To frames - 1
                Using img As New AtalaImage(New MemoryStream(ms.ToArray()), i)
                    _pages.Add(img.ToBitmap())
                End Using
            Next
            _current = If(_pages.Count > 0, 1, 0)
            Dim xmp As Byte() = Nothing
            Try
                xmp = New Metadata.XmpParser().BytesFromImage(New MemoryStream(ms.ToArray()))
            Catch ex As Exception
            End Try
            If xmp IsNot Nothing AndAlso xmp.Length > 0 Then ReadAnnotations(xmp)
        End Sub

        Public ReadOnly Property PageCount As Integer Implements IImageList.PageCount
            Get
                Return _pages.Count
            End Get
        End Property

        Public ReadOnly Property CurrentPage As Integer Implements IImageList.CurrentPage
            Get
                Return _current
            End Get
        End Property

        Public Function NextPage() As Boolean Implements IImageList.NextPage
            Return GoToPage(_current + 1)
        End Function

        Public Function PreviousPage() As Boolean Implements IImageList.PreviousPage
            Return GoToPage(_current - 1)
        End Function

        Public Function HasNextPage() As Boolean Implements IImageList.HasNextPage
            Return _current < _pages.Count
        End Function

        Public Function HasPreviousPage() As Boolean Implements IImageList.HasPreviousPage
            Return _current > 1
        End Function

        Public Function GoToPage(page As Integer) As Boolean Implements IImageList.GoToPage
            If page < 1 OrElse page > _pages.Count Then Return False
            _current = page
            Return True
        End Function

        Public Function GetImage(page As Integer) As Bitmap Implements IImageList.GetImage
            Return CopyOf(_pages(page - 1))
        End Function

        Public Function GetCurrentImage() As Bitmap Implements IImageList.GetCurrentImage
            Return GetImage(_current)
        End Function

        ''' <summary>Puts a copy of the image in place of the page.</summary>
        Public Sub ReplaceImage(page As Integer, image As System.Drawing.Image)
            Dim old = _pages(page - 1)
            _pages(page - 1) = CopyOf(CType(image, Bitmap))
            old.Dispose()
        End Sub

        ''' <summary>Inserts a blank white page, the size and resolution of the first page, at the given number.</summary>
        Public Sub InsertPage(page As Integer)
            page = Math.Max(1, Math.Min(page, _pages.Count + 1))
            Dim w As Integer = 2550, h As Integer = 3300, dpiX As Single = 300, dpiY As Single = 300
            If _pages.Count > 0 Then
                w = _pages(0).Width : h = _pages(0).Height
                dpiX = _pages(0).HorizontalResolution : dpiY = _pages(0).VerticalResolution
            End If
            Using blank As New AtalaImage(w, h, PixelFormat.Pixel1bppIndexed)
                blank.Resolution = New Dpi(dpiX, dpiY)
                _pages.Insert(page - 1, blank.ToBitmap())
            End Using
            Dim moved As New Dictionary(Of Integer, String)
            For Each kv In _annotations
                moved.Add(If(kv.Key >= page, kv.Key + 1, kv.Key), kv.Value)
            Next
            _annotations = moved
            _current = page
        End Sub

        ''' <summary>The annotation XML kept for the page, or Nothing.</summary>
        Public Function GetAnnotationXML(page As Integer) As String
            Dim xml As String = Nothing
            _annotations.TryGetValue(page, xml)
            Return xml
        End Function

        Public Sub SetAnnotationXML(page As Integer, xml As String)
            If String.IsNullOrEmpty(xml) Then
                _annotations.Remove(page)
            Else
                _annotations(page) = xml
            End If
        End Sub

        ''' <summary>The pages as a multipage TIFF carrying the annotation XML.</summary>
        Public Function ToBytes() As Byte()
            Dim images As New List(Of AtalaImage)
            For Each p In _pages
                images.Add(AtalaImage.FromBitmap(p))
            Next
            Dim enc As New TiffEncoder(TiffCompression.Group4FaxEncoding)
            If _annotations.Count > 0 Then enc.Xmp = WriteAnnotations()
            Using ms As New MemoryStream
                enc.Save(ms, images, Nothing)
                For Each i In images
                    i.Dispose()
                Next
                Return ms.ToArray()
            End Using
        End Function

        Private Function WriteAnnotations() As Byte()
            Dim root As New XElement("PageAnnotations",
                From kv In _annotations Order By kv.Key
                Select New XElement("Page", New XAttribute("Number", kv.Key), New XCData(kv.Value)))
            Return System.Text.Encoding.UTF8.GetBytes(root.ToString(SaveOptions.DisableFormatting))
        End Function

        Private Sub ReadAnnotations(xmp As Byte())
            Try
                Dim text = System.Text.Encoding.UTF8.GetString(xmp).Trim(ChrW(&HFEFF), ChrW(0), " "c, ControlChars.Cr, ControlChars.Lf)
                Dim root = XElement.Parse(text)
                If root.Name.LocalName <> "PageAnnotations" Then Return
                For Each p In root.Elements("Page")
                    _annotations(CInt(p.Attribute("Number"))) = p.Value
                Next
            Catch ex As System.Xml.XmlException
                ' XMP written by something else holds no page annotations.
            End Try
        End Sub

        Private Shared Function CopyOf(bmp As Bitmap) As Bitmap
            Using img = AtalaImage.FromBitmap(bmp)
                Return img.ToBitmap()
            End Using
        End Function
    End Class

End Namespace

Namespace Automation.Documents

    ''' <summary>
    ''' A page of a document made by the automation engine: BurnCallback draws it (Image), then Save
    ''' files it as a TIFF under the department and record date and adds its Images row.
    ''' </summary>
    Public Class DocumentImage
        Public Property PageNumber As Integer
        Public Property BurnCallback As Action(Of DocumentImage, ServerDataDC)
        Public Property DepartmentId As Integer
        Public Property DocumentId As Integer
        Public Property RecordDate As Date
        Public Property Image As Bitmap

        ''' <summary>Writes the page (e.g. Sales\2024\Mar\05\A100-0003.tif) and queues its row; the caller submits.</summary>
        Public Sub Save(doc As Document, db As ServerDataDC)
            If Image Is Nothing Then Return
            Dim dept = db.Departments.Where(Function(d) d.DeptID = DepartmentId).FirstOrDefault()
            Dim folderName As String = If(dept Is Nothing, "", dept.DeptName)
            If String.IsNullOrEmpty(folderName) Then folderName = "Unknown"
            Dim relativePath As String = String.Format("{0}\{1:yyyy}\{1:MMM}\{1:dd}", folderName, RecordDate)
            Dim folder As String = ResourcePath & "\Images\" & relativePath
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            Dim fileName As String = String.Format("{0}-{1:0000}.tif", doc.DocNumber, PageNumber)
            Using img = AtalaImage.FromBitmap(Image), fs As New FileStream(folder & "\" & fileName, FileMode.Create)
                img.Save(fs, New TiffEncoder(TiffCompression.Group4FaxEncoding), Nothing)
            End Using
            db.Images.InsertOnSubmit(New Global.DocuPro.Image With {.DocID = DocumentId, .RelativePath = relativePath, .Filename = fileName,
                .PageNumber = PageNumber, .ImageTypeID = 1, .LastModified = Now})
        End Sub
    End Class

End Namespace
