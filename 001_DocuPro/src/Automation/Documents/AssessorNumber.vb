' Holds an assessor number and a flag for whether it came from a receipt.
Namespace Automation.Documents
Public Class AssessorNumber
    Public Property AssessorNumber As String
    Public Property FromReceipt As Boolean

    Public Sub New()

    End Sub

    Public Sub New(ByVal value As String)
        Me.AssessorNumber = value
    End Sub
End Class
End Namespace
