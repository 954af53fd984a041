' Plain data holder pairing a party name with a read-only flag.
Namespace eRecording.UI
Public Class PartyBinding
    Public Property Name As String
    Public Property IsReadOnly As Boolean
End Class
End Namespace
