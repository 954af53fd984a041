Imports Xunit

' The data rules the jobs rest on, through the program's own queries: T-SQL translated for the
' database (TOP 1, RIGHT, string +, dates given as text), LINQ to SQL queries and SubmitChanges
' (document check-out and check-in).
Public Class DataTests

    <Fact>
    Public Sub ADocumentIsCheckedOutOnceAndCheckedInByItsHolder()
        TestDatabase.Connect()
        Dim doc As Integer = AddDocument("1001", #1/15/2008 9:00:00 AM#)
        Assert.False(modMain.IsDocCheckedOut(doc))
        Assert.True(modMain.CheckoutDoc(doc))
        Assert.True(modMain.IsDocCheckedOut(doc))
        Assert.True(modMain.DocCheckedOutToMe(doc))
        Assert.False(modMain.CheckoutDoc(doc))
        Assert.True(modMain.CheckInDoc(doc))
        Assert.False(modMain.IsDocCheckedOut(doc))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentCheckout")))
    End Sub

    <Fact>
    Public Sub AnotherUsersCheckoutHoldsTheDocumentUntilItExpires()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO Users (UserName, FullName, Password, Active) VALUES ('clerk', 'A Clerk', '', 1)")
        Dim clerk As Integer = CInt(TestDatabase.Scalar("SELECT UserID FROM Users WHERE UserName = 'clerk'"))
        Dim held As Integer = AddDocument("1001", Now)
        Dim lapsed As Integer = AddDocument("1002", Now)
        TestDatabase.Scalar("INSERT INTO DocumentCheckout (DocID, UserID, Expires, CheckedIn) VALUES (?, ?, ?, 0)", held, clerk, Now.AddMinutes(30))
        TestDatabase.Scalar("INSERT INTO DocumentCheckout (DocID, UserID, Expires, CheckedIn) VALUES (?, ?, ?, 0)", lapsed, clerk, Now.AddMinutes(-30))

        Assert.True(modMain.DocCheckedOutToOther(held, False))
        Assert.False(modMain.CheckoutDoc(held))
        Assert.False(modMain.IsDocCheckedOut(lapsed))
        ' Checking in any document clears every lapsed checkout, and only those.
        Assert.True(modMain.CheckInDoc(held))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentCheckout WHERE DocID = ?", held)))
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentCheckout WHERE DocID = ?", lapsed)))
    End Sub

    <Fact>
    Public Sub ThePreviousDocumentIsTheLatestLowerNumberRecordedByTheGivenTime()
        TestDatabase.Connect()
        Dim d99 As Integer = AddDocument("99", #1/10/2008 10:00:00 AM#)
        Dim d123 As Integer = AddDocument("123", #1/15/2008 9:00:00 AM#)
        AddDocument("120", #1/16/2008 9:00:00 AM#)
        AddDocument("130", #1/14/2008 9:00:00 AM#)
        ' The document window passes its date and time boxes as text, as the user's culture shows them.
        Assert.Equal(d123, modMain.GetPrevDocID("124", #1/15/2008 10:00:00 AM#.ToString(), 1))
        Assert.Equal(d99, modMain.GetPrevDocID("124", #1/15/2008 8:00:00 AM#.ToString(), 1))
        Assert.Equal(0, modMain.GetPrevDocID("99", #1/15/2008 8:00:00 AM#.ToString(), 1))
    End Sub

    ' A document label as the label designer saves it, filled as it prints: LabelDefinition's LINQ
    ' query left-joins the document's receipt (none for the second document), the county comes
    ' from the options.
    <Fact>
    Public Sub ALabelIsFilledWithItsDocumentsNumberCustomerAndCounty()
        Dim folder = TestDatabase.Connect()
        modMain.SetOption("county_name", "Burleigh")
        AddInstrument(1, "Warranty Deed")
        TestDatabase.Scalar("INSERT INTO Receipts (ReceiptNumber, CustomerName) VALUES ('R1', 'Acme Title')")
        Dim docs = {AddDocument("1001", Now), AddDocument("1002", Now)}
        TestDatabase.Scalar("UPDATE Documents SET ReceiptID = 1 WHERE DocNumber = '1001'")
        Dim design As New LabelDefinition With {.Width = 3, .Height = 1}
        design.PrimaryItems.Add(New LabelItem With {.ItemType = LabelItem.LabelItemType.Field, .Text = "[DocNumber] [CustomerName]"})
        design.PrimaryItems.Add(New LabelItem With {.Text = "[CountyName] County", .Top = 0.5})
        design.Save(IO.Path.Combine(folder, "doc.xml"))

        Dim filled As New List(Of String)
        For Each doc In docs
            Dim label As New LabelDefinition
            label.Open(IO.Path.Combine(folder, "doc.xml"))
            label.GetRenderedLabel(doc, 1, 96, New ServerDataDC).Dispose()
            filled.AddRange(label.PrimaryItems.Cast(Of LabelItem).Select(Function(i) i.Value))
        Next
        Assert.Equal({"1001 Acme Title", "Burleigh County", "1002 ", "Burleigh County"}, filled)
    End Sub

End Class
