' Picks the secondary instruments of the open document (the owner frmDocument's colInstruments,
' keyed "ID" & InstrumentID as LoadDocInstruments keys them). The primary instrument is chosen in
' the window's own instrument list.
Imports System.Data.OleDb

Public Class frmMoreInstruments
    Inherits Form

    Friend WithEvents lstInstruments As New CheckedListBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Text = "More Instruments"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(300, 330)
        lstInstruments.SetBounds(8, 8, 284, 282)
        lstInstruments.CheckOnClick = True
        btnOK.SetBounds(136, 298, 75, 25) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(217, 298, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({lstInstruments, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    ''' <summary>
    ''' Returns Nothing when the owner is not a frmDocument. Then nothing is pre-checked, and OK
    ''' writes nothing back.
    ''' </summary>
    Private ReadOnly Property Doc As frmDocument
        Get
            Return TryCast(Owner, frmDocument)
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Appending "" turns a null SelectedValue into text, and Val of empty text gives 0. With
        ' no primary selected, only a row with InstrumentID 0 is left out.
        Dim primaryID As Long = If(Doc Is Nothing, 0, CLng(Val(Doc.cboInstrument.SelectedValue & "")))
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT InstrumentID, Name FROM Instruments WHERE Active = 1 ORDER BY Name", con)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        Dim id As Long = CLng(dr("InstrumentID"))
                        ' The primary instrument is skipped so that it cannot also be picked as a
                        ' secondary one.
                        If id = primaryID Then Continue While
                        Dim i As Integer = lstInstruments.Items.Add(New NameValuePair(dr("Name") & "", id))
                        ' An item is checked when the document already holds its "ID" key, so
                        ' reopening the dialog shows the current selection.
                        If Doc IsNot Nothing AndAlso Doc.colInstruments.Contains("ID" & id) Then lstInstruments.SetItemChecked(i, True)
                    End While
                End Using
            End Using
        End Using
        lstInstruments.DisplayMember = "Name"
    End Sub

    ''' <summary>Writes the checked instruments back, keeping book and page of those already there.</summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Doc Is Nothing Then Exit Sub
        ' A new collection replaces the old one. Unchecked instruments, and any entry not shown in
        ' this list (inactive or primary), are dropped.
        Dim result As New Collection
        For Each item As NameValuePair In lstInstruments.CheckedItems
            Dim key As String = "ID" & item.Value
            Dim info As InstrumentInfo
            If Doc.colInstruments.Contains(key) Then
                info = Doc.colInstruments(key)
            Else
                info.Instrument = item.Name
                info.InstrumentID = CLng(item.Value)
                info.Book = "" : info.Page = "" : info.VolCert = ""
            End If
            ' Every entry written back is marked non-primary, including ones kept from the old
            ' collection.
            info.Primary = False
            result.Add(info, key)
        Next
        Doc.colInstruments = result
        ' The document is marked dirty on every OK, even when the checked set did not change.
        Doc.bDirty = True
    End Sub
End Class
