' A plain stand-in for the scanner that frmScan drives: its "feeder" is a folder named by the
' scan_folder option (per workstation, else for the office, else Images\Scanner under the
' resource path). Acquiring takes every image file in that folder in name order, delivers each
' page as a single-page black and white (1 bit per pixel) TIFF file, as the office's scanner is
' set to scan, and moves the taken files to the Scanned folder beside them, as paper leaves a
' scanner's tray.
Imports System.IO
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec

Public Class FolderScanner

    Private Shared ReadOnly ImageExtensions As String() = {".tif", ".tiff", ".png", ".jpg", ".jpeg", ".bmp", ".gif"}

    ''' <summary>The folder the pages are taken from.</summary>
    Public Property SourceFolder As String

    Public Sub New()
        SourceFolder = DefaultSourceFolder()
    End Sub

    Public Sub New(sourceFolder As String)
        Me.SourceFolder = sourceFolder
    End Sub

    Public Shared Function DefaultSourceFolder() As String
        Dim folder As String = GetOptionByWorkstation("scan_folder")
        If folder = "" Then folder = GetOption("scan_folder")
        If folder = "" Then
            folder = GetOption("resource_path")
            If folder = "" Then folder = Application.StartupPath
            folder = Path.Combine(folder, "Images", "Scanner")
        End If
        Return folder
    End Function

    ''' <summary>The files waiting in the feeder, in the order they will be scanned.</summary>
    Public Function PendingFiles() As List(Of String)
        If String.IsNullOrEmpty(SourceFolder) OrElse Not Directory.Exists(SourceFolder) Then Return New List(Of String)
        Return Directory.GetFiles(SourceFolder).
            Where(Function(f) ImageExtensions.Contains(Path.GetExtension(f).ToLowerInvariant())).
            OrderBy(Function(f) Path.GetFileName(f), StringComparer.OrdinalIgnoreCase).ToList()
    End Function

    ''' <summary>
    ''' Scans every page in the feeder into outputFolder, one TIFF file per page (named by a new
    ''' GUID), and returns the files in page order. A file that cannot be read stays in the feeder.
    ''' </summary>
    Public Function Acquire(outputFolder As String) As List(Of String)
        Dim pages As New List(Of String)
        If Not Directory.Exists(outputFolder) Then Directory.CreateDirectory(outputFolder)
        Dim done As String = Path.Combine(SourceFolder, "Scanned")
        For Each source In PendingFiles()
            Dim bytes As Byte()
            Dim frames As Integer
            Try
                bytes = File.ReadAllBytes(source)
                frames = Math.Max(1, RegisteredDecoders.GetFrameCount(New MemoryStream(bytes)))
            Catch ex As Exception
                Continue For
            End Try
            For frame As Integer = 0 To frames - 1
                Using img As New AtalaImage(New MemoryStream(bytes), frame), page = img.GetChangedPixelFormat(PixelFormat.Pixel1bppIndexed)
                    Dim target = Path.Combine(outputFolder, Guid.NewGuid().ToString() & ".tif")
                    Using fs As New FileStream(target, FileMode.Create)
                        page.Save(fs, New TiffEncoder(TiffCompression.Group4FaxEncoding), Nothing)
                    End Using
                    pages.Add(target)
                End Using
            Next
            If Not Directory.Exists(done) Then Directory.CreateDirectory(done)
            Dim moved = Path.Combine(done, Path.GetFileName(source))
            If File.Exists(moved) Then moved = Path.Combine(done, Path.GetFileNameWithoutExtension(source) & "-" & Now.ToString("yyyyMMddHHmmssfff") & Path.GetExtension(source))
            File.Move(source, moved)
        Next
        Return pages
    End Function

End Class
