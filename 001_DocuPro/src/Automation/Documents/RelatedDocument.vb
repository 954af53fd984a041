' A document that a document made by the automation engine relates to (frmTorrensCertificate: the
' deed a certificate was issued on). Document.Save writes it as a RelatedDocs row. With DocID 0
' it is a link by number alone, as the document window stores a related document that is not
' in this system (RelatedDocNumber, RelatedBook, RelatedPage as text).
Namespace Automation.Documents
Public Class RelatedDocument
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Book As String = ""
    Public Property Page As String = ""
    Public Property PartialRelease As Boolean
    Public Property FullRelease As Boolean

    Public Sub New()

    End Sub

    Public Sub New(docNumber As String)
        Me.DocNumber = docNumber
    End Sub
End Class
End Namespace
