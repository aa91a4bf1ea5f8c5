''' <summary>
''' Checks the program's form, resources and helper routines through xUnit facts: the form's
''' top-most flag, an icon resource's type, term parsing by index, time formatting, and clock
''' differences and delays. The timing fact runs against the real clock.
''' </summary>
Public Class L4QLTests

    <Fact>
    Public Sub Form2IsTopMostAfterLoad()
        Using f As New Form2()
            f.Show()
            Assert.True(f.TopMost)
        End Using
    End Sub

    <Fact>
    Public Sub Icon1LoadsAsIcon()
        Assert.IsType(Of System.Drawing.Icon)(L4_QL.My.Resources.Icon1)
    End Sub

    <Fact>
    Public Sub ParseCountsTermsAcrossDelimiterRuns()
        Dim d As String = Nothing
        ' A run of delimiters counts as one separator, so term 3 of "a,, b  c" is "c".
        Assert.True(Parse("a,, b  c", d, 3))
        Assert.Equal("c", d)
        ' Quoted terms keep their inner delimiters and lose their quotes.
        Assert.True(Parse("a, ""b, c"" d", d, 2))
        Assert.Equal("b, c", d)
        Assert.True(Parse("a, ""b, c"" d", d, 3))
        Assert.Equal("d", d)
        Assert.True(Parse("{x y} z", d, 1, " ", True))
        Assert.Equal("x y", d)
        Assert.True(Parse("{x y} z", d, 2, " ", True))
        Assert.Equal("z", d)
    End Sub

    <Fact>
    Public Sub ParseFailsWithEmptyDest()
        Dim d As String = "old"
        ' A missing term, index 0 or empty input returns False and clears the destination.
        Assert.False(Parse("a b", d, 3))
        Assert.Equal("", d)
        d = "old"
        Assert.False(Parse("a b", d, 0))
        Assert.Equal("", d)
        d = "old"
        Assert.False(Parse("", d, 1))
        Assert.Equal("", d)
    End Sub

    <Fact>
    Public Sub BuildTimeStrFormatsHoursMinutesSecondsMilliseconds()
        ' 3723456 ms is 1 h, 2 min, 3 s and 456 ms; hours go past 24 unwrapped.
        Assert.Equal("01:02:03.456", BuildTimeStr(3723456))
        Assert.Equal("123:00:00.007", BuildTimeStr(123L * 3600000 + 7))
    End Sub

    <Fact>
    Public Sub TimeDiffAndMsecDelayFollowTheClock()
        ' A mark 100000 ms ahead yields about 2^32 minus 100000, so differences wrap modulo 2^32.
        Assert.InRange(TimeDiff(gClock() + 100000), 4294967296L - 100000, 4294967296L - 99950)
        Dim Mark1 As Long = gClock()
        msecDelay(0)
        Assert.True(TimeDiff(Mark1) < 50)
        Mark1 = gClock()
        msecDelay(120)
        Assert.True(gClock() - Mark1 >= 120)
    End Sub
End Class
