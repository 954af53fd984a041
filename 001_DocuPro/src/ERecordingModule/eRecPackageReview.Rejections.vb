' eRecPackageReview (piece): PushRejectionsToPackage, which writes the reviewer's rejection
' reasons into the package's errors before the package is processed.

Imports ERecordingModule
Imports ERecordingModule.Model.Entities

Partial Public Class eRecPackageReview

    ''' <summary>
    ''' Replaces the errors of the package's documents with the reasons of the rejected documents:
    ''' checked reasons and the reviewer's own ones. Errors of approved documents are dropped;
    ''' errors not tied to a document stay.
    ''' </summary>
    Private Sub PushRejectionsToPackage()
        Dim pkg = DirectCast(Me.DataContext, DocuPro.eRecording.UI.PackageBinding)
        Dim request = pkg.RequestPackage
        Dim sequences = pkg.Documents.Select(Function(d) d.Document.Sequence).ToList
        request.Status.Errors.RemoveAll(Function(e) sequences.Contains(e.PRIADocumentIndex))
        For Each d In pkg.Documents
            If Not d.DocIsRejected Then Continue For
            For Each r In d.Rejections.Where(Function(x) x.IsChecked Or Not x.Predefined)
                request.Status.Errors.Add(New RecordingError With {
                    .ERecordDocumentID = d.Document.Id,
                    .PRIADocumentIndex = d.Document.Sequence,
                    .RejectionReasonId = r.ReasonID,
                    .IsRejection = True,
                    .Message = r.Reason})
            Next
        Next
    End Sub

End Class
