' Adds or edits one related document of the document window's Relating tab: by document number
' or by book and page (and vol/cert). On OK the document is looked up to fill DocID and its
' primary instrument; "Add Another" (Retry) keeps the caller's dialog loop going.
Imports System.Data.OleDb

Public Class frmRelatedDoc
    Inherits Form

    Public bEditMode As Boolean
    Public iSort As Long
    ''' <summary>
    ''' SourceDocNumber is what LookUp compares against to refuse a self-relation. SourceDocVolCert
    ''' fills the vol/cert box in edit mode, and VolCertDisplay, when set, renames the vol/cert
    ''' label.
    ''' </summary>
    Public Property SourceDocNumber As String = ""
    Public Property SourceDocBook As String = ""
    Public Property SourceDocPage As String = ""
    Public Property SourceDocVolCert As String = ""
    Public Property VolCertDisplay As String = ""
    ''' <summary>
    ''' Results of LookUp; DocID stays 0 and InstrumentName empty when no document matched.
    ''' </summary>
    Public Property DocID As Long
    Public Property InstrumentName As String = ""

    Friend WithEvents txtDocNumber As New TextBox
    Friend WithEvents txtBook As New TextBox
    Friend WithEvents txtPage As New TextBox
    Friend WithEvents txtVolCert As New TextBox
    Friend WithEvents lblVolCert As New Label
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnAnother As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Text = "Related Document"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(330, 150)
        ' Rows are 26 pixels apart starting at y 8, so Document #, Book and Page sit at 8, 34 and
        ' 60, and Vol/Cert at 86, above the buttons at 116.
        Dim y As Integer = 8
        For Each pair In {New KeyValuePair(Of String, TextBox)("Document #:", txtDocNumber), New KeyValuePair(Of String, TextBox)("Book:", txtBook),
                          New KeyValuePair(Of String, TextBox)("Page:", txtPage)}
            Dim lbl As New Label With {.Text = pair.Key}
            lbl.SetBounds(8, y + 3, 80, 18)
            pair.Value.SetBounds(90, y, 230, 20)
            Controls.Add(lbl) : Controls.Add(pair.Value)
            y += 26
        Next
        lblVolCert.SetBounds(8, y + 3, 80, 18) : lblVolCert.Text = "Vol/Cert:"
        txtVolCert.SetBounds(90, y, 230, 20)
        Controls.Add(lblVolCert) : Controls.Add(txtVolCert)
        btnOK.SetBounds(84, 116, 75, 25) : btnOK.Text = "OK"
        btnAnother.SetBounds(165, 116, 75, 25) : btnAnother.Text = "Add Another"
        btnCancel.SetBounds(246, 116, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({btnOK, btnAnother, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' The getters trim, so LookUp compares and queries trimmed text; the setters turn Nothing into
    ''' an empty string.
    ''' </summary>
    Public Property DocumentNumber As String
        Get
            Return txtDocNumber.Text.Trim
        End Get
        Set(ByVal value As String)
            txtDocNumber.Text = value & ""
        End Set
    End Property

    Public Property DocumentBook As String
        Get
            Return txtBook.Text.Trim
        End Get
        Set(ByVal value As String)
            txtBook.Text = value & ""
        End Set
    End Property

    Public Property DocumentPage As String
        Get
            Return txtPage.Text.Trim
        End Get
        Set(ByVal value As String)
            txtPage.Text = value & ""
        End Set
    End Property

    Public Property DocumentVolCert As String
        Get
            Return txtVolCert.Text.Trim
        End Get
        Set(ByVal value As String)
            txtVolCert.Text = value & ""
        End Set
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If VolCertDisplay <> "" Then lblVolCert.Text = VolCertDisplay & ":"
        ' Editing one entry hides Add Another, so an edit can end only with OK or Cancel.
        If bEditMode Then
            txtVolCert.Text = SourceDocVolCert
            btnAnother.Visible = False
        End If
        txtDocNumber.Focus()
    End Sub

    ''' <summary>
    ''' Finds the related document by number, or else by book and page, and reads its DocID,
    ''' book, page and primary instrument. Returns False (and says so) when the entry would relate
    ''' the document to itself or nothing was entered.
    ''' </summary>
    Friend Function LookUp() As Boolean
        ' Either a number or both book and page must be given; a book without a page is refused.
        If DocumentNumber = "" AndAlso (DocumentBook = "" OrElse DocumentPage = "") Then
            MessageBox.Show("Enter a document number, or a book and page.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Only the number is compared with the source document, trimmed on both sides.
        If DocumentNumber <> "" AndAlso DocumentNumber = SourceDocNumber.Trim Then
            MessageBox.Show("A document cannot be related to itself.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Reset first, so a search that finds nothing still returns True but leaves DocID 0 and
        ' InstrumentName empty for the caller to check.
        DocID = 0
        InstrumentName = ""
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand With {.Connection = con}
                ' The left joins keep a document with no primary instrument; its book, page,
                ' vol/cert and instrument name then come back empty.
                Dim sql As String = "SELECT Documents.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, DocInstruments.VolCert, Instruments.Name FROM Documents" &
                    " LEFT JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1" &
                    " LEFT JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID WHERE "
                If DocumentNumber <> "" Then
                    cmd.CommandText = sql & "Documents.DocNumber = ?"
                    ' OleDb binds each ? by position; the parameter names are only labels.
                    cmd.Parameters.AddWithValue("@DocNumber", DocumentNumber)
                Else
                    ' Book and page are matched against the primary instrument row only, because
                    ' the join is limited to IsPrimary = 1.
                    cmd.CommandText = sql & "DocInstruments.Book = ? AND DocInstruments.Page = ?"
                    cmd.Parameters.AddWithValue("@Book", DocumentBook)
                    cmd.Parameters.AddWithValue("@Page", DocumentPage)
                End If
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    ' Only the first matching row is read. The number is taken from the database,
                    ' while book, page and vol/cert fill only the boxes the user left blank.
                    If dr.Read Then
                        DocID = CLng(dr("DocID"))
                        InstrumentName = dr("Name") & ""
                        DocumentNumber = dr("DocNumber") & ""
                        If DocumentBook = "" Then DocumentBook = dr("Book") & ""
                        If DocumentPage = "" Then DocumentPage = dr("Page") & ""
                        If DocumentVolCert = "" Then DocumentVolCert = dr("VolCert") & ""
                    End If
                End Using
            End Using
        End Using
        Return True
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Setting DialogResult closes the modal dialog; a failed LookUp leaves it open for
        ' correction.
        If LookUp() Then DialogResult = DialogResult.OK
    End Sub

    Private Sub btnAnother_Click(sender As Object, e As EventArgs) Handles btnAnother.Click
        ' Retry closes the dialog with the looked-up entry and tells the caller to open it again
        ' for another.
        If LookUp() Then DialogResult = DialogResult.Retry
    End Sub
End Class
