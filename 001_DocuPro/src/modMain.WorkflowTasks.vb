' Provides workflow and document helpers: a transfer-fee lookup, file-access probes, a palette
' check for 1-bit images, a party lookup, and the routine that completes a document's workflow
' task. The fee lookup and task completion use a connection the caller has already opened, and
' task completion also uses the caller's optional transaction. The party lookup opens and closes
' its own connection from DBConStr. Task completion runs in a fixed order: read the document's
' schema, resolve the task, record or complete its EventLog row, find the next schema task, add a
' pending row for it, and then call BeginAutomatedTask.
Imports System.Reflection
Imports System.Data.OleDb
Imports DocuPro.DocuProSource
Imports Atalasoft.Imaging
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports DevExpress.XtraPrinting
Imports System.IO
Imports System.Data.SqlClient
Imports DocuPro.DocuProServiceRef

Partial Module modMain

    ''' <summary>
    ''' Needs an open connection from the caller. ExecuteScalar reads only the first matching
    ''' transaction. The result is turned positive and formatted as currency, so a stored -25.5
    ''' comes back as 25.50 in the current culture's currency format.
    ''' </summary>
    Friend Function GetPT55TransFee(ByVal con As OleDbConnection, ByVal DocID As Integer) As String
        Dim cmd As New OleDbCommand
        cmd.Connection = con

        Dim sTransAmt As Decimal

        Dim sSQL As String = "SELECT Transactions.Amount AS TransferFee FROM Transactions INNER JOIN FeeItems ON Transactions.FeeItemID = FeeItems.FeeItemID WHERE Transactions.DocumentID = " & DocID & " AND FeeItems.LabelCode = 'transfer' AND Transactions.Void = <FALSE />"
        cmd.CommandText = SQLCompat(sSQL)
        ' Appending "" turns a missing row or DBNull into an empty string, which Val reads as 0,
        ' so a document with no transfer fee returns a formatted zero.
        Dim TransAmount As String = cmd.ExecuteScalar & ""
        cmd.Dispose()

        sTransAmt = Val(TransAmount)
        sTransAmt = Math.Abs(sTransAmt)
        TransAmount = Format(sTransAmt, "Currency")

        Return TransAmount

    End Function

    ''' <summary>
    ''' Returns False at once for a missing file. Otherwise it opens the file read-only with
    ''' FileShare.ReadWrite, so other handles that are reading or writing the file do not make it
    ''' fail. Any exception, such as denied access, gives False.
    ''' </summary>
    Public Function CanRead(ByVal Filename As String) As Boolean
        CanRead = False
        If File.Exists(Filename) Then
            Try
                Dim stream As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                stream.Close()
                stream.Dispose()
                CanRead = True
            Catch ex As Exception
            End Try
        End If
    End Function


    ''' <summary>
    ''' Asks for ReadWrite access but shares only Read. This makes the open fail, and the function
    ''' return False, when another handle already has the file open for writing or when write access
    ''' is denied.
    ''' </summary>
    Public Function CanWrite(ByVal Filename As String) As Boolean
        CanWrite = False
        If File.Exists(Filename) Then
            Try
                Dim stream As New FileStream(Filename, FileMode.Open, FileAccess.ReadWrite, FileShare.Read)
                stream.Close()
                stream.Dispose()
                CanWrite = True
            Catch ex As Exception

            End Try
        End If
    End Function
    ''' <summary>
    ''' Acts only on 1-bit indexed images. When palette entry 0 has the smaller signed ARGB value,
    ''' the two entries are swapped and InvertCommand is run. Opaque black (-16777216) compares
    ''' below opaque white (-1), so a black-at-0 palette ends with white at index 0.
    ''' </summary>
    Public Sub FixPalette(ByRef Image As AtalaImage)

        If Image.PixelFormat = PixelFormat.Pixel1bppIndexed Then
            Dim c1 As Color = Image.Palette.GetEntry(0)

            Dim c2 As Color = Image.Palette.GetEntry(1)

            If c1.ToArgb < c2.ToArgb Then
                Image.Palette.SetEntry(0, c2)
                Image.Palette.SetEntry(1, c1)

                Dim rm As New Atalasoft.Imaging.ImageProcessing.Channels.InvertCommand()
                rm.Apply(Image)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing when no row matches, because the function result is never assigned. Only the
    ''' first matching row is read. The Finally block closes the reader, command and connection
    ''' whether or not the query throws.
    ''' </summary>
    Public Function GetPartyFromCode(ByVal code As String) As PartyDetails
        Dim con As New OleDbConnection
        Dim cmd As New OleDbCommand
        con.ConnectionString = DBConStr
        con.Open()
        cmd.Connection = con
        Dim rst As OleDbDataReader = Nothing
        Try
        Dim sSQL As String = "SELECT * FROM PartyLookup WHERE PartyCode = ?"
        cmd.CommandText = sSQL
        ' OleDb binds ? placeholders by position, so the parameter name is not used. Appending ""
        ' passes an empty string instead of Nothing.
        cmd.Parameters.AddWithValue("@PartyCode", code & "")
        rst = cmd.ExecuteReader
        If rst.Read Then
            GetPartyFromCode = New PartyDetails
            GetPartyFromCode.PartyName = rst("PartyName") & ""
            GetPartyFromCode.Address1 = rst("Address1") & ""
            GetPartyFromCode.Address2 = rst("Address2") & ""
            GetPartyFromCode.City = rst("City") & ""
            GetPartyFromCode.State = rst("State") & ""
            GetPartyFromCode.Zip = rst("Zip") & ""
        End If
        Finally
            If rst IsNot Nothing Then rst.Close()
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' All statements share one command on the caller's connection and enlist in trans when it is
    ''' given. The flow splits on whether the document's primary instrument has a workflow schema.
    ''' </summary>
    Public Sub WorkflowTaskComplete(ByVal docID As Integer, ByVal taskKey As Integer, ByVal con As OleDbConnection, Optional ByVal trans As OleDbTransaction = Nothing, Optional ByVal FromReceipt As Boolean = False, Optional ByVal details As String = "")
        Dim cmd As New OleDbCommand
        Dim taskID As Integer
        Dim sSQL As String = ""
        Dim dteTime As String = ""
        Dim sTaskName As String = ""
        Dim sDetails As String = ""
        Dim sMachine As String = ""
        Dim thisTaskName As String = ""
        Dim userID As Integer = 0
        Dim ssql2 As String = ""
        Dim sCurrentTaskName As String = ""
        Dim eventID As Integer = 0
        Dim nextTaskID As Integer = 0
        Dim ERecord As Boolean = False
        Dim auto As Boolean = True
        cmd.Connection = con
        If Not trans Is Nothing Then cmd.Transaction = trans

        Dim nSchema As Integer? = 0
        ' Uses only the primary instrument. If no row comes back, nSchema stays 0 and the
        ' schema-less branch below runs. eRecorded is tested by comparing its string form with
        ' "True".
        sSQL = "SELECT Documents.DocNumber, Documents.eRecorded, Instruments.WorkflowSchemaID FROM Documents INNER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID AND DocInstruments.IsPrimary = 1 WHERE Documents.DocID = " & docID
        cmd.CommandText = sSQL
        Dim rst As OleDbDataReader
        rst = cmd.ExecuteReader
        If rst.Read Then
            nSchema = Val(rst("WorkflowSchemaID") & "")
            sCurrentTaskName = rst("DocNumber") & ""
            ERecord = (rst("eRecorded") & "" = "True")
        End If
        rst.Close()
        ' An unknown taskKey ends the sub here, and nothing is logged.
        sSQL = "SELECT TaskName, TaskID FROM WorkflowTasks WHERE TaskKey = " & taskKey
        cmd.CommandText = sSQL
        rst = cmd.ExecuteReader
        taskID = 0
        ssql2 = ""
        If rst.Read Then
            taskID = rst("TaskID")
            thisTaskName = rst("TaskName")
            rst.Close()
        Else
            'something must be wrong!!!
            rst.Close()
            cmd.Dispose()
            Exit Sub
        End If


        If nSchema > 0 Then
            ' Creation has no pending row to complete, so a finished row is inserted straight away
            ' with the current user, the time and the workstation.
            If taskKey = WorkflowTaskKeys.Created Then
                'Log this Event
                sTaskName = "Created"
                userID = CurrentUser.UserID
                Dim eventDate As String = ""
                eventDate = "'" & Now.ToString & "'"
                sMachine = GetMachineName()
                If FromReceipt = True Then
                    sDetails = "Document " & sCurrentTaskName & " was created via Receipting."
                Else
                    sDetails = "Document " & sCurrentTaskName & " was created via Direct Indexing."
                End If
                ' A non-empty details argument replaces the default creation text.
                If details <> "" Then sDetails = details
                sSQL = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation], [WorkflowTaskID], [EntryDateTime]) VALUES (?, " & userID & ", " & eventDate & ", ?, 2, " & docID & ", ?, " & taskID & ", '" & Now.ToString & "')"
                cmd.CommandText = sSQL
                cmd.Parameters.AddWithValue("@Title", sTaskName)
                cmd.Parameters.AddWithValue("@Details", sDetails & "")
                cmd.Parameters.AddWithValue("@Workstation", sMachine & "")
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Else 'complete the task instance
                userID = CurrentUser.UserID
                Dim eventDate As String = ""
                eventDate = "'" & Now.ToString & "'"
                sMachine = GetMachineName()
                sDetails = ""
                If details <> "" Then sDetails = details
                ' Completes the pending row that an earlier call added for this task, matched by
                ' its NULL EventDateTime. If no row is updated, auto becomes False and no pending
                ' row is added for the next task.
                sSQL = "UPDATE EventLog SET Title = ?, UserID = " & userID & ", EventDateTime = " & eventDate & ", Details = ?, Workstation = ? WHERE ItemID = " & docID & " AND ItemType = 2 AND WorkflowTaskID = " & taskID & " AND EventDateTime IS NULL"
                cmd.CommandText = sSQL
                cmd.Parameters.AddWithValue("@Title", thisTaskName & "")
                cmd.Parameters.AddWithValue("@Details", sDetails & "")
                cmd.Parameters.AddWithValue("@Workstation", sMachine & "")
                If cmd.ExecuteNonQuery = 0 Then
                    'something went wrong!?!
                    auto = False
                End If
                cmd.Parameters.Clear()
            End If
            'get the next task
            ssql2 = "SELECT TOP 1 WST.TaskID, WT.TaskName, WT.TaskKey FROM WorkflowSchemaTasks WST INNER JOIN WorkflowTasks WT ON WT.TaskID = WST.TaskID WHERE TaskOrder > (SELECT TaskOrder FROM WorkflowSchemaTasks WHERE TaskID = " & taskID & " AND SchemaID = " & nSchema & ") AND SchemaID = " & nSchema & IIf(ERecord, " AND TaskKey NOT IN (2,5) ", " ") & "ORDER BY TaskOrder"
            cmd.CommandText = ssql2

            rst = cmd.ExecuteReader
            Dim nSQL As String = ""
            If rst.Read Then
                nextTaskID = rst("TaskID")
                nSQL = rst("TaskName")
                ' taskKey is overwritten with the next task's key, and that key is what
                ' BeginAutomatedTask receives below.
                taskKey = rst("TaskKey")
            Else
                nextTaskID = 0
            End If
            rst.Close()

            'automatically create the next task instance
            If nextTaskID > 0 And auto = True Then
                sSQL = "SELECT EntryID FROM EventLog WHERE ItemID = " & docID & " AND WorkflowTaskID = " & nextTaskID
                cmd.CommandText = sSQL
                eventID = Val(cmd.ExecuteScalar & "")
                If eventID = 0 Then
                    userID = 0
                    dteTime = "NULL"
                    sMachine = ""
                    sSQL = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation], [WorkflowTaskID], [EntryDateTime]) VALUES (?, " & userID & ", " & dteTime & ", '', 2, " & docID & ", ?, " & nextTaskID & ", '" & Now.ToString & "')"
                    cmd.CommandText = sSQL
                    cmd.Parameters.AddWithValue("@Title", nSQL & "")
                    cmd.Parameters.AddWithValue("@Workstation", sMachine)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                End If
            End If
        Else
            ' Without a schema, each task key maps to a plain LogEvent entry. Key 3 logs nothing,
            ' and key 2 calls LogEvent without the connection and transaction.
            Select Case taskKey 'Only for Transition given there is no current WF
                Case 1 'Created
                    If FromReceipt = True Then
                        LogEvent("Created", "Document " & sCurrentTaskName & " was created via Receipting.", EventItemType.Document, docID, con, trans)
                    Else
                        LogEvent("Created", "Document " & sCurrentTaskName & " was created via Direct Indexing.", EventItemType.Document, docID, con, trans)
                    End If
                Case 2 'DI Scanning
                    If details = "" Then
                        details = "Images processed through batch scanning."
                    End If
                    LogEvent("Modified", details, EventItemType.Document, docID)
                Case 3 'DI Indexing
                Case 4 'DI Validating
                    LogEvent("Validated", details, EventItemType.Document, docID, con, trans)
                Case 5 'DI Returned
                    LogEvent("Returned", details, EventItemType.Document, docID, con, trans)
            End Select

        End If
        cmd.Dispose()
        ' nextTaskID is set only in the schema branch. BeginAutomatedTask therefore runs only when
        ' a next task was found, even when auto is False.
        If nextTaskID <> 0 Then
            BeginAutomatedTask(docID, taskKey, Nothing)
        End If

    End Sub

End Module
