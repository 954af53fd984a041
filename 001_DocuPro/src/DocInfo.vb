' A recorded document found by its number or by its primary book and page (modMain.NewDocuments.vb
' GetBookPageFromDocNumber, GetDocNumberFromBookPage). A structure, so that when no row matches
' the functions hand back an unset value (DocID 0, the strings Nothing) instead of Nothing.
Public Structure DocInfo
    Public DocID As Long
    Public DocNumber As String
    Public Book As String
    Public Page As String
End Structure
