Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports BrateNo.cPDFControl
Imports BrateNo.cXMLControl
Imports BrateNo.cTIFFControl
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.ImageProcessing.Document
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Codec.Pdf
Imports Atalasoft.Imaging.WinControls
Imports Atalasoft.Imaging.PixelFormat
Imports Atalasoft.dotImage.Lib


Imports BrateNo.DocuObjects
Imports System.Windows.Forms
Imports BrateNo.DisplayFunctions
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports BrateNo.cImageFile
Imports System.Collections.Generic



Partial Module modMain
#Region "Variables"

#End Region

#Region "Functions"
    ''' <summary>
    ''' Tries to get the next primary instrument type for use in the Index screen
    ''' </summary>
    ''' <param name="DocID">The DocID of the document to get the next instrument type for.</param>
    ''' <param name="Details">Any extra details we can send to the event log.</param>
    ''' <param name="dataContext">An optional data context to join to.</param>
    ''' <remarks></remarks>
    Public Sub WorkflowScanningForERecording(ByVal DocID As Integer, ByVal Details As String, Optional ByRef dataContext As ServerDataDC = Nothing)
        Dim dc As ServerDataDC
        If dataContext Is Nothing = True Then
            dc = New ServerDataDC()
        Else
            dc = dataContext
        End If

        Dim DocNum As String = ""
        Dim WorkflowSchemaID As Integer?
        ' FirstOrDefault yields Nothing when the document has no primary instrument, which sends
        ' it to the "Modified" log branch below.
        WorkflowSchemaID = (From di In dc.DocInstruments Where di.DocID = DocID AndAlso di.IsPrimary Select schemaID = di.Instrument.WorkflowSchemaID).FirstOrDefault()
        Dim doc = From d In dc.Documents Where d.DocID = DocID
        If doc.Any() Then
            DocNum = doc.First.DocNumber
        End If
        If WorkflowSchemaID IsNot Nothing AndAlso WorkflowSchemaID > 0 Then
            ' This entry gets a WorkflowTaskID and an EventDateTime. RemoveFromWorkflow deletes
            ' only entries whose EventDateTime is null, so it does not match this one.
            Dim Log As New EventLog
            Log.Title = "Scanned"
            ' CurrentUser must be set before this runs.
            Log.UserID = CInt(CurrentUser.UserID)
            Log.EventDateTime = Now
            Log.ItemType = EventItemType.Document
            Log.ItemID = DocID
            Log.Workstation = GetMachineName()
            Log.WorkflowTaskID = 2
            Log.EntryDateTime = Now
            ' In Visual Basic Nothing compares equal to "", so a Nothing Details takes the empty
            ' branch.
            If Details <> "" Then
                Log.Details = Details
            Else
                Log.Details = ""
            End If
            ' The insert is only queued. It reaches the database when SubmitChanges is called on
            ' this context.
            dc.EventLogs.InsertOnSubmit(Log)
            If dataContext Is Nothing Then
                dc.SubmitChanges()
            End If
        Else
            If Details <> "" Then
                LogEvent(dc, "Modified", Details, modMain.EventItemType.Document, DocID)
            Else
                LogEvent(dc, "Modified", "Images processed through batch scanning.", modMain.EventItemType.Document, DocID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This function starts and runs automatic tasks during indexing.
    ''' </summary>
    ''' <param name="docId">The DocId of the document to begin the automatic task for.</param>
    ''' <param name="taskKey">The key of the task that is being run.</param>
    ''' <param name="dataContext">An optional data context to join to.</param>
    ''' <remarks>This function begins and runs automated tasks during indexing.
    ''' </remarks>
    Private Sub BeginAutomatedTask(ByVal docId As Integer, ByVal taskKey As Integer, Optional ByRef dataContext As ServerDataDC = Nothing)
        ' Only task key 7 does any work; other keys return without action.
        Select Case taskKey
            Case 7
                Dim autoIndexer As New AutoIndexer()
                ' Because dataContext is ByRef, a context created here is handed back to the
                ' caller.
                If dataContext Is Nothing Then
                    dataContext = New ServerDataDC()
                End If

                autoIndexer.ExportImagesForAutoIndex(docId, dataContext)
        End Select
    End Sub

    ''' <summary>
    ''' This function removes the border from the image
    ''' </summary>
    ''' <param name="img">The image to process.</param>
    ''' <returns>Returns the image with its border removed.</returns>
    ''' <remarks>This function removes the border from the image.</remarks>
    Public Function RemoveImageBorder(ByRef img As AtalaImage) As AtalaImage


        Dim bCmd As New BorderRemovalCommand(BorderRemovalEdges.All, 20)
        Return bCmd.Apply(img).Image
    End Function

    ''' <summary>
    ''' This function checks to see if the image is blank.
    ''' </summary>
    ''' <param name="img">The image to check.</param>
    ''' <returns>Returns a bool stating whether or not the image is blank.</returns>
    ''' <remarks>This function checks to see if the image is blank.  We do this by first
    ''' converting the image to black and white (if needed), and then getting a
    ''' histogram for the document.  We then check whether the count in the black bin
    ''' is below the blank page threshold (0.3% by default).  If so, return true.</remarks>
    Public Function IsBlankImage(ByRef img As AtalaImage) As Boolean
        Dim bwCmd As BinarizeCommand
        Dim bwImg As AtalaImage
        Dim hist As Histogram
        Dim bins() As Integer
        Dim whiteIndex As Byte
        Dim bBlankIm As Boolean
        Dim createdImage As Boolean = False
        Dim threshold As Decimal
        Dim minCount As Single
        ' Only non-1-bit images are binarized, and only that copy is disposed below. The caller's
        ' image stays open.
        If img.PixelFormat <> Atalasoft.Imaging.PixelFormat.Pixel1bppIndexed Then
            bwCmd = New BinarizeCommand(BinarizeMethod.Bradley)
            bwImg = bwCmd.Apply(img).Image
            createdImage = True
        Else
            bwImg = img
        End If
        ' Val returns 0 for a missing or non-numeric option, so the 0.3 percent default applies.
        ' Only values above 0 and up to 100 are kept.
        threshold = Val(GetOptionByWorkstation("blank_page_threshold"))
        If threshold <= 0 Or threshold > 100 Then
            threshold = 0.3
        End If
        threshold /= 100
        hist = New Histogram(bwImg)
        bins = hist.GetDocumentHistogram()
        ' minCount is the chosen share of all pixels in both bins. With the default 0.3 percent
        ' and 1,000,000 pixels, the page is blank when it has fewer than 3,000 black pixels.
        minCount = (bins(0) + bins(1)) * threshold

        ' Black is looked up in the palette because a 1-bit palette may hold black at index 0 or
        ' 1.
        whiteIndex = bwImg.Palette.GetClosestPaletteIndex(Color.Black)

        bBlankIm = (bins(whiteIndex) < minCount)

        If createdImage Then
            bwImg.Dispose()
        End If
        Return bBlankIm
    End Function

    ''' <summary>
    ''' This sub removes a doc id from the workflow queue
    ''' </summary>
    ''' <param name="DocID">The DocID number</param>
    ''' <remarks>This sub removes a doc id from the workflow queue
    ''' </remarks>
    Public Sub RemoveFromWorkflow(ByVal DocID As Integer)
        Dim dc As New ServerDataDC()
        ' This matches on ItemID alone, so entries of any ItemType with that ID are removed.
        Dim events = From e In dc.EventLogs Where e.ItemID = DocID AndAlso e.WorkflowTaskID > 0 AndAlso e.EventDateTime Is Nothing
        For Each e In events
            dc.EventLogs.DeleteOnSubmit(e)
        Next
        ' All deletions go out in one SubmitChanges on a context owned by this call.
        dc.SubmitChanges()
    End Sub

    ''' <summary>
    ''' This sub will forcibly close a document window if dirty.
    ''' </summary>
    ''' <param name="DocID">The DocID of the document that is opened</param>
    ''' <remarks>This sub forcibly closes a document from the check in service
    ''' </remarks>
    Public Sub ForceCloseDocument(ByVal DocID As Integer)
        Dim child As Form
        Dim docWindow As frmDocument
        For Each child In MainForm.MdiChildren
            ' Windows are matched by full type name, and only the first window for the DocID is
            ' closed.
            If child.GetType().ToString = "DocuPro.frmDocument" Then
                docWindow = CType(child, frmDocument)
                ' Verify the child form has the right data.
                If docWindow.lDocID = DocID Then
                    ' Yes, close it without prompting
                    docWindow.bDirty = False
                    docWindow.Close()
                    Return
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' This function gets the holiday display for the shared display.
    ''' </summary>
    ''' <param name="h">The holiday parameters.</param>
    ''' <returns>The string representation of the next holiday.</returns>
    ''' <remarks>This function returns the date of the holiday, for instance:
    ''' The 4th Thursday of November</remarks>
    Public Function GetHolidayDisplay(ByVal h As Holiday) As String
        ' h.Week indexes this array as Week - 1, so it must be 1 to 5 or an index exception is
        ' thrown.
        Dim ordinals As String() = New String(4) {"first", "second", "third", "fourth", "fifth"}
        Dim s As String
        If h.DayOfWeek > 0 Then
            ' The 3rd Tuesday of October
            s = "The " & ordinals(h.Week - 1) & " " & WeekdayName(h.DayOfWeek) & " of " & MonthName(h.Month)

        Else
            ' October 25
            s = "Every " & MonthName(h.Month) & " " & h.Day
        End If
        Return s
    End Function

#End Region

#Region "Validation"
    ''' <summary>
    ''' This function returns the number of working days between two dates
    ''' </summary>
    ''' <param name="StartDate">The start date.</param>
    ''' <param name="EndDate">The end date.</param>
    ''' <returns>The working days between the start and end date.</returns>
    ''' <remarks>This function returns the number of working days between two dates.
    ''' </remarks>
    Public Function GetWorkingDays(ByVal StartDate As Date, ByVal EndDate As Date) As Integer
        Dim allDays As New Collection
        ' A collection of dates for all days from start to finish
        Dim weekdaysOnly As New Collection
        ' Bankers' working days don't include weekends
        Dim bankersHolidaysOnly As New Collection
        ' Bankers' holidays don't include weekends

        ' Get all days
        For dayLoop As Integer = 1 To CInt(DateDiff(DateInterval.Day, StartDate, EndDate))
            allDays.Add(StartDate.AddDays(dayLoop))
        Next

        ' Get weekday working days

        For Each d As Date In allDays
            If d.DayOfWeek <> DayOfWeek.Saturday And d.DayOfWeek <> DayOfWeek.Sunday Then
                weekdaysOnly.Add(d)
            End If
        Next

        ' Get bankers' working days
        For Each d As Date In weekdaysOnly
            ' IsHoliday opens a new data context and queries once per weekday in the range.
            If IsHoliday(d) = False Then
                bankersHolidaysOnly.Add(d)
            End If
        Next
        Return bankersHolidaysOnly.Count
    End Function

    ''' <summary>
    ''' This function determines if the date given is a holiday.
    ''' </summary>
    ''' <param name="d">The date to query</param>
    ''' <returns>True if the date given is a holiday, false if not.</returns>
    ''' <remarks>This function determines whether or not the date given is a holiday.</remarks>
    Public Function IsHoliday(ByVal d As Date) As Boolean
        Dim bIsHoliday As Boolean = False
        Dim dc As New ServerDataDC
        Dim queryHolidaysByMonth = From h In dc.Holidays Where h.Month = d.Month
        Dim Day As Integer
        For Each h As Holiday In queryHolidaysByMonth
            ' A row with Day above 0 is matched as a fixed date, and its DayOfWeek and Week are
            ' ignored here. GetHolidayDisplay instead uses the weekday form whenever DayOfWeek is
            ' above 0.
            If h.Day > 0 Then ' i.e. every October 30
                If h.Day = d.Day Then ' This date is a holiday
                    bIsHoliday = True
                    Exit For ' Don't waste time doing more calculations
                End If
            Else ' i.e. third Thursday of every November
                ' Weekday numbers days 1 for Sunday through 7 for Saturday by default, so
                ' Holiday.DayOfWeek must be stored that way to match.
                Day = Weekday(d)
                If h.DayOfWeek = Day Then
                    ' Day determined, get which instance of that day this is (1st Monday, 3rd Tuesday, etc.)
                    Day = GetDayInstance(d.Day)
                    If h.Week = Day Then
                        ' This date is a holiday
                        bIsHoliday = True
                        Exit For ' Don't waste time doing more calculations
                    End If
                End If
            End If
        Next

        Return bIsHoliday
    End Function

    ''' <summary>
    ''' This function gets the instance of a date in the month.
    ''' </summary>
    ''' <param name="Day">The day to check.</param>
    ''' <returns>The instance of that day in the month for that year. </returns>
    ''' <remarks>This function calculates it by dividing the day of the month by 7,
    ''' dropping the remainder, then adding 1 if there's still a remainder.  This tells
    ''' us what instance of the day we're talking about: 3rd Thursday of the month,
    ''' or whatever.
    ''' </remarks>
    Public Function GetDayInstance(ByVal Day As Integer) As Integer
        ' This rounds the day up to whole weeks. Day 15 gives 2 with remainder 1, so 3; day 14
        ' gives exactly 2. Days 1 to 31 map to 1 to 5.
        Dim holidayInstance As Integer = Fix(Day / 7)
        If (Day Mod 7) > 0 Then
            holidayInstance += 1
        End If
        Return holidayInstance

    End Function

    ''' <summary>
    ''' Gets Last Validated Record Date from the server.
    ''' </summary>
    ''' <returns>A string of the last validated record date.</returns>
    ''' <remarks>This function gets the last validated record date from the server.</remarks>
    Public Function GetLastValidatedRecordDate() As String

        Dim dc As New ServerDataDC()

        ' SQL Server sorts null dates last in descending order, so Nothing comes back only when no
        ' validated document has a RecordDateTime.
        Dim d = From doc In dc.Documents Where doc.ValidatedDate IsNot Nothing Order By doc.RecordDateTime Descending Select doc.RecordDateTime Take 1

        If d.Any Then
            Dim value = d.First
            If value Is Nothing = True Then
                Return "not validated"
            Else
                Return "validated through " & CDate(value).ToShortDateString()
            End If
        End If

        Return "not validated"
    End Function

    ''' <summary>
    ''' Gets if the department has unvalidated docs
    ''' </summary>
    ''' <returns>true if there are no unvalidated docs for the day, false otherwise</returns>
    ''' <remarks>This function gets the if the department has unvalidated docs.</remarks>
    Public Function GetAnyUnvalidatedDocs(ByVal deptID As Integer) As Boolean
        Dim sqlConn As New SqlConnection(My.Settings.PrimaryConnectionString)
        Dim sqlComm As New SqlCommand()
        Dim sqlStr As String
        Dim largestDate As Integer
        sqlConn.Open()
        Try
        sqlComm.Connection = sqlConn
        sqlComm.CommandText = "SELECT DeptName FROM Departments WHERE DeptID = @deptid" _
            & " AND ShowValidatedTodayOnSearch = 1"
        sqlComm.Parameters.AddWithValue("@deptid", deptID)
        ' An empty name means the department is missing or ShowValidatedTodayOnSearch is off, and
        ' the function returns False.
        sqlStr = sqlComm.ExecuteScalar & ""
        'Compare the latest validated date to "today". today's date is either going to use "today's date" or "today's date - 1" depending on sqlstr
        If sqlStr <> "" Then
            sqlComm.CommandText = "SELECT TOP 1 DocID FROM Documents WHERE DepartmentID = @deptid AND ValidatedDate IS NULL" _
            & " ORDER BY DocID Desc"
            largestDate = Val(sqlComm.ExecuteScalar & "")
            ' Any single document of the department with a null ValidatedDate gives False.
            If largestDate > 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
        Finally
            sqlComm.Dispose()
            sqlConn.Close()
            sqlConn.Dispose()
        End Try
    End Function

#End Region

#Region "Void"
    ''' <summary>
    '''  This function does a void memo of a receipt for the client service.
    ''' </summary>
    ''' <param name="RecID">The identifier of the receipt to void.</param>
    ''' <returns>A string representation of the memo of the voided check.</returns>
    ''' <remarks>This function does a void memo of a receipt for the client service.</remarks>
    Public Function DoVoidMemo(ByVal RecID As Integer) As String
        Dim sqlConn As New OleDbConnection
        Dim sqlComm As New OleDbCommand
        Dim sqlStr As String

        sqlConn.ConnectionString = SharedConnection.ConnectionString
        sqlConn.Open()
        sqlComm.Connection = sqlConn
        sqlStr = "SELECT Memo FROM Receipts WHERE ReceiptID = ?"

        sqlComm.CommandText = sqlStr
        ' OleDb binds ? placeholders by position, so the parameter name is not used and the order
        ' of Parameters must match the placeholders.
        sqlComm.Parameters.AddWithValue("@RecID", RecID)
        ' Appending "" turns a missing receipt or a null memo into an empty string.
        DoVoidMemo = sqlComm.ExecuteScalar() & ""
        sqlComm.Dispose()
        sqlConn.Close()
        sqlConn.Dispose()
    End Function

#End Region

#Region "Custom Validation"
    ''' <summary>
    ''' This sub will get Custom Validated Date for a specified department.
    ''' </summary>
    ''' <returns>A string of the last validated record date.</returns>
    ''' <remarks>This function gets the Custom Validated Date from the server.</remarks>

    Public Function GetCustomValidatedDate(ByVal deptID As Integer) As String
        Dim sqlConn As New SqlConnection(My.Settings.PrimaryConnectionString)
        Dim sqlComm As New SqlCommand()
        Dim sqlStr As String
        sqlConn.Open()

        sqlComm.Connection = sqlConn
        sqlComm.CommandText = "SELECT DateValidatedOnSearch FROM Departments WHERE DeptID = @deptid" _
             & " AND ShowOtherValidatedDateOnSearch = 1"
        sqlComm.Parameters.AddWithValue("@deptid", deptID)
        ' The result is empty when the department is missing, the flag is off or the date is null.
        sqlStr = sqlComm.ExecuteScalar & ""
        sqlComm.Dispose()
        sqlConn.Close()
        sqlConn.Dispose()
        Return sqlStr
    End Function

    ''' <summary>
    ''' Gets Last Validated Record Date for a specified Department.
    ''' </summary>
    ''' <returns>A string of the last validated record date.</returns>
    ''' <remarks>This function gets the last validated date from the server for for the specified department.</remarks>

    Public Function GetLastValidatedRecordDate(ByVal deptID As Integer) As String
        Dim sqlConn As New SqlConnection(My.Settings.PrimaryConnectionString)
        Dim sqlComm As New SqlCommand()
        Dim sqlStr As String
        Dim curDate As Date
        sqlConn.Open()

        ' A custom validated date, when enabled for the department, replaces the computed date
        ' entirely.
        sqlStr = GetCustomValidatedDate(deptID)

        If String.IsNullOrEmpty(sqlStr) Then
            sqlComm.Connection = sqlConn

            ' This finds the latest calendar day (time stripped by DATEADD/DATEDIFF) on which
            ' every document of the department is validated. It returns an empty string when there
            ' is no such day.
            sqlComm.CommandText = "SELECT TOP 1 DATEADD(dd, 0, DATEDIFF(dd, 0, RecordDateTime)) AS RecDate FROM Documents WHERE DepartmentID = @deptid" _
                 & " GROUP BY DATEADD(dd, 0, DATEDIFF(dd, 0, RecordDateTime)) HAVING SUM(CASE WHEN ValidatedDate IS NULL THEN 1 ELSE 0 END) = 0" _
                 & " ORDER BY DATEADD(dd, 0, DATEDIFF(dd, 0, RecordDateTime)) DESC"

            ' The parameter is added before GetAnyUnvalidatedDocs runs, but the query executes
            ' only when that call returns False.
            sqlComm.Parameters.AddWithValue("@deptid", deptID)

            'When the department shows today as validated and has no
            'unvalidated documents, today's date is used instead

            If Not GetAnyUnvalidatedDocs(deptID) Then
                sqlStr = sqlComm.ExecuteScalar & ""
            Else
                curDate = DateValue(Now)

                sqlStr = curDate.ToShortDateString
            End If


            sqlComm.Dispose()
        End If
        sqlConn.Close()
        sqlConn.Dispose()

        Return sqlStr
    End Function

    ''' <summary>
    ''' Gets the Last Validated Record Date for all Validated Departments
    ''' </summary>
    ''' <returns>A string of the last validated record date for all validated Departments</returns>
    ''' <remarks>This function gets the last validated date from the server for for all validated departments.</remarks>

    Public Function GetValidatedRecordDatesString() As String
        Dim results As String
        Dim dc As New ServerDataDC()

        Dim depts = From d In dc.Departments Where d.ShowValidatedDate = True Order By d.DeptName

        For Each d In depts
            ' results starts as Nothing, which compares equal to "", so no leading separator is
            ' added. With no departments the function returns Nothing.
            If results <> "" Then
                results = results + ", "
            End If
            results = results + d.DeptName + ": " + GetLastValidatedRecordDate(d.DeptID)
        Next

        Return results
    End Function

#End Region
End Module
