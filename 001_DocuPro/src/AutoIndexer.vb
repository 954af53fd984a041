' Exports a document's pages as one multi-page TIFF into the configured auto-index folder on a
' background thread. ExportImagesForAutoIndex checks the document out to the system user,
' registers a background process and starts the worker with the folder and document ID. DoWork
' writes the file. RunWorkerCompleted deletes the checkout only when the export failed, and
' removes the process record. _checkoutID and _backgroundProcess carry state from the starting
' call to the handlers.
Imports Atalasoft.Imaging.Codec
Imports ImageExporter
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO

Public Class AutoIndexer

    Private WithEvents imageLoader As New BackgroundWorker()

    Private _backgroundProcess As BackgroundProcess = Nothing
    Private _checkoutID As Integer
    ''' <summary>
    ''' With an empty AutoIndexPath option, no checkout is written, no worker starts and the process
    ''' record never reaches ProcessesRunning.
    ''' </summary>
    Public Sub ExportImagesForAutoIndex(ByVal docId As Integer, ByRef dataContext As ServerDataDC)
        _backgroundProcess = New BackgroundProcess
        _backgroundProcess.BackgroundWorker = imageLoader
        _backgroundProcess.IsRunning = True
        _backgroundProcess.ProcessName = "Auto Indexing File Preparation"
        _backgroundProcess.StartTime = Now
        _backgroundProcess.CanCancel = False
        _backgroundProcess.Expires = Now.AddMinutes(5)

        Dim autoIndexPath As String = GetOption("AutoIndexPath")

        If autoIndexPath <> "" Then
            ' First throws when no user has SystemUser set, before any checkout is inserted.
            Dim userID As Integer = (From u In dataContext.Users Where u.SystemUser = True Select uid = u.UserID).First

            Dim checkoutTime As String = GetOption("wf_checkouttime")
            ' A non-numeric wf_checkouttime falls back to 2 hours; a value of "8" makes the
            ' checkout expire at Now plus 8 hours.
            Dim checkOutRecord As New DocumentCheckout With {.CheckedIn = False, _
                                                             .DocID = docId, _
                                                             .Expires = Now.AddHours(If(Not IsNumeric(checkoutTime), 2, checkoutTime)), _
                                                             .UserID = userID}
            dataContext.DocumentCheckouts.InsertOnSubmit(checkOutRecord)
            dataContext.SubmitChanges()
            ' Read after SubmitChanges, this ID lets RunWorkerCompleted delete exactly this
            ' checkout on failure.
            _checkoutID = checkOutRecord.CheckoutID

            ProcessesRunning.Add(_backgroundProcess)
            ' The array order, path then document ID, must match e.Argument(0) and e.Argument(1)
            ' in DoWork.
            imageLoader.RunWorkerAsync(New Object() {autoIndexPath, docId})

        End If
    End Sub

    Private Sub imageLoader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles imageLoader.DoWork
        Try
            Dim path As String = e.Argument(0)
            Dim sh As Integer = e.Argument(1)
            Dim docNumbers As New Dictionary(Of Integer, String)

            Dim exporter As New MultiPageExporter(My.Settings.PrimaryConnectionString)
            Dim i As Integer = 0
            Dim ds As New ServerDataDC
            Dim docNumber As String = (From d In ds.Documents Where d.DocID = sh Select dn = d.DocNumber).First

            ' With path "C:\Idx" and document number "A12", the file becomes "C:\Idx\A12.tif".
            If Not path.EndsWith("\") Then
                path = path + "\"
            End If
            If Not Directory.Exists(path) Then
                Directory.CreateDirectory(path)
            End If


            exporter.ExportMultiPageImage(sh, path & docNumber & ".tif", False, False)

        Catch ex As Exception
            ' Rethrown, so RunWorkerCompleted sees the error.
            ProcessesRunning.Remove(_backgroundProcess)
            Throw
        End Try


    End Sub

    Private Sub imageLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles imageLoader.RunWorkerCompleted
        ' A failed export releases the system user's checkout and is shown.
        If e.Error IsNot Nothing Then
            Using dc As New ServerDataDC
                dc.DocumentCheckouts.DeleteAllOnSubmit(From c In dc.DocumentCheckouts Where c.CheckoutID = _checkoutID)
                dc.SubmitChanges()
            End Using
            MessageBox.Show(e.Error.Message, _backgroundProcess.ProcessName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ProcessesRunning.Remove(_backgroundProcess)
    End Sub
End Class
