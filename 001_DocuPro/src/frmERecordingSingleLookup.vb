''' <summary>
''' A dialog around the ERecordingSingleLookupValue1 control. When AddMode is set, Load marks the
''' entry active and fills the next sort value. OK validates the control and adds the entry through
''' AddRejectionReason before closing. Invalid input keeps the dialog open with focus on the name
''' box.
''' </summary>
Public Class frmERecordingSingleLookup

    ''' <summary>
    ''' Set this before the form is shown, because Load reads it only once, when the form opens.
    ''' </summary>
    Private _addMode As Boolean
    Public Property AddMode() As Boolean
        Get
            Return _addMode
        End Get
        Set(ByVal value As Boolean)
            _addMode = value
        End Set
    End Property
    Private _id As Integer
    Public Property ID() As Integer
        Get
            Return _id
        End Get
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub frmERecordingSingleLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Outside add mode, Load leaves the control's fields exactly as the designer or caller set
        ' them.
        If _addMode Then
            ERecordingSingleLookupValue1.chkIsActive.Checked = True
            ERecordingSingleLookupValue1.txtSort.Text = ERecordingSingleLookupValue1.GetNextSort()
        End If


    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' When AddMode is False, this handler does nothing.
        If _addMode Then
            If ERecordingSingleLookupValue1.IsValid Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                ERecordingSingleLookupValue1.AddRejectionReason()
                Me.Close()
            Else
                ' Setting None stops the form from closing with a result, so the user can correct
                ' the name.
                Me.DialogResult = Windows.Forms.DialogResult.None
                ERecordingSingleLookupValue1.txtName.Focus()
            End If

        End If
    End Sub
End Class
