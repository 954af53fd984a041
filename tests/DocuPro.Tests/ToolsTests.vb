Imports System.Drawing
Imports System.IO
Imports Xunit

' The Tools and File windows, driven as their menu items open them: security, password, check-out
' administration, batch scan, export and import, document labels, database updates.
Public Class ToolsTests

    ''' <summary>
    ''' Builds a role and then a user through the two tabs of frmSecurity, then checks the result
    ''' through cUser. A wrong password must fail and the right one must pass. Rights follow only
    ''' the keys checked on the role, so doc_access is granted and rec_add is refused.
    ''' </summary>
    <Fact>
    Public Sub AUserAddedInSecurityLogsInWithTheRightsOfTheirRole()
        TestDatabase.Connect()
        Using f As New frmSecurity
            f.Show()
            ' The role is saved before the Users tab is used, because CheckItem throws unless the
            ' saved role already appears in clbUserRoles.
            f.tabs.SelectedTab = f.tabRoles
            f.btnNewRole.PerformClick()
            f.txtRoleName.Text = "Clerks"
            CheckItem(f.clbRoleKeys, "doc_access")
            f.btnSaveRole.PerformClick()
            f.tabs.SelectedTab = f.tabUsers
            f.btnNewUser.PerformClick()
            f.txtUserName.Text = "clerk"
            f.txtFullName.Text = "Carol Clerk"
            f.txtPassword.Text = "pw1"
            f.txtConfirm.Text = "pw1"
            CheckItem(f.clbUserRoles, "Clerks")
            f.btnSaveUser.PerformClick()
        End Using
        Dim user As New cUser
        Assert.False(user.Login("clerk", "wrong", False))
        Assert.True(user.Login("clerk", "pw1", False))
        Assert.Equal("Recording", user.CurrentDept)
        Assert.True(user.HasRights("doc_access"))
        Assert.False(user.HasRights("rec_add"))
    End Sub

    ''' <summary>
    ''' Saving with Active cleared still writes exactly one Users row, as the count shows. So the
    ''' later refusal comes from the inactive flag, not from a missing user.
    ''' </summary>
    <Fact>
    Public Sub AUserSavedInactiveInSecurityIsRefused()
        TestDatabase.Connect()
        Using f As New frmSecurity
            f.Show()
            f.btnNewUser.PerformClick()
            f.txtUserName.Text = "clerk"
            f.txtPassword.Text = "pw1"
            f.txtConfirm.Text = "pw1"
            f.chkActive.Checked = False
            f.btnSaveUser.PerformClick()
        End Using
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Users WHERE UserName = 'clerk'")))
        Assert.False(New cUser().Login("clerk", "pw1", False))
    End Sub

    ''' <summary>
    ''' The first attempt uses a wrong current password, and its message must contain the words not
    ''' correct. The empty-password login still working afterwards shows that nothing was changed.
    ''' </summary>
    <Fact>
    Public Sub APasswordChangeNeedsTheCurrentPasswordAndTakesEffectAtTheNextLogin()
        TestDatabase.Connect()
        Using f As New frmChangePassword
            f.Show()
            f.txtOld.Text = "not it"
            f.txtNew.Text = "s3cret"
            f.txtConfirm.Text = "s3cret"
            Assert.Contains("not correct", Dismissing(Sub() f.btnOK.PerformClick()))
            Assert.True(New cUser().Login("docupro", "", False))
            ' The administrator's current password is empty, as the login just above shows, so an
            ' empty old password lets the change go through.
            f.txtOld.Text = ""
            Dismissing(Sub() f.btnOK.PerformClick())
        End Using
        ' Each check uses a new cUser. After the change the empty password is refused and only the
        ' new password is accepted.
        Assert.False(New cUser().Login("docupro", "", False))
        Assert.True(New cUser().Login("docupro", "s3cret", False))
    End Sub

    <Fact>
    Public Sub AConnectionTypedInTheNewRowOfDatabaseServerIsSaved()
        TestDatabase.Connect()
        ' The saved connections live in the user's application data (XDG_DATA_HOME under Mono): a folder of the test's own.
        Dim before = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        ' A new GUID-named folder under the temp path means the window starts with no saved
        ' connections.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), "docupro-" & Guid.NewGuid.ToString("N")))
        ' Finally restores the variable even when an assertion fails, so the next test sees the
        ' earlier value.
        Try
            Using f As New frmDatabaseInfo
                f.Show()
                ' TypeInNewRow edits the grid's last row, the new-row line, filling cells 0, 1 and
                ' 2 in order: name, server, database.
                TypeInNewRow(f.grdConnections, "Archive", "/tmp/archive", "old")
                f.btnOK.PerformClick()
            End Using
            ' A new DatabaseConnections reads the saved list back. It must hold just this one
            ' entry, and IsDefault is expected True even though only three cells were typed.
            Assert.Equal({"Archive|/tmp/archive|old|True"}, New DatabaseConnections().Connections.Select(Function(c) c.Name & "|" & c.Server & "|" & c.Database & "|" & c.IsDefault))
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", before)
        End Try
    End Sub

    <Fact>
    Public Sub TheAdministratorChecksInADocumentThatAnotherUserHolds()
        TestDatabase.Connect()
        ' The second user is inserted straight into Users with an empty password and Active set,
        ' so it can log in without the security window.
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'Carol Clerk', '', 1)")
        Dim docID = AddDocument("2024-0001", Now)
        ' Logging CurrentUser in as the second user makes that user the holder of the checkout.
        ' Switching back to the administrator then makes the document checked out to another user.
        modMain.CurrentUser.Login("clerk", "", False)
        Assert.True(modMain.CheckoutDoc(docID))
        modMain.CurrentUser.Login("docupro", "", False)
        Assert.True(modMain.DocCheckedOutToOther(docID, False))

        Using f As New CheckOutAdminForm
            f.Show()
            ' The list must show exactly one active checkout, with the holder's full name in
            ' sub-item 1.
            Assert.Equal(1, f.ActiveCheckoutListView.Items.Count)
            Assert.Equal("Carol Clerk", f.ActiveCheckoutListView.Items(0).SubItems(1).Text)
            ' The row is selected before Check In is clicked. Afterwards the list empties and
            ' IsDocCheckedOut confirms the checkout is gone from the database.
            f.ActiveCheckoutListView.Items(0).Selected = True
            f.CheckInButton.PerformClick()
            Assert.Equal(0, f.ActiveCheckoutListView.Items.Count)
        End Using
        Assert.False(modMain.IsDocCheckedOut(docID))
    End Sub

    <Fact>
    Public Sub ABatchOfTwoScannedPagesBecomesTwoDocuments()
        ' Connect returns a folder, and it becomes resource_path, so the Images folder checked
        ' below lies under it.
        Dim folder = TestDatabase.Connect()
        modMain.SetOption("resource_path", folder)
        Dim feeder = Path.Combine(folder, "feeder")
        Directory.CreateDirectory(feeder)
        ' Two blank 85 by 110 PNGs stand as two scanned pages in the folder that scan_folder
        ' points at for this workstation.
        For i As Integer = 1 To 2
            Using b As New Bitmap(85, 110)
                b.Save(Path.Combine(feeder, "page" & i & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        modMain.SetOptionByWorkstation("scan_folder", feeder)

        Using f As New frmBatchScan
            f.Show()
            f.btnScan.PerformClick()
            ' The page count is set after Scan, at one page per document, so two pages give two
            ' documents.
            f.nudPagesPerDoc.Value = 1
            Assert.Contains("2 documents were created", Dismissing(Sub() f.btnCreate.PerformClick()))
        End Using
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents")))
        ' Each of the two documents must own a page-1 image.
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(DISTINCT DocID) FROM Images WHERE PageNumber = 1")))
        ' RelativePath is stored with backslashes. It is converted to the local separator so
        ' Path.Combine finds the folder on any platform.
        Dim rel = CStr(TestDatabase.Scalar("SELECT RelativePath FROM Images")).Replace("\", Path.DirectorySeparatorChar)
        Assert.Equal(2, Directory.GetFiles(Path.Combine(folder, "Images", rel), "*.tif").Length)
        ' The feeder folder must be empty after the documents are created.
        Assert.Empty(Directory.GetFiles(feeder))
    End Sub

    <Fact>
    Public Sub ExportedDocumentsAreImportedIntoAFreshDatabase()
        Dim folder = TestDatabase.Connect()
        modMain.SetOption("resource_path", folder)
        ' The inserts refer to DocID 1 and InstrumentID 1, so they rely on these being the first
        ' rows in their tables.
        TestDatabase.Scalar("INSERT INTO Instruments (Name, Code, Active, IsDocumentType) VALUES ('Warranty Deed', 'WD', 1, 1)")
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID, Pages, RecordDateTime) VALUES ('2024-0007', 1, 1, ?)", New Date(2024, 3, 5, 9, 30, 0))
        TestDatabase.Scalar("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (1, 1, 1, '12', '34')")
        TestDatabase.Scalar("INSERT INTO Parties (DocID, PartyName, PartyType) VALUES (1, 'SMITH JOHN', 1)")
        Directory.CreateDirectory(Path.Combine(folder, "Images", "Recording"))
        Using b As New Bitmap(85, 110)
            b.Save(Path.Combine(folder, "Images", "Recording", "2024-0007-0001.tif"), Imaging.ImageFormat.Tiff)
        End Using
        TestDatabase.Scalar("INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (1, 'Recording', '2024-0007-0001.tif', 1, 1)")
        Dim exportFolder = Path.Combine(folder, "export")

        Using f As New frmExport
            f.Docs = New Collection From {1}
            f.Show()
            f.txtFolder.Text = exportFolder
            ' Dismissing returns an empty string only if no modal window opened, so Assert.Empty
            ' means export raised no message.
            Assert.Empty(Dismissing(Sub() f.btnExport.PerformClick()))
        End Using
        Assert.True(File.Exists(Path.Combine(exportFolder, "2024-0007.xml")))
        Assert.True(File.Exists(Path.Combine(exportFolder, "2024-0007-0001.tif")))

        ' A second Connect gives a fresh database and folder. resource_path is pointed at the new
        ' folder, and the instrument row is seeded again before import.
        Dim fresh = TestDatabase.Connect()
        modMain.SetOption("resource_path", fresh)
        TestDatabase.Scalar("INSERT INTO Instruments (Name, Code, Active, IsDocumentType) VALUES ('Warranty Deed', 'WD', 1, 1)")
        Using f As New frmImport
            f.Show()
            f.txtFolder.Text = exportFolder
            Assert.Empty(Dismissing(Sub() f.btnImport.PerformClick()))
        End Using
        Assert.Equal("2024-0007", CStr(TestDatabase.Scalar("SELECT DocNumber FROM Documents")))
        ' The record date and time must survive the round trip down to the minute.
        Assert.Equal(New Date(2024, 3, 5, 9, 30, 0), CDate(TestDatabase.Scalar("SELECT RecordDateTime FROM Documents")))
        Assert.Equal("34", CStr(TestDatabase.Scalar("SELECT Page FROM DocInstruments WHERE InstrumentID = 1 AND IsPrimary = 1")))
        Assert.Equal("SMITH JOHN", CStr(TestDatabase.Scalar("SELECT PartyName FROM Parties")))
        Dim rel = CStr(TestDatabase.Scalar("SELECT RelativePath FROM Images")).Replace("\", Path.DirectorySeparatorChar)
        Assert.True(File.Exists(Path.Combine(fresh, "Images", rel, "2024-0007-0001.tif")))
    End Sub

    ''' <summary>
    ''' Compares each item's displayed text, checks the first match and returns. If no item matches,
    ''' it throws, so a missing entry fails the test at once.
    ''' </summary>
    Private Shared Sub CheckItem(ByVal list As CheckedListBox, ByVal text As String)
        For i As Integer = 0 To list.Items.Count - 1
            If list.GetItemText(list.Items(i)) = text Then list.SetItemChecked(i, True) : Return
        Next
        Throw New ArgumentException(text & " is not in the list")
    End Sub

    ' Tools > Print Document Labels: the record date and time range is passed as the text typed. The
    ' override label names no file (no printer here), so each document found is counted, not printed.
    <Fact>
    Public Sub LabelsPrintForTheDocumentsRecordedInTheRangeTyped()
        TestDatabase.Connect()
        ' Three documents: two on the first day, at morning and afternoon, and one on the next
        ' morning. The ddHH format gives each a distinct number.
        For Each recorded In {#12/1/2026 9:00:00 AM#, #12/1/2026 3:00:00 PM#, #12/2/2026 9:00:00 AM#}
            TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID, Pages, RecordDateTime) VALUES (?, 1, 1, ?)", recorded.ToString("ddHH"), recorded)
        Next
        Dim counted As New List(Of String)
        Using f As New frmPrintLabels
            f.Show()
            ' Only status texts starting with Printing are recorded, giving one entry per document
            ' found, in order, across both runs.
            AddHandler f.lblStatus.TextChanged, Sub() If f.lblStatus.Text.StartsWith("Printing") Then counted.Add(f.lblStatus.Text)
            f.chkOverrideLabel.Checked = True
            f.DateAndTimeControl1.StartDatePicker.Text = "12/1/2026"
            ' With only the start date typed, the two first-day documents are found, counted as 1
            ' of 2 and 2 of 2.
            Assert.Empty(Dismissing(Sub() f.btnPrint.PerformClick()))
            f.DateAndTimeControl1.txtStartTime.Text = "1:00 PM"
            f.DateAndTimeControl1.EndDatePicker.Text = "12/2/2026"
            f.DateAndTimeControl1.txtEndTime.Text = "8:00 AM"
            ' The range from 1 PM to 8 AM the next day holds only the afternoon document, so the
            ' count is 1 of 1.
            Assert.Empty(Dismissing(Sub() f.btnPrint.PerformClick()))
            Assert.Equal("Complete", f.lblStatus.Text)
        End Using
        Assert.Equal({"Printing labels for document 1 of 2...", "Printing labels for document 2 of 2...", "Printing labels for document 1 of 1..."}, counted)
    End Sub

    ' The database update window on a database at version 265 (before the title tables and
    ' Documents.AutoIndexed): Update brings it to the newest version the program knows.
    <Fact>
    Public Sub DatabaseUpdatesBringAVersion265DatabaseToTheNewest()
        ' Dropping the title tables and Documents.AutoIndexed, then setting db_ver to 265, makes
        ' the database look like one at that version.
        TestDatabase.Connect()
        For Each table In {"Titles", "TitleLiens", "TitleBodyTypes", "TitleBrands", "TitleColors", "TitleMakes", "TitleModels", "TitleOdometerFlags"}
            TestDatabase.Scalar("DROP TABLE " & table)
        Next
        TestDatabase.Scalar("ALTER TABLE Documents DROP COLUMN AutoIndexed")
        modMain.SetOption("db_ver", "265")
        Dim current As Boolean
        ' The timer presses Update on any open frmDBUpdate whenever the button is enabled,
        ' answering the window while CheckDBVersion waits. Using stops the timer afterwards.
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.OfType(Of frmDBUpdate).ToList
                                       ' The button is found by its text; First throws if no
                                       ' button has that text.
                                       Dim update = f.Controls.OfType(Of Button).First(Function(b) b.Text = "Update")
                                       If update.Enabled Then update.PerformClick()
                                   Next
                               End Sub
            t.Start()
            current = New DatabaseVersion().CheckDBVersion(Nothing)
        End Using
        Assert.True(current)
        ' After the update the version must read 341, and the title table must exist again, empty.
        Assert.Equal("341", modMain.GetOption("db_ver"))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM TitleOdometerFlags")))
        ' The query reads the AutoIndexed column, so it can run only if Update has recreated that
        ' column.
        Assert.Null(TestDatabase.Scalar("SELECT AutoIndexed FROM Documents"))
    End Sub

End Class
