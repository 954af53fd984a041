' Lets a user preview one statement report per customer, edit or drop recipients, and email each
' customer a PDF of its statement. The caller fills CustomerReports, keyed by customer ID, before
' the form loads, and LoadCustomers lists only those customers. A row whose address fails
' IsValidEmail gets image index 0, and ValidateEmails, EditCustomer and SendButton_Click later
' read that marker to decide on the warning and on whether Send is enabled. Sending runs
' SendMessage on a BackgroundWorker, which reads per-user SMTP options, mails one PDF per valid
' customer and reports progress. Any exception comes back as the worker's result, and the
' completion handler shows it.
Imports DataDynamics.ActiveReports.Export.Pdf
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.ComponentModel
Imports System.Data.Linq.SqlClient
Imports Atalasoft.Imaging.Codec.Pdf
Imports Atalasoft.Imaging
Imports System.IO

Public Class EmailCustomerStatementsForm

#Region "Class Variables"

    ''' <summary>
    ''' Carries the subject, body and Cc/Bcc text from the UI thread into the worker, so SendMessage
    ''' never reads the text boxes. SendButton_Click does not set the From and To fields;
    ''' SendMessage takes those from user options and customer records.
    ''' </summary>
    Public Structure MessageInfo
        Public FromAddress As String
        Public FromName As String
        Public [To] As String
        Public Subject As String
        Public Body As String
        Public Cc As String
        Public Bcc As String
    End Structure

    ''' <summary>
    ''' Holds one report per customer ID. Its keys decide which customers LoadCustomers lists,
    ''' LoadImages previews by key, and SendMessage looks up each customer here. A customer's key
    ''' and its list row must therefore be removed together.
    ''' </summary>
    Public Property CustomerReports As Dictionary(Of Integer, DataDynamics.ActiveReports.Document.Document) = New Dictionary(Of Integer, DataDynamics.ActiveReports.Document.Document)
    ''' <summary>
    ''' Key of the report being previewed. RemoveLinkLabel_LinkClicked sets it to -1 before calling
    ''' LoadImages, so that lookup finds a report only if -1 is a key in CustomerReports.
    ''' </summary>
    Private _currentCustomerId As Integer = 0
    Private _currentImageIndex As Integer = 0

    ''' <summary>
    ''' WorkerReportsProgress must stay True, because BackgroundWorker.ReportProgress throws
    ''' InvalidOperationException when it is off, and SendMessage calls it once per customer.
    ''' </summary>
    Private WithEvents _sender As New BackgroundWorker With {.WorkerReportsProgress = True}
    ''' <summary>
    ''' One client is reused for every customer message and for the confirmation. SendMessage sets
    ''' its host, port, credentials and SSL again on each send run.
    ''' </summary>
    Private WithEvents _SMTP As New Mail.SmtpClient()
    Public Property CriteriaForm As Form
    ''' <summary>
    ''' Raised from FormClosing unless ChangeCriteriaLinkLabel_LinkClicked has set _showCriteria, so
    ''' a return to the criteria form does not raise it.
    ''' </summary>
    Public Event Closing()
    Private _showCriteria As Boolean = False
    ''' <summary>
    ''' Together with _handledView, remembers the list and row whose tooltip text was last set, so
    ''' MouseMove does not reset the tooltip on every small movement within one row.
    ''' </summary>
    Private _handledItem As Integer = 0
    Private _handledView As String = ""
    Private CustomerTooltip As New System.Windows.Forms.ToolTip() With {.AutoPopDelay = 5000, .InitialDelay = 350, .ReshowDelay = 350, .ShowAlways = True}

#End Region

#Region "Viewer Handlers"

    ''' <summary>
    ''' Binds the viewer to the current customer's report and applies the zoom. Dictionary.Item
    ''' throws KeyNotFoundException for a missing key; the catch then disposes whatever document the
    ''' viewer already holds.
    ''' </summary>
    Private Sub LoadImages()
        Try
            Me.ReportPreviewViewer.Document = CustomerReports.Item(_currentCustomerId)
            SetImageViewer()
        Catch ex As Exception
            ReportPreviewViewer.Document.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Queries only customers whose IDs are keys of CustomerReports, sorted by name, and adds one
    ''' row each with the Customer entity in Tag. The item's own text stays empty and the name goes
    ''' into sub-item 1, which EditCustomer later rewrites. Example: two customers, one valid and
    ''' one blank address, give one black and one gray row, a visible warning and an enabled Send
    ''' button.
    ''' </summary>
    Private Sub LoadCustomers()
        Dim Db As New ServerDataDC
        Dim MissingEmails As Boolean = False
        Dim CustomersWithEmails As Boolean = False
        Dim c As List(Of Customer) = (From Customers In Db.Customers
                                      Where CustomerReports.Keys.Contains(Customers.CustomerID)
                                      Order By Customers.Name Select Customers).ToList

        For Each theCustomer As Customer In c
            Dim CustomerItem As New ListViewItem
            CustomerItem.Tag = theCustomer
            CustomerItem.SubItems.Add(theCustomer.Name)
            If IsValidEmail(theCustomer.EMail) Then
                CustomerItem.ImageIndex = -1
                CustomerItem.ForeColor = Color.Black
                CustomerItem.ToolTipText = "Email Address:  " & theCustomer.EMail
                CustomersWithEmails = True
            Else
                ' Image index 0 is the missing-address marker that every later check reads. These
                ' rows get no tooltip text.
                CustomerItem.ImageIndex = 0
                MissingEmails = True
                CustomerItem.ForeColor = Color.Gray
            End If
            CustomerListView.Items.Add(CustomerItem)
        Next

        WarningKeyLabel.Visible = MissingEmails
        WarningKeyPictureBox.Visible = MissingEmails
        SendButton.Enabled = CustomersWithEmails
    End Sub

    Private Sub SetImageViewer()
        ReportPreviewViewer.ReportViewer.Zoom = -1
    End Sub

#End Region

#Region "Form Handlers"

    Private Sub EmailCustomerStatementsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only ChangeCriteriaLinkLabel_LinkClicked sets _showCriteria. Closing is therefore raised
        ' on Cancel, after a successful send and on the window's close box.
        If Not Me._showCriteria Then RaiseEvent Closing()
    End Sub

    Private Sub EmailCustomerStatementsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCustomers()

        ' Default subject and body come from the stored options each time the form loads,
        ' replacing whatever text the box holds.
        SubjectTextBox.Text = GetOption("email_default_subject")
        BodyTextBox.Text = GetOption("email_default_body")

        ' Selecting the first row fires SelectedIndexChanged, which loads its preview. With no
        ' customers listed, nothing is selected and no report is previewed.
        If CustomerListView.Items.Count >= 1 Then
            CustomerListView.Items(0).Selected = True
        End If
    End Sub

    Private Sub CustomerListView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerListView.DoubleClick
        If Me.CustomerListView.SelectedItems.Count = 1 Then

            Dim c As Customer = CType(Me.CustomerListView.SelectedItems(0).Tag, Customer)
            EditCustomer(c.CustomerID)

        End If
    End Sub

    Private Sub CustomerListView_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CustomerListView.MouseMove
        Dim ec As ListView = CType(sender, ListView)
        Dim currentItem As ListViewItem = ec.GetItemAt(e.X, e.Y)

        ShowCustomerTooltip(currentItem)

    End Sub

    ''' <summary>
    ''' A Nothing item, meaning the pointer is over empty space, clears the tooltip and returns
    ''' before the cache fields change. Otherwise the tooltip is set only when the row differs from
    ''' the last handled one. Rows with an invalid address carry empty tooltip text.
    ''' </summary>
    Private Sub ShowCustomerTooltip(ByRef currentItem As ListViewItem)

        If currentItem Is Nothing Then
            Me.CustomerTooltip.SetToolTip(Me.CustomerListView, "")
            Return
        End If

        ' Same list and same index as the last call means the tooltip already holds this row's
        ' text.
        If Me._handledView = Me.CustomerListView.Name And Me._handledItem = currentItem.Index Then
            Return
        End If

        If currentItem IsNot Nothing Then
            Me.CustomerTooltip.SetToolTip(Me.CustomerListView, currentItem.ToolTipText)
        Else
            Me.CustomerTooltip.SetToolTip(Me.CustomerListView, "")
        End If

        Me._handledView = Me.CustomerListView.Name
        Me._handledItem = currentItem.Index

    End Sub

    Private Sub CustomerListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerListView.SelectedIndexChanged

        'The selected item was being cleared when the mouse pointer was moved beyond the borders of 
        'the DocuPro window, allowing the form to lose an selected customer. With the form in this "selection hysteria"  
        'and a customer listed without an email address, the form would throw exception and close if the user tried to preview
        'that customer's report. 
        '
        'Added an If statement to determine if there was a selected item and various enabling/disabling 
        'the Edit/Remove/Preview features dependent on the selection of listview items. 

        If (Me.CustomerListView.SelectedItems.Count = 1) Then
            ' Tag holds the Customer set by LoadCustomers, or the entity EditCustomer put there
            ' after an edit.
            Dim c As Customer = CType(Me.CustomerListView.SelectedItems(0).Tag, Customer)
            Me._currentCustomerId = c.CustomerID
            Me._currentImageIndex = 0

            LoadImages()
            EditLinkLabel.Enabled = True
            RemoveLinkLabel.Enabled = True

            ' Shows the row's tooltip as soon as it is selected, not only on hover. For an
            ' invalid-address row the text is empty.
            Me.CustomerTooltip.Show(CustomerListView.SelectedItems(0).ToolTipText, CustomerListView)
        Else
            EditLinkLabel.Enabled = False
            RemoveLinkLabel.Enabled = False
        End If

    End Sub

#End Region

#Region "Email Handling"

    'Validate To, CC, and BCC email strings thoroughly to avoid sending 
    'confidential emails to addresses supplied by others in OCR'd strings
    ' A combination of a valid address combined with gibberish OCR'd from an image
    ' will pass a simple IsValidEmail validation

    Private Function IsValidEmail(ByVal Address As String) As Boolean

        Const strRegex As String = "^(['_a-z0-9-]+)(\.['_a-z0-9-]+)*@([a-z0-9-]+)(\.[a-z0-9-]+)*(\.[a-z]{2,5})$"
        Dim re As Regex = New Regex(strRegex, RegexOptions.IgnoreCase)
        ' Appending "" turns a Nothing address into an empty string, which the pattern rejects, so
        ' a customer with no email on file counts as invalid instead of raising an exception.
        Return re.IsMatch(Address & "")

    End Function

    Public Function GetValidToAddresses(ByRef unparsedAddresses As String) As List(Of String)
        Dim returnVal As New List(Of String)
        For Each split As String In unparsedAddresses.Split(";"c)
            If split.Length > 0 AndAlso IsValidEmail(split.Trim()) Then
                returnVal.Add(split.Trim())
            End If
        Next

        Return returnVal
    End Function

    ''' <summary>
    ''' Opens the details dialog and, only on OK, reloads the customer through a new data context
    ''' and refreshes that one row. MissingEmails is rebuilt from the edited row plus every other
    ''' row's image marker. CustomersWithEmails starts from the current Send state, so here it can
    ''' enable Send but never turn it off.
    ''' </summary>
    Private Sub EditCustomer(ByVal customerId As Integer)

        Dim frmDetails As New frmCustomerDetails
        frmDetails.LoadCustomer(customerId)

        If frmDetails.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim db As New ServerDataDC
            Dim theCustomer As Customer = db.Customers.Where(Function(c) c.CustomerID = customerId).FirstOrDefault

            ' If no customer with this ID is found, the list is left unchanged.
            If theCustomer Is Nothing Then Return

            Dim MissingEmails As Boolean = False
            Dim PreviousSendButtonState As Boolean = SendButton.Enabled
            Dim CustomersWithEmails As Boolean = PreviousSendButtonState

            For Each CustomerItem As ListViewItem In CustomerListView.Items
                Dim c As Customer = CType(CustomerItem.Tag, Customer)

                If c.CustomerID = customerId Then
                    ' Replacing Tag with the freshly loaded entity makes a later send use the
                    ' edited name and address.
                    CustomerItem.Tag = theCustomer
                    CustomerItem.SubItems(1).Text = theCustomer.Name
                    If IsValidEmail(theCustomer.EMail) Then
                        CustomerItem.ImageIndex = -1
                        CustomerItem.ForeColor = Color.Black
                        CustomerItem.ToolTipText = "Email Address:  " & theCustomer.EMail
                        CustomersWithEmails = True
                    Else
                        CustomerItem.ImageIndex = 0
                        MissingEmails = True
                        CustomerItem.ForeColor = Color.Gray
                        ' Clears the old address from the tooltip once the address is no longer
                        ' valid.
                        CustomerItem.ToolTipText = ""
                    End If
                Else
                    If CustomerItem.ImageIndex = 0 Then MissingEmails = True
                End If
            Next

            WarningKeyLabel.Visible = MissingEmails
            WarningKeyPictureBox.Visible = MissingEmails
            SendButton.Enabled = CustomersWithEmails

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the warning and Send state from the image markers alone. With an empty list both
    ''' flags stay False, so the warning hides and Send is disabled.
    ''' </summary>
    Private Sub ValidateEmails()
        Dim MissingEmails As Boolean = False
        Dim CustomersWithEmails As Boolean = False

        For Each CustomerItem As ListViewItem In CustomerListView.Items
            If CustomerItem.ImageIndex = 0 Then
                MissingEmails = True
            Else
                CustomersWithEmails = True
            End If
        Next

        WarningKeyLabel.Visible = MissingEmails
        WarningKeyPictureBox.Visible = MissingEmails
        SendButton.Enabled = CustomersWithEmails
    End Sub

    Private Sub RemoveLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RemoveLinkLabel.LinkClicked
        If CustomerListView.SelectedItems.Count = 1 Then
            Dim CustomerToRemove As Customer = CType(CustomerListView.SelectedItems(0).Tag, Customer)

            If MessageBox.Show("Remove the customer """ & CustomerToRemove.Name & """ from the email list?", "Remove customer", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'Removes CustomerID of exempt customer from dictionary
                'that before has the customer's attached images produced from 
                'the filtered grid view
                CustomerReports.Remove(CustomerToRemove.CustomerID)

                'Disables PDF file from being added as an attachment when sending mail
                CustomerListView.Items.Remove(CustomerListView.SelectedItems(0))

                'Verifies if a customer has a missing email or not.
                'Disables email being sent if customer has a missing address.
                ValidateEmails()

                'Reset current customer id
                Me._currentCustomerId = -1
                ' Sets the preview from the -1 key set above rather than from another customer's
                ' report.
                LoadImages()
            End If
        End If
    End Sub

    Private Sub EditLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EditLinkLabel.LinkClicked
        If Me.CustomerListView.SelectedItems.Count = 1 Then

            Dim theCustomer As Customer = CType(CustomerListView.SelectedItems(0).Tag, Customer)
            EditCustomer(theCustomer.CustomerID)

        End If
    End Sub

    ''' <summary>
    ''' Appends the looked-up address with "; ", the separator that ValidateForm and
    ''' GetValidToAddresses split on. An empty or blank box is replaced instead of appended to.
    ''' </summary>
    Private Sub CcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CcButton.Click

        Dim formLookup As New frmEmailLookup
        If formLookup.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If CcTextBox.Text.Trim.Length = 0 Then
                CcTextBox.Text = formLookup.SelectedAddress
            Else
                CcTextBox.Text &= "; " & formLookup.SelectedAddress
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same replace-or-append rule as CcButton_Click, for the Bcc box.
    ''' </summary>
    Private Sub BccButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BccButton.Click
        Dim formLookup As New frmEmailLookup
        If formLookup.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            If BccTextBox.Text.Trim.Length = 0 Then
                BccTextBox.Text = formLookup.SelectedAddress
            Else
                BccTextBox.Text &= "; " & formLookup.SelectedAddress
            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds a PDF from image streams. Each stream is rewound to 0 and added as a PdfImage
    ''' compressed with CCITT Group 4. The returned stream is rewound so a caller can attach or read
    ''' it directly.
    ''' </summary>
    Private Function GetRedactedPdf(ByVal allImages As List(Of IO.MemoryStream)) As IO.Stream

        Dim myPdfEncoder As New PdfEncoder()
        Dim ImageCollection As New PdfImageCollection

        Dim imgStream As MemoryStream
        For Each imgStream In allImages
            imgStream.Position = 0
            ImageCollection.Add(New PdfImage(imgStream, -1, PdfCompressionType.CcittG4))
        Next

        Dim pdfStream As New MemoryStream

        myPdfEncoder.Save(pdfStream, ImageCollection, Nothing)
        pdfStream.Seek(0, SeekOrigin.Begin)

        'Read data
        Dim buffer(pdfStream.Length) As Byte
        pdfStream.Read(buffer, 0, pdfStream.Length)
        pdfStream.Position = 0

        Return pdfStream

    End Function

    ''' <summary>
    ''' Exports the ActiveReports document to an in-memory PDF, with the application name and the
    ''' current Windows user as metadata. The stream is rewound before it is returned. The caller
    ''' owns the stream and disposes it, as SendMessage does after each send.
    ''' </summary>
    Public Function GetRedactedPdf(ByVal reportDocument As DataDynamics.ActiveReports.Document.Document) As IO.Stream

        Dim PdfExport1 As PdfExport = New PdfExport
        Dim MailMessage1 As New MailMessage

        'Define PDF Export Options
        PdfExport1.Options.Application = "Document Pro"
        PdfExport1.Options.Author = My.User.Name
        PdfExport1.Options.Subject = ""
        PdfExport1.Options.Title = ""

        'Generate PDF data stream    
        Dim PdfDataStream As New IO.MemoryStream()
        PdfExport1.Export(reportDocument, PdfDataStream)
        PdfDataStream.Position = 0

        Return PdfDataStream

    End Function

    ''' <summary>
    ''' Validates Cc and Bcc, then locks the form and copies the message fields and every listed
    ''' customer, including invalid ones, which SendMessage skips. If any row carries the
    ''' missing-address marker, the user must answer OK; Cancel restores the controls. The worker
    ''' receives an array of {MessageInfo, List(Of Customer)}, the order _sender_DoWork unpacks.
    ''' </summary>
    Private Sub SendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendButton.Click

        Dim m As New MessageInfo

        If ValidateForm() Then

            ' This also disables Send, so a second click cannot call RunWorkerAsync while the
            ' worker is busy; that call throws InvalidOperationException on a busy worker.
            SetControlState(False)
            Me.Cursor = Cursors.WaitCursor
            SendProgress.Visible = True
            lblStatus.Visible = True

            m.Subject = SubjectTextBox.Text
            m.Body = BodyTextBox.Text
            m.Cc = CcTextBox.Text
            m.Bcc = BccTextBox.Text

            Dim customers As New List(Of Customer)
            Dim MissingEmails As Boolean = False
            For Each li As ListViewItem In CustomerListView.Items
                customers.Add(CType(li.Tag, Customer))
                If li.ImageIndex = 0 Then MissingEmails = True
            Next

            If MissingEmails Then
                If MessageBox.Show("One or more of the intended recipients has a missing or incorrectly formatted email address.  " & _
                                   "These customers will not receive your message.", _
                                   "Invalid Email Address", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                    _sender.RunWorkerAsync(New Object() {m, customers})
                Else
                    SetControlState(True)
                    Me.Cursor = Cursors.Default
                    SendProgress.Visible = False
                    lblStatus.Visible = False
                    Application.DoEvents()
                End If
            Else
                _sender.RunWorkerAsync(New Object() {m, customers})
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stops at the first bad Cc entry and at the first bad Bcc entry, so it adds at most one
    ''' warning for each box. Blank pieces between semicolons are ignored. Returns True when nothing
    ''' is wrong or when the user accepts the warning dialog with OK. Accepted bad addresses are
    ''' later dropped by GetValidToAddresses.
    ''' </summary>
    Public Function ValidateForm() As Boolean

        Dim newWarningDialog As New frmWarnList
        Dim verified As Boolean = False

        For Each Location As String In CcTextBox.Text.Split(";"c)
            If Location.Trim <> "" AndAlso Not IsValidEmail(Location.Trim()) Then
                ' show an error message
                newWarningDialog.AddWarning("One or more CC addresses are not valid.", True, -1)
                verified = True
                Exit For
            End If
        Next

        For Each Location As String In BccTextBox.Text.Split(";"c)
            If Location.Trim <> "" AndAlso Not IsValidEmail(Location.Trim()) Then
                ' show an error message
                newWarningDialog.AddWarning("One or more BCC addresses are not valid.", True, -1)
                verified = True
                Exit For
            End If
        Next

        If verified Then
            If Not newWarningDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Enabling sets Edit, Remove and Send back on whatever the current selection or address state
    ''' is.
    ''' </summary>
    Public Sub SetControlState(ByVal enabled As Boolean)
        CustomerListView.Enabled = enabled
        SubjectTextBox.Enabled = enabled
        BodyTextBox.Enabled = enabled
        SendButton.Enabled = enabled
        CancelButton.Enabled = enabled
        CcTextBox.Enabled = enabled
        CcButton.Enabled = enabled
        BccTextBox.Enabled = enabled
        BccButton.Enabled = enabled
        RemoveLinkLabel.Enabled = enabled
        EditLinkLabel.Enabled = enabled
    End Sub

    Private Sub _sender_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _sender.DoWork
        ' Unpacks the array in the order SendButton_Click built it. SendMessage returns either its
        ' caught exception or Nothing, and that value becomes e.Result.
        e.Result = SendMessage(CType(e.Argument(0), MessageInfo), CType(e.Argument(1), List(Of Customer)))
    End Sub

    Private Sub _sender_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _sender.ProgressChanged
        ' Runs on the UI thread with the percentage SendMessage reported.
        SendProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub _sender_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _sender.RunWorkerCompleted
        ' SendMessage catches every exception, so a failure arrives here through e.Result rather
        ' than e.Error. Nothing means every customer send and the confirmation finished. On
        ' failure the form reopens for editing, and any mails sent before the error remain sent.
        Dim Exp As Exception = CType(e.Result, Exception)

        If Exp IsNot Nothing Then
            MessageBox.Show(Exp.Message, _
                            "Email Images", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetControlState(True)
            Me.Cursor = Cursors.Default
            SendProgress.Visible = False
            lblStatus.Visible = False
            Application.DoEvents()
        Else
            MessageBox.Show("Customer Statements have been sent.", _
                            "Email sent", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Closing this form here raises Closing, because _showCriteria is still False.
            If CriteriaForm IsNot Nothing Then CriteriaForm.Close()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Records each delivered mail for the confirmation summary. attachments holds display lines of
    ''' name and size, not file paths.
    ''' </summary>
    Private Structure SentMail
        Public sentToAddress As String
        Public sentToName As String
        Public attachments As List(Of String)
    End Structure

    ''' <summary>
    ''' Runs on the worker thread. Configures _SMTP from per-user options, then sends one message
    ''' per customer with a valid address, each with its own PDF, and finally the optional
    ''' confirmation. The first exception ends the loop and is returned, so the customers after it
    ''' and the confirmation are not sent.
    ''' </summary>
    Private Function SendMessage(ByVal messageDetails As MessageInfo, ByVal customers As List(Of Customer)) As Exception

        Try
            _SMTP.Host = GetOptionByUser("email_server", CurrentUser.UserID)
            'Port
            Dim Port As String = GetOptionByUser("email_port", CurrentUser.UserID)
            ' Val reads the leading number, so a blank or non-numeric option gives 0 and leaves
            ' the client's current port; "587" sets port 587.
            If Val(Port) > 0 Then
                _SMTP.Port = CInt(Val(Port))
            End If

            'Authenticated?
            Dim Auth As String = GetOptionByUser("email_auth", CurrentUser.UserID)
            ' Credentials are set only when the option is exactly "yes"; otherwise this run leaves
            ' UseDefaultCredentials and Credentials as they are.
            If Auth = "yes" Then
                _SMTP.UseDefaultCredentials = False

                Dim AuthUser As String = GetOptionByUser("email_user", CurrentUser.UserID)
                Dim AuthPass As String = GetOptionByUser("email_pass", CurrentUser.UserID)
                Dim Crypt As New DocuProSecUtil.Security
                Dim basicAuth As NetworkCredential = Nothing

                'Decrypt the password if there is one
                If AuthPass <> "" Then
                    ' Decrypts the stored password only when one is stored; an empty password goes
                    ' into the credential unchanged.
                    AuthPass = Crypt.Decrypt(AuthPass, "ENCRYPTION_KEY_PLACEHOLDER")
                End If

                'Create the authentication object
                basicAuth = New NetworkCredential(AuthUser, AuthPass)

                'Include the authentication object if there is one
                If basicAuth IsNot Nothing Then _SMTP.Credentials = basicAuth

            End If

            'Encrypted (SSL)?
            Dim Ssl As String = GetOptionByUser("email_ssl", CurrentUser.UserID)
            ' SSL is only ever switched on here, so on this reused client a True from an earlier
            ' run stays in effect.
            If Ssl = "yes" Then
                _SMTP.EnableSsl = True
            End If

            'Get the sender display name and address
            Dim senderName As String = GetOptionByUser("email_name", CurrentUser.UserID)
            Dim senderAddress As String = GetOptionByUser("email_address", CurrentUser.UserID)
            ' MailAddress throws FormatException for a malformed sender address. The catch below
            ' returns it before any customer is mailed.
            Dim fromAddress As New MailAddress(senderAddress, senderName)

            Dim sentMails As New List(Of SentMail)

            Dim sendCount As Integer = 0
            For Each theCustomer As Customer In customers
                sendCount += 1
                ' A customer that fails validation is skipped but still counted, so progress
                ' reaches 100 even when not every customer is mailed.
                If IsValidEmail(theCustomer.EMail) Then
                    Dim aMail As New MailMessage
                    Dim attachmentList As New List(Of String)
                    aMail.Subject = messageDetails.Subject
                    aMail.To.Add(theCustomer.EMail)
                    aMail.From = fromAddress
                    aMail.Body = messageDetails.Body
                    ' The disclaimer goes after two blank lines, only when that option is "yes".
                    ' messageDetails.Body itself is not changed, so the confirmation quotes the
                    ' text without the disclaimer.
                    If GetOption("use_email_disclaimer") = "yes" Then
                        aMail.Body &= Environment.NewLine & Environment.NewLine & Environment.NewLine & GetOption("email_disclaimer")
                    End If
                    For Each li As String In GetValidToAddresses(messageDetails.Cc)
                        aMail.CC.Add(li)
                    Next

                    For Each li As String In GetValidToAddresses(messageDetails.Bcc)
                        aMail.Bcc.Add(li)
                    Next

                    ' CustomerReports must still hold a key for every listed customer;
                    ' RemoveLinkLabel_LinkClicked removes the key and the row together.
                    Dim pdfStream As IO.Stream = GetRedactedPdf(CustomerReports(theCustomer.CustomerID))

                    pdfStream.Position = 0

                    ' Genericize file name for all emails
                    attachmentList.Add("    CustomerStatement.pdf  (" & CInt(pdfStream.Length / 1024) + 1 & " KB)")

                    pdfStream.Position = 0
                    aMail.Attachments.Add(New System.Net.Mail.Attachment(pdfStream, "CustomerStatement.pdf"))

                    ' Send is synchronous. An SMTP error throws here and ends the run before this
                    ' customer is recorded in sentMails.
                    _SMTP.Send(aMail)

                    sentMails.Add(New SentMail() With {.sentToAddress = theCustomer.EMail, .sentToName = theCustomer.Name, .attachments = attachmentList})

                    ' The PDF stream is closed only after Send, because the attachment reads from
                    ' it while the message is sent.
                    pdfStream.Close()
                    pdfStream.Dispose()


                End If
                ' Percentage is the loop count over the list's row count, and CInt rounds it.
                ' Example: 1 of 3 gives 33.3, which becomes 33.
                _sender.ReportProgress(CInt(sendCount / CustomerListView.Items.Count * 100))
            Next

            ' Reached only after every customer send has succeeded.
            SendConfirmation(sentMails, fromAddress, messageDetails.Body)

        Catch ex As Exception
            Return ex
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Sends nothing unless "email_confirm" is "yes". The summary goes to the sender's own address
    ''' and lists each recipient's name and address with its attachment lines, then quotes the
    ''' message text. The plural "s" depends only on the counts; one mail reads "The following 1
    ''' message were sent:".
    ''' </summary>
    Private Sub SendConfirmation(ByVal sentMails As List(Of EmailCustomerStatementsForm.SentMail), ByVal fromAddress As MailAddress, ByVal messageBody As String)

        If GetOptionByUser("email_confirm", CurrentUser.UserID) <> "yes" Then Return

        Dim confirmMail As New MailMessage
        confirmMail.Subject = "Document Pro Email Confirmation"
        confirmMail.Body = "A group of Customer Statement email messages were sent from DocuPro on " & Now.ToShortDateString & " at " & Now.ToShortTimeString & "." & _
            Environment.NewLine & Environment.NewLine & _
            "The following " & sentMails.Count & " message" & CStr(If(sentMails.Count = 1, "", "s")) & " were sent:"
        confirmMail.To.Add(fromAddress.Address)
        confirmMail.From = fromAddress

        For Each li As EmailCustomerStatementsForm.SentMail In sentMails
            confirmMail.Body &= Environment.NewLine & Environment.NewLine & _
                "To: " & li.sentToName & "(" & li.sentToAddress & ") with attachment" & CStr(If(li.attachments.Count = 1, "", "s")) & ":"
            For Each att As String In li.attachments
                confirmMail.Body &= Environment.NewLine & "   " & att
            Next
        Next

        confirmMail.Body &= Environment.NewLine & Environment.NewLine & "The message included the following text:" & Environment.NewLine & """" & messageBody & """"

        _SMTP.Send(confirmMail)

    End Sub

#End Region

#Region "Button Handlers"

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        ' Cancel also closes the criteria form, and Closing is raised because _showCriteria is
        ' False.
        If CriteriaForm IsNot Nothing Then CriteriaForm.Close()
        Me.Close()

    End Sub

    Private Sub ChangeCriteriaLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ChangeCriteriaLinkLabel.LinkClicked

        Dim critForm As Form

        ' Shows the existing criteria form again when one is set. Otherwise it opens a new
        ' frmCustomerStatement owned by MainForm.
        If Me.CriteriaForm IsNot Nothing Then
            critForm = Me.CriteriaForm
            critForm.Show()
        Else
            critForm = New frmCustomerStatement
            critForm.Show(MainForm)
        End If

        ' Set before Close, so FormClosing skips raising Closing for this switch back to the
        ' criteria form.
        _showCriteria = True
        Me.Close()

    End Sub

#End Region
    
End Class
