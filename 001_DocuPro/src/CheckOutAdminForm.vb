''' <summary>
''' The designer half also inherits Form; partial parts must name the same base.
''' </summary>
Friend Class CheckOutAdminForm
    Inherits Form
End Class
