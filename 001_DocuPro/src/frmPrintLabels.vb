' Prints document labels for the documents a user selects by document-number range, record
' date-time range, or both. Each label comes either from one label file the user picks or from
' each document's own label. Load fills the label list, picks the printer from a per-user option
' or else the workstation option, and restores saved control state. The Close button saves that
' state again. The Print button runs DoPrint, which locks the inputs, checks them with IsFormValid
' and calls PrintLabels; while a run is going, the same button sets bCancel, which the print loop
' reads after each Application.DoEvents.
Option Explicit On

Imports System.IO
Imports System.Data.OleDb
Imports Atalasoft.dotImage.Lib
Imports DocuPro.LabelController
Imports eRecording
Public Class frmPrintLabels

    ''' <summary>
    ''' Set by btnPrint_Click during a run; PrintLabels sets it to False when it starts and again
    ''' when the loop ends.
    ''' </summary>
    Private bCancel As Boolean

    ''' <summary>
    ''' Every label job goes to this printer; it is set on Load from saved options and replaced when
    ''' the user picks a printer in frmPrinter.
    ''' </summary>
    Private mDocLabelPrinterSecondary As New PrinterDefinition
    ''' <summary>
    ''' Gets the same definition as the secondary printer after a pick; its GetValue is what is
    ''' stored under the per-user printer option.
    ''' </summary>
    Private mDocLabelPrinterUtilityUser As New PrinterDefinition
    ''' <summary>
    ''' Tracks cboLabels, chkOverrideLabel and txtDocLabelPrinter; its state string is read from
    ''' per-user options on Load and written back in btnClose_Click.
    ''' </summary>
    Private _controlStateManager As New ControlStateSerialization
    Private _controlState As String = String.Empty
    Private Const PrintFormStateKey As String = "printLabels_control_state"
    Private Sub frmPrintLabels_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick


        Dim t As NameValuePair
        Dim LabelUNC As String = CStr(cboLabels.SelectedValue)
        MessageBox.Show("Selected: " & LabelUNC)

    End Sub
    ''' <summary>
    ''' Labels are bound first, so the combo already has items when the saved state is applied to
    ''' it.
    ''' </summary>
    Private Sub frmPrintLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        LoadLabels()
        ' A per-user printer wins over the workstation default; if both are empty, the printer
        ' definition stays new and the text box is left as it was.
        Dim tmpLocalPrinter As String = GetOptionByUser("doc_label_printer_utility_user", CurrentUser.UserID)

        If String.IsNullOrEmpty(tmpLocalPrinter) Then tmpLocalPrinter = GetOptionByWorkstation("doc_label_printer")

        If Not String.IsNullOrEmpty(tmpLocalPrinter) Then
            mDocLabelPrinterSecondary.SetValue(tmpLocalPrinter)
            txtDocLabelPrinter.Text = Me.mDocLabelPrinterSecondary.GetDisplayText()
        End If

        _controlStateManager.AddControl(cboLabels)
        _controlStateManager.AddControl(chkOverrideLabel)
        _controlStateManager.AddControl(txtDocLabelPrinter)
        Dim serializedState As String = GetOptionByUser(PrintFormStateKey, CurrentUser.UserID)
        ' With no saved state, the controls keep their designer defaults and the values set above.
        If Not String.IsNullOrEmpty(serializedState) Then
            _controlState = serializedState
            _controlStateManager.SetState(_controlState)
        End If
    End Sub

    Private Sub radAllPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAllPages.CheckedChanged
        UpdateRangeState()
    End Sub

    Private Sub radPageRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPageRange.CheckedChanged
        UpdateRangeState()
    End Sub
    ''' <summary>
    ''' The page boxes can be edited only while the range option is selected; DoPrint applies the
    ''' same rule when it unlocks the form.
    ''' </summary>
    Sub UpdateRangeState()
        Dim bRange As Boolean

        bRange = radPageRange.Checked
        Me.txtPageFrom.Enabled = bRange
        Me.txtPageTo.Enabled = bRange

    End Sub


    Sub LoadLabels()

        Dim lstLabels As Collection
        Dim llDef As NameValuePair

        ' With no labels, the combo stays unbound and the override checkbox is disabled, so each
        ' document can only use its own label.
        lstLabels = GetLabelList()
        If lstLabels.Count = 0 Then
            chkOverrideLabel.Enabled = False

        Else
            cboLabels.DataSource = lstLabels
            cboLabels.DisplayMember = "Name"
            cboLabels.ValueMember = "Value"

            If lstLabels.Count = 0 Then chkOverrideLabel.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Runs a count query and then an ID query on one command that shares one set of parameters,
    ''' resolves a label per document, and prints each one with progress and cancel support.
    ''' </summary>
    Sub PrintLabels()

        Dim cnn As New OleDbConnection()
        Dim cmd As New OleDbCommand()
        Dim sSQL As String, sWhere As String
        Dim rsLabels As OleDbDataReader = Nothing
        Dim LabelFile = New LabelDefinition
        Dim i As Integer
        Dim sLabelFile As String
        Dim percentageComplete, iTotalCt As Integer

        i = 0
        bCancel = False
        progMain.Visible = True
        lblStatus.Visible = True
        progMain.Value = 0
        lblStatus.Text = "Getting list of documents to print labels for..."
        Application.DoEvents()

        Dim startDate = Me.DateAndTimeControl1.StartDatePicker.Text.Trim
        Dim startTime = Me.DateAndTimeControl1.txtStartTime.Text.Trim
        Dim endDate = Me.DateAndTimeControl1.EndDatePicker.Text.Trim
        Dim endTime = Me.DateAndTimeControl1.txtEndTime.Text.Trim

        cnn.ConnectionString = DBConStr
        ' The early Returns below still pass through Finally, so the reader, command and
        ' connection are closed on every path.
        Try
        cnn.Open()

        cmd.Connection = cnn

        ' OleDb parameters are positional, so each branch adds values in the same order as its ?
        ' marks. If only a start date is given, the end becomes that date plus " 11:59:59 PM",
        ' which covers the rest of that day from the start time.
        sSQL = "SELECT DocID FROM Documents WHERE "
        If Not (String.IsNullOrEmpty(txtDocFrom.Text.Trim()) Or String.IsNullOrEmpty(txtDocTo.Text.Trim()) Or String.IsNullOrEmpty(startDate) Or String.IsNullOrEmpty(endDate)) Then
            sWhere = "DocNumber BETWEEN ? AND ?" & _
               " AND RecordDateTime BETWEEN ? AND ?"
            cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim)
            cmd.Parameters.AddWithValue("DocTo", Me.txtDocTo.Text.Trim)
            cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
            cmd.Parameters.AddWithValue("EndDateTime", endDate & " " & endTime)
        ElseIf (String.IsNullOrEmpty(txtDocTo.Text.Trim()) And String.IsNullOrEmpty(txtDocFrom.Text.Trim())) Then
            If String.IsNullOrEmpty(endDate) Then
                sWhere = "RecordDateTime >= ? AND RecordDateTime <= ?"
                cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
                cmd.Parameters.AddWithValue("EndDateTime", startDate & " 11:59:59 PM")
            Else
                sWhere = "RecordDateTime >= ? AND RecordDateTime <= ?"
                cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
                cmd.Parameters.AddWithValue("EndDateTime", endDate & " " & endTime)
            End If
        ElseIf (String.IsNullOrEmpty(endDate) And String.IsNullOrEmpty(startDate)) Then
            If String.IsNullOrEmpty(txtDocTo.Text.Trim()) Then
                sWhere = "DocNumber = ?"
                cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim)
            Else
                sWhere = "DocNumber BETWEEN ? AND ?"
                cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim())
                cmd.Parameters.AddWithValue("DocTo", Me.txtDocTo.Text.Trim())
            End If
        ElseIf (Not String.IsNullOrEmpty(txtDocFrom.Text.Trim()) And Not String.IsNullOrEmpty(startDate)) Then
            If String.IsNullOrEmpty(endDate) And String.IsNullOrEmpty(txtDocTo.Text.Trim()) Then
                sWhere = "DocNumber = ?" & _
               " AND (RecordDateTime >= ? AND RecordDateTime <= ?)"
                cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim())
                cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
                cmd.Parameters.AddWithValue("EndDateTime", startDate & " 11:59:59 PM")
            ElseIf (Not String.IsNullOrEmpty(txtDocFrom.Text.Trim()) And Not String.IsNullOrEmpty(endDate)) Then
                sWhere = "DocNumber = ?" & _
               " AND (RecordDateTime >= ? AND RecordDateTime <= ?)"
                cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim())
                cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
                cmd.Parameters.AddWithValue("EndDateTime", endDate & " " & endTime)
            ElseIf (Not String.IsNullOrEmpty(startDate) And Not String.IsNullOrEmpty(txtDocTo.Text.Trim())) Then
                sWhere = "DocNumber BETWEEN ? AND ?" & _
               " AND RecordDateTime >= ? AND RecordDateTime <= ?"
                cmd.Parameters.AddWithValue("DocFrom", Me.txtDocFrom.Text.Trim())
                cmd.Parameters.AddWithValue("DocTo", Me.txtDocTo.Text.Trim())
                cmd.Parameters.AddWithValue("StartDateTime", startDate & " " & startTime)
                cmd.Parameters.AddWithValue("EndDateTime", startDate & " 11:59:59 PM")
            End If
        Else
            MessageBox.Show("No documents found for the criteria selected.")
            Return
        End If
        sSQL = sSQL & sWhere

        ' The same WHERE clause and parameters are reused by swapping the selected column;
        ' appending "" and using Val turns DBNull or Nothing into 0.
        cmd.CommandText = sSQL.Replace("DocID", "Count(DocID)")
        iTotalCt = Val(cmd.ExecuteScalar() & "")

        If iTotalCt = 0 Then
            MessageBox.Show("No documents found for the criteria selected.")
            Return
        End If
        cmd.CommandText = sSQL

        rsLabels = cmd.ExecuteReader()
        ' Keyed by DocID; Add would throw if the query returned the same DocID twice.
        Dim docs = New Dictionary(Of Integer, LabelContract)
        While rsLabels.Read()
            Dim docId As Integer = Val(rsLabels("DocID") & "")
            docs.Add(docId, Nothing)
        End While
        ' With the override, one file serves every document and iTotalCt stays the matched count.
        ' Otherwise iTotalCt is recounted to documents that have a label. For example, 10 matches
        ' with 7 labels gives "1 of 7".
        If chkOverrideLabel.Checked Then
            sLabelFile = cboLabels.SelectedValue
        Else
            iTotalCt = 0
            For index As Integer = 0 To docs.Keys.Count - 1
                Dim docId As Integer = docs.Keys.ElementAtOrDefault(index)
                docs(docId) = getInstrumentLabel(docId)
                If docs(docId) IsNot Nothing Then iTotalCt += 1
            Next
        End If
        Dim bLabelExists As Boolean = False

        For Each doc In docs
            If (Not chkOverrideLabel.Checked) Then
                ' Documents without a label are skipped before i advances, so progress counts only
                ' documents that have a label.
                If doc.Value IsNot Nothing AndAlso Not String.IsNullOrEmpty(doc.Value.FileName) Then
                    sLabelFile = doc.Value.AbsoluteFilePath
                    bLabelExists = True
                Else
                    Continue For
                End If
            Else
                bLabelExists = True
            End If

            i = i + 1
            ' Example: i=3, iTotalCt=7 gives 42.857, which rounds to 43 when stored in the
            ' Integer.
            percentageComplete = (i / iTotalCt) * 100
            progMain.Value = percentageComplete
            lblStatus.Text = "Printing labels for document " & i & " of " & iTotalCt & "..."
            ' DoEvents lets a Cancel click run btnPrint_Click in the middle of the loop.
            Application.DoEvents()

            If bCancel Then
                lblStatus.Text = "Cancelling..."
                Application.DoEvents()
                Exit For
            End If

            ' A missing label file is passed over without notice, but the document still counts
            ' toward progress.
            If File.Exists(sLabelFile) Then
                LabelFile.Open(sLabelFile)

                ' If neither page option is checked, nothing is printed for the document.
                If radAllPages.Checked Then
                    LabelFile.PrintDocLabels(doc.Key, False, False, mDocLabelPrinterSecondary)
                ElseIf radPageRange.Checked Then
                    Dim iStartPage, iEndPage As Integer
                    iStartPage = Val(txtPageFrom.Text)
                    iEndPage = Val(txtPageTo.Text)
                    LabelFile.PrintDocLabelsByRange(doc.Key, iStartPage, iEndPage, mDocLabelPrinterSecondary)
                End If
            End If

        Next

        If bCancel Then
            lblStatus.Text = "Cancelled"
        Else
            ' bLabelExists stays False only when no document had a label, which can happen only
            ' without the override.
            lblStatus.Text = "Complete" & If(bLabelExists, String.Empty, " - No labels found.")
        End If
        bCancel = False
        Finally
            If rsLabels IsNot Nothing Then rsLabels.Close()
            cmd.Dispose()
            cnn.Close()
            cnn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Returns Nothing while the override is checked; PrintLabels calls it only when the override
    ''' is unchecked.
    ''' </summary>
    Private Function getInstrumentLabel(ByVal docId As Integer) As LabelContract
        If chkOverrideLabel.Checked Then
            Return Nothing
        Else
            Return GetPrintableLabelForDocument(docId)
        End If
    End Function
    ''' <summary>
    ''' The button caption marks the mode: "Print" starts a run, and any other caption means a run
    ''' is going.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        If btnPrint.Text = "Print" Then
            DoPrint()
        Else
            bCancel = True
        End If

    End Sub
    ''' <summary>
    ''' Locks the criteria so they cannot change during a run; Finally unlocks them even when
    ''' validation fails or printing throws.
    ''' </summary>
    Sub DoPrint()
        txtDocFrom.Enabled = False
        txtDocTo.Enabled = False
        chkOverrideLabel.Enabled = False
        cboLabels.Enabled = False
        txtPageFrom.Enabled = False
        txtPageTo.Enabled = False
        radAllPages.Enabled = False
        radPageRange.Enabled = False
        btnClose.Enabled = False
        btnPrint.Text = "Cancel"

        Try
            If IsFormValid() Then
                PrintLabels()
            End If
        Finally

        btnPrint.Text = "Print"
        txtDocFrom.Enabled = True
        txtDocTo.Enabled = True
        ' The override is re-enabled only when the combo has items, matching LoadLabels.
        chkOverrideLabel.Enabled = (cboLabels.Items.Count > 0)
        cboLabels.Enabled = True
        txtPageFrom.Enabled = radPageRange.Checked
        txtPageTo.Enabled = radPageRange.Checked
        radAllPages.Enabled = True
        radPageRange.Enabled = True
        btnClose.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Collects every warning and shows them in one dialog. Val turns non-numeric text into 0, so a
    ''' page from of "abc" gives "Enter a valid starting page".
    ''' </summary>
    Function IsFormValid() As Boolean
        Dim f As New frmWarnList
        Dim bValid As Boolean

        bValid = True

        ' A document number or a start date is required; DocTo or the end date alone is not
        ' enough.
        If Me.txtDocFrom.Text.Trim() = "" And Me.DateAndTimeControl1.StartDatePicker.Text.Trim() = "" Then
            bValid = False
            f.AddWarning("Enter a document number or record date range.", True, -1)
        End If

        If radPageRange.Checked Then
            If Val(Me.txtPageFrom.Text) < 1 Then
                bValid = False
                f.AddWarning("Enter a valid starting page.", True, -1)
            End If
            If Val(Me.txtPageTo.Text) < Val(Me.txtPageFrom.Text) Then
                bValid = False
                f.AddWarning("Ending page must be greater than or equal to the starting page.", True, -1)
            End If
        End If

        If Not bValid Then f.ShowDialog(Me)


        Return bValid
    End Function

    ''' <summary>
    ''' State is saved only through this button; other ways of closing the form do not call
    ''' SetOptionByUser.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim serializedData = _controlStateManager.GetState()
        SetOptionByUser(PrintFormStateKey, CurrentUser.UserID, serializedData)
        Me.Close()
    End Sub

    Private Sub chkOverrideLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverrideLabel.CheckedChanged

        ' The combo can be used only while the override is checked.
        cboLabels.Enabled = chkOverrideLabel.Checked

    End Sub

    ''' <summary>
    ''' A confirmed pick is saved to the per-user option at once, so the next Load prefers it over
    ''' the workstation default.
    ''' </summary>
    Private Sub txtDocLabelPrinter_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDocLabelPrinter.ButtonClick
        Dim frm As New frmPrinter

        frm.PrinterDef = Me.mDocLabelPrinterSecondary

        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Me.mDocLabelPrinterSecondary = frm.PrinterDef
            Me.mDocLabelPrinterUtilityUser = frm.PrinterDef
            txtDocLabelPrinter.Text = Me.mDocLabelPrinterSecondary.GetDisplayText()
            SetOptionByUser("doc_label_printer_utility_user", CurrentUser.UserID, mDocLabelPrinterUtilityUser.GetValue())

        End If

    End Sub
End Class
