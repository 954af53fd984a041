Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh database made from the schema in a scratch folder, joined to the program as Main and
''' DBConnect join it (the shared connection, SetDatabase, the administrator logged in).
''' </summary>
Friend Module TestDatabase

    Friend Function Connect() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "docupro-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Using c As New SqliteConnection("Data Source=" & Path.Combine(folder, "docupro.db"))
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DocuPro.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Main creates the shared connection (the OleDb stand-in compiled into the program) and the
        ' user before DBConnect.
        Dim program As Reflection.Assembly = GetType(DocuPro.modMain).Assembly
        program.GetType("DocuPro.modMain").GetField("_sharedConnection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Activator.CreateInstance(program.GetType("System.Data.OleDb.OleDbConnection")))
        modMain.CurrentUser = New cUser
        modMain.MainForm = Nothing
        modMain.ConnectedToDB = modMain.SetDatabase(folder, "docupro")
        modMain.CurrentConnectionInfo = New DatabaseConnectionInfo With {.Name = "Test", .Server = folder, .Database = "docupro", .IsDefault = True}
        ' The start page joins each module to the database the program connected to.
        CSA.Titles.DataManager.InitializeConnection(folder, "docupro")
        Tyler.BirthAndDeath.DataManager.InitializeConnection(folder, "docupro")
        MarriageLicenseModule.EntityDataManager.InitializeConnection(folder, "docupro")
        AutoTorrensModule.Model.Data.DataManager.InitializeConnection(folder, "docupro")
        modMain.CurrentUser.Login("docupro", "", False)
        Return folder
    End Function

    ''' <summary>Runs one statement against the test database and returns its first value.</summary>
    Friend Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Dim cmd = modMain.SharedConnection.CreateCommand()
        cmd.CommandText = sql
        For Each v In values
            cmd.Parameters.AddWithValue("@p", v)
        Next
        Return cmd.ExecuteScalar()
    End Function

End Module
