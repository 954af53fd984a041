Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document
Imports DataDynamics.ActiveReports.Export.Tiff
Namespace Automation
Public Class ReportToDocument

    ''' <summary>
    ''' Old images are removed before the new ones are written, so nothing is saved if that removal
    ''' fails; they are put back if the new ones cannot be written.
    ''' </summary>
    Public Function ReplaceDocumentImages(ByVal report As ActiveReport, ByVal docID As Integer) As Boolean

        Dim success As Boolean = False
        Dim backups As New List(Of String)
        If deleteDocImages(docID, backups) Then
            success = saveImages(report, docID, 1)
            If success Then deleteBackups(backups) Else rollbackBackups(backups)
        End If

        Return success

    End Function

    Private Function saveImages(ByVal report As ActiveReport, ByVal docID As Integer, ByVal startPage As Integer) As Boolean
        Using db As New ServerDataDC
            Dim doc = (From d In db.Documents Where d.DocID = docID).FirstOrDefault
            If doc Is Nothing Then
                Return False
            End If
            If report IsNot Nothing AndAlso report.Document.Pages.Count > 0 Then
                Dim docRoot As String = ResourcePath & "\Images"
                ' Images are filed under the department and today's date, e.g. department "Sales"
                ' gives Sales\yyyy\MMM\dd.
                Dim relativePath As String = String.Format("{0}\{1:yyyy}\{1:MMM}\{1:dd}", doc.Department.DeptName, Now())
                Dim exp As New TiffExport
                exp.CompressionScheme = CompressionScheme.Ccitt4
                Dim count As Integer = 0
                Dim written As New List(Of String)
                For Each p In report.Document.Pages
                    count += 1
                    Dim dirPath As String = docRoot & "\" & relativePath & "\"
                    ' Page 3 of document "A100" becomes "A100-0003.tif"; the number widens past
                    ' four digits after page 9999.
                    Dim imagename As String = String.Format("{0}-{1:0000}.tif", doc.DocNumber, count)
                    Try
                        If Not IO.Directory.Exists(dirPath) Then
                            IO.Directory.CreateDirectory(dirPath)
                        End If
                        written.Add(dirPath & imagename)
                        ' The page range is just this page's number, so each page becomes its own
                        ' TIFF file.
                        exp.Export(report.Document, dirPath & imagename, CStr(count))
                        db.Images.InsertOnSubmit(New Image With {.Filename = imagename, .ImageTypeID = 1, .PageNumber = count, .RelativePath = relativePath, .DocID = docID})
                    Catch ex As Exception
                        ' Returning here skips SubmitChanges, so none of the queued image rows are
                        ' committed and the old rows stay; the pages already written are removed.
                        deleteBackups(written)
                        Return False
                    End Try
                Next
                ' The document's page count is set to the number of pages exported.
                doc.Pages = count
                ' The old image rows are deleted in the same submit that adds the new ones.
                db.Images.DeleteAllOnSubmit(From i In db.Images Where i.DocID = docID)
                db.SubmitChanges()
                Return True
            End If
        End Using
        Return False
    End Function

    Private Function deleteDocImages(ByVal docID As Integer, ByVal backups As List(Of String)) As Boolean
        Dim failed As Boolean = False
        ' Each file is copied to a .old backup and then deleted; the first failure stops the loop
        ' and restores the files already moved. The backups are kept for the caller.
        If Not IsDocumentOpen(docID) AndAlso CanSaveDoc(docID) Then
            Using db As New ServerDataDC
                Dim imgs = From i In db.Images Where i.DocID = docID
                Dim docRoot As String = ResourcePath & "\Images"
                For Each img In imgs
                    Dim newName As String
                    Dim imageFullName As String = docRoot & "\" & img.RelativePath & "\" & img.Filename
                    newName = imageFullName.Replace(".tif", ".old")
                    Dim copied As Boolean = False
                    Try
                        IO.File.Copy(imageFullName, newName)
                        copied = True
                        IO.File.Delete(imageFullName)
                        backups.Add(newName)
                    Catch ex As Exception
                        If copied Then
                            Try
                                IO.File.Delete(newName)
                            Catch
                            End Try
                        End If
                        failed = True
                        Exit For
                    End Try
                Next
                If failed Then
                    rollbackBackups(backups)
                End If
            End Using
        Else
            failed = True
        End If
        Return Not failed
    End Function

    Private Sub rollbackBackups(ByVal backups As List(Of String))
        For Each backup In backups
            Dim originalName As String = backup.Replace(".old", ".tif")
            ' An existing file is never overwritten by its backup; errors are ignored so the
            ' remaining backups are still tried.
            If Not IO.File.Exists(originalName) Then
                Try
                    IO.File.Copy(backup, originalName)
                    IO.File.Delete(backup)
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub


    Private Sub deleteBackups(ByVal backups As List(Of String))
        For Each backup In backups
            Try
                ' A backup that cannot be deleted is left in place and does not change the result.
                IO.File.Delete(backup)
            Catch ex As Exception

            End Try
        Next
    End Sub


End Class
End Namespace
