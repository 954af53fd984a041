Imports Xunit

' The document window: index a new document, save it, reopen it; validation; copy from the previous.
Public Class DocumentTests

    ''' <summary>A fresh database with a Warranty Deed instrument in the user's department; returns its ID.</summary>
    Friend Shared Function Prepare() As Integer
        ' Starts from a fresh database; a main window is put in MainForm first because later
        ' steps, such as the government lot button, go through it.
        TestDatabase.Connect()
        modMain.MainForm = New frmMain
        ' The department link names InstrumentID 1, which matches the instrument added next.
        TestDatabase.Scalar("INSERT INTO DeptInstruments (DeptID, InstrumentID, FeeStructureID) VALUES (1, 1, 0)")
        Return AddInstrument(1, "Warranty Deed")
    End Function

    ''' <summary>A new document as Tools > Direct Indexing opens it, with instrument and record date.</summary>
    Friend Shared Function NewDocument(instrumentId As Integer) As frmDocument
        ' BackIndexMode is set before NewDoc, as Direct Indexing opens the window.
        Dim f As New frmDocument With {.BackIndexMode = True}
        f.NewDoc()
        f.Show()
        Application.DoEvents()
        ' The instrument is picked only after the window is shown and its messages are pumped.
        f.cboInstrument.SelectedValue = instrumentId
        f.txtDocID.Text = "2024-0100"
        f.RecordDatePicker.Text = "01/06/2024"
        f.txtRecordTime.Text = "10:30 AM"
        ' Two pages with none scanned means every save of a document made here meets the warning
        ' list.
        f.txtPages.Text = "2"
        Return f
    End Function

    ''' <summary>Types a party into the new-row line of a party grid, cell by cell, as a clerk does.</summary>
    Friend Shared Sub TypeParty(ple As PartyListEdit, ParamArray values As String())
        TypeInNewRow(ple.gridParty, values)
        ' Moving the current cell back to the first row leaves the new-row line, which ends the
        ' edit and keeps the typed party.
        ple.gridParty.CurrentCell = ple.gridParty.Rows(0).Cells(0)
    End Sub

    ''' <summary>Closes the document window, its changes dropped.</summary>
    Friend Shared Sub Discard(f As frmDocument)
        ' Clearing bDirty first keeps Close from asking whether to save.
        f.bDirty = False
        f.Close()
    End Sub

    <Fact>
    Public Sub ANewDocumentWithPartiesALegalAndARelatedDocumentSavesAndReopensTheSame()
        Dim instrument = Prepare()
        TestDatabase.Scalar("INSERT INTO Cities (CityName) VALUES ('Bismarck')")
        ' This existing document is for the related-document dialog to find by number.
        TestDatabase.Scalar("INSERT INTO Documents (DocNumber, DepartmentID) VALUES ('2023-0007', 1)")
        Dim f = NewDocument(instrument)
        TypeParty(f.pleGrantors, "SMITH JOHN", "1 MAIN ST")
        TypeParty(f.pleGrantees, "JONES MARY")
        f.tabSections.SelectedTabPage = f.tabLegal
        Application.DoEvents()
        f.btnLegalNew.PerformClick()
        f.cboCity.Text = "Bismarck"
        f.txtLot.Text = "4"
        f.txtBlock.Text = "2"
        ' A legal typed with a comma shows in the section grid.
        f.txtLegal.Text = "S2, NE4"
        ' The section grid mirrors the legal text as typed, comma included.
        Assert.Equal("S2, NE4", f.lglGrid.Value)
        f.btnLegalAdd.PerformClick()
        WhenShown(Of frmRelatedDoc)(Sub(d)
                                        d.txtDocNumber.Text = "2023-0007"
                                        d.btnOK.PerformClick()
                                    End Sub)
        f.AddRelated()
        ' Two pages indexed and none scanned is a warning the clerk accepts.
        WhenShown(Of frmWarnList)(Sub(d) d.btnOK.PerformClick())
        Assert.True(f.SaveDoc())
        Dim id = f.lDocID
        Discard(f)
        ' Exactly one row has the new number, so the save wrote the document once.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE DocNumber = '2024-0100'")))
        Dim pattern = New BrateNo.LegalUtil.PatternProvider(BrateNo.LegalUtil.ResolutionModes.Sixteenths).GetPattern("NE4, S2")
        ' Worked case: the legal was typed S2, NE4, and its stored LegalCompare equals the
        ' sixteenths pattern of NE4, S2, the same parts in the other order.
        Assert.Equal(pattern.ToInt64, CLng(TestDatabase.Scalar("SELECT LegalCompare FROM Legals WHERE DocID = ?", id)))

        Dim again As New frmDocument
        again.OpenDoc(id)
        again.Show()
        Try
            ' Everything keyed is read back from the reopened window, not from the one that saved
            ' it.
            Assert.Equal(instrument, CInt(again.cboInstrument.SelectedValue))
            Assert.Equal(#1/6/2024#, CDate(again.RecordDatePicker.Text))
            Assert.Equal({"SMITH JOHN|1 MAIN ST"}, again.pleGrantors.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("PartyName") & "|" & r("Address1")))
            Assert.Equal({"JONES MARY"}, again.pleGrantees.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("PartyName") & ""))
            Dim legal = DirectCast(again.lvwLegals.Items.Cast(Of ListViewItem).Single.Tag, modMain.LegalInfo)
            Assert.Equal({"Bismarck", "4", "2", "S2, NE4"}, {legal.City, legal.Lot, legal.Block, legal.Legal})
            Assert.Equal("2023-0007", again.lvwRelateTo.Items.Cast(Of ListViewItem).Single.Text)
        Finally
            Discard(again)
        End Try
    End Sub

    <Fact>
    Public Sub ADocumentWhoseDepartmentIsGoneStillOpens()
        Prepare()
        Dim id = AddDocument("2024-0002", #1/5/2024#)
        ' Department 9 is one the test never creates.
        TestDatabase.Scalar("UPDATE Documents SET DepartmentID = 9 WHERE DocID = ?", id)
        Dim f As New frmDocument
        f.OpenDoc(id)
        f.Show()
        Try
            Assert.Equal("2024-0002", f.txtDocID.Text)
        Finally
            Discard(f)
        End Try
    End Sub

    <Fact>
    Public Sub TheGovernmentLotDisplayShowsTheLotsOfTheSectionBeingKeyed()
        Dim f = NewDocument(Prepare())
        TestDatabase.Scalar("INSERT INTO TRS (Township, Range, Section) VALUES ('139', '80', '12')")
        ' The lot's TRS row is the first in the fresh table, hence TRSID 1; its NE4NE4 legal is
        ' stored as a sixty-fourths pattern and shown back as text.
        TestDatabase.Scalar("INSERT INTO GovernmentLots (TRSID, Lot, LegalCompare) VALUES (1, 'Lot 1', ?)", New BrateNo.LegalUtil.PatternProvider(BrateNo.LegalUtil.ResolutionModes.SixtyFourths).GetPattern("NE4NE4").ToInt64)
        modMain.MainForm.tbbGovernmentLotDisplay.PerformClick()
        ' The display button opens the lookup as a separate open form, which is found by type.
        Dim lookup = Application.OpenForms.OfType(Of frmGovernmentLotLookup).Single
        Try
            f.tabSections.SelectedTabPage = f.tabLegal
            f.btnLegalNew.PerformClick()
            f.txtTwp.Text = "139"
            f.txtRge.Text = "80"
            ' Section 13 has no TRS row, so the lookup lists nothing; section 12 then fills both
            ' the caption and the list.
            f.txtSec.Text = "13"
            Assert.Empty(lookup.GovLotLookup.Lots.Items)
            f.txtSec.Text = "12"
            Assert.Equal("Township: 139, Range: 80, Section: 12", lookup.lblCaption.Text)
            Assert.Equal({"Lot 1|NE4NE4"}, lookup.GovLotLookup.Lots.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text))
        Finally
            lookup.Close()
            Discard(f)
        End Try
    End Sub

    <Fact>
    Public Sub ADocumentFromTheValidationQueueHasItsPartiesKeyedAgain()
        Dim instrument = Prepare()
        Dim f = NewDocument(instrument)
        TypeParty(f.pleGrantors, "SMITH JOHN", "1 MAIN ST")
        TypeParty(f.pleGrantees, "JONES MARY")
        WhenShown(Of frmWarnList)(Sub(d) d.btnOK.PerformClick())
        Assert.True(f.SaveDoc())
        Discard(f)
        ' This is the grantor's party row from the first save, kept to check that the rekeyed
        ' grantor reuses it.
        Dim earlier = CInt(TestDatabase.Scalar("SELECT PartyID FROM Parties WHERE DocID = ? AND PartyType = 1", f.lDocID))
        ' The validation queue is the start page's, which the save takes the document off.
        NewMain()
        Dim again = modMain.OpenDocument(f.lDocID, modMain.DocOpenSource.ValidationQueue)
        Try
            ' Opened from the queue, both party grids start empty and the grantors grid takes the
            ' rekey colour (255, 211, 156).
            Assert.Empty(again.pleGrantors.DataSource.Rows)
            Assert.Empty(again.pleGrantees.DataSource.Rows)
            Assert.Equal(Drawing.Color.FromArgb(255, 255, 211, 156), again.pleGrantors.GridView1.Appearance.Row.BackColor)
            ' The instrument picked and the names keyed again, each edit ended as Enter ends it, and
            ' saved: the Validated step is done and the grantor keeps the earlier entry's address and party, confirmed.
            again.cboInstrument.SelectedValue = instrument
            TypeInNewRow(again.pleGrantors.gridParty, "SMITH JOHN")
            ' A differing grantee typed into the new-row line and left as Tab leaves it, for the address cell,
            ' and the prompt cancelled: one prompt, and the row is taken off again.
            Dim g = again.pleGrantees.gridParty
            ' Counts frmValidate prompts only; other dialogs pass through untouched.
            Dim prompts As Integer = 0
            Using Answering(Sub(d)
                                If TypeOf d IsNot frmValidate Then Return
                                prompts += 1
                                DirectCast(d, frmValidate).btnCancel.PerformClick()
                            End Sub)
                g.CurrentCell = g.Rows(g.Rows.Count - 1).Cells(0)
                ' Begin the edit, set the editor's text, mark the cell dirty, then move to the
                ' address cell: the steps a typed value and Tab take.
                g.BeginEdit(False)
                g.EditingControl.Text = "JONES MARIE"
                g.NotifyCurrentCellDirty(True)
                g.CurrentCell = g.Rows(g.CurrentCell.RowIndex).Cells(1)
            End Using
            Assert.Equal(1, prompts)
            Assert.Empty(again.pleGrantees.DataSource.Rows)
            ' The row is removed after the prompt returns, so the test waits until only the
            ' new-row line is left before typing again.
            WaitFor(Function() again.pleGrantees.gridParty.Rows.Count = 1)
            TypeInNewRow(again.pleGrantees.gridParty, "JONES MARY")
            WhenShown(Of frmWarnList)(Sub(d) d.btnOK.PerformClick())
            Assert.True(again.SaveDoc())
            ' There is one Validated event for the document, not one per save.
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM EventLog WHERE Title = 'Validated' AND ItemType = 2 AND ItemID = ?", f.lDocID)))
            Dim grantor As DataRow = again.pleGrantors.DataSource.Rows(0)
            Assert.Equal("1 MAIN ST", grantor("Address1") & "")
            Assert.Equal(earlier, CInt(grantor("PartyID")))
            ' RekeyValid of 1 marks the rekeyed grantor as matching the earlier entry.
            Assert.Equal("1", grantor("RekeyValid") & "")
        Finally
            Discard(again)
        End Try
    End Sub

    <Fact>
    Public Sub ADocumentMissingItsRecordDateIsListedAndNotSaved()
        Dim instrument = Prepare()
        Dim f = NewDocument(instrument)
        ' The empty record date is the fault the warning list reports.
        f.RecordDatePicker.Text = ""
        TypeParty(f.pleGrantors, "SMITH JOHN")
        Dim warnings As New List(Of String)
        WhenShown(Of frmWarnList)(Sub(d)
                                      warnings.AddRange(d.lvwWarnings.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                                      ' Cancel on the warning list is what makes SaveDoc return
                                      ' False.
                                      d.btnCancel.PerformClick()
                                  End Sub)
        Try
            Assert.False(f.SaveDoc())
            Assert.NotEmpty(warnings)
            ' Nothing reaches the Documents table when the save is cancelled.
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents")))
        Finally
            Discard(f)
        End Try
    End Sub

End Class
