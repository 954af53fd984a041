' Emails a list of image files, or a report rendered as PDF when there are no images, using SMTP
' settings stored per user. Sending starts when the form is validated, which turns the chosen page
' range into _imageRange. GetImagesToSend, GetImageSizes and AssignImagesToGroups then filter the
' images and split them into groups that fit the chosen size limit. A BackgroundWorker runs
' SendMessage, which sends one message per group with annotations burned into each image. Errors
' come back to the UI thread as the worker's result.
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging
Imports System.IO
Imports Atalasoft.Annotate.UI
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports Atalasoft.Imaging.Codec.Pdf

Public Class frmEmailImage

	Dim WithEvents _SMTP As New Net.Mail.SmtpClient
	Dim WithEvents _sender As New System.ComponentModel.BackgroundWorker

	''' <summary>
	''' Full ordered list of image paths; a position in it plus one is the page number that ranges
	''' refer to.
	''' </summary>
	Dim _images As New List(Of String)
	''' <summary>
	''' Paths picked by the page range, filled by GetImagesToSend; an empty list makes SendMessage
	''' attach the report PDF instead.
	''' </summary>
	Dim _imagesToSend As New List(Of String)
	''' <summary>
	''' Existing files from _imagesToSend with their byte sizes, filled by GetImageSizes.
	''' </summary>
	Dim _imagesWithInfo As New List(Of ImageInfo)
	''' <summary>
	''' Batches of images, one email each, built by AssignImagesToGroups and read by SendMessage.
	''' </summary>
	Dim _imageGroups As New List(Of ImageGroup)
	''' <summary>
	''' Pairs of size limit in KB (as text) and the label shown in cboMaxMessageSize; GetMaxKBs maps
	''' a label back to its KB value.
	''' </summary>
	Dim _sizeList As New List(Of KeyValuePair(Of String, String))
	Dim _Message As New System.Net.Mail.MailMessage
	Dim _SupportsSplitting As Boolean = True
	''' <summary>
	''' Range entries such as "3" or "2-5"; Nothing means every page.
	''' </summary>
	Dim _imageRange As String() = Nothing

	Public Property Message() As Net.Mail.MailMessage
		Get
			Return _Message
		End Get
		Set(ByVal value As Net.Mail.MailMessage)
			_Message = value
		End Set
	End Property

	Public Property SupportsSplitting() As Boolean
		Get
			Return _SupportsSplitting
		End Get
		Set(ByVal value As Boolean)
			' When splitting is off, the mail options are hidden and the range box is moved left
			' to the body's edge and widened by the same amount. For example, Left 300 and body
			' Left 12 give Change 288, so the right edge stays where it was.
			_SupportsSplitting = value

			MailOptionsGroupBox.Visible = value

			If Not value Then
				Dim Change As Integer = ImageRangeGroupBox.Left - txtBody.Left
				ImageRangeGroupBox.Left = txtBody.Left
				ImageRangeGroupBox.Width += Change
			End If
		End Set
	End Property

	Public Property Images() As List(Of String)
		Get
			Return _images
		End Get
		Set(ByVal value As List(Of String))
			_images = value
		End Set
	End Property

	Private Sub frmEmailImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Progress reporting is needed because SendMessage reports status text through
		' ReportProgress.
		_sender.WorkerReportsProgress = True
		_sender.WorkerSupportsCancellation = True

		_sizeList.Add(New KeyValuePair(Of String, String)("10240", "10 MB"))
		_sizeList.Add(New KeyValuePair(Of String, String)("5120", "5 MB (Recommended)"))
		_sizeList.Add(New KeyValuePair(Of String, String)("1024", "1 MB"))
		_sizeList.Add(New KeyValuePair(Of String, String)("500", "500 KB"))

		cboMaxMessageSize.Items.Clear()
		For Each pair As KeyValuePair(Of String, String) In _sizeList
			cboMaxMessageSize.Items.Add(pair.Value)
			' The "Recommended" entry is selected first, so it is the default until
			' LoadFormSettings restores a saved choice.
			If pair.Value.Contains("Recommended") Then
				cboMaxMessageSize.Text = pair.Value
			End If
		Next

		' Saved settings are applied after the defaults so they can override them; subject and
		' body always come from the global options.
		LoadFormSettings()

		txtSubject.Text = GetOption("email_default_subject")
		txtBody.Text = GetOption("email_default_body")

	End Sub

	Private Sub LoadFormSettings()

		' Registers the same two controls as SaveFormSettings, so the per-user state string saved
		' there is applied back to them; nothing is restored if no state was saved.
		Dim css As New ControlStateSerialization
        css.AddControl(cboMaxMessageSize)
        css.AddControl(SinglePdfCheckBox)

		Dim state As String = GetOptionByUser("emailimage_print_state", CurrentUser.UserID)
		If state <> "" Then css.SetState(state)

	End Sub

	Private Sub SaveFormSettings()

		Dim css As New ControlStateSerialization
        css.AddControl(cboMaxMessageSize)
        css.AddControl(SinglePdfCheckBox)

		' Called only after a successful send, so the size and PDF choices persist only when mail
		' actually went out.
		SetOptionByUser("emailimage_print_state", CurrentUser.UserID, css.GetState)

	End Sub

	''' <summary>
	''' Builds _imagesToSend from _images in their original order. An image is included when any
	''' range entry matches its 1-based page. Each image is added at most once, because Exit For
	''' stops at the first match. For "2-4,7" over 10 images, pages 2, 3, 4 and 7 are taken.
	''' </summary>
	Private Sub GetImagesToSend()

		_imagesToSend.Clear()

		For i As Integer = 0 To _images.Count - 1
			If _imageRange Is Nothing Then
				_imagesToSend.Add(_images(i))
			Else
				For Each page As String In _imageRange
					' Entries that are neither numeric nor contain a dash, such as the empty entry
					' left by a trailing comma, match nothing and are skipped.
					If IsNumeric(page) AndAlso CInt(page) = i + 1 Then
						_imagesToSend.Add(_images(i))
						Exit For
					Else
						If page.Contains("-") Then
							Dim vals() As String = page.Split("-")
							' Reversed ranges are accepted: "5-3" gives a low end of 3 and a high
							' end of 5.
							Dim lowEnd As Integer = If(CInt(vals(0)) <= CInt(vals(1)), vals(0), vals(1))
							Dim highEnd As Integer = If(CInt(vals(0)) <= CInt(vals(1)), vals(1), vals(0))

							' The range is clamped to the pages that exist, so "0-99" over 10
							' images covers pages 1 to 10.
							If lowEnd < 1 Then lowEnd = 1
							If highEnd > _images.Count Then highEnd = _images.Count

							If i + 1 >= lowEnd And i + 1 <= highEnd Then
								_imagesToSend.Add(_images(i))
								Exit For
							End If
						End If
					End If
				Next
			End If
		Next

	End Sub

	''' <summary>
	''' Applies the same matching rules as GetImagesToSend, but to the attachments already on
	''' _Message.
	''' </summary>
	Private Sub SetImagesToSend()

		'Leaves _message.Attachments containing only the selected images within the specified image ranges

        If _Message.Attachments.Count <= 0 Then Exit Sub

        Dim tobeKept As New List(Of Integer)

        For i As Integer = 0 To _Message.Attachments.Count - 1
            If _imageRange Is Nothing Then
                tobeKept.Add(i)
            Else
                For Each page As String In _imageRange
                    If IsNumeric(page) AndAlso CInt(page) = i + 1 Then
                        tobeKept.Add(i)
                        Exit For
                    Else
                        If page.Contains("-") Then
                            Dim vals() As String = page.Split("-")
                            Dim lowEnd As Integer = If(CInt(vals(0)) <= CInt(vals(1)), vals(0), vals(1))
                            Dim highEnd As Integer = If(CInt(vals(0)) <= CInt(vals(1)), vals(1), vals(0))

                            If lowEnd < 1 Then lowEnd = 1
                            If highEnd > _Message.Attachments.Count Then highEnd = _Message.Attachments.Count

                            If i + 1 >= lowEnd And i + 1 <= highEnd Then
                                tobeKept.Add(i)
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Next

        ' Removal runs from the last index down, so the indexes still to be checked do not shift
        ' as attachments are removed.
        For i As Integer = _Message.Attachments.Count - 1 To 0 Step -1
            Dim dead As Integer = i
            If Not tobeKept.Any(Function(x) x = dead) Then
                _Message.Attachments.Remove(_Message.Attachments.Item(i))
            End If
        Next

	End Sub

	''' <summary>
	''' Files that no longer exist are dropped here, so they are never sent and never counted toward
	''' a group's size.
	''' </summary>
	Public Sub GetImageSizes()

		_imagesWithInfo.Clear()

		For Each i As String In _imagesToSend

			If Not IO.File.Exists(i) Then Continue For

			Dim curImage As New ImageInfo

			Dim fInfo As New IO.FileInfo(i)
			curImage.ImagePath = i
			curImage.FileBytes = fInfo.Length

			_imagesWithInfo.Add(curImage)
		Next

	End Sub

	''' <summary>
	''' Fills groups greedily in order and starts a new group when adding the next file would pass
	''' the limit. The limit is divided by 1.35 when a single PDF is requested. Example with 5120 KB
	''' and PDF on: the limit is about 3792.6 KB, so files of 2000, 1500 and 800 KB give groups
	''' {2000, 1500} and {800}. Without PDF, all three fit in one group (4300 KB).
	''' </summary>
	Public Sub AssignImagesToGroups(ByVal maxKBPerGroup As Integer)

		Dim curGroup As New ImageGroup
		Dim curGroupBytes As Integer = 0
		Dim pdfFactor As Decimal = 1

		If SinglePdfCheckBox.Checked Then pdfFactor = 1.35

        _imageGroups = New List(Of ImageGroup)
        For Each img As ImageInfo In _imagesWithInfo
			' The curGroupBytes > 0 test puts a file larger than the limit into a group of its own
			' instead of leaving the group empty.
			If curGroupBytes > 0 And ((curGroupBytes + img.FileBytes) / 1024) > (maxKBPerGroup / pdfFactor) Then
				_imageGroups.Add(curGroup)
				curGroup = New ImageGroup
				curGroupBytes = 0
			End If
			curGroup.Images.Add(img)
			curGroupBytes += img.FileBytes
		Next

        ' Adds the last, partly filled group; with no images at all, no group is added.
        If curGroup.Images.Count > 0 Then
            _imageGroups.Add(curGroup)
        End If


	End Sub

	Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

		Dim msg As New MessageInfo

		' Returns here if the user declines the warning list; controls stay enabled.
		If Not ValidateForm() Then Exit Sub

		SetControlState(False)
		Cursor = Cursors.WaitCursor
		SendProgress.Visible = True
		lblStatus.Visible = True

		' This preparation runs on the UI thread. DoEvents lets the status label repaint before it
		' starts.
		GetImagesToSend()
		If _imagesToSend.Count > 0 Then
			lblStatus.Text = "Preparing images..."
			Application.DoEvents()
			GetImageSizes()
			AssignImagesToGroups(GetMaxKBs())
		Else
			lblStatus.Text = "Preparing message..."
			Application.DoEvents()
		End If

		msg.To = txtTo.Text
		msg.Subject = txtSubject.Text
		msg.Body = txtBody.Text
		msg.Cc = CcTextBox.Text
		msg.Bcc = BccTextBox.Text

		' Only the recipients, subject and body are passed; the sender name and address are read
		' from user options inside SendMessage.
		_sender.RunWorkerAsync(msg)

	End Sub

	Public Function GetMaxKBs() As Integer

		' Falls back to 5120 KB when the combo text matches no label, for example text the user
		' typed.
		GetMaxKBs = 5120

		For Each pair As KeyValuePair(Of String, String) In _sizeList
			If pair.Value = cboMaxMessageSize.Text Then
				Return CInt(pair.Key)
			End If
		Next

	End Function

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Used to lock the form while the worker sends and to unlock it after a failure.
	''' </summary>
	Public Sub SetControlState(ByVal enabled As Boolean)

		txtTo.Enabled = enabled
		txtSubject.Enabled = enabled
		txtBody.Enabled = enabled

		btnTo.Enabled = enabled
		btnSend.Enabled = enabled
		btnCancel.Enabled = enabled

		CcTextBox.Enabled = enabled
		CcButton.Enabled = enabled
		BccTextBox.Enabled = enabled
		BccButton.Enabled = enabled

		MailOptionsGroupBox.Enabled = enabled
		ImageRangeGroupBox.Enabled = enabled

	End Sub

	''' <summary>
	''' Carries the form's text to the worker thread; recipient fields hold semicolon-separated
	''' addresses as typed.
	''' </summary>
	Structure MessageInfo
		Dim FromAddress As String
		Dim FromName As String
		Dim [To] As String
		Dim Subject As String
		Dim Body As String
		Dim Cc As String
		Dim Bcc As String
	End Structure

	''' <summary>
	''' Runs on the worker thread. It returns the first exception from sending instead of throwing
	''' it and returns Nothing on success. With several groups, messages already sent stay sent when
	''' a later one fails.
	''' </summary>
	Public Function SendMessage(ByVal MessageDetails As MessageInfo) As Exception

		Dim currentMessage As New Net.Mail.MailMessage
		Dim curGroupIndex As Integer = 0
		Dim Creds As Net.NetworkCredential = Nothing

		Dim clsSec As New DocuProSecUtil.Security
		Dim Pass As String

		_SMTP.Host = GetOptionByUser("email_server", CurrentUser.UserID)

		Dim iPort As String
		iPort = GetOptionByUser("email_port", CurrentUser.UserID)
		' The port is set only for a positive number, so a blank or non-numeric option keeps the
		' client's default.
		If Val(iPort) > 0 Then
			_SMTP.Port = Val(iPort)
		End If

		' Authenticate to account
		iPort = GetOptionByUser("email_auth", CurrentUser.UserID)
		' Credentials are built only when the option is exactly "yes"; the stored password is
		' decrypted before use.
		If iPort = "yes" Then
			_SMTP.UseDefaultCredentials = False

			iPort = GetOptionByUser("email_user", CurrentUser.UserID)
			Pass = GetOptionByUser("email_pass", CurrentUser.UserID)
			If Pass <> "" Then
				Pass = clsSec.Decrypt(Pass, "DECRYPTION_KEY")
			End If

			Creds = New Net.NetworkCredential(iPort, Pass)
		End If

		'SSL
		iPort = GetOptionByUser("email_ssl", CurrentUser.UserID)
		If iPort = "yes" Then
			_SMTP.EnableSsl = True
		End If

		Dim SenderName As String = GetOptionByUser("email_name", CurrentUser.UserID)
		Dim SenderAddress As String = GetOptionByUser("email_address", CurrentUser.UserID)


		If _imagesToSend.Count > 0 Then

			For Each grp As ImageGroup In _imageGroups

				curGroupIndex += 1
				currentMessage = New Net.Mail.MailMessage

				' With more than one group, each subject is numbered; the second of three becomes
				' "[2 of 3] Subject".
				If _imageGroups.Count > 1 Then
					currentMessage.Subject = "[" & curGroupIndex & " of " & _imageGroups.Count & "] " & MessageDetails.Subject
					_sender.ReportProgress(50, "Sending message " & curGroupIndex & " of " & _imageGroups.Count & "...")
				Else
					currentMessage.Subject = MessageDetails.Subject
					_sender.ReportProgress(50, "Sending message...")
				End If

				' Invalid entries are dropped silently here. ValidateForm may have let the user
				' continue past address warnings.
				For Each t As String In GetValidToAddresses(MessageDetails.To)
					currentMessage.To.Add(t)
				Next

				For Each t As String In GetValidToAddresses(MessageDetails.Cc)
					currentMessage.CC.Add(t)
				Next

				For Each t As String In GetValidToAddresses(MessageDetails.Bcc)
					currentMessage.Bcc.Add(t)
				Next


				currentMessage.From = New System.Net.Mail.MailAddress(SenderAddress, SenderName)
				currentMessage.Body = MessageDetails.Body

				' In single-PDF mode, one PDF named after DocumentNumber holds the whole group;
				' otherwise each image is attached as a TIFF under its original file name.
				If SinglePdfCheckBox.Checked Then
					currentMessage.Attachments.Add(New Net.Mail.Attachment(GetRedactedPdf(grp.Images), DocumentNumber & "_Images.pdf"))
				Else
					For Each img As ImageInfo In grp.Images
						currentMessage.Attachments.Add(New Net.Mail.Attachment(GetRedactedImage(img.ImagePath), System.IO.Path.GetFileName(img.ImagePath)))
					Next
				End If

                ' The disclaimer is added after the body is copied, so it appears at the end of
                ' every message.
                If GetOption("use_email_disclaimer") = "yes" Then
                    currentMessage.Body = currentMessage.Body & Environment.NewLine & Environment.NewLine & Environment.NewLine & GetOption("email_disclaimer")
                End If

                Try
					If Not Creds Is Nothing Then
						_SMTP.Credentials = CType(Creds, Net.ICredentialsByHost)
					End If
					_SMTP.Send(currentMessage)
					' The confirmation is sent inside the same Try, so a failed confirmation is
					' also returned as the error for the whole send.
					SendConfirmation(currentMessage)
				Catch ex As Exception
					Return ex
				End Try

			Next

		Else

			' With no images selected, the report PDF for the chosen page range is the only
			' attachment.
			AttachReportPdf(currentMessage)

			currentMessage.Subject = MessageDetails.Subject
			_sender.ReportProgress(50, "Sending message...")

			For Each t As String In GetValidToAddresses(MessageDetails.To)
				currentMessage.To.Add(t)
			Next

			For Each t As String In GetValidToAddresses(MessageDetails.Cc)
				currentMessage.CC.Add(t)
			Next

			For Each t As String In GetValidToAddresses(MessageDetails.Bcc)
				currentMessage.Bcc.Add(t)
			Next

			currentMessage.From = New System.Net.Mail.MailAddress(SenderAddress, SenderName)
			currentMessage.Body = MessageDetails.Body

            If GetOption("use_email_disclaimer") = "yes" Then
                currentMessage.Body = currentMessage.Body & Environment.NewLine & Environment.NewLine & Environment.NewLine & GetOption("email_disclaimer")
            End If

            Try
				If Not Creds Is Nothing Then
					_SMTP.Credentials = CType(Creds, Net.ICredentialsByHost)
				End If
				_SMTP.Send(currentMessage)
				SendConfirmation(currentMessage)
			Catch ex As Exception
				Return ex
			End Try

		End If

		Return Nothing

	End Function

	''' <summary>
	''' Sends a summary to the sender's own address only when the user's email_confirm option is
	''' "yes". The summary lists the recipients, attachments and body of the message just sent, and
	''' uses the same SMTP client and credentials.
	''' </summary>
	Private Sub SendConfirmation(ByRef originalMessage As System.Net.Mail.MailMessage)

		If GetOptionByUser("email_confirm", CurrentUser.UserID) <> "yes" Then Exit Sub

		Dim NewMessage As New System.Net.Mail.MailMessage
		NewMessage.Subject = "Document Pro Email Confirmation"
		NewMessage.Body = "An email message with the subject """ & originalMessage.Subject & """ was sent from BrateNo on " & Now.ToShortDateString & " at " & Now.ToShortTimeString & "."

		NewMessage.To.Add(originalMessage.From.Address)
		NewMessage.From = originalMessage.From

		Dim BodyText As String = Environment.NewLine & Environment.NewLine & "The message went to the following recipient(s):"
		For Each addr As MailAddress In originalMessage.To
			BodyText &= Environment.NewLine & "    " & addr.Address
		Next

		If originalMessage.CC.Count > 0 Then
			BodyText &= Environment.NewLine & "With Courtesy Copies sent to:"
			For Each addr As MailAddress In originalMessage.CC
				BodyText &= Environment.NewLine & "    " & addr.Address
			Next
		End If

		If originalMessage.Bcc.Count > 0 Then
			BodyText &= Environment.NewLine & "With Blind Courtesy Copies sent to:"
			For Each addr As MailAddress In originalMessage.Bcc
				BodyText &= Environment.NewLine & "    " & addr.Address
			Next
		End If

		NewMessage.Body &= BodyText

		Dim AttachmentString As String = ""
		For Each attc As Net.Mail.Attachment In originalMessage.Attachments
			If AttachmentString = "" Then AttachmentString = Environment.NewLine & Environment.NewLine & "With the following attachment(s):"
			' Size is shown as kilobytes rounded, plus one. For example, 3000 bytes is 2.93,
			' rounded to 3, which shows as 4 KB.
			AttachmentString &= Environment.NewLine & "    " & attc.Name & "  (" & CInt(attc.ContentStream.Length / 1024) + 1 & " KB)"
		Next

		NewMessage.Body &= AttachmentString

		NewMessage.Body &= Environment.NewLine & Environment.NewLine & "The message included the following text:" & Environment.NewLine & """" & originalMessage.Body & """"

		_SMTP.Send(NewMessage)

	End Sub

	''' <summary>
	''' Burns the file's annotations into the image and re-encodes it as Group 4 TIFF in memory. A
	''' missing file gives an empty stream instead of an error.
	''' </summary>
	Public Function GetRedactedImage(ByVal filename As String) As Stream

		Dim _annotateViewer As New AnnotateViewer
		Dim encoder As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Group4FaxEncoding, False)
		Dim memStream As New MemoryStream()

		If Not IO.File.Exists(filename) Then Return memStream

		_annotateViewer.Open(filename, 0, True)
		_annotateViewer.Burn()
		_annotateViewer.Save(memStream, encoder)

		' Rewinds the stream so the attachment or PDF page reads it from the start.
		memStream.Position = 0
		_annotateViewer.Images.Clear()

		Return memStream

	End Function

	Private Sub _sender_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _sender.DoWork
		' The returned exception, or Nothing, becomes e.Result for RunWorkerCompleted.
		e.Result = SendMessage(e.Argument)
	End Sub

	Private Sub _sender_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _sender.ProgressChanged
		' Runs on the UI thread; UserState is the status text passed to ReportProgress.
		lblStatus.Text = e.UserState.ToString
	End Sub

	Private Sub _sender_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _sender.RunWorkerCompleted

		' SendMessage returns most exceptions instead of throwing, so a failure arrives through
		' e.Result or e.Error. On error the controls come back for another try. On success the options are
		' saved and the form closes.
		Dim myException As Exception = If(e.Error IsNot Nothing, e.Error, CType(e.Result, System.Exception))

		If Not myException Is Nothing Then
			MessageBox.Show(myException.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)

			SetControlState(True)
			Cursor = Cursors.Default
			SendProgress.Visible = False
			lblStatus.Visible = False

			Application.DoEvents()
		Else
			SaveFormSettings()
			Me.Close()
		End If

	End Sub

	Private Sub btnTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTo.Click

		Dim frmEmail As New frmEmailLookup

		' A chosen address is appended after "; ", the same separator ValidateForm and
		' GetValidToAddresses split on.
		If frmEmail.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

			If txtTo.Text.Trim.Length = 0 Then
				txtTo.Text = frmEmail.SelectedAddress
			Else
				txtTo.Text &= "; " & frmEmail.SelectedAddress
			End If

		End If

	End Sub

	''' <summary>
	''' Collects every problem into one warning list. Returns True when there are none, or when the
	''' user confirms the list with OK, so sending can go on despite invalid entries. SetImageRange
	''' is always called here, so _imageRange is current before btnSend_Click uses it.
	''' </summary>
	Public Function ValidateForm() As Boolean

		Dim WarnForm As New frmWarnList
		Dim ErrorAdding As Boolean = False

		' Only the first bad address in each field adds a warning; blank entries from doubled or
		' trailing semicolons are ignored.
		For Each addressEntry As String In txtTo.Text.Split(";")
			If addressEntry.Trim <> "" AndAlso Not IsValidEmail(addressEntry.Trim) Then
				WarnForm.AddWarning("One or more TO addresses are not valid.", True, -1)
				ErrorAdding = True
				Exit For
			End If
		Next

		For Each addressEntry As String In CcTextBox.Text.Split(";")
			If addressEntry.Trim <> "" AndAlso Not IsValidEmail(addressEntry.Trim) Then
				WarnForm.AddWarning("One or more CC addresses are not valid.", True, -1)
				ErrorAdding = True
				Exit For
			End If
		Next

		For Each addressEntry As String In BccTextBox.Text.Split(";")
			If addressEntry.Trim <> "" AndAlso Not IsValidEmail(addressEntry.Trim) Then
				WarnForm.AddWarning("One or more BCC addresses are not valid.", True, -1)
				ErrorAdding = True
				Exit For
			End If
		Next

		If Not SetImageRange() Then
			ErrorAdding = True
			WarnForm.AddWarning("Invalid Image Range", True, -1)
		End If

		If ErrorAdding Then
			If WarnForm.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
				Return False
			End If
		End If

		Return True

	End Function

    Private Function SetImageRange() As Boolean

        'Makes a list of all the page numbers to be used.  If a page range is given, all the pages in that range
        'are added.  A '-' is assumed to be inclusive; that is, a range of "2-4" will have the pages 2, 3, and 4.
        'If the list is empty or invalid, False is returned and a warning will be displayed by the calling procedure

        If AllPagesRadioButton.Checked Then
            _imageRange = Nothing
            Return True
        End If

        If CurrentPageRadioButton.Checked Then
            ' The current page is stored as a one-entry range and matched like a typed page
            ' number.
            _imageRange = New String() {CurrentImage}
            Return True
        End If

        If PageRangeRadioButton.Checked Then
            Try
                Dim singleVals() As String

				' Spaces are removed from the box itself, so "2 - 4, 7" is shown and used as
				' "2-4,7".
				PageRangeTextBox.Text = PageRangeTextBox.Text.Replace(" ", "")
                _imageRange = Split(PageRangeTextBox.Text, ",", -1)

                ' Only entries with a dash are checked: "1-2-3" or "a-5" fail. Plain entries are
                ' not checked here, and GetImagesToSend ignores any that are not numeric.
                For Each page As String In _imageRange
                    If page.Contains("-") Then
                        singleVals = page.Split("-")
                        If singleVals.Length <> 2 Then
                            _imageRange = Nothing
                            PageRangeTextBox.SelectAll()
                            Return False
                        End If
                        For Each singlePage As String In singleVals
                            If Not IsNumeric(singlePage) Then
                                _imageRange = Nothing
                                PageRangeTextBox.SelectAll()
                                Return False
                            End If
                        Next
                    End If
                Next

                Return True

            Catch ex As Exception

                PageRangeTextBox.SelectAll()
                Return False

            End Try
        End If

        'This should never execute, but we'll assume any other case means ALL:
        _imageRange = Nothing
        Return True

    End Function

	''' <summary>
	''' Turns each image of a group into one page of a single PDF, using the same redacted TIFF that
	''' would be attached alone. Pages follow the order of the list.
	''' </summary>
	Private Function GetRedactedPdf(ByVal allImages As List(Of ImageInfo)) As Stream

		Dim _annotateViewer As New AnnotateViewer
		Dim encoder As New PdfEncoder
		Dim imageList As New PdfImageCollection()
		Dim memStream As Stream

        For Each currentImage As ImageInfo In allImages
            imageList.Add(New PdfImage(GetRedactedImage(currentImage.ImagePath), -1, PdfCompressionType.CcittGroup4))
        Next

		memStream = New MemoryStream
		encoder.Save(memStream, imageList, Nothing)

		' The stream is rewound before it is returned, so the attachment reads the PDF from its
		' first byte.
		memStream.Seek(0, IO.SeekOrigin.Begin)

		Dim bytes(memStream.Length) As Byte
		memStream.Read(bytes, 0, memStream.Length)

		memStream.Position = 0

		Return memStream

	End Function

	''' <summary>
	''' Replaces all attachments on _Message with one PDF made from their streams. The name comes
	''' from the first attachment: "Doc_Page3.tif" becomes "Doc.pdf"; a name without "_Page" loses
	''' its last four characters.
	''' </summary>
	Private Sub SetRedactedPdf()

        If _Message.Attachments.Count <= 0 Then Exit Sub

        Dim PdfName As String = _Message.Attachments(0).Name


        If PdfName.IndexOf("_Page") <> -1 Then
            PdfName = PdfName.Substring(0, Message.Attachments(0).Name.IndexOf("_Page")) & ".pdf"
        Else
            If PdfName.Length > 4 Then
                PdfName = PdfName.Substring(0, PdfName.Length - 4)
            End If
        End If

        Dim encoder As New PdfEncoder
        Dim imageList As New PdfImageCollection()
        Dim memStream As Stream

        For Each currentAttachment As Net.Mail.Attachment In _Message.Attachments
            imageList.Add(New PdfImage(currentAttachment.ContentStream, -1, PdfCompressionType.CcittGroup4))
        Next

        memStream = New MemoryStream
        encoder.Save(memStream, imageList, Nothing)

        memStream.Seek(0, IO.SeekOrigin.Begin)

        Dim bytes(memStream.Length) As Byte
        memStream.Read(bytes, 0, memStream.Length)

        memStream.Position = 0

        _Message.Attachments.Clear()

        _Message.Attachments.Add(New Net.Mail.Attachment(memStream, PdfName, "application/pdf"))

	End Sub

	Private Sub AttachReportPdf(ByRef currentMessage As System.Net.Mail.MailMessage)

		Dim PdfExport As New DataDynamics.ActiveReports.Export.Pdf.PdfExport
		Dim MemStream As New MemoryStream

		' An empty page string exports the whole report; otherwise the range entries are joined
		' back, e.g. "2-4,7".
		PdfExport.Export(ReportDocument, MemStream, If(_imageRange Is Nothing, "", String.Join(",", _imageRange)))
		MemStream.Position = 0

		' The file name comes from the report title with spaces replaced, so "Monthly Summary"
		' gives "Monthly_Summary.pdf".
		currentMessage.Attachments.Add(New System.Net.Mail.Attachment(MemStream, ReportTitle.Trim.Replace(" ", "_") & ".pdf"))

	End Sub

	Function IsValidEmail(ByVal Address As String) As Boolean

		Dim EmailTest As New Regex("^(['_a-z0-9-]+)(\.['_a-z0-9-]+)*@([a-z0-9-]+)(\.[a-z0-9-]+)*(\.[a-z]{2,5})$", RegexOptions.IgnoreCase)
		Return EmailTest.IsMatch(Address)

	End Function

	''' <summary>
	''' Splits on semicolons and returns the trimmed entries that pass IsValidEmail, in the order
	''' typed; an empty string gives an empty list.
	''' </summary>
	Public Function GetValidToAddresses(ByRef unparsedAddresses As String) As List(Of String)

		Dim retList As New List(Of String)

		For Each addressEntry As String In unparsedAddresses.Split(";")
			If addressEntry.Length > 0 AndAlso IsValidEmail(addressEntry.Trim) Then
				retList.Add(addressEntry.Trim)
			End If
		Next

		Return retList

	End Function

	Private Sub PageRangeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageRangeRadioButton.CheckedChanged
		' Leaving the range option clears the typed range, which in turn fires
		' PageRangeTextBox_TextChanged.
		If Not PageRangeRadioButton.Checked Then PageRangeTextBox.Text = ""
	End Sub

	Private Sub PageRangeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageRangeTextBox.TextChanged
		' Typing a range selects the range option, and clearing the box selects all pages, so the
		' radio buttons follow the text.
		If PageRangeTextBox.Text.Trim <> "" Then
			PageRangeRadioButton.Checked = True
		Else
			AllPagesRadioButton.Checked = True
		End If
	End Sub

	Private Sub CcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CcButton.Click

		Dim frmEmail As New frmEmailLookup

		If frmEmail.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

			If CcTextBox.Text.Trim.Length = 0 Then
				CcTextBox.Text = frmEmail.SelectedAddress
			Else
				CcTextBox.Text &= "; " & frmEmail.SelectedAddress
			End If

		End If

	End Sub

	Private Sub BccButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BccButton.Click

		Dim frmEmail As New frmEmailLookup

		If frmEmail.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

			If BccTextBox.Text.Trim.Length = 0 Then
				BccTextBox.Text = frmEmail.SelectedAddress
			Else
				BccTextBox.Text &= "; " & frmEmail.SelectedAddress
			End If

		End If

	End Sub

    ''' <summary>
    ''' A page number compared against 1-based positions when the current-page option is used.
    ''' </summary>
    Public Property CurrentImage As Integer
    ''' <summary>
    ''' Used as the prefix of the PDF name, as in "&lt;number&gt;_Images.pdf".
    ''' </summary>
    Public Property DocumentNumber As String
    ''' <summary>
    ''' Exported as the attachment only when no images are selected; ReportTitle names that PDF.
    ''' </summary>
    Public Property ReportDocument As DataDynamics.ActiveReports.Document.Document
    Public Property ReportTitle As String

End Class
