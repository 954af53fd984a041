' Formats each detail pass of a subreport bound to a DataRow array, reading one row per Format
' event through the running index mRow. Each row decides which custom-field and notes label/text
' pairs show, while the SetCustom methods set the custom captions.
Imports DataDynamics.ActiveReports

Public Class rptSubFNRLegalsLglSizeMetes

    ''' <summary>
    ''' Persists across Format events, so each detail pass reads the next row.
    ''' </summary>
    Dim mRow As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail1.Format

        ' Past the last row nothing changes, so controls keep their previous visibility.
        If CType(DataSource, DataRow()).Length > mRow Then
            Dim MyRow As DataRow = CType(DataSource, DataRow())(mRow)

            ' One concatenation test hides every custom pair only when all three fields are empty.
            If (MyRow("Custom1") & MyRow("Custom2") & MyRow("Custom3")) & "" = "" Then
                Me.lblCust1.Visible = False
                Me.txtCust1.Visible = False
                Me.lblCust2.Visible = False
                Me.txtCust2.Visible = False
                Me.lblCust3.Visible = False
                Me.txtCust3.Visible = False
            Else
                ' Shows only when the option is exactly "yes" and the field is non-empty.
                If GetOption("show_custom1") = "yes" And MyRow("Custom1") & "" <> "" Then
                    Me.lblCust1.Visible = True
                    Me.txtCust1.Visible = True
                Else
                    Me.lblCust1.Visible = False
                    Me.txtCust1.Visible = False
                End If

                If GetOption("show_custom2") = "yes" And MyRow("Custom2") & "" <> "" Then
                    Me.lblCust2.Visible = True
                    Me.txtCust2.Visible = True
                Else
                    Me.lblCust2.Visible = False
                    Me.txtCust2.Visible = False
                End If

                If GetOption("show_custom3") = "yes" And MyRow("Custom3") & "" <> "" Then
                    Me.lblCust3.Visible = True
                    Me.txtCust3.Visible = True
                Else
                    Me.lblCust3.Visible = False
                    Me.txtCust3.Visible = False
                End If
            End If

            ' Advancing after MyRow is captured keeps the Notes check on the current row.
            mRow = mRow + 1

            If MyRow("Notes") & "" = "" Then
                Me.lblNotes.Visible = False
                Me.txtNotes.Visible = False
            Else
                Me.lblNotes.Visible = True
                Me.txtNotes.Visible = True
            End If

        End If

    End Sub

    Public Sub SetCustom1Label(ByVal Label As String)
        Me.lblCust1.Text = Label
    End Sub

    Public Sub SetCustom2Label(ByVal Label As String)
        Me.lblCust2.Text = Label
    End Sub
    Public Sub SetCustom3Label(ByVal Label As String)
        Me.lblCust3.Text = Label
    End Sub
End Class
