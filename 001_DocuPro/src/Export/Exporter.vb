' DocuPro.Export.Exporter: writes documents to a folder, as Export Documents (frmExport), the
' NDRIN export and DeleteDocument (modMain.Types.vb, a copy of each deleted document under
' <resource_path>\DeletedDocs) do. Each document becomes "<DocNumber>.xml", a DataSet of its
' Documents row with its department and instrument names, and, as the Include* flags say, its
' parties, legals, related documents, extended field values and the rest of its index rows; each
' page image is copied beside it as "<DocNumber>-0001.tif" and listed in the Images table. The
' Importer reads such a folder back.
Imports System.Data.OleDb
Imports System.IO

Namespace Export

    Public Class Exporter

        Public Const DataSetName As String = "DocuProDocument"

        Public Property ExportData As Boolean = True
        Public Property ExportImages As Boolean = True
        Public Property IncludeExtended As Boolean
        Public Property IncludeLegals As Boolean = True
        Public Property IncludeParties As Boolean = True
        Public Property IncludeRelating As Boolean = True

        ' Counts of the exports made by this exporter (the export summary report).
        Public Property DocCount As Integer
        Public Property PageCount As Integer
        Public Property ImageCount As Integer
        Public Property XmlFileCount As Integer

        ''' <summary>
        ''' Writes one document into folder. With overwrite False a file already there is kept and
        ''' the document is not written again. Returns False when there is no such document.
        ''' </summary>
        Public Function ExportDoc(ByVal docID As Integer, ByVal con As OleDbConnection, ByVal folder As String, ByVal trans As OleDbTransaction, ByVal overwrite As Boolean) As Boolean
            Dim ds As New DataSet(DataSetName)
            Dim doc = Fill(ds, con, trans, "Documents", "SELECT Documents.*, Departments.DeptName FROM Documents LEFT JOIN Departments ON Documents.DepartmentID = Departments.DeptID WHERE Documents.DocID = ?", docID)
            If doc.Rows.Count = 0 Then Return False
            Dim docNumber As String = doc.Rows(0)("DocNumber") & ""
            Dim baseName As String = SafeFileName(If(docNumber = "", "Doc" & docID, docNumber))
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            Dim xmlPath = Path.Combine(folder, baseName & ".xml")
            If File.Exists(xmlPath) AndAlso Not overwrite Then Return True

            Fill(ds, con, trans, "DocInstruments", "SELECT DocInstruments.*, Instruments.Name AS InstrumentName, Instruments.Code AS InstrumentCode FROM DocInstruments LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE DocInstruments.DocID = ?", docID)
            If IncludeParties Then Fill(ds, con, trans, "Parties", "SELECT * FROM Parties WHERE DocID = ?", docID)
            If IncludeLegals Then
                Fill(ds, con, trans, "Legals", "SELECT Legals.*, Cities.CityName, Subdivisions.SubdivisionName FROM (Legals LEFT JOIN Cities ON Legals.CityID = Cities.CityID) LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID WHERE Legals.DocID = ?", docID)
            End If
            If IncludeRelating Then Fill(ds, con, trans, "RelatedDocs", "SELECT * FROM RelatedDocs WHERE DocID = ?", docID)
            If IncludeExtended Then
                Fill(ds, con, trans, "CustomFieldValues", "SELECT CustomFieldValues.*, CustomFields.FieldName FROM CustomFieldValues LEFT JOIN CustomFields ON CustomFieldValues.FieldID = CustomFields.FieldID WHERE CustomFieldValues.DocID = ?", docID)
            End If
            Fill(ds, con, trans, "DocClasses", "SELECT DocClasses.*, Classes.ClassName FROM DocClasses LEFT JOIN Classes ON DocClasses.ClassID = Classes.ClassID WHERE DocClasses.DocID = ?", docID)
            Fill(ds, con, trans, "AssessorNumbers", "SELECT * FROM AssessorNumbers WHERE DocID = ?", docID)
            Fill(ds, con, trans, "Collateral", "SELECT * FROM Collateral WHERE DocID = ?", docID)
            Dim images = Fill(ds, con, trans, "Images", "SELECT * FROM Images WHERE DocID = ? ORDER BY PageNumber", docID)

            If ExportImages Then
                images.Columns.Add("ExportFile", GetType(String))
                Dim imagesRoot As String = ImagesFolder()
                For Each row As DataRow In images.Rows
                    Dim source = Path.Combine(imagesRoot, (row("RelativePath") & "").Replace("\", Path.DirectorySeparatorChar), row("Filename") & "")
                    Dim target = baseName & "-" & CInt(Val(row("PageNumber") & "")).ToString.PadLeft(4, "0"c) & ".tif"
                    If File.Exists(source) Then
                        File.Copy(source, Path.Combine(folder, target), True)
                        row("ExportFile") = target
                        ImageCount += 1
                    End If
                Next
            End If
            If ExportData Then
                ds.WriteXml(xmlPath, XmlWriteMode.WriteSchema)
                XmlFileCount += 1
            End If
            DocCount += 1
            PageCount += CInt(Val(doc.Rows(0)("Pages") & ""))
            Return True
        End Function

        ''' <summary>Exports each document on a connection of its own.</summary>
        Public Sub ExportDocs(ByVal docIDs As IEnumerable(Of Integer), ByVal folder As String, ByVal overwrite As Boolean, Optional ByVal progress As Action(Of Integer) = Nothing)
            Using con As New OleDbConnection(DBConStr)
                con.Open()
                Dim n As Integer = 0
                For Each id In docIDs
                    ExportDoc(id, con, folder, Nothing, overwrite)
                    n += 1
                    If progress IsNot Nothing Then progress(n)
                Next
            End Using
        End Sub

        ''' <summary>The folder the page images are kept under (Images\RelativePath\Filename).</summary>
        Public Shared Function ImagesFolder() As String
            Dim root As String = GetOption("resource_path")
            If root = "" Then root = Application.StartupPath
            Return Path.Combine(root, "Images")
        End Function

        Public Shared Function SafeFileName(ByVal name As String) As String
            For Each c In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            Return name.Replace("\", "_").Replace("/", "_")
        End Function

        Private Shared Function Fill(ByVal ds As DataSet, ByVal con As OleDbConnection, ByVal trans As OleDbTransaction, ByVal table As String, ByVal sql As String, ByVal docID As Integer) As DataTable
            Dim dt = AdminDb.Table(con, trans, sql, docID)
            dt.TableName = table
            ds.Tables.Add(dt)
            Return dt
        End Function

    End Class

End Namespace
