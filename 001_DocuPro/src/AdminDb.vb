' AdminDb: the data calls that the program's added windows and modules share: a query's rows, a
' statement, a single value, an insert's new identity, each with its values passed for the ?
' markers in order, on a connection of its own (DBConStr) or on the caller's connection and
' transaction. A closed connection handed in (a module's Connection()) is opened for that one
' call and disposed after it; an open one is left to its caller.
Imports System.Data.OleDb

Friend NotInheritable Class AdminDb

    ''' <summary>A command with its values, for a caller that reads it itself.</summary>
    Friend Shared Function Command(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, cn)
        If tr IsNot Nothing Then cmd.Transaction = tr
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Private Shared Function Run(Of T)(ByVal cn As OleDbConnection, ByVal work As Func(Of T)) As T
        If cn.State = ConnectionState.Open Then Return work()
        Using cn
            cn.Open()
            Return work()
        End Using
    End Function

    ''' <summary>The rows of a query, on a connection of its own.</summary>
    Friend Shared Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Table(New OleDbConnection(DBConStr), Nothing, sql, values)
    End Function

    Friend Shared Function Table(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Return Run(cn, Function()
                           Dim dt As New DataTable
                           Using cmd = Command(cn, tr, sql, values), r = cmd.ExecuteReader()
                               dt.Load(r)
                           End Using
                           Return dt
                       End Function)
    End Function

    ''' <summary>Runs a statement on a connection of its own; returns the rows it touched.</summary>
    Friend Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Execute(New OleDbConnection(DBConStr), Nothing, sql, values)
    End Function

    Friend Shared Function Execute(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Run(cn, Function()
                           Using cmd = Command(cn, tr, sql, values)
                               Return cmd.ExecuteNonQuery()
                           End Using
                       End Function)
    End Function

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Friend Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Scalar(New OleDbConnection(DBConStr), Nothing, sql, values)
    End Function

    Friend Shared Function Scalar(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return Run(cn, Function()
                           Using cmd = Command(cn, tr, sql, values)
                               Dim v = cmd.ExecuteScalar()
                               Return If(IsDBNull(v), Nothing, v)
                           End Using
                       End Function)
    End Function

    ''' <summary>Inserts a row and returns its new identity.</summary>
    Friend Shared Function Insert(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Insert(New OleDbConnection(DBConStr), Nothing, sql, values)
    End Function

    Friend Shared Function Insert(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Return Run(cn, Function()
                           Execute(cn, tr, sql, values)
                           Return CInt(Val(Scalar(cn, tr, "SELECT @@IDENTITY") & ""))
                       End Function)
    End Function

End Class
