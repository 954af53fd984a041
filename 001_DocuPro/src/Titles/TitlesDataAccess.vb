' The titles module (CSA.Titles), its connection and the reading and writing of rows: DataManager
' holds the server and database DocuPro gives it; the data helper maps rows of Titles, TitleLiens
' and the lookup tables onto the domain objects by column name, over System.Data.OleDb.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Reflection
Imports AdminDb = DocuPro.AdminDb

Namespace Global.CSA.Titles

    ''' <summary>The database the titles module works in, given once by DocuPro.</summary>
    Public NotInheritable Class DataManager
        ''' <summary>
        ''' The private constructor means the class is used only through its shared members.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Set only by InitializeConnection; Nothing or empty means not initialized.
        ''' </summary>
        Private Shared _connectionString As String

        Public Shared ReadOnly Property ConnectionInitialized As Boolean
            Get
                Return Not String.IsNullOrEmpty(_connectionString)
            End Get
        End Property

        ''' <summary>The OLE DB connection string of the server and database.</summary>
        Public Shared ReadOnly Property ConnectionString As String
            Get
                ' The first read without an initialized connection takes DocuPro's current server
                ' and database and stores them. If that information is Nothing, DBConStr is
                ' returned without being stored, so the next read tries again.
                If Not ConnectionInitialized Then
                    ' A title window opened before the start page's titles pane: take DocuPro's
                    ' current database.
                    Dim info = Global.DocuPro.modMain.CurrentConnectionInfo
                    If info IsNot Nothing Then
                        InitializeConnection(info.Server, info.Database)
                    Else
                        Return Global.DocuPro.modMain.DBConStr
                    End If
                End If
                Return _connectionString
            End Get
        End Property

        ''' <summary>
        ''' Builds an SQLOLEDB string using Windows integrated security, with the server and
        ''' database inserted as given. A later call replaces the string for every Open that
        ''' follows.
        ''' </summary>
        Public Shared Sub InitializeConnection(server As String, database As String)
            _connectionString = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;" &
                                "Data Source=" & server & ";Initial Catalog=" & database & ";"
        End Sub
    End Class

End Namespace

Namespace Global.CSA.Titles.Data

    ''' <summary>Connections, commands and the mapping of rows onto objects by column name.</summary>
    Friend Module TitlesDb

        ''' <summary>
        ''' These names are both the column list for INSERT and UPDATE and the property names that
        ''' Values reads, so each must be a public property of the object written. ID is left out:
        ''' Update puts it in the WHERE clause and Insert returns the new one.
        ''' </summary>
        Public ReadOnly TitleColumns As String() = {
            "Number", "TypeCode", "IssueDate", "IssuedBy", "NoCharge", "Color1", "Color2", "Make1", "Make2", "Year",
            "Body", "Model", "VIN", "IsNew", "FactoryPrice", "PurchaseDate", "State", "Country",
            "OwnerName", "OwnerName2", "OwnerAddress1", "OwnerAddress2", "OwnerCity", "OwnerState", "OwnerZip",
            "SellerName", "SellerName2", "SellerAddress1", "SellerAddress2", "SellerCity", "SellerState", "SellerZip",
            "SellerCustomerId", "PriorTitleNumber", "OdometerRead", "OdometerFlag", "SalesTaxNumber", "Fee", "Branded",
            "BrandAlpha", "BrandCode", "InspectionType", "VinInspect", "JTWROS", "Notes1", "Notes2", "Notes3", "Weight",
            "Cancelled", "CancelledDateTime", "CancelledDescription", "EnteredDateTime", "ReceiptID", "DuplicateNumber",
            "InLieuOfNumber", "Trust1", "Trust2", "Trust3", "Trust4", "GUIComments", "DocID",
            "ReturnToName", "ReturnToAddress1", "ReturnToAddress2", "ReturnToAddress3", "ReturnToCity", "ReturnToState",
            "ReturnToZip", "ReturnToPhone", "ReturnToCustomerId", "ReturnedByMail", "ReturnedInPerson", "ReturnDate",
            "VesselType", "HullType", "PropType", "EngineType"}

        ''' <summary>
        ''' Same rule as TitleColumns: each lien column must be a public property of the lien being
        ''' written.
        ''' </summary>
        Public ReadOnly LienColumns As String() = {
            "TitleID", "DocID", "LienHolder", "Amount", "NumberOfTitles", "Pages", "Line1", "Line2", "Line3", "Line4",
            "Notes", "Released", "ReleaseDateTime"}

        ''' <summary>A title row with the issuer's name and its count of liens not released.</summary>
        Public Const TitleSelect As String =
            "SELECT t.*, u.FullName AS IssuedByFullName, " &
            "(SELECT COUNT(*) FROM TitleLiens l WHERE l.TitleID = t.ID AND ISNULL(l.Released, 0) = 0) AS ActiveLienCount " &
            "FROM Titles t LEFT JOIN Users u ON u.UserID = t.IssuedBy "

        ''' <summary>
        ''' The connection is returned open, and the caller owns and disposes it.
        ''' </summary>
        Public Function Open() As OleDbConnection
            Dim con As New OleDbConnection(Global.CSA.Titles.DataManager.ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' Opens its own connection for a single query. The Using closes it even though the Return
        ''' is inside, and the list is already fully read by then.
        ''' </summary>
        Public Function Query(Of T As New)(sql As String, ParamArray values() As Object) As List(Of T)
            Using con = Open()
                Return Query(Of T)(con, Nothing, sql, values)
            End Using
        End Function

        ''' <summary>
        ''' Each row becomes a new T filled by Fill. Columns with no matching property, such as
        ''' IssuedByFullName on a type without it, are ignored. With no connection-less overload, a
        ''' transaction may be passed.
        ''' </summary>
        Public Function Query(Of T As New)(con As OleDbConnection, tran As OleDbTransaction, sql As String, ParamArray values() As Object) As List(Of T)
            Dim list As New List(Of T)
            Using cmd = AdminDb.Command(con, tran, sql, values)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim item As New T
                        Fill(item, r)
                        list.Add(item)
                    End While
                End Using
            End Using
            Return list
        End Function

        ''' <summary>Sets each property named as a column of the row (ID of a lien is LienID).</summary>
        Public Sub Fill(target As Object, r As IDataRecord)
            Dim type = target.GetType()
            For i As Integer = 0 To r.FieldCount - 1
                Dim name = r.GetName(i)
                ' A lien's ID column is stored in its LienID property instead of ID.
                If name = "ID" AndAlso TypeOf target Is Domain.TitleLien Then name = "LienID"
                ' The name lookup ignores case, so a column named vin fills a property named VIN.
                Dim p = type.GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                ' Columns whose property is missing or read-only are skipped, not treated as
                ' errors.
                If p Is Nothing OrElse Not p.CanWrite Then Continue For
                p.SetValue(target, ConvertTo(r.GetValue(i), p.PropertyType), Nothing)
            Next
            ' A lien read from the database always ends in the Unchanged state, whatever its
            ' setters did while it was being filled.
            If TypeOf target Is Domain.TitleLien Then DirectCast(target, Domain.TitleLien).EntityState = Domain.EntityState.Unchanged
        End Sub

        ''' <summary>
        ''' Converts a database value to a property's type, working on the underlying type of a
        ''' nullable.
        ''' </summary>
        Public Function ConvertTo(v As Object, target As Type) As Object
            Dim inner = If(Nullable.GetUnderlyingType(target), target)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                ' A null into a plain value type gives its default (Integer 0, Boolean False); a
                ' null into Integer?, String or another reference type gives Nothing.
                If inner Is target AndAlso target.IsValueType Then Return Activator.CreateInstance(target)
                Return Nothing
            End If
            ' Uses invariant culture, so the number 1.5 becomes "1.5" whatever the machine's
            ' settings.
            If inner Is GetType(String) Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
            ' Text becomes True only for "1" or "true" in any case. Numbers become True when
            ' non-zero, so 2 gives True and 0 gives False.
            If inner Is GetType(Boolean) Then
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim()
                    Return s = "1" OrElse String.Equals(s, "true", StringComparison.OrdinalIgnoreCase)
                End If
                Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
            End If
            If inner Is GetType(Date) Then
                If TypeOf v Is Date Then Return v
                ' Text that is not already a Date is parsed with invariant culture, so a text
                ' column must use a format that culture accepts, or Parse throws.
                Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            End If
            ' Enums are set from the stored integer, so a 1 becomes the member whose value is 1.
            If inner.IsEnum Then Return [Enum].ToObject(inner, Convert.ToInt32(v, CultureInfo.InvariantCulture))
            ' Anything else is converted to the underlying type, so an Integer? property gets an
            ' Integer from a decimal column.
            Return Convert.ChangeType(v, inner, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Returns the values in the order of columns, so they line up with the positional ?
        ''' placeholders that Insert and Update build.
        ''' </summary>
        Public Function Values(source As Object, columns As String()) As Object()
            Dim type = source.GetType()
            Return columns.Select(Function(c) type.GetProperty(c).GetValue(source, Nothing)).ToArray()
        End Function

        ''' <summary>Inserts a row and returns its new ID.</summary>
        Public Function Insert(con As OleDbConnection, tran As OleDbTransaction, table As String, columns As String(), source As Object) As Integer
            ' For example, the columns {"A", "B"} give "INSERT INTO T ([A], [B]) VALUES (?, ?)",
            ' with one placeholder per value. The brackets allow column names that are reserved
            ' words.
            Dim sql = "INSERT INTO " & table & " (" & String.Join(", ", columns.Select(Function(c) "[" & c & "]")) & ") VALUES (" &
                      String.Join(", ", columns.Select(Function(c) "?")) & ")"
            Return AdminDb.Insert(con, tran, sql, Values(source, columns))
        End Function

        Public Sub Update(con As OleDbConnection, tran As OleDbTransaction, table As String, columns As String(), source As Object, id As Integer)
            ' The id is added last because WHERE ID = ? is the last placeholder, and OLE DB
            ' parameters are matched by position, not by name.
            Dim sql = "UPDATE " & table & " SET " & String.Join(", ", columns.Select(Function(c) "[" & c & "] = ?")) & " WHERE ID = ?"
            Dim args = Values(source, columns).Concat({CObj(id)}).ToArray()
            AdminDb.Execute(con, tran, sql, args)
        End Sub

        ''' <summary>A titles setting from the Options table ("" when none).</summary>
        Public Function GetOption(con As OleDbConnection, tran As OleDbTransaction, key As String) As String
            ' Reads only the global setting, the row with no user and no workstation. The & ""
            ' turns a Nothing result into "".
            Return AdminDb.Scalar(con, tran, "SELECT TOP 1 OptionValue FROM Options WHERE OptionKey = ? AND UserID IS NULL AND Workstation IS NULL", key) & ""
        End Function

        Public Sub SetOption(con As OleDbConnection, tran As OleDbTransaction, key As String, value As String)
            ' Tries an update first and inserts the key only when no row was changed. Both
            ' statements run on the connection and transaction the caller passes.
            If AdminDb.Execute(con, tran, "UPDATE Options SET OptionValue = ? WHERE OptionKey = ? AND UserID IS NULL AND Workstation IS NULL", value, key) > 0 Then Return
            AdminDb.Execute(con, tran, "INSERT INTO Options (OptionKey, OptionValue) VALUES (?, ?)", key, value)
        End Sub

    End Module

End Namespace
