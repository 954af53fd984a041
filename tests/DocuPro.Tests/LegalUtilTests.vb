Imports BrateNo.LegalUtil
Imports Xunit

' The legal-description library (002) as the document window, the TRS lots window and
' SetAllLegalCompare call it.
Public Class LegalUtilTests

    <Fact>
    Public Sub QuarterNamesParseIntoThePatternAndBack()
        ' "S2, NE4" as a user types it on the legal tab: parsed, stored as a number and named again.
        Dim provider As New PatternProvider()
        Dim stored As Long = provider.GetPattern("s2 , ne4").ToInt64

        Dim reloaded As New Pattern
        reloaded.SetValue(stored)
        Assert.Equal("S2, NE4", provider.GetMatchingPatternString(reloaded))
        Assert.Equal("ALL", provider.GetMatchingPatternString(provider.GetPattern("N2, S2")))
        ' Sixteenths and halves of a quarter are named by the largest piece first.
        Assert.Equal("SE4, N2NW4", provider.GetMatchingPatternString(provider.GetPattern("NE4NW4, NW4NW4, SE4")))
    End Sub

    <Fact>
    Public Sub SixtyFourthsResolveOnlyInSixtyFourthsMode()
        ' The mode the TRS lots window and the stored legal compare values use.
        Dim fine As New PatternProvider(ResolutionModes.SixtyFourths)
        Dim coarse As New PatternProvider(ResolutionModes.Sixteenths)
        Dim pattern As Pattern = fine.GetPattern("NE4NE4NE4")

        Assert.NotEqual(0L, pattern.ToInt64)
        Assert.Equal("NE4NE4NE4", fine.GetMatchingPatternString(pattern))
        Assert.Equal(0L, coarse.GetPattern("NE4NE4NE4").ToInt64)
        ' four sixty-fourths of one sixteenth make that sixteenth
        Assert.Equal("NE4NE4", fine.GetMatchingPatternString(fine.GetPattern("NW4NE4NE4, NE4NE4NE4, SW4NE4NE4, SE4NE4NE4")))
    End Sub

    <Fact>
    Public Sub UnknownOrEmptyLegalsGiveAnEmptyPattern()
        Dim provider As New PatternProvider()
        Assert.Equal(0L, provider.GetPattern("").ToInt64)
        Assert.Equal(0L, provider.GetPattern("LOT 4, XX9").ToInt64)
        Assert.Equal("NW4", provider.GetMatchingPatternString(provider.GetPattern("bogus, NW4")))
    End Sub

    <Fact>
    Public Sub LotRangesExpandEveryNumberAndLetterCombination()
        ' frmSubdivisionUnits expands "1A" to "2B" the same way.
        Dim util As New Util
        Assert.Equal(New String() {"1A", "1B", "2A", "2B"}, util.GetLotRange("1a", "2b").ToArray)
        Assert.Equal(New String() {"7", "8", "9"}, util.GetLotRange("007", "009").ToArray)
        Assert.Equal(New String() {"5"}, util.GetLotRange("5", "5").ToArray)
    End Sub

    <Fact>
    Public Sub BadLotRangesAreRejected()
        ' The document window checks RangeIsValid before it adds a lot range.
        Dim util As New Util
        Assert.False(util.RangeIsValid("9", "3"))
        Assert.False(util.RangeIsValid("1A", "2"))
        Assert.False(util.RangeIsValid("A", "1"))
        Assert.Empty(util.GetLotRange("C", "A"))
        Dim tooMany As Exception = Assert.ThrowsAny(Of Exception)(Function() util.GetLotRange("1", "5001"))
        Assert.Contains("5000", tooMany.Message)
    End Sub

    <Fact>
    Public Sub LegalBitsMarkTheSixteenthsOfTheSection()
        Dim util As New Util
        Dim whole As Integer = util.GetLegalBits("ALL")
        Assert.Equal(16, Convert.ToString(whole, 2).Replace("0", "").Length)
        Assert.Equal(util.GetLegalBits("NW4"), util.GetLegalBits(" nw4 ") )
        Assert.Equal(util.GetLegalBits("N2"), util.GetLegalBits("NW4, NE4"))
        Assert.Equal(0, util.GetLegalBits(""))
    End Sub

End Class
