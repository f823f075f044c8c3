Public Class StandardTests
    <Fact>
    Public Sub ChainsLeftToRight_KeepsHistory_AndSpeaksEachKeyAndTheResult()
        Using f As frmStandard = Calc.Open(New frmStandard())
            Dim spoken As String = Press(f._cmdDigit_1, f._cmdDigit_2, f._cmdBiOp_3, f._cmdDigit_7, f._cmdBiOp_0, f._cmdDigit_3, f.cmdEqual)
            Assert.Equal("57", f.txtDisplay.Text)                 ' (12 + 7) * 3, no precedence
            Assert.Equal("12 + 7 = 19" & vbCrLf & "19 * 3 = 57" & vbCrLf, f.txtResult.Text)
            Assert.Contains("TTS: plus", spoken)
            Assert.Contains("TTS: times", spoken)
            Assert.Contains("TTS: = 57", spoken)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MemoryKeys_StoreRecallAddAndClear()
        Using f As frmStandard = Calc.Open(New frmStandard())
            Dim spoken As String = Press(f._cmdDigit_5, f._cmdMemory_2, f._cmdMemory_4, f._cmdMemory_1)
            Assert.Equal("5", f.txtDisplay.Text)
            Assert.Equal("M", f.txtMemory.Text)
            Assert.Contains("TTS: memory store", spoken)
            Press(f._cmdDigit_2, f._cmdMemory_3, f._cmdMemory_1)    ' M+ adds 2
            Assert.Equal("7", f.txtDisplay.Text)
            Press(f._cmdMemory_0, f._cmdMemory_1)                    ' MC then MR gives 0
            Assert.Equal("0", f.txtDisplay.Text)
            Assert.Equal("", f.txtMemory.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnaryKeys_SqrtReciprocalPercentSign_AndErrors()
        Using f As frmStandard = Calc.Open(New frmStandard())
            Press(f._cmdDigit_9, f._cmdUOp_0)
            Assert.Equal("3", f.txtDisplay.Text)
            Press(f._cmdDigit_4, f._cmdUOp_2)
            Assert.Equal("0.25", f.txtDisplay.Text)
            Press(f._cmdDigit_5, f._cmdDigit_0, f._cmdUOp_3)
            Assert.Equal("0.5", f.txtDisplay.Text)
            Press(f._cmdUOp_1)
            Assert.Equal("-0.5", f.txtDisplay.Text)
            Dim spoken As String = Press(f._cmdUOp_0)                ' root of a negative number
            Assert.Equal("E", f.txtDisplay.Text)
            Assert.Contains("TTS: Error", spoken)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ClearEntryKeepsTheOperation_BackspaceAndClearAll()
        Using f As frmStandard = Calc.Open(New frmStandard())
            Press(f._cmdDigit_5, f._cmdBiOp_3, f._cmdDigit_3, f.cmdCE, f._cmdDigit_4, f.cmdEqual)
            Assert.Equal("9", f.txtDisplay.Text)
            Press(f._cmdDigit_5, f._cmdBiOp_3, f.cmdCE, f._cmdDigit_4, f.cmdEqual)   ' CE right after the operator
            Assert.Equal("9", f.txtDisplay.Text)
            Press(f._cmdDigit_1, f._cmdDigit_2, f.cmdBackspace)
            Assert.Equal("1", f.txtDisplay.Text)
            Press(f._cmdMemory_4)
            Assert.Equal("0", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub
End Class
