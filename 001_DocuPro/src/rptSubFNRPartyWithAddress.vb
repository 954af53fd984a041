''' <summary>The primary grantor or grantee with address (PartyInfo) in the fee and reception report.</summary>
Public Class rptSubFNRPartyWithAddress
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 2.0!, True)
        DetailSection.Height = 0.17!
        AddField(DetailSection, "PartyInfo", 0, 0, PrintWidth).MultiLine = True
    End Sub
End Class
