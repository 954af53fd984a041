' Stand-in for System.Data.OleDb.OleDbCommand and its parameters, written from the calls in DocuPro:
' translates the T-SQL (TSqlTranslator), binds ? markers by position and @name markers by name, and
' runs it on the connection's SQLite database. Dates, and text that SQL Server would read as a date,
' bind as text in TSqlTranslator.DateFormat; booleans as 1/0, decimals as doubles.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private _transaction As OleDbTransaction
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            CommandText = cmdText
            _connection = connection
            _transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _transaction
            End Get
            Set(value As OleDbTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        ''' <summary>
        ''' Cancel does nothing in this stub, while the library asks the provider to stop a command
        ''' that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing in this stub, while the library has the provider build a prepared
        ''' version of the command first.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ' The SQLite command for the translated text with its parameters bound.
        Private Function Build() As SqliteCommand
            If _connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            If _connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
            ' Only text commands run in this stub; the library also accepts
            ' CommandType.StoredProcedure and CommandType.TableDirect.
            If CommandType <> CommandType.Text Then Throw New NotSupportedException("Only CommandType.Text is supported.")

            Dim positional As Integer
            Dim sql As String = TSqlTranslator.Translate(CommandText, positional,
                Function(name As String)
                    Dim p As OleDbParameter = _parameters.Find(name)
                    If name.StartsWith("@__p") Then
                        Dim i As Integer = CInt(name.Substring(4)) - 1
                        p = If(i < _parameters.Count, _parameters(i), Nothing)
                    End If
                    Return p IsNot Nothing AndAlso TypeOf p.Value Is String
                End Function)
            If positional > _parameters.Count Then
                Throw New OleDbException("No value given for one or more required parameters.")
            End If

            TSqlFunctions.ClearError()
            Dim cmd As SqliteCommand = _connection.Target.CreateCommand()
            cmd.CommandText = sql
            cmd.CommandTimeout = CommandTimeout
            If positional > 0 Then
                For i As Integer = 0 To positional - 1
                    cmd.Parameters.Add(New SqliteParameter("@__p" & (i + 1), ToSqlite(_parameters(i).Value)))
                Next
            Else
                ' With no ? markers, parameters bind here by name, as @name. The library's OleDb
                ' provider ignores parameter names for text commands and binds only by position to
                ' ? markers.
                For Each p As OleDbParameter In _parameters
                    Dim name As String = If(p.ParameterName, "")
                    If Not name.StartsWith("@") Then name = "@" & name
                    cmd.Parameters.Add(New SqliteParameter(name, ToSqlite(p.Value)))
                Next
            End If
            Return cmd
        End Function

        Private Shared Function ToSqlite(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return CDate(v).ToString(TSqlTranslator.DateFormat, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
            If TypeOf v Is Decimal Then Return CDbl(v)
            If TypeOf v Is Char Then Return CStr(v)
            If TypeOf v Is String Then Return TSqlTranslator.NormalizeDateText(CStr(v))
            If TypeOf v Is Guid Then Return v.ToString()
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            If v.GetType().FullName = "System.Data.Linq.Binary" Then Return v.GetType().GetMethod("ToArray").Invoke(v, Nothing)
            Return v
        End Function

        Private Function Run(Of T)(work As Func(Of SqliteCommand, T)) As T
            Dim cmd As SqliteCommand = Build()
            Try
                Return work(cmd)
            Catch ex As SqliteException
                cmd.Dispose()
                Throw Wrap(ex)
            End Try
        End Function

        Friend Shared Function Wrap(ex As SqliteException) As OleDbException
            Dim msg As String = ex.Message
            ' A lock that outlived the busy timeout is what SQL Server reports as a deadlock victim.
            If ex.ErrorCode = SQLiteErrorCode.Busy OrElse ex.ErrorCode = SQLiteErrorCode.Locked Then
                msg = "Transaction was deadlocked on lock resources with another process. " & msg
            End If
            Return New OleDbException(msg, ex)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Run(Function(c)
                           Using c
                               Dim n As Integer = c.ExecuteNonQuery()
                               TSqlFunctions.ThrowIfFailed()
                               Return n
                           End Using
                       End Function)
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                Do
                    If r.FieldCount > 0 Then
                        Dim v As Object = If(r.Read(), r.GetValue(0), Nothing)
                        ' Finish the remaining statements of the batch.
                        Do While r.NextResult()
                        Loop
                        Return v
                    End If
                Loop While r.NextResult()
            End Using
            Return Nothing
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return Run(Function(c) New OleDbDataReader(c, c.ExecuteReader(behavior And Not CommandBehavior.CloseConnection),
                                                        If((behavior And CommandBehavior.CloseConnection) <> 0, _connection, Nothing)))
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public Enum OleDbType
        Empty = 0
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        BSTR = 8
        [Boolean] = 11
        [Variant] = 12
        [Decimal] = 14
        TinyInt = 16
        BigInt = 20
        Guid = 72
        Binary = 128
        [Char] = 129
        WChar = 130
        Numeric = 131
        DBTimeStamp = 135
        VarChar = 200
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
        LongVarBinary = 205
    End Enum

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, type As OleDbType)
            ParameterName = name
            OleDbType = type
        End Sub

        ''' <summary>
        ''' In this stub, OleDbType and DbType are separate defaults that neither follow each other
        ''' nor Value. In the library, setting one also sets the other, and the type is inferred
        ''' from Value when none was set.
        ''' </summary>
        Public Property OleDbType As OleDbType = OleDbType.VarWChar
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overloads Function Add(parameterName As String, type As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, type))
        End Function

        Public Overloads Function Add(p As OleDbParameter) As OleDbParameter
            _items.Add(p)
            Return p
        End Function

        Public Overrides Function Add(value As Object) As Integer
            _items.Add(DirectCast(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Friend Function Find(name As String) As OleDbParameter
            Dim i As Integer = IndexOf(name)
            Return If(i < 0, Nothing, _items(i))
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                Dim p As OleDbParameter = Find(name)
                If p Is Nothing Then Throw New IndexOutOfRangeException("No parameter named " & name & ".")
                Return p
            End Get
            Set(value As OleDbParameter)
                _items(IndexOf(name)) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            ' Leading @ signs are stripped before the case-insensitive comparison, so "@id" finds
            ' a parameter named "id" here. The library compares the names as they were given.
            Dim bare As String = If(parameterName, "").TrimStart("@"c)
            Return _items.FindIndex(Function(p) String.Equals(If(p.ParameterName, "").TrimStart("@"c), bare, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Find(parameterName)
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub
    End Class

End Namespace
