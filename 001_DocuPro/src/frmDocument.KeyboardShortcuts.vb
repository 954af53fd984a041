' Saves a document's custom field values, fills the grantor and grantee party lists from the
' database, loads the document's classes, and maps form-level keys to image tools, tab switching
' and copy-from-previous actions. SaveCustomFieldValues works inside a connection and transaction
' supplied by the caller, replacing every stored value for the current lDocID with normalized rows
' taken from the fields grid. The party loaders and LoadDocClasses read by lDocID, or by DocID -1
' for the empty variant, and push their results into form-level lists and controls. KeyDown and
' KeyUp share the bShiftDown and bControlDown flags, which the plus-key copy shortcut reads.
Imports DocuPro.modMain
Imports DocuPro.DocumentLists
Imports System.Data.OleDb
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTab
Imports System.Windows.Forms
Imports DevExpress.utils
Imports DevExpress.XtraBars
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Data.SqlClient
Imports System.Deployment.Application

Partial Public Class frmDocument
    Inherits DocuproFormTemplate


    ''' <summary>
    ''' Uses the caller's connection and transaction and never commits, so the delete and all
    ''' inserts succeed or roll back together under the caller's control.
    ''' </summary>
    Public Sub SaveCustomFieldValues(ByVal con As OleDbConnection, ByVal trans As OleDbTransaction)
        Dim com As New OleDbCommand
        Dim dt As DataTable
        Dim drRow As DataRow
        Dim lID As Integer
        Dim sField, sSQL As String
        Dim dtDate As Date
        dt = gcFields.DataSource

        ' With no table bound to the grid the method returns before deleting, so the values
        ' already stored stay untouched.
        If dt Is Nothing Then Exit Sub
        com.Connection = con
        com.Transaction = trans
        ' Delete all custom field values
        sSQL = "DELETE FROM CustomFieldValues WHERE DocID = " & lDocID
        com.CommandText = sSQL
        com.ExecuteNonQuery()

        For Each drRow In dt.Rows
            ' Appending an empty string turns DBNull into text, and Val of empty text is 0, so a
            ' row with no FieldID is inserted with FieldID 0.
            lID = Val(drRow.Item("FieldID") & "")
            sField = drRow.Item("FieldValue") & ""
            If drRow.Item("FieldType") = "date" Then
                If IsDate(sField) Then
                    ' A parseable date is rewritten in the current culture's short date form,
                    ' which drops any time part; text that is not a date is stored as typed.
                    dtDate = DateValue(sField)
                    sField = dtDate.ToShortDateString
                End If
            ElseIf drRow.Item("FieldType") = "curr" Then
                ' Only values whose Val is above zero are passed to Format with the Currency
                ' style; for example "12.5" gives Val 12.5 and is reformatted, while zero,
                ' negative or non-numeric text is left as entered.
                If Val(sField) > 0 Then sField = Format(sField, "Currency")
            ElseIf drRow.Item("FieldType") = "bool" Then
                ' An empty boolean is stored as "False", so every bool row carries an explicit
                ' value.
                If String.IsNullOrEmpty(sField) Then sField = "False"
            End If
            ' Values are capped at 255 characters; a 300-character entry keeps only its first 255.
            If sField.Length > 255 Then
                sField = sField.Substring(0, 255)
            End If
            ' The value goes through modMain.SQLSafe before it is placed inside the quotes, while
            ' both IDs are concatenated as numbers.
            sSQL = "INSERT INTO CustomFieldValues ([FieldID], [DocID], [FieldValue]) VALUES (" & lID & ", " & lDocID & ", '" & modMain.SQLSafe(sField, False) & "')"
            com.CommandText = sSQL
            com.ExecuteNonQuery()
        Next

        com.Dispose()
    End Sub


    ''' <summary>
    ''' Fills a party list with the parties stored under DocID -1 rather than the current document,
    ''' opening and closing its own connection instead of using SharedConnection.
    ''' </summary>
    Public Sub LoadEmptyParties(ByVal ptType As PartyType)
        Dim dr As OleDbDataReader
        Dim conDP As New OleDbConnection
        Dim comDP As New OleDbCommand
        Dim dt As DataTable
        Dim drRow As DataRow
        Dim ple As PartyListEdit
        Dim sSQL As String
        conDP.ConnectionString = modMain.DBConStr
        conDP.Open()
        comDP.Connection = conDP

        ' PartyType.GrantorType selects PartyType 1 and the grantor list; any other value selects
        ' PartyType 2 and the grantee list.
        If ptType = PartyType.GrantorType Then
            dtGrantors = New DataTable
            dt = dtGrantors
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID WHERE PartyType = 1 AND DocID = -1"
            ple = pleGrantors
        Else
            dtGrantees = New DataTable
            dt = dtGrantees
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID WHERE PartyType = 2 AND DocID = -1"
            ple = pleGrantees
        End If

        ' Rows are loaded into the table the list control already has bound, so that table must
        ' already hold the ten columns copied below, and a control with no DataSource would fail
        ' at Clear.
        dt = ple.DataSource
        dt.Rows.Clear()

        comDP.CommandText = sSQL
        dr = comDP.ExecuteReader

        ' Because both joins are LEFT JOINs, a party with no address or name row still appears,
        ' with DBNull in those columns.
        Do While dr.Read
            drRow = dt.NewRow

            drRow.Item("PartyID") = dr.Item("PartyID")
            drRow.Item("PartyName") = dr.Item("PartyName")
            drRow.Item("FirstName") = dr.Item("FirstName")
            drRow.Item("LastName") = dr.Item("LastName")
            drRow.Item("Address1") = dr.Item("Address1")
            drRow.Item("Address2") = dr.Item("Address2")
            drRow.Item("City") = dr.Item("City")
            drRow.Item("State") = dr.Item("State")
            drRow.Item("Zip") = dr.Item("Zip")
            drRow.Item("SortOrder") = dr.Item("SortOrder")
            dt.Rows.Add(drRow)
        Loop
        ' Rebinding the filled table and moving to its first row makes the first party the current
        ' one in the list.
        ple.DataSource = dt
        ple.MoveFirst()
        dr.Close()
        comDP.Dispose()
        conDP.Close()
        conDP.Dispose()

    End Sub
    ''' <summary>
    ''' Identical to LoadEmptyParties except that the query filters on the current lDocID, so it
    ''' shows the parties saved for this document.
    ''' </summary>
    Public Sub LoadParties(ByVal ptType As PartyType)
        Dim dr As OleDbDataReader
        Dim conDP As New OleDbConnection
        Dim comDP As New OleDbCommand
        Dim dt As DataTable
        Dim drRow As DataRow
        Dim ple As PartyListEdit
        Dim sSQL As String
        conDP.ConnectionString = modMain.DBConStr
        conDP.Open()
        comDP.Connection = conDP

        If ptType = PartyType.GrantorType Then
            dtGrantors = New DataTable
            dt = dtGrantors
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID WHERE PartyType = 1 AND DocID = " & lDocID
            ple = pleGrantors
        Else
            dtGrantees = New DataTable
            dt = dtGrantees
            sSQL = "SELECT * FROM Parties LEFT JOIN PartyAddresses ON Parties.PartyID = PartyAddresses.PartyID LEFT JOIN PT55PartyNames ON Parties.PartyID = PT55PartyNames.PartyID WHERE PartyType = 2 AND DocID = " & lDocID
            ple = pleGrantees
        End If

        dt = ple.DataSource
        dt.Rows.Clear()

        comDP.CommandText = sSQL
        dr = comDP.ExecuteReader

        Do While dr.Read
            drRow = dt.NewRow

            drRow.Item("PartyID") = dr.Item("PartyID")
            drRow.Item("PartyName") = dr.Item("PartyName")
            drRow.Item("FirstName") = dr.Item("FirstName")
            drRow.Item("LastName") = dr.Item("LastName")
            drRow.Item("Address1") = dr.Item("Address1")
            drRow.Item("Address2") = dr.Item("Address2")
            drRow.Item("City") = dr.Item("City")
            drRow.Item("State") = dr.Item("State")
            drRow.Item("Zip") = dr.Item("Zip")
            drRow.Item("SortOrder") = dr.Item("SortOrder")
            dt.Rows.Add(drRow)
        Loop
        ple.DataSource = dt
        ple.MoveFirst()
        dr.Close()
        comDP.Dispose()
        conDP.Close()
        conDP.Dispose()

    End Sub

    ''' <summary>
    ''' Rebuilds colClasses from the classes linked to the current document through DocClasses and
    ''' then calls DisplayClassList to show them; SharedConnection must already be open.
    ''' </summary>
    Public Sub LoadDocClasses()
        Dim com As New OleDbCommand
        Dim sSQL As String
        Dim dr As OleDbDataReader
        Dim ciClass As ClassInfo
        ' A fresh collection on every call keeps repeated loads from stacking duplicate ClassInfo
        ' entries.
        colClasses = New Collection
        sSQL = "SELECT Classes.* FROM DocClasses INNER JOIN Classes ON Classes.ClassID = DocClasses.ClassID WHERE DocID = " & lDocID
        com.Connection = SharedConnection
        com.CommandText = sSQL
        dr = com.ExecuteReader

        Do While dr.Read
            ciClass = New ClassInfo
            ciClass.ClassID = dr.Item("ClassID")
            ciClass.ClassName = dr.Item("ClassName")
            colClasses.Add(ciClass)
        Loop
        dr.Close()
        com.Dispose()
        DisplayClassList()
    End Sub

    ''' <summary>
    ''' Maps key presses to actions; most Ctrl+Shift combinations click an ImageControl toolbar
    ''' button, and e.Handled is set only on the paths that mark the key as consumed.
    ''' </summary>
    Private Sub frmDocument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.ShiftKey
                ' The modifier flags stay set until KeyUp clears them, and the plus-key branch
                ' reads bControlDown and bShiftDown rather than the event's own modifiers.
                bShiftDown = True
            Case Keys.ControlKey
                bControlDown = True
            Case Keys.F5
            Case Keys.F6
                tabSections.SelectedTabPage = tabFees
            Case Keys.F7
                tabSections.SelectedTabPage = tabRelating
            Case Keys.F8
                tabSections.SelectedTabPage = tabLegal
            Case Keys.D1 To Keys.D7
                If e.Control Then
                    ' Turns the digit into a zero-based tab index; Ctrl+3 has KeyValue 51, so 51 -
                    ' 48 - 1 gives index 2, the third tab, and D1 to D7 cover indexes 0 to 6.
                    tabSections.SelectedTabPageIndex = e.KeyValue - 48 - 1
                    e.Handled = True
                End If
            Case Keys.A
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbTextAnn.PerformClick()
                    e.Handled = True
                End If
            Case Keys.B
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbRemoveBorders.PerformClick()
                    e.Handled = True
                End If
            Case Keys.C
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbCopySelection.PerformClick()
                    e.Handled = True
                End If
            Case Keys.E
            Case Keys.I
            Case Keys.K
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbDeskew.PerformClick()
                    e.Handled = True
                Else
                    ' Ctrl+K cancels the document only when the application is not network
                    ' deployed through ClickOnce; this path does not set e.Handled.
                    If Not ApplicationDeployment.IsNetworkDeployed Then
                        If e.Control Then
                            CancelDoc()
                        End If
                    End If
                End If
            Case Keys.P
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbDespeckle.PerformClick()
                    e.Handled = True
                End If

            Case Keys.R
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbRedact.PerformClick()
                    e.Handled = True
                Else
                    If Not ApplicationDeployment.IsNetworkDeployed Then
                        If e.Control Then
                            SaveDoc()
                        End If
                    End If
                End If

            Case Keys.S
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbSelect.PerformClick()
                    e.Handled = True
                Else
                    ' Alt+S scans only while the scan button is enabled, and any exception from
                    ' ScanPage is shown in a message box instead of escaping the key handler.
                    If e.Alt And tbbScan.Enabled Then
                        Try
                            ScanPage()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If

                End If

            Case Keys.X
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbCopyText.PerformClick()
                    e.Handled = True
                End If

            Case Keys.Z
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbRubberband.PerformClick()
                    e.Handled = True
                End If


            Case Keys.PageDown
                ' PageDown and PageUp request the neighbouring image index; the index is not
                ' range-checked here, so LoadImage receives values past either end as they are.
                LoadImage(iCurrentImage + 1, False, True)
                e.Handled = True
            Case Keys.PageUp
                LoadImage(iCurrentImage - 1, False, True)
                e.Handled = True
            Case Keys.Right
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbRotateRight.PerformClick()
                    e.Handled = True
                End If
            Case Keys.Left
                If e.Control = True And e.Shift = True Then
                    ImageControl.tsbRotateLeft.PerformClick()
                    e.Handled = True
                End If


            Case Keys.OemPeriod
                If e.Control = True And e.Shift = True Then
                    ' The previous and next image shortcuts click only when the toolbar button is
                    ' enabled; otherwise the key stays unhandled.
                    If ImageControl.tsbNextImage.Enabled Then
                        ImageControl.tsbNextImage.PerformClick()
                        e.Handled = True
                    End If
                End If

            Case Keys.Oemcomma

                If e.Control = True And e.Shift = True Then
                    If ImageControl.tsbPreviousImage.Enabled Then
                        ImageControl.tsbPreviousImage.PerformClick()
                        e.Handled = True
                    End If
                End If


            Case Keys.Add, Keys.Oemplus
                ' The plus shortcut requires Ctrl, edit or back-index mode, and a form not opened
                ' from the validation queue; the control holding focus decides which field
                ' CopyFromPrev copies from the previous document.
                If Me.bControlDown = True And (bEditMode Or BackIndexMode) And OpenedFrom <> DocOpenSource.ValidationQueue Then
                    If cboInstrument.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.InstrumentType, 0, True)
                        e.Handled = True
                    ElseIf pleGrantors.ContainsFocus Then
                        ' With Shift held, the grantor list is filled from the previous document's
                        ' grantees instead of its grantors.
                        If bShiftDown Then
                            CopyFromPrev(DocCopyUtil.DocFieldEnum.GrantorsFromGrantees, 0, True)
                        Else
                            CopyFromPrev(DocCopyUtil.DocFieldEnum.Grantors, 0, True)
                        End If
                        e.Handled = True
                    ElseIf pleGrantees.ContainsFocus Then
                        ' With Shift held, the grantee list is filled from the previous document's
                        ' grantors, the mirror of the grantor case.
                        If bShiftDown Then
                            CopyFromPrev(DocCopyUtil.DocFieldEnum.GranteesFromGrantors, 0, True)
                        Else
                            CopyFromPrev(DocCopyUtil.DocFieldEnum.Grantees, 0, True)
                        End If
                        e.Handled = True
                    ElseIf txtConsideration.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Consideration, 0, True)
                        e.Handled = True
                    ElseIf txtDescription.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.UCCDescription, 0, True)
                        e.Handled = True
                    ElseIf DocumentDatePicker.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.DocumentDate, 0, True)
                        e.Handled = True
                    ElseIf txtNotes.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Notes, 0, True)
                        e.Handled = True
                    ElseIf txtReceivedFrom.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.ReceivedFrom, 0, True)
                        e.Handled = True
                    ElseIf tabLegal.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Legals, 0, True)
                        e.Handled = True
                    ElseIf tabAssessors.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Assessors, 0, True)
                        e.Handled = True
                    ElseIf tabCollateral.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Collateral, 0, True)
                        e.Handled = True
                    ElseIf lvwRelateTo.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Related, 0, True)
                        e.Handled = True
                    ElseIf txtBook.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.Book, 0, True)
                        e.Handled = True
                    ElseIf VolCertTextBox.ContainsFocus Then
                        CopyFromPrev(DocCopyUtil.DocFieldEnum.VolCert, 0, True)
                        e.Handled = True
                    End If

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Clears the modifier flags set in KeyDown, so the plus-key shortcut sees Ctrl and Shift as up
    ''' once they are released.
    ''' </summary>
    Private Sub frmDocument_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.ShiftKey
                bShiftDown = False
            Case Keys.ControlKey
                bControlDown = False
        End Select
    End Sub
End Class
