''' <summary>
''' Lays out a returned-documents report through ActiveReports section events. The shared flag
''' bGroup, read by the detail and group-header format handlers, switches between a grouped layout
''' and a plain one. The page header is filled at print time with the current date and time, the
''' caller-supplied CriteriaString and the county and office names from GetOption. The footer joins
''' page number and count, and ReportStart copies BookLabel and PageLabel into their labels.
''' </summary>
Public Class rptReturnDocs

    ''' <summary>
    ''' Must be set before the report runs; every page header shows it.
    ''' </summary>
    Public CriteriaString As String

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format

        If bGroup = True Then
            Me.gf2.Visible = True
            Me.txtGroupReturnTo.Visible = True
            Me.txtReturnTo.Visible = False
        Else
            Me.gf2.Visible = False
            Me.txtGroupReturnTo.Visible = False
            Me.txtReturnTo.Visible = True
        End If
    End Sub

    Private Sub gf2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles gf2.Format
        ' Makes the footer label agree with the count: a count of 1 gives Document, while 3 gives
        ' Documents.
        If Me.TextBox1.Text = 1 Then
            Me.TextBox2.Text = "Document"
        Else
            Me.TextBox2.Text = "Documents"
        End If
    End Sub

    Private Sub gh2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles gh2.Format

        If bGroup = True Then
            gh2.Visible = True

        Else
            gh2.Visible = False
        End If

    End Sub

   
    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        lblDate.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
        lblCriteria.Text = CriteriaString
        lblCounty.Text = GetOption("county_name") & " " & GetOption("Office_name")
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & TxtPage.Text & " of " & txtPageCount.Text
    End Sub
    Public Sub  New()
        MyBase.New()
        'This call is required by the ActiveReports designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub rptReturnDocs_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub

  
End Class
