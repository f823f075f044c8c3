Public Class ScientificTests
    <Fact>
    Public Sub TrigWithInvAndHyp_InDegreesRadiansAndGrads()
        Using f As frmScientific = Calc.Open(New frmScientific())
            Press(f._cmdDigit_3, f._cmdDigit_0, f._cmdUOp_4)                    ' sin 30 degrees
            Assert.Equal("0.5", f.txtDisplay.Text)
            f.cbInv.CheckState = CheckState.Checked
            Press(f._cmdUOp_4)                                                   ' arc sine 0.5
            Assert.Equal("30", f.txtDisplay.Text)
            Assert.False(f.cbInv.Checked)
            f.cbInv.CheckState = CheckState.Checked
            Press(f._cmdDigit_1, f._cmdUOp_1, f._cmdUOp_4)                       ' arc sine -1
            Assert.Equal("-90", f.txtDisplay.Text)
            Key(f, Keys.T Or Keys.Control) : ListKey(f.lltTrigMode, Keys.Down)   ' radians
            Press(f._cmdDigit_0, f._cmdUOp_5)
            Assert.Equal("1", f.txtDisplay.Text)
            f.cbHyp.CheckState = CheckState.Checked
            Press(f._cmdDigit_0, f._cmdUOp_5)                                    ' cosh 0
            Assert.Equal("1", f.txtDisplay.Text)
            ListKey(f.lltTrigMode, Keys.Down)                                    ' grads
            Press(f._cmdDigit_5, f._cmdDigit_0, f._cmdUOp_6)                     ' tan 50 grads
            Assert.Equal("1", f.txtDisplay.Text)
            Dim hyp As Boolean = f.cbHyp.Checked
            ListKey(f.cbHyp, Keys.Space)                                         ' Space flips Hyp once
            Assert.NotEqual(hyp, f.cbHyp.Checked)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FactorialPowersLogsAndBrackets()
        Using f As frmScientific = Calc.Open(New frmScientific())
            Press(f._cmdDigit_5, f._cmdUOp_8)
            Assert.Equal("120", f.txtDisplay.Text)
            Press(f._cmdDigit_2, f._cmdBiOp_8, f._cmdDigit_1, f._cmdDigit_0, f.cmdEqual)
            Assert.Equal("1024", f.txtDisplay.Text)
            Press(f._cmdDigit_1, f._cmdDigit_0, f._cmdDigit_0, f._cmdUOp_12)     ' log 100
            Assert.Equal("2", f.txtDisplay.Text)
            Press(f._cmdDigit_0, f._cmdUOp_14, f._cmdUOp_11)                     ' ln(e^0)
            Assert.Equal("0", f.txtDisplay.Text)
            Press(f._cmdDigit_2, f._cmdBiOp_0, f.cmdLeftParen, f._cmdDigit_3, f._cmdBiOp_3, f._cmdDigit_4, f.cmdRightParen, f.cmdEqual)
            Assert.Equal("14", f.txtDisplay.Text)
            Press(f._cmdDigit_5, f._cmdDigit_7, f._cmdUOp_13)                    ' F-E: scientific notation
            Assert.Equal("5.7e+1", f.txtDisplay.Text)
            Press(f._cmdDigit_4, f._cmdDigit_0, f._cmdDigit_0, f._cmdDigit_0, f._cmdDigit_0, f._cmdUOp_13)
            Assert.Equal("4e+4", f.txtDisplay.Text)
            f.cbInv.CheckState = CheckState.Checked
            Press(f._cmdDigit_8, f._cmdUOp_1, f._cmdUOp_10)                      ' cube root of -8
            Assert.Equal("-2", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BitwiseKeys_IncludingAndAndTheirHotKeys()
        Using f As frmScientific = Calc.Open(New frmScientific())
            Dim spoken As String = Press(f._cmdDigit_1, f._cmdDigit_2, f._cmdBiOp_4, f._cmdDigit_1, f._cmdDigit_0, f.cmdEqual)
            Assert.Equal("8", f.txtDisplay.Text)
            Assert.Contains("TTS: and", spoken)
            Press(f._cmdDigit_1, f._cmdDigit_2, f._cmdBiOp_5, f._cmdDigit_1, f._cmdDigit_0, f.cmdEqual)
            Assert.Equal("14", f.txtDisplay.Text)
            Press(f._cmdDigit_1, f._cmdDigit_2, f._cmdBiOp_6, f._cmdDigit_1, f._cmdDigit_0, f.cmdEqual)
            Assert.Equal("6", f.txtDisplay.Text)
            Press(f._cmdDigit_0, f._cmdUOp_7)
            Assert.Equal("-1", f.txtDisplay.Text)
            ' Hot keys: Shift+5 is Mod, Shift+comma is Lsh, Y is x^y, Ctrl+O is And.
            Press(f._cmdDigit_1, f._cmdDigit_7) : Key(f, Keys.D5 Or Keys.Shift) : Press(f._cmdDigit_5, f.cmdEqual)
            Assert.Equal("2", f.txtDisplay.Text)
            Press(f._cmdDigit_3) : Key(f, Keys.Oemcomma Or Keys.Shift) : Press(f._cmdDigit_2, f.cmdEqual)
            Assert.Equal("12", f.txtDisplay.Text)
            Press(f._cmdDigit_3) : Key(f, Keys.Y) : Press(f._cmdDigit_2, f.cmdEqual)
            Assert.Equal("9", f.txtDisplay.Text)
            Press(f._cmdDigit_6) : Key(f, Keys.O Or Keys.Control) : Press(f._cmdDigit_3, f.cmdEqual)
            Assert.Equal("2", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NumberBases_ConvertTheDisplay()
        Using f As frmScientific = Calc.Open(New frmScientific())
            Press(f._cmdDigit_2, f._cmdDigit_5, f._cmdDigit_5)
            Key(f, Keys.B Or Keys.Control)                                       ' the base list, on Dec
            ListKey(f.lltNumBase, Keys.Up)
            Assert.Equal("FF", f.txtDisplay.Text)
            ListKey(f.lltNumBase, Keys.Down) : ListKey(f.lltNumBase, Keys.Down)
            Assert.Equal("377", f.txtDisplay.Text)
            Dim spoken As String = Listen(Sub() ListKey(f.lltNumBase, Keys.Down))
            Assert.Equal("11111111", f.txtDisplay.Text)
            Assert.Equal(1, spoken.Split({"TTS: Bin"}, StringSplitOptions.None).Length - 1)
            ListKey(f.lltNumBase, Keys.Up) : ListKey(f.lltNumBase, Keys.Up)
            Assert.Equal("255", f.txtDisplay.Text)
            ' Only Ctrl+C in the display speaks Copy.
            Assert.DoesNotContain("TTS: Copy", Listen(Sub() Key(f.txtDisplay, Keys.C)))
            Assert.Contains("TTS: Copy", Listen(Sub() Key(f.txtDisplay, Keys.C Or Keys.Control)))
            f.Close()
        End Using
        Using f As frmScientific = Calc.Open(New frmScientific())
            Press(f._cmdDigit_4, f._cmdDigit_0, f._cmdDigit_0, f._cmdDigit_0, f._cmdDigit_0)
            Key(f, Keys.B Or Keys.Control)
            ListKey(f.lltNumBase, Keys.Up)
            Assert.Equal("9C40", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub
End Class
