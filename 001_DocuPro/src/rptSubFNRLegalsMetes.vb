''' <summary>
''' Lays out one detail section per row of a DataRow array used as the data source, toggling the
''' custom-field and notes controls for each row. Detail1_Format reads the row at mRow, decides
''' visibility, then advances mRow. The three Set methods only change label captions, while Format
''' alone decides visibility.
''' </summary>
Public Class rptSubFNRLegalsMetes

    ''' <summary>
    ''' Index of the next row to format; it starts at 0 and rises by one per Format call that finds
    ''' a row.
    ''' </summary>
    Private mRow As Integer

    Private Sub Detail1_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.AfterPrint
        If CType(DataSource, DataRow()).Length > mRow Then Dim LegalsRow As DataRow = CType(DataSource, DataRow())(mRow)
    End Sub

    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim HideNotes As Boolean = True
        ' Once mRow reaches the array length, formatting changes nothing.
        If CType(DataSource, DataRow()).Length > mRow Then
            Dim LegalsRow As DataRow = CType(DataSource, DataRow())(mRow)
            ' Despite its name, HideNotes ends False when Notes is empty, which hides the notes
            ' controls further down.
            If LegalsRow("Notes") & "" = "" Then HideNotes = False
            ' The joined text is empty only when all three custom values are empty, so every
            ' custom control is hidden in one step.
            If LegalsRow("Custom1") & LegalsRow("Custom2") & LegalsRow("Custom3") & "" = "" Then
                lblCust1.Visible = False
                txtCust1.Visible = False
                lblCust2.Visible = False
                txtCust2.Visible = False
                lblCust3.Visible = False
                txtCust3.Visible = False
            Else
                ' A field shows only when its option returns "yes" and its own value is non-empty.
                If GetOption("show_custom1") = "yes" And (LegalsRow("Custom1") & "" <> "") Then
                    lblCust1.Visible = True
                    txtCust1.Visible = True
                Else
                    lblCust1.Visible = False
                    txtCust1.Visible = False
                End If

                If GetOption("show_custom2") = "yes" And (LegalsRow("Custom2") & "" <> "") Then
                    lblCust2.Visible = True
                    txtCust2.Visible = True
                Else
                    lblCust2.Visible = False
                    txtCust2.Visible = False
                End If

                If GetOption("show_custom3") = "yes" And (LegalsRow("Custom3") & "" <> "") Then
                    lblCust3.Visible = True
                    txtCust3.Visible = True
                Else
                    lblCust3.Visible = False
                    txtCust3.Visible = False
                End If
            End If
            If HideNotes = False Then
                lblNotes.Visible = False
                txtNotes.Visible = False
            Else
                lblNotes.Visible = True
                txtNotes.Visible = True
            End If
            ' Advancing here moves the next Format call to the next row.
            mRow += 1
        End If
    End Sub
    Public Sub SetCustom1Label(ByVal Label As String)
        lblCust1.Text = Label
    End Sub
    Public Sub SetCustom2Label(ByVal Label As String)
        lblCust2.Text = Label
    End Sub
    Public Sub SetCustom3Label(ByVal Label As String)
        lblCust3.Text = Label
    End Sub

End Class
