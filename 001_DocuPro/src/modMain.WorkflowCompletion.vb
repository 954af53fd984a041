' Records that a document finished a workflow task and queues the task that follows it.
' WorkflowTaskComplete finds the workflow schema of the document's primary instrument. When the
' schema is set, it completes or inserts an EventLog row for the finished task, picks the next
' schema task by TaskOrder and adds a pending EventLog row for it. It then submits and passes the
' next task's key to BeginAutomatedTask. When no schema is set, it only logs a plain event for
' some task keys. A data context passed in by the caller is used and left open; otherwise one is
' created here and disposed at the end.
Partial Module modMain


    ''' <summary>
    ''' Completes workflow task and automatically starts the next task in the schema.
    ''' </summary>
    Public Sub WorkflowTaskComplete(docID As Integer, taskKey As Integer, Optional fromReceipt As Boolean = False,
                                    Optional details As String = "", Optional ByRef dataContext As ServerDataDC = Nothing)

        ' A zero document ID returns before any data context is created or touched.
        If docID = 0 Then
            Exit Sub
        End If

        Dim docNum As String = ""

        Dim db As ServerDataDC
        ' The caller keeps ownership of a supplied context, so its pending changes are submitted
        ' together with this method's changes.
        If dataContext Is Nothing Then
            db = New ServerDataDC
        Else
            db = dataContext
        End If

        Try

        Dim ptr As IQueryable(Of Document)
        Dim eRecorded As Boolean
        Dim beginProcess As Boolean = False

        ' The If turns an instrument without a schema into 0. FirstOrDefault yields Nothing only
        ' when the document has no primary instrument row, and that case exits below.
        Dim workflowSchemaID = (From di In db.DocInstruments
                                Where di.DocID = docID And di.IsPrimary
                                Select If(di.Instrument.WorkflowSchemaID Is Nothing, 0, di.Instrument.WorkflowSchemaID)).FirstOrDefault

        If workflowSchemaID Is Nothing Then
            Exit Sub
        End If

        ptr = From d In db.Documents Where d.DocID = docID
        If ptr.Any Then
            docNum = ptr.First.DocNumber
            ' A null eRecorded flag counts as not e-recorded, which later decides whether Returned
            ' and Scanned tasks are skipped.
            eRecorded = If(ptr.First.eRecorded.HasValue, ptr.First.eRecorded, False)
        Else
            Exit Sub
        End If

        ' A positive schema ID takes the workflow path; 0 falls through to the simple logging in
        ' the Else branch.
        If workflowSchemaID > 0 Then
            Dim tsk = (From t In db.WorkflowTasks
                       Join st In db.WorkflowSchemaTasks On t Equals st.WorkflowTask
                       Where t.TaskKey = taskKey And st.WorkflowSchema.SchemaID = workflowSchemaID
                       Select New With {.TaskID = t.TaskID, .TaskOrder = st.TaskOrder, .TaskName = t.TaskName}).FirstOrDefault

            Dim newTaskID As Integer = 0
            Dim newTaskOrder As Integer = 0
            Dim taskName As String = String.Empty

            ' A task key that is not in the schema is used as its own task ID, named from the
            ' enum, and given order 999. As a result, only schema tasks ordered above 999 can
            ' follow it.
            If tsk Is Nothing Then
                newTaskID = taskKey
                taskName = CType(taskKey, WorkflowTaskKeys).ToString
                newTaskOrder = 999
            Else
                newTaskID = tsk.TaskID
                taskName = tsk.TaskName
                newTaskOrder = tsk.TaskOrder
            End If

            If taskKey = WorkflowTaskKeys.Created Then
                ' Add a new event
                Dim ev As New EventLog
                With ev
                    .Title = "Created"
                    .UserID = CurrentUser.UserID
                    .EventDateTime = Now
                    .ItemType = EventItemType.Document
                    .ItemID = docID
                    .Workstation = GetMachineName()
                    .WorkflowTaskID = newTaskID
                    .EntryDateTime = Now
                    If details <> "" Then
                        .Details = details
                    ElseIf fromReceipt Then
                        .Details = "Document " & docNum & " was created via Receipting."
                    Else
                        .Details = "Document " & docNum & " was created via Direct Indexing."
                    End If
                End With
                db.EventLogs.InsertOnSubmit(ev)

            Else
                ' A row with a null EventDateTime is a pending entry, as created for the next task
                ' further down. Completing the task fills that row in, so no second row is added.
                Dim ptr2 As EventLog = (From e In db.EventLogs Where e.ItemType = EventItemType.Document AndAlso
                                            e.ItemID = docID AndAlso e.WorkflowTaskID = newTaskID AndAlso
                                            e.EventDateTime Is Nothing Select e).FirstOrDefault

                If ptr2 Is Nothing Then
                    ptr2 = New EventLog
                    ptr2.ItemType = EventItemType.Document
                    ptr2.ItemID = docID
                    ptr2.WorkflowTaskID = newTaskID
                    ptr2.EntryDateTime = Now
                    db.EventLogs.InsertOnSubmit(ptr2)
                End If
                With ptr2
                    .UserID = CurrentUser.UserID
                    .EventDateTime = Now
                    .Workstation = GetMachineName()
                End With
                ptr2.Title = taskName
                If details <> "" Then
                    ptr2.Details = details
                Else
                    ptr2.Details = ""
                End If
            End If

            ' Example: completing the task at order 2 in a schema with orders 1, 3 and 5 selects
            ' the order-3 task first.
            Dim nextTask = From st In db.WorkflowSchemaTasks Join t In db.WorkflowTasks On st.TaskID Equals t.TaskID
                           Where st.SchemaID = workflowSchemaID AndAlso st.TaskOrder > newTaskOrder
                           Order By st.TaskOrder
                           Select t
            If eRecorded Then
                ' E-recorded documents skip Returned and Scanned tasks, so the next task is the
                ' first remaining one in order.
                nextTask = From x In nextTask Where Not {WorkflowTaskKeys.Returned, WorkflowTaskKeys.Scanned}.Contains(x.TaskKey)
            End If
            Dim newTask = nextTask.FirstOrDefault

            If Not newTask Is Nothing Then
                ' taskKey now holds the next task's key, and that key is what BeginAutomatedTask
                ' receives after the submit.
                taskKey = newTask.TaskKey

                ' Any existing row for this item ID and task ID, whether pending or completed,
                ' prevents a second pending row.
                Dim ptr3 = From t In db.EventLogs Where t.ItemID = docID AndAlso _
                               t.WorkflowTaskID = newTask.TaskID Select t
                If Not ptr3.Any Then
                    Dim nevent As New EventLog
                    With nevent
                        .Title = newTask.TaskName
                        .UserID = 0
                        ' The null EventDateTime marks this row as pending, so the later
                        ' completion of this task finds and updates it.
                        .EventDateTime = Nothing
                        .Details = ""
                        .ItemType = EventItemType.Document
                        .ItemID = docID
                        .Workstation = ""
                        .WorkflowTaskID = newTask.TaskID
                        .EntryDateTime = Now
                    End With
                    db.EventLogs.InsertOnSubmit(nevent)
                End If

                beginProcess = True
            End If
        Else
            ' Indexed and any key not listed here log nothing. Returned is logged through the
            ' LogEvent overload that takes no data context.
            Select Case taskKey
                Case WorkflowTaskKeys.Created
                    If details <> "" Then
                        LogEvent(db, "Created", details, EventItemType.Document, docID)
                    ElseIf fromReceipt Then
                        LogEvent(db, "Created", "Document " & docNum & " was created via Receipting.", EventItemType.Document, docID)
                    Else
                        LogEvent(db, "Created", "Document " & docNum & " was created via Direct Indexing.", EventItemType.Document, docID)
                    End If
                Case WorkflowTaskKeys.Scanned
                    If details <> "" Then
                        LogEvent(db, "Modified", details, EventItemType.Document, docID)
                    Else
                        LogEvent(db, "Modified", "Images processed through batch scanning.", EventItemType.Document, docID)
                    End If
                Case WorkflowTaskKeys.Indexed
                Case WorkflowTaskKeys.Validated
                    LogEvent(db, "Validated", details, EventItemType.Document, docID)
                Case WorkflowTaskKeys.Returned
                    LogEvent("Returned", details, EventItemType.Document, docID)
            End Select
        End If

        ' The event changes are submitted before the automated task starts, so BeginAutomatedTask,
        ' which gets the same context, works on saved rows.
        db.SubmitChanges()

        If beginProcess Then
            BeginAutomatedTask(docID, taskKey, db)
        End If

        Finally
            ' Only a context created in this method is disposed; a caller's context stays open for
            ' the caller's later use.
            If dataContext Is Nothing Then
                db.Dispose()
            End If
        End Try


    End Sub

End Module
