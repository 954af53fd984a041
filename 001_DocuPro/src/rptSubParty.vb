''' <summary>Party names of a document (DocID, PartyName), one a line: the index and search reports' grantor and grantee columns.</summary>
Public Class rptSubParty
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 2.5!, True)
        DetailSection.Height = 0.17!
        AddField(DetailSection, "PartyName", 0, 0, PrintWidth)
    End Sub
End Class
