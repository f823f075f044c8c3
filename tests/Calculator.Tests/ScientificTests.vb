Imports System.Reflection

Public Class ScientificTests
    Private Shared Sub Key(ByVal f As Form, ByVal k As Keys)
        ' The view's own KeyDown handler, as a key press on the form raises it.
        f.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TrigWithInvAndHyp_InDegreesRadiansAndGrads()
        Using f As frmScientific = Calc.Open(New frmScientific())
            Press(f._cmdDigit_3, f._cmdDigit_0, f._cmdUOp_4)                    ' sin 30 degrees
            Assert.Equal("0.5", f.txtDisplay.Text)
            f.cbInv.CheckState = CheckState.Checked
            Press(f._cmdUOp_4)                                                   ' arc sine 0.5
            Assert.Equal("30", f.txtDisplay.Text)
            Assert.False(f.cbInv.Checked)
            f.lltTrigMode.SelectedIndex = 1                                      ' radians
            Press(f._cmdDigit_0, f._cmdUOp_5)
            Assert.Equal("1", f.txtDisplay.Text)
            f.cbHyp.CheckState = CheckState.Checked
            Press(f._cmdDigit_0, f._cmdUOp_5)                                    ' cosh 0
            Assert.Equal("1", f.txtDisplay.Text)
            f.lltTrigMode.SelectedIndex = 2                                      ' grads
            Press(f._cmdDigit_5, f._cmdDigit_0, f._cmdUOp_6)                     ' tan 50 grads
            Assert.Equal("1", f.txtDisplay.Text)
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
            SetBase(f, 0)
            Assert.Equal("FF", f.txtDisplay.Text)
            SetBase(f, 2)
            Assert.Equal("377", f.txtDisplay.Text)
            SetBase(f, 3)
            Assert.Equal("11111111", f.txtDisplay.Text)
            SetBase(f, 1)
            Assert.Equal("255", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub

    Private Shared Sub SetBase(ByVal f As frmScientific, ByVal index As Integer)
        ' As the arrow keys do: the list moves to the chosen base and draws it, and the view takes
        ' the base from the list's top item when it is drawn. (Under Mono the one-row list is laid
        ' out with no visible row, so the draw is raised here.)
        f.lltNumBase.SelectedIndex = index
        f.lltNumBase.TopIndex = index
        Using bmp As New Drawing.Bitmap(122, 24), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            Dim e As New DrawItemEventArgs(g, f.lltNumBase.Font, New Drawing.Rectangle(0, 0, 122, 24), index, DrawItemState.Selected)
            GetType(ListBox).GetMethod("OnDrawItem", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.lltNumBase, New Object() {e})
        End Using
    End Sub
End Class
