''' <summary>All grantors or grantees of a document (PartyName) in the fee and reception report.</summary>
Public Class rptSubFNRParty
    Inherits SimpleListReport

    Public Sub New()
        MyBase.New("", 2.0!, True)
        DetailSection.Height = 0.17!
        AddField(DetailSection, "PartyName", 0, 0, PrintWidth)
    End Sub
End Class
