Imports Xunit

' The Manage lists: an entry added there is offered where the program uses it.
Public Class ManageTests

    <Fact>
    Public Sub ANewInstrumentIsOfferedOnANewReceiptUntilItIsDeactivated()
        TestDatabase.Connect()
        Dim id As Object
        Using f As New frmInstruments
            f.Show()
            id = f.SaveRow(Nothing, New Dictionary(Of String, Object) From {{"Name", "Warranty Deed"}, {"Code", "WD"}, {"Active", True}, {"IsDocumentType", True}})
        End Using
        Assert.Contains("Warranty Deed", ReceiptInstruments())

        Using f As New frmInstruments
            f.Show()
            Assert.Equal("", f.DeleteRow(id))
        End Using
        Assert.DoesNotContain("Warranty Deed", ReceiptInstruments())
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Instruments WHERE InstrumentID = ?", id)))
    End Sub

    ''' <summary>The instruments a new receipt offers, opened as NewReceipt opens it.</summary>
    Private Shared Function ReceiptInstruments() As List(Of String)
        Using r = NewReceipt()
            Return r.cboInstrumentType.Items.Cast(Of Object).Select(Function(i) r.cboInstrumentType.GetItemText(i)).ToList
        End Using
    End Function

End Class
