' Stand-in for Atalasoft dotImage codecs: TIFF reading and writing (single and multipage, 1-bit
' CCITT G4 or LZW colour, resolution, the XMP packet that holds annotation data) through
' BitMiracle.LibTiff.NET, other formats through GDI+, and PDF writing through PDFsharp, written
' from the calls in DocuPro.
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports BitMiracle.LibTiff.Classic
Imports SD = System.Drawing.Imaging

Namespace Atalasoft.Imaging.Codec

    Public Enum TiffCompression
        [Default] = 0
        NoCompression = 1
        ''' <summary>CCITT Group 4 for 1-bit pages; other pages fall back to LZW.</summary>
        Group4FaxEncoding = 2
        Lzw = 3
        Deflate = 4
    End Enum

    Public MustInherit Class ImageEncoder
        Public MustOverride Sub Save(stream As Stream, image As AtalaImage, progress As Object)
    End Class

    ''' <summary>Writes TIFF files; Xmp, when set, is stored in the first page (tag 700).</summary>
    Public Class TiffEncoder
        Inherits ImageEncoder

        Public Property Compression As TiffCompression
        Public Property Append As Boolean
        Public Property Xmp As Byte()

        Public Sub New()
        End Sub
        Public Sub New(compression As TiffCompression)
            Me.Compression = compression
        End Sub
        Public Sub New(compression As TiffCompression, append As Boolean)
            Me.Compression = compression
            Me.Append = append
        End Sub

        Public Overrides Sub Save(stream As Stream, image As AtalaImage, progress As Object)
            ' The progress argument is ignored in this stub, and no progress is ever reported. The
            ' library's encoders call the progress handler they are given as the save proceeds.
            Save(stream, New AtalaImage() {image}, progress)
        End Sub

        ''' <summary>Writes every image as one page of a multipage TIFF.</summary>
        Public Overloads Sub Save(stream As Stream, images As IEnumerable(Of AtalaImage), progress As Object)
            Dim pages As New List(Of Bitmap)
            If Append AndAlso stream.CanSeek AndAlso stream.Length > 0 Then
                stream.Position = 0
                Dim ms As New MemoryStream
                stream.CopyTo(ms)
                For i As Integer = 0 To TiffIO.FrameCount(ms) - 1
                    pages.Add(TiffIO.Read(ms, i))
                Next
                stream.Position = 0
                stream.SetLength(0)
            End If
            For Each img In images
                pages.Add(img.Bitmap)
            Next
            TiffIO.Write(stream, pages, Compression, Xmp)
        End Sub
    End Class

    Public Class ImageInfo
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property PixelFormat As PixelFormat
    End Class

    ''' <summary>Reads images: TIFF through the TIFF codec, BMP/PNG/JPEG/GIF through GDI+.</summary>
    Public NotInheritable Class RegisteredDecoders
        Private Sub New()
        End Sub

        Public Shared Function GetImageInfo(fileName As String) As ImageInfo
            Return GetImageInfo(New MemoryStream(File.ReadAllBytes(fileName)))
        End Function

        Public Shared Function GetImageInfo(stream As Stream) As ImageInfo
            Dim ms = AsMemory(stream)
            Using bmp = Decode(ms, 0)
                Return New ImageInfo With {.Width = bmp.Width, .Height = bmp.Height,
                    .PixelFormat = AtalaImage.FromGdi(bmp.PixelFormat)}
            End Using
        End Function

        Public Shared Function GetFrameCount(stream As Stream) As Integer
            Return Frames(AsMemory(stream))
        End Function

        Friend Shared Function ReadFrame(stream As Stream, frame As Integer) As Bitmap
            Return Decode(AsMemory(stream), frame)
        End Function

        Friend Shared Function Frames(ms As MemoryStream) As Integer
            If TiffIO.IsTiff(ms) Then Return TiffIO.FrameCount(ms)
            Return 1
        End Function

        Friend Shared Function Decode(ms As MemoryStream, frame As Integer) As Bitmap
            If TiffIO.IsTiff(ms) Then Return TiffIO.Read(ms, frame)
            ms.Position = 0
            Using bmp As New Bitmap(ms)
                Return AtalaImage.CopyBitmap(bmp)
            End Using
        End Function

        Friend Shared Function AsMemory(stream As Stream) As MemoryStream
            Dim ms As New MemoryStream
            stream.CopyTo(ms)
            ms.Position = 0
            Return ms
        End Function
    End Class

    ''' <summary>TIFF pages to and from Bitmaps through LibTiff.NET.</summary>
    Friend Module TiffIO
        Private Class Quiet
            Inherits TiffErrorHandler
            Public Overrides Sub WarningHandler(tif As Tiff, method As String, format As String, ParamArray args As Object())
            End Sub
            Public Overrides Sub WarningHandlerExt(tif As Tiff, clientData As Object, method As String, format As String, ParamArray args As Object())
            End Sub
        End Class

        ''' <summary>Leaves the stream open when LibTiff closes the image.</summary>
        Private Class OpenStream
            Inherits TiffStream
            Public Overrides Sub Close(clientData As Object)
            End Sub
        End Class

        Private _quiet As Boolean

        Private Function Open(ms As MemoryStream, mode As String) As Tiff
            If Not _quiet Then Tiff.SetErrorHandler(New Quiet) : _quiet = True
            ms.Position = 0
            Dim tif = Tiff.ClientOpen("image", mode, ms, New OpenStream())
            If tif Is Nothing Then Throw New InvalidDataException("Not a readable TIFF image.")
            Return tif
        End Function

        Function IsTiff(ms As MemoryStream) As Boolean
            If ms.Length < 4 Then Return False
            Dim b(3) As Byte
            ms.Position = 0
            ms.Read(b, 0, 4)
            ms.Position = 0
            Return (b(0) = &H49 AndAlso b(1) = &H49 AndAlso b(2) = 42 AndAlso b(3) = 0) OrElse (b(0) = &H4D AndAlso b(1) = &H4D AndAlso b(2) = 0 AndAlso b(3) = 42)
        End Function

        Function FrameCount(ms As MemoryStream) As Integer
            Using tif = Open(ms, "r")
                Return tif.NumberOfDirectories()
            End Using
        End Function

        Private Function IntField(tif As Tiff, tag As TiffTag, dflt As Integer) As Integer
            Dim v = tif.GetField(tag)
            If v Is Nothing Then Return dflt
            Return v(0).ToInt()
        End Function

        Function Read(ms As MemoryStream, frame As Integer) As Bitmap
            Using tif = Open(ms, "r")
                If frame < 0 OrElse frame >= tif.NumberOfDirectories() Then Throw New ArgumentOutOfRangeException("frame")
                tif.SetDirectory(CShort(frame))
                Dim w = IntField(tif, TiffTag.IMAGEWIDTH, 0), h = IntField(tif, TiffTag.IMAGELENGTH, 0)
                Dim bits = IntField(tif, TiffTag.BITSPERSAMPLE, 1), spp = IntField(tif, TiffTag.SAMPLESPERPIXEL, 1)
                Dim photo = IntField(tif, TiffTag.PHOTOMETRIC, 0)
                Dim bmp As Bitmap
                If bits = 1 AndAlso spp = 1 Then
                    ' Bits are copied as they are; the palette follows the photometric tag.
                    bmp = New Bitmap(w, h, SD.PixelFormat.Format1bppIndexed)
                    Dim pal = bmp.Palette
                    pal.Entries(0) = If(photo = Photometric.MINISWHITE, Color.White, Color.Black)
                    pal.Entries(1) = If(photo = Photometric.MINISWHITE, Color.Black, Color.White)
                    bmp.Palette = pal
                    Dim d = bmp.LockBits(New Rectangle(0, 0, w, h), SD.ImageLockMode.WriteOnly, SD.PixelFormat.Format1bppIndexed)
                    Dim line(Math.Max(tif.ScanlineSize(), d.Stride) - 1) As Byte
                    For y As Integer = 0 To h - 1
                        tif.ReadScanline(line, y)
                        Marshal.Copy(line, 0, d.Scan0 + y * d.Stride, Math.Min(d.Stride, tif.ScanlineSize()))
                    Next
                    bmp.UnlockBits(d)
                Else
                    Dim raster(w * h - 1) As Integer
                    If Not tif.ReadRGBAImageOriented(w, h, raster, Orientation.TOPLEFT) Then Throw New InvalidDataException("Unsupported TIFF page.")
                    For i As Integer = 0 To raster.Length - 1
                        Dim c = raster(i)
                        raster(i) = (c And &HFF00FF00) Or ((c And &HFF) << 16) Or ((c >> 16) And &HFF)
                    Next
                    bmp = Pixels.FromArgb(raster, w, h, Nothing)
                End If
                Dim xr = tif.GetField(TiffTag.XRESOLUTION), yr = tif.GetField(TiffTag.YRESOLUTION)
                Dim unit = IntField(tif, TiffTag.RESOLUTIONUNIT, 2)
                Dim f As Single = If(unit = 3, 2.54F, 1.0F)
                If xr IsNot Nothing AndAlso yr IsNot Nothing AndAlso xr(0).ToFloat() > 0 AndAlso yr(0).ToFloat() > 0 Then
                    bmp.SetResolution(xr(0).ToFloat() * f, yr(0).ToFloat() * f)
                End If
                Return bmp
            End Using
        End Function

        Function ReadXmp(ms As MemoryStream) As Byte()
            If Not IsTiff(ms) Then Return Nothing
            Using tif = Open(ms, "r")
                Dim v = tif.GetField(TiffTag.XMLPACKET)
                If v Is Nothing OrElse v.Length < 2 Then Return Nothing
                Return v(1).GetBytes()
            End Using
        End Function

        Sub Write(stream As Stream, pages As IList(Of Bitmap), compression As TiffCompression, xmp As Byte())
            Dim ms As New MemoryStream
            Using tif = Open(ms, "w")
                For p As Integer = 0 To pages.Count - 1
                    Dim bmp = pages(p)
                    Dim w = bmp.Width, h = bmp.Height
                    tif.SetField(TiffTag.IMAGEWIDTH, w)
                    tif.SetField(TiffTag.IMAGELENGTH, h)
                    tif.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG)
                    tif.SetField(TiffTag.XRESOLUTION, bmp.HorizontalResolution)
                    tif.SetField(TiffTag.YRESOLUTION, bmp.VerticalResolution)
                    tif.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH)
                    If pages.Count > 1 Then
                        tif.SetField(TiffTag.SUBFILETYPE, FileType.PAGE)
                        tif.SetField(TiffTag.PAGENUMBER, p, pages.Count)
                    End If
                    If p = 0 AndAlso xmp IsNot Nothing AndAlso xmp.Length > 0 Then tif.SetField(TiffTag.XMLPACKET, xmp.Length, xmp)
                    If bmp.PixelFormat = SD.PixelFormat.Format1bppIndexed Then
                        Dim whiteIsZero = bmp.Palette.Entries(0).GetBrightness() > 0.5F
                        tif.SetField(TiffTag.BITSPERSAMPLE, 1)
                        tif.SetField(TiffTag.SAMPLESPERPIXEL, 1)
                        tif.SetField(TiffTag.PHOTOMETRIC, If(whiteIsZero, Photometric.MINISWHITE, Photometric.MINISBLACK))
                        Select Case compression
                            Case TiffCompression.NoCompression : tif.SetField(TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.NONE)
                            Case TiffCompression.Lzw : tif.SetField(TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.LZW)
                            Case TiffCompression.Deflate : tif.SetField(TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.DEFLATE)
                            Case Else : tif.SetField(TiffTag.COMPRESSION, BitMiracle.LibTiff.Classic.Compression.CCITTFAX4)
                        End Select
                        tif.SetField(TiffTag.ROWSPERSTRIP, h)
                        Dim d = bmp.LockBits(New Rectangle(0, 0, w, h), SD.ImageLockMode.ReadOnly, SD.PixelFormat.Format1bppIndexed)
                        Dim line((w + 7) \ 8 - 1) As Byte
                        For y As Integer = 0 To h - 1
                            Marshal.Copy(d.Scan0 + y * d.Stride, line, 0, line.Length)
                            tif.WriteScanline(line, y)
                        Next
                        bmp.UnlockBits(d)
                    Else
                        ' Every page that is not 1-bit is written as 8-bit-per-sample RGB here, so
                        ' greyscale, palette and alpha pages lose their pixel format on saving.
                        ' The library's TiffEncoder writes the image in its own pixel format.
                        tif.SetField(TiffTag.BITSPERSAMPLE, 8)
                        tif.SetField(TiffTag.SAMPLESPERPIXEL, 3)
                        tif.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB)
                        tif.SetField(TiffTag.COMPRESSION, If(compression = TiffCompression.NoCompression, BitMiracle.LibTiff.Classic.Compression.NONE,
                                     If(compression = TiffCompression.Deflate, BitMiracle.LibTiff.Classic.Compression.DEFLATE, BitMiracle.LibTiff.Classic.Compression.LZW)))
                        tif.SetField(TiffTag.ROWSPERSTRIP, Math.Max(1, 65536 \ (w * 3)))
                        Dim px = Pixels.Argb(bmp)
                        Dim line(w * 3 - 1) As Byte
                        For y As Integer = 0 To h - 1
                            For x As Integer = 0 To w - 1
                                Dim c = px(y * w + x)
                                line(x * 3) = CByte((c >> 16) And 255)
                                line(x * 3 + 1) = CByte((c >> 8) And 255)
                                line(x * 3 + 2) = CByte(c And 255)
                            Next
                            tif.WriteScanline(line, y)
                        Next
                    End If
                    tif.WriteDirectory()
                Next
                tif.Flush()
            End Using
            Dim bytes = ms.ToArray()
            stream.Write(bytes, 0, bytes.Length)
        End Sub
    End Module

End Namespace

Namespace Atalasoft.Imaging.Metadata

    ''' <summary>Reads the XMP packet (TIFF tag 700) that holds a page's annotation data.</summary>
    Public Class XmpParser
        ''' <summary>The packet's bytes, or Nothing when the image has none.</summary>
        Public Function BytesFromImage(fileName As String) As Byte()
            Return BytesFromImage(New MemoryStream(File.ReadAllBytes(fileName)))
        End Function

        Public Function BytesFromImage(stream As Stream) As Byte()
            Return Codec.TiffIO.ReadXmp(Codec.RegisteredDecoders.AsMemory(stream))
        End Function
    End Class

End Namespace

Namespace Atalasoft.Imaging.Codec.Pdf

    Public Enum PdfCompressionType
        Auto = 0
        CcittGroup4 = 1
        CcittG4 = 1
    End Enum

    ''' <summary>The pages of one image source to be written into a PDF.</summary>
    Public Class PdfImage
        Friend ReadOnly Pages As New List(Of Bitmap)

        ''' <summary>Reads the given frame of the stream, or every frame when frame is -1.</summary>
        Public Sub New(stream As Stream, frame As Integer, compression As PdfCompressionType)
            Dim ms = RegisteredDecoders.AsMemory(stream)
            If frame < 0 Then
                For i As Integer = 0 To RegisteredDecoders.Frames(ms) - 1
                    Pages.Add(RegisteredDecoders.Decode(ms, i))
                Next
            Else
                Pages.Add(RegisteredDecoders.Decode(ms, frame))
            End If
        End Sub
    End Class

    Public Class PdfImageCollection
        Inherits System.Collections.ObjectModel.Collection(Of PdfImage)
    End Class

    ''' <summary>Writes a PDF with one page per image page, each page the size of its image.</summary>
    Public Class PdfEncoder
        Public Sub Save(stream As Stream, images As PdfImageCollection, progress As Object)
            Using doc As New PdfSharp.Pdf.PdfDocument()
                For Each img In images
                    For Each bmp In img.Pages
                        Dim page = doc.AddPage()
                        Dim dpiX = If(bmp.HorizontalResolution > 0, bmp.HorizontalResolution, 96.0F)
                        Dim dpiY = If(bmp.VerticalResolution > 0, bmp.VerticalResolution, 96.0F)
                        page.Width = PdfSharp.Drawing.XUnit.FromPoint(bmp.Width * 72.0 / dpiX)
                        page.Height = PdfSharp.Drawing.XUnit.FromPoint(bmp.Height * 72.0 / dpiY)
                        Dim png As New MemoryStream
                        ' The compression argument given to PdfImage is never stored, and each
                        ' page is embedded as a 24-bit PNG, including 1-bit pages. With
                        ' CcittGroup4, the library's PDF encoder keeps 1-bit pages as CCITT Group
                        ' 4 data instead.
                        Using rgb = AtalaImage.ConvertBitmap(bmp, SD.PixelFormat.Format24bppRgb)
                            rgb.Save(png, SD.ImageFormat.Png)
                        End Using
                        png.Position = 0
                        Using gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page), ximg = PdfSharp.Drawing.XImage.FromStream(png)
                            gfx.DrawImage(ximg, 0, 0, page.Width.Point, page.Height.Point)
                        End Using
                    Next
                Next
                doc.Save(stream, False)
            End Using
        End Sub
    End Class

End Namespace
