Imports System.IO

''' <summary>
''' Manage ▸ Import TRS (shown while Shift is held): fills the TRS table that the document's legal
''' grid checks entries against from a text file, one "township, range, section" a line written
''' as in the legal grid (a fraction after a dot, the direction last: 152N, 12.5S, 67W). Sections
''' already in the table (same numbers and fractions, as the legal grid matches them) are skipped.
''' </summary>
Public Class frmImportTRS

    ''' <summary>"12.5N" → ("12", "5", "N"): the whole number, the fraction's digits, the direction letters.</summary>
    Public Shared Function SplitTRSPart(value As String) As String()
        Dim s As String = value.Trim.ToUpper
        Dim dir As String = ""
        Do While s.Length > 0 AndAlso Char.IsLetter(s(s.Length - 1))
            dir = s(s.Length - 1) & dir
            s = s.Substring(0, s.Length - 1)
        Loop
        Dim frac As String = ""
        If s.Contains(".") Then
            frac = New String(s.Substring(s.IndexOf(".") + 1).Where(Function(c) Char.IsDigit(c)).ToArray)
            s = s.Substring(0, s.IndexOf("."))
        End If
        Return {CStr(Val(s)), frac, dir}
    End Function

    ''' <summary>Adds the file's sections that the TRS table lacks; returns (added, skipped, unreadable lines).</summary>
    Public Shared Function ImportFile(path As String) As Integer()
        Dim added, skipped, bad As Integer
        For Each line As String In File.ReadAllLines(path)
            If line.Trim = "" Then Continue For
            Dim parts() As String = line.Split({","c, ControlChars.Tab, ";"c})
            If parts.Length < 3 OrElse Val(parts(0)) = 0 OrElse Val(parts(1)) = 0 OrElse Val(parts(2)) = 0 Then
                bad += 1
                Continue For
            End If
            Dim twp() As String = SplitTRSPart(parts(0))
            Dim rge() As String = SplitTRSPart(parts(1))
            Dim sec As String = CStr(Val(parts(2)))
            Dim existing As Object = AdminDb.Scalar("SELECT COUNT(*) FROM TRS WHERE [Township] = ? AND TwpFrac = ? AND [Range] = ? AND RgeFrac = ? AND [Section] = ?",
                                                    twp(0), twp(1), rge(0), rge(1), sec)
            If Val(existing & "") > 0 Then
                skipped += 1
            Else
                AdminDb.Execute("INSERT INTO TRS ([Township], [TwpFrac], [TwpDir], [Range], [RgeFrac], [RgeDir], [Section]) VALUES (?, ?, ?, ?, ?, ?, ?)",
                                twp(0), twp(1), twp(2), rge(0), rge(1), rge(2), sec)
                added += 1
            End If
        Next
        Return {added, skipped, bad}
    End Function

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using dlg As New OpenFileDialog With {.Filter = "Text files (*.txt;*.csv)|*.txt;*.csv|All files (*.*)|*.*"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show("Choose the file to import.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim counts() As Integer = ImportFile(txtFile.Text)
            lblResult.Text = String.Format("{0} sections added, {1} already listed, {2} lines not read.", counts(0), counts(1), counts(2))
        Catch ex As Exception
            lblResult.Text = "The import stopped: " & ex.Message
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
