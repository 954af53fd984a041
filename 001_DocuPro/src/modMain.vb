' Starts the application and holds its process-wide state: the shared OLE DB connection, the
' current user and connection, the SQL dialect tokens and the Caps Lock handling. Main loops
' between DBConnect and either the main form or a connect dialog until the user leaves. DBConnect
' chooses a server and database, and SetDatabase opens the shared connection and fills the SQL_
' tokens. The option, logging and document-number helpers then run against that connection. Caps
' Lock is turned on when the app activates and put back when it deactivates, gated by the
' caps_lock_on option, Loaded and ShowingDialog.
Imports DocuProNotificationModule
Imports System.Transactions
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports DocuPro.DataAccess

Partial Module modMain
    Public Const INS_RIGHTS_MSG As String = "This area is protected and cannot be accessed without permission."
    Public Const ERR_DB_NOT_FOUND As Integer = -2147467259 'decimal -2147467259
    Public Const DocuProResourcePath As String = "resource_path"

    Public MainForm As frmMain
    Public MyNotification As System.Windows.Forms.NotifyIcon
    ''' <summary>
    ''' Counts activations that turned the Caps Lock handling on. It is only incremented, next to
    ''' _deactivates.
    ''' </summary>
    Private _activates As Integer
    Private _deactivates As Integer
    Public startLoaded As Boolean = False
    Private _bookLabel As String = Nothing
    Private _pageLabel As String = Nothing
    Private _subjectNotifier As DocuProNotifier
    Private _currentConnection As DatabaseConnectionInfo
    ''' <summary>
    ''' Created once in Main and reused by every option helper through SharedConnection. Main closes
    ''' and disposes it when the loop ends.
    ''' </summary>
    Private _sharedConnection As OleDbConnection
    Public ConnectedToDB As Boolean
    Public LoggedIn As Boolean
    Public CurrentUser As cUser
    Public DBMode As DataServer
    ''' <summary>
    ''' Dialect tokens filled by SetDatabase, so SQL built elsewhere can use the right boolean
    ''' literals and LIKE wildcards.
    ''' </summary>
    Public SQL_TRUE As String
    Public SQL_FALSE As String
    Public SQL_WC_ALL As String
    Public SQL_WC_CHAR As String

#Region "Public Declares, Constants, and Types"
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
#End Region

    Private fMain As frmMain
    Private sConStr As String
    Private _resourcePath As String = String.Empty
    Private _labelPath As String = "\Labels"
    Private _pageIndex As Integer

    Public Property ProcessesRunning As New List(Of BackgroundProcess)


    ''' <summary>
    ''' Created lazily on first read, so every caller gets the same notifier instance.
    ''' </summary>
    Public ReadOnly Property DocuProNotifier As DocuProNotifier
        Get
            If _subjectNotifier Is Nothing Then
                _subjectNotifier = New DocuProNotifier
            End If
            Return _subjectNotifier
        End Get
    End Property

    Public Property CurrentConnectionInfo As DatabaseConnectionInfo
        Get
            Return _currentConnection
        End Get
        Set(ByVal value As DatabaseConnectionInfo)
            _currentConnection = value
        End Set
    End Property


    ''' <summary>
    ''' Reopens the connection when it is found Closed while ConnectedToDB is set, so callers can
    ''' use it after an earlier close. Other states are returned as they are.
    ''' </summary>
    Public ReadOnly Property SharedConnection As OleDbConnection
        Get
            If ConnectedToDB AndAlso _sharedConnection IsNot Nothing AndAlso _sharedConnection.State = ConnectionState.Closed Then
                _sharedConnection.Open()
                Debug.WriteLine("Reopening connection!")
            End If

            Return _sharedConnection
        End Get
    End Property

    Public Property UserCapsLockOn As Boolean?
    Private _setCapsLockOn As Boolean?
    ''' <summary>
    ''' The first read loads the caps_lock_on option from the database, so the shared connection
    ''' must already be usable. Only the exact value "yes" counts as on.
    ''' </summary>
    Public Property SetCapsLockOn As Boolean
        Get
            If Not _setCapsLockOn.HasValue Then
                _setCapsLockOn = (GetOption("caps_lock_on") = "yes")
            End If

            Return CBool(_setCapsLockOn)
        End Get
        Set(ByVal value As Boolean)
            ' Turning off: OnActivateApp runs before the flag is cleared, because once
            ' SetCapsLockOn is False it returns at once and could no longer restore the user's
            ' state.
            If Not value Then
                OnActivateApp(value)
            End If

            _setCapsLockOn = value

            ' Turning on: the flag is stored first so the guard in OnActivateApp lets this call
            ' through.
            If value Then
                OnActivateApp(value)
            End If
        End Set
    End Property

    'Whether MainForm has fully loaded and it is OK to set CapsLock.
    Private _loaded As Boolean = False
    Public Property Loaded As Boolean
        Get
            Return _loaded
        End Get
        Set(ByVal value As Boolean)
            _loaded = value
        End Set
    End Property

    'Whether a active dialog has been opened.  This prevents our code from getting the user's CapsLock changes and resetting their preference.
    Private _activated As Boolean = False
    ''' <summary>
    ''' When set, the next OnActivateApp call only clears it and returns, so one activate or
    ''' deactivate step is skipped.
    ''' </summary>
    Private _showingDialog As Boolean = False
    Public Property ShowingDialog As Boolean
        Get
            Return _showingDialog
        End Get
        Set(ByVal value As Boolean)
            _showingDialog = value
        End Set
    End Property

    ''' <summary>
    ''' Reads resource_path from the options on every call rather than caching it. The result is
    ''' also copied into _resourcePath.
    ''' </summary>
    Public ReadOnly Property ResourcePath() As String
        Get
            Dim _optionsProvider As New OptionsProvider
            _resourcePath = _optionsProvider.GetValueFromOptions(DocuProResourcePath)
            Return _resourcePath
        End Get
    End Property

    ''' <summary>
    ''' Has no declared type, so it returns Object. It is the resource path with "\Labels" appended,
    ''' for example "D:\Res" becomes "D:\Res\Labels".
    ''' </summary>
    Public ReadOnly Property LabelResourcePath()
        Get
            Dim _optionsProvider As New OptionsProvider
            _resourcePath = _optionsProvider.GetValueFromOptions(DocuProResourcePath)
            Return _resourcePath & _labelPath
        End Get
    End Property

    Public Property BookLabel() As String
        Get
            ' Nothing means the option has not been loaded yet. An empty stored value falls back
            ' to "Book", and so does setting the property to "".
            If _bookLabel Is Nothing Then _bookLabel = GetOption("book_label") & ""
            If _bookLabel = "" Then _bookLabel = "Book"
            Return _bookLabel
        End Get
        Set(ByVal value As String)
            _bookLabel = value
        End Set
    End Property

    Public Property PageLabel() As String
        Get
            If _pageLabel Is Nothing Then _pageLabel = GetOption("page_label") & ""
            If _pageLabel = "" Then _pageLabel = "Page"
            Return _pageLabel
        End Get
        Set(ByVal value As String)
            _pageLabel = value
            ' Refreshes the start form's column headers, so MainForm and its fStart must exist
            ' before this setter is used.
            DirectCast(MainForm, frmMain).fStart.LoadCustomColumnHeaders()
        End Set
    End Property

    ''' <summary>
    ''' Holding Shift during a connect attempt skips the main form and shows the connect dialog
    ''' instead, even when the database connected.
    ''' </summary>
    Sub Main()
        Application.EnableVisualStyles()
        PureComponents.ActionSet.Licensing.RunTimeLicenseKey = "YOUR-ACTIONSET-LICENSE-KEY"
        PureComponents.EntrySet.Licensing.RunTimeLicenseKey = "YOUR-ENTRYSET-LICENSE-KEY"

        Dim bExited As Boolean = False
        MyNotification = New System.Windows.Forms.NotifyIcon
        ' Created empty here. SetDatabase later supplies the connection string and opens it.
        _sharedConnection = New OleDbConnection
        CurrentUser = New cUser
        Dim fSplash As New frmSplash

        MyNotification.Icon = My.Forms.frmMain.Icon
        MyNotification.Text = "Document Pro"

        fSplash.Show()
        Application.DoEvents()
        AddDesktopShortcut()

        ' Each pass tries to connect. A Retry from the connect dialog shows a balloon and loops.
        ' Closing the main form or leaving the dialog any other way ends the loop.
        Do
            ConnectedToDB = DBConnect()

            If ConnectedToDB And Not My.Computer.Keyboard.ShiftKeyDown Then
                fMain = New frmMain
                MainForm = fMain 'keep this for Database Standalone integration
                fMain.fSplash = fSplash
                fMain.Width = 1024
                fMain.Height = 734
                MyNotification.Visible = False
                Application.DoEvents()
                Application.Run(fMain)
                ' The main form has closed. forceRun restores the user's Caps Lock state even if
                ' no activation is being tracked.
                OnActivateApp(False, True)
                bExited = True
            Else
                MyNotification.Visible = False
                Dim MyConnect As New frmConnect
                fSplash.CloseWhenReady()
                Application.Run(MyConnect)

                If MyConnect.DialogResult = DialogResult.Retry Then
                    MyNotification.Visible = True
                    MyNotification.ShowBalloonTip(20000, "Document Pro", "Connecting to database...", ToolTipIcon.Info)
                Else
                    bExited = True
                End If
            End If
        Loop Until bExited

        ' Shutdown runs only after the loop, so the shared connection stays open for the whole
        ' life of the main form.
        MyNotification.Visible = False
        _sharedConnection.Close()
        _sharedConnection.Dispose()
        fMain = Nothing
        MainForm = Nothing
        MyNotification = Nothing
    End Sub

    ''' <summary>
    ''' Example: the user has Caps Lock off and the app activates, so UserCapsLockOn becomes False
    ''' and Caps Lock is toggled on. On deactivate it reads on, which differs from False, so it is
    ''' toggled back off. _activated stops repeated activations from overwriting the saved state.
    ''' </summary>
    Public Sub OnActivateApp(ByVal activate As Boolean, Optional ByVal forceRun As Boolean = False)
        ' Does nothing until the option is on and the main form has set Loaded.
        If Not SetCapsLockOn Or Not _loaded Then Return

        If ShowingDialog Then
            ShowingDialog = False
            Return
        End If

        ' Current toggle state of the key, read before any simulated key press.
        Dim capsOnUI As Boolean = Control.IsKeyLocked(Keys.CapsLock)

        If activate And Not _activated Then
            _activates += 1
            UserCapsLockOn = capsOnUI 'Save before changing.

            If Not capsOnUI Then
                ' The first keybd_event call presses the key and the second, with the key-up flag,
                ' releases it. Together they toggle Caps Lock once.
                keybd_event(CByte(Keys.CapsLock), &H45, 1, 0)
                keybd_event(CByte(Keys.CapsLock), &H45, 3, 0)
            End If

            _activated = True
        ElseIf Not activate And _activated Then
            _deactivates += 1

            ' Toggles only when the current state differs from the one saved on activation. While
            ' UserCapsLockOn is still Nothing, the comparison gives Nothing and CBool treats it as
            ' False.
            If CBool(capsOnUI <> UserCapsLockOn) Then
                keybd_event(CByte(Keys.CapsLock), &H45, 1, 0)
                keybd_event(CByte(Keys.CapsLock), &H45, 3, 0)
            End If

            _activated = False
        ElseIf forceRun Then
            If CBool(capsOnUI <> UserCapsLockOn) Then
                keybd_event(CByte(Keys.CapsLock), &H45, 1, 0)
                keybd_event(CByte(Keys.CapsLock), &H45, 3, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The caller keeps the saved state in original between the activate and deactivate calls. The
    ''' same gates as OnActivateApp apply.
    ''' </summary>
    Public Sub SetCaps(ByVal activate As Boolean, ByRef original As Boolean?)
        If Not SetCapsLockOn Or Not _loaded Then Return
        Dim capsOnUI As Boolean = Control.IsKeyLocked(Keys.CapsLock)

        If activate Then
            ' original is stored before any toggle, so the matching call with activate False can
            ' compare against it.
            original = capsOnUI 'Save before changing.

            If capsOnUI Then
                keybd_event(CByte(Keys.CapsLock), &H45, 1, 0)
                keybd_event(CByte(Keys.CapsLock), &H45, 3, 0)
            End If
        Else
            ' Toggles back only if the key state now differs from the saved value.
            If CBool(capsOnUI <> original) Then
                keybd_event(CByte(Keys.CapsLock), &H45, 1, 0)
                keybd_event(CByte(Keys.CapsLock), &H45, 3, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores a SqlClient-style string in My.Settings and opens the shared OLE DB connection with
    ''' the matching SQLOLEDB string. Both use Windows authentication. It returns True only if Open
    ''' succeeds.
    ''' </summary>
    Function SetDatabase(ByVal server As String, ByVal database As String) As Boolean
        SetDatabase = False
        sConStr = "Provider=SQLOLEDB.1;Persist Security Info=False;Integrated Security=SSPI;" & _
                           "Data Source=" & server & ";Initial Catalog=" & database & ";"

        My.Settings.PrimaryConnectionString = "Data Source=" & server & ";Initial Catalog=" & database & ";Integrated Security=True;Enlist=False;"

        ' An open connection must be closed before its ConnectionString can be changed.
        If _sharedConnection.State = ConnectionState.Open Then
            _sharedConnection.Close()
        End If

        _sharedConnection.ConnectionString = sConStr

        ' A failed open is reported through the return value, not thrown.
        Try
            _sharedConnection.Open()
            SetDatabase = True
        Catch ex As Exception
            SetDatabase = False
        End Try

        ' The mode and the SQL_ tokens are set whether or not the open succeeded. With MSSQL, true
        ' is "1" and the wildcards are "%" and "_".
        DBMode = DataServer.MSSQL

        If DBMode = DataServer.Jet Then
            SQL_TRUE = "-1"
            SQL_FALSE = "0"
            SQL_WC_ALL = "*"
            SQL_WC_CHAR = "?"
        ElseIf DBMode = DataServer.MSSQL Then
            SQL_TRUE = "1"
            SQL_FALSE = "0"
            SQL_WC_ALL = "%"
            SQL_WC_CHAR = "_"
        End If
    End Function

    ''' <summary>
    ''' Returns False without trying to connect when no server name is found. The connect dialog is
    ''' then shown by Main.
    ''' </summary>
    Public Function DBConnect() As Boolean
        Dim DataStore As String = ""
        Dim Database As String = ""
        DBConnect = False

        Dim oConnections As New DatabaseConnections
        Dim oDefaultConnection As DatabaseConnectionInfo = oConnections.GetDefaultConnection()

        ' A saved default connection wins. Otherwise DataStore and Database from the options file
        ' become a saved default connection for the next start. Either one is CurrentConnectionInfo.
        If oDefaultConnection IsNot Nothing Then
            _currentConnection = oDefaultConnection
            DataStore = oDefaultConnection.Server
            Database = oDefaultConnection.Database

        Else
            Dim oOptions As New MyOptions
            oOptions.Load()
            DataStore = oOptions.GetOption("DataStore")
            Database = oOptions.GetOption("Database")

            ' Both values are needed to save a connection. With only a server, the code below
            ' still connects to "docupro", but nothing is saved.
            If DataStore <> "" And Database <> "" Then
                Dim oConnect As New DatabaseConnections
                Dim oConnectionInfo As New DatabaseConnectionInfo

                ' The display name drops "docupro_" and uses proper case. For example,
                ' "docupro_east" becomes "East".
                oConnectionInfo.Name = StrConv(Database.Replace("docupro_", ""), VbStrConv.ProperCase)
                oConnectionInfo.Server = DataStore
                oConnectionInfo.Database = Database
                oConnectionInfo.IsDefault = True

                oConnect.Connections.Add(oConnectionInfo)
                oConnect.Save()
                _currentConnection = oConnectionInfo
            End If
        End If

        If DataStore <> "" Then
            If Database = "" Then
                Database = "docupro"
            End If

            DBConnect = SetDatabase(DataStore, Database)        ' If connected
        End If
    End Function

    Public Sub InsRightsMessage()
        MsgBox(INS_RIGHTS_MSG, MsgBoxStyle.Exclamation, "Secure area")
    End Sub

#Region "Logging"
    ''' <summary>
    ''' Writes each message through the single-event overload, so each one opens its own connection
    ''' and transaction.
    ''' </summary>
    Public Sub LogEvent(ByVal messages As List(Of LoggingMessage))
        For Each message As LoggingMessage In messages
            LogEvent(message.Title, message.Message, message.EventType, message.ItemID)
        Next
    End Sub

    ''' <summary>
    ''' Logs an event that is tied to no item, using type None and ID 0.
    ''' </summary>
    Public Sub LogEvent(ByVal Title As String, ByVal Details As String)
        LogEvent(Title, Details, EventItemType.None, 0)
    End Sub

    ''' <summary>
    ''' Uses a separate connection from DBConStr rather than the shared one, and commits after the
    ''' insert. An exception skips Commit, and disposing the transaction rolls it back.
    ''' </summary>
    Public Sub LogEvent(ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemType, ByVal ItemID As Integer)
        Using connection As New OleDbConnection()
            connection.ConnectionString = DBConStr
            connection.Open()

            Using transaction As OleDbTransaction = connection.BeginTransaction()
                LogEvent(Title, Details, ItemType, ItemID, connection, transaction)
                transaction.Commit()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Runs inside the caller's connection and transaction and does not commit. The row records
    ''' CurrentUser.UserID and the machine name, so CurrentUser must be set.
    ''' </summary>
    Public Sub LogEvent(ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemType, ByVal ItemID As Integer, ByVal con As System.Data.Common.DbConnection, ByVal trans As OleDbTransaction)
        Dim cmd As New OleDbCommand
        Dim MySqlEvent As String
        ' The local time text is placed between <DT> tags, which are handed to SQLCompat along
        ' with the rest of the statement.
        Dim sSqlTime As String = Now.ToString()

        MySqlEvent = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation])" & _
        " VALUES ('" & SQLSafe(Title) & "', " & CurrentUser.UserID & ", <DT>" & sSqlTime & "</DT>, " & _
        "'" & SQLSafe(Details) & "', " & ItemType & ", " & ItemID & ", '" & GetMachineName() & "')"

        cmd.Connection = con
        cmd.CommandText = SQLCompat(MySqlEvent)
        cmd.Transaction = trans
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Only queues the row on the data context. Nothing is written until the caller calls
    ''' SubmitChanges on db.
    ''' </summary>
    Public Sub LogEvent(ByVal db As ServerDataDC, ByVal Title As String, ByVal Details As String, ByVal ItemType As EventItemType, ByVal ItemID As Integer)
        Dim newEvent As New EventLog
        newEvent.Title = Title
        newEvent.UserID = CurrentUser.UserID
        newEvent.EventDateTime = Now
        newEvent.Details = Details
        newEvent.ItemType = ItemType
        newEvent.ItemID = ItemID
        newEvent.Workstation = GetMachineName()
        db.EventLogs.InsertOnSubmit(newEvent)
    End Sub
#End Region

#Region "Options"
    Function GetOptionOld(ByVal OptionKey As String) As String
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String

        MySqlOption = "SELECT OptionValue FROM Options WHERE OptionKey = ?"

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        ' A missing row gives Nothing, which & "" turns into an empty string.
        GetOptionOld = cmd.ExecuteScalar() & ""
    End Function

    ''' <summary>
    ''' Matches on OptionKey alone, with no user, department or workstation filter. It returns ""
    ''' when the key is absent.
    ''' </summary>
    Function GetOption(ByVal OptionKey As String) As String
        Dim cmd As OleDbCommand
        Dim myConnection As OleDbConnection = SharedConnection
        Dim mySqlOption As String = "SELECT OptionValue FROM Options WHERE OptionKey = ?"
        Dim myCommand As New OleDbCommand
        myCommand.Connection = myConnection
        myCommand.CommandText = mySqlOption
        myCommand.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        cmd = myCommand
        Return cmd.ExecuteScalar() & ""
    End Function

    ''' <summary>
    ''' The user ID is concatenated into the SQL as a number, and the key is passed as a parameter.
    ''' </summary>
    Function GetOptionByUser(ByVal OptionKey As String, ByVal lUserID As Long) As String
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String

        MySqlOption = "SELECT OptionValue FROM Options WHERE OptionKey = ? AND UserID = " & lUserID

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        GetOptionByUser = cmd.ExecuteScalar() & ""
    End Function

    ''' <summary>
    ''' Same lookup as GetOptionByUser, but filtered by DeptID.
    ''' </summary>
    Function GetOptionByDept(ByVal OptionKey As String, ByVal lDeptID As Long) As String
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String

        MySqlOption = "SELECT OptionValue FROM Options WHERE OptionKey = ? AND DeptID = " & lDeptID

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        GetOptionByDept = cmd.ExecuteScalar() & ""
    End Function

    ''' <summary>
    ''' Both the key and this machine's name are passed as positional parameters, in the same order
    ''' as the ? marks.
    ''' </summary>
    Function GetOptionByWorkstation(ByVal OptionKey As String) As String
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String
        Dim sMachine As String = GetMachineName()

        MySqlOption = "SELECT OptionValue FROM Options WHERE OptionKey = ? AND Workstation = ?"

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        cmd.Parameters.AddWithValue("@Workstation", If(sMachine, ""))
        GetOptionByWorkstation = cmd.ExecuteScalar() & ""
    End Function

    ''' <summary>
    ''' Upsert by key. The update's WHERE matches every row with that key, whatever its user,
    ''' department or workstation.
    ''' </summary>
    Public Sub SetOption(ByVal OptionKey As String, ByVal sValue As String)
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String

        MySqlOption = "SELECT OptionID FROM Options WHERE OptionKey = ?"

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        ' A found OptionID gives a nonzero Val and leads to an update. No row gives "", whose Val
        ' is 0, and leads to an insert.
        If Val(cmd.ExecuteScalar & "") Then
            MySqlOption = "UPDATE Options SET OptionValue = '" & SQLSafe(sValue) & "' WHERE OptionKey = ?"
        Else
            MySqlOption = "INSERT INTO Options (OptionKey, OptionValue) VALUES (?, '" & SQLSafe(sValue) & "')"
        End If

        ' The command keeps its @OptionKey parameter, so the ? in the new statement receives the
        ' same key.
        cmd.CommandText = MySqlOption
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    Public Sub SetOptionByUser(ByVal OptionKey As String, ByVal lUserID As Long, ByVal sValue As String)
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String
        MySqlOption = "SELECT OptionKey FROM Options WHERE OptionKey = ? AND UserID = " & lUserID


        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        ' Existence is tested by comparing the returned key with OptionKey. A missing row gives
        ' "", which leads to an insert.
        If cmd.ExecuteScalar & "" = OptionKey Then
            MySqlOption = "UPDATE Options SET OptionValue = '" & SQLSafe(sValue) & "' WHERE OptionKey = ? AND UserID = " & lUserID
        Else
            MySqlOption = "INSERT INTO Options (OptionKey, OptionValue, UserID) VALUES (?, '" & SQLSafe(sValue) & "', '" & lUserID & "')"
        End If

        cmd.CommandText = MySqlOption
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Works like SetOptionByUser, with the machine name written into the SQL through SQLSafe in
    ''' place of a user ID.
    ''' </summary>
    Public Sub SetOptionByWorkstation(ByVal OptionKey As String, ByVal sValue As String)
        Dim cmd As New OleDbCommand
        Dim MySqlOption As String
        Dim sMachine As String = GetMachineName()
        MySqlOption = "SELECT OptionKey FROM Options WHERE OptionKey = ? AND Workstation = '" & SQLSafe(sMachine) & "'"

        cmd.Connection = SharedConnection
        cmd.CommandText = MySqlOption
        cmd.Parameters.AddWithValue("@OptionKey", If(OptionKey, ""))
        If cmd.ExecuteScalar & "" = OptionKey Then
            MySqlOption = "UPDATE Options SET OptionValue = '" & SQLSafe(sValue) & "' WHERE OptionKey = ? AND Workstation = '" & SQLSafe(sMachine) & "'"
        Else
            MySqlOption = "INSERT INTO Options (OptionKey, OptionValue, Workstation) VALUES (?, '" & SQLSafe(sValue) & "', '" & SQLSafe(sMachine) & "')"
        End If

        cmd.CommandText = MySqlOption
        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Opens and closes its own connection. The Finally block releases it even if the query throws.
    ''' </summary>
    Public Function AutoDocEnabled(ByVal DeptID As Integer) As Boolean
        Dim conn As New OleDbConnection, _
            cmd As New OleDbCommand, _
            AutoNumber As String, _
            MySql As String

        conn.ConnectionString = DBConStr
        conn.Open()

        cmd.Connection = conn
        MySql = "SELECT UseAutoNumber FROM Departments WHERE DeptID = " & DeptID

        cmd.CommandText = MySql
        Try
            AutoNumber = cmd.ExecuteScalar & ""
        Finally
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try

        ' Only the text "True" enables auto numbering. A missing department gives "", and so the
        ' result is False.
        If AutoNumber = "True" Then
            AutoDocEnabled = True
        Else
            AutoDocEnabled = False
        End If
    End Function

    ''' <summary>
    ''' Runs the real numbering inside a transaction and then rolls it back. The preview therefore
    ''' never advances NextAvailNumber and leaves no other changes behind.
    ''' </summary>
    Public Function PreviewNextDocNumber(ByVal departmentID As Integer, ByVal instrumentID As Integer, ByVal pages As Integer) As String
        Dim DocNumber As String = String.Empty
        Dim connection As OleDbConnection = SharedConnection
        Using transaction As OleDbTransaction = connection.BeginTransaction

            Dim autoBook As New AutoBookInfo()
            DocNumber = GetNextDocNumber(connection, transaction, departmentID, instrumentID, pages, autoBook, False, 0)

            transaction.Rollback()
        End Using

        Return DocNumber
    End Function

    ''' <summary>
    ''' Returns "" when the department has neither auto-numbering flag. autoBook is always replaced
    ''' with the result of GetAutoBook, even when no number is produced.
    ''' </summary>
    Function GetNextDocNumber(ByVal con As OleDbConnection, ByVal tTrans As OleDbTransaction, ByVal DepartmentID As Integer, ByVal instrumentID As Integer, ByVal pages As Integer, ByRef autoBook As AutoBookInfo, ByVal updateNextAvailable As Boolean, ByVal count As Integer) As String
        Dim cmd As New OleDbCommand
        Dim MySql As String
        Dim DeptID, iInstrumentID, NextNumber, iPages As Integer
        Dim DocNumber As String = ""

        autoBook = GetAutoBook(instrumentID, pages, con, tTrans)

        ' A department ID of 0 or less means the current user's department.
        If DepartmentID > 0 Then
            DeptID = DepartmentID
        Else
            DeptID = CurrentUser.CurrentDeptID
        End If

        iInstrumentID = instrumentID
        iPages = pages

        cmd.Connection = con
        cmd.Transaction = tTrans
        MySql = "SELECT DeptID FROM Departments WHERE DeptID = " & DeptID & " AND (UseAutoNumber = 1 OR UseAutoNumberDirectIndex = 1)"

        cmd.CommandText = MySql
        ' The department ID comes back only when one of the two auto-numbering flags is 1.
        If Val(cmd.ExecuteScalar & "") = DeptID Then
            MySql = "SELECT NextAvailNumber FROM Departments WHERE DeptID = " & DeptID

            cmd.CommandText = MySql
            NextNumber = CInt(Val(cmd.ExecuteScalar & ""))
            ' Example: with NextAvailNumber 100 and count 2, the number formatted is 102.
            NextNumber += count 'adds count to next available number... 
            DocNumber = FormatDocNumber(NextNumber, DeptID, autoBook, con, tTrans)

            ' When committing, the next available number becomes the number just used plus one. In
            ' the example above, it is stored as 103.
            If updateNextAvailable Then
                MySql = "UPDATE Departments " & _
                    "SET NextAvailNumber = " & (NextNumber + 1) & " " & _
                    "WHERE DeptID = " & DeptID
                cmd.CommandText = MySql
                cmd.ExecuteNonQuery()
            End If
        End If

        cmd.Dispose()
        GetNextDocNumber = DocNumber
    End Function
#End Region

End Module
