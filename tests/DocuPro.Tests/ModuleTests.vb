Imports CSA.Titles.Domain
Imports AutoTorrensModule.Domain
Imports Xunit

' The licensed modules (titles TL, Torrens AT, marriage licenses ML, birth and death BD): their windows
' and controls opened directly, as the start page and frmMain open them once the licence is there.

Public MustInherit Class ModuleTestBase

    ''' <summary>Clicks a link of a start-page pane as the user does.</summary>
    Protected Shared Sub ClickLink(ByVal parent As Control, ByVal text As String)
        ' Finds the first LinkLabel with exactly this text anywhere under parent; First throws if
        ' there is none. The protected OnLinkClicked is invoked by reflection with the link's
        ' first Link, so LinkClicked handlers run as they would on a real click. DoEvents then
        ' lets anything they posted run.
        Dim link = AllControls(parent).OfType(Of LinkLabel).First(Function(l) l.Text = text)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Application.DoEvents()
    End Sub

    Protected Shared Sub Click(ByVal item As DevExpress.XtraBars.BarButtonItem)
        ' After the click, pumping messages lets dialogs, forms and previews opened by the item
        ' appear before the caller asserts.
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A report layout as the report designer saves it, with a text box in its detail for each field.</summary>
    Protected Shared Sub SaveReport(ByVal name As String, ByVal type As ReportDesigner.ReportTypeEnum, ParamArray fields() As String)
        Dim design As New ReportDesigner.ReportDefinition With {.Name = name, .ReportType = type}
        ' A new definition's LayoutData must already contain a Section whose Type is Detail.
        ' Otherwise First throws on the next line.
        Dim layout = XDocument.Parse(design.LayoutData)
        For Each f In fields
            ' Each field gets a TextBox named "txt" plus the field, bound through DataField. Width
            ' 3 and height 0.25 are used as they stand.
            layout.Descendants("Section").First(Function(x) x.@Type = "Detail").Add(<Control Type="TextBox" Name=<%= "txt" & f %> DataField=<%= f %> Width="3" Height="0.25"/>)
        Next
        design.LayoutData = layout.ToString
        ' The report is rebuilt from the edited layout before saving, so the saved definition and
        ' its report agree.
        design.Report = design.ToReport()
        Assert.True(design.Save())
    End Sub

End Class

' Vehicle titles: the title window as the start page's links and menus open it.
Public Class TitleTests
    Inherits ModuleTestBase

    ''' <summary>
    ''' Builds a Regular title ready to save, with its owner, vehicle fields and two liens. It first
    ''' stores the odometer flag and the instrument and department options that saving needs.
    ''' </summary>
    Private Shared Function NewTitleWithTwoLiens() As TitleForm
        ' The title options a county sets up first: the instruments the title and its liens record as.
        TestDatabase.Scalar("INSERT INTO TitleOdometerFlags (Code, Name, Active) VALUES ('A', 'ACTUAL', 1)")
        ' Instruments 71 and 72 are the IDs that the recorded title and lien document-type options
        ' name as strings just below.
        AddInstrument(71, "TITLE")
        AddInstrument(72, "LIEN")
        modMain.SetOption(CSA.Titles.Options.Keys.RecordedTitleDocType, "71")
        modMain.SetOption(CSA.Titles.Options.Keys.RecordedLienDocType, "72")
        modMain.SetOption(CSA.Titles.Options.Keys.RecordedTitleDepartment, "1")
        modMain.SetOption(CSA.Titles.Options.Keys.RecordedLienDepartment, "1")
        Dim f As New TitleForm()
        ' NewTitle runs before Show, so the form opens on an unsaved title.
        f.NewTitle(TitleTypes.Regular)
        f.Show()
        Application.DoEvents()
        f.OwnerTextBox.Text = "JANE ROE"
        f.OwnerAddress1TextBox.Text = "1 MAIN ST"
        f.VINText.Text = "1HGCM82633A004352"
        f.PagesText.Text = "1"
        f.OdometerFlagCombo.SelectedValue = "A"
        f.PriorStateCombo.Text = "ND"
        ' Tab index 1 is the Liens tab. It is shown before the add button is clicked.
        f.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        For Each holder In {"FIRST BANK", "SECOND BANK"}
            ' Each click makes a new lien the current item of LiensBinding. The holder and page
            ' count are set on that object directly.
            f.AddLienButton.PerformClick()
            Dim lien = CType(f.LiensBinding.Current, TitleLien)
            lien.LienHolder = holder
            lien.Pages = 1
        Next
        Return f
    End Function

    ''' <summary>Save and Process with the print dialog after it cancelled; returns the title's ID.</summary>
    Private Shared Function Save(ByVal f As TitleForm) As Integer
        ' The names of the dialogs seen, plus any warning lines, are collected so that a failed
        ' save reports what was asked.
        Dim asked As New List(Of String)
        ' Every dialog raised by the save is cancelled, including the print dialog that comes
        ' after processing. A warnings list has its lines recorded before it is cancelled.
        Using Answering(Sub(d)
                            asked.Add(d.GetType.Name)
                            If TypeOf d Is frmWarnList Then asked.AddRange(CType(d, frmWarnList).lvwWarnings.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                            d.DialogResult = DialogResult.Cancel
                        End Sub)
            Click(f.SaveTool)
        End Using
        ' The ID is read from the bound Title. A value of 0 or less means the save did not happen,
        ' and the assert message then lists the collected dialogs.
        Dim id = CType(f.TitleBinding.DataSource, Title).ID
        Assert.True(id > 0, String.Join(",", asked))
        Return id
    End Function

    <Fact>
    Public Sub ATitleWithTwoLiensIsSavedProcessedAndFound()
        TestDatabase.Connect()
        Dim f = NewTitleWithTwoLiens()
        Dim id = Save(f)
        Dim t = CType(f.TitleBinding.DataSource, Title)
        ' Processing the title gave it both a receipt and a recorded document.
        Assert.True(t.ReceiptID > 0 AndAlso t.DocID > 0)
        ' Both liens have a recorded document as well.
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM TitleLiens WHERE TitleID = ? AND DocID > 0", id)))
        f.Close()

        Dim bar As New TitleSearchControl
        Dim found As List(Of Title) = Nothing
        ' Only a non-empty result sets found, so an empty raise does not end the wait early.
        AddHandler bar.FoundTitles, Sub(titles, criteria) If titles.Count > 0 Then found = titles
        ' A partial owner name is enough to find the saved title.
        bar.OwnerTextBox.Text = "ROE"
        bar.StartSearch()
        WaitFor(Function() found IsNot Nothing)
        Assert.Equal(id, found.Single.ID)
    End Sub

    <Fact>
    Public Sub AReleasedTitleIsTransferredAndTheNewTitlePrints()
        TestDatabase.Connect()
        ' MainForm is set because the preview opens as its MDI child, which is where the last
        ' assert looks for it.
        modMain.MainForm = New frmMain
        Dim f = NewTitleWithTwoLiens()
        Dim id = Save(f)
        f.Close()

        ' The liens released on the reopened title, then the start page's Transfer.
        f = New TitleForm
        f.LoadTitle(id)
        f.Show()
        ' Its liens show in their items when the Liens tab is shown.
        f.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        ' Items are ordered by ItemIndex. In each item, the holder's box is found by the template
        ' text box's name.
        Dim items = f.LienRepeater.Controls.OfType(Of Microsoft.VisualBasic.PowerPacks.DataRepeaterItem).OrderBy(Function(i) i.ItemIndex)
        Assert.Equal({"FIRST BANK", "SECOND BANK"}, items.Select(Function(i) i.Controls(f.LienHolderTextBox.Name).Text))
        ' The stored title opens locked, so Unlock comes before editing its liens.
        Click(f.UnlockTool)
        For Each lien As TitleLien In f.LiensBinding.List
            lien.Released = True
        Next
        Click(f.SaveTool)
        f.Close()
        f = New TitleForm
        ' The new title is started from the saved one as a Transfer. Saving it cancels the earlier
        ' title with the description asserted below.
        f.NewTitleFromPrevious(id, TitleActionTypes.Transfer)
        f.Show()
        f.OwnerTextBox.Text = "JOHN DOE"
        f.PagesText.Text = "1"
        Dim newId = Save(f)
        Assert.NotEqual(id, newId)
        Assert.Equal("TITLE TRANSFERRED", TestDatabase.Scalar("SELECT CancelledDescription FROM Titles WHERE ID = ?", id))

        ' The title report the county designed, previewed from the Preview tool as it prints.
        SaveReport("Title", ReportDesigner.ReportTypeEnum.Title, "OwnerName")
        Click(f.PreviewTool)
        ' The preview's text includes the new owner, which comes from the OwnerName field.
        Assert.Contains("JOHN DOE", Texts(modMain.MainForm.MdiChildren.OfType(Of frmPreview).Single))
    End Sub

    <Fact>
    Public Sub AMakeTypedInTheNewRowOfTheMakesListIsSaved()
        TestDatabase.Connect()
        ' Manage > Titles > Makes.
        Using f As New TitleEditLookup With {.Lookup = LookupType.Make}
            f.Show()
            ' A code and a name are typed into the grid's new row, as a user adds a make.
            TypeInNewRow(AllControls(f).OfType(Of DataGridView).Single, "FO", "FORD")
            Dim save = AllControls(f).OfType(Of Button).First(Function(b) b.Text = "&Save")
            ' Checks that the Save button's screen rectangle lies inside the form's client area,
            ' so the button is on view.
            Assert.True(f.ClientRectangle.Contains(f.RectangleToClient(save.RectangleToScreen(save.ClientRectangle))))
            ' Any dialog shown after saving is cancelled. The form is still expected to close with
            ' OK.
            Using Answering(Sub(d) d.DialogResult = DialogResult.Cancel)
                save.PerformClick()
            End Using
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' The name and Active flag are read as one "Name|Active" string, which expects the make to
        ' be saved as active.
        Assert.Equal("FORD|1", TestDatabase.Scalar("SELECT Name || '|' || Active FROM TitleMakes WHERE Code = 'FO'"))
    End Sub

    ''' <summary>A lien document recorded as the title's receipt records it, with its lien holder as grantor.</summary>
    Private Shared Function RecordLien() As Automation.Documents.Document
        TestDatabase.Connect()
        AddInstrument(72, "LIEN")
        ' The document is built on instrument 72 with a fixed number and date. The test reads that
        ' DocNumber back as a release marker.
        Dim doc As New Automation.Documents.Document(72, 1, #1/6/2024#, 1, "Titles") With {.DocNumber = "2024-0100"}
        doc.AddGrantor("FIRST BANK")
        Return doc
    End Function

    <Fact>
    Public Sub ALienDocumentSavedAgainKeepsTheAddressKeyedForItsLienHolder()
        Dim doc = RecordLien()
        ' The first save creates the party rows. The address below is keyed by the lender party's
        ' PartyID.
        doc.Save(New ServerDataDC, True)
        TestDatabase.Scalar("INSERT INTO PartyAddresses (PartyID, Address1) SELECT PartyID, '1 MAIN ST' FROM Parties WHERE DocID = ?", doc.DocID)
        ' The owner added once the receipt is made, and the lien saved again.
        doc.AddGrantee("JANE ROE")
        ' The join goes through PartyID. The assert therefore holds only if the lender party keeps
        ' the PartyID it had after the first save.
        doc.Save(New ServerDataDC, True)
        Assert.Equal("1 MAIN ST", TestDatabase.Scalar("SELECT Address1 FROM Parties INNER JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID WHERE DocID = ? AND PartyName = 'FIRST BANK'", doc.DocID))
    End Sub

    <Fact>
    Public Sub ALienDocumentSavedAgainStillMarksTheDocumentItReleases()
        Dim doc = RecordLien()
        Dim earlier = AddDocument("2023-0007", #1/5/2023#)
        ' The related document is marked as a full release of the earlier document.
        doc.RelatedDocs.Add(New Automation.Documents.RelatedDocument("2023-0007") With {.DocID = earlier, .FullRelease = True})
        doc.Save(New ServerDataDC, True)
        doc.AddGrantee("JANE ROE")
        doc.Save(New ServerDataDC, True)
        ' After the second save, the earlier document still shows this lien's number as
        ' ReleasedBy.
        Assert.Equal("2024-0100", TestDatabase.Scalar("SELECT ReleasedBy FROM Documents WHERE DocID = ?", earlier))
    End Sub

End Class

' Torrens certificates: the certificate window as the start page's Torrens pane opens it.
Public Class TorrensTests
    Inherits ModuleTestBase

    ''' <summary>
    ''' The certificate control is returned through ByRef, because the tests read and drive the
    ''' certificate through it. The window itself is the return value.
    ''' </summary>
    Private Shared Function NewCertificate(ByRef c As AutoTorrensModule.TorrensCertificateControl) As frmTorrensCertificate
        Dim f As New frmTorrensCertificate
        ' Passing Nothing starts a new certificate.
        f.LoadTorrensCertificate(Nothing)
        f.Show()
        Application.DoEvents()
        ' Single requires exactly one certificate control among the form's direct children.
        c = f.Controls.OfType(Of AutoTorrensModule.TorrensCertificateControl).Single
        c.txtOwner.Text = "JANE ROE"
        c.txtLegal.Text = "LOT 1 BLOCK 2 ORIGINAL TOWNSITE"
        ' FindStringExact returns -1 when "OWNER" is not listed. The test inserts that type into
        ' TorrensLookups before calling this.
        c.cboType.SelectedIndex = c.cboType.FindStringExact("OWNER")
        Return f
    End Function

    <Fact>
    Public Sub ACertificateWithAMemorialIsRecordedTransferredAndPrinted()
        TestDatabase.Connect()
        modMain.MainForm = New frmMain
        ' Manage > Torrens: a certificate type printed by a designed report, and the instrument recording creates.
        SaveReport("Certificate", ReportDesigner.ReportTypeEnum.Torrens, "Number", "Owner")
        ' MAX picks the report definition just saved, linking the OWNER certificate type to its
        ' designed report.
        TestDatabase.Scalar("INSERT INTO TorrensLookups (LookupType, Name, ReportDefinitionID) SELECT 1, 'OWNER', MAX(ReportDefinitionID) FROM ReportDefinitions")
        AddInstrument(81, "TORRENS CERTIFICATE")
        AutoTorrensModule.Util.SetSetting(AutoTorrensModule.Util.RecordingInstrumentKey, "81")
        AutoTorrensModule.Util.SetSetting(AutoTorrensModule.Util.RecordingDepartmentKey, "1")
        Dim asked As New List(Of String)
        ' One handler answers every dialog. The memorial editor is filled in and confirmed, the
        ' transfer dialog is confirmed, and any other dialog is cancelled. Each dialog's type and
        ' caption is kept for assert messages.
        Using Answering(Sub(d)
                            asked.Add(d.GetType.Name & ":" & d.Text)
                            If TypeOf d Is AutoTorrensModule.frmTorrensMemorialEdit Then
                                CType(d, AutoTorrensModule.frmTorrensMemorialEdit).txtDocumentNumber.Text = "2024-0100"
                                CType(d, AutoTorrensModule.frmTorrensMemorialEdit).txtRunningFavor.Text = "FIRST BANK"
                                CType(d, AutoTorrensModule.frmTorrensMemorialEdit).btnOK.PerformClick()
                            ElseIf TypeOf d Is AutoTorrensModule.frmTorrensTransferring Then
                                CType(d, AutoTorrensModule.frmTorrensTransferring).TransferControl.btnOK.PerformClick()
                            Else
                                d.DialogResult = DialogResult.Cancel
                            End If
                        End Sub)
            Dim c As AutoTorrensModule.TorrensCertificateControl = Nothing
            Dim f = NewCertificate(c)
            c.btnAddMemorial.PerformClick()
            ' Processing gives the certificate both an Id and a Number.
            Click(f.btnProcess)
            Dim first = c.TorrensCertificate
            Assert.True(first.Id > 0 AndAlso first.Number <> "", String.Join(",", asked))
            ' The memorial added before processing is stored against this certificate.
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM TorrensMemorials WHERE CertificateID = ?", first.Id)))
            ' Recording creates the recorded document that the certificate now points at.
            Click(f.btnRecord)
            Assert.True(first.RecordedDocumentId > 0, String.Join(",", asked))

            ' A new certificate transferred from the first; processing it cancels the first.
            f = NewCertificate(c)
            c.txtTransferFrom.Text = first.Number
            c.btnTransfer.PerformClick()
            Click(f.btnProcess)
            ' Processing the transfer sets the first certificate's status to 2.
            Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT Status FROM TorrensCertificates WHERE CertificateID = ?", first.Id)))

            ' View Details lists the certificate's logged events.
            Click(f.btnViewDetails)
            Dim details = Application.OpenForms.OfType(Of frmDocInfo).Single
            ' Events are keyed by title, so ToDictionary would throw on a repeated title. The keys
            ' are sorted before comparing.
            Dim events = details.lvwEvents.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.SubItems(2).Text, Function(i) i.SubItems(3).Text)
            Assert.Equal({"Certificate Created", "Certificate Processed", "Certificate Transferred"}, events.Keys.OrderBy(Function(k) k).ToArray)
            Assert.Equal("Certificate " & c.TorrensCertificate.Number & " was transferred from certificate " & first.Number & ".", events("Certificate Transferred"))
            details.Close()
            ' The recording event is logged against the first certificate with item type 6.
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM EventLog WHERE ItemType = 6 AND ItemID = ? AND Title = 'Certificate Recorded'", first.Id)))

            ' The certificate's report as it prints, previewed (Print needs a printer).
            Click(f.btnPreview)
            Dim printed = Texts(modMain.MainForm.MdiChildren.OfType(Of frmPreview).Single)
            Assert.Contains(c.TorrensCertificate.Number, printed)
            Assert.Contains("JANE ROE", printed)
        End Using
    End Sub

    ' Recording again replaces the document's images with the certificate's report pages; when a page
    ' cannot be written, the document keeps the image it had.
    <Fact>
    Public Sub ARecordingWhoseSecondPageCannotBeWrittenKeepsTheDocumentsImage()
        ' Connect returns a folder, which is used as the resource path holding the Images tree.
        Dim folder = TestDatabase.Connect()
        modMain.MainForm = New frmMain
        modMain.SetOption("resource_path", folder)
        Dim docID = AddDocument("101", Today)
        ' The relative path is built from today's year, month and day with backslashes. It is
        ' turned into a platform path only for the file system.
        Dim relativePath = String.Format("Recording\{0:yyyy}\{0:MMM}\{0:dd}", Now)
        Dim dir = IO.Path.Combine(folder, "Images", relativePath.Replace("\", IO.Path.DirectorySeparatorChar))
        ' A directory is created under page 2's file name, so writing that page must fail.
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "101-0002.tif"))
        IO.File.WriteAllText(IO.Path.Combine(dir, "101-0001.tif"), "old page")
        TestDatabase.Scalar("INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (?, ?, '101-0001.tif', 1, 1)", docID, relativePath)
        Dim report As New DataDynamics.ActiveReports.ActiveReport
        ' The report has two pages, each 1 by 1 in size and numbered 1 and 2.
        For n = 1 To 2
            report.Document.Pages.Add(New DataDynamics.ActiveReports.Document.Page With {.Width = 1, .Height = 1, .PageNumber = n})
        Next
        ' The failed write makes ReplaceDocumentImages return False. It leaves both the Images row
        ' and the old page file untouched.
        Assert.False(New Automation.ReportToDocument().ReplaceDocumentImages(report, docID))
        Assert.Equal("101-0001.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE DocID = ?", docID))
        Assert.Equal("old page", IO.File.ReadAllText(IO.Path.Combine(dir, "101-0001.tif")))
    End Sub

    ' A stored certificate opens locked; closed without a change, it asks nothing and closes.
    <Fact>
    Public Sub AStoredCertificateOpenedAndClosedUnchangedClosesWithoutAskingToSave()
        TestDatabase.Connect()
        Dim stored As New TorrensCertificate With {.Number = "101", .Owner = "JANE ROE", .CertificateDate = Today, .Status = CertificateStatus.Active}
        ' Saving assigns the Id that GetById then loads the certificate by.
        AutoTorrensModule.Repository.Torrens.Save(stored)
        Dim f As New frmTorrensCertificate
        f.LoadTorrensCertificate(AutoTorrensModule.Repository.Torrens.GetById(stored.Id))
        f.Show()
        Application.DoEvents()
        ' Dismissing returns the dialogs shown while closing. An empty result means the unchanged
        ' certificate closed without asking anything.
        Assert.Empty(Dismissing(Sub() f.Close()))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub TheTorrensPaneListsNoMoreCertificatesThanItsMaximum()
        TestDatabase.Connect()
        For Each number In {"101", "102"}
            AutoTorrensModule.Repository.Torrens.Save(New TorrensCertificate With {.Number = number, .Owner = "JANE ROE", .CertificateDate = Today, .Status = CertificateStatus.Active})
        Next
        Dim found As Integer = -1
        Using grid As New AutoTorrensModule.TorrensGridControl
            ' SearchComplete passes the number of certificates shown.
            AddHandler grid.SearchComplete, Sub(n) found = n
            ' MaxReturns is a string. Two certificates match the owner search, but only one may be
            ' listed.
            grid.LoadTorrensSearch(New AutoTorrensModule.Model.Data.TorrensSearchCriteria With {.Owner = "ROE", .MaxReturns = "1"})
        End Using
        Assert.Equal(1, found)
    End Sub

End Class

' Marriage licenses: the start page's marriage pane (task, search and grid controls) and the license window.
Public Class MarriageTests
    Inherits ModuleTestBase

    ''' <summary>A one-connection FTP server on localhost that keeps the file it is sent.</summary>
    Private Shared Function FtpServer(ByVal received As Action(Of String, String)) As Net.Sockets.TcpListener
        ' Port 0 lets the system choose a free port. The caller reads it from the returned
        ' listener's LocalEndpoint.
        Dim control As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        control.Start()
        ' A background thread serves a single client session and then stops the control listener.
        Dim t As New Threading.Thread(
            Sub()
                Using client = control.AcceptTcpClient(), stream = client.GetStream(),
                      reader As New IO.StreamReader(stream), writer As New IO.StreamWriter(stream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' The 10 second receive timeout keeps a stalled read from hanging the thread.
                    client.ReceiveTimeout = 10000
                    Dim data As Net.Sockets.TcpListener = Nothing
                    writer.WriteLine("220 ready")
                    Do
                        Dim line = reader.ReadLine()
                        If line Is Nothing Then Exit Do
                        ' Commands are matched on their first word, upper-cased.
                        Dim verb = line.Split(" "c)(0).ToUpperInvariant
                        Select Case verb
                            Case "USER" : writer.WriteLine("331 password")
                            Case "PASS" : writer.WriteLine("230 logged in")
                            Case "PWD" : writer.WriteLine("257 ""/""")
                            Case "TYPE", "OPTS" : writer.WriteLine("200 ok")
                            Case "CWD" : writer.WriteLine("250 ok")
                            Case "PASV"
                                ' Each PASV opens a fresh data listener on a free port. The reply
                                ' splits the port into two bytes: for example, port 50000 gives
                                ' 195 and 80, because 195 times 256 is 49920.
                                data = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                                data.Start()
                                Dim port = CType(data.LocalEndpoint, Net.IPEndPoint).Port
                                writer.WriteLine("227 Entering Passive Mode (127,0,0,1," & (port \ 256) & "," & (port Mod 256) & ")")
                            Case "STOR"
                                ' The server replies 150 before accepting the data connection. The
                                ' file name is the text after "STOR ", and the body is read until
                                ' the client closes the data connection.
                                writer.WriteLine("150 send")
                                Using d = data.AcceptTcpClient(), r As New IO.StreamReader(d.GetStream())
                                    received(line.Substring(5), r.ReadToEnd())
                                End Using
                                ' The data listener is stopped after each upload, so every
                                ' transfer needs its own PASV.
                                data.Stop()
                                writer.WriteLine("226 stored")
                            Case "QUIT" : writer.WriteLine("221 bye") : Exit Do
                            ' Any other command is refused with 502.
                            Case Else : writer.WriteLine("502 not here")
                        End Select
                    Loop
                End Using
                control.Stop()
            End Sub) With {.IsBackground = True}
        t.Start()
        Return control
    End Function

    ''' <summary>A new license window (an MDI child of parent when given) with both applicants typed in.</summary>
    Private Shared Function NewLicense(Optional ByVal parent As Form = Nothing) As frmMarriageLicense
        ' With no parent, MdiParent is Nothing and the window opens on its own.
        Dim f As New frmMarriageLicense With {.MdiParent = parent}
        ' LoadLicense(0) opens a new, unsaved license.
        f.LoadLicense(0)
        f.Show()
        Application.DoEvents()
        For Each a In {"Applicant1", "Applicant2"}
            ' Find searches nested controls by name. Single requires exactly one editor per
            ' applicant.
            Dim editor = f.Controls.Find(a, True).Single
            Dim boxes = AllControls(editor).OfType(Of TextBox).ToList
            ' The first and third text boxes, in AllControls order, take the first and last names.
            ' The preview's "JOHN SMITH" shows they are read as the name.
            boxes(0).Text = If(a = "Applicant1", "JOHN", "MARY")
            boxes(2).Text = If(a = "Applicant1", "SMITH", "JONES")
            Dim birth = AllControls(editor).OfType(Of DateTimePicker).First(Function(d) d.Name = "dtBirth")
            ' The birth-date picker is checked so that its value counts.
            birth.Checked = True
            birth.Value = New Date(1990, 5, 1)
        Next
        Return f
    End Function

    Private Shared Function Tool(ByVal f As frmMarriageLicense, ByVal text As String) As ToolStripItem
        ' The form's only ToolStrip is used, and its single item with exactly this text is
        ' returned.
        Return AllControls(f).OfType(Of ToolStrip).Single.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = text)
    End Function

    ''' <summary>Print Preview on the license window: the lines of the layout that draws the previewed page.</summary>
    Private Shared Function PreviewedLines(ByVal f As frmMarriageLicense) As String()
        Dim lines As String() = Nothing
        Using Answering(Sub(d)
                            Dim preview = TryCast(d, PrintPreviewDialog)
                            If preview Is Nothing Then
                                ' Where no printer is installed, the previewer's error message.
                                d.DialogResult = DialogResult.OK
                                Return
                            End If
                            ' The PrintDocument's one private PrintPageEventHandler field is found
                            ' by reflection. Its delegate target is the MarriageLayout that draws
                            ' the page.
                            Dim page = GetType(Drawing.Printing.PrintDocument).GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Single(Function(x) x.FieldType Is GetType(Drawing.Printing.PrintPageEventHandler))
                            Dim layout = DirectCast(DirectCast(page.GetValue(preview.Document), [Delegate]).Target, CustomLayouts.MarriageLayout)
                            ' Each layout line becomes "key=value". A heading shows as "#Heading="
                            ' and a plain line has an empty key.
                            lines = layout.GetLines().Select(Function(l) l.Key & "=" & l.Value).ToArray
                            ' Closing the preview lets PerformClick return.
                            d.Close()
                        End Sub)
            Tool(f, "Print Preview").PerformClick()
        End Using
        Return lines
    End Function

    ''' <summary>Issues the license, saving it past the warnings.</summary>
    Private Shared Sub Issue(ByVal f As frmMarriageLicense)
        ' Every question raised while issuing, including the warnings, is answered Yes.
        Using Answering(Sub(d) d.DialogResult = DialogResult.Yes)
            Tool(f, "Issue License").PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ALicenseIsAddedFoundPrintedAndExported()
        TestDatabase.Connect()
        Dim f = NewLicense()
        Issue(f)
        ' Scalar reads the number of the only license row.
        Dim number = CStr(TestDatabase.Scalar("SELECT LicenseNumber FROM MarriageLicenses"))
        Assert.False(String.IsNullOrEmpty(number))
        ' Print Preview shows the plain page with the license's values.
        Dim printed = PreviewedLines(f)
        Assert.Contains("License Number=" & number, printed)
        Assert.Contains("Name=JOHN SMITH", printed)
        Assert.Contains("Name=MARY JONES", printed)
        f.Close()

        ' This week's list on the start page, then the search bar by an applicant's name.
        Dim task As New MarriageLicenseModule.MarriageLicensingTaskControl
        Dim grid As New MarriageLicenseModule.MarriageLicensingGridControl
        Dim search As New MarriageLicenseModule.MarriageLicensingSearchControl
        ' The task pane's searches feed the grid, as the start page wires them.
        AddHandler task.SearchMarriage, Sub(c) grid.LoadLicenseSearch(c)
        ' The start page caps each search at the max_locate_docs option.
        AddHandler search.SearchMarriageLicenses, Sub(c)
                                                      ' A cap of 1 still lets the single matching license
                                                      ' through.
                                                      c.MaxReturns = "1"
                                                      grid.LoadLicenseSearch(c)
                                                  End Sub
        task.LoadMarriageLicenseTaskViews()
        ClickLink(task, "This Week's Licenses")
        Assert.Equal(1, grid.Licenses.Rows.Count)
        ' The grid is cleared so the next count comes from the name search alone.
        grid.ClearGrid()
        AllControls(search).Single(Function(c) c.Name = "txtApplicant").Text = "JONES"
        search.Search()
        Assert.Equal(1, grid.Licenses.Rows.Count)

        ' Export to the FTP server the marriage options name, as the start page uploads.
        Dim file As String = Nothing
        ' The server's callback keeps the uploaded text, which is checked after the export.
        Dim server = FtpServer(Sub(name, text) file = text)
        modMain.SetOption(DocuPro.MarriageLicense.MarriageOptions.FtpHost, "127.0.0.1:" & CType(server.LocalEndpoint, Net.IPEndPoint).Port)
        AddHandler task.ExportLicenses, Sub(sender, e)
                                            ' The export handler sends the licenses and requires
                                            ' success before marking the upload done. After that,
                                            ' the license counts as exported.
                                            Assert.True(ExternalExportProxy.SendMarriageLicenses(e.Value).Successful)
                                            task.UploadSuccess()
                                        End Sub
        task.Export()
        Assert.Contains("SMITH", file)
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM MarriageLicenses WHERE Exported = 1")))
    End Sub

    <Fact>
    Public Sub MarriagesViewDetailsShowsTheActiveLicensesEvents()
        TestDatabase.Connect()
        ' The license window opens as an MDI child of the main form. The main form's View Details
        ' button then finds it as the active license.
        Dim main = OpenMain()
        Dim f = NewLicense(main)
        Issue(f)
        Dim events As New List(Of String)
        Dim caption = ""
        ' Only the details window's caption and event lines are kept. Every dialog is closed.
        Using Answering(Sub(d)
                            If TypeOf d Is frmDocInfo Then caption = d.Text : events.AddRange(CType(d, frmDocInfo).lvwEvents.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & " " & i.SubItems(3).Text))
                            d.Close()
                        End Sub)
            Click(main.tbbViewMarriageDetails)
        End Using
        ' Issuing logs exactly one event for the license, with its title followed by its text.
        Assert.Equal("Created Marriage license 1 was created (Issued).", events.Single)
        Assert.Equal("Details: " & CStr(TestDatabase.Scalar("SELECT LicenseNumber FROM MarriageLicenses")), caption)
        CloseMain(main)
    End Sub

    <Fact>
    Public Sub ALayoutSavedInTheMarriageDesignerDecidesWhatTheLicensePrints()
        TestDatabase.Connect()
        ' A fresh temp folder as resource path gives the designer an empty layout folder.
        modMain.SetOption(DocuProResourcePath, IO.Path.Combine(IO.Path.GetTempPath(), "docupro-layouts-" & Guid.NewGuid.ToString("N")))
        Dim designer As New frmLayoutDesigner With {.DesignerMode = frmLayoutDesigner.DesignerModeEnum.MarriageLicenseMode}
        ' County.xml is written from the designer's template before Show, so the list's first item
        ' is that layout.
        IO.File.WriteAllText(IO.Path.Combine(frmLayoutDesigner.LayoutFolder(designer.DesignerMode), "County.xml"), designer.TemplateText("County"))
        designer.Show()
        designer.lstLayouts.SelectedIndex = 0
        ' Bracketed fields take each applicant's full name and the county_name option. The heading
        ' tag becomes the "#Parties" line.
        designer.txtLayout.Text = "<MarriageLayout><Heading>Parties</Heading><Line>[Applicant1.FullName] and [Applicant2.FullName], [option:county_name] County</Line></MarriageLayout>"
        designer.btnSave.PerformClick()
        designer.Close()
        modMain.SetOption("county_name", "Burleigh")
        ' The license layout option names the saved County layout, so the preview uses it.
        modMain.SetOption(DocuPro.MarriageLicense.MarriageOptions.LicenseLayout, "County")

        ' The license prints the layout the marriage options name.
        Dim f = NewLicense()
        Issue(f)
        ' The previewed page holds exactly the heading line and the filled line.
        Assert.Equal({"#Parties=", "=JOHN SMITH and MARY JONES, Burleigh County"}, PreviewedLines(f))
        f.Close()
    End Sub

End Class

' Birth and death records: New Birth / New Death and the search bar of the start page, the document window's tabs.
Public Class BirthDeathTests
    Inherits ModuleTestBase

    ''' <summary>
    ''' Creates a birth or death record in back-index mode and lets fill type its fields. It saves
    ''' with every dialog cancelled, then returns the new DocID.
    ''' </summary>
    Private Shared Function Record(ByVal type As Tyler.BirthAndDeath.Enums.Types, ByVal fill As Action(Of frmDocument)) As Integer
        Dim f As New frmDocument
        ' These settings are made before CreateBirthDeathDoc builds the record's window.
        f.BackIndexMode = True
        f.OpenedFrom = modMain.DocOpenSource.Grid
        f.FromWorkflow = False
        f.CreateBirthDeathDoc(New Tyler.BirthAndDeath.Domain.BirthAndDeath(type))
        f.Show()
        Application.DoEvents()
        ' The record date and time are filled in before the type-specific fields.
        f.RecordDatePicker.Text = Today.ToShortDateString
        f.txtRecordTime.Text = "10:00 AM"
        fill(f)
        Dim asked As New List(Of String)
        Using Answering(Sub(d)
                            asked.Add(d.GetType.Name & ":" & d.Text)
                            If TypeOf d Is frmWarnList Then asked.AddRange(CType(d, frmWarnList).lvwWarnings.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                            d.DialogResult = DialogResult.Cancel
                        End Sub)
            ' A failed save reports the dialogs and warning lines seen.
            Assert.True(f.SaveDoc(), String.Join(",", asked))
        End Using
        Dim id = f.lDocID
        f.Close()
        Return id
    End Function

    Private Shared Function Found(ByVal bar As BirthDeathSearchControl) As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)
        Dim result As List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath) = Nothing
        ' The handler is kept in a variable so the same delegate can be removed after the wait.
        Dim handler As BirthDeathSearchControl.FoundBirthDeathEventHandler = Sub(records, criteria) result = records
        AddHandler bar.FoundBirthDeath, handler
        bar.StartSearch()
        ' The empty lists raised while the search starts only clear the grid.
        result = Nothing
        WaitFor(Function() result IsNot Nothing)
        ' Removing the handler keeps later calls from adding a second one to the same bar.
        RemoveHandler bar.FoundBirthDeath, handler
        Return result
    End Function

    <Fact>
    Public Sub ABirthAndADeathAreRecordedFoundAndReopened()
        TestDatabase.Connect()
        modMain.MainForm = New frmMain
        AddInstrument(91, "BIRTH CERTIFICATE")
        AddInstrument(92, "DEATH CERTIFICATE")
        modMain.SetOption(Tyler.BirthAndDeath.Options.Keys.Department, "1")
        modMain.SetOption(Tyler.BirthAndDeath.Options.Keys.BirthInstrument, "91")
        modMain.SetOption(Tyler.BirthAndDeath.Options.Keys.DeathInstrument, "92")
        Record(Tyler.BirthAndDeath.Enums.Types.Birth, Sub(f)
                                                          f.BirthNameTextBox.Text = "ANNA BAKER"
                                                          f.BirthMothersNameTextBox.Text = "RUTH BAKER"
                                                          f.BirthDatePicker.Text = "3/1/2024"
                                                      End Sub)
        Record(Tyler.BirthAndDeath.Enums.Types.Death, Sub(f)
                                                          f.DeathNameTextBox.Text = "OTTO KRAUSE"
                                                          f.DeathBirthDatePicker.Text = "7/4/1930"
                                                          f.DeathDeathDatePicker.Text = "4/2/2024"
                                                      End Sub)

        Dim bar As New BirthDeathSearchControl
        bar.NameTextBox.Text = "BAKER"
        ' The name search matches only the birth record.
        Dim birth = Found(bar).Single
        Assert.Equal("RUTH BAKER", birth.Mother)
        ' Narrowing by a birth-date range around March still finds the same record.
        bar.BirthDateFromDatePicker.Text = "2/1/2024"
        bar.BirthDateToDatePicker.Text = "3/31/2024"
        Assert.Equal(birth.BirthDeathID, Found(bar).Single.BirthDeathID)
        ' Clear empties the criteria before the death-date search.
        bar.ClearButton.PerformClick()
        bar.DeathDateFromDatePicker.Text = "4/1/2024"
        bar.DeathDateToDatePicker.Text = "4/30/2024"
        Dim death = Found(bar).Single
        Assert.Equal("OTTO KRAUSE", death.Name)
        bar.ClearButton.PerformClick()
        bar.NameTextBox.Text = "KRAUSE"
        ' A name search finds the death record too.
        Assert.Equal(death.BirthDeathID, Found(bar).Single.BirthDeathID)

        ' Opened from the results grid as the start page opens a record.
        For Each r In {birth, death}
            Dim f As New frmDocument
            f.OpenedFrom = modMain.DocOpenSource.Grid
            f.FromWorkflow = False
            ' Each found record is reopened through OpenBirthDeathDoc, with the same source
            ' settings used when recording.
            f.OpenBirthDeathDoc(r)
            f.Show()
            Application.DoEvents()
            If r Is birth Then
                Assert.Equal("ANNA BAKER", f.BirthNameTextBox.Text)
                ' The picker's text is parsed back to a date and compared with the recorded birth
                ' date.
                Assert.Equal(#3/1/2024#, CDate(f.BirthDatePicker.Text))
            Else
                Assert.Equal("OTTO KRAUSE", f.DeathNameTextBox.Text)
                Assert.Equal(#4/2/2024#, CDate(f.DeathDeathDatePicker.Text))
            End If
            f.Close()
        Next
    End Sub

End Class
