''' <summary>Parties with their formatted name and address (PartyInfo), one block each: the document sheet's and search results' grantor and grantee columns.</summary>
Public Class rptSubPartyWithAddress
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 3.0!, True)
        DetailSection.Height = 0.2!
        AddField(DetailSection, "PartyInfo", 0, 0, PrintWidth).MultiLine = True
    End Sub
End Class
