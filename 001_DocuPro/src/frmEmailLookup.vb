' Lets the user pick one customer e-mail address and returns it through SelectedAddress. Load
' fills a two-column list view with name and address. It reads these from Customers through
' ServerDataDC, skipping empty addresses, and selects the first row. Select is enabled only while
' exactly one row is selected. Clicking it copies that row's address and closes with OK.
Imports System.Windows.Forms

Public Class frmEmailLookup
    ''' <summary>
    ''' Stays Nothing unless the user closes the form with Select.
    ''' </summary>
    Private _selectedAddress As String
    Public ReadOnly Property SelectedAddress() As String
        Get
            Return _selectedAddress
        End Get
    End Property
    Private Sub frmEmailLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadAddresses()
    End Sub

    Public Sub LoadAddresses()

        Dim db As New ServerDataDC
        ' The For Each loop below runs this query.
        Dim oAddresses = From c In db.Customers Where c.EMail <> "" Order By c.Name
        lvwAddresses.BeginUpdate()
        lvwAddresses.Items.Clear()
        For Each oCustomer As Customer In oAddresses

            Dim objItem As New ListViewItem(oCustomer.Name)
            objItem.SubItems.Add(oCustomer.EMail)
            lvwAddresses.Items.Add(objItem)

        Next
        lvwAddresses.EndUpdate()
        ' With no rows, Select stays disabled, since the selection handler can never see one
        ' selected item.
        If lvwAddresses.Items.Count > 0 Then
            lvwAddresses.SelectedIndices.Clear()
            lvwAddresses.SelectedIndices.Add(0)
        Else
            btnSelect.Enabled = False
        End If
    End Sub
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' SubItems(1) is the address column; index 0 holds the customer name.
        _selectedAddress = lvwAddresses.SelectedItems(0).SubItems(1).Text
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub lvwAddresses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAddresses.SelectedIndexChanged
        If lvwAddresses.SelectedItems.Count = 1 Then
            btnSelect.Enabled = True
        Else
            btnSelect.Enabled = False
        End If
    End Sub


End Class
