Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmBusiness
	Inherits JalreRia.frmCalculatorBase
	
	'========================================================================
    Private Sub Calculate(ByVal x As Double, ByRef y As Double, ByVal strOp As String)
        '--- x: number in the display,
        '--- y: value in memory,
        '--- strOp: pending operation  to be performed on x when
        '---       the second operator is clicked
        '========================================================================
        On Error GoTo err_Renamed
        '--- if no pending operator, just exit the sub
        If strOp = "" Then Exit Sub

        '--- compute new number
        Dim principal As Double ' principal
        Dim interest As Double ' interest
        Dim FV0 As Date
        Dim NewFV As Date
        Select Case strOp
            Case "+"    ' addition
                newValue = x + y
            Case "-"    ' subtraction
                newValue = x - y
            Case "*"    ' mutiplication
                newValue = x * y
            Case "/"    ' division
                ' Double division by zero gives Infinity or NaN rather than an error, so only 1/x
                ' checks for zero.
                newValue = x / y
            Case "+/-"  ' change sign
                ' Unary operations act on y, not on the displayed x.
                newValue = (-1 * y)
            Case "1/x"  ' divide x by 1 - 1/x operation
                If y = 0 Then GoTo err_Renamed Else newValue = (1 / y)
            Case "%"    ' percent
                newValue = x * y * 0.01
            Case "d%"   ' percentage difference
                ' Change from x to y relative to x. Example: x 80, y 100 gives 25. An x of 0 gives
                ' Infinity or NaN, not an error.
                newValue = 100 * (y - x) / x
            Case "%T"   ' percentage increase/decrease
                ' The smaller value as a percentage of the larger. Example: 50 and 200 give 25.
                If y > x Then newValue = (100 * x / y) Else newValue = (100 * y / x)
            Case "sqrt" ' square root
                If y < 0 Then GoTo err_Renamed Else newValue = (System.Math.Sqrt(y))
            Case "INT"  ' simple interest - with different base
                INTBase = lltINTBase.Items.Item(lltINTBase.SelectedIndex)
                ' Simple interest for numPeriods days on a 360- or 365-day base, with the sign
                ' opposite to pvalue. Example: 1000, 0.06, 90 days, base 360 gives -15. With no
                ' base selected, SelectedIndex is -1 and the lookup raises an error.
                newValue = -pvalue * iRate * numPeriods / INTBase
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1522))
            Case "x12" ' convert annual interst rate to monthly rate.
                newValue = y * 12
            Case "/12" ' convert monthly interst rate to annual rate.
                newValue = y / 12
            Case "NPV"  ' net present value
                ' NPV discounts the first CashFlowj entry by one full period, so CashFlow0 at time
                ' 0 is added undiscounted. Example: rate 0.1, CashFlowj {110}, CashFlow0 -100
                ' gives 0.
                newValue = NPV(iRate, CashFlowj) + CashFlow0
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1528))
            Case "IRR"  ' internal rate of return
                ' The array has numCashFlow + 1 elements: CashFlow0 at index 0, then CashFlowj
                ' shifted up by one. CashFlowj must hold at least numCashFlow values. IRR needs at
                ' least one negative and one positive flow or it raises an error.
                Dim CashFlowi(numCashFlow) As Double
                CashFlowi(0) = CashFlow0
                For K = 1 To numCashFlow
                    CashFlowi(K) = CashFlowj(K - 1)
                Next K
                ' 0.1 is the starting guess. IRR returns a decimal, shown here as a percentage.
                newValue = IRR(CashFlowi, 0.1) * 100
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1530))
            Case "AMT"  ' calculate amortization and display the interest paid at the given time period
                pmtType = lltPMTMode.SelectedIndex
                If numPeriods = 0 Then
                    numPeriods = NPer(iRate, pmtperperiod, pvalue, fvalue, pmtType)
                End If
                ' Fix drops any fraction so the schedule has whole payments only; for example,
                ' 59.7 becomes 59.
                numPeriods = Fix(numPeriods)
                ' calculate total principal paid and total interest paid. j=1 to x
                totalpPayment = 0
                totaliPayment = 0
                ' newValue here still holds the previous result, used as the number of payments
                ' already made. It is replaced only after both loops. PPmt and IPmt raise an error
                ' if that count exceeds numPeriods, which lands in the error handler.
                For K = 1 To newValue
                    ' Passing -pvalue makes a positive balance give positive principal and
                    ' interest parts, so the sums below reduce pvalue.
                    principal = PPmt(iRate, K, numPeriods, -pvalue)
                    totalpPayment = totalpPayment + principal
                Next K

                For K = 1 To newValue
                    interest = IPmt(iRate, K, numPeriods, -pvalue)
                    totaliPayment = totaliPayment + interest
                Next K
                '--- update number of periods, since one payment have been made
                numPeriods = numPeriods - newValue

                ' update the present value.
                pvalue = pvalue - totalpPayment
                ' The balance and the period count are reduced with the positive totals first. The
                ' signs are flipped only afterwards, for display.
                totalpPayment = -totalpPayment
                totaliPayment = -totaliPayment
                newValue = totaliPayment

                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1577))

            Case "DB"   ' declining balance depreciation
                newValue = DDB(pvalue, fvalue, numPeriods, y, iRate)
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1532))
            Case "SL"   ' straght line depreciation
                newValue = SLN(pvalue, fvalue, numPeriods)
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1534))
            Case "SY"   ' sum of year digits depreciation
                newValue = SYD(pvalue, fvalue, numPeriods, y)
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1536))
            Case "DYS"  ' calculate number of days between two date
                newValue = DateDiff(DateInterval.Day, begindate, enddate)
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1544))
            Case "date" ' date arithmetic
                FV0 = GetDate(CStr(x))
                NewFV = DateAdd(DateInterval.Day, y, FV0)
                newValue = FromDate(NewFV)
                strNewValue = NewFV.ToString("dddd, MMM d yyyy")
                txtDisplay.Text = strNewValue
                ' Leaves before the numeric formatting below so the date text stays in the
                ' display.
                Exit Sub
            Case "Price" ' price of bond
                '--- par (face) value of the bond is used 100 if it is vanished.
                If fvalue = 0 Then fvalue = 100
                newValue = bondPrice(iRate, pmtperperiod, fvalue)
                price = newValue
                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1540))
                ' numCoupons is set by CoupDays inside bondPrice, so it can only be tested after
                ' that call. Zero or fewer coupons shows the error.
                If numCoupons > 0 Then
                Else
                    GoTo err_Renamed
                End If
            Case "YTM"  ' yield to mature
                '--- par (face) value of the bond is used 100 if it is vanished
                If fvalue = 0 Then fvalue = 100
                ' pvalue here is the target price that the yield is solved for.
                newValue = YTM(pvalue, pmtperperiod, fvalue)

                '--- speak results
                modTTSApp.SpeakMessage(modUtlApp.GetMsg(1542))
        End Select

        '--- display new number
        strNewValue = newValue
        txtDisplay.Text = VB.Format(CDbl(strNewValue), "###0.00")
        Exit Sub

err_Renamed:
        ' Every failure in this routine ends here and shows E.
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub
	
	Private Sub CalcFinancial(ByVal strOp As String)
		'-------------------------------------------------------------------------------
		'--- calculate financial function
		'-------------------------------------------------------------------------------
        On Error GoTo err_main
        Dim fSpeech As String
        Dim strMsg As String

        If strOp = "" Then Exit Sub

        Dim TotalPeriods As Short
        '--- number of pyament type (endofperiod or beginofperiod) is clicked
        '--- 1 is endofperiod 0 is beginofperiod
        pmtType = lltPMTMode.SelectedIndex
        Dim OddPeriods As Double ' an extra non-integer period in number of periods (odd period)
        ' Splits, for example, 10.5 periods into TotalPeriods 10 and OddPeriods 0.5. The VB
        ' functions below get only the whole part. A count above 32767 overflows the Short and
        ' goes to the error handler.
        OddPeriods = numPeriods - Fix(numPeriods)
        TotalPeriods = Fix(numPeriods)
        '--- to convert the future value and present value in non-integer period
        '--- take the simple interest or the compound interest
        '--- present value is converted based on the pending financial operation
        If (strOp = "PMT" Or strOp = "FV") Then
            ' Index 0 of lltOddPeriod means compound interest, as in PVOddPeriod. Example with
            ' iRate 0.01 and an odd period of 0.5: 1000 becomes about 1004.99 compounded or 1005
            ' simple. The adjusted value replaces pvalue and is kept after this call.
            If lltOddPeriod.SelectedIndex = 0 Then
                '--- take the compound interest
                pvalue = pvalue * (1 + iRate) ^ OddPeriods
            Else
                '--- take the simple interest
                pvalue = pvalue * (1 + iRate * OddPeriods)
            End If
        End If

        'calculate the selected function
        Select Case strOp
            Case "n"    ' number of periods required to amount principal pp to accumulate  to FV at iRate%
                intMsg = 1500
                numPeriods = NPer(iRate, pmtperperiod, pvalue, fvalue, pmtType)
                ' A pure lump sum (no payment, nonzero rate, present and future value) keeps its
                ' fractional period count. Any other case is rounded up to whole periods: 10.2
                ' becomes 11, while 10 stays 10.
                If (pmtperperiod = 0) And Not (pvalue = 0) And Not (fvalue = 0) And Not (iRate = 0) Then
                    newValue = numPeriods
                    '---- round number of periods to get complete period
                Else
                    OddPeriods = numPeriods - Fix(numPeriods)
                    If OddPeriods <> 0 Then
                        numPeriods = Fix(numPeriods) + 1
                    End If
                End If
                newValue = numPeriods
            Case "i"    ' interest rate or rate of return
                intMsg = 1502
                ' Rate works on whole periods only, so a fractional count is solved by bisection
                ' instead.
                If OddPeriods = 0 Then
                    iRate = Rate(TotalPeriods, pmtperperiod, pvalue, fvalue, pmtType)
                Else
                    iRate = RateOddPeriod(TotalPeriods, OddPeriods, pmtperperiod, pvalue, fvalue, pmtType)
                End If
                newValue = iRate * 100
            Case "PV"   ' present value
                intMsg = 1504
                pvalue = PV(iRate, TotalPeriods, pmtperperiod, fvalue, pmtType)
                ' Discounts the whole-period present value back over the odd fraction. With
                ' OddPeriods 0 it is unchanged.
                pvalue = PVOddPeriod(pvalue, iRate, OddPeriods)
                newValue = pvalue
            Case "PMT"  ' payment per period
                intMsg = 1506
                pmtperperiod = Pmt(iRate, TotalPeriods, pvalue, fvalue, pmtType)
                newValue = pmtperperiod
            Case "FV"   ' future value
                intMsg = 1508
                fvalue = FV(iRate, TotalPeriods, pmtperperiod, pvalue, pmtType)
                newValue = fvalue
        End Select

        '--- display new number
        strNewValue = newValue
        txtDisplay.Text = VB.Format(CDbl(strNewValue), "###0.00")

        ' The speech is built from the formatted display, so what is spoken matches what is shown.
        fSpeech = DisplaySpeech(txtDisplay.Text)
        strMsg = modUtlApp.GetMsg(intMsg) & " " & fSpeech
        modTTSApp.SpeakMessage(strMsg)
        Exit Sub

err_main:
        Reset_Renamed()
        strNewValue = "E"
        txtDisplay.Text = strNewValue
        modTTSApp.SpeakMessage(modUtlApp.GetMsg(1202)) '--- display error
    End Sub

    Private Function GetDate(ByRef strdate As String) As Date
        '-------------------------------------------------------------------------
        '--- get the date object from the given string
        '-------------------------------------------------------------------------

        If IsDate(strdate) Then
            GetDate = CDate(strdate)
            Exit Function
        End If

        ' Fallback for strings that are not dates as given. The last four characters are taken as
        ' the year, and the rest has the message-1081 separator replaced by "/" before the year is
        ' put back. Strings shorter than four characters make Mid raise an error.
        Dim lenstr As Short, strYear As String
        lenstr = Len(strdate)
        strYear = Mid(strdate, lenstr - 3)
        strdate = Mid(strdate, 1, lenstr - 4)
        strdate = Replace(strdate, GetMsg(1081), "/")
        strdate = strdate & "/" & strYear
        GetDate = CDate(strdate)
    End Function

    Private Function FromDate(ByRef d As Date) As String
        '-------------------------------------------------------------------------
        '--- convert the date from date format into string format
        '-------------------------------------------------------------------------
        Dim strYear, strDate As String
        Dim lenstr As Short
        ' The date is converted with the current culture and assumed to end in a separator and a
        ' four-digit year. The year is cut off with its separator, "/" is replaced by the
        ' message-1081 text, and the year is appended with no separator, the form that GetDate's
        ' fallback reads.
        strDate = d
        lenstr = Len(strDate)
        strYear = Mid(strDate, lenstr - 3)
        strDate = Mid(strDate, 1, lenstr - 5)
        strDate = Replace(strDate, "/", GetMsg(1081))
        strDate = strDate & strYear
        FromDate = strDate
    End Function

    Private Function GetOddDays(ByVal date1 As Date, ByVal date2 As Date) As Short
        Dim strYear, strdate As String
        Dim lenstr As Short
        strdate = date1
        lenstr = Len(strdate)
        strYear = Mid(strdate, lenstr - 3)
        strdate = date2
        lenstr = Len(strdate)
        ' Puts date1's year on date2's month and day. The result is the number of days from date1
        ' to that day, negative if it falls earlier.
        strdate = Mid(strdate, 1, lenstr - 4) & strYear
        date2 = CDate(strdate)
        GetOddDays = DateDiff(DateInterval.Day, date1, date2)
    End Function

    Private Function bondPrice(ByVal yield As Double, ByVal c As Double, ByVal f As Double) As Double
        '-------------------------------------------------------------------------
        '--- determine price of the bond
        '--- arguments of the function:
        '--- yield: yield per coupon period
        '--- c:  coupon rate  (percentage of the face value 1000)
        '--- f: face value
        '-------------------------------------------------------------------------
        Dim VRT, SCF, CDR As Double
        Dim n As Short

        ' Sets numCoupons, CoupDaysNC and CoupDaysBS, all used below.
        Call CoupDays(begindate, enddate)

        ' With no coupons the function returns its default of 0.
        If numCoupons <= 0 Then Exit Function
        '--- present value rates (VRT) of the price  (principal) of the
        '--- coupon payment (SCF)
        '--- sum of discounted cash flow SCF
        CDR = CoupDaysNC / 182.5
        ' With one coupon left, the final coupon and face value are discounted with simple
        ' interest over CDR half-years.
        If numCoupons = 1 Then
            '--- for last coupon payment period, if settlement day is between 0 to 182 days
            '--- to the maturity day, prorated the last coupon payment (input parameter c)
            bondPrice = (100 * (f + c / 2) / (100 + CDR * yield * 100 / 2) - c / 2 * (1 - CDR))
        Else
            ' Coupons are semiannual, so yield and c are halved. SCF sums the discount factor of
            ' each coupon: the first lies CDR half-years away and each later one a half year
            ' further. VRT discounts the face value at the last coupon. Example: 2 coupons, CDR 1,
            ' yield 0.04, c 4, f 100 gives 100, with accrued interest 0.
            SCF = 0
            For n = 1 To numCoupons
                SCF = SCF + (1 + yield / 2) ^ (-(CDR + n - 1))
            Next n
            VRT = (1 + yield / 2) ^ (-(CDR + numCoupons - 1))
            bondPrice = f * VRT + c / 2 * SCF
            '--- accrued interest in the coupon period
            ai = c / 2 * (1 - CDR)
            '--- clean price (return by all investment website)
            bondPrice = bondPrice - ai
        End If
    End Function
    Private Sub CoupDays(ByVal date1 As Date, ByVal date2 As Date)
        '-------------------------------------------------------------------------
        '--- determine number of days in the coupon period,
        '--- number of days from begining of the coupon period (date1)
        '---                           to  bond settlement date (date2)
        '---                           to next coupon date
        '--- arguments of the function date1 (begin date) and date2 (end date)
        '--- coupon period is 6 months at any yield or any face value
        '-------------------------------------------------------------------------
        On Error GoTo err_renamed
        Dim mt1, mt2 As Short
        Dim dd1, dd2 As Short
        Dim byear1, byear2, nc_m, nc_y, nc_d, bs_m, bs_y, bs_d As Short
        Dim dt1, dt2 As Date
        Dim strDate As String
        mt1 = CShort(DatePart(DateInterval.Month, date1))
        mt2 = CShort(DatePart(DateInterval.Month, date2))
        dd1 = CShort(DatePart(DateInterval.Day, date1))
        dd2 = CShort(DatePart(DateInterval.Day, date2))
        byear1 = CShort(DatePart(DateInterval.Year, date1))
        byear2 = CShort(DatePart(DateInterval.Year, date2))

        '--- number of coupons
        numCoupons = CShort(DateDiff(DateInterval.Month, date1, date2))
        ' If date2 is before date1, numCoupons stays negative, which bondPrice treats as no
        ' coupons.
        If numCoupons < 0 Then Exit Sub
        ' Whole half-years between the dates plus one. Example: 14 months gives 2 + 1 = 3.
        numCoupons = Fix(numCoupons / 6) + 1
        Dim monthDiff As Short
        monthDiff = mt2 - mt1
        '--- verify number of coupons, this is not need
        '--- the report in japan uses the day to determine the next and the previous coupon
        If (monthDiff = 0 Or Math.Abs(monthDiff) = 6) Then
            ' When the months match or are six apart, a date1 day later than date2's day means
            ' that month's coupon has passed, so one fewer remains.
            If dd1 > dd2 Then numCoupons = numCoupons - 1
        End If

        ' Coupons fall in date2's month and six months away from it. This picks the month and year
        ' of the first coupon at or after date1. Example: date1 in January and date2 in September
        ' give a next coupon in March.
        Select Case monthDiff
            Case 0

                If dd1 <= dd2 Then
                    nc_m = mt2
                    nc_y = byear1
                Else
                    nc_m = mt2 + 6
                    nc_y = byear1
                    If nc_m > 12 Then
                        nc_m = nc_m Mod 12
                        nc_y = nc_y + 1
                    End If
                End If
            Case 1 To 5
                nc_m = mt2
                nc_y = byear1
            Case 6
                If dd1 < dd2 Then nc_m = mt1 Else nc_m = mt2
                nc_y = byear1
            Case 7 To 11
                nc_m = mt2 - 6
                nc_y = byear1
            Case -6
                nc_y = byear1
                If dd1 < dd2 Then
                    nc_m = mt1
                Else
                    nc_m = mt2
                    nc_y = nc_y + 1
                End If
            Case -5 To -1
                nc_m = mt2 + 6
                nc_y = byear1
                If nc_m > 12 Then
                    nc_m = nc_m Mod 12
                    nc_y = nc_y + 1
                End If
            Case -11 To -7
                nc_m = mt2
                nc_y = byear1 + 1
        End Select

        ' A date2 on a month's last day puts every coupon on the last day of its month. Otherwise
        ' date2's day is kept, and a day the month lacks falls back to the 28th or 29th.
        If IsEndofMonth(dd2, mt2, byear2) Then
            nc_d = EndDay(nc_m, nc_y)
        Else
            nc_d = dd2
            strDate = Str(nc_m) & "/" & nc_d & "/" & nc_y
            If Not Date.TryParse(strDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, Nothing) Then
                If IsLeapYear(nc_y) Then
                    nc_d = 29
                Else
                    nc_d = 28
                End If
            End If
        End If
        dt1 = Date.Parse(Str(nc_m) & "/" & nc_d & "/" & nc_y, Globalization.CultureInfo.InvariantCulture)
        '--- CoupDaysNC in date number (differernce days)
        CoupDaysNC = DateDiff(DateInterval.Day, date1, dt1)
        '--- CoupDaysLC ( CoupPCD) and CoupDaysNC (Next CNCD)
        bs_m = nc_m - 6
        '--- verify coupons days previous
        If bs_m <= 0 Then
            bs_m = bs_m + 12
            bs_y = nc_y - 1
        Else
            bs_y = nc_y
        End If
        If IsEndofMonth(dd2, mt2, byear2) Then
            bs_d = EndDay(bs_m, bs_y)
        Else
            bs_d = dd2
            strDate = Str(bs_m) & "/" & bs_d & "/" & bs_y
            If Not Date.TryParse(strDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, Nothing) Then
                If IsLeapYear(bs_y) Then
                    bs_d = 29
                Else
                    bs_d = 28
                End If
            End If
        End If
        dt2 = Date.Parse(Str(bs_m) & "/" & bs_d & "/" & bs_y, Globalization.CultureInfo.InvariantCulture)
        CoupDaysBS = DateDiff(DateInterval.Day, dt2, date1)

        ' After this block CoupDaysNC + CoupDaysBS is always 182.5. A settlement on a coupon date
        ' counts as a full half year since the last coupon.
        If CoupDaysNC = 0 Then
            CoupDaysBS = 182.5
        Else
            If CoupDaysNC > 182.5 Then
                CoupDaysNC = 182.5
                CoupDaysBS = 0
            Else
                CoupDaysNC = 182.5 - CoupDaysBS
            End If
        End If
        Exit Sub
err_renamed:
        strNewValue = "E"
        txtDisplay.Text = strNewValue
    End Sub

    Private Function IsLeapYear(ByRef intYear As Short) As Boolean
        ' The test string is month/day/year, so this and the dates built in CoupDays are read in
        ' the invariant culture, which reads the month first, whatever the user's culture is.
        IsLeapYear = Date.TryParse("2/29/" & intYear, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Nothing)
    End Function

    Private Function IsEndofMonth(ByRef intDay As Short, ByRef intMonth As Short, ByRef intYear As Short) As Boolean
        '-------------------------------------------------------------------------
        '--- determine if the date is the end date of the month, day = 1 is not counted
        '--- since it is the begining of the month

        '-------------------------------------------------------------------------
        IsEndofMonth = False
        Select Case intMonth
            Case 1, 3, 5, 7, 8, 10, 12
                If intDay = 31 Then IsEndofMonth = True
            Case 4, 6, 9, 11
                If intDay = 30 Then IsEndofMonth = True
            Case 2
                If IsLeapYear(intYear) Then
                    If intDay = 29 Then IsEndofMonth = True
                Else
                    If intDay = 28 Then IsEndofMonth = True
                End If
        End Select
    End Function

    Private Function EndDay(ByRef intMonth As Short, ByRef intYear As Short) As Short
        '-------------------------------------------------------------------------
        '--- return the last day in the month
        '--- intMonth: month (1, 2, ..., 12)
        '--- intYear = year (1999, 2000, ...)
        '-------------------------------------------------------------------------
        Select Case intMonth
            Case 1, 3, 5, 7, 8, 10, 12
                EndDay = 31
            Case 4, 6, 9, 11
                EndDay = 30
            Case 2
                If IsLeapYear(intYear) Then
                    EndDay = 29
                Else
                    EndDay = 28
                End If
        End Select
    End Function

    Private Function YTM(ByVal pv_Renamed As Double, ByVal c As Double, ByVal f As Double) As Double
        '-------------------------------------------------------------------------
        '--- calculate yield until mature for a given price
        '--- unknown is the yield per coupon period.
        '-------------------------------------------------------------------------
        Dim y_mid, diff As Double
        Dim i As Short

        Dim lowerBound As Double ' Lower bound of bisection procedure
        Dim upperBound As Double ' Upper bound of bisection procedure
        lowerBound = 0
        ' Price falls as yield rises, so the upper bound doubles from 1 until its price is at or
        ' below the target.
        upperBound = 1
        '--- find a range [lowerBound, upperbound) where y lies
        '--- use a verison of the res16 algorithm 

        Do While (bondPrice(upperBound, c, f) > pv_Renamed)
            upperBound = upperBound * 2
        Loop

        '--- use the bisection method to find the solution
        y_mid = 0.5 * (upperBound + lowerBound)

        ' At most 200 halvings. If ACCURACY is not reached, the last midpoint is returned as a
        ' percentage.
        For i = 1 To MAX_ITERATIONS
            diff = bondPrice(y_mid, c, f) - pv_Renamed
            If (Math.Abs(diff) < ACCURACY) Then
                YTM = y_mid * 100
                Exit Function
            End If
            ' A price above the target means the yield is too low, so the lower bound moves up.
            If (diff > 0) Then
                lowerBound = y_mid
            Else
                upperBound = y_mid
            End If
            y_mid = 0.5 * (upperBound + lowerBound)
        Next i
        YTM = y_mid * 100
    End Function
	Private Function RateOddPeriod(ByRef n As Short, ByRef f As Double, ByRef pmt_Renamed As Double, ByRef pvalue As Double, ByRef fvaule As Double, ByRef pmtType As Short) As Double
        '---------------------------------------------------------------------
        '--- find interest rate for the non-interger or odd period
        Dim Y1 As Double, Ymid, diff As Double
        Dim i As Short
        Dim lowerbound As Double
        Dim upperbound As Double

        lowerbound = 0
        upperbound = 0.01
        '--- find a range [lowerbound, upperbound) where the rate lies
        '--- use a verison of the res16 algorithm

        If (pmt_Renamed = 0 And fvalue <> 0) Then
            '--- use the formula
            Y1 = (-fvalue / pvalue)
            ' Closed form when there are no payments: the growth from pvalue to -fvalue over n + f
            ' periods. Example: pvalue -1000, fvalue 1100, n + f = 1 gives 0.1.
            RateOddPeriod = Y1 ^ (1 / (n + f)) - 1
            Exit Function
        End If

        Y1 = PV(upperbound, n, pmt_Renamed, fvalue)
        ' Assumes the present value falls as the rate rises. The bound doubles from 0.01 until the
        ' value is at or below pvalue.
        Do While (PVOddPeriod(Y1, upperbound, f) > pvalue)
            upperbound = upperbound * 2
            Y1 = PV(upperbound, n, pmt_Renamed, fvalue)
        Loop

        '--- use the bisection method to find the solution
        Ymid = 0.5 * (upperbound + lowerbound)

        For i = 1 To MAX_ITERATIONS
            Y1 = PV(Ymid, n, pmt_Renamed, fvalue)
            Y1 = PVOddPeriod(Y1, Ymid, f)
            diff = Y1 - pvalue
            If (Math.Abs(diff) < ACCURACY) Then
                RateOddPeriod = Ymid
                Exit Function
            End If
            ' A value above pvalue means the rate is too low.
            If (diff > 0) Then
                lowerbound = Ymid
            Else
                upperbound = Ymid
            End If
            Ymid = 0.5 * (upperbound + lowerbound)
        Next i
        RateOddPeriod = Ymid
    End Function

    Private Function PVOddPeriod(ByRef pvalue As Double, ByRef rate_Renamed As Double, ByRef f As Double) As Double
        '---------------------------------------------------------------------
        '--- find present value for the non-interger or odd period
        Dim isCp As Boolean
        isCp = False
        ' Inverse of the growth applied in CalcFinancial: divides by (1 + rate) ^ f, or by 1 +
        ' rate * f for simple interest. Example: rate 0.01 and f 0.5 divide by about 1.00499 or by
        ' 1.005.
        If lltOddPeriod.SelectedIndex = 0 Then isCp = True
        If isCp Then
            '--- take the compound interest
            PVOddPeriod = pvalue / ((1 + rate_Renamed) ^ f)
        Else
            '--- take the simple interest
            PVOddPeriod = pvalue / (1 + rate_Renamed * f)
        End If
    End Function
    Public Sub mnFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnFileExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
	
	Public Sub mnHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHelpAbout.Click
        frmAbout.Show()
    End Sub
	
	Public Sub mnHotKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnHotKey.Click
		frmHotKey.Show()
	End Sub
	
	Public Sub mnSci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSci.Click
        ' Both values are set before Close so they are already in place while the form closes.
        boolSwitchingView = True
        intCalcView = 0
        Me.Close()
        Me.Dispose()
    End Sub
	
	Public Sub mnSta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSta.Click
        boolSwitchingView = True
        intCalcView = 1
        Me.Close()
        Me.Dispose()
    End Sub
	
	Public Sub mnBsn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBsn.Click
        ' Business mode is already open, so this only speaks a message instead of switching.
        SpeakMessage(GetMsg(307))
    End Sub
End Class
