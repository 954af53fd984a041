' Holds the module's shared enumerations and plain data structures, plus helpers for desktop
' shortcut setup, document number lookup, document deletion, instrument name casing, image cleanup
' and a dialog-showing flag. Deletion is the longest path: after confirmation it exports the
' document to a timestamped folder, reads the document number, deletes the document and logs the
' event, all on one connection and transaction, and it commits or closes only what it opened
' itself. Database access uses OleDb with DBConStr, except for one lookup through a LINQ data
' context. CloseDialog and AddWndProcHandler share the ShowingDialog flag: it is set when a form
' is registered and cleared when that form closes.
Partial Module modMain

#Region "Enumerations"
    Public Enum AccountType As Integer
        Cash = 1
        Credit = 2
        Debit = 3
    End Enum

    Public Enum DataServer As Long
        MSSQL = 1
        Jet = 2
    End Enum

    Public Enum EventItemType As Integer
        None = 1
        Document = 2
        Receipt = 3
        ErrorEvent = 4
        MarriageLicense = 5
        TorrensCertificates = 6
    End Enum

    Public Enum ReceiptChangeField As Integer
        CustomerName = 1
        DateTime = 2
        ItemFees = 3
        PaymentAdded = 4
        PaymentRemoved = 5
        RefundAdded = 6
        RefundRemoved = 7
    End Enum

    Public Enum RevenueAccountType As Integer
        Revenue = 1
        Receivable = 2
    End Enum

    ''' <summary>
    ''' No member has the value 6, so AutoIndexed is 7; converting 6 to this type gives an unnamed
    ''' value rather than an error.
    ''' </summary>
    Public Enum WorkflowTaskKeys As Integer
        Created = 1
        Scanned = 2
        Indexed = 3
        Validated = 4
        Returned = 5
        AutoIndexed = 7
    End Enum
#End Region

#Region "Structures"
    Public Structure CityState
        Public City As String
        Public State As String
    End Structure

    Public Structure ClassInfo
        Public ClassID As Long
        Public ClassName As String
    End Structure

    Public Structure CustomField
        Public FieldID As Integer
        Public FieldName As String
        Public FieldType As String
        Public MaxLength As Integer
        Public ListValues As String
        Public SortOrder As Integer
    End Structure

    Public Structure CustomerInfo
        Public CustomerID As String
        Public Name As String
        Public Address1 As String
        Public Address2 As String
        Public City As String
        Public State As String
        Public Zip As String
    End Structure

    Public Structure FeeItem
        Public FeeItemID As Integer
        Public FeeName As String
        Public Formula As String
        Public AccountID As Integer
        Public AccountName As String
        Public Active As Boolean
        Public LabelCode As String
    End Structure

    Public Structure InstrumentInfo
        Public Instrument As String
        Public Book As String
        Public Page As String
        Public VolCert As String
        Public InstrumentID As Long
        Public BookID As String
        Public Primary As Boolean
        Public UseAuto As Boolean
        Public HasChanged As Boolean
        Public CanRelease As Boolean
    End Structure

    Public Structure LegalInfo
        Public City As String
        Public Subdivision As String
        Public CityID As Integer
        Public SubdivisionID As Integer
        Public Lot As String
        Public Block As String
        Public Twp As String
        Public Rge As String
        Public Sec As String
        Public Abstract As String
        Public Survey As String
        Public Legal As String
        Public LegalCompare As Long
        Public Custom1 As String
        Public Custom2 As String
        Public Custom3 As String
        Public Notes As String
        Public Sort As Long
        Public Page As Integer
        Public LegalID As Integer
    End Structure

    Public Structure LoggingMessage
        Public Title As String
        Public Message As String
        Public EventType As EventItemType
        Public ItemID As Integer
    End Structure

    Public Structure PartyDetails
        Public PartyName As String
        Public Address1 As String
        Public Address2 As String
        Public City As String
        Public State As String
        Public Zip As String
    End Structure

    Public Structure RelatedDocInfo
        Public DocID As Long
        Public DocNumber As String
        Public InstrumentType As String
        Public Book As String
        Public Page As String
        Public VolCert As String
        Public PartialRelease As Boolean
        Public FullRelease As Boolean
        Public Released As Boolean
        Public Sort As Long
        Public PrimaryID As Integer
    End Structure
#End Region

#Region "Variables"
    ' Constant
    ' Globals

#End Region

    ''' <summary>
    ''' Acts only when the application is network deployed (ClickOnce) and the first-run setting is
    ''' still true. It reads the entry assembly's company attribute, deletes desktop shortcuts with
    ''' older names, then copies the Start menu .appref-ms from Programs\&lt;company&gt;\ to the
    ''' desktop. Errors from file deletion and copying are swallowed, so this never raises to the
    ''' caller.
    ''' </summary>
    Public Sub AddDesktopShortcut()
        Dim company As String

        Dim currentApp As System.Deployment.Application.ApplicationDeployment

        ' Desktop shortcuts with these earlier names are removed, so only the current shortcutName
        ' remains on the desktop.
        Dim DocuProShortCuts As New List(Of String)
        DocuProShortCuts.Add("Document Pro")
        DocuProShortCuts.Add("Document Pro 9.1")
        DocuProShortCuts.Add("Document Pro 9.2")
        DocuProShortCuts.Add("Document Pro 9.3")
        DocuProShortCuts.Add("Document Pro 9.4")
        Dim shortcutName As String = "Document Pro 9.5"
        Dim assembly As Reflection.Assembly
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then

            'Do not attempt to add a shortcut if the assembly does not have a company configured for it 
            If My.Settings.IsFirstRun Then
                ' The flag is cleared before any file work. Once the setting is stored, a failed
                ' copy below is not attempted again.
                My.Settings.IsFirstRun = False
                assembly = Reflection.Assembly.GetEntryAssembly()

                If Attribute.IsDefined(assembly, GetType(Reflection.AssemblyCompanyAttribute)) Then
                    Dim ass As Reflection.AssemblyCompanyAttribute = CType(Attribute.GetCustomAttribute(assembly, GetType(Reflection.AssemblyCompanyAttribute)), Reflection.AssemblyCompanyAttribute)
                    company = ass.Company
                End If
                ' company stays Nothing when the attribute is absent. IsNullOrEmpty covers both
                ' that case and an empty company, and either one skips all shortcut work.
                If (Not String.IsNullOrEmpty(company)) Then
                    For Each [short] As String In DocuProShortCuts
                        Dim otherShortcut As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & "\" & [short] & ".appref-ms"
                        If (System.IO.File.Exists(otherShortcut)) Then
                            ' Each delete has its own Try, so a file that cannot be removed does
                            ' not stop the loop from reaching the other names.
                            Try
                                System.IO.File.Delete(otherShortcut)
                            Catch ex As Exception

                            End Try
                        End If
                    Next
                    Dim shortcutLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & "\" & shortcutName & ".appref-ms"
                    ' For shortcutName "Document Pro 9.5" the source is
                    ' <Programs>\<company>\Document Pro 9.5.appref-ms, the Start menu entry whose
                    ' folder is named after the company.
                    Dim startMenuLocation As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Programs) & "\" & company & "\" & shortcutName & ".appref-ms"
                    Try
                        ' Overwrite is True, so an existing desktop shortcut with the same name is
                        ' replaced. A missing Start menu file throws, and the exception is
                        ' swallowed.
                        System.IO.File.Copy(startMenuLocation, shortcutLocation, True)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any and First are two separate queries against the data context. When no document has this
    ''' DocID, the result is an empty string.
    ''' </summary>
    Public Function GetDocNumberFromIDLinq(ByVal docID As Integer) As String

        Dim db As New ServerDataDC
        Dim docQuery As IQueryable(Of Document) = db.Documents.Where(Function(d) d.DocID = docID)
        If (docQuery.Any()) Then
            Return docQuery.First().DocNumber
        Else
            Return ""
        End If

    End Function
    ''' <summary>
    ''' Runs on the caller's connection and transaction, so inside RecycleDocument it reads the row
    ''' before the delete runs on that same transaction. When no row matches, ExecuteScalar returns
    ''' Nothing, and concatenating "" turns that into an empty string.
    ''' </summary>
    Public Function GetDocNumberFromID(ByVal docID As Integer, ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction) As String

        Dim comm As New OleDb.OleDbCommand

        comm.Connection = con
        comm.Transaction = trans
        comm.CommandText = "SELECT DocNumber FROM Documents WHERE DocID = ?"
        comm.Parameters.AddWithValue("@DocID", docID)

        Dim docNum As String = comm.ExecuteScalar & ""

        Return docNum

    End Function

    ''' <summary>
    '''     Removes the document from view to the current active user, this will not delete any other related document or data.
    ''' </summary>
    ''' <param name="docID">The DocID of the document to recycle</param>
    Public Function RecycleDocument(ByVal docID As Integer, Optional ByVal prompt As Boolean = True,
                                 Optional ByVal con As OleDb.OleDbConnection = Nothing,
                                 Optional ByVal transaction As OleDb.OleDbTransaction = Nothing,
                                 Optional ByVal logEvent As Boolean = True) As Boolean

        ' The exporter is set to write data, images, extended fields, legals, parties and related
        ' documents, so the copy in DeletedDocs holds the full record before the row is deleted.
        Dim exp As New DocuPro.Export.Exporter
        Dim exportPath As String = GetOption(DocuProResourcePath) & "\DeletedDocs\"
        ' processed marks a completed deletion and notProcessed marks a confirmation the user
        ' declined. Together they choose the notification at the end.
        Dim processed As Boolean = False
        Dim notProcessed As Boolean = False
        Dim canDelete As Boolean = False
        Dim document As Document = Nothing
        'Get user confirmation if necessary
        If prompt Then
            ' Both the receipt check and the confirmation run only when prompt is True. Callers
            ' that pass False skip both and delete straight away.
            If DocumentWasReceipted(docID) Then
                MessageBox.Show("Cannot delete a document that is attached to a receipt.", "Delete Document", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            ' Button2 (No) is the default, so pressing Enter declines the deletion.
            If MessageBox.Show("Deleting this document will cause some data to be permanently lost.  Are you sure you want to delete this document?", "Delete Document", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                canDelete = True
            End If
        Else
            canDelete = True
        End If

        If canDelete Then
            Dim _con As OleDb.OleDbConnection = Nothing
            Dim _tran As OleDb.OleDbTransaction = Nothing
            Try
                ' Ensure that the document isn't locked
                ForceCloseDocument(docID)

                ' Export delete location
                Dim docExportFolder As String = exportPath & Now.ToString("yyyy-MM-dd Hmmss") & " " & CurrentUser.UserName & " " & docID & "\"
                System.IO.Directory.CreateDirectory(docExportFolder)

                ' Connect to Database
                If con IsNot Nothing Then
                    _con = con
                Else
                    _con = New OleDb.OleDbConnection(DBConStr)
                    _con.Open()
                End If
                ' Export document before deleting it.
                With exp
                    .ExportData = True
                    .ExportImages = True
                    .IncludeExtended = True
                    .IncludeLegals = True
                    .IncludeParties = True
                    .IncludeRelating = True
                End With
                ' The same rule applies to the transaction. It is committed here, or rolled back
                ' on failure, only when this method began it. A caller's transaction is left for
                ' the caller to finish.
                If transaction IsNot Nothing Then
                    _tran = transaction
                Else
                    _tran = _con.BeginTransaction
                End If

                Dim command As New OleDb.OleDbCommand
                command.Connection = _con
                command.Transaction = _tran
                command.CommandText = "SELECT * FROM Documents WHERE DocID = ?"
                command.Parameters.AddWithValue("@DocID", docID)
                ' The row is read into a Document object before deletion so the notifier at the
                ' end still has the record after the row is gone.
                document = New DataAccess.DocumentProvider().GetDocumentFromReader(command.ExecuteReader())

                ' Export runs before DeleteDocument and on the same transaction, so it reads the
                ' data as it was before deletion.
                exp.ExportDoc(docID, _con, docExportFolder, _tran, True)
                ' The number is fetched before deletion so the log message below can name the
                ' document.
                Dim docNumber As String = GetDocNumberFromID(docID, _con, _tran)

                ' Without deleting, recycle the document
                DeleteDocument(docID, _con, _tran)

                ' Log the event
                If logEvent Then
                    ' LogEvent receives the same connection and transaction as the delete.
                    modMain.LogEvent("Document Deleted", "Document " & docNumber & " was deleted", EventItemType.Document, docID, _con, _tran)
                End If

                ' Commit the transaction and close the connection
                If transaction Is Nothing Then
                    _tran.Commit()
                End If
                If con Is Nothing Then
                    _con.Close()
                    _con.Dispose()
                End If

                processed = True

            Catch ex As Exception
                processed = False
                ' Rollback errors are swallowed so the original exception is the one raised to the
                ' caller.
                If transaction Is Nothing AndAlso _tran IsNot Nothing Then
                    Try
                        _tran.Rollback()
                    Catch
                    End Try
                End If
                If con Is Nothing AndAlso _con IsNot Nothing Then
                    _con.Close()
                    _con.Dispose()
                End If
                Throw ex
            End Try

        Else
            notProcessed = True
        End If

        ' Notify the user if there was a problem.
        If Not processed And Not notProcessed Then
            MessageBox.Show("Unable to delete this document.", "Delete Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
            OpenDocument(docID, DocOpenSource.Grid, Nothing)
        Else
            ' The deletion notification is raised only after a successful delete, and only when
            ' the document row was actually read.
            If processed Then
                If document IsNot Nothing Then
                    DocuProNotifier.OnDocumentDeletion(New Utilities.Contracts.TypeEventArgs(Of Document)(document))
                End If
            End If
        End If

        Return processed
    End Function

    ''' <summary>
    ''' Looks up the instrument name by ID on its own connection, then capitalises each word. For
    ''' "WARRANTY DEED", lowercasing and capitalising the first letter give "Warranty deed". The
    ''' loop then peels "deed" into "Deed " and prefixes "Warranty", returning "Warranty Deed " with
    ''' a trailing space. A single-word name returns without that space. No matching row returns an
    ''' empty string.
    ''' </summary>
    Public Function GetPayOrderInstrumentName(ByVal Inst As Integer) As String
        Dim con As New OleDb.OleDbConnection
        Dim comm As New OleDb.OleDbCommand
        Dim instrument As String
        Dim stTmp As String = ""
        con.ConnectionString = DBConStr
        con.Open()

        comm.Connection = con
        comm.CommandText = "SELECT Name FROM Instruments WHERE InstrumentiD = ?"
        comm.Parameters.AddWithValue("@InstrumentID", Inst)

        instrument = comm.ExecuteScalar & ""


        comm.Dispose()
        con.Close()
        con.Dispose()

        ' Change to proper case
        If instrument <> "" Then
            instrument = LCase(instrument)
            instrument = UCase(instrument.Substring(0, 1)) & instrument.Substring(1, instrument.Length - 1)
            If instrument.Contains(" ") Then
                stTmp = instrument
                instrument = ""

                ' Words are taken from the right end, one per pass, and prepended. With two spaces
                ' in a row, one pass yields an empty word, which adds an extra space, so runs of
                ' spaces are kept.
                Do While stTmp.Contains(" ")
                    Dim st As String
                    st = Trim(stTmp.Substring(stTmp.LastIndexOf(" "), stTmp.Length - stTmp.LastIndexOf(" ")))
                    stTmp = stTmp.Substring(0, stTmp.LastIndexOf(" "))
                    If st <> "" Then st = UCase(st.Substring(0, 1)) & st.Substring(1, st.Length - 1)
                    instrument = st & " " & instrument
                Loop
                If stTmp <> "" Then stTmp = UCase(stTmp.Substring(0, 1)) & stTmp.Substring(1, stTmp.Length - 1)
                instrument = stTmp & " " & instrument
            End If
        End If
        Return instrument
    End Function
    ''' <summary>
    ''' Delete the images for the given document - Will delete the image record from the database
    ''' and delete the image from the hard drive.  Used when voiding a receipt for payments.
    ''' </summary>
    Public Sub DeleteDocumentImages(ByVal DocID As Integer)
        ' Reads every image row for the document and deletes each file under
        ' Images\<RelativePath>\<FileName>, then deletes all the rows. Rows are removed even when
        ' a file was missing or could not be deleted. A failed file deletion is only logged. No
        ' transaction is used, so the file and row deletions are not undone together.
        Dim strSQL As String = "SELECT * FROM Images WHERE DocID = ?"
        Dim comm As New OleDb.OleDbCommand
        Dim imagesFolder As String = GetOption(DocuProResourcePath) & "\Images"
        Dim con As New OleDb.OleDbConnection
        con.ConnectionString = DBConStr
        con.Open()
        comm.Connection = con
        comm.CommandText = strSQL
        comm.Parameters.AddWithValue("@DocID", DocID)
        Dim reader As OleDb.OleDbDataReader = comm.ExecuteReader()
        Do While reader.Read()
            Dim imagePath As String = imagesFolder & "\" & reader("RelativePath") & "\" & reader("FileName")
            If (System.IO.File.Exists(imagePath)) Then
                Try
                    System.IO.File.Delete(imagePath)
                Catch ex As Exception
                    ' The log entry carries the exception message and the DocID, so a file left on
                    ' disk can be traced.
                    LogEvent("Failed to delete image while deleting document", ex.Message, EventItemType.Document, DocID)
                End Try
            End If
        Loop
        ' The reader must be closed before the same connection can run the DELETE. An OleDb
        ' connection allows only one open reader at a time.
        reader.Close()

        ' Delete Images
        strSQL = "DELETE FROM Images WHERE DocID = ?"
        ' The command still holds the DocID parameter added above, and the DELETE uses it for its
        ' single placeholder.
        comm.CommandText = strSQL
        comm.ExecuteNonQuery()
        reader.Dispose()
        comm.Dispose()
        con.Close()
        con.Dispose()
        LogEvent("Imaged Deleted", "Deleted the document image while voiding receipt.", EventItemType.Document, DocID)

    End Sub

    ''' <summary>
    ''' Attached to FormClosed by AddWndProcHandler. VB's relaxed delegate conversion lets this
    ''' parameterless Sub handle the event.
    ''' </summary>
    Public Sub CloseDialog()
        ShowingDialog = False
    End Sub
    ''' <summary>
    ''' Sets ShowingDialog and clears it again when the form closes. Reading newForm.Handle creates
    ''' the window handle if it does not exist yet. The ActivatedIntercept instance is not kept in
    ''' any field.
    ''' </summary>
    Public Sub AddWndProcHandler(ByRef newForm As Form)
        ShowingDialog = True
        AddHandler newForm.FormClosed, AddressOf CloseDialog
        Dim intercept As New ActivatedIntercept(newForm.Handle)

    End Sub

End Module
