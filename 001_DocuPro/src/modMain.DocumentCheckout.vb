' Builds document numbers from a department's format string, reads auto-book page allocation,
' adapts SQL text to the active database engine, and manages document windows and checkouts.
' FormatDocNumber expands each format tag through ReplaceTag, taking book and page from an
' AutoBookInfo like the one GetAutoBook returns. OpenDocument runs checkout, image-use,
' restriction and existence checks before it reuses or creates a frmDocument under MainForm.
' Checkout state lives in the DocumentCheckouts table. CheckoutDoc and CheckInDoc write it, and
' the DocCheckedOut* helpers read it through DocCheckedOutBy, treating any result above -1 as the
' holding user's ID.
Imports DFO = DocuProExternalFactory.Order
Imports System.Text.RegularExpressions
Imports System.Reflection

Partial Module modMain

    ''' <summary>
    ''' When a Connection is passed, the lookup runs on it inside Trans and the connection is left
    ''' open for the caller. Otherwise a private connection on DBConStr is opened and closed here.
    ''' Example: format "[book]-[inc:5]" with Book "B12" and iDocNum 42 gives "B12-00042".
    ''' </summary>
    Public Function FormatDocNumber(ByVal iDocNum As Integer, ByVal iDeptID As Integer, ByRef autoBook As AutoBookInfo, Optional ByVal Connection As OleDb.OleDbConnection = Nothing, Optional ByVal Trans As OleDb.OleDbTransaction = Nothing) As String

        'Replace [INC] with iDocNum
        'Replace [BOOK] with autobook.Book
        'Replace [PAGE] with autobook.Page
        'Replace [YEAR] with The current year
        'Replace [DOY] with The current day of the year [1-366]
        'Replace [MIL] with Militime (hhmmss)
        'Replace [MIL0] with Militime-minutes (hhmm0)
        Dim ocm As New OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection
        Dim s, DocNum, Book, Page As String


        DocNum = ""
        ' Concatenating with "" turns a Nothing field into an empty string, so a missing book or
        ' page expands to nothing.
        Book = autoBook.Book & ""
        Page = autoBook.Page & ""

        If Not Connection Is Nothing Then
            conn = Connection
            ocm.Transaction = Trans
        Else
            conn.ConnectionString = DBConStr
            conn.Open()
        End If
        ocm.Connection = conn

        Dim query As String = "SELECT DocNumberFormat FROM Departments WHERE DeptID = " & iDeptID
        ocm.CommandText = query
        ' With no matching department row the format is empty, and so is the returned number.
        s = ocm.ExecuteScalar & ""

        s = ReplaceTag(s, "[inc]", iDocNum)
        s = ReplaceTag(s, "[book]", Book)
        s = ReplaceTag(s, "[page]", Page)
        s = ReplaceTag(s, "[year]", Now.Year.ToString)
        s = ReplaceTag(s, "[doy]", Now.DayOfYear.ToString)
        s = ReplaceTag(s, "[mil]", Format(Now, "HHmmss"))
        ' In the format "HHmm0", the trailing 0 is not a date specifier and is copied literally,
        ' so 14:05:33 gives "14050". The [mil] pattern cannot match "[mil0]", so the two tags
        ' never interfere.
        s = ReplaceTag(s, "[mil0]", Format(Now, "HHmm0"))

        DocNum = s

        ocm.Dispose()

        If Connection Is Nothing Then
            conn.Close()
        End If

        Return DocNum
    End Function
    ''' <summary>
    ''' Replaces every occurrence of a tag, with or without a width suffix, by Value. Brackets in
    ''' Tag are optional because they are stripped and re-added in the pattern.
    ''' </summary>
    Public Function ReplaceTag(ByVal Source As String, ByVal Tag As String, ByVal Value As String) As String
        ' Pulls the digits out of the captured suffix, e.g. "::6" becomes "6". With no suffix the
        ' group is empty, Val gives 0, and the value is inserted unpadded.
        Dim RE As New System.Text.RegularExpressions.Regex("(\d+)")
        Dim s, s2 As String
        Dim i As Integer
        Dim Match As System.Text.RegularExpressions.Match

        Tag = Tag.Replace("[", "")
        Tag = Tag.Replace("]", "")

        ' The suffix is one or more colons then digits, so "[inc]", "[inc:6]" and "[inc::6]" all
        ' match, but "[incx]" does not.
        Dim r As New System.Text.RegularExpressions.Regex("\[" & Tag & "(:+\d+)?\]")

        s = Source

        For Each Match In r.Matches(Source)
            s2 = Match.Value
            ' The width is the run of digits after the colon in the matched tag. With [inc:6] and a
            ' value of 42 the result is 000042; a value longer than the width is left whole.
            i = Val(RE.Match(Match.Groups(1).Value).Value)
            If i > 0 Then
                s2 = Value.PadLeft(i, "0")
            Else
                s2 = Value
            End If
            ' Replace works on text rather than position, so every identical copy of the tag is
            ' replaced in the first pass. Later matches with the same text then find nothing left
            ' to change.
            s = s.Replace(Match.Value, s2)
        Next

        Return s
    End Function

    ''' <summary>
    ''' Opens its own connection each call. It returns True when the department's format contains
    ''' "book" anywhere (case-sensitive), which covers "[book]" and "[book:3]".
    ''' </summary>
    Public Function UseBookPageFormat(ByVal iDept As Integer) As Boolean
        Dim ocm As New OleDb.OleDbCommand
        Dim conn As New OleDb.OleDbConnection
        Dim s As String

        conn.ConnectionString = DBConStr
        conn.Open()

        ocm.Connection = conn

        Dim query As String = "SELECT DocNumberFormat FROM Departments WHERE DeptID = " & iDept
        ocm.CommandText = query

        s = ocm.ExecuteScalar & ""

        ocm.Dispose()
        conn.Close()

        If s.Contains("book") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted literal. With bEscapeWildcards, LIKE wildcards
    ''' are bracketed for the current engine: * and ? on Jet, % and _ on SQL Server. Example on SQL
    ''' Server: "50%_a" becomes "50[%][_]a". Other engines get only the quote doubling.
    ''' </summary>
    Public Function SQLSafe(ByVal sIn As String, Optional ByVal bEscapeWildcards As Boolean = False) As String
        Dim s As String

        s = sIn & ""

        s = s.Replace("'", "''")

        If bEscapeWildcards Then
            If DBMode = DataServer.Jet Then
                ' "[" is escaped before the wildcards so that the brackets added around them are
                ' not escaped again.
                s = s.Replace("[", "[[]")
                s = s.Replace("*", "[*]")
                s = s.Replace("?", "[?]")
            ElseIf DBMode = DataServer.MSSQL Then
                s = s.Replace("[", "[[]")
                s = s.Replace("%", "[%]")
                s = s.Replace("_", "[_]")
            End If
        End If

        Return s
    End Function

    ''' <summary>
    ''' Turns engine-neutral markers into engine syntax: &lt;DT&gt;&lt;/DT&gt; becomes quotes on SQL
    ''' Server and # on Jet. Boolean and wildcard markers become the module's SQL_* values for every
    ''' mode.
    ''' </summary>
    Public Function SQLCompat(ByVal sql As String) As String
        Dim sBefore As String = sql

        If DBMode = DataServer.MSSQL Then
            sBefore = sBefore.Replace("<DT>", "'")
            sBefore = sBefore.Replace("</DT>", "'")
        ElseIf DBMode = DataServer.Jet Then
            sBefore = sBefore.Replace("<DT>", "#")
            sBefore = sBefore.Replace("</DT>", "#")
        End If

        sBefore = sBefore.Replace("<TRUE />", SQL_TRUE)
        sBefore = sBefore.Replace("<FALSE />", SQL_FALSE)
        sBefore = sBefore.Replace("<LIKE_ANY />", SQL_WC_ALL)
        sBefore = sBefore.Replace("<LIKE_SINGLE />", SQL_WC_CHAR)
        Return sBefore
    End Function

    ''' <summary>
    ''' Only reads. It runs on the caller's connection and transaction and computes NextAvailPage
    ''' without storing it. Example: NextAvailPage 10, IncrementBy 0, PageCount 3 gives Page 10 and
    ''' next 13; with MaxPagesPerBook 12 that sets MaxPagesReached.
    ''' </summary>
    Public Function GetAutoBook(ByVal InstrumentID As Integer, ByVal PageCount As Integer, ByVal con As OleDb.OleDbConnection, _
                                    ByVal trans As OleDb.OleDbTransaction) As AutoBookInfo
        Dim ocm As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim ab As AutoBookInfo

        Dim IncrementBy, MaxPages As Integer
        Dim CurrentBook As String
        Dim CurrentPage As Integer

        ab = New AutoBookInfo
        ocm.Connection = con
        ocm.Transaction = trans

        Dim query As String = "SELECT BookTypes.* FROM Instruments INNER JOIN BookTypes ON BookTypes.BookTypeID = Instruments.BookTypeID " & _
            "WHERE Instruments.InstrumentID = " & InstrumentID & " AND BookTypes.AutoBookEnabled = <TRUE />"
        ocm.CommandText = SQLCompat(query)

        dr = ocm.ExecuteReader

        If dr.Read Then
            CurrentBook = dr("CurrentBookName") & ""
            ' Empty or null columns pass through Val as 0.
            CurrentPage = Val(dr("NextAvailPage") & "")
            IncrementBy = Val(dr("IncrementBy") & "")
            MaxPages = Val(dr("MaxPagesPerBook") & "")

            ab.Book = CurrentBook
            ab.Page = CurrentPage
            ab.AutoEnabled = True
            ab.BookTypeID = Val(dr("BookTypeID"))
            If IncrementBy = 0 Then 'If they have no increment set, up the page by the number of pages in this document.
                ab.NextAvailPage = CurrentPage + PageCount
            Else
                ab.NextAvailPage = CurrentPage + IncrementBy
            End If
            ' A MaxPagesPerBook of 0 or less means no page limit.
            If MaxPages > 0 And ab.NextAvailPage > MaxPages Then
                ab.MaxPagesReached = True
            End If
        Else
            ' When no auto-book-enabled book type is found, NextAvailPage, BookTypeID and
            ' MaxPagesReached keep their defaults.
            ab.Book = ""
            ab.Page = ""
            ab.AutoEnabled = False
        End If

        dr.Close()
        ocm.Dispose()

        Return ab
    End Function

    ''' <summary>
    ''' Despite the parameter name, the value is matched against Instruments.InstrumentID. Returns
    ''' an empty string when no book type is joined.
    ''' </summary>
    Public Function GetBookType(ByVal InstrumentTypeID As Long) As String

        Dim conAutoBook As New OleDb.OleDbConnection
        Dim ocm As New OleDb.OleDbCommand

        Dim s As String = ""

        ' A fresh connection is built from SharedConnection's connection string, so
        ' SharedConnection itself is not used or closed.
        conAutoBook.ConnectionString = SharedConnection.ConnectionString
        conAutoBook.Open()

        Dim query As String = "SELECT BookTypes.TypeName FROM Instruments INNER JOIN BookTypes ON Instruments.BookTypeID = BookTypes.BookTypeID " & _
            "WHERE Instruments.InstrumentID = " & InstrumentTypeID
        ocm.Connection = conAutoBook
        ocm.CommandText = query

        s = ocm.ExecuteScalar & ""

        ocm.Dispose()
        conAutoBook.Close()

        Return s
    End Function

    Public Function IsDocumentOpen(ByVal docID As Integer) As Boolean
        Dim f As Form
        IsDocumentOpen = False
        For Each f In MainForm.MdiChildren
            If TypeOf f Is frmDocument AndAlso (CType(f, frmDocument).lDocID = docID) Then
                Return True
            End If
        Next
    End Function

    Public Sub UpdateTitlesLookups(ByVal lookupType As CSA.Titles.Domain.LookupType)
        For Each form As Form In MainForm.MdiChildren
            If TypeOf form Is TitleForm Then
                CType(form, TitleForm).RefreshLookup(lookupType)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Grid and None share the value 0, so they compare equal everywhere.
    ''' </summary>
    Public Enum DocOpenSource
        Grid = 0
        None = 0
        Search = 1
        Workflow = 2
        ScanQueue = 3
        LoanMaturity = 4
        IndexQueue = 5
        ValidationQueue = 6
        ReturnQueue = 7
        AutoTorrensQueue = 8
        OtherWorkflow = 100
    End Enum

    ''' <summary>
    ''' Returns the existing or new window, or Nothing when a check refuses. Only the index, return,
    ''' scan, validation and other-workflow queues trigger the checkout check and set FromWorkflow;
    ''' Workflow and AutoTorrensQueue do not.
    ''' </summary>
    Public Function OpenDocument(ByVal iDocID As Integer, ByVal Source As DocOpenSource, Optional owner As Object = Nothing) As frmDocument

        Dim doc As frmDocument
        Dim bfound, bFromWorkflow As Boolean
        Dim fMain As Form

        bfound = False
        bFromWorkflow = False

        'Check this first thing to avoid wasted disk i/o.
        If Source = modMain.DocOpenSource.IndexQueue Or Source = modMain.DocOpenSource.ReturnQueue Or Source = modMain.DocOpenSource.ScanQueue Or Source = modMain.DocOpenSource.ValidationQueue Or Source = modMain.DocOpenSource.OtherWorkflow Then
            bFromWorkflow = True
            ' Passing True makes the helper show who holds the document before this returns.
            If DocCheckedOutToOther(iDocID, True) Then
                Return Nothing
            End If
        End If

        If Not CanOpenDoc(iDocID) Then
            MessageBox.Show("Document could not be opened because one or more images are in use.", "Open Document", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return Nothing
        End If

        For Each fMain In MainForm.MdiChildren
            ' Windows are matched by full type name, so this depends on the root namespace staying
            ' DocuPro.
            If fMain.GetType.ToString = "DocuPro.frmDocument" Then
                doc = fMain
                If doc.lDocID = iDocID Then
                    doc.Activate()
                    bfound = True
                    Exit For
                End If
            End If
        Next

        If Not bfound Then
            If IsDocRestricted(iDocID) AndAlso Not CurrentUser.HasRights("view_res") Then
                ShowToast("That document is restricted.", 4000)
                ' Exit Function leaves the unassigned return value, so the caller receives Nothing
                ' as in the other refusals.
                Exit Function
            End If
            If Not DocExists(iDocID) Then
                ShowToast("Document not found.", 4000)
                Exit Function
            End If

            doc = New frmDocument
            doc.OpenedFrom = Source
            doc.OpeningOwner = owner
            doc.FromWorkflow = bFromWorkflow
            doc.OpenDoc(iDocID)
            doc.MdiParent = MainForm
            doc.Show()
        End If

        Return doc

    End Function

    ''' <summary>
    ''' Closes only the first window showing that document.
    ''' </summary>
    Public Sub CloseDocument(ByVal docID As Integer)
        Dim fMain As Form
        Dim doc As frmDocument
        For Each fMain In MainForm.MdiChildren
            If fMain.GetType.ToString = "DocuPro.frmDocument" Then
                doc = fMain
                If doc.lDocID = docID Then
                    doc.Close()
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Duration in hours comes from checkoutDuration if given, else the wf_checkouttime option,
    ''' with 0 (including an empty option) falling back to 8. Returns False without writing when
    ''' anyone, the current user included, already holds the document. When a dataContext is passed,
    ''' the insert is submitted through it.
    ''' </summary>
    Public Function CheckoutDoc(DocID As Integer, Optional ByRef dataContext As ServerDataDC = Nothing, Optional checkoutDuration As Integer = -1) As Boolean
        Dim _dc As ServerDataDC
        If dataContext Is Nothing Then
            _dc = New ServerDataDC
        Else
            _dc = dataContext
        End If

        Dim _ok As Boolean = False
        Dim nHours As Integer
        If checkoutDuration <> -1 Then
            nHours = checkoutDuration
        Else
            nHours = Val(GetOption("wf_checkouttime"))
        End If

        If nHours = 0 Then nHours = 8

        If Not IsDocCheckedOut(DocID) Then

            Dim _docCheckout As New DocumentCheckout
            _docCheckout.DocID = DocID
            _docCheckout.Expires = Now.AddHours(nHours)
            _docCheckout.UserID = CurrentUser.UserID
            _docCheckout.CheckedIn = False

            _dc.DocumentCheckouts.InsertOnSubmit(_docCheckout)
            _dc.SubmitChanges()
            _ok = True
        Else
            _ok = False
        End If

        Return _ok

    End Function

    ''' <summary>
    ''' Besides the current user's open checkout of DocID, the Or clause also selects every expired
    ''' checkout of any document and user. Those are purged too and count toward the True result.
    ''' </summary>
    Public Function CheckInDoc(ByVal DocID As Integer) As Boolean
        Dim _ok As Boolean
        Dim _dc As New ServerDataDC
        Dim _deleted As IQueryable(Of DocumentCheckout) = From dc In _dc.DocumentCheckouts Where (dc.DocID = DocID And dc.CheckedIn = False And dc.UserID = CurrentUser.UserID) Or dc.Expires < Now Select dc

        _ok = False

        For Each di In _deleted
            _dc.DocumentCheckouts.DeleteOnSubmit(di)
            _ok = True
        Next
        _dc.SubmitChanges()
        Return _ok
    End Function

    Public Function IsDocCheckedOut(ByVal DocID As Integer) As Boolean
        ' DocCheckedOutBy values above -1 are treated as a user ID holding the document.
        If DocCheckedOutBy(DocID) > -1 Then Return True Else Return False
    End Function

    'Called before certain operations. If the document is checked out by current user, just return False (No need for warning)
    Public Function DocCheckedOutToMe(ByVal DocID As Integer) As Boolean
        ' True only when the holder is the current user; an unheld document gives False.
        If DocCheckedOutBy(DocID) = CurrentUser.UserID Then Return True Else Return False
    End Function

    'If the document is checked out by another user, pop up a warning
    Public Function DocCheckedOutToOther(ByVal DocID As Integer, ByVal ShowWarning As Boolean) As Boolean
        Dim _userID As Integer

        _userID = DocCheckedOutBy(DocID)

        ' First raises an exception when no Users row has the holder's ID, so the warning assumes
        ' the user still exists.
        If _userID > -1 And _userID <> CurrentUser.UserID Then
            If ShowWarning Then
                Dim _dc As New ServerDataDC

                Dim _queryUser = From u In _dc.Users Where u.UserID = _userID Select u

                MessageBox.Show("Document is currently checked out by " & _queryUser.First.FullName & ".", "Document Checked Out", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns a value indicating whether the document associated with the specified certificate instance is currently checked out to another user (other than the one who is currently logged in).
    ''' </summary>
    ''' <param name="documentId">Document ID associated with the target document.</param>
    ''' <param name="showWarning">Whether or not to display a warning when the document is checked out to another user.</param>
    Public Function RecordedDocumentCheckedOutToOther(ByVal documentId As Integer, ByVal showWarning As Boolean) As Boolean

        ' Same test as DocCheckedOutToOther, but the warning also names the recorded document's
        ' number through GetDocNumberFromIDLinq.
        Dim _userID = DocCheckedOutBy(documentId)

        If _userID > -1 And _userID <> CurrentUser.UserID Then

            If showWarning Then
                Dim _dc As New ServerDataDC

                Dim _queryUser = From u In _dc.Users Where u.UserID = _userID Select u
                MessageBox.Show("The recorded document (#" & GetDocNumberFromIDLinq(documentId) & ") associated with this certificate is currently checked out by " & _queryUser.First.FullName & ".", "Document Checked Out", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

            End If

            Return True
        Else
            Return False
        End If

    End Function


End Module
