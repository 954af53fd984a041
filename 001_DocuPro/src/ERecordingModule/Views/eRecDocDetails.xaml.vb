' eRecDocDetails: the details of the selected document (DataContext: DocumentBinding): instrument,
' department, parties, taxes and fees; it asks the review for the fee details and for a change of
' instrument.

Imports System.Windows
Imports System.Windows.Controls

Partial Public Class eRecDocDetails
    Inherits UserControl

    Public Event FeeDetailsRequested()
    Public Event InstrumentChangeRequested()

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FeeDetailsButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles FeeDetailsButton.Click
        RaiseEvent FeeDetailsRequested()
    End Sub

    Private Sub ChangeInstrumentButton_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles ChangeInstrumentButton.Click
        RaiseEvent InstrumentChangeRequested()
    End Sub

End Class
