' DocuPro.eRecording.Api: the entry to the e-recording services of this workstation. The review
' asks for the instance before it processes a package; the services themselves are the
' controllers (ERecordingController, ERecordingResetController) and ERecordingModule.Repository.

Namespace eRecording

    Public NotInheritable Class Api
        Private Sub New()
        End Sub

        ''' <summary>The e-recording services of this workstation: the database the module works on.</summary>
        Public Interface IeRecordingServices
            ReadOnly Property ConnectionString As String
        End Interface

        Private Class Services
            Implements IeRecordingServices

            Public ReadOnly Property ConnectionString As String Implements IeRecordingServices.ConnectionString
                Get
                    Return Global.ERecordingModule.Repository.ConnectionString
                End Get
            End Property
        End Class

        Private Shared ReadOnly _instance As New Services

        Public Shared Function GetInstance() As IeRecordingServices
            Return _instance
        End Function
    End Class

End Namespace
