''' <summary>
''' The conversions in Module1 that the supply and monitor readings rest on.
''' </summary>
Public Class ConversionTests

    <Fact>
    Public Sub BinaryConversionsRoundTripLeastSignificantBitFirst()
        Assert.Equal({1, 0, 1, 0, 0, 0, 0, 0}, SFP_.dectobinary(5))
        Assert.Equal(16, SFP_.dectobinary(300).Length)
        Assert.Equal(300.0, SFP_.binarytodec(SFP_.dectobinary(300)))
        Assert.Equal(3, SFP_.CutTo2(SFP_.dectobinary(&HFF)))
        Assert.Equal(2, SFP_.CutTo2(SFP_.dectobinary(&H6)))
    End Sub

    <Fact>
    Public Sub MonitorWordsJoinHighAndLowBytes()
        Assert.Equal(1009.0, SFP_.MonToDec(3, &HF1))
        ' MonToDec2 drops bit 0 of the low byte, which the monitor loads as 0.
        Assert.Equal(840.0, SFP_.MonToDec2(3, &H49))
    End Sub

    <Fact>
    Public Sub CheckValueKeepsHexTextAndRefusesTheRest()
        Assert.Equal("a9F", SFP_.checkvalue("a9F"))
        Assert.Equal("0", SFP_.checkvalue("1G"))
        Assert.Equal("0", SFP_.checkvalue(""))
    End Sub

End Class
