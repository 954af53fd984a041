''' <summary>
''' Reports > Lien Search: the documents recorded in a date range (blank start: from the
''' beginning) against one or more names (one a line, each matched as the start of a party's
''' name, or anywhere in it), optionally only instruments that can be released (liens). With no
''' match the report still prints, as a certificate that nothing was found.
''' </summary>
Public Class frmLienSearch
    Inherits ReportCriteriaForm

    Friend ReadOnly txtNames As TextBox
    Friend ReadOnly chkContains As CheckBox
    Friend ReadOnly chkLiensOnly As CheckBox

    Public Sub New()
        Me.Text = "Lien Search"
        PreviewTitle = "Lien Search"
        txtNames = AddTextBox("Names to search (one a line):")
        txtNames.Multiline = True
        txtNames.Height = 80
        txtNames.ScrollBars = ScrollBars.Vertical
        chkContains = AddCheck("Match the name anywhere (not only at the start)")
        chkLiensOnly = AddCheck("Only instruments that can be released")
        StartDatePicker.Text = ""
    End Sub

    ''' <summary>The names entered, trimmed, without blank lines.</summary>
    Public ReadOnly Property Names As List(Of String)
        Get
            Return txtNames.Lines.Select(Function(l) l.Trim).Where(Function(l) l <> "").ToList
        End Get
    End Property

    Protected Overrides Function BuildReport() As DataDynamics.ActiveReports.ActiveReport
        Dim names = Me.Names
        If names.Count = 0 Then
            MessageBox.Show("Please enter at least one name to search for.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If
        Dim values As New List(Of Object)
        Dim sql = "SELECT Parties.DocID FROM Parties INNER JOIN Documents ON Parties.DocID = Documents.DocID WHERE ("
        sql &= String.Join(" OR ", names.Select(Function(n) "Parties.PartyName LIKE ?"))
        For Each n In names
            values.Add(If(chkContains.Checked, "%", "") & n & "%")
        Next
        sql &= ") AND Documents.RecordDateTime >= ? AND Documents.RecordDateTime <= ?"
        values.Add(StartDate)
        values.Add(EndDate)
        If chkLiensOnly.Checked Then
            sql &= " AND Documents.DocID IN (SELECT DocInstruments.DocID FROM DocInstruments INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE Instruments.CanRelease = <TRUE />)"
        End If
        Dim data = GetDocumentSet(sql, values.ToArray)
        Dim rpt As New rptLienSearch
        rpt.CriteriaString = String.Join(Environment.NewLine, names)
        rpt.DateString = If(IsDate(StartDatePicker.Text), "Records searched from " & StartDate.ToShortDateString, "All records") & " through " & EndDate.ToShortDateString
        rpt.NoResults = data.Tables("Documents").Rows.Count = 0
        rpt.DataSource = data
        rpt.DataMember = "Documents"
        Return rpt
    End Function

End Class
