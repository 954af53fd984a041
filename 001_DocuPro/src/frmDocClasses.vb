' Picks the classes of the open document (the owner frmDocument's colClasses of ClassInfo).
Imports System.Data.OleDb

Public Class frmDocClasses
    Inherits Form

    ''' <summary>
    ''' Each item is a NameValuePair holding ClassName as Name and ClassID, a Long, as Value; OK
    ''' reads both back.
    ''' </summary>
    Friend WithEvents lstClasses As New CheckedListBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Text = "Document Classes"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ClientSize = New Size(300, 330)
        lstClasses.SetBounds(8, 8, 284, 282)
        lstClasses.CheckOnClick = True
        btnOK.SetBounds(136, 298, 75, 25) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(217, 298, 75, 25) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Controls.AddRange({lstClasses, btnOK, btnCancel})
        AcceptButton = btnOK : CancelButton = btnCancel
    End Sub

    Private ReadOnly Property Doc As frmDocument
        Get
            ' With no frmDocument as owner, the list loads with nothing checked and OK changes
            ' nothing.
            Return TryCast(Owner, frmDocument)
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' These are the IDs of the classes already on the document, used to check their items as
        ' the list fills.
        Dim chosen As New List(Of Long)
        If Doc IsNot Nothing Then
            For Each ci As ClassInfo In Doc.colClasses
                chosen.Add(ci.ClassID)
            Next
        End If
        Using con As New OleDbConnection(DBConStr)
            con.Open()
            Using cmd As New OleDbCommand("SELECT ClassID, ClassName FROM Classes ORDER BY ClassName", con)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    While dr.Read
                        Dim i As Integer = lstClasses.Items.Add(New NameValuePair(dr("ClassName") & "", CLng(dr("ClassID"))))
                        If chosen.Contains(CLng(dr("ClassID"))) Then lstClasses.SetItemChecked(i, True)
                    End While
                End Using
            End Using
        End Using
        lstClasses.DisplayMember = "Name"
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Doc Is Nothing Then Exit Sub
        ' The document's class list is rebuilt from the checked items, so unchecking a class
        ' removes it. The button's DialogResult then closes the dialog with OK.
        Doc.colClasses.Clear()
        For Each item As NameValuePair In lstClasses.CheckedItems
            Doc.colClasses.Add(New ClassInfo With {.ClassID = CLng(item.Value), .ClassName = item.Name})
        Next
        ' The document is marked changed even when the same classes were kept.
        Doc.bDirty = True
    End Sub
End Class
