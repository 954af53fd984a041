''' <summary>
''' The report preview window: arView shows the pages of a report's Document (callers run the
''' report and set arView.Document). The viewer's toolbar prints; Save as PDF writes the pages to a
''' file. A preview opened from a report form (New frmPreview(form)) shows that form again when it
''' closes, since the report forms hide themselves while their preview is open.
''' </summary>
Public Class frmPreview

    Private ReadOnly _reportForm As Form

    Public Sub New()
        InitializeComponent()
        arView.Toolbar.Items.Add(New ToolStripSeparator)
        arView.Toolbar.Items.Add("Save as PDF", Nothing, AddressOf SaveAsPdf)
    End Sub

    ''' <summary>A preview of a report built by reportForm.</summary>
    Public Sub New(ByVal reportForm As Form)
        Me.New()
        _reportForm = reportForm
    End Sub

    ''' <summary>Prints the document, with the print dialog first.</summary>
    Public Sub PrintDocument()
        If arView.Document IsNot Nothing Then arView.Document.Print(True, True)
    End Sub

    ''' <summary>Writes the document's pages to a PDF file.</summary>
    Public Sub ExportPdf(ByVal fileName As String)
        Dim pdf As New DataDynamics.ActiveReports.Export.Pdf.PdfExport
        pdf.Options.Title = Me.Text
        pdf.Options.Application = "Document Pro"
        Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
            pdf.Export(arView.Document, fs)
        End Using
    End Sub

    Private Sub SaveAsPdf(ByVal sender As Object, ByVal e As EventArgs)
        If arView.Document Is Nothing OrElse arView.Document.Pages.Count = 0 Then
            MessageBox.Show("There is nothing to save.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim name As String = Me.Text.Replace(" Preview", "")
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Using dlg As New SaveFileDialog With {.FileName = name & ".pdf", .DefaultExt = "pdf", .Filter = "PDF files (*.pdf)|*.pdf|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                Me.Cursor = Cursors.WaitCursor
                ExportPdf(dlg.FileName)
            Catch ex As Exception
                MessageBox.Show("The report could not be saved: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End Using
    End Sub

    Private Sub frmPreview_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If _reportForm IsNot Nothing AndAlso Not _reportForm.IsDisposed AndAlso Not _reportForm.Visible Then
            _reportForm.Show()
            _reportForm.Activate()
        End If
    End Sub

End Class
