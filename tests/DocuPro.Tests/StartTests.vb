Imports Xunit

' The start path: connect, log in, options and rights as Main, frmLogin and AfterLogin use them.
Public Class StartTests

    <Fact>
    Public Sub TheAdministratorLogsInWithTheRightsOfTheirRole()
        TestDatabase.Connect()
        Assert.True(modMain.ConnectedToDB)
        Assert.True(modMain.LoggedIn)
        Assert.Equal("docupro", modMain.CurrentUser.UserName)
        Assert.Equal("Recording", modMain.CurrentUser.CurrentDept)
        Assert.True(modMain.CurrentUser.HasRights("rec_add"))
        Assert.False(modMain.CurrentUser.HasRights("no_such_right"))
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        TestDatabase.Connect()
        TestDatabase.Scalar("UPDATE Users SET Password = ? WHERE UserName = 'docupro'", modMain.GetMD5Hash("secret"))
        Dim user As New cUser
        Assert.False(user.Login("docupro", "wrong", False))
        Assert.True(user.Login("DOCUPRO", "secret", False))
    End Sub

    <Fact>
    Public Sub ASavedOptionReadsBack()
        TestDatabase.Connect()
        Assert.Equal("", modMain.GetOption("no_such_option"))
        modMain.SetOption("county_name", "Burleigh")
        modMain.SetOption("county_name", "Morton's")
        Assert.Equal("Morton's", modMain.GetOption("county_name"))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Options WHERE OptionKey = ?", "county_name")))
    End Sub

    <Fact>
    Public Sub CancelAtLoginClosesTheMainWindow()
        TestDatabase.Connect()
        Dim f As New frmMain
        modMain.MainForm = f
        f.fSplash = New frmSplash
        WhenShown(Function(w) TypeOf w Is frmLogin, Sub(w) DirectCast(w, frmLogin).btnCancel.PerformClick())
        f.Show()
        WaitFor(Function() f.IsDisposed OrElse Not f.Visible)
        Assert.Null(f.fStart)
    End Sub

    <Fact>
    Public Sub QuickSearchOpensOneHitListsSeveralAndTellsOfNone()
        TestDatabase.Connect()
        AddDocument("2025-0001", "")
        AddDocument("2025-0002", "F-7")
        AddDocument("2025-0003", "F-7")
        Dim f As frmMain = OpenMain()

        Search(f, "2025-0001")
        Assert.Equal(1, f.MdiChildren.OfType(Of frmDocument).Count)

        Search(f, "F-7")
        Assert.Equal("Quick Search Results", f.fStart.headDocs.Text)
        Assert.Equal(2, f.fStart.gvMain.RowCount)

        Search(f, "no such number")
        Assert.Equal(1, f.MdiChildren.OfType(Of frmDocument).Count)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(w) w.GetType.Name = "AlertWindow")
        f.Close()
    End Sub

    <Fact>
    Public Sub ADocumentChecksOutOnceAndOnlyItsHolderChecksItIn()
        TestDatabase.Connect()
        Dim mine As Integer = AddDocument("2025-0001", "")
        Dim theirs As Integer = AddDocument("2025-0002", "")
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Jane Clerk', '', 1)")
        TestDatabase.Scalar("INSERT INTO DocumentCheckout (DocID, UserID, Expires, CheckedIn) VALUES (?, 2, ?, 0)", theirs, Now.AddHours(1))

        Assert.True(modMain.CheckoutDoc(mine))
        Assert.True(modMain.IsDocCheckedOut(mine))
        Assert.False(modMain.CheckoutDoc(mine))
        Assert.False(modMain.CheckoutDoc(theirs))

        Assert.True(modMain.CheckInDoc(mine))
        Assert.False(modMain.IsDocCheckedOut(mine))
        Assert.False(modMain.CheckInDoc(theirs))
        Assert.True(modMain.IsDocCheckedOut(theirs))
    End Sub

    <Fact>
    Public Sub ASavedGridViewComesBackForItsUser()
        TestDatabase.Connect()
        AddDocument("2025-0001", "")
        Dim f As frmMain = OpenMain()
        f.fStart.navBar.SelectedPane = f.fStart.navDocuments
        f.fStart.gvMain.Columns("DocID").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        WhenShown(Function(w) w.GetType.Name = "MessageBoxForm", Sub(w) w.DialogResult = DialogResult.Yes)
        f.fStart.ToolCode("SAVEGRIDVIEW")
        Assert.Equal("", modMain.GetOptionByUser("doc_grid_view_party", 2))
        f.Close()

        f = OpenMain()
        f.fStart.navBar.SelectedPane = f.fStart.navDocuments
        Assert.Equal(DevExpress.Data.ColumnSortOrder.Descending, f.fStart.gvMain.Columns("DocID").SortOrder)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheStatusBarChangesTheDepartmentAndItsDocumentFilter()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Departments (DeptName, Active) VALUES ('Vital Records', 1)")
        TestDatabase.Scalar("INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (1, 2, 0)")
        Dim f As frmMain = OpenMain()
        ' The menu's ItemClicked, as a click on its item raises it.
        Dim item As ToolStripItem = f.cmDepts.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Vital Records")
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmDepts, {New ToolStripItemClickedEventArgs(item)})
        Assert.Equal(2, modMain.CurrentUser.CurrentDeptID)
        Assert.Equal("Vital Records", f.siDept.Caption)
        Assert.Equal("Vital Records", f.fStart.cboDocFilterDept.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ChangingUserLogsTheOtherInAndKeepsUnlicensedPanesHidden()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Jane Clerk', '', 1)")
        TestDatabase.Scalar("INSERT INTO UserRoles (UserID, RoleID) VALUES (2, 1)")
        Dim f As frmMain = OpenMain()
        Assert.False(f.fStart.navWorkflow.Listed)
        Assert.False(f.fStart.navReceipts.Listed)
        WhenShown(Function(w) TypeOf w Is frmLogin, Sub(w) LogIn(DirectCast(w, frmLogin), "clerk"))
        f.fStart.ChangeUser()
        Assert.Equal("Jane Clerk", f.siUser.Caption)
        Assert.False(f.fStart.navWorkflow.Listed)
        Assert.False(f.fStart.navReceipts.Listed)
        f.Close()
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
        Assert.Matches("^[0-9.]+$", DirectCast(info.Single, Reflection.AssemblyInformationalVersionAttribute).InformationalVersion)
    End Sub

    ''' <summary>Opens the main window as Main does and logs the administrator in through frmLogin.</summary>
    Private Shared Function OpenMain() As frmMain
        Dim f As New frmMain
        modMain.MainForm = f
        f.fSplash = New frmSplash
        WhenShown(Function(w) TypeOf w Is frmLogin, Sub(w) LogIn(DirectCast(w, frmLogin), "docupro"))
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub LogIn(ByVal login As frmLogin, ByVal name As String)
        login.txtUserName.Text = name
        login.txtPassword.Text = ""
        login.btnOK.PerformClick()
    End Sub

    ''' <summary>Enters text in the quick search box as the toolbar posts it and waits for the search to end.</summary>
    Private Shared Sub Search(ByVal f As frmMain, ByVal text As String)
        f.tbeQuickSearch.EditValue = text
        WaitFor(Function() f.Cursor Is Cursors.Default)
    End Sub

    ''' <summary>Acts on the first window that match finds open, from a timer, so a modal window can be answered.</summary>
    Private Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim w As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso match(o))
                               If w Is Nothing Then Return
                               t.Stop()
                               act(w)
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until done() OrElse Now > until
        Assert.True(done())
    End Sub

    ''' <summary>A document of the first department with its primary instrument, recorded now, as the batch scan adds one.</summary>
    Private Shared Function AddDocument(ByVal number As String, ByVal fileNumber As String) As Integer
        TestDatabase.Scalar("INSERT INTO Instruments (Name, Code, IsDocumentType, Active, MortgageRegistration, Restricted, CanRelease, eRecord, PT55, ShowMainTab, ShowRelatingTab, ShowLegalsTab, ShowFeeTab, ShowExtendedTab, ShowCollateralTab, ShowAssessorTab) " &
                            "SELECT 'Warranty Deed', 'WD', 1, 1, 0, 0, 0, 0, 0, 1, 1, 1, 1, 0, 0, 0 WHERE NOT EXISTS (SELECT 1 FROM Instruments)")
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, FileNumber, DepartmentID, ReceiptID, CustomerID, CreatorID, Pages, RecordDateTime, CreateDateTime, LastModDateTime, LastModID) VALUES (?, ?, 1, 0, 0, 1, 1, ?, ?, ?, 1)", number, fileNumber, Now, Now, Now)
        Dim id As Integer = CInt(TestDatabase.Scalar("SELECT MAX(DocID) FROM Documents"))
        TestDatabase.Scalar("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (?, 1, 1, '', '')", id)
        Return id
    End Function

End Class
