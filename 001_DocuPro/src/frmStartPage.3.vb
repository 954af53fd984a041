Partial Public Class frmStartPage
    Inherits DocuproFormTemplate


End Class
