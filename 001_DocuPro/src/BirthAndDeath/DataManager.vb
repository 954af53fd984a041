' The birth and death module (Tyler.BirthAndDeath): its connection to DocuPro's database, given the
' server and database by the start page and the document window (InitializeConnection), and the
' option keys it keeps in the Options table. Written from the calls in frmStartPage, frmDocument and
' frmOptions. The module opens a connection of its own for each piece of work, since its search runs
' on a background worker and must not share DocuPro's SharedConnection.
Imports System.Data.OleDb

Namespace Global.Tyler.BirthAndDeath

    Public NotInheritable Class DataManager
        Private Sub New()
        End Sub

        Private Shared _connectionString As String

        Public Shared ReadOnly Property ConnectionInitialized As Boolean
            Get
                Return Not String.IsNullOrEmpty(_connectionString)
            End Get
        End Property

        ''' <summary>Points the module at a database, in the form DocuPro itself connects with.</summary>
        Public Shared Sub InitializeConnection(server As String, database As String)
            _connectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;" &
                                "Data Source=" & server & ";Initial Catalog=" & database & ";"
        End Sub

        ''' <summary>A new connection of the module's own, which AdminDb opens and closes.</summary>
        Friend Shared Function Connection() As OleDbConnection
            If Not ConnectionInitialized Then
                Throw New InvalidOperationException("The birth and death module has no database: call DataManager.InitializeConnection first.")
            End If
            Return New OleDbConnection(_connectionString)
        End Function

        ''' <summary>An option's value as DocuPro's GetOption reads it; "" when the key has no row.</summary>
        Friend Shared Function GetOption(key As String) As String
            Return DocuPro.AdminDb.Scalar(Connection(), Nothing, "SELECT OptionValue FROM Options WHERE OptionKey = ?", key) & ""
        End Function

    End Class

End Namespace

Namespace Global.Tyler.BirthAndDeath.Options

    ''' <summary>The module's option keys (Options.OptionKey).</summary>
    Public NotInheritable Class Keys
        Private Sub New()
        End Sub

        ''' <summary>DeptID of the department birth and death documents are recorded in.</summary>
        Public Const Department As String = "birthdeath_department"
        ''' <summary>InstrumentID of the instrument a birth record is recorded as.</summary>
        Public Const BirthInstrument As String = "birthdeath_birth_instrument"
        ''' <summary>InstrumentID of the instrument a death record is recorded as.</summary>
        Public Const DeathInstrument As String = "birthdeath_death_instrument"
        ''' <summary>The start page's saved layout of the results grid (per user).</summary>
        Public Const BirthDeathGridView As String = "birthdeath_grid_view"
    End Class

End Namespace
