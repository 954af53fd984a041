' eRecProcessButton: the review's process button (DataContext: PackageBinding, showing its state);
' eRecPackageInfo handles its MouseDown.

Imports System.Windows.Controls

Partial Public Class eRecProcessButton
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
