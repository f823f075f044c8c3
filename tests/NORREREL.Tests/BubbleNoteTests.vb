Imports NORREREL

Public Class BubbleNoteTests

    <Fact>
    Public Sub RadioNoteEncodesAsDocumentedAndDecodesBack()
        Dim note As New BubbleNote("Hi")
        note.questFlag = gTeacherNoteQuestionRadio
        note.nChoices = 2
        note.strChoiceCaptions(0) = "Yes"
        note.strChoiceCaptions(1) = "No"
        note.strAnswer = "0,"
        Dim text As String = EncodeBubbleNote(note)
        Assert.Equal("29830,1,1,10,4,1,1,2,3,2,0,2,2;HiYesNo0,", text)

        Dim failure As String = Nothing
        Dim back As BubbleNote = DecodeBubbleNote(text, failure)
        Assert.Equal("", failure)
        Assert.Equal("Hi", back.strHelp)
        Assert.Equal("No", back.strChoiceCaptions(1))
        Assert.Equal(0S, back.multiChoiceAnswers(0))
        Assert.Equal(-1S, back.multiChoiceAnswers(1))
    End Sub

    <Fact>
    Public Sub MatchNoteRoundTripsRightHandCaptionsAndAnswerOrder()
        Dim note As New BubbleNote("Pair;them, all")
        note.questFlag = gTeacherNoteQuestionMatch
        note.nChoices = 2
        note.strKeyword = "kw"
        note.strChoiceCaptions(0) = "cat" : note.strChoiceCaptions(1) = "dog"
        note.strMatchRHSCaptions(0) = "bark" : note.strMatchRHSCaptions(1) = "mew"
        note.strAnswer = "1,0,"
        Dim failure As String = Nothing
        Dim back As BubbleNote = DecodeBubbleNote(EncodeBubbleNote(note), failure)
        Assert.Equal("kw", back.strKeyword)
        Assert.Equal("Pair;them, all", back.strHelp)
        Assert.Equal("mew", back.strMatchRHSCaptions(1))
        Assert.Equal(1S, back.multiChoiceAnswers(0))
        Assert.Equal(0S, back.multiChoiceAnswers(1))
    End Sub

    <Fact>
    Public Sub DecodeRejectsAnotherMarker()
        Dim failure As String = Nothing
        Assert.Null(DecodeBubbleNote("12345,1,1,10,4,1,0,0,0,4,0;text", failure))
        Assert.Equal("text", failure)
        Assert.False(noteIsBubbleNote("29830,"))
        Assert.False(IsBubbleKeyWordURL("<a href="""">", Nothing))
    End Sub

End Class
