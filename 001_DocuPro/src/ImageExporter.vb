Imports System.Data.OleDb
Imports System.IO
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec

Namespace Global.ImageExporter

    ''' <summary>
    ''' Writes the pages of a document, in page order, into one multipage TIFF (the auto-index export).
    ''' </summary>
    Public Class MultiPageExporter
        Private ReadOnly _connectionString As String

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Private pages (ImageTypes.Private) go in only with includePrivate; an existing file is
        ''' replaced only with overwrite. Pages whose file is missing are left out.
        ''' </summary>
        Public Sub ExportMultiPageImage(ByVal docID As Integer, ByVal fileName As String, ByVal includePrivate As Boolean, ByVal overwrite As Boolean)
            If File.Exists(fileName) AndAlso Not overwrite Then Return
            Dim pages As New List(Of AtalaImage)
            Using con As New OleDbConnection(_connectionString)
                con.Open()
                Dim cmd As New OleDbCommand("SELECT Images.RelativePath, Images.Filename FROM Images LEFT JOIN ImageTypes ON Images.ImageTypeID = ImageTypes.ImageTypeID " &
                                            "WHERE Images.DocID = ? AND (? = 1 OR ISNULL(ImageTypes.Private, 0) = 0) ORDER BY Images.PageNumber", con)
                cmd.Parameters.AddWithValue("@DocID", docID)
                cmd.Parameters.AddWithValue("@IncludePrivate", If(includePrivate, 1, 0))
                Using dr As OleDbDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim pagePath As String = Path.Combine(DocuPro.Export.Exporter.ImagesFolder(), (dr("RelativePath") & "").Replace("\", Path.DirectorySeparatorChar), dr("Filename") & "")
                        If File.Exists(pagePath) Then pages.Add(New AtalaImage(pagePath))
                    End While
                End Using
            End Using
            Using fs As New FileStream(fileName, FileMode.Create)
                Call New TiffEncoder().Save(fs, pages, Nothing)
            End Using
        End Sub
    End Class

End Namespace
