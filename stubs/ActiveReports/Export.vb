' Stand-in for DataDynamics ActiveReports: the PDF export (each page drawn as an image into a PDF
' written by PDFsharp) and the TIFF export (System.Drawing's TIFF encoder), written from the calls
' in DocuPro.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace DataDynamics.ActiveReports.Export.Pdf

    Public Class PdfExportOptions
        Public Property Application As String = ""
        Public Property Author As String = ""
        Public Property Subject As String = ""
        Public Property Title As String = ""
    End Class

    Public Class PdfExport
        Public ReadOnly Property Options As New PdfExportOptions
        ''' <summary>Resolution at which pages are drawn into the PDF.</summary>
        Public Property ImageResolution As Integer = 150

        Public Sub Export(ByVal document As Document.Document, ByVal stream As Stream)
            Export(document, stream, "")
        End Sub

        ''' <summary>Writes the pages in pageRange ("1,3-5"; empty: all) as a PDF to stream, which stays open.</summary>
        Public Sub Export(ByVal document As Document.Document, ByVal stream As Stream, ByVal pageRange As String)
            Using pdf As New PdfSharp.Pdf.PdfDocument
                pdf.Info.Title = Options.Title
                pdf.Info.Author = Options.Author
                pdf.Info.Subject = Options.Subject
                pdf.Info.Creator = Options.Application
                For Each pg In document.PagesInRange(pageRange)
                    Dim page = pdf.AddPage()
                    page.Width = PdfSharp.Drawing.XUnit.FromInch(pg.Width)
                    page.Height = PdfSharp.Drawing.XUnit.FromInch(pg.Height)
                    ' Each page goes into the PDF as a single PNG picture drawn at ImageResolution
                    ' and stretched over the page, so the file holds no selectable or searchable
                    ' text and no vector drawings, unlike the ActiveReports PDF export, which
                    ' writes the report's text and shapes as PDF content.
                    Using bmp = pg.ToBitmap(ImageResolution), ms As New MemoryStream
                        bmp.Save(ms, ImageFormat.Png)
                        ms.Position = 0
                        Using img = PdfSharp.Drawing.XImage.FromStream(ms), gfx = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                            gfx.DrawImage(img, 0, 0, page.Width.Point, page.Height.Point)
                        End Using
                    End Using
                Next
                If pdf.PageCount = 0 Then pdf.AddPage()
                pdf.Save(stream, False)
            End Using
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Tiff

    Public Enum CompressionScheme
        Rle = 1
        Ccitt3 = 2
        Ccitt4 = 3
        Lzw = 4
    End Enum

    Public Class TiffExport
        Public Property CompressionScheme As CompressionScheme = CompressionScheme.Ccitt4
        Public Property Dpi As Integer = 200

        ''' <summary>Writes the pages in pageRange (empty: all) as one multi-page TIFF file.</summary>
        Public Sub Export(ByVal document As Document.Document, ByVal filePath As String, ByVal pageRange As String)
            Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                Export(document, fs, pageRange)
            End Using
        End Sub

        Public Sub Export(ByVal document As Document.Document, ByVal stream As Stream, ByVal pageRange As String)
            Dim pages = document.PagesInRange(pageRange)
            If pages.Count = 0 Then Return
            Dim codec = ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = "image/tiff")
            Dim compression As EncoderValue
            Select Case CompressionScheme
                Case CompressionScheme.Ccitt4 : compression = EncoderValue.CompressionCCITT4
                Case CompressionScheme.Ccitt3 : compression = EncoderValue.CompressionCCITT3
                Case CompressionScheme.Rle : compression = EncoderValue.CompressionRle
                Case CompressionScheme.Lzw : compression = EncoderValue.CompressionLZW
                Case Else : compression = EncoderValue.CompressionNone
            End Select
            Dim bilevel = compression = EncoderValue.CompressionCCITT4 OrElse compression = EncoderValue.CompressionCCITT3 OrElse compression = EncoderValue.CompressionRle
            Using ms As New MemoryStream
                Try
                    SaveFrames(ms, pages, codec, compression, bilevel)
                Catch ex As NotImplementedException When bilevel
                    ' libgdiplus (Mono) writes no 1-bit TIFF: the pages are written in colour instead.
                    ms.SetLength(0)
                    SaveFrames(ms, pages, codec, compression, False)
                End Try
                ms.Position = 0
                ms.CopyTo(stream)
            End Using
        End Sub

        Private Sub SaveFrames(ByVal stream As Stream, ByVal pages As List(Of Document.Page), ByVal codec As ImageCodecInfo, ByVal compression As EncoderValue, ByVal bilevel As Boolean)
            Dim frames = pages.Select(Function(p) If(bilevel, ToBilevel(p.ToBitmap(Dpi)), p.ToBitmap(Dpi))).ToList()
            Try
                Dim ep As New EncoderParameters(2)
                ep.Param(0) = New EncoderParameter(Encoder.Compression, CLng(compression))
                ep.Param(1) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.MultiFrame))
                frames(0).Save(stream, codec, ep)
                For i = 1 To frames.Count - 1
                    ep.Param(1) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.FrameDimensionPage))
                    frames(0).SaveAdd(frames(i), ep)
                Next
                If frames.Count > 1 Then
                    Dim flush As New EncoderParameters(1)
                    flush.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.Flush))
                    frames(0).SaveAdd(flush)
                End If
            Finally
                For Each f In frames
                    f.Dispose()
                Next
            End Try
        End Sub

        ''' <summary>A black-and-white copy (1 bit per pixel), as the fax compressions need.</summary>
        Private Shared Function ToBilevel(ByVal src As Bitmap) As Bitmap
            Dim dst As New Bitmap(src.Width, src.Height, PixelFormat.Format1bppIndexed)
            dst.SetResolution(src.HorizontalResolution, src.VerticalResolution)
            Dim sd = src.LockBits(New Rectangle(0, 0, src.Width, src.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Dim dd = dst.LockBits(New Rectangle(0, 0, dst.Width, dst.Height), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
            Dim sbytes(sd.Stride * src.Height - 1) As Byte, dbytes(dd.Stride * dst.Height - 1) As Byte
            Runtime.InteropServices.Marshal.Copy(sd.Scan0, sbytes, 0, sbytes.Length)
            For y = 0 To src.Height - 1
                For x = 0 To src.Width - 1
                    Dim o = y * sd.Stride + x * 4
                    Dim lum = (CInt(sbytes(o + 2)) * 299 + CInt(sbytes(o + 1)) * 587 + CInt(sbytes(o)) * 114) \ 1000
                    If lum >= 160 Then dbytes(y * dd.Stride + (x >> 3)) = dbytes(y * dd.Stride + (x >> 3)) Or CByte(&H80 >> (x And 7))
                Next
            Next
            Runtime.InteropServices.Marshal.Copy(dbytes, 0, dd.Scan0, dbytes.Length)
            src.UnlockBits(sd)
            dst.UnlockBits(dd)
            src.Dispose()
            Return dst
        End Function
    End Class

End Namespace

