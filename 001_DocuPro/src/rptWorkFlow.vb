' Builds a workflow report that counts, per user, the logged events for up to five workflow tasks
' in a date range, and shows each user's share of every task's total. The caller sets
' CriteriaString, sUser and sTask, then calls LoadData before the report runs. LoadData reads the
' task names into the sTask fields, fills the per-user table that becomes the data source, and
' sums each task's total into the iTask fields. The report events then use that shared state:
' ReportStart binds the columns, each detail row computes its percentages and adds them to the
' dTask fields, and the group footer prints the totals.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class rptWorkFlow
    Inherits ActiveReport

    ''' <summary>
    ''' Event totals for task slots 1 to 5 across all users, filled by LoadData. They are the
    ''' denominators for the per-row percentages, and a value of 0 shows "N/A".
    ''' </summary>
    Dim iTask1 As Integer = 0
    Dim iTask2 As Integer = 0
    Dim iTask3 As Integer = 0
    Dim iTask4 As Integer = 0
    Dim iTask5 As Integer = 0
    ''' <summary>
    ''' Running sums of the one-decimal percentages shown on the detail rows, added up by
    ''' Detail1_Format and printed in the group footer.
    ''' </summary>
    Dim dTask1Percent As Decimal = 0
    Dim dTask2Percent As Decimal = 0
    Dim dTask3Percent As Decimal = 0
    Dim dTask4Percent As Decimal = 0
    Dim dTask5Percent As Decimal = 0
    ''' <summary>
    ''' Task names for slots 1 to 5. Each name is both a column name in the report table and the
    ''' DataField of the matching txtCol box, so an unfilled slot stays empty.
    ''' </summary>
    Dim sTask1 As String = String.Empty
    Dim sTask2 As String = String.Empty
    Dim sTask3 As String = String.Empty
    Dim sTask4 As String = String.Empty
    Dim sTask5 As String = String.Empty


    ''' <summary>
    ''' Filters set by the caller before LoadData. An empty sUser or sTask, or "All Users" / "All
    ''' Tasks", means no filter.
    ''' </summary>
    Public CriteriaString As String
    Public sUser As String
    Public sTask As String

    ''' <summary>
    ''' Count of detail rows formatted so far, used only to alternate the row shading.
    ''' </summary>
    Dim mRow As Integer = 0

    ''' <summary>
    ''' Must run before the report starts, because ReportStart and the format events read the task
    ''' names and totals that it fills.
    ''' </summary>
    Public Sub LoadData(ByVal StartDate As Date, ByVal EndDate As Date)
        Dim DBConnection As New OleDb.OleDbConnection
        Dim DBCommand As New OleDb.OleDbCommand
        Dim DBCommand2 As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        Dim dtReport As New DataTable
        Dim ds As New DataSet
        Dim col As New Collection
        Dim DBReader As OleDb.OleDbDataReader
        Dim sSQL As String
        Dim sCol As String
        Dim nAmount As Integer
        Dim sUserName As String
        Dim dr As DataRow
        Dim Clause As String
        Dim sTaskClause As String

        Clause = ""
        sTaskClause = ""

        dtReport.Columns.Add("UserName")

        DBConnection.ConnectionString = modMain.DBConStr
        Try
        DBConnection.Open()

        DBCommand.Connection = DBConnection
        DBCommand2.Connection = DBConnection

        ' Takes six rows so that one "Auto Indexed" row can be skipped and five slots can still be
        ' filled.
        sSQL = "SELECT TOP 6 TaskName, ReportSort FROM WorkflowTasks WHERE ReportSort IS NOT NULL Order By ReportSort"

        DBCommand.CommandText = sSQL
        DBReader = DBCommand.ExecuteReader

        Dim x As Integer = 1

        ' x only advances when a row is accepted, so a skipped "Auto Indexed" row leaves the same
        ' slot open for the next row. Once x reaches 6, no branch matches and any further rows are
        ' ignored.
        Do While DBReader.Read

            If x = 1 AndAlso DBReader.Item("TaskName") <> "Auto Indexed" Then

                sTask1 = DBReader.Item("TaskName") & String.Empty
                col.Add(DBReader.Item("TaskName"))
                x = x + 1
            ElseIf x = 2 AndAlso DBReader.Item("TaskName") <> "Auto Indexed" Then
                sTask2 = DBReader.Item("TaskName") & String.Empty
                col.Add(DBReader.Item("TaskName"))
                x = x + 1
            ElseIf x = 3 AndAlso DBReader.Item("TaskName") <> "Auto Indexed" Then
                sTask3 = DBReader.Item("TaskName") & String.Empty
                col.Add(DBReader.Item("TaskName"))
                x = x + 1
            ElseIf x = 4 AndAlso DBReader.Item("TaskName") <> "Auto Indexed" Then
                sTask4 = DBReader.Item("TaskName") & String.Empty
                col.Add(DBReader.Item("TaskName"))
                x = x + 1
            ElseIf x = 5 AndAlso DBReader.Item("TaskName") <> "Auto Indexed" Then
                sTask5 = DBReader.Item("TaskName") & String.Empty
                col.Add(DBReader.Item("TaskName"))
                x = x + 1
            End If
        Loop

        DBReader.Close()

        ' The table gets one column per accepted task, after UserName, in ReportSort order.
        For Each sCol In col
            dtReport.Columns.Add(sCol)
        Next

        ' Quotes in the name are doubled because the value is placed directly inside a SQL string
        ' literal.
        If sUser = "" Or sUser = "All Users" Then
            Clause = ""
        Else
            Clause = " AND Users.UserName = '" & sUser.Replace("'", "''") & "' "
        End If

        If sTask = "" Or sTask = "All Tasks" Then
            sTaskClause = ""
        Else
            sTaskClause = "AND WorkflowTasks.TaskName = '" & sTask.Replace("'", "''") & "' "
        End If


        ' Covers whole days from StartDate 12:00:00 AM to EndDate 11:59:59 PM. The rows are
        ' ordered by UserName, and the loop below depends on that order to start one table row per
        ' user.
        sSQL = "SELECT Users.UserName, WorkflowTasks.TaskName, COUNT(WorkflowTasks.TaskName) AS Total " & _
         "FROM EventLog INNER JOIN WorkflowTasks ON EventLog.WorkflowTaskID = WorkflowTasks.TaskID " & _
         "AND WorkflowTasks.TaskName <> 'Auto Indexed' " & _
         "INNER JOIN Users ON EventLog.UserID = Users.UserID " & _
         "WHERE EventLog.EventDateTime >= <DT>" & StartDate.ToShortDateString & " 12:00:00 AM</DT> " & _
         "AND EventLog.EventDateTime <= <DT>" & EndDate.ToShortDateString & " 11:59:59 PM</DT> " & Clause & _
         sTaskClause & "Group By TaskName, UserName Order By UserName"

        DBCommand.CommandText = modMain.SQLCompat(sSQL)

        Debug.WriteLine(modMain.SQLCompat(sSQL))
        DBReader = DBCommand.ExecuteReader

        Do While DBReader.Read

            ' A new table row, with every task column set to 0, is started whenever the user name
            ' changes. dr then stays on that row for all of the user's following task counts.
            If sUserName <> DBReader.Item("UserName") Then

                dr = dtReport.NewRow
                sUserName = DBReader.Item("UserName") & ""
                dr.Item("UserName") = sUserName

                For Each sCol In col
                    dr.Item(sCol) = 0
                Next
                dtReport.Rows.Add(dr)

            End If

            sCol = DBReader.Item("TaskName") & ""

            nAmount = Val(DBReader.Item("Total") & "")

            ' Counts for tasks outside the five columns are dropped. For example, a sixth task's
            ' row has no column and adds nothing.
            If dtReport.Columns.Contains(sCol) Then
                dr.Item(sCol) += nAmount
            End If


        Loop

        dtReport.TableName = "Workflow"

        ds.Tables.Add(dtReport)
        ' The report binds to the "Workflow" table, one record per user.
        DataSource = ds
        DataMember = "Workflow"

        DBReader.Close()

        Dim dt1 As New DataTable

        ' The same counts without the user and task filters. These give each task's total over all
        ' users, which is the denominator for each user's share.
        sSQL = "SELECT Users.UserName, WorkflowTasks.TaskName, WorkflowTasks.ReportSort, COUNT(WorkflowTasks.TaskName) AS Total " & _
            "FROM EventLog INNER JOIN WorkflowTasks ON EventLog.WorkflowTaskID = WorkflowTasks.TaskID " & _
            "AND WorkflowTasks.TaskName <> 'Auto Indexed' " & _
            "INNER JOIN Users ON EventLog.UserID = Users.UserID " & _
            "WHERE EventLog.EventDateTime >= <DT>" & StartDate.ToShortDateString & " 12:00:00 AM</DT> " & _
            "AND EventLog.EventDateTime <= <DT>" & EndDate.ToShortDateString & " 11:59:59 PM</DT> " & "Group By TaskName, UserName, ReportSort Order By UserName"

        DBCommand.CommandText = modMain.SQLCompat(sSQL)

        Debug.WriteLine(modMain.SQLCompat(sSQL))

        da.SelectCommand = DBCommand
        da.Fill(dt1)

        DBReader = DBCommand.ExecuteReader

        Do While DBReader.Read

            ' Each task's count is added to its slot total only when no task filter is set or the
            ' filter names that same task. The other slots keep 0 and later show "N/A".
            Select Case DBReader.Item("TaskName")


                Case sTask1
                    If sTask = "" Or sTask = "All Tasks" Or sTask = sTask1 Then
                        iTask1 += Val(DBReader.Item("Total") & "")
                    End If


                Case sTask2
                    If sTask = "" Or sTask = "All Tasks" Or sTask = sTask2 Then
                        iTask2 += Val(DBReader.Item("Total") & "")
                    End If


                Case sTask3
                    If sTask = "" Or sTask = "All Tasks" Or sTask = sTask3 Then
                        iTask3 += Val(DBReader.Item("Total") & "")
                    End If

                Case sTask4
                    If sTask = "" Or sTask = "All Tasks" Or sTask = sTask4 Then
                        iTask4 += Val(DBReader.Item("Total") & "")
                    End If

                Case sTask5
                    If sTask = "" Or sTask = "All Tasks" Or sTask = sTask5 Then
                        iTask5 += Val(DBReader.Item("Total") & "")
                    End If

            End Select


        Loop

        Finally
            ' Cleanup runs even when a query fails, so the reader and the connection are always
            ' closed.
            If DBReader IsNot Nothing Then DBReader.Close()
            da.Dispose()
            DBCommand.Dispose()
            DBCommand2.Dispose()
            DBConnection.Close()
            DBConnection.Dispose()
        End Try

    End Sub



    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint

    End Sub

    ''' <summary>
    ''' Runs once per user row. The row's count in each column is divided by that task's all-user
    ''' total. For example, 1 / 8 = 0.125 formats as "12.5%", which is then stripped to 12.5 and
    ''' added to the footer sum.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        Dim nPercent1 As Decimal = 0
        Dim nPercent2 As Decimal = 0
        Dim nPercent3 As Decimal = 0
        Dim nPercent4 As Decimal = 0
        Dim nPercent5 As Decimal = 0

        Dim sPercent1 As String
        Dim sPercent2 As String
        Dim sPercent3 As String
        Dim sPercent4 As String
        Dim sPercent5 As String

        ' A zero total gives "N/A", and a zero count for this user gives "0%". In both cases
        ' nothing is added to the percentage sum, and no division by zero is possible.
        If iTask1 > 0 Then
            If txtCol1.Value > 0 Then
                sPercent1 = Format$((txtCol1.Value / iTask1), "##.#%")
                txtPercent1.Text = sPercent1


                sPercent1 = sPercent1.Replace("%", "") & ""
                nPercent1 = Val(sPercent1)
                dTask1Percent += nPercent1
            Else
                txtPercent1.Text = "0%"
            End If
        Else
            txtPercent1.Text = "N/A"
        End If

        If iTask2 > 0 Then
            If txtCol2.Value > 0 Then
                sPercent2 = Format$((txtCol2.Value / iTask2), "##.#%")
                txtPercent2.Text = sPercent2

                sPercent2 = sPercent2.Replace("%", "") & ""

                nPercent2 = Val(sPercent2)
                dTask2Percent += nPercent2
            Else
                txtPercent2.Text = "0%"
            End If

        Else
            txtPercent2.Text = "N/A"
        End If

        If iTask3 > 0 Then
            If txtCol3.Value > 0 Then
                sPercent3 = Format$((txtCol3.Value / iTask3), "##.#%")
                txtPercent3.Text = sPercent3

                sPercent3 = sPercent3.Replace("%", "") & ""

                nPercent3 = Val(sPercent3)
                dTask3Percent += nPercent3
            Else
                txtPercent3.Text = "0%"
            End If
        Else
            txtPercent3.Text = "N/A"
        End If

        If iTask4 > 0 Then
            If txtCol4.Value > 0 Then
                sPercent4 = Format$((txtCol4.Value / iTask4), "##.#%")
                txtPercent4.Text = sPercent4
                sPercent4 = sPercent4.Replace("%", "") & ""

                nPercent4 = Val(sPercent4)
                dTask4Percent += nPercent4
            Else
                txtPercent4.Text = "0%"
            End If
        Else
            txtPercent4.Text = "N/A"
        End If

        If iTask5 > 0 Then
            If txtCol5.Value > 0 Then
                sPercent5 = Format$((txtCol5.Value / iTask5), "##.#%")
                txtPercent5.Text = sPercent5

                sPercent5 = sPercent5.Replace("%", "") & ""

                nPercent5 = Val(sPercent5)
                dTask5Percent += nPercent5
            Else
                txtPercent5.Text = "0%"
            End If

        Else
            txtPercent5.Text = "N/A"
        End If

        mRow = mRow + 1

        ' Even-numbered rows get a light gray background and odd-numbered rows white, so rows 2,
        ' 4, 6 are shaded.
        If ((mRow / 2) = Int(mRow / 2)) Then
            Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = Color.White
        End If

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint

        ' Builds the "Page X of Y" line from the page number and page count boxes.
        txtPageOf.Text = "Page " + txtPage.Text + " of " + txtPageCount.Text


    End Sub


    ''' <summary>
    ''' The column boxes are bound by task name, which only works after LoadData has filled sTask1
    ''' to sTask5.
    ''' </summary>
    Private Sub rptWorkFlow_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString

        txtCol1.DataField = sTask1
        txtCol2.DataField = sTask2
        txtCol3.DataField = sTask3
        txtCol4.DataField = sTask4
        txtCol5.DataField = sTask5

    End Sub

    ''' <summary>
    ''' Prints each task's all-user total. With no user filter, the percentage is the sum of the
    ''' rounded row percentages, so it can differ slightly from 100. With one user selected, it is
    ''' fixed at 100%.
    ''' </summary>
    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format

        txtTotal1.Text = iTask1
        If sUser = "" Or sUser = "All Users" Then
            txtTotal1Percent.Text = dTask1Percent & "%"
        Else
            txtTotal1Percent.Text = 100 & "%"
        End If

        txtTotal2.Text = iTask2
        If sUser = "" Or sUser = "All Users" Then
            txtTotal2Percent.Text = dTask2Percent & "%"
        Else
            txtTotal2Percent.Text = 100 & "%"
        End If

        txtTotal3.Text = iTask3
        If sUser = "" Or sUser = "All Users" Then
            txtTotal3Percent.Text = dTask3Percent & "%"
        Else
            txtTotal3Percent.Text = 100 & "%"
        End If

        txtTotal4.Text = iTask4
        If sUser = "" Or sUser = "All Users" Then
            txtTotal4Percent.Text = dTask4Percent & "%"
        Else
            txtTotal4Percent.Text = 100 & "%"
        End If

        txtTotal5.Text = iTask5
        If sUser = "" Or sUser = "All Users" Then
            txtTotal5Percent.Text = dTask5Percent & "%"
        Else
            txtTotal5Percent.Text = 100 & "%"
        End If

    End Sub

    ''' <summary>
    ''' The column headings show the task names in the same slot order as the data columns.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        Label3.Text = sTask1
        Label4.Text = sTask2
        Label5.Text = sTask3
        Label6.Text = sTask4
        Label7.Text = sTask5
    End Sub
End Class
