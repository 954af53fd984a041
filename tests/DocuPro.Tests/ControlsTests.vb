Imports System.Drawing
Imports Xunit

' The control rules the windows rest on, through the program's forms: the main window's bar with
' an MDI child's bar merged into it, the start page's grids read by its own code.
Public Class ControlsTests

    ''' <summary>The tool strip items shown on a form's own bars.</summary>
    Private Shared Function BarButtons(ByVal f As Control) As List(Of ToolStripItem)
        Dim items As New List(Of ToolStripItem)
        For Each c As Control In f.Controls
            If TypeOf c Is ToolStrip AndAlso c.Visible Then items.AddRange(CType(c, ToolStrip).Items.Cast(Of ToolStripItem))
            If Not TypeOf c Is Form Then items.AddRange(BarButtons(c))
        Next
        Return items
    End Function

    <Fact>
    Public Sub AChildWindowsBarIsMergedIntoTheMainBarWhileItIsOpen()
        TestDatabase.Connect()
        Dim main = OpenMain()
        Try
            Dim captions = Function() BarButtons(main).Select(Function(i) i.Text).ToList()
            ' The start page's bar (Preview) shows on the main bar.
            Assert.Contains("Preview", captions())

            ' Direct indexing opens a document window: its menu bar replaces the start page's until it closes.
            ' The quick search box the merge takes off the bar is let go of then, not left to the finalizer.
            Dim searchBox = BarButtons(main).OfType(Of ToolStripTextBox).Single()
            Using Answering(Sub(d) d.DialogResult = DialogResult.No)
                main.tbbBackIndex.PerformClick()
                Application.DoEvents()
                Dim doc = main.MdiChildren.OfType(Of frmDocument).Single()
                Assert.Contains(doc.mnuDocument.Caption, captions())
                Assert.DoesNotContain("Preview", captions())
                doc.Close()
                Application.DoEvents()
                Assert.Contains("Preview", captions())
                Assert.DoesNotContain(doc.mnuDocument.Caption, captions())
                Assert.True(searchBox.IsDisposed)
            End Using
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub TheWorkflowListShowsOpenTasksWithTheirCheckoutsAndKeepsFocusWhenOneIsDone()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Instruments (Name, Code, Active) VALUES ('Warranty Deed', 'WD', 1)")
        Dim instrument = TestDatabase.Scalar("SELECT MAX(InstrumentID) FROM Instruments")
        Dim docs As New List(Of Integer)
        For i As Integer = 1 To 3
            TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID, RecordDateTime, CreatorID) VALUES (?, 1, ?, 1)", "100" & i, Today.AddHours(8 + i))
            docs.Add(CInt(TestDatabase.Scalar("SELECT MAX(DocID) FROM Documents")))
            TestDatabase.Scalar("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (?, ?, 1)", docs.Last, instrument)
            TestDatabase.Scalar("INSERT INTO EventLog (Title, ItemType, ItemID, WorkflowTaskID) VALUES ('Scanned', 2, ?, 2)", docs.Last)
        Next
        ' The first is checked out to the user; the second's checkout has lapsed.
        TestDatabase.Scalar("INSERT INTO DocumentCheckout (DocID, UserID, Expires, CheckedIn) VALUES (?, 1, ?, 0)", docs(0), Now.AddHours(1))
        TestDatabase.Scalar("INSERT INTO DocumentCheckout (DocID, UserID, Expires, CheckedIn) VALUES (?, 1, ?, 0)", docs(1), Now.AddHours(-1))

        Dim main = OpenMain()
        Try
            ' The workflow pane is licensed: its list is loaded as selecting a task there loads it.
            Dim page = main.fStart
            page.LoadWorkflow(2)
            Dim view = page.gvWorkflow
            Assert.Equal(3, view.RowCount)
            Assert.Equal(docs, Enumerable.Range(0, 3).Select(Function(r) CInt(view.GetRowCellValue(view.GetVisibleRowHandle(r), "DocID"))).ToList())
            Assert.Equal(1, CInt(view.GetRowCellValue(view.GetVisibleRowHandle(0), "CheckoutUserID")))
            Assert.True(IsDBNull(view.GetRowCellValue(view.GetVisibleRowHandle(1), "CheckoutUserID")))

            ' Finishing the middle task (as the document window does) leaves the focus on the next one.
            view.FocusedRowHandle = view.GetVisibleRowHandle(1)
            Assert.True(page.RemoveWorkflowTask(docs(1)))
            Assert.Equal(2, view.RowCount)
            Assert.Equal(docs(2), CInt(view.GetRowCellValue(view.FocusedRowHandle, "DocID")))

            ' Check in with no row selected offers to check in every document of the list, not the focused one.
            view.ClearSelection()
            Using Answering(Sub(d) d.DialogResult = DialogResult.Yes)
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(page.linkCheckIn, {EventArgs.Empty})
            End Using
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentCheckout WHERE DocID = ?", docs(0))))
        Finally
            CloseMain(main)
        End Try
    End Sub

    <Fact>
    Public Sub AReportOverSeveralPagesNumbersItsPagesAndShadesEveryOtherRow()
        TestDatabase.Connect()
        Dim data As New DataTable
        For Each c In {"Number", "IssueDate", "OwnerName", "Year", "Make1", "Body", "VIN"}
            data.Columns.Add(c)
        Next
        For i As Integer = 1 To 80
            data.Rows.Add(CStr(5000 + i), "3/2/2024", "ACME MOTORS", "2020", "FORD", "PK", "VIN" & i)
        Next
        Dim report As New DealersTitleReport With {.DataSource = data, .CriteriaString = "March 2024"}
        report.Run()

        Dim pages = report.Document.Pages.Cast(Of DataDynamics.ActiveReports.Document.Page).ToList()
        Dim texts = Function(p As DataDynamics.ActiveReports.Document.Page) p.Items.OfType(Of DataDynamics.ActiveReports.Document.TextItem).Select(Function(t) t.Text).ToList()
        Assert.True(pages.Count > 1)
        For i As Integer = 1 To pages.Count
            Assert.Contains("Page " & i & " of " & pages.Count, texts(pages(i - 1)))
        Next
        Assert.Contains("5080", texts(pages.Last))
        Assert.Equal("80", texts(pages.Last).SkipWhile(Function(t) t <> "Number of Titles:").ElementAt(1))
        Dim gray = pages.SelectMany(Function(p) p.Items.OfType(Of DataDynamics.ActiveReports.Document.RectItem)).Count(Function(r) r.Fill.ToArgb = Color.FromArgb(220, 220, 220).ToArgb)
        Assert.Equal(40, gray)
    End Sub

    <Fact>
    Public Sub TheExtendedTabsYesNoFieldsShowCheckBoxesThatFollowTheirValues()
        DocumentTests.Prepare()
        TestDatabase.Scalar("INSERT INTO CustomFieldGroups (GroupName, TabName) VALUES ('Deed', 'Deed')")
        TestDatabase.Scalar("UPDATE Instruments SET FieldGroupID = 1, ShowExtendedTab = 1")
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID, RecordDateTime, CreatorID) VALUES ('2024-0001', 1, ?, 1)", #1/6/2024#)
        TestDatabase.Scalar("INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 1, 1)")
        For Each entry In {"Homestead|True", "Corner lot|False"}
            TestDatabase.Scalar("INSERT INTO CustomFields (FieldGroupID, FieldName, FieldType) VALUES (1, ?, 'bool')", entry.Split("|"c)(0))
            TestDatabase.Scalar("INSERT INTO CustomFieldValues (FieldID, DocID, FieldValue) SELECT MAX(FieldID), 1, ? FROM CustomFields", entry.Split("|"c)(1))
        Next
        Dim f As New frmDocument
        f.OpenDoc(1)
        f.Show()
        Try
            ' The Extended tab is licensed (XF): its fields are loaded and shown as OpenDoc does once the licence is there.
            f.LoadCustomFields()
            f.LoadCustomFieldValues()
            f.tabExtended.PageVisible = True
            f.tabSections.SelectedTabPage = f.tabExtended
            Application.DoEvents()
            Dim values = f.gcFields.Controls.OfType(Of DataGridView).Single.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1)).ToList()
            Assert.Equal(New Object() {True, False}, values.Select(Function(c) c.FormattedValue).ToArray())
            ' Ticking the box stores the editor's checked value.
            values(1).Value = True
            Assert.Equal("True", f.gvFields.GetRowCellValue(1, "FieldValue"))
        Finally
            f.bDirty = False
            f.Close()
        End Try
    End Sub

End Class
