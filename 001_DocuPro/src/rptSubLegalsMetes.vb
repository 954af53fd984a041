' Shows or hides the custom, notes and legal controls of each detail section, reading its row from
' the data source's Legals table by a counter. Each Format call takes the next row, so rows and
' sections are matched by order.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class rptSubLegalsMetes

  ''' <summary>
  ''' Index of the next Legals row; starts at zero and is only incremented.
  ''' </summary>
  Private mRow As Integer

  Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
    ' If sections outnumber rows, nothing changes and the counter stops.
    If CType(Me.DataSource, DataSet).Tables("Legals").Rows.Count > mRow Then
      Dim drLegals As DataRow = CType(Me.DataSource, DataSet).Tables("Legals").Rows(mRow)
      ' Concatenating with & turns DBNull into empty text, so four null or empty fields hide all
      ' custom and notes controls.
      If drLegals("Custom1") & drLegals("Custom2") & drLegals("Custom3") & drLegals("Notes") & "" = "" Then
        Me.lblCustom1.Visible = False
        Me.txtCustom1.Visible = False
        Me.lblCustom2.Visible = False
        Me.txtCustom2.Visible = False
        Me.lblCustom3.Visible = False
        Me.txtCustom3.Visible = False
        Me.lblNotes.Visible = False
        Me.txtNotes.Visible = False
      Else
        ' A custom field shows only when its option is yes and its value is non-empty.
        If GetOption("show_custom1") = "yes" And drLegals("Custom1") & "" <> "" Then
          lblCustom1.Visible = True
          txtCustom1.Visible = True
          lblCustom1.Text = GetOption("legal_custom1_label")
        Else
          lblCustom1.Visible = False
          txtCustom1.Visible = False
        End If

        If GetOption("show_custom2") = "yes" And drLegals("Custom2") & "" <> "" Then
          lblCustom2.Visible = True
          txtCustom2.Visible = True
          lblCustom2.Text = GetOption("legal_custom2_label")
        Else
          lblCustom2.Visible = False
          txtCustom2.Visible = False
        End If

        If GetOption("show_custom3") = "yes" And drLegals("Custom3") & "" <> "" Then
          lblCustom3.Visible = True
          txtCustom3.Visible = True
          lblCustom3.Text = GetOption("legal_custom3_label")
        Else
          lblCustom3.Visible = False
          txtCustom3.Visible = False
        End If

        If drLegals("Notes") & "" <> "" Then
          lblNotes.Visible = True
          txtNotes.Visible = True
        Else
          lblNotes.Visible = False
          txtNotes.Visible = False
        End If
      End If

      ' The legal text is checked whatever the custom fields hold.
      If drLegals("Legal") & "" <> "" Then
        lblLegal.Visible = True
        txtLegal.Visible = True
      Else
        txtLegal.Visible = False
        lblLegal.Visible = False
      End If

      mRow = mRow + 1
    End If

  End Sub

End Class
