' Fills an ActiveReports detail section for one recorded document. On each detail format it takes
' the document ID from txtDocID, opens an OleDb connection from DBConStr, and queries that
' document's legal-description rows and assessor parcel numbers. Each of up to three legal rows is
' built from a configurable placeholder template and copied to its own text box. The same rows are
' also word-wrapped into one five-row, 61-column block for txtLegalAll, with an additional-legal
' marker when text overflows or a fourth row exists. The first parcel number gets its own box, and
' the rest are joined into a short list with an overflow notice; bShowParties must be set before
' the report runs, since every format pass reads it.
Partial Public Class rptScheduleBmh
    Inherits DataDynamics.ActiveReports.ActiveReport

    Friend WithEvents txtMoreAssessor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAddAssessor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label160 As DataDynamics.ActiveReports.Label
    Friend WithEvents Line52 As DataDynamics.ActiveReports.Line
    Friend WithEvents Label161 As DataDynamics.ActiveReports.Label
    ''' <summary>
    ''' Receives the combined legal block built in Detail1_Format: at most five rows of 61
    ''' characters, each padded with spaces, plus the additional-legal marker when one is added.
    ''' </summary>
    Private WithEvents txtLegalAll As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Read on every Detail1_Format pass to show or hide the grantor and grantee labels and boxes
    ''' together, so the caller sets it before running the report.
    ''' </summary>
    Public bShowParties As Boolean
    Friend WithEvents txtLegal1 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtLegal2 As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtLegal3 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Its text is the key for every query in Detail1_Format; Val parses it, so text with no
    ''' leading number yields DocID 0 and the queries find no rows.
    ''' </summary>
    Friend WithEvents txtDocID As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtCounty As DataDynamics.ActiveReports.TextBox
    Friend WithEvents Label158 As DataDynamics.ActiveReports.Label
    Friend WithEvents Label159 As DataDynamics.ActiveReports.Label
    Friend WithEvents txtGrantor As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtGrantee As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtJurisCode As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAssessorNumber As DataDynamics.ActiveReports.TextBox
    Friend WithEvents txtAssessorList As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Runs once per detail record. All queries share one connection and one command object, which
    ''' are opened at the top and released in the Finally block. Each reader is closed before
    ''' cmdSearch is given new command text and reused.
    ''' </summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim sSQL As String
        Dim cnLocal As New OleDb.OleDbConnection
        Dim cmdSearch As New OleDb.OleDbCommand
        Dim rsResult As OleDb.OleDbDataReader
        Dim sBxLegal As String = String.Empty
        Dim vDateReco As Date
        Dim iDocID As Int32
        Dim iDeedClass As Integer
        Dim sParcelNumber As String
        Dim colAssessor As Collection
        Dim sAssessorNumber As String
        Dim bMoreAssessors As Boolean = False
        Dim bAddAssessors As Boolean = False
        Dim sParcelNumbers As String = ""
        Dim bMoreLegal As Boolean
        Dim sLine As String
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim sPart As String
        Dim sRest As String
        Dim sWrapped As String
        Dim sTruncated As String
        Dim sBlock As String
        Dim lenLine As Integer
        Dim iLength As Integer
        Dim iReturn As Integer
        Dim lenText As Integer
        Dim sLotLabel As String
        Dim sPlatLabel As String
        Dim sSubLabel As String
        Dim sCityLabel As String
        Dim sTwpLabel As String
        Dim sRgeLabel As String
        Dim sSecLabel As String
        Dim sLegalLabel As String
        Dim sCustom1Label As String
        Dim sCustom2Label As String
        Dim sCustom3Label As String
        Dim sNotesLabel As String
        Dim sLegalFormat As String
        Dim sAdditionalLegal As String
        Dim sJurisdictionCode As String

        sJurisdictionCode = ""
        colAssessor = New Collection()
        sAssessorNumber = ""
        ' Val returns a Double here, which is narrowed to Int32 on assignment.
        iDocID = Val(txtDocID.Text)
        iDeedClass = GetOption("deed_class_bx")
        cnLocal.ConnectionString = DBConStr
        Try
        cnLocal.Open()
        cmdSearch.Connection = cnLocal

        If bShowParties = True Then
            Me.Label158.Visible = True
            Me.txtGrantor.Visible = True
            Me.Label159.Visible = True
            Me.txtGrantee.Visible = True
        Else
            Me.Label158.Visible = False
            Me.txtGrantor.Visible = False
            Me.Label159.Visible = False
            Me.txtGrantee.Visible = False
        End If
        ' The county and office names are joined with a single space, so an empty option leaves a
        ' leading or trailing space.
        txtCounty.Text = GetOption("county_name") & " " & GetOption("office_name")

        '******** LEGAL ********
        sSQL = "SELECT Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Sort, " & _
               "Legals.Custom1, Legals.Custom2, Legals.Custom3, SubdivisionName, CityName, JurisdictionCode " & _
               "FROM Legals LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
               "LEFT JOIN Cities ON Legals.CityID = Cities.CityID " & _
               "LEFT JOIN Jurisdictions ON Subdivisions.JurisdictionID = Jurisdictions.JurisdictionID " & _
               "WHERE Legals.DocID = " & iDocID & " AND Legals.Sort <= 4 " & _
               "ORDER BY Sort"
        ' Only rows with Sort 1 to 4 are fetched, in Sort order. Sort 1 to 3 become the three
        ' legal lines; a Sort 4 row contributes no text and only signals that more legal text
        ' exists.
        cmdSearch.CommandText = SQLCompat(sSQL)
        rsResult = cmdSearch.ExecuteReader()
        Do While rsResult.Read()
            ' The template is reread and has all its spaces removed for each row, so placeholders
            ' abut and each replacement supplies its own trailing space. For example, "[lot]
            ' [block] [sub]" becomes "[lot][block][sub]". With labels "L " and "S ", Lot 5, no
            ' Block and Sub "Oak", the result is "L 5 S Oak".
            sLegalFormat = GetOption("bxLegalFormat")
            If Not String.IsNullOrEmpty(sLegalFormat) Then sLegalFormat = sLegalFormat.Replace(" ", String.Empty)

            ' Concatenating "" turns a DBNull field into an empty string, so null and blank fields
            ' both drop their label and their placeholder vanishes.
            If rsResult.Item("Lot") & "" <> "" Then
                sLotLabel = GetOption("bx_lbl_lot") & rsResult.Item("Lot")
            Else
                sLotLabel = ""
            End If
            ' Trim only strips the ends of the whole template. An empty field inserts no space, so
            ' removing a middle placeholder leaves no double space.
            sLegalFormat = Trim(sLegalFormat.Replace("[lot]", sLotLabel & IIf(String.IsNullOrEmpty(sLotLabel), String.Empty, " ")))

            If rsResult.Item("Block") & "" <> "" Then
                sPlatLabel = GetOption("bx_lbl_block") & rsResult.Item("Block")
            Else
                sPlatLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[block]", sPlatLabel & IIf(String.IsNullOrEmpty(sPlatLabel), String.Empty, " ")))

            If rsResult.Item("SubdivisionName") & "" <> "" Then
                sSubLabel = GetOption("bx_lbl_sub") & rsResult.Item("SubdivisionName")
            Else
                sSubLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[sub]", sSubLabel & IIf(String.IsNullOrEmpty(sSubLabel), String.Empty, " ")))

            If rsResult.Item("CityName") & "" <> "" Then
                sCityLabel = GetOption("bx_lbl_city") & rsResult.Item("CityName")
            Else
                sCityLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[city]", sCityLabel & IIf(String.IsNullOrEmpty(sCityLabel), String.Empty, " ")))

            If rsResult.Item("Twp") & "" <> "" Then
                sTwpLabel = GetOption("bx_lbl_twp") & rsResult.Item("Twp")
            Else
                sTwpLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[twp]", sTwpLabel & IIf(String.IsNullOrEmpty(sTwpLabel), String.Empty, " ")))

            If rsResult.Item("rge") & "" <> "" Then
                sRgeLabel = GetOption("bx_lbl_rge") & rsResult.Item("Rge")
            Else
                sRgeLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[rge]", sRgeLabel & IIf(String.IsNullOrEmpty(sRgeLabel), String.Empty, " ")))

            If rsResult.Item("Sec") & "" <> "" Then
                sSecLabel = GetOption("bx_lbl_sec") & rsResult.Item("Sec")
            Else
                sSecLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[sec]", sSecLabel & IIf(String.IsNullOrEmpty(sSecLabel), String.Empty, " ")))

            If rsResult.Item("Legal") & "" <> "" Then
                sLegalLabel = GetOption("bx_lbl_legal") & rsResult.Item("Legal")
            Else
                sLegalLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[legal]", sLegalLabel & IIf(String.IsNullOrEmpty(sLegalLabel), String.Empty, " ")))

            If rsResult.Item("Custom1") & "" <> "" Then
                sCustom1Label = GetOption("legal_custom1_label") & rsResult.Item("Custom1")
            Else
                sCustom1Label = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom1]", sCustom1Label & IIf(String.IsNullOrEmpty(sCustom1Label), String.Empty, " ")))

            If rsResult.Item("Custom2") & "" <> "" Then
                sCustom2Label = GetOption("legal_custom2_label") & rsResult.Item("Custom2")
            Else
                sCustom2Label = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom2]", sCustom2Label & IIf(String.IsNullOrEmpty(sCustom2Label), String.Empty, " ")))

            If rsResult.Item("Custom3") & "" <> "" Then
                sCustom3Label = GetOption("legal_custom3_label") & rsResult.Item("Custom3")
            Else
                sCustom3Label = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[custom3]", sCustom3Label & IIf(String.IsNullOrEmpty(sCustom3Label), String.Empty, " ")))

            If rsResult.Item("notes") & "" <> "" Then
                sNotesLabel = GetOption("bx_lbl_notes") & rsResult.Item("Notes")
            Else
                sNotesLabel = ""
            End If
            sLegalFormat = Trim(sLegalFormat.Replace("[notes]", sNotesLabel & IIf(String.IsNullOrEmpty(sNotesLabel), String.Empty, " ")))

            ' If two rows share a Sort value, the later row read overwrites the earlier line. The
            ' jurisdiction code is taken only from the Sort 1 row.
            If rsResult.Item("Sort") = 1 Then
                line1 = sLegalFormat & ""
                sJurisdictionCode = rsResult.Item("JurisdictionCode") & ""
            ElseIf rsResult.Item("Sort") = 2 Then
                line2 = sLegalFormat & ""
            ElseIf rsResult.Item("Sort") = 3 Then
                line3 = sLegalFormat & ""
            ElseIf rsResult.Item("Sort") = 4 Then
                bMoreLegal = True
            End If
        Loop
        rsResult.Close()

        ' Stays empty when there is no Sort 1 row or its subdivision has no jurisdiction.
        txtJurisCode.Text = sJurisdictionCode

        txtLegal1.Text = line1
        txtLegal2.Text = line2
        txtLegal3.Text = line3

        'getting box legal
        iReturn = 0
        sBlock = String.Empty
        lenLine = 0
        sLine = String.Empty
        ' Remaining capacity of the block: 305 characters, which is five rows of 61.
        iLength = 305

        ' The fit test uses the raw length, but wrapping pads each row to 61 characters. Text that
        ' passes can still need more than five rows; the loop cap then stops it with lenLine above
        ' zero.
        If Not String.IsNullOrEmpty(line1) Then
            lenLine = line1.Length
            If lenLine <= iLength Then
                sLine = line1
                ' Ends when the line is used up (lenLine 0) or five rows are full. If the cap ends
                ' it, lenLine stays positive and the overflow check after line three truncates the
                ' block.
                Do Until (lenLine = 0) Or (sBxLegal.Length >= 305)
                    If sLine.Length >= 61 Then
                        sPart = sLine.Substring(0, 61)
                        sRest = sLine.Substring(sPart.Length, sLine.Length - sPart.Length)

                        ' Breaks the 61-character chunk at its last space, or keeps all 61 when it
                        ' has none. For example, a 70-character line with its last early space at
                        ' index 55 yields a 55-character row padded to 61. The carry is chars 55
                        ' to 60 trimmed (5 chars) plus the 9 unread chars, 14 in all, which the
                        ' next pass pads to a second row, 122 characters in total.
                        sWrapped = sPart.Substring(0, IIf(sPart.LastIndexOf(" ") < 0, sPart.Length, sPart.LastIndexOf(" ")))
                        sPart = (Trim(sPart.Substring(sWrapped.Length, sPart.Length - sWrapped.Length))) & sRest
                        sLine = sPart
                        sWrapped = sWrapped.PadRight(61, " ")
                        sBxLegal = sBxLegal & sWrapped
                        lenLine = sLine.Length
                    Else
                        ' A tail shorter than 61 becomes the final padded row for this line.
                        sBxLegal = sBxLegal & sLine.PadRight(61, " ")
                        lenLine = 0
                    End If
                Loop

            Else
                ' A line longer than the whole block is cut to 295 characters, backed up to its
                ' last space, and ended with "...". The result, at most 298 characters, is not
                ' padded, and the line is flagged as having more.
                sTruncated = line1.Substring(0, iLength - 10)
                sTruncated = sTruncated.Substring(0, IIf(sTruncated.LastIndexOf(" ") < 0, sTruncated.Length, sTruncated.LastIndexOf(" "))) & "..."
                sBxLegal = sBxLegal & sTruncated
                bMoreLegal = True
                lenLine = 0
            End If
        End If
        ' Recomputes free space after line one. In the 122-character example above, 183 characters
        ' (three rows) remain for later lines.
        iReturn = sBxLegal.Length
        iLength = 305 - iReturn

        ' Line two is placed only if at least one full row is free. Otherwise a non-empty line two
        ' just raises the more-legal flag.
        If iLength >= 61 Then
            If Not String.IsNullOrEmpty(line2) Then
                lenLine = line2.Length
                If lenLine <= iLength Then
                    sLine = line2
                    Do Until (lenLine = 0) Or (sBxLegal.Length >= 305)
                        If sLine.Length >= 61 Then
                            sPart = sLine.Substring(0, 61)
                            sRest = sLine.Substring(sPart.Length, sLine.Length - sPart.Length)

                            sWrapped = sPart.Substring(0, IIf(sPart.LastIndexOf(" ") < 0, sPart.Length, sPart.LastIndexOf(" ")))
                            sPart = (Trim(sPart.Substring(sWrapped.Length, sPart.Length - sWrapped.Length))) & sRest
                            sLine = sPart
                            sWrapped = sWrapped.PadRight(61, " ")
                            sBxLegal = sBxLegal & sWrapped

                            lenLine = sLine.Length
                        Else
                            sBxLegal = sBxLegal & sLine.PadRight(61, " ")
                            lenLine = 0
                        End If
                    Loop
                Else
                    ' Cut to six short of the free space so the "..." still fits within 305.
                    sTruncated = line2.Substring(0, iLength - 6)
                    sTruncated = sTruncated.Substring(0, IIf(sTruncated.LastIndexOf(" ") < 0, sTruncated.Length, sTruncated.LastIndexOf(" "))) & "..."
                    sBxLegal = sBxLegal & sTruncated
                    bMoreLegal = True
                    lenLine = 0
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(line2) Then
                bMoreLegal = True
            End If
        End If
        iReturn = sBxLegal.Length
        iLength = 305 - iReturn
        ' Only sLine is reset here. lenLine keeps the value from the last wrap loop, so when line
        ' three is empty or skipped, the overflow check still reflects line two or line one.
        sLine = String.Empty

        If iLength >= 61 Then
            If Not String.IsNullOrEmpty(line3) Then
                lenLine = line3.Length
                If lenLine <= iLength Then
                    sLine = line3
                    Do Until (lenLine = 0) Or (sBxLegal.Length >= 305)
                        If sLine.Length >= 61 Then
                            sPart = sLine.Substring(0, 61)
                            sRest = sLine.Substring(sPart.Length, sLine.Length - sPart.Length)

                            sWrapped = sPart.Substring(0, IIf(sPart.LastIndexOf(" ") < 0, sPart.Length, sPart.LastIndexOf(" ")))
                            sPart = (Trim(sPart.Substring(sWrapped.Length, sPart.Length - sWrapped.Length))) & sRest
                            sLine = sPart
                            sWrapped = sWrapped.PadRight(61, " ")
                            sBxLegal = sBxLegal & sWrapped

                            lenLine = sLine.Length
                        Else
                            sBxLegal = sBxLegal & sLine.PadRight(61, " ")
                            lenLine = 0
                        End If
                    Loop
                Else
                    sTruncated = line3.Substring(0, iLength - 6)
                    sTruncated = sTruncated.Substring(0, IIf(sTruncated.LastIndexOf(" ") < 0, sTruncated.Length, sTruncated.LastIndexOf(" "))) & "..."
                    sBxLegal = sBxLegal & sTruncated
                    bMoreLegal = True
                    lenLine = 0
                End If
            End If
        Else
            If Not String.IsNullOrEmpty(line3) Then
                bMoreLegal = True
            End If
        End If

        ' A wrap loop stopped at the five-row cap with text left over. The block loses its last
        ' six characters, is cut back to the last space remaining, and gets "..." appended.
        If lenLine > 0 Then
            sTruncated = sBxLegal.Substring(0, sBxLegal.Length - 6)
            sTruncated = sTruncated.Substring(0, sTruncated.LastIndexOf(" ")) & "..."
            sBxLegal = sTruncated
            bMoreLegal = True
        End If

        If bMoreLegal = True Then
            ' The custom marker text is taken from options when set; otherwise the built-in marker
            ' is used.
            If GetOption("bxAdditionalLegal") & "" <> "" Then
                sAdditionalLegal = GetOption("bxAdditionalLegal")
            Else
                sAdditionalLegal = "*** SEE ATTACHED ***"
            End If
        Else
            sAdditionalLegal = String.Empty
        End If

        '*** MAIN LEGAL PRINT ***
        If Not String.IsNullOrEmpty(sAdditionalLegal) Then
            ' lenText sizes the cut made when the marker must replace the end of a full block.
            lenText = sAdditionalLegal.Length
        Else
            lenText = 0
        End If

        If bMoreLegal = True Then
            ' 244 is four 61-character rows, so a fifth row is still free for the marker on its
            ' own line.
            If sBxLegal.Length <= 244 Then
                sBxLegal = sBxLegal & Environment.NewLine & sAdditionalLegal
            Else
                ' Keeps the block length unchanged. It removes lenText + 4 characters and adds
                ' "... " (4) plus the marker (lenText). For example, a full 305-character block
                ' with the 20-character default marker drops 24 characters and gains 24.
                sBxLegal = sBxLegal.Substring(0, sBxLegal.Length - (lenText + 4)) & "... " & sAdditionalLegal
            End If
        End If

        txtLegalAll.Text = sBxLegal
        '*********

        'Process Assessors
        sSQL = "SELECT RecordDateTime from Documents WHERE DocID = " & iDocID
        cmdSearch.CommandText = sSQL
        vDateReco = cmdSearch.ExecuteScalar()

        ' TOP 1 has no ORDER BY, so the database decides which parcel number is shown first. That
        ' same value is then excluded from the additional list. A document with no parcel gives
        ' "".
        sSQL = "SELECT TOP 1 AssessorNumber FROM AssessorNumbers WHERE DocID = " & iDocID
        cmdSearch.CommandText = sSQL
        sParcelNumber = cmdSearch.ExecuteScalar() & ""

        txtAssessorNumber.Text = sParcelNumber

        sSQL = "SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = " & iDocID & _
               " AND AssessorNumber NOT IN(?)"
        cmdSearch.CommandText = sSQL
        ' OleDb binds ? placeholders by position, so this single value fills the NOT IN list
        ' whatever the parameter name.
        cmdSearch.Parameters.AddWithValue("@AssessorNumber", sParcelNumber)

        rsResult = cmdSearch.ExecuteReader()

        colAssessor.Clear()

        Do While rsResult.Read()
            sAssessorNumber = rsResult.Item("AssessorNumber") & ""
            colAssessor.Add(sAssessorNumber)
        Loop
        rsResult.Close()

        If colAssessor.Count > 0 Then

            ' The first number is always taken. Each later one is appended only while the list so
            ' far is under 20 characters, so the list can pass 20. With 12-character numbers, the
            ' first gives 12, the second is appended to make 26, and the third sets the more flag
            ' and stops the loop.
            For Each sAssessorNumber In colAssessor
                If sParcelNumbers = "" Then
                    sParcelNumbers = sAssessorNumber
                    bMoreAssessors = False
                    bAddAssessors = True
                Else
                    If sParcelNumbers.Length < 20 Then
                        sParcelNumbers = sParcelNumbers + ", " & sAssessorNumber
                        bMoreAssessors = False
                        bAddAssessors = True
                    Else
                        bMoreAssessors = True
                        Exit For
                    End If
                End If
            Next
        End If

        ' The heading appears whenever at least one number besides the first was found.
        If bAddAssessors = True Then
            txtAddAssessor.Text = "Additional Parcel Numbers"
        Else
            txtAddAssessor.Text = ""
        End If
        txtAssessorList.Text = sParcelNumbers

        ' Set only when the loop stopped early, meaning numbers were left out of txtAssessorList.
        If bMoreAssessors = True Then
            txtMoreAssessor.Text = "*** SEE DOCUMENT FOR MORE PARCEL NUMBERS ***"
        Else
            txtMoreAssessor.Text = ""
        End If

        'clean up
        Finally
            ' A reader can still be open here if an exception was thrown partway through a read
            ' loop. Closing it lets the connection close cleanly.
            If rsResult IsNot Nothing AndAlso Not rsResult.IsClosed Then rsResult.Close()
        cmdSearch.Dispose()
        cnLocal.Close()
        cnLocal.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs once when the report starts. Its body only declares a local date and sets no fields or
    ''' controls.
    ''' </summary>
    Private Sub rptScheduleBmh_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        Dim vDateRecorded As Date


    End Sub
End Class
