''' <summary>
''' Checks how Formatter reads and writes hours:minutes:seconds times, and how evalua judges a path
''' by its extension.
''' </summary>
Public Class FormatterTests

    <Fact>
    Public Sub TimesReadAndWriteAsHoursMinutesSeconds()
        Assert.Equal(3723, Formatter.ParseTime("01:02:03"))
        Assert.Equal("01:02:03", Formatter.FormatTime(3723))
        ' 100000 s is 27 h 46 min 40 s; the hours do not wrap at 24.
        Assert.Equal("27:46:40", Formatter.FormatTime(100000))
        Assert.Equal(0, Formatter.ParseTime(StringTable.GetString(880248978)))
        Assert.Equal(0, Formatter.ParseTime(Nothing))
    End Sub

    <Fact>
    Public Sub MediaFilesAreKnownByExtensionInAnyCase()
        Assert.True(Formatter.evalua("/videos/Holiday.MKV"))
        Assert.False(Formatter.evalua("/videos/notes.txt"))
        Assert.False(Formatter.evalua("/videos/mkv"))
    End Sub
End Class
