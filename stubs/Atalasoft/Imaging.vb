' Stand-in for Atalasoft dotImage: the image type (AtalaImage over a System.Drawing Bitmap), its
' pixel formats, resolution, palette and image collection, written from the calls in DocuPro.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports SD = System.Drawing.Imaging

Namespace Atalasoft.Imaging

    Public Enum PixelFormat
        Undefined = 0
        Pixel1bppIndexed
        Pixel8bppIndexed
        Pixel24bppBgr
        Pixel32bppBgra
    End Enum

    ''' <summary>Horizontal and vertical resolution in dots per inch.</summary>
    Public Structure Dpi
        Public Property X As Double
        Public Property Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    ''' <summary>The palette of an indexed image; changes are written back to the image.</summary>
    Public Class Palette
        Private ReadOnly _owner As AtalaImage
        Friend Sub New(owner As AtalaImage)
            _owner = owner
        End Sub
        Public Function GetEntry(index As Integer) As Color
            Return _owner.Bitmap.Palette.Entries(index)
        End Function
        Public Sub SetEntry(index As Integer, value As Color)
            Dim p = _owner.Bitmap.Palette
            p.Entries(index) = value
            _owner.Bitmap.Palette = p
        End Sub
        Public Function GetClosestPaletteIndex(value As Color) As Integer
            Dim best As Integer = 0, bestDist As Integer = Integer.MaxValue
            Dim entries = _owner.Bitmap.Palette.Entries
            For i As Integer = 0 To entries.Length - 1
                Dim c = entries(i)
                Dim d = (CInt(c.R) - value.R) ^ 2 + (CInt(c.G) - value.G) ^ 2 + (CInt(c.B) - value.B) ^ 2
                If d < bestDist Then bestDist = d : best = i
            Next
            Return best
        End Function
    End Class

    ''' <summary>
    ''' One image page held in memory as a Bitmap. Files are read whole, so the file can be written
    ''' over while the image is open. TIFF goes through the TIFF codec, other formats through GDI+.
    ''' </summary>
    Public Class AtalaImage
        Implements IDisposable

        Friend Bitmap As Bitmap

        Friend Sub New(bmp As Bitmap)
            Bitmap = bmp
        End Sub

        Public Sub New(width As Integer, height As Integer, pixelFormat As PixelFormat)
            Bitmap = New Bitmap(width, height, ToGdi(pixelFormat))
            SetDpi(Bitmap, Nothing)
            If pixelFormat = PixelFormat.Pixel1bppIndexed Then
                ' A new 1-bit page is blank: its zero bits are white.
                Dim pal = Bitmap.Palette
                pal.Entries(0) = Color.White
                pal.Entries(1) = Color.Black
                Bitmap.Palette = pal
            ElseIf pixelFormat <> PixelFormat.Pixel8bppIndexed Then
                Using g = Graphics.FromImage(Bitmap)
                    g.Clear(Color.White)
                End Using
            End If
        End Sub

        Public Sub New(fileName As String)
            Me.New(fileName, 0)
        End Sub

        Public Sub New(fileName As String, frame As Integer)
            Me.New(New MemoryStream(File.ReadAllBytes(fileName)), frame)
        End Sub

        Public Sub New(stream As Stream)
            Me.New(stream, 0)
        End Sub

        Public Sub New(stream As Stream, frame As Integer)
            Bitmap = Codec.RegisteredDecoders.ReadFrame(stream, frame)
        End Sub

        ''' <summary>A copy of the given image, keeping its pixel format and resolution.</summary>
        Public Shared Function FromBitmap(image As Image) As AtalaImage
            Return New AtalaImage(CopyBitmap(CType(image, Bitmap)))
        End Function

        Public ReadOnly Property Width As Integer
            Get
                Return Bitmap.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return Bitmap.Height
            End Get
        End Property


        Public ReadOnly Property PixelFormat As PixelFormat
            Get
                Return FromGdi(Bitmap.PixelFormat)
            End Get
        End Property

        Public Property Resolution As Dpi
            Get
                Return New Dpi(Bitmap.HorizontalResolution, Bitmap.VerticalResolution)
            End Get
            Set(value As Dpi)
                Bitmap.SetResolution(CSng(value.X), CSng(value.Y))
            End Set
        End Property

        Public ReadOnly Property Palette As Palette
            Get
                If Bitmap.Palette.Entries.Length = 0 Then Return Nothing
                Return New Palette(Me)
            End Get
        End Property

        ''' <summary>A separate Bitmap copy of this image.</summary>
        Public Function ToBitmap() As Bitmap
            Return CopyBitmap(Bitmap)
        End Function

        ''' <summary>
        ''' A Graphics that draws on this image. An indexed image is first turned into 24-bit colour,
        ''' because GDI+ cannot draw on indexed pixels.
        ''' </summary>
        Public Function GetGraphics() As Graphics
            If (Bitmap.PixelFormat And SD.PixelFormat.Indexed) <> 0 Then
                Dim rgb = ConvertBitmap(Bitmap, SD.PixelFormat.Format24bppRgb)
                Bitmap.Dispose()
                Bitmap = rgb
            End If
            Return Graphics.FromImage(Bitmap)
        End Function

        ''' <summary>A copy of this image in another pixel format.</summary>
        Public Function GetChangedPixelFormat(pixelFormat As PixelFormat) As AtalaImage
            If pixelFormat = PixelFormat.Pixel1bppIndexed Then Return New AtalaImage(Pixels.FromInk(Pixels.Ink(Bitmap), Width, Height, Bitmap))
            Return New AtalaImage(ConvertBitmap(Bitmap, ToGdi(pixelFormat)))
        End Function

        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder, progress As Object)
            Dim ms As New MemoryStream
            Save(ms, encoder, progress)
            File.WriteAllBytes(fileName, ms.ToArray)
        End Sub

        Public Sub Save(stream As Stream, encoder As Codec.ImageEncoder, progress As Object)
            encoder.Save(stream, Me, progress)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Bitmap IsNot Nothing Then Bitmap.Dispose()
        End Sub

        Friend Shared Function ToGdi(pf As PixelFormat) As SD.PixelFormat
            Select Case pf
                Case PixelFormat.Pixel1bppIndexed : Return SD.PixelFormat.Format1bppIndexed
                Case PixelFormat.Pixel8bppIndexed : Return SD.PixelFormat.Format8bppIndexed
                Case PixelFormat.Pixel32bppBgra : Return SD.PixelFormat.Format32bppArgb
                Case Else : Return SD.PixelFormat.Format24bppRgb
            End Select
        End Function

        Friend Shared Function FromGdi(pf As SD.PixelFormat) As PixelFormat
            Select Case pf
                Case SD.PixelFormat.Format1bppIndexed : Return PixelFormat.Pixel1bppIndexed
                Case SD.PixelFormat.Format8bppIndexed : Return PixelFormat.Pixel8bppIndexed
                Case SD.PixelFormat.Format24bppRgb : Return PixelFormat.Pixel24bppBgr
                Case SD.PixelFormat.Format32bppArgb, SD.PixelFormat.Format32bppRgb, SD.PixelFormat.Format32bppPArgb : Return PixelFormat.Pixel32bppBgra
                Case Else : Return PixelFormat.Undefined
            End Select
        End Function

        ''' <summary>A detached copy that keeps the pixel format, palette and resolution.</summary>
        Friend Shared Function CopyBitmap(src As Bitmap) As Bitmap
            Dim copy = src.Clone(New Rectangle(0, 0, src.Width, src.Height), src.PixelFormat)
            SetDpi(copy, src)
            Return copy
        End Function

        ''' <summary>Gives bmp the resolution of model (96 dpi when either has none).</summary>
        Friend Shared Sub SetDpi(bmp As Bitmap, model As Bitmap)
            Dim x As Single = If(model Is Nothing, 0, model.HorizontalResolution), y As Single = If(model Is Nothing, 0, model.VerticalResolution)
            If x <= 0 OrElse y <= 0 Then x = 96 : y = 96
            bmp.SetResolution(x, y)
        End Sub

        Friend Shared Function ConvertBitmap(src As Bitmap, pf As SD.PixelFormat) As Bitmap
            Dim dst As New Bitmap(src.Width, src.Height, pf)
            SetDpi(dst, src)
            Using g = Graphics.FromImage(dst)
                g.DrawImage(src, New Rectangle(0, 0, src.Width, src.Height))
            End Using
            Return dst
        End Function
    End Class

    ''' <summary>An ordered list of images; the viewer follows its changes.</summary>
    Public Class ImageCollection
        Inherits System.Collections.ObjectModel.Collection(Of AtalaImage)

        Public Event Changed As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As AtalaImage)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As AtalaImage)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Pixel access shared by the codecs and image commands.</summary>
    Friend Module Pixels
        ''' <summary>Every pixel as a 32-bit ARGB value, row by row.</summary>
        Function Argb(bmp As Bitmap) As Integer()
            Dim d = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, SD.PixelFormat.Format32bppArgb)
            Dim px(bmp.Width * bmp.Height - 1) As Integer
            For y As Integer = 0 To bmp.Height - 1
                Marshal.Copy(d.Scan0 + y * d.Stride, px, y * bmp.Width, bmp.Width)
            Next
            bmp.UnlockBits(d)
            Return px
        End Function

        Function FromArgb(px As Integer(), width As Integer, height As Integer, model As Bitmap) As Bitmap
            Dim bmp As New Bitmap(width, height, SD.PixelFormat.Format32bppArgb)
            Dim d = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, SD.PixelFormat.Format32bppArgb)
            For y As Integer = 0 To height - 1
                Marshal.Copy(px, y * width, d.Scan0 + y * d.Stride, width)
            Next
            bmp.UnlockBits(d)
            AtalaImage.SetDpi(bmp, model)
            Return bmp
        End Function

        Function Luma(c As Integer) As Integer
            Return (((c >> 16) And 255) * 299 + ((c >> 8) And 255) * 587 + (c And 255) * 114) \ 1000
        End Function

        ''' <summary>True for each dark (ink) pixel.</summary>
        Function Ink(bmp As Bitmap, Optional threshold As Integer = 128) As Boolean()
            Dim px = Argb(bmp)
            Dim result(px.Length - 1) As Boolean
            For i As Integer = 0 To px.Length - 1
                result(i) = Luma(px(i)) < threshold
            Next
            Return result
        End Function

        ''' <summary>A 1-bit image (palette black, white) from an ink map.</summary>
        Function FromInk(ink As Boolean(), width As Integer, height As Integer, model As Bitmap) As Bitmap
            Dim bmp As New Bitmap(width, height, SD.PixelFormat.Format1bppIndexed)
            Dim pal = bmp.Palette
            pal.Entries(0) = Color.Black
            pal.Entries(1) = Color.White
            bmp.Palette = pal
            Dim d = bmp.LockBits(New Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, SD.PixelFormat.Format1bppIndexed)
            Dim row(d.Stride - 1) As Byte
            For y As Integer = 0 To height - 1
                Array.Clear(row, 0, row.Length)
                For x As Integer = 0 To width - 1
                    If Not ink(y * width + x) Then row(x >> 3) = row(x >> 3) Or CByte(&H80 >> (x And 7))
                Next
                Marshal.Copy(row, 0, d.Scan0 + y * d.Stride, row.Length)
            Next
            bmp.UnlockBits(d)
            AtalaImage.SetDpi(bmp, model)
            Return bmp
        End Function
    End Module

End Namespace
