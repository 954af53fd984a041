Partial Public Class frmDocument
    Inherits DocuproFormTemplate
End Class
