' A grantor or grantee of a document made by the automation engine (Document.AddGrantor/AddGrantee,
' frmTorrensCertificate): Document.Save writes each as a Parties row (PartyName cut to 70
' characters, SortOrder renumbered from 1 in list order).
Namespace Automation.Documents
Public Class Party
    Public Property Name As String
    Public Property Sort As Integer

    Public Sub New()

    End Sub

    Public Sub New(name As String, sort As Integer)
        Me.Name = name
        Me.Sort = sort
    End Sub
End Class
End Namespace
