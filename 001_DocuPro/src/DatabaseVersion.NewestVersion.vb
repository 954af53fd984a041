' DatabaseVersion: the newest schema version this program knows, which the update window records
' once every pending update has run (the updates above 266 hold no commands here).
Partial Public Class DatabaseVersion

    Friend ReadOnly Property NewestVersion As Integer
        Get
            Return iNewestVersion
        End Get
    End Property

End Class
