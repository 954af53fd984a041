' AutoTorrensModule.Model.Data: the start page's search criteria for Torrens certificates and the
' module's connection set-up (DataManager), written from the calls in frmStartPage.

Namespace Global.AutoTorrensModule.Model.Data

    Public Class TorrensSearchCriteria
        ''' <summary>Header text; {0} and {1} take DateFrom and DateTo.</summary>
        Public Property SearchTitle As String = "Torrens Certificates"
        Public Property DateFrom As Date?
        Public Property DateTo As Date?
        Public Property CertificateNumber As String = ""
        Public Property Owner As String = ""
        Public Property FileNumber As String = ""
        Public Property Legal As String = ""
        ''' <summary>Matches the deed's or a memorial's document number.</summary>
        Public Property DocumentNumber As String = ""
        Public Property IncludeCancelled As Boolean = True
        ''' <summary>Text, as the start page hands over the max_locate_docs option (which may be
        ''' empty); empty or 0 returns every match.</summary>
        Public Property MaxReturns As String = ""
    End Class

    Public NotInheritable Class DataManager
        ''' <summary>Points the module at the program's server and database.</summary>
        Public Shared Sub InitializeConnection(ByVal server As String, ByVal database As String)
            AutoTorrensModule.Repository.CreateConnectionString("Data Source=" & server & ";Initial Catalog=" & database & ";Integrated Security=True;")
        End Sub

        Public Shared ReadOnly Property ConnectionInitialized As Boolean
            Get
                Return AutoTorrensModule.Repository.IsConnectionSet
            End Get
        End Property
    End Class

End Namespace
