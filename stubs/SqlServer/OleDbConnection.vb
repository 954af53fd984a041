' Stand-in for System.Data.OleDb.OleDbConnection: opens the SQLite file that stands for a SQL Server
' database, written from the calls in DocuPro. "Data Source" is the folder that holds the databases
' on this machine and "Initial Catalog" (or "Database") the database: <Data Source>/<Initial Catalog>.db.
' Provider, security and pooling keys are ignored.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _dataSource As String = ""
        Private _catalog As String = ""
        Private _inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then Throw New InvalidOperationException("The connection is open.")
                _connectionString = If(value, "")
                _dataSource = ""
                _catalog = ""
                For Each part As String In _connectionString.Split(";"c)
                    Dim eq As Integer = part.IndexOf("="c)
                    If eq < 0 Then Continue For
                    Dim key As String = part.Substring(0, eq).Trim().ToLowerInvariant()
                    Dim val As String = part.Substring(eq + 1).Trim().Trim(""""c, "'"c)
                    Select Case key
                        Case "data source", "server", "address", "addr", "network address" : _dataSource = val
                        Case "initial catalog", "database" : _catalog = val
                    End Select
                Next
            End Set
        End Property

        ''' <summary>The file that holds the database: the catalog (plus .db when it has no extension) in the Data Source folder.</summary>
        Public ReadOnly Property FilePath As String
            Get
                If _catalog = "" Then Return _dataSource
                Dim name As String = If(Path.HasExtension(_catalog), _catalog, _catalog & ".db")
                Return Path.Combine(_dataSource, name)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return _catalog
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        ' LINQ to SQL reads this to choose its dialect: SQL Server 2008.
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "10.50.1600"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Friend ReadOnly Property Inner As SqliteConnection
            Get
                If _inner Is Nothing Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
                Return _inner
            End Get
        End Property

        Friend Property CurrentTransaction As OleDbTransaction

        ' SQL Server locks rows where SQLite locks the file: a connection that writes while another
        ' one holds a transaction on the same thread would wait for ever. Its commands run inside
        ' that transaction instead, on the holder's SQLite connection, and a transaction it begins
        ' is a savepoint there: what it writes commits or rolls back with the holder's transaction.
        Private Shared ReadOnly Holders As New List(Of OleDbConnection)
        Private _holderThread As Integer

        Friend ReadOnly Property Target As SqliteConnection
            Get
                Dim own As SqliteConnection = Inner
                If CurrentTransaction IsNot Nothing Then Return CurrentTransaction.Target
                Return If(HeldElsewhere(), own)
            End Get
        End Property

        ' The SQLite connection of the transaction another connection holds on this thread and database.
        Private Function HeldElsewhere() As SqliteConnection
            SyncLock Holders
                For Each c As OleDbConnection In Holders
                    If c IsNot Me AndAlso c.CurrentTransaction IsNot Nothing AndAlso c._holderThread = Threading.Thread.CurrentThread.ManagedThreadId AndAlso c.FilePath = FilePath Then Return c._inner
                Next
            End SyncLock
            Return Nothing
        End Function

        Friend Sub Release()
            SyncLock Holders
                Holders.Remove(Me)
            End SyncLock
        End Sub

        Public Overrides Sub Open()
            If _inner IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim file As String = FilePath
            If file = "" OrElse Not System.IO.File.Exists(file) Then
                Throw New OleDbException("Cannot open database """ & _catalog & """ requested by the login. The login failed. (no file " & file & ")")
            End If
            TSqlFunctions.Register()
            Dim c As New SqliteConnection("Data Source=" & file & ";Version=3;FailIfMissing=True;Journal Mode=WAL;Default Timeout=15")
            Try
                c.Open()
                Using cmd As SqliteCommand = c.CreateCommand()
                    cmd.CommandText = "PRAGMA busy_timeout=15000;"
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                c.Dispose()
                Throw New OleDbException(ex.Message, ex)
            End Try
            _inner = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If _inner Is Nothing Then Return
            If CurrentTransaction IsNot Nothing Then CurrentTransaction.Rollback()
            _inner.Dispose()
            _inner = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        ''' <summary>Brings State up to date after a network change: a database file never drops, so it is.</summary>
        Public Sub ResetState()
        End Sub

        ''' <summary>
        ''' This stub also works on a closed connection, only changing the catalog, and it reopens
        ''' only when the connection was open. The library throws InvalidOperationException when the
        ''' connection is not open.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Dim wasOpen As Boolean = State = ConnectionState.Open
            Close()
            _catalog = databaseName
            If wasOpen Then Open()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OleDbTransaction
            Return DirectCast(BeginDbTransaction(isolationLevel), OleDbTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If CurrentTransaction IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            Dim own As SqliteConnection = Inner
            Dim held As SqliteConnection = HeldElsewhere()
            Try
                If held IsNot Nothing Then
                    CurrentTransaction = New OleDbTransaction(Me, held, isolationLevel)
                    Return CurrentTransaction
                End If
                ' The isolation level is only stored and reported by IsolationLevel. The SQLite
                ' transaction is begun without it, while the library passes the level on to the
                ' provider.
                CurrentTransaction = New OleDbTransaction(Me, own.BeginTransaction(), isolationLevel)
                _holderThread = Threading.Thread.CurrentThread.ManagedThreadId
                SyncLock Holders
                    Holders.Add(Me)
                End SyncLock
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
            Return CurrentTransaction
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As OleDbConnection
        Private _inner As SqliteTransaction
        Private ReadOnly _level As IsolationLevel
        Private _target As SqliteConnection
        Private ReadOnly _savepoint As String
        Private Shared _savepoints As Integer

        Friend ReadOnly Property Target As SqliteConnection
            Get
                Return _target
            End Get
        End Property

        Friend Sub New(connection As OleDbConnection, inner As SqliteTransaction, level As IsolationLevel)
            _connection = connection
            _inner = inner
            _target = inner.Connection
            _level = level
        End Sub

        ' A second connection's transaction: a savepoint in the transaction the holder's SQLite connection runs.
        Friend Sub New(connection As OleDbConnection, holder As SqliteConnection, level As IsolationLevel)
            _connection = connection
            _target = holder
            _level = level
            _savepoint = "j" & Threading.Interlocked.Increment(_savepoints)
            Execute("SAVEPOINT " & _savepoint)
        End Sub

        Private Sub Execute(sql As String)
            Using cmd As SqliteCommand = _target.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return If(_target Is Nothing, Nothing, _connection)
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return _level
            End Get
        End Property

        Public Overrides Sub Commit()
            If _target Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Try
                If _inner Is Nothing Then Execute("RELEASE " & _savepoint) Else _inner.Commit()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            Finally
                Finish()
            End Try
        End Sub

        Public Overrides Sub Rollback()
            If _target Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Try
                If _inner Is Nothing Then Execute("ROLLBACK TO " & _savepoint & "; RELEASE " & _savepoint) Else _inner.Rollback()
            Finally
                Finish()
            End Try
        End Sub

        Private Sub Finish()
            If _inner IsNot Nothing Then _inner.Dispose()
            _inner = Nothing
            _target = Nothing
            If _connection.CurrentTransaction Is Me Then _connection.CurrentTransaction = Nothing
            _connection.Release()
        End Sub

        ''' <summary>
        ''' Disposing rolls back an unfinished transaction, as the library does. Because Rollback
        ''' runs Finish, the owning connection's CurrentTransaction is cleared and the connection
        ''' leaves Holders.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _target IsNot Nothing Then Rollback()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
