Imports System.Windows.Controls

Partial Public Class eRecPackageNav
    Inherits UserControl
    ' METHODS
    Public Sub New()
        ' INITIALIZATIONS
        InitializeComponent()
    End Sub
End Class
