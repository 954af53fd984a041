' Fills each detail section of a schedule report for one document, reading the document ID from
' txtDocID and running three rounds of queries over a single OleDb connection and command. Legal
' rows with Sort up to 4 are rendered through a placeholder template, then word-wrapped into a
' fixed block of 305 characters (five rows of 61). When the legals do not all fit, the block ends
' with an ellipsis and a continuation notice. It then shows the first assessor number and a short
' comma list of the others, with a notice when that list is cut. Labels, notice texts and the
' header come from GetOption, and bShowParties must be set before the report runs.
Imports System.Data.OleDb

Partial Public Class rptScheduleBx
    Inherits DataDynamics.ActiveReports.ActiveReport

    Friend WithEvents txtCounty As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label158 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label159 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtGrantor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtGrantee As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The document ID is read from this box's text with Val. Text such as "12abc" gives 12, and
    ''' non-numeric text gives 0.
    ''' </summary>
    Friend WithEvents txtDocID As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtJurisCode As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAssessorNumber As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Receives the comma-separated additional parcel numbers, which are capped by text length
    ''' rather than by count.
    ''' </summary>
    Friend WithEvents txtAssessorList As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtMoreAssessor As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Heading shown above the additional parcel list; it is blank when there are none.
    ''' </summary>
    Friend WithEvents txtAddAssessor As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Receives the wrapped legal block, whose rows are padded to 61 characters so each row fills
    ''' one line of the box.
    ''' </summary>
    Private WithEvents txtLegalsAll As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The caller sets this before the report runs. When it is False, the grantor and grantee
    ''' labels and boxes are hidden on every detail.
    ''' </summary>
    Public bShowParties As Boolean

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim cnn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader
        Dim temp1, temp2, temp3, tempLine, sLegal, temp As String
        Dim Legals As String = String.Empty
        Dim sAssessor As String
        Dim JurisCode As String = ""
        Dim AllLegals As New Collection
        Dim AddParcels As String = ""
        Dim LegalFormat As String
        Dim LegalLot As String
        Dim LegalBlock As String
        Dim LegalSub As String
        Dim LegalCity As String
        Dim LegalTwp As String
        Dim LegalRge As String
        Dim LegalSec As String
        Dim LegalLegal As String
        Dim LegalCustomLbl1 As String
        Dim LegalCustomLbl2 As String
        Dim LegalCustomLbl3 As String
        Dim LegalNotesLbl As String
        Dim svList As String = ""
        Dim bMoreThanTwenty As Boolean = False
        Dim bHasMore As Boolean = False

        ' Val never throws on bad text; it falls back to 0, which is then used as the ID in every
        ' query below.
        Dim iDocID As Integer = Val(txtDocID.Text)
        Dim iBXDefPref As Integer = GetOption("deed_class_bx")

        Try
        ' All queries share this connection and command, and the Finally block releases them even
        ' when a query fails.
        cnn.ConnectionString = DBConStr
        cnn.Open()
        cmd.Connection = cnn

        If bShowParties Then
            Label158.Visible = True
            txtGrantor.Visible = True
            Label159.Visible = True
            txtGrantee.Visible = True
        Else
            Label158.Visible = False
            txtGrantor.Visible = False
            Label159.Visible = False
            txtGrantee.Visible = False
        End If

        txtCounty.Text = GetOption("county_name") & " " & GetOption("office_name")

        ' The SQL is built by concatenating the Integer ID, so only digits enter the statement. A
        ' row with Sort 4 is fetched only to learn that more than three legals exist. The left
        ' joins keep legals that have no subdivision or city, and the jurisdiction is reached only
        ' through the subdivision.
        Dim strSQLLegal As String = "SELECT Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, " _
            & "Legals.Notes, Legals.Sort, Legals.Custom1, Legals.Custom2, Legals.Custom3, SubdivisionName, CityName, JurisdictionCode " _
                & "FROM Legals LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " _
                & "LEFT JOIN Cities ON Legals.CityID = Cities.CityID LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " _
                    & "WHERE Legals.DocID = " & iDocID & " AND Legals.Sort <= 4 " _
                        & "ORDER BY Sort"

        cmd.CommandText = SQLCompat(strSQLLegal)
        rs = cmd.ExecuteReader()
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String

        Dim CutLine As Integer
        Dim bDoneWithChild As Boolean
        Dim ii As Integer

        While rs.Read
            'format legal
            '[lot] [block] [sub] [city] [twp] [rge] [sec] [custom1] [custom2] [custom3] [notes]

            'New Formatting from options
            LegalFormat = GetOption("bxLegalFormat")

            ' Spaces are stripped from the template, so the only separators are the trailing
            ' spaces added after each non-empty part. With labels "Lot " and "Blk ", lot 5 and an
            ' empty block, "[lot] [block] [sub]" becomes "Lot 5 [sub]" with no doubled space.
            If Not (String.IsNullOrEmpty(LegalFormat)) Then
                LegalFormat = LegalFormat.Replace(" ", String.Empty)
            End If

            'LOT
            If rs.Item("Lot") & "" <> "" Then
                ' The label is joined to the value directly, so any gap must be part of the label:
                ' "Lot " gives "Lot 5", while "Lot" gives "Lot5".
                LegalLot = GetOption("bx_lbl_lot") & rs.Item("Lot")
            Else
                LegalLot = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[lot]", LegalLot & IIf(String.IsNullOrEmpty(LegalLot), String.Empty, " ")))
            'BLOCK
            If rs.Item("Block") & "" <> "" Then
                LegalBlock = GetOption("bx_lbl_block") & rs.Item("Block")
            Else
                LegalBlock = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[block]", LegalBlock & IIf(String.IsNullOrEmpty(LegalBlock), String.Empty, " ")))

            'SUBDIVISION
            If rs.Item("SubdivisionName") & "" <> "" Then
                LegalSub = GetOption("bx_lbl_sub") & rs.Item("SubdivisionName")
            Else
                LegalSub = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[sub]", LegalSub & IIf(String.IsNullOrEmpty(LegalSub), String.Empty, " ")))

            'CITY
            If rs.Item("CityName") & "" <> "" Then
                LegalCity = GetOption("bx_lbl_city") & rs.Item("CityName")
            Else
                LegalCity = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[city]", LegalCity & IIf(String.IsNullOrEmpty(LegalCity), String.Empty, " ")))

            'TWP
            If rs.Item("Twp") & "" <> "" Then
                LegalTwp = GetOption("bx_lbl_twp") & rs.Item("Twp")
            Else
                LegalTwp = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[twp]", LegalTwp & IIf(String.IsNullOrEmpty(LegalTwp), String.Empty, " ")))

            'RGE
            If rs.Item("rge") & "" <> "" Then
                LegalRge = GetOption("bx_lbl_rge") & rs.Item("Rge")
            Else
                LegalRge = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[rge]", LegalRge & IIf(String.IsNullOrEmpty(LegalRge), String.Empty, " ")))

            'SEC
            If rs.Item("Sec") & "" <> "" Then
                LegalSec = GetOption("bx_lbl_sec") & rs.Item("Sec")
            Else
                LegalSec = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[sec]", LegalSec & IIf(String.IsNullOrEmpty(LegalSec), String.Empty, " ")))

            'LEGAL
            If rs.Item("Legal") & "" <> "" Then
                LegalLegal = GetOption("bx_lbl_legal") & rs.Item("Legal")
            Else
                LegalLegal = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[legal]", LegalLegal & IIf(String.IsNullOrEmpty(LegalLegal), String.Empty, " ")))

            'CUSTOM1
            If rs.Item("Custom1") & "" <> "" Then
                LegalCustomLbl1 = GetOption("legal_custom1_label") & rs.Item("Custom1")
            Else
                LegalCustomLbl1 = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[custom1]", LegalCustomLbl1 & IIf(String.IsNullOrEmpty(LegalCustomLbl1), String.Empty, " ")))

            'CUSTOM2
            If rs.Item("Custom2") & "" <> "" Then
                LegalCustomLbl2 = GetOption("legal_custom2_label") & rs.Item("Custom2")
            Else
                LegalCustomLbl2 = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[custom2]", LegalCustomLbl2 & IIf(String.IsNullOrEmpty(LegalCustomLbl2), String.Empty, " ")))

            'CUSTOM3
            If rs.Item("Custom3") & "" <> "" Then
                LegalCustomLbl3 = GetOption("legal_custom3_label") & rs.Item("Custom3")
            Else
                LegalCustomLbl3 = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[custom3]", LegalCustomLbl3 & IIf(String.IsNullOrEmpty(LegalCustomLbl3), String.Empty, " ")))

            'NOTES
            If rs.Item("notes") & "" <> "" Then
                LegalNotesLbl = GetOption("bx_lbl_notes") & rs.Item("Notes")
            Else
                LegalNotesLbl = ""
            End If
            'Sets field orientation in the legal
            LegalFormat = Trim(LegalFormat.Replace("[notes]", LegalNotesLbl & IIf(String.IsNullOrEmpty(LegalNotesLbl), String.Empty, " ")))


            ' Each row is matched on its Sort value. Rows with any other Sort value are formatted
            ' and then discarded, and a later row with the same Sort overwrites an earlier one.
            If rs.Item("Sort") = 1 Then
                line1 = LegalFormat & ""
                JurisCode = rs.Item("JurisdictionCode") & ""
            ElseIf rs.Item("Sort") = 2 Then
                line2 = LegalFormat & ""
            ElseIf rs.Item("Sort") = 3 Then
                line3 = LegalFormat & ""
            ElseIf rs.Item("Sort") = 4 Then
                ' A fourth legal is never printed. Its presence only forces the continuation
                ' notice.
                bDoneWithChild = True
            End If
        End While
        rs.Close()
        ' The jurisdiction code comes from the Sort 1 row alone and is left empty when that row is
        ' missing.
        txtJurisCode.Text = JurisCode

        CutLine = 0

        Legals = String.Empty

        Dim strToAdd As Integer = 0
        Dim sLegalT As String = String.Empty
        ' 305 is five rows of 61 characters. Each legal either wraps into padded rows or is cut
        ' with "..." within this budget.
        Dim spaceAvailable As Integer = 305

        If Not String.IsNullOrEmpty(line1) Then

            strToAdd = line1.Length
            ' A legal that fits the remaining space is wrapped row by row. Otherwise its first
            ' spaceAvailable - 6 characters are cut back to a word boundary and marked with "...".
            If strToAdd <= spaceAvailable Then
                'there is enough room for this line
                sLegalT = line1
                ' The loop ends when the text is used up or the block reaches 305 characters, in
                ' which case strToAdd stays above zero.
                While Not (strToAdd = 0 Or Legals.Length >= 305)
                    If sLegalT.Length >= 61 Then
                        temp1 = sLegalT.Substring(0, 61)
                        temp2 = sLegalT.Substring(temp1.Length, sLegalT.Length - temp1.Length)
                        ' The row breaks at the last space within the first 61 characters. If that
                        ' chunk has no space, all 61 characters are taken as a hard break.
                        temp = temp1.Substring(0, IIf(temp1.LastIndexOf(" ") < 0, temp1.Length, temp1.LastIndexOf(" ")))
                        ' The word fragment after the break point is trimmed and put back in front
                        ' of the rest. Example: for 100 characters with the last space at index
                        ' 55, the row takes 55 characters plus 6 pad, and 45 characters remain.
                        temp1 = Trim(temp1.Substring(temp.Length, temp1.Length - temp.Length)) & temp2
                        sLegalT = temp1 'chop off the beginning
                        temp = temp.PadRight(61, " ")
                        Legals += temp
                        strToAdd = sLegalT.Length
                    Else
                        ' Padding the final piece to 61 makes the next legal start on a fresh row.
                        Legals += sLegalT.PadRight(61, " ")
                        strToAdd = 0
                    End If
                End While
            Else
                'delete last chars, add elipses
                Dim suba As String = line1.Substring(0, spaceAvailable - 6) 'this should leave at least 3 open spaces for elipses
                ' Example: 299 characters are cut at their last space and "..." is appended. This
                ' text is not padded, so the block can end mid-row, and the flag adds the
                ' continuation notice.
                temp = suba.Substring(0, IIf(suba.LastIndexOf(" ") < 0, suba.Length, suba.LastIndexOf(" "))) & "..."
                Legals += temp
                bDoneWithChild = True
                strToAdd = 0
            End If

        End If

        CutLine = Legals.Length
        ' Example: after two full rows, 122 characters are used, leaving 183.
        spaceAvailable = (305 - CutLine) '305 characters hold 5 lines of 61 - find out how much room is left

        ' A legal is started only if at least one full 61-character row is free. When there is no
        ' room and a further legal exists, it is dropped and the notice is flagged.
        If (spaceAvailable >= 61) Then
            ' The second legal uses the same wrap-or-truncate steps as the first. It is started
            ' only if at least one full row remains.
            If Not String.IsNullOrEmpty(line2) Then
                strToAdd = line2.Length
                If strToAdd <= spaceAvailable Then
                    'there is enough room for this line
                    sLegalT = line2
                    While Not (strToAdd = 0 Or Legals.Length >= 305)
                        If sLegalT.Length >= 61 Then
                            temp1 = sLegalT.Substring(0, 61)
                            temp2 = sLegalT.Substring(temp1.Length, sLegalT.Length - temp1.Length)
                            temp = temp1.Substring(0, IIf(temp1.LastIndexOf(" ") < 0, temp1.Length, temp1.LastIndexOf(" ")))
                            temp1 = Trim(temp1.Substring(temp.Length, temp1.Length - temp.Length)) & temp2
                            sLegalT = temp1 'chop off the beginning
                            temp = temp.PadRight(61, " ")
                            Legals += temp
                            strToAdd = sLegalT.Length
                        Else
                            Legals += sLegalT.PadRight(61, " ")
                            strToAdd = 0
                        End If
                    End While
                Else
                    ' spaceAvailable is at least 61 here, so at least 55 characters are kept
                    ' before the cut.
                    Dim suba As String = line2.Substring(0, spaceAvailable - 6)
                    temp = suba.Substring(0, IIf(suba.LastIndexOf(" ") < 0, suba.Length, suba.LastIndexOf(" "))) & "..."
                    Legals += temp
                    bDoneWithChild = True
                    strToAdd = 0
                End If
            End If

        ElseIf Not String.IsNullOrEmpty(line2) OrElse Not String.IsNullOrEmpty(line3) Then
            bDoneWithChild = True
        End If

        CutLine = Legals.Length
        spaceAvailable = (305 - CutLine) '305 characters hold 5 lines of 61 - find out how much room is left
        sLegalT = String.Empty


        ' The third legal is placed under the same rule: at least one full 61-character row must
        ' be free.
        If (spaceAvailable >= 61) Then

            If Not String.IsNullOrEmpty(line3) Then
                strToAdd = line3.Length
                If strToAdd <= spaceAvailable Then
                    'there is enough room for this line
                    sLegalT = line3
                    While Not (strToAdd = 0 Or Legals.Length >= 305)
                        If sLegalT.Length >= 61 Then
                            temp1 = sLegalT.Substring(0, 61)
                            temp2 = sLegalT.Substring(temp1.Length, sLegalT.Length - temp1.Length)
                            temp = temp1.Substring(0, IIf(temp1.LastIndexOf(" ") < 0, temp1.Length, temp1.LastIndexOf(" ")))
                            temp1 = Trim(temp1.Substring(temp.Length, temp1.Length - temp.Length)) & temp2
                            sLegalT = temp1 'chop off the beginning
                            temp = temp.PadRight(61, " ")
                            Legals += temp
                            strToAdd = sLegalT.Length
                        Else
                            Legals += sLegalT.PadRight(61, " ")
                            strToAdd = 0
                        End If
                    End While
                Else
                    Dim suba As String = line3.Substring(0, spaceAvailable - 6)
                    temp = suba.Substring(0, IIf(suba.LastIndexOf(" ") < 0, suba.Length, suba.LastIndexOf(" "))) & "..."
                    Legals += temp
                    bDoneWithChild = True
                    strToAdd = 0
                End If
            End If

        ElseIf Not String.IsNullOrEmpty(line3) Then
            ' No full row is left for the third legal, so it is dropped and the notice is flagged.
            bDoneWithChild = True
        End If

        ' strToAdd is above zero only when the last wrap loop hit 305 with text still pending.
        ' Padding can overflow the rows even when the raw length fitted. Example: a 300-character
        ' legal that needs six padded rows.
        If (strToAdd > 0) Then
            'the legal did not fit - cut it off with elipses
            Dim suba As String = Legals.Substring(0, Legals.Length - 6)
            ' The last six characters are dropped and the text is cut back to a word boundary.
            ' Example: 305 characters become at most 299, ending in "...".
            suba = suba.Substring(0, suba.LastIndexOf(" ")) & "..."
            Legals = suba
            bDoneWithChild = True
        End If

        Dim addLegal As String = ""

        If bDoneWithChild Then
            ' The option's text is used as the continuation notice when it is set; otherwise the
            ' fixed default is used.
            If GetOption("bxAdditionalLegal") & "" <> "" Then
                addLegal = GetOption("bxAdditionalLegal")
            Else
                addLegal = "*** SEE ATTACHED ***"
            End If
        Else
            addLegal = String.Empty
        End If

        Dim addLength As Integer
        If Not String.IsNullOrEmpty(addLegal) Then
            addLength = addLegal.Length
        Else
            addLength = 0
        End If

        If bDoneWithChild Then
            ' 244 is four rows, so a shorter block still has a fifth row free and the notice goes
            ' on a new line. A fuller block has its tail replaced instead: 305 characters with a
            ' 20-character notice keep 281 characters, add "... " and the notice, and total 305
            ' again.
            If Legals.Length <= 244 Then
                Legals = Legals & Environment.NewLine & addLegal
            Else
                Legals = Legals.Substring(0, Legals.Length - (addLength + 4)) & "... " & addLegal
            End If
        End If
        'put All Legals
        txtLegalsAll.Text = Legals

        'SQL SERVER - Doing this outside of the while loop to avoid 'DataReader already open' errors...
        strSQLLegal = "SELECT RecordDateTime from Documents WHERE DocID = " & iDocID
        cmd.CommandText = strSQLLegal
        Dim reportDate As DateTime = cmd.ExecuteScalar()

        ' The first row returned is taken as the main parcel. Appending "" turns a missing row
        ' into an empty string.
        strSQLLegal = "SELECT TOP 1 AssessorNumber " _
                          & "FROM AssessorNumbers WHERE DocID = " & iDocID
        cmd.CommandText = strSQLLegal
        sAssessor = cmd.ExecuteScalar() & ""

        txtAssessorNumber.Text = sAssessor

        ' Every other parcel of the document is fetched, with any copy of the main number left
        ' out. Quotes are doubled so the value stays one SQL literal.
        strSQLLegal = "SELECT AssessorNumber " _
                          & "FROM AssessorNumbers WHERE DocID = " & iDocID _
                          & " AND AssessorNumber NOT IN('" & sAssessor.Replace("'", "''") & "')"
        cmd.CommandText = strSQLLegal
        rs = cmd.ExecuteReader()

        ' All numbers are copied into the collection and the reader is closed before the list is
        ' built.
        AllLegals.Clear()
        While rs.Read()
            AddParcels = rs.Item("AssessorNumber") & ""
            AllLegals.Add(AddParcels)
        End While
        rs.Close()

        ' An item is appended only while the list is under 20 characters, and the check runs
        ' before appending. Example: an 11-character number, then a second one, gives 24
        ' characters, and a third item stops the loop and sets the overflow flag.
        If AllLegals.Count > 0 Then
            For Each AddParcels In AllLegals
                If svList = "" Then
                    svList = AddParcels
                    bMoreThanTwenty = False
                    bHasMore = True
                Else
                    'check count
                    If svList.Length < 20 Then
                        svList = svList & ", " & AddParcels
                        bMoreThanTwenty = False
                        bHasMore = True
                    Else
                        bMoreThanTwenty = True
                        Exit For
                    End If
                End If
            Next
        End If

        ' The heading appears only when at least one additional parcel was added.
        If bHasMore Then txtAddAssessor.Text = "Additional Parcel Numbers" Else txtAddAssessor.Text = ""
        txtAssessorList.Text = svList
        ' The notice appears only when at least one parcel was left out of the list.
        If bMoreThanTwenty Then txtMoreAssessor.Text = "*** SEE DOCUMENT FOR MORE PARCEL NUMBERS ***" Else txtMoreAssessor.Text = ""

        Finally
        ' Any reader still open is closed before the connection is closed.
        If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
        ' The command and connection are released here whether or not a query above threw.
        cmd.Dispose()
        cnn.Close()
        cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' This handler has no body, so the page header's Format event runs no code here.
    ''' </summary>
    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub rptScheduleBx_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim dt As DateTime

    End Sub

End Class
