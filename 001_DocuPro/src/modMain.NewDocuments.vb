' Opens new receipt, payment, refund and title windows as MDI children of the main form once the
' current user holds the matching right, and otherwise shows the insufficient-rights message. Also
' supplies lookup and formatting helpers over the document database: documents by number or by
' book and page, instruments, labels, ZIP codes, and normalised township, range and section
' strings checked against the TRS table. Some helpers run on SharedConnection as it stands; others
' open a private OleDbConnection from its connection string or from DBConStr and close it before
' returning. The batch routines SetAllLegalCompare and ReleaseDocs read rows while queuing or
' running UPDATE statements, so they either finish reading first or use a second connection.
Imports System.Data.OleDb
Imports DocuProControlLibrary.CustomTags
Imports CSA.Titles.Domain
Imports BrateNo.LegalUtil


Partial Module modMain

#Region "Public Variables"

#End Region

#Region "New Document Functions"
    ''' <summary>
    ''' The ReceiptDate default, #12:00:00 AM#, equals Nothing for a Date, so the picker keeps
    ''' whatever NewRec set unless the caller passes a real date. NewRec runs before the form is
    ''' parented and shown.
    ''' </summary>
    Public Sub NewReceipt(Optional ByVal CashDrawerID As Integer = 0, Optional ByVal ReceiptDate As Date = #12:00:00 AM#)
        If CurrentUser.HasRights("rec_add") Then
            Try
                Dim frmRec As New frmReceipt
                frmRec.iCashDrawerID = CashDrawerID
                frmRec.NewRec()
                frmRec.MdiParent = DocuPro.MainForm
                frmRec.Show()

                If Not ReceiptDate = Nothing Then
                    ' .Date drops any time part, so 3:45 PM on a given day still sets that day
                    ' only.
                    frmRec.ReceiptDatePicker.Date = ReceiptDate.Date
                End If

            Catch ex As Exception
                ' RemergeTools is called only when MainForm is an frmMain; any other main form
                ' type just gets the message box.
                If TypeOf MainForm Is frmMain Then CType(MainForm, frmMain).RemergeTools()
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        Else
            InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Unlike NewReceipt there is no Try block, so any exception from building or showing the form
    ''' goes back to the caller.
    ''' </summary>
    Public Sub NewPOA(Optional ByVal CashDrawerID As Integer = 0)
        If CurrentUser.HasRights("poa_add") Then
            Dim frmPoa As New frmPOA
            frmPoa.iCashDrawerID = CashDrawerID
            frmPoa.MdiParent = DocuPro.MainForm
            frmPoa.Show()
        Else
            InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' A refund is an frmPOA switched into refund mode by NewRefund. It is gated by refund_add
    ''' rather than poa_add, and the cash drawer ID is required here.
    ''' </summary>
    Public Sub NewRefund(ByVal CashDrawerID As Integer)
        If CurrentUser.HasRights("refund_add") Then
            Dim newRefundForm As New frmPOA
            newRefundForm.iCashDrawerID = CashDrawerID
            newRefundForm.MdiParent = DocuPro.MainForm
            newRefundForm.NewRefund()
            newRefundForm.Show()
        Else
            InsRightsMessage()
        End If
    End Sub


    ''' <summary>
    ''' NewRegularTitle and NewWatercraftTitle differ only in the TitleTypes value passed to
    ''' NewTitle; both need tl_add.
    ''' </summary>
    Public Sub NewRegularTitle()
        If CurrentUser.HasRights("tl_add") Then
            Dim f As New TitleForm()
            f.NewTitle(TitleTypes.Regular)
            f.MdiParent = DocuPro.MainForm
            f.Show()
        Else
            InsRightsMessage()
        End If
    End Sub

    Public Sub NewWatercraftTitle()
        If CurrentUser.HasRights("tl_add") Then
            Dim f As New TitleForm()
            f.NewTitle(TitleTypes.Watercraft)
            f.MdiParent = DocuPro.MainForm
            f.Show()
        Else
            InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' The options dialog supplies both the title type and number. Cancelling it closes silently,
    ''' with no form and no message.
    ''' </summary>
    Public Sub NewOlderTitle()
        If CurrentUser.HasRights("tl_add") Then
            Dim Form As New SelectTitleOptionsForm
            If Form.ShowDialog() = DialogResult.OK Then
                Dim f As New TitleForm()
                ' DomainObjectStates.NotImplemented is passed for older titles. The overload below
                ' passes the same state.
                f.NewTitle(Form.TitleType, Form.TitleNumber, DomainObjectStates.NotImplemented)
                f.MdiParent = DocuPro.MainForm
                f.Show()
            End If
        Else
            InsRightsMessage()
        End If

    End Sub

    ''' <summary>
    ''' Skips the options dialog and starts the older title with an empty title number.
    ''' </summary>
    Public Sub NewOlderTitle(ByVal titleType As TitleTypes)
        If CurrentUser.HasRights("tl_add") Then
            Dim f As New TitleForm()
            f.NewTitle(titleType, "", DomainObjectStates.NotImplemented)
            f.MdiParent = DocuPro.MainForm
            f.Show()
        Else
            InsRightsMessage()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the document's primary instrument row is used, and only the first matching row is read.
    ''' If nothing matches, the returned DocInfo keeps its default field values. Appending "" turns
    ''' DBNull columns into empty strings. The &lt;TRUE /&gt; token in the SQL is left for SQLCompat
    ''' to turn into the provider's form.
    ''' </summary>
    Public Function GetBookPageFromDocNumber(ByVal DocNumber As String) As DocInfo

        Dim cBook As New OleDbCommand
        Dim info As DocInfo

        Dim SQL As String = "SELECT Documents.DocID, Documents.DocNumber, DocInstruments.Book, " & _
                            "DocInstruments.Page FROM Documents INNER JOIN DocInstruments ON " & _
                            "Documents.DocID = DocInstruments.DocID WHERE DocInstruments.IsPrimary = <TRUE /> AND " & _
                            "Documents.DocNumber = '" & SQLSafe(DocNumber, False) & "'"

        ' SharedConnection is used as is and is not opened here, so it must already be open.
        cBook.Connection = SharedConnection
        cBook.CommandText = SQLCompat(SQL)

        Dim oRead As OleDbDataReader = cBook.ExecuteReader

        If oRead.Read() Then
            info.Book = oRead("Book") & ""
            info.Page = oRead("Page") & ""
            info.DocID = oRead("DocID") & ""
            info.DocNumber = oRead("DocNumber") & ""
        End If

        ' The reader is closed before returning, which frees the shared connection for the next
        ' command.
        oRead.Close()
        cBook.Dispose()

        Return info

    End Function

    ''' <summary>
    ''' Finds a different document whose primary instrument sits on the same book and page,
    ''' excluding docnum itself. Only an exact single match fills the result.
    ''' </summary>
    Public Function GetDocNumberFromBookPage(ByVal Book As String, ByVal Page As String, _
                                             ByVal docnum As String) As DocInfo
        Dim cBook As New OleDbCommand
        Dim da As New OleDbDataAdapter
        Dim oRead As OleDbDataReader
        Dim info As DocInfo
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim SQL As String = "SELECT Documents.DocID, Documents.DocNumber, DocInstruments.Book, " & _
                            "DocInstruments.Page, Instruments.Name as Instrument FROM Documents INNER JOIN DocInstruments ON " & _
                            "Documents.DocID = DocInstruments.DocID INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                            "WHERE DocInstruments.IsPrimary = <TRUE /> AND " & _
                            "DocInstruments.Book = '" & SQLSafe(Book, False) & "' AND " & _
                            "DocInstruments.Page = '" & SQLSafe(Page, False) & "' AND " & _
                            "Documents.DocNumber <> '" & SQLSafe(docnum, False) & "'"
        cBook.Connection = SharedConnection
        cBook.CommandText = SQLCompat(SQL)
        da.SelectCommand = cBook
        ' Fill opens the connection itself if it is closed and returns it to its previous state
        ' afterwards.
        da.Fill(dt)

        ' More than one match is deliberately left unhandled, so the caller gets the same empty
        ' DocInfo as for no match.
        If dt.Rows.Count > 1 Then
        ElseIf dt.Rows.Count = 1 Then

            dr = dt.Rows(0)

            info.Book = dr("Book")
            info.Page = dr("Page")
            info.DocID = dr("DocID")
            info.DocNumber = dr("DocNumber")

        End If

        cBook.Dispose()

        Return info
    End Function

    ''' <summary>
    ''' Reads BookTypeID on a private connection. Val maps NULL or a missing row to 0, so the result
    ''' is False only when the book type is 0. For example, BookTypeID 3 gives "3" and True, while
    ''' no row gives "" then 0 then "0" and False.
    ''' </summary>
    Public Function UseAutoBook(ByVal InstrumentTypeID As Long) As Boolean
        Dim dbConnection As New OleDbConnection
        Dim cBook As New OleDbCommand
        Dim sBookType As String = ""

        dbConnection.ConnectionString = SharedConnection.ConnectionString
        dbConnection.Open()


        ' The ID is concatenated as a number, and this SQL does not go through SQLCompat.
        Dim SQL As String = "SELECT BookTypeID FROM Instruments WHERE " & _
                            "Instruments.InstrumentID = " & InstrumentTypeID

        cBook.Connection = dbConnection
        cBook.CommandText = SQL

        sBookType = Val(cBook.ExecuteScalar() & "")

        cBook.Dispose()
        dbConnection.Close()

        If sBookType = "0" Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The copy is shallow: each item is added in order without its key, so keys from cIn are not
    ''' carried over.
    ''' </summary>
    Public Function CopyCollection(ByVal cIn As Collection) As Collection
        Dim cOut As New Collection

        For Each c In cIn
            cOut.Add(c)
        Next
        Return cOut
    End Function

    ''' <summary>
    ''' Encoding.Default is the machine's ANSI code page, so the same non-ASCII text can hash
    ''' differently on machines with different code pages. Each of the 16 hash bytes becomes two
    ''' lowercase hex digits, giving 32 characters.
    ''' </summary>
    Public Function GetMD5Hash(ByVal sIn As String) As String
        Dim enc As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim arR() As Byte

        arR = enc.ComputeHash(System.Text.Encoding.Default.GetBytes(sIn))

        Dim sb As New System.Text.StringBuilder()

        For Each b As Byte In arR
            sb.Append(b.ToString("x2"))
        Next

        GetMD5Hash = sb.ToString()

    End Function

    ''' <summary>
    ''' Opens its own connection with SharedConnection's connection string. An unknown code returns
    ''' a fresh InstrumentInfo with default fields.
    ''' </summary>
    Public Function GetInstrumentByCode(ByVal sCode As String) As InstrumentInfo
        Dim dbConnection As New OleDbConnection
        Dim cComm As New OleDbCommand
        Dim dbRead As OleDbDataReader
        Dim r As New InstrumentInfo

        dbConnection.ConnectionString = SharedConnection.ConnectionString
        dbConnection.Open()

        Dim SQL As String = "SELECT InstrumentID, Name FROM Instruments " & _
                            "WHERE Code = '" & SQLSafe(sCode, False) & "'"

        cComm.Connection = dbConnection
        cComm.CommandText = SQL
        dbRead = cComm.ExecuteReader()

        If dbRead.Read Then
            r.InstrumentID = dbRead("InstrumentID") & ""
            r.Instrument = dbRead("Name") & ""
        End If

        dbRead.Close()
        cComm.Dispose()
        dbConnection.Close()

        GetInstrumentByCode = r

    End Function

    ''' <summary>
    ''' Uses DBConStr instead of the shared connection. If the document has no primary instrument, r
    ''' keeps its defaults, including CanRelease.
    ''' </summary>
    Public Function GetPrimaryInstrument(ByVal DocID As Integer) As InstrumentInfo
        Dim dbConnection As New OleDbConnection
        Dim cComm As New OleDbCommand
        Dim dbRead As OleDbDataReader
        Dim r As New InstrumentInfo

        dbConnection.ConnectionString = DBConStr
        dbConnection.Open()

        Dim SQL As String = "SELECT Instruments.InstrumentID, Instruments.Name, Instruments.CanRelease " & _
                            "FROM Instruments INNER JOIN DocInstruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " & _
                            "WHERE DocInstruments.DocID = " & DocID & " AND DocInstruments.IsPrimary = <TRUE />"

        cComm.Connection = dbConnection
        cComm.CommandText = SQLCompat(SQL)

        dbRead = cComm.ExecuteReader()


        If dbRead.Read Then
            r.InstrumentID = dbRead("InstrumentID") & ""
            r.Instrument = dbRead("Name") & ""
            ' CanRelease is compared with SQL_TRUE rather than read as a Boolean, matching how the
            ' provider stores true. IIf evaluates both branches, which is harmless here because
            ' both are constants.
            r.CanRelease = IIf(dbRead("CanRelease") = SQL_TRUE, True, False)
        End If

        dbRead.Close()
        cComm.Dispose()
        dbConnection.Close()


        Return r
    End Function

    ''' <summary>
    ''' Normalises a township such as "T12N". The leading T is stripped, the trailing N or S is
    ''' taken as the direction, and the text is split at the first "." into whole and fraction
    ''' parts; each part then goes through Val. Traced with max_twp_digits 3 and both options on:
    ''' "T12N" → "12" → "012" → "T012N".
    ''' </summary>
    Public Function FormatTwp(ByVal sTwp As String) As String
        Dim cComm As New OleDbCommand


        Dim s As String = sTwp + String.Empty

        If s.Length <= 0 Then Return ""

        'This is the number of zero paddings that will be performed on each token
        Dim MaxPads As Integer = Val(GetOption("max_twp_digits") & "")

        Dim sSuffix As String
        Dim sFrac As String
        Dim lDec As Long
        Dim bPre As Boolean
        Dim bSuff As Boolean

        If s.Substring(0, 1).ToUpper() = "T" Then
            s = s.Substring(1, s.Length - 1)
        End If
        If s.Length <= 0 Then Return ""
        sSuffix = s.Substring(s.Length - 1).ToUpper()
        If sSuffix = "N" Or sSuffix = "S" Then
            s = s.Substring(0, s.Length - 1)
        Else
            sSuffix = ""
        End If

        ' A "." in the first position gives 0 and is not split, because only a positive index is
        ' taken as a fraction separator.
        lDec = s.IndexOf(".")

        If lDec > 0 Then
            sFrac = s.Substring(lDec + 1, s.Length - (lDec + 1))
            s = s.Substring(0, lDec)
        End If

        s = Val(s)
        ' Without a fraction, sFrac is still Nothing here; Val reads that as 0, so sFrac becomes
        ' "0" and no fraction is appended later.
        sFrac = Val(sFrac)

        Dim Valid As Boolean = False
        Dim sSQL As String

        If Not sSuffix = "" Then
            'Value is coming from a user. Validate against the TRS
            sSQL = "SELECT Count(TRSID) AS RecCount FROM [TRS] " & _
                   "WHERE Township = " & s & " AND TwpFrac = " & sFrac & " AND TwpDir = '" & sSuffix & "'"

            cComm.Connection = SharedConnection
            cComm.CommandText = sSQL

            If cComm.ExecuteScalar > 0 Then
                Valid = True
            End If
        Else
            ' With no direction given, it is taken from TRS. The first non-null TwpDir read wins,
            ' and later rows are ignored once sSuffix is set. If every row is NULL or none exist,
            ' the result has no suffix.
            sSQL = "SELECT DISTINCT TwpDir FROM [TRS] WHERE Township = " & s
            cComm.Connection = SharedConnection
            cComm.CommandText = sSQL
            Dim cRead As OleDbDataReader
            cRead = cComm.ExecuteReader
            Do While cRead.Read()
                If sSuffix = "" Then
                    If Not cRead("TwpDir") Is System.Convert.DBNull Then
                        sSuffix = cRead("TwpDir")
                    Else
                        sSuffix = ""
                    End If
                    Valid = True
                End If
            Loop
            cRead.Close()
        End If

        cComm.Dispose()

        ' Only the exact option value "no" disables the prefix or suffix; any other value, empty
        ' included, turns it on.
        If GetOption("use_trs_prefix") = "no" Then
            bPre = False
        Else
            bPre = True
        End If

        If GetOption("use_trs_suffix") = "no" Then
            bSuff = False
        Else
            bSuff = True
        End If


        If CDbl(sFrac) > 0 Then
            s = s & "." & sFrac
        End If

        ' Padding counts the whole text, fraction and dot included, so "5.5" is already three
        ' characters and gains no zeros with a width of 3.
        s = s.PadLeft(MaxPads, "0")

        If bPre Then s = "T" & s
        If bSuff Then s = s & sSuffix

        Return s
    End Function

    ''' <summary>
    ''' Mirrors FormatTwp for ranges, with R as the prefix, E or W as the direction, and the Range,
    ''' RgeFrac and RgeDir columns of TRS. For example, "r7w" with max_rge_digits 3 and both options
    ''' on gives "R007W": the user's letters are matched case-insensitively, and the suffix is
    ''' uppercased.
    ''' </summary>
    Public Function FormatRge(ByVal sRge As String) As String
        Dim cComm As New OleDbCommand


        Dim s As String = sRge + String.Empty

        If s.Length <= 0 Then Return ""

        'This is the number of zero paddings that will be performed on each token
        Dim MaxPads As Integer = Val(GetOption("max_rge_digits") & "")

        Dim sSuffix As String
        Dim sFrac As String
        Dim lDec As Long
        Dim bPre As Boolean
        Dim bSuff As Boolean

        If s.Substring(0, 1).ToUpper() = "R" Then
            s = s.Substring(1, s.Length - 1)
        End If
        If s.Length <= 0 Then Return ""
        sSuffix = s.Substring(s.Length - 1).ToUpper()
        If sSuffix = "E" Or sSuffix = "W" Then
            s = s.Substring(0, s.Length - 1)
        Else
            sSuffix = ""
        End If

        lDec = s.IndexOf(".")

        If lDec > 0 Then
            sFrac = s.Substring(lDec + 1, s.Length - (lDec + 1))
            s = s.Substring(0, lDec)
        End If

        s = Val(s)
        sFrac = Val(sFrac)

        Dim Valid As Boolean = False
        Dim sSQL As String

        If Not sSuffix = "" Then
            'Value is coming from a user. Validate against the TRS
            sSQL = "SELECT Count(TRSID) AS RecCount FROM [TRS] " & _
                   "WHERE Range = " & s & " AND RgeFrac = " & sFrac & " AND RgeDir = '" & sSuffix & "'"

            cComm.Connection = SharedConnection
            cComm.CommandText = sSQL

            If cComm.ExecuteScalar > 0 Then
                Valid = True
            End If
        Else
            ' As in FormatTwp, the first non-null RgeDir read for the range supplies the
            ' direction.
            sSQL = "SELECT DISTINCT RgeDir FROM [TRS] WHERE Range = " & s
            cComm.Connection = SharedConnection
            cComm.CommandText = sSQL
            Dim cRead As OleDbDataReader
            cRead = cComm.ExecuteReader
            Do While cRead.Read()
                If sSuffix = "" Then
                    If Not cRead("RgeDir") Is System.Convert.DBNull Then
                        sSuffix = cRead("RgeDir")
                    Else
                        sSuffix = ""
                    End If
                    Valid = True
                End If
            Loop
            cRead.Close()
        End If

        cComm.Dispose()

        If GetOption("use_trs_prefix") = "no" Then
            bPre = False
        Else
            bPre = True
        End If

        If GetOption("use_trs_suffix") = "no" Then
            bSuff = False
        Else
            bSuff = True
        End If


        If CDbl(sFrac) > 0 Then
            s = s & "." & sFrac
        End If

        ' Padding width comes from max_rge_digits, which is set separately from the township
        ' width.
        s = s.PadLeft(MaxPads, "0")

        If bPre Then s = "R" & s
        If bSuff Then s = s & sSuffix

        Return s
    End Function

    ''' <summary>
    ''' Sections are valid only from 1 to 36. Val followed by Integer conversion rounds, so "7"
    ''' gives "07", "7.6" gives "08", and "0", "37" or text give "".
    ''' </summary>
    Public Function FormatSection(ByVal Section As String) As String
        Dim s As Integer = Val(Section)

        If s < 1 Or s > 36 Then
            Return ""
        Else
            Return s.ToString.PadLeft(2, "0")
        End If

    End Function


    ''' <summary>
    ''' Each assignment to f replaces the one before, and the pg and ns tokens are then replaced
    ''' textually. With pg = 6 the evaluator receives "(min(5,6)*10)+(max(6-5,0)*6)", and its result
    ''' goes only to the debug output.
    ''' </summary>
    Public Sub CalcFee()
        Dim ec As New ExpEval.mcCalc
        Dim pg As Integer = 6
        Dim ns As Integer = 1
        Dim f As String = "Iif(ns, (min(5,pg)*10)+(max(pg-5,0)*6), pg*6)"
        f = "pg*5"
        f = "(min(5,pg)*10)+(max(pg-5,0)*6)"
        f = f.Replace("pg", pg)
        f = f.Replace("ns", ns)
        Debug.WriteLine(ec.evaluate(f))
    End Sub

    ''' <summary>
    ''' Connection helpers in this module that open private connections, such as
    ''' GetPrimaryInstrument and GetLabel, read their connection string from here, which returns
    ''' sConStr.
    ''' </summary>
    Public Property DBConStr() As String
        Get
            Return sConStr
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Only the first row for the ZIP is read. An unknown ZIP returns a CityState with default
    ''' fields, and NULL columns become empty strings.
    ''' </summary>
    Public Function GetCityStateFromZip(ByVal sZIP As String) As CityState
        Dim SQL As String = "SELECT * FROM ZipCodes WHERE Zip = '" & SQLSafe(sZIP, False) & "'"
        Dim c As CityState

        Dim dbConnection As New OleDbConnection
        Dim cComm As New OleDbCommand

        dbConnection.ConnectionString = DBConStr
        dbConnection.Open()

        cComm.Connection = dbConnection
        cComm.CommandText = SQL

        Dim r As OleDbDataReader = cComm.ExecuteReader()

        If r.Read() Then
            c.City = r("City") & ""
            c.State = r("State") & ""
        End If

        r.Close()
        cComm.Dispose()
        dbConnection.Close()
        dbConnection.Dispose()

        Return c
    End Function

    ''' <summary>
    ''' CLIENTNAME holds the client computer's name inside a Remote Desktop session and "Console" at
    ''' the local console. An unset variable returns Nothing, which compares equal to "". In all of
    ''' these cases, including an exception, the local machine name is used.
    ''' </summary>
    Public Function GetMachineName() As String
        Try
            GetMachineName = System.Environment.GetEnvironmentVariable("CLIENTNAME")
            If GetMachineName = "Console" Then GetMachineName = ""
        Catch ex As Exception
            GetMachineName = ""
        End Try

        If GetMachineName = "" Then GetMachineName = System.Environment.MachineName
    End Function


    ''' <summary>
    ''' The label path is chosen in three steps. An instrument value of "&lt;no label&gt;" means
    ''' none. An empty value falls back to the default label definition, or to the
    ''' enum_Label.Alliance2020 definition when Secondary is set. Finally, any path that does not
    ''' exist on disk becomes "".
    ''' </summary>
    Public Function GetLabel(ByVal DocID As Integer, Optional ByVal Secondary As Boolean = False) As String
        Dim dbConnection As New OleDbConnection
        Dim cComm As New OleDbCommand
        Dim listdefinitions As List(Of LabelContract) = LabelController.GetUserDefinedLabelDefinitions
        Dim sReturn As String
        Dim DefaultLabel As String
        Dim sSQL As String

        If Not Secondary Then
            ' Find returns Nothing when no definition matches, and that case yields an empty
            ' default path.
            Dim defaultDef As LabelContract = listdefinitions.Find(Function(def) def.DefinitionIsDefault)
            DefaultLabel = If(defaultDef Is Nothing, String.Empty, defaultDef.AbsoluteFilePath)
        Else
            Dim secondaryDef As LabelContract = listdefinitions.Find(Function(def) def.DefinitionID = enum_Label.Alliance2020)
            DefaultLabel = If(secondaryDef Is Nothing, String.Empty, secondaryDef.AbsoluteFilePath)
        End If

        dbConnection.ConnectionString = DBConStr
        dbConnection.Open()

        cComm.Connection = dbConnection

        If Not Secondary Then
            ' There is no IsPrimary filter, so ExecuteScalar returns the label of whichever
            ' instrument row comes first for the document.
            sSQL = "SELECT DocLabel FROM Instruments INNER JOIN DocInstruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocID = " & DocID
        Else
            sSQL = "SELECT DocLabel2 FROM Instruments INNER JOIN DocInstruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE DocID = " & DocID
        End If

        cComm.CommandText = sSQL

        sReturn = cComm.ExecuteScalar() & ""

        cComm.Dispose()
        dbConnection.Close()
        dbConnection.Dispose()

        If sReturn = "<no label>" Then
            GetLabel = ""
        Else
            If sReturn = "" Then
                GetLabel = DefaultLabel
            Else
                GetLabel = sReturn
            End If
        End If

        If Not GetLabel = "" Then
            If Not System.IO.File.Exists(GetLabel) Then
                GetLabel = ""
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a closable desktop alert with a fixed header and shows it owned by MainForm.
    ''' </summary>
    Public Sub ShowToast(ByVal Message As String, Optional ByVal TimeoutMS As Integer = 4000)
        Dim dsk As New TD.Eyefinder.Alerts.DesktopAlert
        Dim al As New TD.Eyefinder.Alerts.Alert
        al.AllowClose = True
        al.Header = "Document Pro"
        al.Text = Message
        dsk.OwnerForm = MainForm
        dsk.ShowAlert(al)
    End Sub


    ''' <summary>
    ''' Recomputes LegalCompare for every legal description as a 64-bit value from a PatternProvider
    ''' at sixty-fourths resolution. Blank or whitespace legals are skipped and keep their old
    ''' value.
    ''' </summary>
    Public Sub SetAllLegalCompare()

        Dim dbConnection As New OleDbConnection
        Dim cComm As New OleDbCommand
        Dim dbRead As OleDbDataReader
        Dim SQL As String
        Dim aSQL As New Collection
        Dim PatternProvider As New PatternProvider(ResolutionModes.SixtyFourths)

        dbConnection.ConnectionString = DBConStr
        dbConnection.Open()

        SQL = "SELECT LegalID, Legal FROM Legals"

        cComm.Connection = dbConnection
        cComm.CommandText = SQL

        dbRead = cComm.ExecuteReader()

        Dim Legal As String
        Dim LegalID As Integer
        Dim LegalCompareID As Long

        Do While dbRead.Read
            Legal = dbRead("Legal") & ""
            LegalID = Val(dbRead("LegalID") & "")
            If Not String.IsNullOrWhiteSpace(Legal) Then
                LegalCompareID = PatternProvider.GetPattern(Legal).ToInt64
                SQL = "UPDATE Legals SET LegalCompare = " & LegalCompareID & " WHERE LegalID = " & LegalID
                ' The UPDATEs are queued rather than run here because the OleDb connection cannot
                ' execute another command while this reader is open.
                aSQL.Add(SQL)
            End If
        Loop

        dbRead.Close()


        ' The statements run one by one with no transaction, so if one fails, the updates before
        ' it stay applied.
        For Each SQL In aSQL
            cComm.CommandText = SQL
            cComm.ExecuteNonQuery()
        Next

        cComm.Dispose()
        dbConnection.Close()
        dbConnection.Dispose()
    End Sub
    ''' <summary>
    ''' Two connections are needed because the UPDATEs on connection 2 run while the reader on
    ''' connection 1 is still open. The count is taken first so progress can be shown as a
    ''' percentage.
    ''' </summary>
    Public Sub ReleaseDocs()
        Dim dbConnection1 As New OleDbConnection
        Dim dbConnection2 As New OleDbConnection
        Dim cComm1 As New OleDbCommand
        Dim cComm2 As New OleDbCommand
        Dim dbRead As OleDbDataReader
        Dim f As frmMain = MainForm

        Dim TotalDocs As Integer
        Dim ProcessedDocs As Integer = 0
        Dim PercentComplete As Integer

        dbConnection1.ConnectionString = DBConStr
        dbConnection1.Open()
        dbConnection2.ConnectionString = DBConStr
        dbConnection2.Open()

        cComm1.Connection = dbConnection1
        cComm2.Connection = dbConnection2


        'gets a count of records to be processed
        Dim SQL As String = "SELECT Count(RelatedDocs.PrimaryID) AS DocCount " & _
 "FROM RelatedDocs INNER JOIN DocInstruments ON RelatedDocs.DocID = DocInstruments.DocID INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
 "WHERE Instruments.CanRelease = 1 AND DocInstruments.IsPrimary = 1 AND RelatedDocs.Released = 0 AND RelatedDocID <> 0 "

        cComm1.CommandText = SQL
        TotalDocs = Val(cComm1.ExecuteScalar & "")


        'get related docs from the database. No need to see if their page is approved because when the first one is approved, 
        'all the related docs on the page are automatically approved when the page is approved.
        SQL = "SELECT RelatedDocs.RelatedDocID, Documents.DocNumber, RelatedDocs.PrimaryID " & _
"FROM RelatedDocs INNER JOIN DocInstruments ON RelatedDocs.DocID = DocInstruments.DocID INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID INNER JOIN " & _
"Documents ON Documents.DocID = RelatedDocs.RelatedDocID WHERE Instruments.CanRelease = 1 AND DocInstruments.IsPrimary = 1 AND RelatedDocs.Released = 0 AND RelatedDocID <> 0 "

        cComm1.CommandText = SQL
        dbRead = cComm1.ExecuteReader

        Dim RelatedDocID As Integer
        Dim PrimaryDocID As Integer
        Dim ReleasedBy As String

        Do While dbRead.Read
            ProcessedDocs += 1
            ' VB's / gives a Double, which is rounded when stored in the Integer. For example, 2
            ' of 3 is 66.67, shown as 67%.
            PercentComplete = (ProcessedDocs / TotalDocs) * 100
            f.SetStatus("Releasing documents. " & PercentComplete & "% complete")

            ' DoEvents lets the status text repaint, and lets other UI events run, during the long
            ' loop.
            System.Windows.Forms.Application.DoEvents()

            RelatedDocID = Val(dbRead("RelatedDocID") & "")
            PrimaryDocID = Val(dbRead("PrimaryID") & "")
            ' DocNumber here comes from the Documents row joined on RelatedDocs.RelatedDocID.
            ReleasedBy = dbRead("DocNumber") & ""

            'Set the ReleasedBy field to the primary recorded doc number. That will help at least somewhat when the parcel number
            'changes.
            SQL = "UPDATE Documents SET ReleasedBy = '" & SQLSafe(ReleasedBy, False) & "' WHERE DocID = " & RelatedDocID
            cComm2.CommandText = SQL
            cComm2.ExecuteNonQuery()

            ' This marks every RelatedDocs row sharing the PrimaryID, not just the row being read.
            SQL = "UPDATE RelatedDocs SET Released = 1, FullRelease = 1 WHERE PrimaryID = " & PrimaryDocID
            cComm2.CommandText = SQL
            cComm2.ExecuteNonQuery()
        Loop

        f.SetStatus("Ready...")
        dbRead.Close()
        cComm1.Dispose()
        cComm2.Dispose()

        dbConnection2.Close()
        dbConnection2.Dispose()
        dbConnection1.Close()
        dbConnection1.Dispose()

    End Sub

    ''' <summary>
    ''' Left-pads to five characters with zeros, so "12" becomes "00012". Longer values are returned
    ''' unchanged, and Nothing throws a NullReferenceException.
    ''' </summary>
    Function PadLot(ByVal Lot As String) As String

        Return Lot.PadLeft(5, "0")

    End Function
End Module
