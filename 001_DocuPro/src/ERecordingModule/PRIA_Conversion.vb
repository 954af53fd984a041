' PRIA_Conversion: turns a package's stored request back into the images the review works on.
' The package tables hold each document's TIFFs (eRecordDocumentImages: the document pages, and
' helper pages with IsPrimary 0); the start page lists and checks packages without them, and
' ReHydrateOriginalRequest loads them when a package is opened for review.

Imports ERecordingModule
Imports ERecordingModule.Model.Entities

Namespace Global.PRIA_Conversion

    Public Class ConversionController

        ''' <summary>Fills every document's embedded images, replacing any already loaded.</summary>
        Public Sub ReHydrateOriginalRequest(ByVal package As IRequestPackage)
            If package Is Nothing Then Return
            For Each d In package.Package.Documents
                Dim file = TryCast(d.EmbeddedFile, EmbeddedFile)
                If file Is Nothing Then Continue For
                file.DocumentImages.Clear()
                file.SecondaryImages.Clear()
                For Each r As DataRow In DocuPro.AdminDb.Table(Repository.Connection, Nothing, "SELECT eRecordDocumentImageID, IsPrimary, Image FROM eRecordDocumentImages WHERE eRecordDocumentID = ? ORDER BY IsPrimary DESC, eRecordDocumentImageID", d.Id).Rows
                    Dim img As New EmbeddedDocument With {
                        .ImageID = Repository.ToInt(r("eRecordDocumentImageID")),
                        .Image = If(IsDBNull(r("Image")), Nothing, DirectCast(r("Image"), Byte()))}
                    If Repository.ToBool(r("IsPrimary")) AndAlso file.DocumentImages.Count = 0 Then
                        file.DocumentImages.Add(img)
                    Else
                        file.SecondaryImages.Add(img)
                    End If
                Next
            Next
        End Sub

    End Class

End Namespace
