Imports Xunit

' The licence check: a module's stored key that cannot be read, or no key at all, leaves the module closed.
Public Class LicenceTests

    <Fact>
    Public Sub AStoredKeyThatCannotBeReadLeavesTheModuleClosed()
        TestDatabase.Connect()
        TestDatabase.Scalar("INSERT INTO LicenseKeys ([Module], [Key]) VALUES ('WF', ?)", New String("A"c, 64))
        Assert.Equal(0, modMain.LicenseDaysRemaining("WF"))
        Assert.False(modMain.IsLicensedFor("WF"))
        Assert.False(modMain.IsLicensedFor("RC"))
    End Sub

End Class
