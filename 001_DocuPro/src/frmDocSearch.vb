' The document search window: an MDI child that hosts the WPF DocumentSearch view (frmDocSearch.Designer.vb)
' and opened by the toolbar's Doc Search and the start page's Search Docs. frmMain sends it the
' "Export" tool code, which exports the documents the search found.
Public Class frmDocSearch

    Public Sub ToolCode(ByVal sCode As String)
        Select Case sCode
            Case "Export"
                Dim docs As New Collection
                Dim engine = DocumentSearch1.SearchEngine
                If engine.HasCriteria Then
                    For Each row As DocSearchResult In engine.GetDocs
                        docs.Add(row.DocID)
                    Next
                End If
                If docs.Count = 0 Then
                    Beep()
                    Exit Sub
                End If
                Dim frmE As New frmExport
                frmE.Docs = docs
                frmE.Show()
        End Select
    End Sub

End Class
