' "Copy Fields": copies chosen fields of another document (by its number) into the open document,
' through the owner frmDocument's CopyFromPrev.
Imports System.Data.OleDb

Public Class frmCopyDoc
    Inherits Form

    ''' <summary>
    ''' When not empty, this text replaces the "Vol/Cert" caption in the field list.
    ''' </summary>
    Public VolCertDisplay As String = ""
    ''' <summary>The open document's number (a document is not copied onto itself).</summary>
    Public sDocNumber As String = ""

    Friend WithEvents txtDocNumber As New TextBox
    Friend WithEvents lstFields As New CheckedListBox With {.CheckOnClick = True}
    Friend WithEvents chkAddresses As New CheckBox With {.Text = "Include party addresses", .Checked = True}
    Friend WithEvents chkExcludeDupes As New CheckBox With {.Text = "Skip duplicates"}
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    ''' <summary>
    ''' Fields and Captions are parallel arrays of 15 entries: checklist index i copies Fields(i)
    ''' under Captions(i), so both must keep the same order and length.
    ''' </summary>
    Private Shared ReadOnly Fields As DocCopyUtil.DocFieldEnum() = {
        DocCopyUtil.DocFieldEnum.Instrument, DocCopyUtil.DocFieldEnum.Grantors, DocCopyUtil.DocFieldEnum.Grantees,
        DocCopyUtil.DocFieldEnum.Consideration, DocCopyUtil.DocFieldEnum.Description, DocCopyUtil.DocFieldEnum.DocumentDate,
        DocCopyUtil.DocFieldEnum.Notes, DocCopyUtil.DocFieldEnum.ReceivedFrom, DocCopyUtil.DocFieldEnum.ReturnTo,
        DocCopyUtil.DocFieldEnum.Volume, DocCopyUtil.DocFieldEnum.VolCert, DocCopyUtil.DocFieldEnum.Legals,
        DocCopyUtil.DocFieldEnum.ParcelNumbers, DocCopyUtil.DocFieldEnum.Collateral, DocCopyUtil.DocFieldEnum.Relating}
    Private Shared ReadOnly Captions As String() = {"Instrument", "Grantors", "Grantees", "Consideration", "Description", "Document date",
        "Notes", "Received from", "Return to", "Book", "Vol/Cert", "Legals", "Parcel numbers", "Collateral", "Related documents"}

    Public Sub New()
        Text = "Copy Fields"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(300, 380)
        Dim lbl As New Label With {.Text = "Copy from document #:"}
        lbl.SetBounds(8, 11, 130, 18)
        txtDocNumber.SetBounds(140, 8, 152, 20)
        lstFields.SetBounds(8, 36, 284, 260)
        chkAddresses.SetBounds(8, 300, 284, 20)
        chkExcludeDupes.SetBounds(8, 322, 284, 20)
        btnOK.SetBounds(136, 348, 75, 25) : btnOK.Text = "Copy"
        btnCancel.SetBounds(217, 348, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({lbl, txtDocNumber, lstFields, chkAddresses, chkExcludeDupes, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Items are added in Captions order, so each list index matches the same index in Fields.
        For i As Integer = 0 To Captions.Length - 1
            lstFields.Items.Add(If(Fields(i) = DocCopyUtil.DocFieldEnum.VolCert AndAlso VolCertDisplay <> "", VolCertDisplay, Captions(i)))
        Next
    End Sub

    ''' <summary>The DocID of a document number, or 0.</summary>
    Friend Shared Function FindDocID(ByVal docNumber As String) As Integer
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT DocID FROM Documents WHERE DocNumber = ?", con)
                cmd.Parameters.AddWithValue("@DocNumber", docNumber)
                ' A number with no matching document yields Nothing, which Val turns into 0.
                Return CInt(Val(cmd.ExecuteScalar & ""))
            End Using
        End Using
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim number As String = txtDocNumber.Text.Trim
        ' An empty number or the open document's own number (compared trimmed, e.g. "123 " and
        ' "123") short-circuits to 0, so it reports "not found" without a query.
        Dim docId As Integer = If(number = "" OrElse number = sDocNumber.Trim, 0, FindDocID(number))
        If docId = 0 Then
            MessageBox.Show("Document not found.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim doc As frmDocument = TryCast(Owner, frmDocument)
        ' Without a frmDocument owner nothing is copied and the dialog stays open.
        If doc Is Nothing Then Exit Sub
        ' Set before the loop so every CopyFromPrev call sees the same duplicate choice.
        doc.bExcludeDupesOnCopy = chkExcludeDupes.Checked
        ' Checked items are copied in list order, each from the same source DocID with the same
        ' address choice.
        For Each i As Integer In lstFields.CheckedIndices
            doc.CopyFromPrev(Fields(i), docId, chkAddresses.Checked)
        Next
        ' The document is marked changed even when no field was checked.
        doc.bDirty = True
        DialogResult = DialogResult.OK
    End Sub
End Class
