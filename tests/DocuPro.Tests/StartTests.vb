Imports Xunit

' The start path: the main window as Main opens it, its login, quick search, saved grid view, department
' and change of user, the options, and its closing.
Public Class StartTests

    ''' <summary>
    ''' An unknown key reads as "", and writing one key twice leaves one row: Burleigh then Morton's
    ''' reads back Morton's.
    ''' </summary>
    <Fact>
    Public Sub ASavedOptionReadsBack()
        TestDatabase.Connect()
        Assert.Equal("", modMain.GetOption("no_such_option"))
        modMain.SetOption("county_name", "Burleigh")
        modMain.SetOption("county_name", "Morton's")
        Assert.Equal("Morton's", modMain.GetOption("county_name"))
        ' CLng makes the count a Long to match 1L; one row means the second write replaced the
        ' first.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Options WHERE OptionKey = ?", "county_name")))
    End Sub

    <Fact>
    Public Sub CancelAtLoginClosesTheMainWindow()
        TestDatabase.Connect()
        Dim f As New frmMain
        modMain.MainForm = f
        f.fSplash = New frmSplash
        ' The cancel is set up before Show, since showing the main window is what brings up the
        ' login.
        WhenShown(Of frmLogin)(Sub(login) login.btnCancel.PerformClick())
        f.Show()
        WaitFor(Function() f.IsDisposed OrElse Not f.Visible)
        Assert.Null(f.fStart)
    End Sub

    <Fact>
    Public Sub QuickSearchOpensOneHitListsSeveralAndTellsOfNone()
        TestDatabase.Connect()
        ' AddDocument links each document to instrument 1, so that instrument must exist first.
        AddInstrument(1, "Warranty Deed")
        AddDocument("2025-0001", Now)
        ' 2025-0001 keeps the default empty file number, while these two share F-7, giving that
        ' search two hits.
        AddDocument("2025-0002", Now, "F-7")
        AddDocument("2025-0003", Now, "F-7")
        Dim f As frmMain = OpenMain()

        Search(f, "2025-0001")
        Assert.Equal(1, f.MdiChildren.OfType(Of frmDocument).Count)

        Search(f, "F-7")
        Assert.Equal("Quick Search Results", f.fStart.headDocs.Text)
        Assert.Equal(2, f.fStart.gvMain.RowCount)

        Search(f, "no such number")
        ' No hit leaves the document windows at one and shows an alert, matched by its type name.
        Assert.Equal(1, f.MdiChildren.OfType(Of frmDocument).Count)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(w) w.GetType.Name = "AlertWindow")
        CloseMain(f)
    End Sub

    <Fact>
    Public Sub ASavedGridViewComesBackForItsUser()
        TestDatabase.Connect()
        AddInstrument(1, "Warranty Deed")
        AddDocument("2025-0001", Now)
        Dim f As frmMain = OpenMain()
        f.fStart.navBar.SelectedPane = f.fStart.navDocuments
        f.fStart.gvMain.Columns("DocID").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        ' The confirmation box is answered Yes, recognised by its type name.
        WhenShown(Of Form)(Sub(box) box.DialogResult = DialogResult.Yes, Function(box) box.GetType.Name = "MessageBoxForm")
        f.fStart.ToolCode("SAVEGRIDVIEW")
        ' The administrator, user 1, is the one logged in, so this key holds nothing for user 2.
        Assert.Equal("", modMain.GetOptionByUser("doc_grid_view_party", 2))
        CloseMain(f)

        ' A fresh main window on the same database sorts DocID descending again, so the view was
        ' read back.
        f = OpenMain()
        f.fStart.navBar.SelectedPane = f.fStart.navDocuments
        Assert.Equal(DevExpress.Data.ColumnSortOrder.Descending, f.fStart.gvMain.Columns("DocID").SortOrder)
        CloseMain(f)
    End Sub

    <Fact>
    Public Sub TheStatusBarChangesTheDepartmentAndItsDocumentFilter()
        TestDatabase.Connect()
        ' The new department becomes DeptID 2, which the next line gives to the administrator,
        ' user 1, as a non-default department.
        TestDatabase.Scalar("INSERT INTO Departments (DeptName, Active) VALUES ('Vital Records', 1)")
        TestDatabase.Scalar("INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (1, 2, 0)")
        Dim f As frmMain = OpenMain()
        ' The menu's ItemClicked, as a click on its item raises it.
        Dim item As ToolStripItem = f.cmDepts.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Vital Records")
        ' OnItemClicked is protected on ToolStrip, so reflection calls it to raise ItemClicked as
        ' a real click would.
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmDepts, {New ToolStripItemClickedEventArgs(item)})
        ' One choice moves the user's department, the status bar caption and the start page's
        ' filter together.
        Assert.Equal(2, modMain.CurrentUser.CurrentDeptID)
        Assert.Equal("Vital Records", f.siDept.Caption)
        Assert.Equal("Vital Records", f.fStart.cboDocFilterDept.Text)
        CloseMain(f)
    End Sub

    <Fact>
    Public Sub ChangingUserLogsTheOtherInAndKeepsUnlicensedPanesHidden()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Jane Clerk', '', 1)")
        TestDatabase.Scalar("INSERT INTO UserRoles (UserID, RoleID) VALUES (2, 1)")
        Dim f As frmMain = OpenMain()
        ' Both panes start unlisted, and must stay so once the clerk is logged in.
        Assert.False(f.fStart.navWorkflow.Listed)
        Assert.False(f.fStart.navReceipts.Listed)
        ' The login reply is set up first because ChangeUser is what brings up the login window.
        WhenShown(Of frmLogin)(Sub(w) LogIn(w, "clerk"))
        f.fStart.ChangeUser()
        Assert.Equal("Jane Clerk", f.siUser.Caption)
        Assert.False(f.fStart.navWorkflow.Listed)
        Assert.False(f.fStart.navReceipts.Listed)
        CloseMain(f)
    End Sub

    <Fact>
    Public Sub ClosingEndsTheLinkToARunningBroadcastServer()
        TestDatabase.Connect()
        Dim start As New ProcessStartInfo("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DocProBroadcastServer.exe")) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' The server needs none of the run-time stand-ins, and Mono would warn of their relative paths.
        start.EnvironmentVariables.Remove("MONO_PATH")
        Using server = Process.Start(start)
            Try
                ' Its first line tells that it listens.
                server.StandardOutput.ReadLine()
                Dim f As New frmMain
                f.RegisterWithDocuProServerNotification()
                WaitFor(Function() NotificationConnection.CurrentConnection.IsSubscribed)
                ' What the main window's FormClosing does, on a thread of its own so a hang fails the test.
                Dim closing = Threading.Tasks.Task.Run(Sub() Call New NotificationConnectionManager().Unregister())
                ' Wait gives False after 10 seconds if Unregister hangs, failing the assert
                ' instead of stalling.
                Assert.True(closing.Wait(10000))
                Assert.False(NotificationConnection.CurrentConnection.IsSubscribed)
            Finally
                server.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TheProgramsVersionIsItsVersionNumberAlone()
        Dim info = GetType(frmMain).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)
        ' Single needs exactly one attribute; only digits and dots match, so a value such as 1.2
        ' passes and 1.2-beta fails.
        Assert.Matches("^[0-9.]+$", DirectCast(info.Single, Reflection.AssemblyInformationalVersionAttribute).InformationalVersion)
    End Sub

    ' Doc Search opens the search window, its WPF view hosted in the window (blank under Mono).
    <Fact>
    Public Sub DocumentSearchOpensItsWindow()
        TestDatabase.Connect()
        Dim f As frmMain = OpenMain()
        Try
            f.tbbDocumentSearch.PerformClick()
            ' DoEvents runs pending window messages so the new child is present before MdiChildren
            ' is counted.
            Application.DoEvents()
            Assert.Single(f.MdiChildren.OfType(Of frmDocSearch))
        Finally
            CloseMain(f)
        End Try
    End Sub

    ''' <summary>Enters text in the quick search box as the toolbar posts it and waits for the search to end.</summary>
    Private Shared Sub Search(ByVal f As frmMain, ByVal text As String)
        f.tbeQuickSearch.EditValue = text
        ' The search counts as over once the main window's cursor is Cursors.Default again,
        ' compared by reference.
        WaitFor(Function() f.Cursor Is Cursors.Default)
    End Sub

End Class
