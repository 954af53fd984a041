Imports System.Data.OleDb

''' <summary>
''' The PT-55 record of one document (the document window's Reports > PT-55 Report): its
''' sequence number (the next one from the options when it has none), parcel and exemption
''' numbers and the first and last names of its sellers (grantors) and purchasers (grantees),
''' saved to PT55 and PT55PartyNames; Print previews the document's PT-55 line.
''' </summary>
Public Class frmPT55Report
    Inherits DocuproFormTemplate

    ''' <summary>The document; 0 takes the active document window's.</summary>
    Public Property DocID As Integer
    Friend ReadOnly txtSeq As New TextBox With {.Width = 150}
    Friend ReadOnly txtParcel As New TextBox With {.Width = 200}
    Friend ReadOnly txtExemption As New TextBox With {.Width = 200}
    Friend ReadOnly gridParties As New DataGridView With {.Width = 520, .Height = 180, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private ReadOnly lblDoc As New Label With {.AutoSize = True}
    Private WithEvents btnSave As New Button With {.Text = "Save", .AutoSize = True}
    Private WithEvents btnPrint As New Button With {.Text = "Print...", .AutoSize = True}
    Private WithEvents btnCancel As New Button With {.Text = "Close", .AutoSize = True, .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' The party rows behind the grid. Load fills it and SaveRecord writes every row back, so
    ''' SaveRecord needs Load to have run first.
    ''' </summary>
    Private _parties As DataTable

    ''' <summary>
    ''' Builds the layout in code: a top-down panel holding the document label, each labelled input
    ''' and a row of buttons, with Close bound to Escape through CancelButton.
    ''' </summary>
    Public Sub New()
        Text = "PT-55 Report"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        AutoSize = True : AutoSizeMode = AutoSizeMode.GrowAndShrink
        Padding = New Padding(8)
        Dim p As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False, .Dock = DockStyle.Fill}
        p.Controls.Add(lblDoc)
        For Each pair In {New KeyValuePair(Of String, Control)("Sequence number:", txtSeq), New KeyValuePair(Of String, Control)("Parcel number:", txtParcel),
                          New KeyValuePair(Of String, Control)("Exemption number:", txtExemption), New KeyValuePair(Of String, Control)("Sellers and purchasers (names as reported):", gridParties)}
            p.Controls.Add(New Label With {.Text = pair.Key, .AutoSize = True})
            p.Controls.Add(pair.Value)
        Next
        Dim b As New FlowLayoutPanel With {.FlowDirection = FlowDirection.RightToLeft, .Width = 520, .Height = 34}
        b.Controls.AddRange(New Control() {btnCancel, btnSave, btnPrint})
        p.Controls.Add(b)
        Controls.Add(p)
        CancelButton = btnCancel
    End Sub

    Private Sub frmPT55Report_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' With no DocID set, it takes the active MDI child of MainForm, or Form.ActiveForm when
        ' there is no MainForm. If that window is not a frmDocument, DocID stays 0.
        If DocID = 0 Then
            Dim doc = TryCast(If(MainForm IsNot Nothing, MainForm.ActiveMdiChild, Form.ActiveForm), frmDocument)
            If doc IsNot Nothing Then DocID = CInt(doc.lDocID)
        End If
        Dim d = ReportTable("SELECT DocNumber, RecordDateTime FROM Documents WHERE DocID = ?", DocID)
        If d.Rows.Count = 0 Then
            MessageBox.Show("Save the document before entering its PT-55 report.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Close is posted to run after Load returns rather than called from inside Load.
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Return
        End If
        lblDoc.Text = "Document " & d.Rows(0)("DocNumber") & "   Recorded " & d.Rows(0)("RecordDateTime")
        Dim pt = ReportTable("SELECT SeqNumber, ParcelNo, ExemptionNo FROM PT55 WHERE DocID = ?", DocID)
        If pt.Rows.Count > 0 Then
            ' Concatenating with "" turns a DBNull column into an empty string before it reaches
            ' the text box.
            txtSeq.Text = pt.Rows(0)("SeqNumber") & ""
            txtParcel.Text = pt.Rows(0)("ParcelNo") & ""
            txtExemption.Text = pt.Rows(0)("ExemptionNo") & ""
        Else
            ' A new record proposes the next sequence number without advancing the option. The
            ' parcel defaults to the assessor number with the lowest AssessorID, or stays empty
            ' when there is none.
            txtSeq.Text = NextSequence(False)
            txtParcel.Text = ReportTable("SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = ? ORDER BY AssessorID", DocID).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "").FirstOrDefault
        End If
        ' The LEFT JOIN keeps every party of the document, including those with no saved PT-55
        ' names. PartyType 1 shows as Seller and any other type as Purchaser, ordered by type and
        ' then SortOrder.
        _parties = ReportTable("SELECT Parties.PartyID, CASE WHEN Parties.PartyType = 1 THEN 'Seller' ELSE 'Purchaser' END AS Role, Parties.PartyName AS Name, " &
            "PT55PartyNames.FirstName, PT55PartyNames.LastName FROM Parties LEFT JOIN PT55PartyNames ON PT55PartyNames.PartyID = Parties.PartyID " &
            "WHERE Parties.DocID = ? ORDER BY Parties.PartyType, Parties.SortOrder", DocID)
        For Each r As DataRow In _parties.Rows
            ' Unnamed parties start from the index name: the last word is the last name.
            If (r("FirstName") & "") = "" AndAlso (r("LastName") & "") = "" Then
                ' The text before the first space becomes the last name, minus a trailing comma,
                ' and the rest becomes the first name. For example, "SMITH, JOHN A" gives LastName
                ' "SMITH" and FirstName "JOHN A". A name with no space, or one starting with a
                ' space after trimming, goes wholly into LastName.
                Dim n = (r("Name") & "").Trim
                Dim i = n.IndexOf(" "c)
                r("LastName") = If(i > 0, n.Substring(0, i).TrimEnd(","c), n)
                r("FirstName") = If(i > 0, n.Substring(i + 1), "")
            End If
        Next
        gridParties.DataSource = _parties
        ' PartyID stays in the table for SaveRecord but is hidden. Role and Name are locked, so
        ' only FirstName and LastName can be edited.
        gridParties.Columns("PartyID").Visible = False
        gridParties.Columns("Role").ReadOnly = True
        gridParties.Columns("Name").ReadOnly = True
    End Sub

    ''' <summary>The next sequence number (next_pt55_number, in the PT55SeqNumberFormat number format); take moves the option on.</summary>
    Private Function NextSequence(ByVal take As Boolean) As String
        ' Val of an empty or non-numeric option gives 0, and anything not positive starts at 1.
        ' With take True the option is saved as n + 1, but n itself is still returned.
        Dim n = CLng(Val(GetOption("next_pt55_number")))
        If n <= 0 Then n = 1
        If take Then SetOption("next_pt55_number", (n + 1).ToString)
        Dim fmt = GetOption("PT55SeqNumberFormat")
        ' Format applies the option as a number format. For example, n = 7 with "00000" gives
        ' "00007".
        Return If(fmt = "", n.ToString, Format(n, fmt))
    End Function

    ''' <summary>Stores the PT-55 record and the party names.</summary>
    Public Sub SaveRecord()
        ' Commits a cell still being edited into _parties; otherwise the last typed name would not
        ' be saved.
        gridParties.EndEdit()
        Using cn As New OleDbConnection(DBConStr)
            cn.Open()
            Dim exists As Boolean
            Using cmd As New OleDbCommand("SELECT COUNT(*) FROM PT55 WHERE DocID = ?", cn)
                cmd.Parameters.AddWithValue("@p0", DocID)
                exists = CInt(cmd.ExecuteScalar) > 0
            End Using
            ' The sequence is consumed only for a new record whose text still matches the proposed
            ' number. For example, with next_pt55_number 7, an untouched "7" is saved and the
            ' option becomes 8, while a typed "12" leaves the option at 7.
            If Not exists AndAlso txtSeq.Text = NextSequence(False) Then txtSeq.Text = NextSequence(True)
            ' OleDb placeholders are positional, so both statements take their values in the same
            ' order: sequence, parcel, exemption, then DocID. The "@p" names play no part.
            Using cmd As New OleDbCommand(If(exists, "UPDATE PT55 SET SeqNumber = ?, ParcelNo = ?, ExemptionNo = ? WHERE DocID = ?",
                                             "INSERT INTO PT55 (SeqNumber, ParcelNo, ExemptionNo, DocID) VALUES (?, ?, ?, ?)"), cn)
                cmd.Parameters.AddWithValue("@p0", txtSeq.Text)
                cmd.Parameters.AddWithValue("@p1", txtParcel.Text)
                cmd.Parameters.AddWithValue("@p2", txtExemption.Text)
                cmd.Parameters.AddWithValue("@p3", DocID)
                cmd.ExecuteNonQuery()
            End Using
            ' Each party's names are replaced by deleting its old rows and inserting one fresh
            ' row, including rows the user left unchanged.
            For Each r As DataRow In _parties.Rows
                Using cmd As New OleDbCommand("DELETE FROM PT55PartyNames WHERE PartyID = ?", cn)
                    cmd.Parameters.AddWithValue("@p0", r("PartyID"))
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New OleDbCommand("INSERT INTO PT55PartyNames (PartyID, FirstName, LastName) VALUES (?, ?, ?)", cn)
                    cmd.Parameters.AddWithValue("@p0", r("PartyID"))
                    cmd.Parameters.AddWithValue("@p1", r("FirstName") & "")
                    cmd.Parameters.AddWithValue("@p2", r("LastName") & "")
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        SaveRecord()
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        ' Saves first so the report data includes the values just entered.
        SaveRecord()
        ' Spans every possible date so that only the DocID filter below narrows the rows.
        Dim data = rptPT55.GetData(#1/1/1700#, #12/31/9999#)
        Dim view = New DataView(data, "DocID = " & DocID, "", DataViewRowState.CurrentRows).ToTable
        Dim rpt As New rptPT55 With {.DataSource = view, .CriteriaString = lblDoc.Text}
        rpt.Run()
        Dim preview As New frmPreview With {.Text = "PT-55 Report"}
        preview.arView.Document = rpt.Document
        ' The preview opens modeless, so this form stays usable while it is shown.
        preview.Show()
    End Sub

End Class
