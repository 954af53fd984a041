' AutoTorrensModule.Util and ControlHandler: the module's settings that the certificate window
' reads when it records a certificate (kept in the Options table under at_* keys, set in
' frmTorrensManagement) and the factory of the certificate control, written from the calls in
' frmTorrensCertificate.
Imports AutoTorrensModule.Domain

Namespace Global.AutoTorrensModule

    Public Interface ITorrensCertificateControl
        Property CanAddMemorials As Boolean
        Property CanEditMemorials As Boolean
        Property CanDeleteMemorials As Boolean
        ReadOnly Property TorrensCertificate As ITorrensCertificate
        ReadOnly Property InitialFocusControl As Control
        Sub SetMemorialSecurity()
        Sub LoadTorrensForm(ByVal certificate As ITorrensCertificate, ByVal selectedMemorialId As Integer)
        Function Save(ByVal saveType As TorrensSaveType) As Boolean
        Sub TransferCompleting(ByVal transfer As ITorrensTransfer, ByVal resultIsOK As Boolean)
        Sub SaveMemorial(ByVal memorial As ITorrensMemorial)
        Sub TorrensDocumentRecorded(ByVal documentId As Integer)
        Sub AccessNumberField(ByVal locked As Boolean)
        Sub Delete()
        Sub Closing()
        Event TorrensSaved(ByVal sender As Object, ByVal e As EventArgs)
        Event ReportPrint(ByVal sender As Object, ByVal e As TorrensReportEventArgs)
        Event ValidationError(ByVal sender As Object, ByVal e As ValidationErrorEventArgs)
        Event LockTorrens(ByVal sender As Object, ByVal e As EventArgs)
        Event EditMemorial(ByVal sender As Object, ByVal e As TorrensMemorialEventArgs)
        Event DocumentSelected(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer))
        Event OpenRecordedTorrens(ByVal sender As Object, ByVal e As TorrensEventArgs(Of Integer))
        Event OpenTransferDialog(ByVal sender As Object, ByVal e As TorrensEventArgs(Of ITorrensTransfer))
    End Interface

    Public NotInheritable Class ControlHandler
        ''' <summary>A new certificate control (a UserControl that is also ILockable).</summary>
        Public Shared Function GetTorrensControl() As ITorrensCertificateControl
            Return New TorrensCertificateControl
        End Function
    End Class

    Public NotInheritable Class Util
        Public Const AttachRecordingKey As String = "at_attach_recording"
        Public Const RecordingInstrumentKey As String = "at_recording_instrument"
        Public Const RecordingDepartmentKey As String = "at_recording_department"
        Public Const DefaultGrantorKey As String = "at_default_grantor"
        Public Const DeedDateKey As String = "at_deed_date_recorded"

        Public Shared Function GetSetting(ByVal key As String) As String
            Return TorrensDb.ToStr(DocuPro.AdminDb.Scalar(TorrensDb.Connection, Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ? AND (UserID IS NULL OR UserID = 0)", key))
        End Function

        Public Shared Sub SetSetting(ByVal key As String, ByVal value As String)
            If DocuPro.AdminDb.Execute(TorrensDb.Connection, Nothing, "UPDATE Options SET OptionValue = ? WHERE OptionKey = ? AND (UserID IS NULL OR UserID = 0)", value, key) = 0 Then
                DocuPro.AdminDb.Execute(TorrensDb.Connection, Nothing, "INSERT INTO Options (OptionKey, OptionValue) VALUES (?, ?)", key, value)
            End If
        End Sub

        ''' <summary>True: Record attaches an existing document; False: Record creates one.</summary>
        Public Shared Function ShouldUseAttachedRecording() As Boolean
            Return GetSetting(AttachRecordingKey) = "True"
        End Function

        ''' <summary>The instrument of the document that recording creates (0 when not set).</summary>
        Public Shared Function GetRecordingInstrument() As Integer
            Return CInt(Val(GetSetting(RecordingInstrumentKey)))
        End Function

        Public Shared Function GetRecordingDepartment() As Integer
            Return CInt(Val(GetSetting(RecordingDepartmentKey)))
        End Function

        ''' <summary>The grantor put on every recorded certificate (empty for none).</summary>
        Public Shared Function DefaultGrantorName() As String
            Return GetSetting(DefaultGrantorKey)
        End Function

        ''' <summary>True: the recorded document takes the deed's recorded date.</summary>
        Public Shared Function ShouldUseDeedDateAsRecordedDate() As Boolean
            Return GetSetting(DeedDateKey) = "True"
        End Function
    End Class

End Namespace
