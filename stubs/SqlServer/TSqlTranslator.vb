' Stand-in for SQL Server's dialect: turns the T-SQL that DocuPro and LINQ to SQL send into SQLite's,
' written from the SQL in DocuPro's sources. Token based: string literals, [names] and comments are
' never rewritten inside.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Module TSqlTranslator

        ' Every date goes to SQLite as text in this form, so text order is date order.
        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

        ' T-SQL functions and their SQLite (or SqlFunctions.vb) names.
        Private ReadOnly FunctionNames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ISNULL", "ifnull"}, {"SUBSTRING", "substr"}, {"SCOPE_IDENTITY", "last_insert_rowid"},
            {"LEN", "tsql_len"}, {"LEFT", "tsql_left"}, {"RIGHT", "tsql_right"}, {"GETDATE", "tsql_getdate"},
            {"DATEADD", "tsql_dateadd"}, {"DATEDIFF", "tsql_datediff"}, {"DATEPART", "tsql_datepart"},
            {"YEAR", "tsql_year"}, {"MONTH", "tsql_month"}, {"DAY", "tsql_day"}, {"CONVERT", "tsql_convert"},
            {"ISNUMERIC", "tsql_isnumeric"}}

        ' Functions whose first argument is a bare word (a date part or a type name), passed on as text.
        Private ReadOnly WordFirstArgument As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "DATEADD", "DATEDIFF", "DATEPART", "CONVERT"}

        Private ReadOnly StatementStarts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE"}

        Private ReadOnly TokenPattern As New Regex(
            "\s+|--[^\n]*|/\*.*?\*/|[Nn]?'(?:[^']|'')*'|\[[^\]]*\]|""[^""]*""|@@?\w+|\?|[A-Za-z_#][\w$#]*|\d+(?:\.\d+)?(?:[eE][-+]?\d+)?|<>|!=|<=|>=|\|\||.",
            RegexOptions.Singleline Or RegexOptions.Compiled)

        Private ReadOnly UsDate As New Regex("^\d{1,2}/\d{1,2}/\d{4}(\s+\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?(\s*[AaPp][Mm])?)?$")
        Private ReadOnly IsoDate As New Regex("^\d{4}-\d{2}-\d{2}([ T]\d{2}:\d{2}(:\d{2}(\.\d+)?)?)?$")

        Private Class Token
            Public Text As String
            Public Sub New(t As String)
                Text = t
            End Sub
            Public ReadOnly Property IsSpace As Boolean
                Get
                    Return Text.Length = 0 OrElse Char.IsWhiteSpace(Text(0)) OrElse Text.StartsWith("--") OrElse Text.StartsWith("/*")
                End Get
            End Property
            Public ReadOnly Property IsString As Boolean
                Get
                    Return Text.StartsWith("'") OrElse (Text.Length > 1 AndAlso (Text(0) = "N"c OrElse Text(0) = "n"c) AndAlso Text(1) = "'"c)
                End Get
            End Property
            Public Function IsWord(word As String) As Boolean
                Return String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
            End Function
        End Class

        ''' <summary>
        ''' Rewrites one command text. Each ? marker becomes @__p1, @__p2, ... in order (positionalCount
        ''' returns how many); isTextParameter says whether a named parameter holds text (for +).
        ''' </summary>
        Friend Function Translate(sql As String, ByRef positionalCount As Integer, isTextParameter As Func(Of String, Boolean)) As String
            Dim toks As New List(Of Token)
            For Each m As Match In TokenPattern.Matches(If(sql, ""))
                toks.Add(New Token(m.Value))
            Next
            positionalCount = 0

            For i As Integer = 0 To toks.Count - 1
                Dim t As Token = toks(i)
                If t.IsSpace Then Continue For
                If t.IsString Then
                    If t.Text(0) <> "'"c Then t.Text = t.Text.Substring(1)
                    t.Text = NormalizeDateLiteral(t.Text)
                ElseIf t.Text = "?" Then
                    positionalCount += 1
                    t.Text = "@__p" & positionalCount
                ElseIf t.IsWord("@@IDENTITY") Then
                    t.Text = "last_insert_rowid()"
                ElseIf t.IsWord("LIMIT") Then
                    ' T-SQL has no LIMIT: the word is a column (Customers.Limit), a keyword to SQLite.
                    t.Text = "[" & t.Text & "]"
                ElseIf (t.IsWord("dbo") OrElse t.IsWord("[dbo]")) AndAlso NextIndex(toks, i) > 0 AndAlso toks(NextIndex(toks, i)).Text = "." Then
                    ' [dbo].[Table]: SQLite has no schemas; drop the owner.
                    toks(NextIndex(toks, i)).Text = ""
                    t.Text = ""
                ElseIf Char.IsLetter(t.Text(0)) AndAlso FunctionNames.ContainsKey(t.Text) AndAlso IsCall(toks, i) Then
                    Dim name As String = t.Text
                    t.Text = FunctionNames(name)
                    If WordFirstArgument.Contains(name) Then
                        Dim a As Integer = NextIndex(toks, NextIndex(toks, i))
                        If a > 0 AndAlso Char.IsLetter(toks(a).Text(0)) Then
                            toks(a).Text = "'" & toks(a).Text & "'"
                            ' CONVERT(varchar(10), ...): the size goes.
                            Dim s As Integer = NextIndex(toks, a)
                            If s > 0 AndAlso toks(s).Text = "(" Then
                                While s < toks.Count AndAlso toks(s).Text <> ")"
                                    toks(s).Text = ""
                                    s += 1
                                End While
                                If s < toks.Count Then toks(s).Text = ""
                            End If
                        End If
                    End If
                End If
            Next

            ' String + becomes ||: a + beside a text literal or a text parameter.
            For i As Integer = 0 To toks.Count - 1
                If toks(i).Text <> "+" Then Continue For
                Dim p As Integer = PrevIndex(toks, i), n As Integer = NextIndex(toks, i)
                If (p >= 0 AndAlso IsText(toks(p), isTextParameter)) OrElse (n > 0 AndAlso IsText(toks(n), isTextParameter)) Then
                    toks(i).Text = "||"
                End If
            Next

            MoveTopToLimit(toks)
            RewriteCrossApply(toks)
            FlattenNestedJoins(toks)
            SplitStatements(toks)
            RewriteCreateTable(toks)

            Dim sb As New StringBuilder
            For Each t As Token In toks
                ' SQL Server reads "4Order" as 4 and Order; SQLite needs the space.
                If sb.Length > 0 AndAlso t.Text <> "" AndAlso Char.IsDigit(sb(sb.Length - 1)) AndAlso Char.IsLetter(t.Text(0)) Then sb.Append(" "c)
                sb.Append(t.Text)
            Next
            Return sb.ToString()
        End Function

        ' LINQ to SQL's left join on an association ("Group Join r In .Receipts On di.Document.ReceiptID
        ' Equals r.ReceiptID Into g ... g.DefaultIfEmpty()"): "CROSS APPLY ((SELECT NULL AS [EMPTY]) AS
        ' [t1] LEFT OUTER JOIN (SELECT ... [t3].[DocID] = [t0].[DocID] ...) AS [t4] ON 1=1)". SQLite has
        ' no APPLY: each comparison of the subquery with an outer column moves to the ON of a plain
        ' LEFT JOIN, its inner column selected by the subquery as [__applyN].
        Private Sub RewriteCrossApply(toks As List(Of Token))
            Dim count As Integer = 0
            Dim i As Integer = 0
            While i < toks.Count
                Dim apply As Integer = NextIndex(toks, i)
                Dim open As Integer = If(apply > 0, NextIndex(toks, apply), -1)
                If Not (toks(i).IsWord("CROSS") AndAlso apply > 0 AndAlso toks(apply).IsWord("APPLY") AndAlso open > 0 AndAlso toks(open).Text = "(") Then
                    i += 1
                    Continue While
                End If
                Dim close As Integer = Closing(toks, open)
                ' The applied subquery: the first ( after the one-row (SELECT NULL AS [EMPTY]).
                Dim subOpen As Integer = Closing(toks, NextIndex(toks, open)) + 1
                While subOpen < close AndAlso toks(subOpen).Text <> "("
                    subOpen += 1
                End While
                Dim subClose As Integer = Closing(toks, subOpen)
                Dim onIndex As Integer = subClose
                While onIndex < close AndAlso Not toks(onIndex).IsWord("ON")
                    onIndex += 1
                End While
                Dim subAlias As String = toks(PrevIndex(toks, onIndex)).Text
                Dim inner As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For j As Integer = subOpen To subClose
                    If toks(j).IsWord("AS") AndAlso NextIndex(toks, j) > 0 Then inner.Add(toks(NextIndex(toks, j)).Text)
                Next
                Dim conditions As New List(Of String), columns As New List(Of String)
                For j As Integer = subOpen To subClose
                    ' [a].[x] = [b].[y], one side inside the subquery and the other outside.
                    Dim p(6) As Integer
                    p(0) = j
                    For k As Integer = 1 To 6
                        p(k) = If(p(k - 1) > 0, NextIndex(toks, p(k - 1)), -1)
                    Next
                    If p(6) < 0 OrElse p(6) > subClose OrElse toks(p(1)).Text <> "." OrElse toks(p(3)).Text <> "=" OrElse toks(p(5)).Text <> "." Then Continue For
                    Dim left As String = toks(p(0)).Text & "." & toks(p(2)).Text, right As String = toks(p(4)).Text & "." & toks(p(6)).Text
                    If inner.Contains(toks(p(0)).Text) = inner.Contains(toks(p(4)).Text) Then Continue For
                    If Not inner.Contains(toks(p(0)).Text) Then
                        Dim swap As String = left : left = right : right = swap
                    End If
                    count += 1
                    columns.Add(", " & left & " AS [__apply" & count & "]")
                    conditions.Add(subAlias & ".[__apply" & count & "] = " & right & " AND ")
                    toks(p(0)).Text = "1=1"
                    For k As Integer = 1 To 6
                        toks(p(k)).Text = ""
                    Next
                Next
                ' The columns go before the subquery's own FROM.
                Dim from As Integer = NextIndex(toks, subOpen)
                While from < subClose AndAlso Not toks(from).IsWord("FROM")
                    If toks(from).Text = "(" Then from = Closing(toks, from)
                    from += 1
                End While
                toks(onIndex).Text = "ON " & String.Join("", conditions)
                toks(from).Text = String.Join("", columns) & " " & toks(from).Text
                toks(apply).Text = "JOIN"
                toks(open).Text = ""
                toks(close).Text = ""
                i = close + 1
            End While
        End Sub

        ' The index of the ) that closes the ( at open.
        Private Function Closing(toks As List(Of Token), open As Integer) As Integer
            Dim depth As Integer = 0
            For j As Integer = open To toks.Count - 1
                If toks(j).Text = "(" Then depth += 1
                If toks(j).Text = ")" Then depth -= 1
                If depth = 0 Then Return j
            Next
            Return toks.Count - 1
        End Function

        ' Nested inner joins, "JOIN a JOIN b ON x ON y": SQLite takes no second ON in a row, but for
        ' inner joins "JOIN a JOIN b ON x AND y" is the same join.
        Private Sub FlattenNestedJoins(toks As List(Of Token))
            Dim waiting As New Dictionary(Of Integer, Stack(Of Boolean))
            Dim lastWasOn As New Dictionary(Of Integer, Boolean)
            Dim depth As Integer = 0, outer As Boolean = False
            For i As Integer = 0 To toks.Count - 1
                Dim t As Token = toks(i)
                If t.IsSpace OrElse t.IsString Then Continue For
                If t.Text = "(" Then depth += 1 : Continue For
                If t.Text = ")" Then depth -= 1 : Continue For
                If Not waiting.ContainsKey(depth) Then waiting(depth) = New Stack(Of Boolean) : lastWasOn(depth) = False
                If t.IsWord("LEFT") OrElse t.IsWord("RIGHT") OrElse t.IsWord("FULL") OrElse t.IsWord("OUTER") OrElse t.IsWord("CROSS") Then
                    outer = True
                ElseIf t.IsWord("JOIN") Then
                    waiting(depth).Push(Not outer)
                    outer = False
                    lastWasOn(depth) = False
                ElseIf t.IsWord("ON") Then
                    Dim inner As Boolean = waiting(depth).Count = 0 OrElse waiting(depth).Pop()
                    If lastWasOn(depth) AndAlso inner Then t.Text = "AND"
                    lastWasOn(depth) = True
                ElseIf t.IsWord("WHERE") OrElse t.IsWord("GROUP") OrElse t.IsWord("ORDER") OrElse t.IsWord("SELECT") OrElse t.IsWord("UNION") OrElse t.Text = ";" Then
                    waiting(depth).Clear()
                    lastWasOn(depth) = False
                End If
            Next
        End Sub

        ' A date written in a string literal as SQL Server reads it (m/d/yyyy [h:mm[:ss] [AM]] or
        ' yyyy-mm-dd [hh:mm[:ss]]) becomes the stored date form; other literals stay.
        Private Function NormalizeDateLiteral(lit As String) As String
            Dim body As String = lit.Substring(1, lit.Length - 2)
            Dim d As String = NormalizeDateText(body)
            Return If(d Is body, lit, "'" & d & "'")
        End Function

        ' The same for a text parameter's value: SQL Server converts it when it meets a datetime.
        Friend Function NormalizeDateText(text As String) As String
            Dim body As String = text.Trim()
            Dim d As DateTime
            If UsDate.IsMatch(body) AndAlso DateTime.TryParse(body, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, d) Then
                Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
            End If
            If IsoDate.IsMatch(body) AndAlso DateTime.TryParse(body, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
            End If
            Return text
        End Function

        Private Function IsText(t As Token, isTextParameter As Func(Of String, Boolean)) As Boolean
            If t.IsString Then Return True
            If t.Text.StartsWith("@") AndAlso Not t.Text.StartsWith("@@") AndAlso isTextParameter IsNot Nothing Then Return isTextParameter(t.Text)
            Return False
        End Function

        Private Function IsCall(toks As List(Of Token), i As Integer) As Boolean
            Dim n As Integer = NextIndex(toks, i)
            Return n > 0 AndAlso toks(n).Text = "("
        End Function

        Private Function NextIndex(toks As List(Of Token), i As Integer) As Integer
            For j As Integer = i + 1 To toks.Count - 1
                If Not toks(j).IsSpace Then Return j
            Next
            Return -1
        End Function

        Private Function PrevIndex(toks As List(Of Token), i As Integer) As Integer
            For j As Integer = i - 1 To 0 Step -1
                If Not toks(j).IsSpace Then Return j
            Next
            Return -1
        End Function

        ' SELECT [DISTINCT] TOP n / TOP (n): drop it and end that SELECT (at its closing parenthesis,
        ' its ;, or the end of the text) with LIMIT n.
        Private Sub MoveTopToLimit(toks As List(Of Token))
            For i As Integer = 0 To toks.Count - 1
                If Not toks(i).IsWord("TOP") Then Continue For
                Dim p As Integer = PrevIndex(toks, i)
                If p < 0 OrElse Not (toks(p).IsWord("SELECT") OrElse toks(p).IsWord("DISTINCT")) Then Continue For
                Dim j As Integer = NextIndex(toks, i)
                If j < 0 Then Continue For
                Dim count As String
                Dim last As Integer
                If toks(j).Text = "(" Then
                    Dim k As Integer = NextIndex(toks, j)
                    Dim c As Integer = NextIndex(toks, k)
                    If k < 0 OrElse c < 0 OrElse toks(c).Text <> ")" Then Continue For
                    count = toks(k).Text
                    last = c
                Else
                    count = toks(j).Text
                    last = j
                End If
                For r As Integer = i To last
                    toks(r).Text = ""
                Next
                Dim depth As Integer = 0
                Dim e As Integer = last + 1
                While e < toks.Count
                    Dim s As String = toks(e).Text
                    If s = "(" Then
                        depth += 1
                    ElseIf s = ")" Then
                        If depth = 0 Then Exit While
                        depth -= 1
                    ElseIf s = ";" AndAlso depth = 0 Then
                        Exit While
                    End If
                    e += 1
                End While
                ' Before any trailing comment, which would swallow it.
                While e - 1 > last AndAlso toks(e - 1).IsSpace
                    e -= 1
                End While
                toks.Insert(e, New Token(" LIMIT " & count & " "))
            Next
        End Sub

        ' T-SQL runs statements that follow each other without a ; (LINQ to SQL's
        ' "INSERT ... VALUES (...)  SELECT CONVERT(Int,SCOPE_IDENTITY())", DDL batches): put the ; in.
        Private Sub SplitStatements(toks As List(Of Token))
            Dim depth As Integer = 0
            Dim first As String = Nothing
            Dim sawValues As Boolean = False
            Dim i As Integer = 0
            While i < toks.Count
                Dim t As Token = toks(i)
                If t.Text = "(" Then
                    depth += 1
                ElseIf t.Text = ")" Then
                    depth -= 1
                ElseIf t.Text = ";" Then
                    ' An empty statement (T-SQL's "; WITH cte ..."), which SQLite refuses.
                    If first Is Nothing Then t.Text = ""
                    first = Nothing
                    sawValues = False
                ElseIf depth = 0 AndAlso Not t.IsSpace AndAlso Not t.IsString Then
                    If t.IsWord("VALUES") Then sawValues = True
                    If StatementStarts.Contains(t.Text) Then
                        Dim p As Integer = PrevIndex(toks, i)
                        Dim prev As String = If(p >= 0, toks(p).Text.ToUpperInvariant(), ";")
                        Dim starts As Boolean
                        If first Is Nothing OrElse prev = ";" OrElse first = "WITH" Then
                            ' A WITH's common table expressions go on into the statement that uses them.
                            starts = False
                        ElseIf t.IsWord("SELECT") Then
                            starts = Not (prev = "UNION" OrElse prev = "ALL" OrElse prev = "EXCEPT" OrElse prev = "INTERSECT") AndAlso
                                     Not (first = "INSERT" AndAlso Not sawValues)
                        Else
                            starts = Not (prev = "ON" OrElse prev = "FOR")
                        End If
                        If starts Then
                            toks.Insert(i, New Token(";"))
                            i += 1
                            sawValues = False
                        End If
                        If first Is Nothing OrElse starts OrElse first = "WITH" Then first = t.Text.ToUpperInvariant()
                    ElseIf first Is Nothing Then
                        first = t.Text.ToUpperInvariant()
                    End If
                End If
                i += 1
            End While
        End Sub

        Private ReadOnly TypeNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "int", "bigint", "smallint", "tinyint", "bit", "datetime", "smalldatetime", "date", "money", "smallmoney",
            "decimal", "numeric", "float", "real", "uniqueidentifier", "image", "varbinary", "binary",
            "char", "varchar", "nchar", "nvarchar", "text", "ntext"}
        Private ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "char", "varchar", "nchar", "nvarchar", "text", "ntext"}

        ' CREATE TABLE in SQL Server's form: [type] names lose their brackets, an IDENTITY column becomes
        ' SQLite's INTEGER PRIMARY KEY AUTOINCREMENT (its PRIMARY KEY CLUSTERED constraint goes),
        ' (MAX) sizes go, and every text column compares case-insensitively (COLLATE NOCASE) as
        ' SQL Server's default collation does.
        Private Sub RewriteCreateTable(toks As List(Of Token))
            Dim i As Integer = 0
            While i < toks.Count
                If Not (toks(i).IsWord("CREATE") AndAlso NextIndex(toks, i) > 0 AndAlso toks(NextIndex(toks, i)).IsWord("TABLE")) Then
                    i += 1
                    Continue While
                End If
                ' The column list: from the first ( to its closing ).
                Dim open As Integer = i
                While open < toks.Count AndAlso toks(open).Text <> "("
                    open += 1
                End While
                Dim close As Integer = Closing(toks, open)
                Dim hasIdentity As Boolean = False
                Dim depth As Integer = 0
                Dim j As Integer = open + 1
                While j < close
                    Dim t As Token = toks(j)
                    If t.Text = "(" Then depth += 1
                    If t.Text = ")" Then depth -= 1
                    Dim bare As String = t.Text.Trim("["c, "]"c)
                    If depth = 0 AndAlso TypeNames.Contains(bare) AndAlso PrevIndex(toks, j) > open AndAlso toks(PrevIndex(toks, j)).Text <> "," Then
                        t.Text = bare
                        Dim n As Integer = NextIndex(toks, j)
                        Dim last As Integer = j
                        If n > 0 AndAlso toks(n).Text = "(" Then
                            Dim c As Integer = n
                            While toks(c).Text <> ")"
                                c += 1
                            End While
                            If toks(NextIndex(toks, n)).IsWord("MAX") Then
                                For r As Integer = n To c
                                    toks(r).Text = ""
                                Next
                            End If
                            last = c
                        End If
                        Dim k As Integer = NextIndex(toks, last)
                        If k > 0 AndAlso toks(k).IsWord("IDENTITY") Then
                            t.Text = "INTEGER"
                            toks(k).Text = "PRIMARY KEY AUTOINCREMENT"
                            Dim c As Integer = NextIndex(toks, k)
                            If c > 0 AndAlso toks(c).Text = "(" Then
                                While toks(c).Text <> ")"
                                    toks(c).Text = ""
                                    c += 1
                                End While
                                toks(c).Text = ""
                            End If
                            hasIdentity = True
                        ElseIf TextTypes.Contains(bare) Then
                            toks(last).Text &= " COLLATE NOCASE"
                        End If
                        j = last
                    ElseIf depth = 0 AndAlso (t.IsWord("CLUSTERED") OrElse t.IsWord("NONCLUSTERED")) Then
                        t.Text = ""
                    ElseIf depth = 0 AndAlso t.IsWord("WITH") AndAlso toks(NextIndex(toks, j)).Text = "(" Then
                        ' A constraint's index options, WITH (PAD_INDEX = OFF, ...).
                        Dim e As Integer = Closing(toks, NextIndex(toks, j))
                        For r As Integer = j To e
                            toks(r).Text = ""
                        Next
                        j = e
                    ElseIf depth = 0 AndAlso hasIdentity AndAlso t.IsWord("CONSTRAINT") Then
                        ' A table constraint naming the primary key that the IDENTITY column already is.
                        Dim n As Integer = NextIndex(toks, NextIndex(toks, j))
                        If n > 0 AndAlso toks(n).IsWord("PRIMARY") Then
                            Dim p As Integer = PrevIndex(toks, j)
                            If p > 0 AndAlso toks(p).Text = "," Then toks(p).Text = ""
                            Dim e As Integer = j
                            While toks(e).Text <> ")"
                                toks(e).Text = ""
                                e += 1
                            End While
                            toks(e).Text = ""
                            j = e
                        End If
                    ElseIf depth = 0 Then
                        DropFilegroup(toks, j)
                    End If
                    j += 1
                End While
                i = close + 1
                While DropFilegroup(toks, NextIndex(toks, close))
                End While
            End While
        End Sub

        ' Drops the filegroup a table or index is placed on, "ON [PRIMARY]" or "TEXTIMAGE_ON [PRIMARY]" at
        ' i (where SQL Server keeps it; SQLite has one file); False when there is none.
        Private Function DropFilegroup(toks As List(Of Token), i As Integer) As Boolean
            If i < 0 OrElse Not (toks(i).IsWord("ON") OrElse toks(i).IsWord("TEXTIMAGE_ON")) Then Return False
            Dim n As Integer = NextIndex(toks, i)
            If n < 0 OrElse Not (toks(n).Text.StartsWith("[") OrElse toks(n).IsWord("PRIMARY")) Then Return False
            toks(i).Text = ""
            toks(n).Text = ""
            Return True
        End Function

    End Module

End Namespace
