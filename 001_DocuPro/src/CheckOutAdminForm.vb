''' <summary>
''' Document check-out administration (Tools, right checkin_admin): lists the documents checked out
''' now (not checked in and not expired: document number, the holder's name, when it expires) and
''' checks in the selected ones, whoever holds them, by removing their DocumentCheckout rows as
''' modMain.CheckInDoc does for the holder's own.
''' The designer half also inherits Form; partial parts must name the same base.
''' </summary>
Friend Class CheckOutAdminForm
    Inherits Form

    Public Sub New()
        InitializeComponent()
        ActiveCheckoutListView.MultiSelect = True
    End Sub

    Private Sub CheckOutAdminForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadCheckouts()
    End Sub

    ''' <summary>Fills the list; each item's Tag is its CheckoutID.</summary>
    Private Sub LoadCheckouts()
        ActiveCheckoutListView.BeginUpdate()
        ActiveCheckoutListView.Items.Clear()
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            Dim sql As String = "SELECT DocumentCheckout.CheckoutID, DocumentCheckout.Expires, Documents.DocNumber, Users.FullName, Users.UserName " &
                "FROM (DocumentCheckout LEFT JOIN Documents ON DocumentCheckout.DocID = Documents.DocID) " &
                "LEFT JOIN Users ON DocumentCheckout.UserID = Users.UserID " &
                "WHERE (DocumentCheckout.CheckedIn = 0 OR DocumentCheckout.CheckedIn IS NULL) AND DocumentCheckout.Expires > ? " &
                "ORDER BY Documents.DocNumber"
            Using cmd As New OleDb.OleDbCommand(sql, cn)
                cmd.Parameters.AddWithValue("@Now", Now)
                Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
                    While rd.Read
                        Dim userName As String = rd("FullName") & ""
                        If userName.Trim = "" Then userName = rd("UserName") & ""
                        Dim item As New ListViewItem(CStr(rd("DocNumber") & ""))
                        item.SubItems.Add(userName)
                        item.SubItems.Add(If(IsDBNull(rd("Expires")), "", CDate(rd("Expires")).ToString("g")))
                        item.Tag = CInt(rd("CheckoutID"))
                        ActiveCheckoutListView.Items.Add(item)
                    End While
                End Using
            End Using
        End Using
        ActiveCheckoutListView.EndUpdate()
        CheckInButton.Enabled = False
    End Sub

    Private Sub ActiveCheckoutListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ActiveCheckoutListView.SelectedIndexChanged
        CheckInButton.Enabled = ActiveCheckoutListView.SelectedItems.Count > 0
    End Sub

    Private Sub CheckInButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckInButton.Click
        Dim count As Integer = CheckIn(ActiveCheckoutListView.SelectedItems.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag)).ToList)
        ResultsLabel.Text = count & If(count = 1, " item was", " items were") & " checked-in."
        ResultsLabel.Visible = True
        LoadCheckouts()
    End Sub

    ''' <summary>Removes the given check-outs; returns how many were removed.</summary>
    Friend Shared Function CheckIn(ByVal checkoutIds As IEnumerable(Of Integer)) As Integer
        Dim count As Integer = 0
        Using cn As New OleDb.OleDbConnection(DBConStr)
            cn.Open()
            For Each id As Integer In checkoutIds
                Using cmd As New OleDb.OleDbCommand("DELETE FROM DocumentCheckout WHERE CheckoutID = ?", cn)
                    cmd.Parameters.AddWithValue("@CheckoutID", id)
                    count += cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return count
    End Function
End Class
