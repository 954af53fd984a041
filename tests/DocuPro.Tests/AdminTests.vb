Imports Xunit

' The Manage lists whose own code links a new row where the program looks for it, and the Tools
' windows that store what other code reads back: e-mail settings, return and validate.
Public Class AdminTests

    ''' <summary>
    ''' The list window is given main as its Owner before Show, and the assertion reads main's
    ''' department menu. This shows the saved row reaches the menu of the window that owns the list.
    ''' </summary>
    <Fact>
    Public Sub ANewDepartmentIsListedInTheDepartmentMenuOfTheUserWhoAddedIt()
        TestDatabase.Connect()
        Using main = NewMain()
            Using f As New frmDepartments
                f.Owner = main
                f.Show()
                f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"DeptName", "Plats"}, {"Active", True}})
                f.Close()
            End Using
            Assert.Contains("Plats", main.cmDepts.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ANewCashDrawerIsListedInTheDrawerMenuUntilItIsDeactivated()
        TestDatabase.Connect()
        Using main = NewMain()
            Dim id As Object
            Using f As New frmCashDrawers
                f.Owner = main
                f.Show()
                id = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"Name", "Counter 2"}, {"Active", True}})
                f.Close()
            End Using
            Assert.Contains("Counter 2", DrawerMenu(main))
            Using f As New frmCashDrawers
                f.Owner = main
                f.Show()
                ' DeleteRow returns an empty string on success and message text otherwise, which
                ' is how the fee and city tests below check refusals.
                Assert.Equal("", f.DeleteRow(id))
                f.Close()
            End Using
            ' The same main window is checked again, so its drawer menu must lose the entry after
            ' the delete, without a new frmMain being built.
            Assert.DoesNotContain("Counter 2", DrawerMenu(main))
        End Using
    End Sub

    <Fact>
    Public Sub AFeeStructureInUseStaysAndAnUnusedOneGoesWithItsItems()
        TestDatabase.Connect()
        Using f As New frmFeeStructures
            f.Show()
            ' Each structure gets one fee item. A DeptInstruments row then points at "used" only,
            ' so the delete is refused for it. For "unused", the delete succeeds and takes its
            ' item with it. This leaves item counts of 1 and 0, and one structure in total.
            Dim used = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"Name", "Deeds"}})
            Dim unused = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"Name", "Old"}})
            For Each id In {used, unused}
                f.FeeItemsList(id).SaveRow(Nothing, New Dictionary(Of String, Object) From {{"Name", "Recording"}, {"Formula", "10"}, {"Active", True}})
            Next
            TestDatabase.Scalar("INSERT INTO DeptInstruments (DeptID, InstrumentID, FeeStructureID) VALUES (1, 1, ?)", used)
            Assert.Contains("cannot be deleted", f.DeleteRow(used))
            Assert.Equal("", f.DeleteRow(unused))
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM FeeItems WHERE FeeStructureID = ?", used)))
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM FeeItems WHERE FeeStructureID = ?", unused)))
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM FeeStructures")))
        End Using
    End Sub

    <Fact>
    Public Sub ANewWorkflowStartsWithEveryTask()
        TestDatabase.Connect()
        Using f As New frmWorkflow
            f.Show()
            Dim id = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"SchemaName", "Plats"}})
            ' The tasks > 0 check keeps the equality below from passing as 0 = 0 on an empty task
            ' table. Every task must get a schema row for the new workflow due in 24 hours.
            Dim tasks = CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM WorkflowTasks"))
            Assert.True(tasks > 0)
            Assert.Equal(tasks, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM WorkflowSchemaTasks WHERE SchemaID = ? AND DueInHours = 24", id)))
        End Using
    End Sub

    <Fact>
    Public Sub ASubdivisionAddedUnderACityBelongsToItAndKeepsTheCity()
        TestDatabase.Connect()
        Using f As New frmCitySub
            f.Show()
            Dim city = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"CityName", "Fargo"}})
            ' The subdivision window is opened with the city's ID and name. The saved row's CityID
            ' must equal that ID, and the city, now holding a subdivision, can no longer be
            ' deleted.
            Using subs As New frmSubdivisions(CInt(city), "Fargo")
                subs.Show()
                subs.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"SubdivisionName", "Oak Ridge"}})
            End Using
            Assert.Equal(CLng(city), CLng(TestDatabase.Scalar("SELECT CityID FROM Subdivisions WHERE SubdivisionName = 'Oak Ridge'")))
            Assert.Contains("subdivisions", f.DeleteRow(city))
        End Using
    End Sub

    <Fact>
    Public Sub ImportTRSAddsTheSectionsTheTableLacks()
        TestDatabase.Connect()
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(file, {"152N, 67W, 12", "12.5S, 67W, 3", "152N, 67W, 12", "no section"})
        Using f As New frmImportTRS
            f.Show()
            f.txtFile.Text = file
            f.btnImport.PerformClick()
            Assert.Equal("2 sections added, 1 already listed, 1 lines not read.", f.lblResult.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ACustomerAddedInTheDetailsIsOfferedOnAReceiptPaymentWhileActive()
        TestDatabase.Connect()
        ' Each customer is first refused for a non-numeric limit, then saved with 500. Only the
        ' active one may appear among the payment window's customers.
        For Each c In {New With {.Name = "Abstract Co", .Active = True}, New With {.Name = "Gone Title", .Active = False}}
            Using f As New frmCustomerDetails
                f.Show()
                f.txtName.Text = c.Name
                f.txtLimit.Text = "lots"
                Assert.Contains("must be a number", f.SaveCustomer())
                f.txtLimit.Text = "500"
                f.chkActive.Checked = c.Active
                Assert.Equal("", f.SaveCustomer())
            End Using
        Next
        NewMain()
        Using rec = NewReceipt()
            ' The payment window is owned by the receipt window and fills cboCustomer when shown,
            ' so the list is read right after Show.
            Using pay As New frmReceiptPayment
                pay.Owner = rec
                pay.Show()
                Dim offered = pay.cboCustomer.Items.Cast(Of Object).Select(Function(i) i.ToString).ToList
                Assert.Contains("Abstract Co", offered)
                Assert.DoesNotContain("Gone Title", offered)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub MailSettingsAreKeptPerUserAsTheStatementMailReadsThem()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Carol Clerk', '', 1)")
        Using f As New frmMailSettings
            f.Show()
            Row(f, "email_server").Text = "smtp.county.test"
            ' The port 70000 is refused on OK. The check after it shows the refusal stores none of
            ' the other settings either: & "" turns a missing option into an empty string for the
            ' comparison.
            Row(f, "email_port").Text = "70000"
            DirectCast(Row(f, "email_auth"), CheckBox).Checked = True
            Assert.Contains("port must be", Dismissing(Sub() f.btnOK.PerformClick()))
            Assert.Equal("", modMain.GetOptionByUser("email_server", modMain.CurrentUser.UserID) & "")
            Row(f, "email_port").Text = "587"
            f.btnOK.PerformClick()
        End Using
        Dim userID = modMain.CurrentUser.UserID
        Assert.Equal("smtp.county.test", modMain.GetOptionByUser("email_server", userID))
        Assert.Equal("587", modMain.GetOptionByUser("email_port", userID))
        ' A ticked checkbox is stored as the text "yes". The clerk user, who never saved, has no
        ' server, so the options are kept per user ID.
        Assert.Equal("yes", modMain.GetOptionByUser("email_auth", userID))
        Dim clerk = CInt(TestDatabase.Scalar("SELECT UserID FROM Users WHERE UserName = 'clerk'"))
        Assert.Equal("", modMain.GetOptionByUser("email_server", clerk) & "")
    End Sub

    <Fact>
    Public Sub WorkstationSettingsKeepAPrintersTrayAndSizeUntilThePrinterChanges()
        TestDatabase.Connect()
        ' A printer option holds "name|tray|size", and the editor shows only the name. Saving with
        ' the name unchanged keeps the tray and size, while the newly chosen "Labels" is stored as
        ' "Labels||" with both parts empty.
        modMain.SetOptionByWorkstation("receipt_printer", "Front Desk|Tray 2|Legal")
        Using f As New frmWorkstationSettings
            f.Show()
            Assert.Equal("Front Desk", Row(f, "receipt_printer").Text)
            Row(f, "doc_label_printer").Text = "Labels"
            f.btnOK.PerformClick()
        End Using
        Assert.Equal("Front Desk|Tray 2|Legal", modMain.GetOptionByWorkstation("receipt_printer"))
        Assert.Equal("Labels||", modMain.GetOptionByWorkstation("doc_label_printer"))
    End Sub

    <Fact>
    Public Sub ReturnAndValidateDatesTheListedDocumentsOnly()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID) VALUES ('2024-0001', 1)")
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID) VALUES ('2024-0002', 1)")
        Using f As New frmReturnDocuments
            f.Show()
            ' A number with no document is refused with False, so only 2024-0001 is listed. With
            ' Validated cleared, saving sets its DateReturned to today and leaves ValidatedDate
            ' null. 2024-0002 is never listed and keeps a null DateReturned.
            Assert.False(f.AddDocument("2024-9999"))
            Assert.True(f.AddDocument("2024-0001"))
            f.chkValidated.Checked = False
            Dismissing(Sub() f.btnSave.PerformClick())
        End Using
        Assert.Equal(Today, CDate(TestDatabase.Scalar("SELECT DateReturned FROM Documents WHERE DocNumber = '2024-0001'")).Date)
        Assert.IsType(Of DBNull)(TestDatabase.Scalar("SELECT ValidatedDate FROM Documents WHERE DocNumber = '2024-0001'"))
        Assert.IsType(Of DBNull)(TestDatabase.Scalar("SELECT DateReturned FROM Documents WHERE DocNumber = '2024-0002'"))
    End Sub

    <Fact>
    Public Sub OnlyTheAdministratorRestoresADeletedDocument()
        Dim folder = TestDatabase.Connect()
        ' resource_path is pointed at the folder TestDatabase.Connect returns before the document
        ' is added and recycled.
        modMain.SetOption("resource_path", folder)
        Dim docID = AddDocument("2024-0001", Now)
        NewMain()
        Using log As New frmNotificationLog
            log.Show()
            Assert.True(modMain.RecycleDocument(docID, False))
            ' DoEvents lets queued window messages run, so the log window has taken the deletion
            ' notice before its list is read.
            Application.DoEvents()
            Assert.Contains(log.lstLog.Items.Cast(Of String), Function(l) l.Contains("Document deleted: 2024-0001"))
        End Using
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE DocNumber = '2024-0001'")))

        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Carol Clerk', '', 1)")
        modMain.CurrentUser.Login("clerk", "", False)
        Using f As New frmRestoreDeletedDocs
            ' Shown to the clerk, the window gives the administrator-only message and loads
            ' nothing. After logging in as docupro, it lists the one deleted document, and
            ' restoring it empties the list and brings the row back.
            Assert.Contains("Only the administrator", Dismissing(Sub() f.Show()))
            Assert.Equal(0, f.lstDeleted.Items.Count)
        End Using
        modMain.CurrentUser.Login("docupro", "", False)
        Using f As New frmRestoreDeletedDocs
            f.Show()
            Assert.Equal(1, f.lstDeleted.Items.Count)
            f.lstDeleted.SelectedIndex = 0
            Assert.Contains("1 document(s) restored", Dismissing(Sub() f.btnRestore.PerformClick()))
            Assert.Equal(0, f.lstDeleted.Items.Count)
        End Using
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE DocNumber = '2024-0001'")))
    End Sub

    Private Shared Function DrawerMenu(ByVal main As frmMain) As List(Of String)
        Return main.cmCashDrawers.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList
    End Function

    Private Shared Function Row(ByVal f As OptionSettingsForm, ByVal key As String) As Control
        ' First throws if no row has the key, so a misspelled key fails the test rather than
        ' returning Nothing.
        Return f.Rows.First(Function(r) r.Key = key).Editor
    End Function

End Class
