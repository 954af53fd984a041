' Utilities.Extensions: ToValue, which reads a nullable column of a LINQ entity as a plain value,
' 0 (the type's default) when the column is null (Automation/Documents/Document.vb GetAutoBook:
' BookType.NextAvailPage, IncrementBy, MaxPagesPerBook).
Imports System.Runtime.CompilerServices

Namespace Global.DocuPro.Utilities

    Public Module Extensions
        <Extension()>
        Public Function ToValue(Of T As Structure)(ByVal value As T?) As T
            Return value.GetValueOrDefault()
        End Function
    End Module

End Namespace
