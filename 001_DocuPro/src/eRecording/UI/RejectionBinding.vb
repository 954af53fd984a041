' Plain data holder for one rejection reason: its text, id, and predefined, checked and previous
' flags.
Namespace eRecording.UI
Public Class RejectionBinding
    Public Property Reason As String
    Public Property Predefined As Boolean
    Public Property IsChecked As Boolean
    Public Property IsFromPrevious As Boolean
    Public Property ReasonID As Integer
End Class
End Namespace
