Public Class BusinessTests
    Private Shared Sub Typed(ByVal f As frmBusiness, ByVal number As String)
        ' Types a number on the keypad: digits, the point and, for a leading "-", the +/- key.
        For Each c As Char In number.TrimStart("-"c)
            If c = "."c Then Press(f.cmdDecimal) Else Press(CallByName(f, "_cmdDigit_" & c, CallType.Get))
        Next
        If number.StartsWith("-") Then Press(f._cmdUOp_1)
    End Sub

    <Fact>
    Public Sub LoanPayment_FromNIAndPV_AndNBackFromThePayment()
        Using f As frmBusiness = Calc.Open(New frmBusiness())
            Typed(f, "360") : Press(f._cmdFinancial_0)
            Typed(f, "0.5") : Press(f._cmdFinancial_1)
            Typed(f, "100000") : Press(f._cmdFinancial_2)
            Dim spoken As String = Press(f.cmdCal, f._cmdFinancial_3)
            Assert.Equal("-599.55", f.txtDisplay.Text)
            Assert.Contains("TTS: payment minus 599 point 5 5", spoken)
            Typed(f, "0") : Press(f._cmdFinancial_0)                             ' forget n ...
            Press(f.cmdCal, f._cmdFinancial_0)                                   ' ... and solve it
            Assert.Equal("360.00", f.txtDisplay.Text)
            Press(f.cmdCal, f._cmdFinancial_4)                                   ' the loan is paid off
            Assert.Equal("0.00", f.txtDisplay.Text.Replace("-", ""))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CashFlows_NPVAndIRR()
        Using f As frmBusiness = Calc.Open(New frmBusiness())
            Typed(f, "-100") : Press(f._cmdFinancial_5)
            Typed(f, "121") : Press(f._cmdFinancial_6)
            Typed(f, "10") : Press(f._cmdFinancial_1)
            Press(f._cmdUOp_7)
            Assert.Equal("10.00", f.txtDisplay.Text)
            Press(f._cmdUOp_8)
            Assert.Equal("21.00", f.txtDisplay.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DepreciationPercentAndDaysBetweenDates_ByKeyAndHotKey()
        Using f As frmBusiness = Calc.Open(New frmBusiness())
            Typed(f, "1000") : Press(f._cmdFinancial_2)
            Typed(f, "100") : Press(f._cmdFinancial_4)
            Typed(f, "9") : Press(f._cmdFinancial_0)
            Press(f._cmdUOp_10)                                                  ' straight line
            Assert.Equal("100.00", f.txtDisplay.Text)
            Typed(f, "200") : Press(f._cmdBiOp_3) : Typed(f, "10") : Press(f._cmdUOp_3)
            Assert.Equal("20.00", f.txtDisplay.Text)                              ' 10 % of 200
            Typed(f, "1.012026") : Press(f._cmdFinancial_9)                      ' begin 1 Jan 2026
            Typed(f, "3.012026") : Press(f._cmdFinancial_10)                     ' end 1 Mar 2026
            Key(f, Keys.W)
            Assert.Equal("59.00", f.txtDisplay.Text)
            Typed(f, "3.202026") : Press(f._cmdBiOp_4) : Typed(f, "1") : Press(f.cmdEqual)
            Assert.Equal("Saturday, Mar 21 2026", f.txtDisplay.Text)             ' a day after 20 Mar 2026
            f.Close()
        End Using
    End Sub
    <Fact>
    Public Sub TheThreeLists_ShowTheirValue_AndTheNextAfterDown()
        Using f As frmBusiness = Calc.Open(New frmBusiness())
            Dim lists As ListBox() = {f.lltINTBase, f.lltPMTMode, f.lltOddPeriod}
            Dim hotKeys As Keys() = {Keys.B, Keys.T, Keys.D}
            For i As Integer = 0 To 2
                ' The selected item lies inside the list as it is laid out, so it is drawn there.
                Key(f, hotKeys(i) Or Keys.Control)
                Assert.True(lists(i).ClientRectangle.Contains(lists(i).GetItemRectangle(0)))
                ListKey(lists(i), Keys.Down)
                Assert.Equal(1, lists(i).SelectedIndex)
                Assert.True(lists(i).ClientRectangle.Contains(lists(i).GetItemRectangle(1)))
            Next
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AmortisationStep_DecliningBalance_SumOfYears_AndBondPrice()
        Using f As frmBusiness = Calc.Open(New frmBusiness())
            Typed(f, "360") : Press(f._cmdFinancial_0)
            Typed(f, "0.5") : Press(f._cmdFinancial_1)
            Typed(f, "100000") : Press(f._cmdFinancial_2)
            Press(f.cmdCal, f._cmdFinancial_3)
            Typed(f, "12") : Press(f._cmdUOp_12)                                 ' first year of payments
            Assert.Equal("-5966.59", f.txtDisplay.Text)                          ' interest paid
            Press(f.cmdXchange)
            Assert.Equal("-1228.01", f.txtDisplay.Text)                          ' principal paid
            Typed(f, "1000") : Press(f._cmdFinancial_2)
            Typed(f, "100") : Press(f._cmdFinancial_4)
            Typed(f, "5") : Press(f._cmdFinancial_0)
            Typed(f, "200") : Press(f._cmdFinancial_1)                           ' factor 2: double declining
            Typed(f, "1") : Press(f._cmdUOp_9)
            Assert.Equal("400.00", f.txtDisplay.Text)
            Typed(f, "1") : Press(f._cmdUOp_11)
            Assert.Equal("300.00", f.txtDisplay.Text)
            ' A bond whose coupon equals its yield is priced at par.
            Typed(f, "4") : Press(f._cmdFinancial_1)
            Typed(f, "4") : Press(f._cmdFinancial_3)
            Typed(f, "0") : Press(f._cmdFinancial_4)
            Typed(f, "1.012026") : Press(f._cmdFinancial_9)
            Typed(f, "1.012031") : Press(f._cmdFinancial_10)
            Press(f._cmdUOp_13)
            Assert.InRange(CDbl(f.txtDisplay.Text), 99.5, 100.5)
            ' A day-first culture, with the dates typed in its order, gives the price the month-first one does.
            Typed(f, "6") : Press(f._cmdFinancial_3)
            Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Dim price As String
            Try
                Typed(f, "15.032026") : Press(f._cmdFinancial_9)
                Typed(f, "20.092031") : Press(f._cmdFinancial_10)
                Press(f._cmdUOp_13)
                price = f.txtDisplay.Text
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
            Typed(f, "3.152026") : Press(f._cmdFinancial_9)
            Typed(f, "9.202031") : Press(f._cmdFinancial_10)
            Press(f._cmdUOp_13)
            Assert.Equal(f.txtDisplay.Text, price)
            f.Close()
        End Using
    End Sub
End Class
