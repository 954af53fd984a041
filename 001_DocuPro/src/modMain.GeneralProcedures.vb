' Shared helpers for the document, receipt and title screens. They query the database to report
' checkouts, existence, restriction and last-modified times. They build a document's list of image
' file paths and test each file for read or write access. They bring an existing MDI child form
' for a title, receipt or POA to the front, or create one when none is open. Two parsers turn
' loosely typed time and date entries into text that IsDate accepts.
Option Explicit On

Imports System.Data.Linq.SqlClient
Imports DocuProUtilities.DocuProUtilities
Imports BrateNo.LegalUtil
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Directory
Imports System.Globalization.CultureInfo
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports CSA.Titles.Services
Imports DocuProNotificationModule
Imports VB = Microsoft.VisualBasic


Partial Module modMain


#Region "  Constants "

    ' directory where resources are kept

#End Region


#Region " General Procedures "

    ''' <summary>
    ''' Returns the UserID of a user holding an unexpired checkout of the document that is not
    ''' checked in, or -1 when there is none. Count and First each query the database. With no
    ''' ordering, when several open checkouts exist, the result is whichever the database yields
    ''' first.
    ''' </summary>
    Public Function DocCheckedOutBy(ByVal DocID As Integer) As Integer
        Dim data As New ServerDataDC
        Dim q = From dc In data.DocumentCheckouts
                Join u In data.Users On dc.UserID Equals u.UserID
                Where dc.DocID = DocID And _
                    dc.Expires >= Now And _
                    dc.CheckedIn = False
                Select u

        If q.Count > 0 Then
            DocCheckedOutBy = q.First.UserID
        Else
            DocCheckedOutBy = -1
        End If

    End Function

    ''' <summary>
    ''' Takes the latest LastModDateTime among rows with this DocID, so no matching rows gives
    ''' Nothing.
    ''' </summary>
    Public Function LastModifiedDate(ByVal DocID As Integer) As Date?
        Dim data As New ServerDataDC
        Return (From d In data.Documents
                Where d.DocID = DocID
                Select d.LastModDateTime).Max
    End Function

    ''' <summary>
    ''' Open a title by ID
    ''' </summary>
    ''' <param name="titleID">ID of the title</param>
    Public Function OpenTitle(ByVal titleID As Integer) As TitleForm
        Dim frm As Form
        Dim tf As TitleForm
        Dim found As Boolean = False

        ' Forms are matched by full type name and then by the ID of the Title bound to
        ' TitleBinding, so every open TitleForm needs a Title as its DataSource for the cast to
        ' succeed.
        For Each frm In MainForm.MdiChildren
            If frm.GetType().ToString() = "DocuPro.TitleForm" Then
                tf = frm
                If CType(tf.TitleBinding.DataSource, Title).ID = titleID Then
                    tf.Activate()
                    found = True
                    Exit For
                End If
            End If
        Next

        ' A new form gets the title loaded before it is parented and shown.
        If Not found Then
            tf = New TitleForm
            tf.LoadTitle(titleID)
            tf.MdiParent = MainForm
            tf.Show()
        End If

        Return tf
    End Function

    Public Function GetImageNames(ByVal DocID As Integer) As VB.Collection
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim SQL As String
        Dim sResourcePath As String
        Dim sFilename As String
        Dim oImages As New VB.Collection

        ' Rows come back in PageNumber order, so the 1-based collection follows page order. Each
        ' path is the resource root plus Images, RelativePath and Filename. For example, root R,
        ' RelativePath 12 and Filename p1.tif give R\Images\12\p1.tif.
        SQL = "SELECT * FROM Images " &
              "WHERE DocID = " & DocID & " " &
              "ORDER BY PageNumber"

        sResourcePath = GetOption(DocuProResourcePath)

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn
        cmd.CommandText = SQL
        reader = cmd.ExecuteReader

        While reader.Read
            sFilename = sResourcePath & "\Images\" & reader("RelativePath") & "\" & reader("Filename")
            oImages.Add(sFilename)
        End While
        reader.Close()
        cmd.Dispose()
        conn.Close()
        conn.Dispose()

        Return oImages
    End Function

    Public Function CanOpenDoc(ByVal DocID As Integer) As Boolean
        Dim oImages As VB.Collection
        Dim sFilename As String
        ' Starts True and turns False at the first existing image file that CanRead rejects. Paths
        ' absent from disk are skipped, so a document with no images reports True. CanSaveDoc
        ' applies the same rule with CanWrite.
        CanOpenDoc = True

        oImages = GetImageNames(DocID)

        For Each sFilename In oImages
            If File.Exists(sFilename) Then
                If Not CanRead(sFilename) Then
                    CanOpenDoc = False
                    Exit For
                End If
            End If
        Next
    End Function

    Public Function CanSaveDoc(ByVal DocID As Integer) As Boolean
        Dim oImages As VB.Collection
        Dim sFilename As String
        CanSaveDoc = True

        oImages = GetImageNames(DocID)

        For Each sFilename In oImages
            If File.Exists(sFilename) Then
                If Not CanWrite(sFilename) Then
                    CanSaveDoc = False
                    Exit For
                End If
            End If
        Next
    End Function

    Public Function DocExists(ByVal DocID As Integer) As Boolean
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim DBDocID As Integer
        Dim SQL As String

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn

        ' Check to see if the user has deleted the document
        SQL = "SELECT DocID FROM Documents WHERE DocID = " & DocID
        cmd.CommandText = SQL
        ' ExecuteScalar yields Nothing when no row matches. Appending an empty string and passing
        ' the result through Val turns that into 0, so a deleted document fails the comparison
        ' below.
        DBDocID = Val(cmd.ExecuteScalar() & "")

        cmd.Dispose()
        conn.Close()
        conn.Dispose()

        If DBDocID = DocID Then Return True Else Return False
    End Function

    ' a document can be marked Restricted if it has a primary instrument that is restricted
    Public Function IsDocRestricted(ByVal DocID As Integer) As Boolean
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim Restricted As String
        Dim SQL As String

        conn.ConnectionString = DBConStr
        conn.Open()
        cmd.Connection = conn

        ' Only primary instrument links count, and ExecuteScalar reads Restricted from the first
        ' row alone.
        SQL = "SELECT Instruments.Restricted" &
              " FROM DocInstruments INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" &
              " WHERE DocInstruments.DocID = " & DocID & " AND DocInstruments.IsPrimary = <TRUE />"   'Add is primary instrument check
        cmd.CommandText = SQLCompat(SQL)
        ' A missing row or a null value becomes an empty string here, which counts as not
        ' restricted.
        Restricted = cmd.ExecuteScalar() & ""

        cmd.Dispose()
        conn.Close()
        conn.Dispose()


        If Restricted = "True" Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function OpenReceipt(ByVal lReceiptID As Long) As Boolean
        ' Opens a receipt if it has not already been opened
        ' Returns True if a new instance was created
        '         False if the receipt was already open

        Dim receiptForm As frmReceipt
        Dim Form As Form
        Dim IsOpen As Boolean = False

        For Each Form In MainForm.MdiChildren
            If Form.GetType().ToString() = "DocuPro.frmReceipt" Then
                receiptForm = CType(Form, frmReceipt)
                If receiptForm.iReceiptID = lReceiptID Then     ' Receipt is already open
                    receiptForm.Activate()                      ' Activate it and set IsOpen = True
                    IsOpen = True
                    Exit For
                End If
            End If
        Next

        If Not IsOpen Then
            receiptForm = New frmReceipt
            receiptForm.OpenReceipt(lReceiptID)
            receiptForm.MdiParent = MainForm
            receiptForm.Show()
        End If

        Return Not IsOpen
    End Function

    Public Function OpenPOA(ByVal lReceiptID As Long, Optional ByVal CashDrawerID As Integer = 0) As Boolean
        ' Opens a receipt if it has not already been opened
        ' Returns True if a new instance was created
        '         False if the receipt was already open

        Dim receiptForm As frmPOA
        Dim Form As Form
        Dim IsOpen As Boolean = False

        For Each Form In MainForm.MdiChildren
            If Form.GetType().ToString() = "DocuPro.frmPOA" Then
                receiptForm = CType(Form, frmPOA)
                If receiptForm.iReceiptID = lReceiptID Then     ' Receipt is already open
                    receiptForm.Activate()                      ' Activate it and set IsOpen = True
                    IsOpen = True
                    Exit For
                End If
            End If
        Next

        If Not IsOpen Then
            receiptForm = New frmPOA
            ' The drawer ID is set before OpenPOA runs and reaches only a newly created form. An
            ' already open form keeps its own drawer ID.
            receiptForm.iCashDrawerID = CashDrawerID
            receiptForm.OpenPOA(lReceiptID)
            receiptForm.MdiParent = MainForm
            receiptForm.Show()
        End If

        Return Not IsOpen
    End Function

    Public Function AutoFormatTime(ByVal sIn As String, Optional ByVal forceShortTime As Boolean = False) As String
        ' Takes various user inputs and returns a date string recognized by VB

        If String.IsNullOrEmpty(sIn) Then Return String.Empty

        Dim sHour As String
        Dim sMinute As String
        Dim sSecond As String
        Dim sAMPM As String
        Dim sOut As String

        ' first parse into hour, min, and am/pm components
        sHour = ""
        sMinute = ""
        sAMPM = ""

        ' Short mode applies when forced or when use_long_time_format is not yes, and produces
        ' h:mm AM/PM. The other branch produces h:mm:ss AM/PM.
        If forceShortTime Or Not (GetOption("use_long_time_format") = "yes") Then
            ' IndexOf gives -1 for each absent marker, so the sum is positive only when a marker
            ' sits far enough in. In 3:15 pm, pm is at index 5, so the sum is -1-1+5-1 = 2. Mid$
            ' is 1-based, so the colon index plus 2 starts just after the colon.
            If sIn.IndexOf(":") > 0 And (sIn.IndexOf("am") + sIn.IndexOf("AM") + sIn.IndexOf("pm") + sIn.IndexOf("PM")) > 0 And sIn.Length >= 7 Then
                sHour = Left$(sIn, sIn.IndexOf(":"))
                sMinute = Mid$(sIn, sIn.IndexOf(":") + 2, 2)
                sAMPM = Right$(sIn, 2).ToUpper
            End If
            ' Shorthand splits: three characters give h+mm (930 becomes 9 and 30), four without a
            ' colon give hh+mm (1245), and h:mm or hh:mm split around the colon.
            If sIn.Length = 3 Then
                sHour = Left$(sIn, 1)
                sMinute = Right$(sIn, 2)
            End If
            If sIn.Length = 4 And sIn.IndexOf(":") < 0 Then
                sHour = Left$(sIn, 2)
                sMinute = Right$(sIn, 2)
            End If
            If sIn.Length = 4 And sIn.IndexOf(":") = 1 Then
                sHour = Left$(sIn, 1)
                sMinute = Right$(sIn, 2)
            End If
            If sIn.Length = 5 And sIn.IndexOf(":") = 2 Then
                sHour = Left$(sIn, 2)
                sMinute = Right$(sIn, 2)
            End If
            ' A leading zero is dropped, so 0830 becomes hour 8.
            If sHour.Length = 2 And Left$(sHour, 1) = "0" Then
                sHour = Right$(sHour, 1)
            End If
            ' 24-hour input such as 1430 fails the 1 to 12 hour range and yields an empty result.
            ' With no marker, hours 6 to 11 become AM and the rest become PM: 930 gives 9:30 AM
            ' and 130 gives 1:30 PM.
            If Val(sHour) >= 1 And Val(sHour) <= 12 And Val(sMinute) >= 0 And Val(sMinute) <= 59 Then
                If sAMPM = "" Then
                    If Val(sHour) >= 6 And Val(sHour) <= 11 Then
                        sAMPM = "AM"
                    Else
                        sAMPM = "PM"
                    End If
                End If
                sOut = sHour & ":" & sMinute & " " & sAMPM
            Else
                sOut = ""
            End If
        Else
            ' handle for elaborate time formats
            sSecond = ""

            ' for storing our output from intermediate steps
            Dim zMinSec As String = ""

            ' For 3:15:20 pm, PM is kept and the last three characters are cut, leaving 3:15:20.
            ' The text after the last colon, 20, becomes the seconds, and the remaining 3:15
            ' splits into hour and minute.
            If sIn.LastIndexOf(":") > 0 And (sIn.IndexOf("am") + sIn.IndexOf("AM") + sIn.IndexOf("pm") + sIn.IndexOf("PM")) > 0 And sIn.Length >= 10 Then
                ' Mark Hours, minutes, seconds and clip off AMPM from end

                sAMPM = Right$(sIn, 2).ToUpper
                ' strip off AM/PM string now
                sIn = sIn.Substring(0, sIn.Length - 3)
                ' seconds are immediately before the lastIndex of ':'
                sSecond = Right$(sIn, sIn.Length - (sIn.LastIndexOf(":") + 1))

                zMinSec = sIn.Substring(0, sIn.Length - (sSecond.Length + 1))

                sHour = Left$(zMinSec, zMinSec.IndexOf(":"))
                sMinute = Mid$(zMinSec, zMinSec.IndexOf(":") + 2, 2)

            End If
            ' Because sIn was shortened above, the rules below can match the stripped text again.
            ' For 3:15:20, the seven-character rule reparses the same 3, 15 and 20. Digit-only
            ' input splits as h+mm+ss (93015) or hh+mm+ss (123015).
            If sIn.Length = 5 Then
                sHour = Left$(sIn, 1)
                sMinute = Mid$(sIn, 2, 2)
                sSecond = Right$(sIn, 2)
            End If
            If sIn.Length = 6 And sIn.IndexOf(":") < 0 Then
                sHour = Left$(sIn, 2)
                sMinute = Mid$(sIn, 3, 2)
                sSecond = Right$(sIn, 2)
            End If
            If sIn.Length = 7 And sIn.LastIndexOf(":") = 4 Then
                sHour = Left$(sIn, 1)
                sMinute = Mid$(sIn, 3, 2)
                sSecond = Right$(sIn, 2)
            End If
            If sIn.Length = 8 And sIn.LastIndexOf(":") = 5 Then
                sHour = Left$(sIn, 2)
                sMinute = Mid$(sIn, 4, 2)
                sSecond = Right$(sIn, 2)
            End If
            If sHour.Length = 2 And Left$(sHour, 1) = "0" Then
                sHour = Right$(sHour, 1)
            End If
            If Val(sHour) >= 1 And Val(sHour) <= 12 And Val(sMinute) >= 0 And Val(sMinute) <= 59 Then
                If sAMPM = "" Then
                    If Val(sHour) >= 6 And Val(sHour) <= 11 Then
                        sAMPM = "AM"
                    Else
                        sAMPM = "PM"
                    End If
                End If
                sOut = sHour & ":" & sMinute & ":" & sSecond & " " & sAMPM
            Else
                sOut = ""
            End If
        End If

        ' check for valid VB time format
        If Not IsDate("1/1/2000 " & sOut) Then
            ' Seconds get no range check of their own. This IsDate test against a fixed date is
            ' the only check they get.
            sOut = ""
        End If

        Return sOut

    End Function
    Public Function AutoFormatDate(ByVal sIn As String) As String
        ' Takes various user inputs and returns a date string recognized by VB
        Dim dtOut As Date
        Dim sOut As String = ""
        Dim dtTemp As Date
        Dim dtPrevTemp As Date

        If sIn = "" Then
            Return sOut
        End If

        ' Weekday keywords resolve within the current Sunday-to-Saturday week by adding the
        ' weekday's number minus today's DayOfWeek. On a Wednesday (3), MON adds -2 days and FRI
        ' adds +2. No keyword is 4, 6 or 8 characters long or contains a slash, so the digit rules
        ' below leave these results alone.
        Select Case sIn.ToUpper
            Case "T", "TODAY"
                dtTemp = Now
                sOut = dtTemp.ToShortDateString
            Case "Y", "YESTERDAY"
                dtTemp = Now
                dtPrevTemp = dtTemp.AddDays(-1)
                sOut = dtPrevTemp.ToShortDateString
            Case "SUN"
                dtTemp = Now
                dtPrevTemp = dtTemp.AddDays(0 - Now.DayOfWeek)
                sOut = dtPrevTemp.ToShortDateString
            Case "MON"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(1 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
            Case "TUE"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(2 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
            Case "WED"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(3 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
            Case "THU"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(4 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
            Case "FRI"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(5 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
            Case "SAT"
                dtPrevTemp = Now
                dtTemp = dtPrevTemp.AddDays(6 - Now.DayOfWeek)
                sOut = dtTemp.ToShortDateString
        End Select

        If InStr(1, sIn, "/") > 0 Then
            Try
                ' Slashed input is converted to a DateTime and back to text. If the conversion
                ' throws, sOut keeps its earlier value.
                sOut = CType(sIn, System.DateTime)
            Catch ex As Exception
            End Try
        ElseIf Len(sIn) = 4 Then
            ' Four digits are read as MMDD plus the current year. Str puts a leading space before
            ' a positive number.
            sOut = Mid$(sIn, 1, 2) & "/" & Mid$(sIn, 3, 2) & "/" & Str(Year(DateAndTime.Today()))
        ElseIf Len(sIn) = 6 Then
            ' Six digits are read as MMDDYY, eight as MMDDYYYY. Other lengths are not reformatted.
            sOut = Mid$(sIn, 1, 2) & "/" & Mid$(sIn, 3, 2) & "/" & Mid$(sIn, 5, 2)
        ElseIf Len(sIn) = 8 Then
            sOut = Mid$(sIn, 1, 2) & "/" & Mid$(sIn, 3, 2) & "/" & Mid$(sIn, 5, 4)
        End If
        ' Unparseable text leaves the return value unassigned, so the caller gets Nothing here,
        ' unlike the empty string returned for empty input above.
        If IsDate(sOut) Then
            AutoFormatDate = Format(DateValue(sOut), "MM/dd/yyyy")
        End If

    End Function

    Public Sub NewDoc()
        ' Without the doc_add right, no form is created and InsRightsMessage is called instead.
        If CurrentUser.HasRights("doc_add") Then

            Dim docf As New frmDocument
            docf.NewDoc()
            docf.MdiParent = MainForm
            docf.Show()
        Else
            InsRightsMessage()
        End If
    End Sub

#End Region

End Module
