' Stand-in for System.Data.OleDb.OleDbDataReader, written from the calls in DocuPro: reads SQLite's
' rows and gives each column the .NET type its SQL Server type has (the declared column type:
' int -> Integer, bit -> Boolean, datetime -> Date, money/decimal -> Decimal, ...). A computed column
' takes its type from its first value; whole numbers that fit become Integer and text in the stored
' date form becomes Date, as SQL Server would return them.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Inherits DbDataReader

        Private Shared ReadOnly StoredDate As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}(:\d{2}(\.\d{1,7})?)?$")

        Private ReadOnly _cmd As SqliteCommand
        Private _inner As SqliteDataReader
        Private ReadOnly _closeConnection As OleDbConnection
        Private _types() As Type
        Private _pending As Boolean   ' the first row was read ahead and not yet handed out
        Private _hasRows As Boolean
        Private _onRow As Boolean

        Friend Sub New(cmd As SqliteCommand, inner As SqliteDataReader, closeConnection As OleDbConnection)
            _cmd = cmd
            _inner = inner
            _closeConnection = closeConnection
            Try
                TSqlFunctions.ThrowIfFailed()
                StartResult()
            Catch
                Close()
                Throw
            End Try
        End Sub

        ' Reads the first row ahead so that computed columns get their types before Read.
        Private Sub StartResult()
            _hasRows = _inner.FieldCount > 0 AndAlso ReadInner()
            _pending = _hasRows
            _onRow = _hasRows
            ReDim _types(_inner.FieldCount - 1)
            For i As Integer = 0 To _inner.FieldCount - 1
                _types(i) = DeclaredType(_inner.GetDataTypeName(i))
                If _types(i) Is Nothing Then
                    Dim v As Object = If(_hasRows, ConvertRaw(Raw(i), Nothing), DBNull.Value)
                    _types(i) = If(TypeOf v Is DBNull, GetType(String), v.GetType())
                End If
            Next
        End Sub

        Private Function ReadInner() As Boolean
            Dim more As Boolean
            Try
                more = _inner.Read()
            Catch ex As SqliteException
                Throw OleDbCommand.Wrap(ex)
            End Try
            TSqlFunctions.ThrowIfFailed()
            Return more
        End Function

        ' The .NET type of a SQL Server column type name; Nothing for a computed column.
        Friend Shared Function DeclaredType(declared As String) As Type
            Dim t As String = If(declared, "").Replace("[", "").Replace("]", "").Trim().ToUpperInvariant()
            If t.Contains("(") Then t = t.Substring(0, t.IndexOf("("c)).Trim()
            Select Case t
                Case "INT", "INTEGER" : Return GetType(Integer)
                Case "BIGINT" : Return GetType(Long)
                Case "SMALLINT" : Return GetType(Short)
                Case "TINYINT" : Return GetType(Byte)
                Case "BIT", "BOOLEAN" : Return GetType(Boolean)
                Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : Return GetType(DateTime)
                Case "MONEY", "SMALLMONEY", "DECIMAL", "NUMERIC" : Return GetType(Decimal)
                Case "FLOAT", "DOUBLE", "REAL" : Return GetType(Double)
                Case "UNIQUEIDENTIFIER" : Return GetType(Guid)
                Case "IMAGE", "VARBINARY", "BINARY", "BLOB", "TIMESTAMP", "ROWVERSION" : Return GetType(Byte())
                Case "CHAR", "VARCHAR", "NCHAR", "NVARCHAR", "NTEXT", "XML", "SYSNAME" : Return GetType(String)
            End Select
            Return Nothing   ' TEXT too: SQLite names computed text columns so
        End Function

        ' The value as SQLite stores it: Long, Double, String, Byte() or DBNull.
        Private Function Raw(i As Integer) As Object
            If _inner.IsDBNull(i) Then Return DBNull.Value
            Dim v As Object
            Try
                v = _inner.GetValue(i)
            Catch ex As FormatException
                v = _inner.GetString(i)
            End Try
            Return v
        End Function

        Private Shared Function ConvertRaw(v As Object, target As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If target Is Nothing Then
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                If TypeOf v Is String AndAlso StoredDate.IsMatch(CStr(v)) Then
                    Dim d As DateTime? = TSqlFunctions.ToDate(v)
                    If d IsNot Nothing Then Return d.Value
                End If
                Return v
            End If
            If target Is v.GetType() Then Return v
            If target Is GetType(DateTime) Then
                Dim d As DateTime? = TSqlFunctions.ToDate(v)
                If d Is Nothing Then Throw New InvalidCastException("Not a date: " & CStr(v))
                Return d.Value
            End If
            If target Is GetType(Boolean) Then
                If TypeOf v Is String Then Return CBool(v)
                Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
            End If
            If target Is GetType(Guid) Then Return New Guid(CStr(v))
            If target Is GetType(Byte()) Then
                If TypeOf v Is String Then Return Global.System.Text.Encoding.UTF8.GetBytes(CStr(v))
                Return v
            End If
            If target Is GetType(String) Then
                If TypeOf v Is DateTime Then Return CDate(v).ToString(TSqlTranslator.DateFormat, CultureInfo.InvariantCulture)
                Return TSqlFunctions.Text(v)
            End If
            If target Is GetType(Integer) AndAlso TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue) Then Return v
            Return Convert.ChangeType(v, target, CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            If Not _onRow Then Throw New InvalidOperationException("Invalid attempt to read when no data is present.")
            Return ConvertRaw(Raw(ordinal), _types(ordinal))
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function Read() As Boolean
            If _pending Then
                _pending = False
                Return True
            End If
            _onRow = ReadInner()
            Return _onRow
        End Function

        Public Overrides Function NextResult() As Boolean
            _pending = False
            Dim more As Boolean
            Try
                more = _inner.NextResult()
            Catch ex As SqliteException
                Throw OleDbCommand.Wrap(ex)
            End Try
            TSqlFunctions.ThrowIfFailed()
            If more Then StartResult()
            Return more
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _hasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner Is Nothing OrElse _inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function

        ''' <summary>
        ''' Takes the first column whose name matches with case ignored. The real OleDbDataReader
        ''' looks for an exact-case match before a case-insensitive one, so when two columns differ
        ''' only in case this stub can return the other ordinal.
        ''' </summary>
        Public Overrides Function GetOrdinal(name As String) As Integer
            For i As Integer = 0 To FieldCount - 1
                If String.Equals(GetName(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _types(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Private Function [Get](Of T)(ordinal As Integer) As T
            Dim v As Object = GetValue(ordinal)
            If TypeOf v Is T Then Return DirectCast(v, T)
            If TypeOf v Is DBNull Then Throw New InvalidCastException("Data is Null. This method or property cannot be called on Null values.")
            Return DirectCast(ConvertRaw(v, GetType(T)), T)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return [Get](Of Boolean)(ordinal)
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return [Get](Of Byte)(ordinal)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return [Get](Of String)(ordinal)(0)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return [Get](Of DateTime)(ordinal)
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return [Get](Of Decimal)(ordinal)
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return [Get](Of Double)(ordinal)
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return [Get](Of Single)(ordinal)
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return [Get](Of Guid)(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return [Get](Of Short)(ordinal)
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return [Get](Of Integer)(ordinal)
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return [Get](Of Long)(ordinal)
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return [Get](Of String)(ordinal)
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim b() As Byte = [Get](Of Byte())(ordinal)
            If buffer Is Nothing Then Return b.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, b.Length - dataOffset)))
            Array.Copy(b, CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim s As String = GetString(ordinal)
            If buffer Is Nothing Then Return s.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, s.Length - dataOffset)))
            s.CopyTo(CInt(dataOffset), buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        ' Column names and types only (no key information).
        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As New DataTable("SchemaTable")
            t.Columns.Add("ColumnName", GetType(String))
            t.Columns.Add("ColumnOrdinal", GetType(Integer))
            t.Columns.Add("ColumnSize", GetType(Integer))
            t.Columns.Add("DataType", GetType(Type))
            t.Columns.Add("AllowDBNull", GetType(Boolean))
            t.Columns.Add("IsKey", GetType(Boolean))
            t.Columns.Add("IsUnique", GetType(Boolean))
            t.Columns.Add("IsAutoIncrement", GetType(Boolean))
            t.Columns.Add("IsReadOnly", GetType(Boolean))
            For i As Integer = 0 To FieldCount - 1
                ' Each column gets ColumnSize -1, AllowDBNull True, and False for IsKey, IsUnique,
                ' IsAutoIncrement and IsReadOnly, whatever the table declares. The real
                ' OleDbDataReader fills these from the provider's metadata and adds further
                ' columns such as BaseTableName.
                t.Rows.Add(GetName(i), i, -1, _types(i), True, False, False, False, False)
            Next
            Return t
        End Function

        Public Overrides Sub Close()
            If _inner Is Nothing Then Return
            _inner.Dispose()
            _cmd.Dispose()
            _inner = Nothing
            If _closeConnection IsNot Nothing Then _closeConnection.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return DirectCast(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
