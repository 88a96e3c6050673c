''' <summary>
''' The rules under the jobs: DE5000.Decoding, LCRReading.SetValue, and MDIMain's record and
''' statistics code fed through the meter's decoder.
''' </summary>
Public Class RuleTests
    ''' <summary>
    ''' A meter frame: 00 0D, the 13 data bytes at offsets 2 to 14, 0D 0A. Units are the 5-bit codes
    ''' of offsets 8 and 13 (11 is uF), modes the 3-bit codes of offsets 5 and 10.
    ''' </summary>
    Friend Shared Function Frame(Optional ByVal flags As Integer = 0, Optional ByVal off3 As Integer = &H58, Optional ByVal tol As Integer = 0,
                                 Optional ByVal mode As Integer = 2, Optional ByVal pri As Integer = 0, Optional ByVal priDec As Integer = 0,
                                 Optional ByVal priUnit As Integer = 11, Optional ByVal priShow As Integer = 0, Optional ByVal secMode As Integer = 0,
                                 Optional ByVal sec As Integer = 0, Optional ByVal secDec As Integer = 0, Optional ByVal secUnit As Integer = 0,
                                 Optional ByVal secShow As Integer = 0) As Byte()
        ' Builds 17 bytes. Each 16-bit count is split high byte first, and each unit sits above a
        ' 3-bit decimal count. For example, pri 500 (&H1F4) with priDec 2 gives 01 F4 and a unit
        ' byte of 11 << 3 Or 2 = &H5A. A negative sec such as -5 becomes FF FB, its 16-bit two's
        ' complement.
        Return New Byte() {0, &HD, CByte(flags), CByte(off3), CByte(tol), CByte(mode),
                           CByte((pri >> 8) And &HFF), CByte(pri And &HFF), CByte(priUnit << 3 Or priDec), CByte(priShow),
                           CByte(secMode), CByte((sec >> 8) And &HFF), CByte(sec And &HFF), CByte(secUnit << 3 Or secDec), CByte(secShow), &HD, &HA}
    End Function

    ''' <summary>
    ''' Decodes from offset 0 into a fresh meter object, and fails the test at once if the frame is
    ''' rejected.
    ''' </summary>
    Private Shared Function Decoded(ByVal bytes As Byte()) As LCR.DE5000
        Dim dut As New LCR.DE5000
        Assert.True(dut.Decoding(bytes, 0))
        Return dut
    End Function

    <Fact>
    Public Sub DecodingReadsTheFlagsTheBatteryAndTheFrequency()
        ' With every flag bit set, all status flags read True. Mode 0 then reads as Auto LCR.
        Dim d = Decoded(Frame(flags:=&HFF, mode:=0))
        Assert.True(d.Status_HOLD And d.Status_RELRF And d.Status_REL And d.Status_CAL And d.Status_Sort And d.Status_AutoLCR And d.Status_AutoMode And d.Status_ModeParallel)
        ' Series and parallel are read from the same bit, so exactly one of them holds.
        Assert.False(d.Status_ModeSeries)
        Assert.Equal("Auto LCR", d.PriMode)
        d = Decoded(Frame(flags:=0))
        Assert.False(d.Status_HOLD Or d.Status_RELRF Or d.Status_REL Or d.Status_CAL Or d.Status_Sort Or d.Status_AutoLCR Or d.Status_AutoMode Or d.Status_ModeParallel)
        Assert.True(d.Status_ModeSeries)
        ' The battery level comes from the off3 byte; the four codes map in order.
        Assert.Equal({"L5", "L30", "L60", "H60"}, {0, &H8, &H10, &H18}.Select(Function(b) Decoded(Frame(off3:=b)).Status_BatteryLife).ToArray())
        ' Frequency codes step by &H20 from 0 to &H80. &HA0 has no frequency and reads 0.
        Assert.Equal({100, 120, 1000, 10000, 100000, 0}, {0, &H20, &H40, &H60, &H80, &HA0}.Select(Function(b) Decoded(Frame(off3:=b)).Status_TestFreq).ToArray())
        d = Decoded(Frame(off3:=&H60))
        Assert.True(d.Status_TestFreq_10KHz And Not (d.Status_TestFreq_100Hz Or d.Status_TestFreq_120Hz Or d.Status_TestFreq_1KHz Or d.Status_TestFreq_100KHz))
        ' The out-of-range code sets none of the frequency flags, 100 kHz included.
        Assert.False(Decoded(Frame(off3:=&HA0)).Status_TestFreq_100KHz)
    End Sub

    <Fact>
    Public Sub DecodingReadsTheSortTolerance()
        ' Tolerance codes 3 to 10 map in order to these eight strings.
        Assert.Equal({"+/-0.25%", "+/-0.5%", "+/-1%", "+/-2%", "+/-5%", "+/-10%", "+/-20%", "+80%/-20%"},
                     Enumerable.Range(3, 8).Select(Function(code) Decoded(Frame(tol:=code)).Status_SortTolString).ToArray())
        ' Code 10 is the only lopsided tolerance: +80 above and -20 below.
        Dim d = Decoded(Frame(tol:=&HA))
        Assert.Equal({80.0, -20.0}, {d.Status_SortTolUS, d.Status_SortTolLS})
        Assert.True(d.Status_SortTol_80 And Not d.Status_Sort_None)
        ' Code 7 is the symmetric 5 %.
        d = Decoded(Frame(tol:=7))
        Assert.Equal({5.0, -5.0}, {d.Status_SortTolUS, d.Status_SortTolLS})
        ' Codes below 3 or above 10 give no tolerance and an empty string.
        For Each code In {0, 2, &HB}
            d = Decoded(Frame(tol:=code))
            Assert.True(d.Status_Sort_None)
            Assert.Equal("", d.Status_SortTolString)
        Next
    End Sub

    <Fact>
    Public Sub DecodingReadsTheModeAndTheSignedValueWithItsDecimals()
        ' Mode codes 1 to 4 give the series names, and 0 gives an empty mode.
        Assert.Equal({"Ls", "Cs", "Rs", "DCR", ""}, {1, 2, 3, 4, 0}.Select(Function(m) Decoded(Frame(mode:=m)).PriMode).ToArray())
        ' With the parallel bit set, L, C and R turn parallel, while DCR stays DCR.
        Assert.Equal({"Lp", "Cp", "Rp", "DCR"}, {1, 2, 3, 4}.Select(Function(m) Decoded(Frame(flags:=&H80, mode:=m)).PriMode).ToArray())
        Assert.True(Decoded(Frame(mode:=4)).Status_MMode_DCR)
        ' 500 with two decimals is 5.00. The text keeps the trailing zeros, and the decimal count
        ' is kept with it.
        Dim d = Decoded(Frame(pri:=&H1F4, priDec:=2))
        Assert.Equal(5.0, d.Primary_Reading_Value, 9)
        Assert.Equal({"5.00", "2"}, {d.Primary_Contents, d.PriCountAfterPoint.ToString()})
        ' The 16-bit count is signed: &HFF9C is 65436 - 65536 = -100.
        d = Decoded(Frame(pri:=&HFF9C))
        Assert.Equal(-100.0, d.Primary_Reading_Value)
        Assert.Equal("-100", d.Primary_Contents)
        ' 12345 with four decimals shows as 1.2345.
        d = Decoded(Frame(pri:=12345, priDec:=4))
        Assert.Equal("1.2345", d.Primary_Contents)
        ' The secondary count is signed the same way: -5 with one decimal shows -0.5.
        d = Decoded(Frame(sec:=-5, secDec:=1))
        Assert.Equal("-0.5", d.Secondary_Contents)
    End Sub

    <Fact>
    Public Sub DecodingReadsEachUnitWithItsPowerAndTheDisplayCodes()
        ' The unit codes 0 to 12 with their powers of ten. Codes 0 and 4 both read None, with a
        ' power of 1.
        Dim units = {"None", "OHM", "KOHM", "MOHM", "None", "uH", "mH", "H", "KH", "pF", "nF", "uF", "mF"}
        Dim powers = {1.0, 1.0, 1000.0, 1000000.0, 1.0, 0.000001, 0.001, 1.0, 1000.0, 0.000000000001, 0.000000001, 0.000001, 0.001}
        For code = 0 To 12
            Dim d = Decoded(Frame(pri:=47, priUnit:=code, secUnit:=code, sec:=2))
            Assert.Equal(units(code), d.Primary_Unit)
            Assert.Equal(units(code), d.Secondary_Unit)
            ' With no decimals, the real value is the raw count times the unit's power, for
            ' example 47 * 1e-3 at code 12 (mF).
            Assert.Equal(47 * powers(code), d.Primary_Reading_RealValue, 15)
            Assert.Equal(2 * powers(code), d.Secondary_Reading_RealValue, 15)
        Next
        ' Display codes 1 to 10 replace the digits with these texts. Code 5 gives an empty string.
        Dim shows = {"    ", "----", "  OL. ", "OFF", "", "Err", "Pass", "Fail", "Open", "Srt"}
        Assert.Equal(shows, Enumerable.Range(1, 10).Select(Function(code) Decoded(Frame(priShow:=code)).Primary_Contents).ToArray())
        Assert.Equal("Pass", Decoded(Frame(secShow:=7)).Secondary_Contents)
        ' The secondary display's flags are its own, in offset 14.
        Dim ol = Decoded(Frame(priShow:=3 Or &H40 Or &H80, secShow:=&H20))
        ' With these bits the primary reads OL and the secondary reads a dash, each from its own
        ' byte.
        Assert.True(ol.Primary_Show_OL And ol.Secondary_Show_Dash)
        Assert.False(ol.Primary_Show_Dash Or ol.Secondary_Show_OL)
        ' The expected display counts are 20000 for the primary and 2000 for the secondary.
        Assert.Equal({20000, 2000}, {ol.Primary_Display_Count, ol.Secondary_Display_Count})
    End Sub

    <Fact>
    Public Sub DecodingReadsTheSecondaryModeAndItsUnit()
        ' Secondary mode 3 is ESR in series and Rp in parallel. The two flags never hold together.
        Assert.True(Decoded(Frame(secMode:=3)).Secondary_Mode_ESR)
        Dim rp = Decoded(Frame(flags:=&H80, secMode:=3))
        Assert.True(rp.Secondary_Mode_Rp And Not rp.Secondary_Mode_ESR)
        Assert.True(Decoded(Frame(secMode:=1)).Secondary_Mode_D)
        Assert.True(Decoded(Frame(secMode:=2)).Secondary_Mode_Q)
        Assert.True(Decoded(Frame(secMode:=0)).Secondary_Mode_None)
        ' Unit 14 is degrees: -455 with one decimal gives -45.5 deg.
        Dim theta = Decoded(Frame(secMode:=4, sec:=-455, secDec:=1, secUnit:=14))
        Assert.True(theta.Secondary_Mode_Theta)
        Assert.Equal({"deg", "-45.5"}, {theta.Secondary_Unit, theta.Secondary_Contents})
        ' Unit 13 is percent. 12.50 % gives a real value of 0.125, a fraction.
        Dim pct = Decoded(Frame(sec:=1250, secDec:=2, secUnit:=13))
        Assert.Equal("%", pct.Secondary_Unit)
        Assert.Equal(0.125, pct.Secondary_Reading_RealValue, 12)
    End Sub

    <Fact>
    Public Sub DecodingTakesTheLastFrameAndRejectsBrokenInput()
        ' With two whole frames in the buffer, the later one wins.
        Dim two = Frame(pri:=111).Concat(Frame(pri:=222)).ToArray()
        Assert.Equal(222.0, Decoded(two).Primary_Reading_Value)
        Dim dut As New LCR.DE5000
        ' A start pair counts only at the buffer's start or after an LF.
        Assert.False(dut.Decoding({CByte(5), CByte(6)}.Concat(Frame(pri:=333)).ToArray(), 0))
        ' A null buffer is rejected rather than thrown on.
        Assert.False(dut.Decoding(Nothing, 0))
        ' 18 bytes without a start pair at the start hold no frame.
        Assert.False(dut.Decoding(New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18}, 0))
        ' 14 bytes plus CR LF makes 16, one byte short of a frame, and that is rejected.
        Dim short16 = Frame().Take(14).Concat({CByte(&HD), CByte(&HA)}).ToArray()
        Assert.False(dut.Decoding(short16, 0))
    End Sub

    <Fact>
    Public Sub TheLedDisplayShowsAReadingWithACommaAsItsDecimalPoint()
        ' The thread's culture is kept here so the Finally can put it back for the tests that
        ' follow.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim lit = Function(text As String)
                      ' Counts the lit pixels in each of the 130 columns of a white-on-black LED
                      ' drawing, a profile that shows where the separator is drawn.
                      Dim led As New LCR.LedDisplay(130, 50, Color.Black)
                      led.LedColor = Color.White
                      led.DrawLedDisplay(text)
                      Return Enumerable.Range(0, 130).Select(Function(x) Enumerable.Range(0, 50).Count(Function(y) led.Mybmp.GetPixel(x, y).R > 0)).ToArray()
                  End Function
        ' The reference profile, drawn with a dot under the current culture.
        Dim dot = lit("4.700")
        Try
            ' Under de-DE the decoded text uses a comma, and the LED must draw that comma exactly
            ' where it draws the dot.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Dim comma = Decoded(Frame(pri:=4700, priDec:=3)).Primary_Contents
            Assert.Equal("4,700", comma)
            Assert.Equal(dot, lit(comma))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SetValueTakesTheFunctionFromTheModeOrElseTheUnit()
        Dim r As New LCR.LCRReading
        ' Lp gives L, and mH a multiple of 0.001, so 1.5 reads as 0.0015. Each numeric flag
        ' follows whether its text parses.
        r.SetValue("Lp", "1.5", "mH", "45", "", "0.01")
        Assert.Equal("L", r.MFunction)
        Assert.Equal(0.001, r.ReadingMultiple)
        Assert.Equal(0.0015, r.ReadingRealValue, 12)
        Assert.True(r.ReadingValue_isNumeric And r.Reading_Theta_isNumeric And r.Reading_D_isNumeric)
        Assert.False(r.Reading_Q_isNumeric Or r.Reading_Z_isNumeric)
        ' An empty mode falls back to the unit, which is trimmed before it is looked up.
        r.SetValue("", "2", " KOHM ")
        Assert.Equal({"R", "1000"}, {r.MFunction, r.ReadingMultiple.ToString()})
        Assert.Equal(2000.0, r.ReadingRealValue)
        ' Neither the mode nor the unit is known: the function and the multiple stay.
        r.SetValue("Q", "3", "dB")
        Assert.Equal({"R", "1000", "3000"}, {r.MFunction, r.ReadingMultiple.ToString(), r.ReadingRealValue.ToString()})
        ' A DCR mode sets the function even though the reading, OL, is not a number.
        r.SetValue("DCR", "OL", "OHM")
        Assert.Equal("DCR", r.MFunction)
        Assert.False(r.ReadingValue_isNumeric)
        ' The unit None clears the function and resets the multiple to 1.
        r.SetValue("", "4.7", "None")
        Assert.Equal({"", "1"}, {r.MFunction, r.ReadingMultiple.ToString()})
        ' Array elements run left to right, so SetValue runs before ReadingMultiple is read. pF
        ' gives 1E-12.
        Assert.Equal({"C", "1E-12"}, {Function()
                                          r.SetValue("Cs", "1", "pF")
                                          Return r.MFunction
                                      End Function(), r.ReadingMultiple.ToString()})
    End Sub

    <Fact>
    Public Sub RecordsDeriveDQThetaAndZAndRescaleTheLimits()
        Ui.Run(
            Sub(ui)
                ' A 4.7 standard makes C the function to plot and sets the limits that each row
                ' carries.
                ui.Forms.frmMonitor.txtSTD.Text = "4.7"
                Dim dut = ui.Field(Of LCR.DE5000)("DUT")
                ' Skips the port: each frame is decoded straight into the main window's meter
                ' object and recorded at once. Both steps must succeed.
                Dim add = Sub(f As Byte())
                              Assert.True(dut.Decoding(f, 0))
                              Assert.True(ui.Main.AddOneRecord_NormalMode(False))
                          End Sub
                ' Cs 1.000 uF, D 0.010 at 1 kHz: Q = 1/D, theta = -atan(Q), Z = 1/(2 pi f C).
                add(Frame(mode:=2, pri:=1000, priDec:=3, secMode:=1, sec:=10, secDec:=3))
                ' Ls 10.00 mH, Q 1.00 at 1 kHz: D = 1/Q, theta = atan(Q), Z = 2 pi f L.
                add(Frame(mode:=1, pri:=1000, priDec:=2, priUnit:=6, secMode:=2, sec:=100, secDec:=2))
                ' Rs 4.70 kOhm, theta -45.0: Q = |tan|, D = |1/tan|, Z = R.
                add(Frame(mode:=3, pri:=470, priDec:=2, priUnit:=2, secMode:=4, sec:=-450, secDec:=1, secUnit:=14))
                ' Cs 4700 nF at 100 Hz: the limits of the 4.7 uF standard in nF.
                add(Frame(off3:=&H18, mode:=2, pri:=4700, priUnit:=10))
                Dim rows = ui.Rows()
                Dim cols = {7, 8, 9, 10}
                ' C 1.000 uF with D 0.010: Q = 100, theta = -atan(100) = -89.4271, Z = 1/(2 pi
                ' 1000 1e-6) = 159.1549.
                Assert.Equal({"-89.4271", "100.0", "0.01", "159.1549"}, cols.Select(Function(i) rows(0)(i)).ToArray())
                ' L 10 mH with Q 1: theta = atan(1) = 45, D = 1, Z = 2 pi 1000 0.01 = 62.8319.
                Assert.Equal({"45.0", "1", "1.0", "62.8319"}, cols.Select(Function(i) rows(1)(i)).ToArray())
                ' R 4.70 kOhm with theta -45: Q = D = 1, and Z is R in ohms, 4700.
                Assert.Equal({"-45", "1.0", "1.0", "4700.0"}, cols.Select(Function(i) rows(2)(i)).ToArray())
                ' 4700 nF at 100 Hz gives Z = 1/(2 pi 100 4.7e-6) = 338.6275.
                Assert.Equal("338.6275", rows(3)(10))
                Dim usl = LCR.DE5000PubFun.DUTUSLValue, lsl = LCR.DE5000PubFun.DUTLSLValue
                Assert.Equal({Format(usl, "0.0###"), Format(lsl, "0.0###")}, {rows(0)(11), rows(0)(12)})
                ' The reading is in nF, so the limits of the uF standard are scaled by 1000.
                Assert.Equal({Format(usl * 1000, "0.0###"), Format(lsl * 1000, "0.0###")}, {rows(3)(11), rows(3)(12)})
                ' With no secondary mode, D stays blank. The frequency is 100 Hz.
                Assert.Equal({"Cs", "", "100"}, {rows(3)(3), rows(3)(9), rows(3)(4)})
                ' Only the readings of the standard's function (C) are plotted.
                Assert.Equal(2, LCR.DE5000PubFun.MyChart.Trace3.Length)
                ' The 4700 nF reading is plotted in the standard's unit, as 4.7.
                Assert.Equal(4.7, LCR.DE5000PubFun.MyChart.Trace3(1).y, 9)
            End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsStartAgainOnAChangeOfFunctionAndFollowTheZRules()
        Ui.Run(
            Sub(ui)
                Dim dut = ui.Field(Of LCR.DE5000)("DUT")
                ' A statistics row's cells after the first: Max, Min, Avg.
                Dim stats = Function(row As Integer) ui.Forms.frmMonitor.DataGridView1.Rows(row).Cells.Cast(Of DataGridViewCell).Skip(1).Select(Function(c) CStr(c.Value)).ToArray()
                Dim add = Sub(f As Byte())
                              ' Here the results are not checked, since the Z case below records a
                              ' reading that cannot be shown.
                              dut.Decoding(f, 0)
                              ui.Main.AddOneRecord_NormalMode(False)
                          End Sub
                ' Run and Open clear the statistics before the first record; so does Clear Record.
                ui.Main.ClearRecordToolStripMenuItem.PerformClick()
                add(Frame(mode:=2, pri:=2000, priDec:=3))
                add(Frame(mode:=2, pri:=4000, priDec:=3))
                ' 2 then 4 gives a Max of 4, a Min of 2 and an Avg of 3.
                Assert.Equal({"4.0000", "2.0000", "3.0000"}, stats(LCR.DE5000PubFun.MRowReading))
                ' A change from C to L starts the statistics again from this 5.00 mH reading
                ' alone.
                add(Frame(mode:=1, pri:=500, priDec:=2, priUnit:=6))
                Assert.Equal({"5.0000", "5.0000", "5.0000"}, stats(LCR.DE5000PubFun.MRowReading))
                ' The unit label follows the new function.
                Assert.Equal("mH", ui.Forms.frmMonitor.lblReadingUnit.Text)

                ' A Z that cannot be shown (C of 0 gives infinity) blanks Z's Max and Avg; later
                ' readings then keep only Z's Min.
                ui.Main.ClearRecordToolStripMenuItem.PerformClick()
                ' A C of 0 gives an infinite Z, so the Z row stays blank.
                add(Frame(mode:=2, pri:=0))
                Assert.Equal({"", "", ""}, stats(LCR.DE5000PubFun.MRowZ))
                ' Readings of 1 uF and 2 uF give Z values of 159.15 and 79.58. Only Min keeps
                ' working.
                add(Frame(mode:=2, pri:=1000, priDec:=3))
                add(Frame(mode:=2, pri:=2000, priDec:=3))
                Dim z = stats(LCR.DE5000PubFun.MRowZ)
                Assert.Equal({"", ""}, {z(0), z(2)})
                ' Min holds the smaller Z, that of 2 uF: 1/(2 pi 1000 2e-6), about 79.58.
                Assert.Equal(1 / (2 * Math.PI * 1000 * 0.000002), Double.Parse(z(1)), 2)
            End Sub)
    End Sub
End Class
