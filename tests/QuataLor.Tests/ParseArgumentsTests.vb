Imports QuataLor

Public Class ParseArgumentsTests

    ' Sets the globals as Main does before it parses; index 0 stays empty as GetCommandLine leaves it.
    Private Shared Sub Parse(ParamArray tokens As String())
        HelpFile = "" : Topic = "" : HomeURL = "" : IndexURL = ""
        VoiceIndex = 0 : ReadingSpeed = 0 : Quiet = False
        SentColor = -1 : WordColor = -1
        Dim args As String() = New String() {Nothing}.Concat(tokens).ToArray()
        Module1.ParseArguments(args)
    End Sub

    <Fact>
    Public Sub FullLineSetsEveryOption()
        Parse("c:\help\k.chm", "/t", "start.htm", "/i", "index.htm", "/v", "2", "/s", "4", "/w", "12", "/r", "150", "/L=French")
        Assert.Equal("c:\help\k.chm", HelpFile)
        Assert.Equal("start.htm", Topic)
        Assert.Equal("start.htm", HomeURL)
        Assert.Equal("index.htm", IndexURL)
        Assert.Equal(2S, VoiceIndex)
        Assert.Equal(4S, SentColor)
        Assert.Equal(12S, WordColor)
        Assert.Equal(150S, ReadingSpeed)
        Assert.False(Quiet)
    End Sub

    <Fact>
    Public Sub OutOfRangeColourStaysMissing()
        ' 16 is no QBColor code, so the sentence colour stays -1 and Main shows its usage box.
        Parse("k.chm", "/t", "a.htm", "/h", "home.htm", "/q", "/s", "16", "/w", "3", "/r", "120")
        Assert.Equal(-1S, SentColor)
        Assert.Equal(3S, WordColor)
        Assert.True(Quiet)
        Assert.Equal("home.htm", HomeURL)
        Parse("k.chm", "/t", "a.htm", "/q", "/s", "red", "/w", "3", "/r", "fast")   ' text, not numbers
        Assert.Equal(-1S, SentColor)
        Assert.Equal(0S, ReadingSpeed)
    End Sub

End Class
