Imports Xunit

' The start path: connect, log in, options and rights as Main, frmLogin and AfterLogin use them.
Public Class StartTests

    <Fact>
    Public Sub TheAdministratorLogsInWithTheRightsOfTheirRole()
        TestDatabase.Connect()
        Assert.True(modMain.ConnectedToDB)
        Assert.True(modMain.LoggedIn)
        Assert.Equal("docupro", modMain.CurrentUser.UserName)
        Assert.Equal("Recording", modMain.CurrentUser.CurrentDept)
        Assert.True(modMain.CurrentUser.HasRights("rec_add"))
        Assert.False(modMain.CurrentUser.HasRights("no_such_right"))
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        TestDatabase.Connect()
        TestDatabase.Scalar("UPDATE Users SET Password = ? WHERE UserName = 'docupro'", modMain.GetMD5Hash("secret"))
        Dim user As New cUser
        Assert.False(user.Login("docupro", "wrong", False))
        Assert.True(user.Login("DOCUPRO", "secret", False))
    End Sub

    <Fact>
    Public Sub ASavedOptionReadsBack()
        TestDatabase.Connect()
        Assert.Equal("", modMain.GetOption("no_such_option"))
        modMain.SetOption("county_name", "Burleigh")
        modMain.SetOption("county_name", "Morton's")
        Assert.Equal("Morton's", modMain.GetOption("county_name"))
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Options WHERE OptionKey = ?", "county_name")))
    End Sub

End Class
