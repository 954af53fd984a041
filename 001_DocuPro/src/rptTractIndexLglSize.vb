''' <summary>
''' A tract index report that prints one detail band per row of the "Documents" table in its DataSet
''' data source, walking that table with its own row counter. When ShowRelated is true, each detail
''' band runs two database queries for the documents linked to or from the current one and hands the
''' results to two subreports. The caller must set ShowRelated, CriteriaString and DoShading before
''' the report runs, because ReportStart reads them to build the subreports and header. ReportStart
''' creates the subreports, and Detail1_Format later assigns their data sources.
''' </summary>
Public Class rptTractIndexLglSize
    ''' <summary>
    ''' Zero-based index of the next "Documents" row. Each formatted detail band advances it by one,
    ''' so it tracks the band count rather than the bound record.
    ''' </summary>
    Private mRow As Integer = 0
    Public ShowRelated As Boolean
    Public CriteriaString As String
    Public DoShading As Boolean

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim dtDoc As DataTable
        Dim conn As New OleDb.OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim SQL As String
        Dim drRelate As DataRow
        Dim dtRelatedTo As New DataTable
        Dim dtRelatedFrom As New DataTable
        Dim da As New OleDb.OleDbDataAdapter
        Dim DocID As Long

        DocID = txtDocID.Value
        ' Once mRow reaches the row count, extra format events skip all work, and mRow stops
        ' advancing.
        If CType(DataSource, DataSet).Tables("Documents").Rows.Count > mRow Then
            dtDoc = CType(DataSource, DataSet).Tables("Documents")
            drRelate = dtDoc.Rows(mRow)

            ' Only the exact value "yes" shows a custom field. Any other value, including an empty
            ' one, hides both its label and its text box. The check is repeated for every detail
            ' band.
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
            If ShowRelated Then
                conn.ConnectionString = DBConStr
                Try
                conn.Open()
                cmd.Connection = conn



                ' Unions two sets. The first holds related entries with no linked document
                ' (RelatedDocID <= 0), using their typed number, book and page with a blank
                ' instrument name. The second holds linked documents, taking book and page from
                ' the primary instrument through left joins, so links without a primary instrument
                ' still appear with nulls.
                SQL = "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocNumber, " &
                "RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, " &
                "'' AS InstrumentName, PrimaryID FROM RelatedDocs " &
                "WHERE RelatedDocs.DocID = " & DocID & " AND RelatedDocs.RelatedDocID <= 0 " &
                "UNION SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, " &
                "Instruments.Name AS InstrumentName, PrimaryID FROM RelatedDocs " &
                "INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID " &
                "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID " &
                "AND DocInstruments.IsPrimary = <TRUE /> " &
                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE " &
                "RelatedDocs.DocID = " & DocID & " ORDER BY PrimaryID"

                cmd.CommandText = SQLCompat(SQL)
                da.SelectCommand = cmd
                da.Fill(dtRelatedTo)
                ' Visibility is set on every band so that a previous band's value does not carry
                ' over when this document has no links.
                If dtRelatedTo.Rows.Count > 0 Then
                    subRelateTo.Visible = True
                Else
                    subRelateTo.Visible = False
                End If

                ' Reverse direction: rows where the current document is the target, returning each
                ' source document's ID, number and primary instrument.
                SQL = "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber, DocInstruments.Book, " &
                "DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID FROM RelatedDocs " &
                "INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID " &
                "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID " &
                "AND DocInstruments.IsPrimary = <TRUE /> LEFT JOIN Instruments ON " &
                "DocInstruments.InstrumentID = Instruments.InstrumentID " &
                "WHERE RelatedDocs.RelatedDocID IN (" & DocID & ") " &
                "ORDER BY PrimaryID"
                cmd.CommandText = SQLCompat(SQL)
                da.SelectCommand = cmd
                da.Fill(dtRelatedFrom)
                If dtRelatedFrom.Rows.Count > 0 Then
                    subRelateFrom.Visible = True
                Else
                    subRelateFrom.Visible = False
                End If
                Finally
                ' There is no Catch, so a query error still propagates after the command is
                ' disposed and the connection is closed.
                cmd.Dispose()
                conn.Close()
                conn.Close()
                End Try
                ' These assignments run only when both queries succeed, and they depend on
                ' ReportStart having already created the subreports.
                subRelateTo.Report.DataSource = dtRelatedTo
                subRelateFrom.Report.DataSource = dtRelatedFrom
            End If

            ' Incremented before shading, so the parity check is 1-based. The first row gives 1/2
            ' = 0.5 against Int 0, which is white. The second gives 2/2 = 1 against 1, which is
            ' gray.
            mRow += 1


            If DoShading Then
                If mRow / 2 = Int(mRow / 2) Then
                    Me.Detail1.BackColor = Color.FromArgb(220, 220, 220)
                Else
                    Me.Detail1.BackColor = Color.White
                End If
            Else
                ' Without shading, a separator line is shown instead. Nothing here hides it again.
                Line1.Visible = True
            End If
        End If


    End Sub

    Private Sub rptTractIndexLglSize_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim rptRel As rptSubFNRRelated
        Dim strLabel As String

        lblCountyName.Text = GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString

        If ShowRelated Then
            ' Each direction gets its own subreport instance, each with its own title and data
            ' source.
            rptRel = New rptSubFNRRelated
            rptRel.SetTitle("Relates To:")
            subRelateTo.Report = rptRel

            rptRel = New rptSubFNRRelated
            rptRel.SetTitle("Relates From:")
            subRelateFrom.Report = rptRel
        Else
            subRelateTo.Visible = False
            subRelateFrom.Visible = False
        End If


        ' An empty option value falls back to a generic label such as "Custom1".
        strLabel = GetOption("legal_custom1_label")
        If strLabel = "" Then
            strLabel = "Custom1"
        End If
        SetCustom1Label(strLabel)

        strLabel = GetOption("legal_custom2_label")
        If strLabel = "" Then
            strLabel = "Custom2"
        End If
        SetCustom2Label(strLabel)

        strLabel = GetOption("legal_custom3_label")
        If strLabel = "" Then
            strLabel = "Custom3"
        End If
        SetCustom3Label(strLabel)

        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel


    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Built in BeforePrint from the bound page-number and page-count text boxes.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Public Sub SetCustom1Label(ByVal Label As String)
        lblCust1.Text = Label
    End Sub

    Public Sub SetCustom2Label(ByVal Label As String)
        lblCust2.Text = Label
    End Sub
    Public Sub SetCustom3Label(ByVal Label As String)
        lblCust3.Text = Label
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' Appending "" turns a missing option into an empty string, so it counts as no disclaimer.
        ' The box is only ever made visible here, never hidden.
        If GetOption("locate_disclaimer") & "" <> "" Then
            txtDisclaimer.Visible = True
            txtDisclaimer.Text = GetOption("locate_disclaimer")
        End If
    End Sub
End Class
