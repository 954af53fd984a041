' IeRecDialog: a popup of the e-recording review, shown in the review's PopupContainer. It raises
' Closing when the clerk answers; DialogStatus tells whether it was cancelled.

Public Interface IeRecDialog
    Event Closing(ByVal dialog As IeRecDialog)
    ReadOnly Property DialogStatus As eRecDialogStatus
    ''' <summary>Sizes the popup; callback (when given) is called once the popup closes unless cancelled.</summary>
    Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByVal callback As Action(Of IeRecDialog))
End Interface

Public Class eRecDialogStatus
    Public Property Cancelled As Boolean = True
End Class
