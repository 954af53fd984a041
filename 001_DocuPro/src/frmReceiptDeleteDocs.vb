''' <summary>
''' A dialog that lists the documents passed in Docs as checked items and lets the user change which
''' are checked; on closing, the checked ones are written to DocsToDelete. The caller sets Docs, and
''' sInstrument when the change_instrument option is "yes", before showing the form, and reads
''' DocsToDelete afterwards. That option only switches the wording between reclassifying and
''' deleting. A user close is blocked unless OK was clicked.
''' </summary>
Public Class frmReceiptDeleteDocs

    ''' <summary>
    ''' Each pair's Name becomes the item text and its Value becomes the item tag.
    ''' </summary>
    Friend Docs As Collection
    Friend DocsToDelete As Collection
    ''' <summary>
    ''' Set only by OK, so that FormClosing lets that close go through.
    ''' </summary>
    Dim bClosing As Boolean = False
    Public sInstrument As String

    Private Sub frmReceiptDeleteDocs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Call ReturnDocs()
        ' ReturnDocs runs on every close attempt. A user-initiated close without OK is cancelled,
        ' while other close reasons proceed.
        If e.CloseReason = CloseReason.UserClosing And bClosing = False Then e.Cancel = True

    End Sub

    Private Sub frmReceiptDeleteDocs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Call LoadDocs()
        If GetOption("change_instrument") = "yes" Then
            Label1.Text = "Which documents would you like to remove indexing information for and reclassify as " & sInstrument & "?"
            Me.Text = "Reclassify Documents"
        Else
            Label1.Text = "Which documents would you like to delete?"
            Me.Text = "Delete Documents"
        End If

    End Sub

    ''' <summary>
    ''' Every document starts checked, so by default all of them are selected.
    ''' </summary>
    Sub LoadDocs()

        Dim NVPair As NameValuePair
        Dim item As ListViewItem

        For Each NVPair In Docs
            item = New ListViewItem
            item.Text = NVPair.Name
            item.Tag = NVPair.Value
            item.Checked = True
            Me.lvDocs.Items.Add(item)
        Next

    End Sub

    Private Sub linkAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkAll.LinkClicked

        Dim item As ListViewItem

        For Each item In Me.lvDocs.Items
            item.Checked = True
        Next

    End Sub

    Private Sub linkNone_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkNone.LinkClicked

        Dim item As ListViewItem

        For Each item In Me.lvDocs.Items
            item.Checked = False
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        bClosing = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a new collection on each call, replacing DocsToDelete. It is empty if nothing is
    ''' checked, and each tag is turned back into a string.
    ''' </summary>
    Sub ReturnDocs()
        'FIND CHECKED DOCS AND RETURN THEM
        Dim col As New Collection
        Dim item As ListViewItem
        Dim NVPair As NameValuePair

        For Each item In Me.lvDocs.CheckedItems
            NVPair = New NameValuePair(item.Text, CStr(item.Tag))
            col.Add(NVPair)
        Next item

        Me.DocsToDelete = col

    End Sub

End Class
