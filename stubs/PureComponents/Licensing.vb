' Stand-in for PureComponents ActionSet and EntrySet licensing: modMain.Main stores a run-time licence
' key here. It is a plain property; nothing checks it and nothing is granted by it.

Namespace PureComponents.ActionSet

    Public NotInheritable Class Licensing
        Private Sub New()
        End Sub

        ''' <summary>Holds the key it is given. Nothing reads or checks it.</summary>
        Public Shared Property RunTimeLicenseKey As String
    End Class

End Namespace

Namespace PureComponents.EntrySet

    Public NotInheritable Class Licensing
        Private Sub New()
        End Sub

        ''' <summary>Holds the key it is given. Nothing reads or checks it.</summary>
        Public Shared Property RunTimeLicenseKey As String
    End Class

End Namespace
