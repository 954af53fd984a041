' ERecordingModule.LabelDefinition: a stamp label of the e-recording review. It reads the same
' label files as DocuPro's LabelDefinition (Open, items, size, RenderToGraphics); the review fills
' its items' text from the stamp's fields before rendering it onto the page (PageBinding).

Namespace Global.ERecordingModule

    Public Class LabelDefinition
        Inherits Global.DocuPro.LabelDefinition
    End Class

End Namespace
