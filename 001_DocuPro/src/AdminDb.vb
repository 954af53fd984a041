' AdminDb: the few data calls that the Tools and admin windows (security, settings, batch scan,
' import, export, return, restore) share: a query's rows, a statement, a single value, each with
' its values passed for the ? markers in order, on their own connection or on the caller's
' connection and transaction.
Imports System.Data.OleDb

Friend NotInheritable Class AdminDb

    Private Shared Function MakeCommand(ByVal sql As String, ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal values() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, cn)
        If tr IsNot Nothing Then cmd.Transaction = tr
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>The rows of a query, on a connection of its own.</summary>
    Friend Shared Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Return Table(cn, Nothing, sql, values)
        End Using
    End Function

    Friend Shared Function Table(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd = MakeCommand(sql, cn, tr, values), r = cmd.ExecuteReader()
            dt.Load(r)
        End Using
        Return dt
    End Function

    ''' <summary>Runs a statement on a connection of its own; returns the rows it touched.</summary>
    Friend Shared Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Return Execute(cn, Nothing, sql, values)
        End Using
    End Function

    Friend Shared Function Execute(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using cmd = MakeCommand(sql, cn, tr, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Friend Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Return Scalar(cn, Nothing, sql, values)
        End Using
    End Function

    Friend Shared Function Scalar(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cmd = MakeCommand(sql, cn, tr, values)
            Dim v = cmd.ExecuteScalar()
            Return If(IsDBNull(v), Nothing, v)
        End Using
    End Function

    ''' <summary>Inserts a row and returns its new identity.</summary>
    Friend Shared Function Insert(ByVal cn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Execute(cn, tr, sql, values)
        Return CInt(Val(Scalar(cn, tr, "SELECT @@IDENTITY") & ""))
    End Function

End Class
