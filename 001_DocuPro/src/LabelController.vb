' Where the label layouts live: the "Labels" folder under the resource path, and the default
' document label that the options window stores by file name (option "default_doc_label").
Public Class LabelController

    ''' <summary>The file name of a label path (with or without its extension).</summary>
    Public Shared Function GetFileNameFromPath(ByVal path As String, ByVal withExtension As Boolean) As String
        If String.IsNullOrEmpty(path) Then Return ""
        Dim name As String = path.Substring(Math.Max(path.LastIndexOf("\"c), path.LastIndexOf("/"c)) + 1)
        If Not withExtension AndAlso name.Contains(".") Then name = name.Substring(0, name.LastIndexOf("."c))
        Return name
    End Function

    ''' <summary>The full path of the default document label, or "" when none is set or its file is gone.</summary>
    Public Shared Function GetDocumentLabelPath() As String
        Dim name As String = GetOption("default_doc_label") & ""
        If name = "" Then Return ""
        Dim path As String = GetOption(DocuProResourcePath) & "\Labels\" & name
        If IO.File.Exists(path) Then Return path
        Return ""
    End Function
End Class

''' <summary>Which printer a label contract's label goes to.</summary>
Public Enum LabelPrinterType As Integer
    Primary = 0
    Secondary = 1
    [Return] = 2
End Enum

''' <summary>A label to print for a document: its layout file and the printer it goes to.</summary>
Public Class LabelContract
    Public Property AbsoluteFilePath As String
    Public Property PrinterType As LabelPrinterType
    Public Property IsPrintable As Boolean = True
End Class
