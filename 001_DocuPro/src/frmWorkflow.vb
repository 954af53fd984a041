''' <summary>
''' Manage ▸ Workflow: the WorkflowSchemas table. An instrument names its schema
''' (Instruments.WorkflowSchemaID); "Tasks..." edits the schema's queues, their order and hours
''' due (WorkflowSchemaTasks), "Required Fields..." the fields a document must have before it
''' moves on (WorkflowSchemaFields), and "Task Steps..." the steps run when a queue's task
''' completes (WorkflowTaskSteps). A new schema starts with every task, 24 hours due, as the
''' database update that brought in schemas gave the existing ones.
''' </summary>
Public Class frmWorkflow

    Public Sub New()
        InitializeComponent()

        TableName = "WorkflowSchemas"
        KeyColumn = "SchemaID"
        OrderBy = "SchemaName"

        AddField("SchemaName", "Name").Required = True

        ' The count query is paired with the message to show when instruments still name this
        ' schema.
        InUseChecks.Add(New KeyValuePair(Of String, String)("SELECT COUNT(*) FROM Instruments WHERE WorkflowSchemaID = ?",
                                                            "Instrument types use this workflow; it cannot be deleted."))
        ' The schema's task and field rows go with it; WorkflowTaskSteps is keyed by task, not
        ' schema, so it is left as is.
        CascadeDeletes.Add("DELETE FROM WorkflowSchemaTasks WHERE SchemaID = ?")
        CascadeDeletes.Add("DELETE FROM WorkflowSchemaFields WHERE SchemaID = ?")

        AddButton("&Tasks...", AddressOf btnTasks_Click)
        AddButton("&Required Fields...", AddressOf btnFields_Click)
        ' Steps belong to tasks shared by every schema, so this list does not depend on the
        ' selected schema.
        AddButton("Task &Steps...", AddressOf btnSteps_Click, False)
    End Sub

    Protected Overrides Sub OnRowAdded(id As Object)
        ' Copies every WorkflowTasks row into the new schema with its TaskID as its order, so
        ' tasks with IDs 1, 2 and 5 get orders 1, 2 and 5, each due in 24 hours.
        AdminDb.Execute("INSERT INTO WorkflowSchemaTasks (SchemaID, TaskID, TaskOrder, DueInHours) SELECT ?, TaskID, TaskID, 24 FROM WorkflowTasks", id)
    End Sub

    Public Function TasksList(schemaID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Workflow Tasks"
        f.TableName = "WorkflowSchemaTasks"
        f.KeyColumn = "ID"
        f.ParentColumn = "SchemaID"
        ' ParentColumn and ParentID limit the list to this schema's rows.
        f.ParentID = schemaID
        f.OrderBy = "TaskOrder"
        f.AddLookup("TaskID", "Task", "SELECT TaskID, TaskName FROM WorkflowTasks ORDER BY ReportSort, TaskName").Required = True
        f.AddField("TaskOrder", "Order", SetupFieldKind.Number).Required = True
        ' The default of 24 matches the hours OnRowAdded gives each task.
        f.AddField("DueInHours", "Due in hours", SetupFieldKind.Number).DefaultValue = 24
        Return f
    End Function

    Public Function FieldsList(schemaID As Object) As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Required Fields"
        f.TableName = "WorkflowSchemaFields"
        f.KeyColumn = "ID"
        f.ParentColumn = "SchemaID"
        f.ParentID = schemaID
        f.AddLookup("FieldID", "Field", "SELECT FieldID, FieldName FROM WorkflowFields ORDER BY FieldName").Required = True
        f.AddCheck("Required", "Required", True, True)
        Return f
    End Function

    ''' <summary>
    ''' With no ParentID this shows the steps of all tasks, grouped by task and then in step order.
    ''' </summary>
    Public Function StepsList() As SetupListForm
        Dim f As New SetupListForm
        f.Text = "Workflow Task Steps"
        f.TableName = "WorkflowTaskSteps"
        f.KeyColumn = "ID"
        f.OrderBy = "WorkflowTaskID, StepOrder"
        f.AddLookup("WorkflowTaskID", "Task", "SELECT TaskID, TaskName FROM WorkflowTasks ORDER BY ReportSort, TaskName").Required = True
        f.AddLookup("WorkflowStepID", "Step", "SELECT WorkflowStepID, Name FROM WorkflowSteps ORDER BY Name").Required = True
        f.AddField("StepOrder", "Order", SetupFieldKind.Number)
        Return f
    End Function

    Private Sub btnTasks_Click(sender As Object, e As EventArgs)
        ' Without a selected schema the button does nothing; the schema's name goes in the child
        ' list's title.
        If SelectedID IsNot Nothing Then ShowChild(TasksList(SelectedID), "Tasks - " & SelectedRow("SchemaName"))
    End Sub

    Private Sub btnFields_Click(sender As Object, e As EventArgs)
        If SelectedID IsNot Nothing Then ShowChild(FieldsList(SelectedID), "Required Fields - " & SelectedRow("SchemaName"))
    End Sub

    Private Sub btnSteps_Click(sender As Object, e As EventArgs)
        ShowChild(StepsList(), "Workflow Task Steps")
    End Sub

End Class
