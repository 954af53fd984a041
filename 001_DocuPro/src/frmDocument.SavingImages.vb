' Saves a document form's page images and related records through an OleDb connection and
' transaction that the caller supplies. SaveImages copies each new or changed page into a
' department and record-date folder, writes its Images row and any XMP metadata, and deletes the
' files the new copies replace. When a direct copy fails, it falls back on DoManualMove, which
' picks a temporary name with GetDistinctFileName. SaveAssessorNumbers, SaveBirthDeath and
' SaveCollateral write the assessor list, the birth or death record, and the collateral rows for
' the same lDocID. Every method here runs its commands on con/trans and disposes its own command,
' and none commits or rolls back.
Imports DocuPro.Extensions
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Threading

Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec

Imports DocuPro.Import

Imports Tyler
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Tile
Imports System.Data.Common
Imports Infragistics.Win

Partial Public Class frmDocument
    Inherits DocuproFormTemplate

    ''' <summary>
    ''' Writes every pending row of dtImages to disk and to the Images table, then reloads page 1
    ''' into the viewer. Rows marked "new" or "changed" are copied and upserted, rows marked
    ''' "deleted" are removed, and rows already marked "old" match no case and are skipped.
    ''' </summary>
    Public Sub SaveImages(con As OleDbConnection, trans As OleDbTransaction)
        Dim cmd As OleDbCommand = New OleDbCommand()
        ' deletedRows holds the rows to drop from dtImages after the loop. SavedFiles holds the
        ' paths to delete at the end. oldImages holds the target paths that the final delete pass
        ' must not touch.
        Dim deletedRows As Collection = New Collection()
        Dim SavedFiles As Collection = New Collection()
        Dim oldImages As Collection = New Collection()
        ' One encoder is reused for every XMP rewrite below, and only its Xmp bytes change from
        ' row to row.
        Dim enc As TiffEncoder = New TiffEncoder(CType(2, TiffCompression))
        Dim utf8 As UTF8Encoding = New UTF8Encoding()

        Dim ImageID As Integer, ImageTypeID As Integer, Page As Integer
        Dim ImageSaveDate As Date?
        Dim row As DataRow

        Dim DeptName As String, ScanPath As String, DocRelPath As String, ImgFileName As String
        Dim ImgYear As String, ImgMonth As String, ImgDay As String, ImgFilePath As String
        Dim ScanFilePath As String, OldScanFilePath As String, ImageStatus As String
        Dim sql As String, XMPData As String
        Dim RowNum As Integer

        Dim Img As AtalaImage

        ' Empties the thumbnails and the viewer before any file is copied or deleted. The
        ' LoadImage/HighlightImage calls at the end fill them again.
        ClearHighlights()
        Me.tvThumbs.Items.Clear()
        Application.DoEvents()

        CType(ImageControl.imgMain, Atalasoft.Imaging.WinControls.WorkspaceViewer).Images.Clear()
        Application.DoEvents()

        cmd.Connection = con
        cmd.Transaction = trans

        ' A new document takes the current user's department, and an existing one takes its stored
        ' iDeptID.
        If bIsNewDoc Then
            sql = "SELECT DeptName FROM Departments WHERE DeptID = " & CurrentUser.CurrentDeptID
        Else
            sql = "SELECT DeptName FROM Departments WHERE DeptID = " & iDeptID
        End If

        cmd.CommandText = sql
        ' Appending "" turns a Nothing or DBNull scalar into "", so a missing department becomes
        ' the folder name "Unknown".
        DeptName = cmd.ExecuteScalar & ""
        If DeptName = "" Then DeptName = "Unknown"

        ' If no record date is picked, the current time decides the folder.
        Dim RecordDate As Date = RecordDatePicker.Date.GetValueOrDefault()
        If Not RecordDatePicker.Date.HasValue Then RecordDate = Now

        ImgYear = RecordDate.Year.ToString
        ' "MMM" gives the current culture's short month name, and the day is padded to two digits.
        ' Day 5 of a March record ends the folder path in \Mar\05.
        ImgMonth = Format(RecordDate, "MMM")
        ImgDay = RecordDate.Day.ToString.PadLeft(2, "0"c)

        ' The images root is resource_path\Images, or StartupPath\Images when the option is empty.
        ScanPath = GetOption("resource_path")
        If ScanPath = "" Then ScanPath = Application.StartupPath
        ScanPath &= "\Images"
        If Not Directory.Exists(ScanPath) Then Directory.CreateDirectory(ScanPath)

        DocRelPath = DeptName
        If Not Directory.Exists(ScanPath & "\" & DocRelPath) Then Directory.CreateDirectory(ScanPath & "\" & DocRelPath)

        ' DocRelPath ends up as Dept\Year\Month\Day. It is both the folder the pages are copied
        ' into and the RelativePath value stored for each image.
        DocRelPath &= "\" & ImgYear & "\" & ImgMonth & "\" & ImgDay
        If Not Directory.Exists(ScanPath & "\" & DocRelPath) Then Directory.CreateDirectory(ScanPath & "\" & DocRelPath)

        'this loop is because once a file is saved with the AtalaImage.Save() or ImageCodecs.Save() methods, the file
        'becomes inaccessible even after calling Dispose()- So, we gotta save it to a tmp file if changes are made and
        'then COPY the tmp file to the real image.

        For Each row In dtImages.Rows
            ' Only changed rows that have no OldFilename go through SaveTempImage. All of them do
            ' so before any row is copied, written or deleted in the next loop.
            If row("Status") = "changed" Then
                If row("OldFilename") & "" = "" Then
                    SaveTempImage(Val(row("Page") & ""), False)
                End If
            End If
        Next

        For Each row In dtImages.Rows

            ImageStatus = row("Status") & ""

            ' Val returns 0 for empty values. An ImageID of 0 means the row has no database record
            ' yet, and an ImageTypeID of 0 falls back to type 1.
            ImageTypeID = Val(row("ImageTypeID"))
            ImageID = Val(row("ImageID") & "")
            ImageSaveDate = Nothing
            ' A DBNull LastModified leaves ImageSaveDate as Nothing.
            If TypeOf row("LastModified") Is Date Then
                ImageSaveDate = row("LastModified")
            End If

            If ImageTypeID = 0 Then ImageTypeID = 1

            Select Case ImageStatus
                Case "new", "changed"

                    ScanFilePath = row("Path") & "\" & row("Filename")
                    ' When the row records an earlier file, that file is queued for deletion.
                    ' Collection.Add throws if the same key is already present, so two rows
                    ' sharing an old path would fail here.
                    If (row("OldFilename") & "") <> "" Then
                        OldScanFilePath = row("OldPath") & "\" & row("OldFilename")
                        SavedFiles.Add(OldScanFilePath, OldScanFilePath)
                    End If

                    Page = Val(row("Page"))

                    ' Pages are named DocNumber-page with the page number padded to four digits.
                    ' DocNumber A100, page 7 gives A100-0007.tif.
                    ImgFileName = DocNumber & "-" & Page.ToString.PadLeft(4, "0"c) & ".tif"

                    ImgFilePath = ScanPath & "\" & DocRelPath & "\" & ImgFileName

                    ' If the source file is missing, nothing is copied, but the database row is
                    ' still written and the target path is still protected.
                    If File.Exists(ScanFilePath) Then
                        If ScanFilePath <> ImgFilePath Then
                            Try
                                ' The copy overwrites any existing target. Only after it succeeds
                                ' is the source queued for deletion.
                                File.Copy(ScanFilePath, ImgFilePath, True)
                                Application.DoEvents()
                                If Not SavedFiles.Contains(ScanFilePath) Then SavedFiles.Add(ScanFilePath, ScanFilePath)
                            Catch ex As Exception
                                ' If the copy fails, the source and the old file are taken off the
                                ' delete list so they survive, and DoManualMove is tried instead.
                                ' If DoManualMove throws on its last attempt, that exception
                                ' leaves SaveImages from inside this Catch.
                                If (row("OldFilename") & "") <> "" Then
                                    OldScanFilePath = row("OldPath") & "\" & row("OldFilename")
                                    If SavedFiles.Contains(OldScanFilePath) Then SavedFiles.Remove(OldScanFilePath)
                                End If
                                If SavedFiles.Contains(ScanFilePath) Then SavedFiles.Remove(ScanFilePath)

                                Dim err As String = DoManualMove(ScanFilePath, ImgFilePath)
                                ' A non-empty result is the .bak path. The .bak file, the source
                                ' and the old file are then queued for deletion. The source is
                                ' added without a key, so later Contains/Remove calls cannot find
                                ' it by path, although the final For Each still visits it.
                                If err <> "" Then
                                    SavedFiles.Add(err, err)
                                    SavedFiles.Add(ScanFilePath)
                                    If (row("OldFilename") & "") <> "" Then
                                        OldScanFilePath = row("OldPath") & "\" & row("OldFilename")
                                        SavedFiles.Add(OldScanFilePath, OldScanFilePath)
                                    End If
                                End If
                            End Try
                        Else
                            ' When the source already is the target, it must not be deleted.
                            If SavedFiles.Contains(ScanFilePath) Then SavedFiles.Remove(ScanFilePath)
                        End If
                    End If


                    ' Any path recorded here is skipped by the delete pass, even if another row
                    ' queued it.
                    If Not oldImages.Contains(ImgFilePath) Then oldImages.Add(ImgFilePath, ImgFilePath)

                    ' Inside this case the status is never "old", so every written row gets the
                    ' current time.
                    If ImageStatus <> "old" Then ImageSaveDate = Now

                    cmd.Parameters.Clear()
                    ' OleDb binds parameters by position and ignores their names, so the order of
                    ' AddWithValue calls must match the order of the ? marks.
                    If ImageID > 0 Then
                        sql = "UPDATE Images " & _
                              "SET RelativePath = ?, Filename = ?, PageNumber = ?, ImageTypeID = ?, LastModified = ? " & _
                              "WHERE ImageID = ?"

                        cmd.Parameters.AddWithValue("@relpath", DocRelPath)
                        cmd.Parameters.AddWithValue("@filename", ImgFileName)
                        cmd.Parameters.AddWithValue("@page", Page)
                        cmd.Parameters.AddWithValue("@imagetype", ImageTypeID)
                        cmd.Parameters.AddWithValue("@lastmodified", ImageSaveDate)
                        cmd.Parameters.AddWithValue("@imageid", ImageID)
                    Else
                        ' The insert is batched with SELECT @@IDENTITY so that ExecuteScalar
                        ' returns the new ImageID.
                        sql = "INSERT INTO Images (DocID, RelativePath, Filename, PageNumber, ImageTypeID, LastModified) " & _
                              "VALUES (?, ?, ?, ?, ?, ?); SELECT @@IDENTITY;"

                        cmd.Parameters.AddWithValue("@docid", lDocID)
                        cmd.Parameters.AddWithValue("@relpath", DocRelPath)
                        cmd.Parameters.AddWithValue("@filename", ImgFileName)
                        cmd.Parameters.AddWithValue("@page", Page)
                        cmd.Parameters.AddWithValue("@imagetype", ImageTypeID)
                        cmd.Parameters.AddWithValue("@lastmodified", ImageSaveDate)
                    End If
                    cmd.CommandText = sql

                    ' RowNum is read back into the row only when the status is "new".
                    RowNum = cmd.ExecuteScalar

                    ' The XMP text is UTF-8 encoded and written by re-saving the target file over
                    ' itself with the shared encoder.
                    If File.Exists(ImgFilePath) Then
                        XMPData = row("XMPData") & ""
                        If XMPData <> "" Then

                            Img = New AtalaImage(ImgFilePath)
                            enc.Xmp = utf8.GetBytes(XMPData)
                            Img.Save(ImgFilePath, enc, Nothing)

                            Img.Dispose()
                        End If
                    End If

                    ' The row is rewritten to match the saved file, and Status "old" makes the
                    ' next save skip it.
                    row("Filename") = ImgFileName
                    row("Path") = ScanPath & "\" & DocRelPath
                    row("OldPath") = ""
                    row("OldFilename") = ""

                    If ImageStatus = "new" Then
                        row("ImageID") = RowNum
                    End If
                    row("Status") = "old"
                    row("New") = False

                ' The file is queued without a key. The row is deleted from the table only if it
                ' has a database ID, and it is removed from dtImages later.
                Case "deleted"
                    ScanFilePath = row("Path") & "\" & row("Filename")
                    SavedFiles.Add(ScanFilePath)

                    ' Rows cannot be removed from dtImages while For Each is walking its Rows, so
                    ' removal waits until the loop ends.
                    deletedRows.Add(row)

                    If ImageID > 0 Then
                        sql = "DELETE FROM Images WHERE ImageID = ?"
                        cmd.CommandText = sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@imageid", ImageID)
                        cmd.ExecuteNonQuery()
                    End If
            End Select

        Next

        'this is a big deal. For some reason, some machines just refuse to delete an image unless it's
        'actually deleted more than once, so the delete is retried a few times.
        For Each fn As String In SavedFiles
            ' Each queued file that is not a protected target gets up to three delete attempts,
            ' two seconds apart. A third failure is only logged, and the save carries on.
            If Not oldImages.Contains(fn) Then
                Dim tries As Integer = 0
                While tries < 3
                    Try
                        Application.DoEvents()
                        File.Delete(fn)
                        Application.DoEvents()
                        tries = 3
                    Catch ex As Exception
                        tries += 1
                        If tries < 3 Then
                            Dim ts As New TimeSpan(0, 0, 2)
                            Thread.Sleep(ts)
                        Else
                            With _logMessages
                                .Add(New LoggingMessage With {.Title = "Error deleting temp image", _
                                     .Message = "Error details: " & ex.Message, _
                                     .EventType = EventItemType.Document, _
                                     .ItemID = lDocID})
                            End With
                        End If
                    End Try
                End While
            End If
        Next

        ' Removal happens here, after the walk over dtImages has finished.
        For Each row In deletedRows
            dtImages.Rows.Remove(row)
        Next

        ' Page 1 is shown again and the viewer is set back to drag mode.
        LoadImage(1, False, True)
        HighlightImage(1, True)
        Me.ImageControl.SetImageMode(ImageMode.Drag)
        cmd.Dispose()

    End Sub

    ''' <summary>
    ''' Copies tempFilePath to a unique .tmp file beside the target and backs up any existing target
    ''' to target.bak. It then renames the .tmp file to the target and returns the .bak path, even
    ''' when there was no target to back up.
    ''' </summary>
    Private Function DoManualMove(ByVal tempFilePath As String, ByVal targetFilePath As String) As String
        ' For the target A100-0007.tif, the temp name is A100-0007.tif.tmp. If that file already
        ' exists, GetDistinctFileName gives A100-0007.tif_1.tmp.
        Dim tgtTempPath As String = GetDistinctFileName(targetFilePath & ".tmp")
        Dim tries As Integer = 0
        ' errPath follows the current step (source copy, target backup, then .tmp rename) so that
        ' the log names the file involved.
        Dim errPath As String = tempFilePath
        While tries < 3
            Try
                Application.DoEvents()
                ' Each retry copies the source again onto the same .tmp path, overwriting the
                ' earlier copy.
                File.Copy(tempFilePath, tgtTempPath, True)
                Application.DoEvents()
                If File.Exists(targetFilePath) Then
                    errPath = targetFilePath
                    Try
                        ' A plain Move fails when target.bak already exists, which leads to the
                        ' copy-and-delete fallback below.
                        File.Move(targetFilePath, targetFilePath & ".bak")
                        Application.DoEvents()
                    Catch ex As Exception
                        ' This copy overwrites an existing .bak file, and the target is then
                        ' deleted. If that throws, the whole step is tried again.
                        File.Copy(targetFilePath, targetFilePath & ".bak", True)
                        File.Delete(targetFilePath)
                        Application.DoEvents()
                    End Try
                End If
                errPath = tgtTempPath
                ' The .tmp file is renamed to the target name. For example, "A100-0007.tif.tmp"
                ' becomes "A100-0007.tif".
                File.Move(tgtTempPath, targetFilePath)
                Application.DoEvents()
                Return targetFilePath & ".bak"
            Catch ex As Exception
                ' Failed attempts are retried after three seconds. A third failure is logged and
                ' rethrown to the caller.
                tries += 1
                If tries < 3 Then
                    Dim ts As New TimeSpan(0, 0, 3)
                    Thread.Sleep(ts)
                Else
                    With _logMessages
                        .Add(New LoggingMessage With {.Title = "Error moving image", _
                             .Message = errPath.Substring(If(errPath.Length < 50, 0, errPath.Length - 50)), _
                             .EventType = EventItemType.Document, _
                             .ItemID = lDocID})
                    End With
                    Throw ex
                End If
            End Try
        End While
        Return ""
    End Function

    ''' <summary>
    ''' Returns fileName unchanged if no such file exists. Otherwise it tries dir\name_1.tmp,
    ''' dir\name_2.tmp and so on, where name is the file name without its last extension. The suffix
    ''' is always ".tmp", whatever extension the input had.
    ''' </summary>
    Public Function GetDistinctFileName(ByVal fileName As String) As String
        Dim i As Integer = 0
        Dim fn As String = Path.GetFileNameWithoutExtension(fileName)
        Dim dir As String = Path.GetDirectoryName(fileName)
        While File.Exists(fileName)
            i += 1
            fileName = Path.Combine(dir, fn & "_" & i.ToString & ".tmp")
        End While
        Return fileName
    End Function


    ''' <summary>
    ''' Syncs lvwAssessors with the AssessorNumbers table. It runs the queued deletes first, then
    ''' updates the tagged items and inserts the untagged ones.
    ''' </summary>
    Public Sub SaveAssessorNumbers(con As OleDbConnection, trans As OleDbTransaction)
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = con
        cmd.Transaction = trans

        Dim item As ListViewItem
        Dim sql As String
        Dim ReceiptAssessorNumber As String

        ' The receipt number is read before any change is made, so the FromReceipt flags below
        ' compare against the state from before this save. A missing row gives "".
        sql = "SELECT AssessorNumber FROM AssessorNumbers WHERE DocID = " & lDocID & " AND FromReceipt = 1"
        cmd.CommandText = sql
        ReceiptAssessorNumber = cmd.ExecuteScalar & ""

        ' All queued IDs are joined into one multi-statement command. For IDs 4 and 9 the text is
        ' two DELETE statements separated by "; ".
        If _removedAssessors.Count > 0 Then
            sql = ""
            Dim AssessorID As Integer
            For Each AssessorID In _removedAssessors
                sql &= "DELETE FROM AssessorNumbers WHERE AssessorID = " & AssessorID & "; "
            Next
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            _removedAssessors.Clear()
        End If

        For Each item In lvwAssessors.Items
            cmd.Parameters.Clear()
            ' The tag holds the existing AssessorID. An item whose tag is Nothing or empty
            ' compares equal to "" and is inserted as new.
            If item.Tag <> "" Then     'existing record
                sql = "UPDATE AssessorNumbers" & _
                      " SET [DocID] = ?, " & _
                      "[AssessorNumber] = ?, " & _
                      "[FromReceipt] = ? " & _
                      "WHERE AssessorID = ?"
                cmd.Parameters.AddWithValue("@docid", lDocID)
                cmd.Parameters.AddWithValue("@assessornumber", item.Text)
                ' An item is flagged FromReceipt = 1 only when its text equals the receipt number
                ' read above.
                cmd.Parameters.AddWithValue("@fromreceipt", If(item.Text = ReceiptAssessorNumber, 1, 0))
                cmd.Parameters.AddWithValue("@assessorid", item.Tag)
            Else            'new record
                sql = "INSERT INTO AssessorNumbers ([DocID], [AssessorNumber], [FromReceipt])" & _
                      " VALUES (?, ?, ?)"
                cmd.Parameters.AddWithValue("@docid", lDocID)
                cmd.Parameters.AddWithValue("@assessornumber", item.Text)
                cmd.Parameters.AddWithValue("@fromreceipt", If(item.Text = ReceiptAssessorNumber, 1, 0))
            End If
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Next

        cmd.Dispose()
    End Sub


    ''' <summary>
    ''' Inserts or updates the single birth or death record for this document. The Birth or Death
    ''' controls are chosen by _birthDeath.Type, and the fields the other type doesn't use are
    ''' blanked.
    ''' </summary>
    Public Sub SaveBirthDeath(con As OleDbConnection, trans As OleDbTransaction)
        ' With no record object loaded, nothing is written.
        If _birthDeath Is Nothing Then Exit Sub

        Dim cmd As OleDbCommand = New OleDbCommand()

        Dim sql As String = ""
        cmd.Connection = con
        cmd.Transaction = trans

        If _birthDeath.ObjectState = Tyler.BirthAndDeath.Enums.DomainObjectStates.NewDomainObject Then
            sql = "INSERT INTO BirthAndDeath (DocID, Name, Mother, Father, Gender, Ssn, BirthDate, DeathDate, CityBirth, CountyBirth, RecordType) " & _
                  "VALUES ("
            ' DocID is added first because it fills the first ? in both the insert and the update.
            cmd.Parameters.AddWithValue("@docid", lDocID)
            If _birthDeath.Type = Tyler.BirthAndDeath.Enums.Types.Birth Then
                ' A birth record stores an empty Ssn and a NULL DeathDate, so the birth insert
                ' binds eight parameters for eight ? marks.
                sql &= "?, ?, ?, ?, ?, '', ?, NULL, ?, ?, 'Birth')"
                cmd.Parameters.AddWithValue("@name", BirthNameTextBox.Text)
                cmd.Parameters.AddWithValue("@mother", BirthMothersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@father", BirthFathersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@gender", If(BirthFemaleRadioButton.Checked(), "female", "male"))
                ' The picker date is passed as text through & "".
                cmd.Parameters.AddWithValue("@birthdate", BirthDatePicker.Date & "")
                cmd.Parameters.AddWithValue("@citybirth", BirthCityTextBox.Text)
                cmd.Parameters.AddWithValue("@countybirth", BirthCountyTextBox.Text)
            Else
                ' A death record blanks CityBirth and CountyBirth and binds Ssn and DeathDate
                ' instead, which again gives eight parameters for eight ? marks.
                sql &= "?, ?, ?, ?, ?, ?, ?, ?, '', '', 'Death')"
                cmd.Parameters.AddWithValue("@name", DeathNameTextBox.Text)
                cmd.Parameters.AddWithValue("@mother", DeathMothersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@father", DeathFathersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@gender", If(DeathFemaleRadioButton.Checked(), "female", "male"))
                cmd.Parameters.AddWithValue("@ssn", DeathSSNTextBox.Text)
                cmd.Parameters.AddWithValue("@birthdate", DeathBirthDatePicker.Date & "")
                cmd.Parameters.AddWithValue("@deathdate", DeathDeathDatePicker.Date & "")
            End If
        Else
            sql = "UPDATE BirthAndDeath SET " & _
                  "DocID = ?, "
            cmd.Parameters.AddWithValue("@docid", lDocID)
            If _birthDeath.Type = Tyler.BirthAndDeath.Enums.Types.Birth Then
                sql &= "Name = ?, Mother = ?, Father = ?, Gender = ?, Ssn = '', BirthDate = ?, DeathDate = NULL, " & _
                       "CityBirth = ?, CountyBirth = ?, RecordType = 'Birth'"
                cmd.Parameters.AddWithValue("@name", BirthNameTextBox.Text)
                cmd.Parameters.AddWithValue("@mother", BirthMothersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@father", BirthFathersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@gender", If(BirthFemaleRadioButton.Checked(), "female", "male"))
                cmd.Parameters.AddWithValue("@birthdate", BirthDatePicker.Date & "")
                cmd.Parameters.AddWithValue("@citybirth", BirthCityTextBox.Text)
                cmd.Parameters.AddWithValue("@countybirth", BirthCountyTextBox.Text)
            Else
                sql &= "Name = ?, Mother = ?, Father = ?, Gender = ?, Ssn = ?, BirthDate = ?, DeathDate = ?, " & _
                       "CityBirth = '', CountyBirth = '', RecordType = 'Death'"
                cmd.Parameters.AddWithValue("@name", DeathNameTextBox.Text)
                cmd.Parameters.AddWithValue("@mother", DeathMothersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@father", DeathFathersNameTextBox.Text)
                cmd.Parameters.AddWithValue("@gender", If(DeathFemaleRadioButton.Checked(), "female", "male"))
                cmd.Parameters.AddWithValue("@ssn", DeathSSNTextBox.Text)
                cmd.Parameters.AddWithValue("@birthdate", DeathBirthDatePicker.Date & "")
                cmd.Parameters.AddWithValue("@deathdate", DeathDeathDatePicker.Date & "")
            End If
            ' The update targets the existing record by its BirthDeathID, which is concatenated
            ' into the text rather than passed as a parameter.
            sql &= " WHERE BirthDeathID = " & _birthDeath.BirthDeathID & "; SELECT " & _birthDeath.BirthDeathID
        End If
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()

        cmd.Dispose()
    End Sub


    ''' <summary>
    ''' Replaces every collateral row of the document with the current contents of lvwCollateral,
    ''' all on the passed transaction.
    ''' </summary>
    Public Sub SaveCollateral(con As OleDbConnection, trans As OleDbTransaction)
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = con
        cmd.Transaction = trans

        ' The existing rows are deleted first, so an empty list leaves the document with no
        ' collateral.
        Dim sql As String = "DELETE FROM Collateral " & _
                            "WHERE DocID = " & lDocID

        cmd.CommandText = sql
        cmd.ExecuteNonQuery()

        Dim item As ListViewItem
        Dim year As String
        Dim make As String
        Dim vin As String
        Dim notes As String

        ' The columns are read as Text = year and sub-items 1 to 3 = make, VIN and notes. An item
        ' with fewer than four sub-items makes SubItems.Item throw, and the save stops partway
        ' through.
        For Each item In lvwCollateral.Items
            year = item.Text
            make = item.SubItems.Item(1).Text
            vin = item.SubItems.Item(2).Text
            notes = item.SubItems.Item(3).Text

            sql = "INSERT INTO Collateral ([DocID], [Year], [Make], [VIN], [Notes]) " & _
                    "VALUES (?, ?, ?, ?, ?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@docid", lDocID)
            cmd.Parameters.AddWithValue("@year", year)
            cmd.Parameters.AddWithValue("@make", make)
            cmd.Parameters.AddWithValue("@vin", vin)
            cmd.Parameters.AddWithValue("@notes", notes)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Next

        cmd.Dispose()
    End Sub


End Class
