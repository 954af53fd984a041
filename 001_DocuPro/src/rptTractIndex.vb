''' <summary>
''' Prints a tract index of documents, one detail section per document, with optional
''' related-document subreports and alternating row shading. ReportStart reads ShowRelated,
''' CriteriaString and DoShading once, so callers must set them before the report runs. ReportStart
''' fills the header labels from stored options and, when ShowRelated is set, attaches two fresh
''' rptSubFNRRelated subreports. Each Detail1 format then queries the related documents for the
''' current DocID and binds the results to those subreports, while mRow counts formatted rows to
''' choose shading. The page footer builds the page count text and shows an optional disclaimer.
''' </summary>
Public Class rptTractIndex

    ''' <summary>
    ''' Count of detail rows formatted so far; it is the index into the Documents table and, after
    ''' incrementing, the 1-based row number that drives shading.
    ''' </summary>
    Dim mRow As Integer = 0
    Public ShowRelated As Boolean
    Public CriteriaString As String
    Public DoShading As Boolean

    Private Sub rptTractIndex_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString

        ' Each subreport control gets its own instance so the two titles and data sets stay apart;
        ' Detail1_Format later sets DataSource on these, so it relies on this branch having run
        ' when ShowRelated is True.
        If ShowRelated = True Then
            Dim subreportfrom As New rptSubFNRRelated
            subreportfrom.SetTitle("Relates To:")
            subRelateTo.Report = subreportfrom

            subreportfrom = New rptSubFNRRelated
            subreportfrom.SetTitle("Relates From:")
            subRelateFrom.Report = subreportfrom
        Else
            subRelateTo.Visible = False
            subRelateFrom.Visible = False
        End If

        ' An empty option falls back to a generic label, e.g. no stored legal_custom1_label gives
        ' Custom1.
        Dim Lbl As String = GetOption("legal_custom1_label")
        If Lbl = "" Then Lbl = "Custom1"
        SetCustom1Label(Lbl)

        Lbl = GetOption("legal_custom2_label")
        If Lbl = "" Then Lbl = "Custom2"
        SetCustom2Label(Lbl)

        Lbl = GetOption("legal_custom3_label")
        If Lbl = "" Then Lbl = "Custom3"
        SetCustom3Label(Lbl)

        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Built at print time, when txtPage and txtPageCount already hold their values, e.g. Page
        ' 3 of 10.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim Conn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim Da As OleDb.OleDbDataAdapter
        Dim Rows() As DataRow
        Dim RelatedTable As New DataTable
        Dim RelatedFromTable As New DataTable
        Dim SelStr As String
        Dim DocID As Long
        Dim Row As DataRow

        DocID = CLng(Me.txtDocID.Value)
        ' Detail rows beyond the Documents row count are left untouched, so mRow stops advancing
        ' once the data runs out.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            Row = CType(DataSource, DataSet).Tables("Documents").Rows(mRow)

            ' Visibility is reapplied on every detail row, and only the exact option value yes
            ' shows a field.
            If GetOption("show_custom1") = "yes" Then
                lblCust1.Visible = True
                txtCust1.Visible = True
            Else
                lblCust1.Visible = False
                txtCust1.Visible = False
            End If
            If GetOption("show_custom2") = "yes" Then
                lblCust2.Visible = True
                txtCust2.Visible = True
            Else
                lblCust2.Visible = False
                txtCust2.Visible = False
            End If
            If GetOption("show_custom3") = "yes" Then
                lblCust3.Visible = True
                txtCust3.Visible = True
            Else
                lblCust3.Visible = False
                txtCust3.Visible = False
            End If

            ' Do the related snub report if needed 
            If ShowRelated Then
                Conn.ConnectionString = DBConStr
                Try
                Conn.Open()

                Cmd.Connection = Conn

                ' Related To list: the first half takes RelatedDocs entries whose RelatedDocID is
                ' zero or negative, using the number, book and page stored on the link with a
                ' blank instrument name. The second half joins linked documents to their primary
                ' instrument for book, page and instrument name. Both halves return the same six
                ' columns so UNION can combine them, ordered by PrimaryID.
                SelStr = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, RelatedDocs.RelatedBook AS Book, " _
                                                   & "RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID " _
                                                   & "FROM RelatedDocs WHERE RelatedDocs.DocID = " & DocID & " AND RelatedDocs.RelatedDocID <= 0 " _
                                               & "UNION " _
                                               & "SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " _
                                                   & "FROM RelatedDocs INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID LEFT JOIN " _
                                                                       & "DocInstruments ON Documents.DocID = DocInstruments.DocID AND " _
                                                                       & "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN " _
                                                                       & "Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                                                   & "WHERE RelatedDocs.DocID = " & DocID _
                                               & " ORDER BY PrimaryID"

                ' The text passes through SQLCompat before execution; the same command and adapter
                ' are reused for the second query.
                Cmd.CommandText = SQLCompat(SelStr)
                Da = New OleDb.OleDbDataAdapter
                Da.SelectCommand = Cmd
                Da.Fill(RelatedTable)
                ' An empty result hides the subreport so no bare title prints for this document.
                If RelatedTable.Rows.Count > 0 Then
                    subRelateTo.Visible = True
                Else
                    subRelateTo.Visible = False
                End If

                ' Related From list: links where this document is the target, reporting the
                ' referring document's ID, number and primary instrument details.
                SelStr = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, " _
                                        & "DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID " _
                                        & "FROM RelatedDocs INNER JOIN " _
                                        & "Documents ON RelatedDocs.DocID = Documents.DocID LEFT JOIN " _
                                        & "DocInstruments ON Documents.DocID = DocInstruments.DocID AND " _
                                                          & "DocInstruments.IsPrimary = <TRUE /> LEFT JOIN " _
                                        & "Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                                        & "WHERE RelatedDocs.RelatedDocID IN (" & DocID & ") ORDER BY PrimaryID"

                Cmd.CommandText = SQLCompat(SelStr)
                Da.SelectCommand = Cmd
                Da.Fill(RelatedFromTable)
                If RelatedFromTable.Rows.Count > 0 Then
                    subRelateFrom.Visible = True
                Else
                    subRelateFrom.Visible = False
                End If

                Finally
                ' Runs even when a query throws, so the connection is closed before the exception
                ' leaves the handler, and the DataSource assignments below are then skipped.
                Cmd.Dispose()
                Conn.Close()

                Conn.Close()
                End Try
                subRelateTo.Report.DataSource = RelatedTable
                subRelateFrom.Report.DataSource = RelatedFromTable
            End If
            ' Incrementing first makes the first row 1. Then 1/2 = 0.5 is not whole and stays
            ' white, while 2/2 = 1 is whole and turns light gray, so every even row is shaded.
            mRow = mRow + 1
            If DoShading Then
                Dim Half As Double
                Half = mRow / 2

                If Half = Int(Half) Then
                    Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
                Else
                    Detail1.BackColor = System.Drawing.Color.White
                End If
            Else
                ' Without shading, Line1 is shown on each row instead.
                Me.Line1.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Called from ReportStart with the configured or default label text.
    ''' </summary>
    Sub SetCustom1Label(ByVal Label As String)
        lblCust1.Text = Label
    End Sub
    Sub SetCustom2Label(ByVal Label As String)
        lblCust2.Text = Label
    End Sub
    Sub SetCustom3Label(ByVal Label As String)
        lblCust3.Text = Label
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' Appending an empty string turns a Nothing option into an empty one, so an unset
        ' disclaimer leaves the box as designed; it is never hidden again once shown.
        If GetOption("locate_disclaimer") & "" <> "" Then
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = GetOption("locate_disclaimer")
        End If
    End Sub
End Class
