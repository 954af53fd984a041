' DataAccess.DocumentProvider: makes a Documents entity (ServerDataDC's Document) from a reader
' over Documents rows, as DeleteDocument (modMain.Types.vb) does to tell the notifier which document
' it deleted. Each column that names a property of the entity sets it.
Imports System.Data.Common

Namespace DataAccess

    Public Class DocumentProvider

        ''' <summary>The document of the reader's first row (Nothing when it has none); the reader is closed.</summary>
        Public Function GetDocumentFromReader(ByVal reader As DbDataReader) As Document
            Try
                If Not reader.Read() Then Return Nothing
                Dim doc As New Document
                For i As Integer = 0 To reader.FieldCount - 1
                    Dim prop = GetType(Document).GetProperty(reader.GetName(i))
                    If prop Is Nothing OrElse Not prop.CanWrite OrElse reader.IsDBNull(i) Then Continue For
                    Dim target = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
                    Try
                        prop.SetValue(doc, Convert.ChangeType(reader.GetValue(i), target), Nothing)
                    Catch ex As InvalidCastException
                        ' A column of another type than the entity's (none in the schema) is left out.
                    Catch ex As FormatException
                    End Try
                Next
                Return doc
            Finally
                reader.Close()
            End Try
        End Function

    End Class

End Namespace
