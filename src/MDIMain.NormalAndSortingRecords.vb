' Appends one meter measurement from DUT to the grid on frmGrid and, when its measurement function
' matches the standard's, to MyChart.Trace3, in either a normal mode or a sorting mode. Both
' functions share class-level counters: TIndex is the next grid row, GRIndex the 1-based row
' number shown, DPIndex the next chart point, and TStartDateTime the first record's time, all
' restarted when TIndex is 0. Each call stamps the record to whole seconds and writes the cells.
' It then rebuilds LogCurrentReading from the row's cells, passes the previous and current
' readings to ShowMaxMinAvg, extends the trace and asks frmGraphic to redraw. Normal mode reads
' primary values and derives theta, Q, D and Z; sorting mode reads secondary values and records
' the tolerance and the pass/fail contents.
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the primary reading as the next row. Returns True only once the row and any chart point
    ''' are written; a non-numeric primary reading adds nothing and returns False. Exceptions are
    ''' shown in a message box and not rethrown. AutoScroll brings the new row into view.
    ''' </summary>
    Public Function AddOneRecord_NormalMode(Optional AutoScroll As Boolean = True) As Boolean
        Dim dtmLast As Date
        Dim TempSU As Double

        ' TempSU converts the reading to base units (ohms, henries, farads) for the Z calculation;
        ' a unit not listed in the Select below keeps the value 1.
        TempSU = 1
        AddOneRecord_NormalMode = False
        Try
            If IsNumeric(DUT.Primary_Contents) Then
                LastRecordTimer = timeGetTime()
                dtmLast = AddOneRecordDatetime
                ' The previous reading is kept before LogCurrentReading is rebuilt from the new
                ' row's cells further down.
                LogLastReading = LogCurrentReading
                AddOneRecordDatetime = Now()
                ' Formatting and parsing back drops fractional seconds, so the Time column, the
                ' gap check and the Datetime x values all work in whole seconds.
                AddOneRecordDatetime = CType(Format(AddOneRecordDatetime, "yyyy/MM/dd HH:mm:ss"), Date)

                ' DelayForTrigger is divided by 1000 to compare it with a count of seconds; a
                ' longer gap is only printed to debug output, and the record is still added.
                If TIndex > 0 And DateDiff(DateInterval.Second, dtmLast, AddOneRecordDatetime) > (DelayForTrigger / 1000) Then
                    Debug.Print(AddOneRecordDatetime & " : 愈時記錄 ->" & DateDiff(DateInterval.Second, dtmLast, AddOneRecordDatetime))
                End If
                ' The first record of a run fixes the time origin for Datetime x values and
                ' restarts chart point numbering.
                If TIndex = 0 Then
                    TStartDateTime = AddOneRecordDatetime
                    DPIndex = 0
                End If

                GRIndex = TIndex + 1
                ' The new row is then addressed as Rows(TIndex), so the grid's row count must
                ' equal TIndex before the call; if the two drift apart, values land in the wrong
                ' row or indexing throws.
                My.Forms.frmGrid.DataGridView1.Rows.Add()
                ' DoEvents processes pending window messages, so other handlers can run before the
                ' new row's cells are filled.
                Application.DoEvents()
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Index").Value = GRIndex
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Date").Value = Format(AddOneRecordDatetime, "yyyy/MM/dd")
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Time").Value = Format(AddOneRecordDatetime, "HH:mm:ss")

                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Mode").Value = DUT.PriMode
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Freq").Value = Format(DUT.Status_TestFreq, "###,###")
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = DUT.Primary_Reading_Value
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Unit").Value = DUT.Primary_Unit

                ' Example: a reading of 4.7 with unit "KOHM" gives TempSU 1000, so the R-mode Z
                ' below becomes 4700.
                Select Case DUT.Primary_Unit
                    Case "None"
                        TempSU = 1
                    Case "OHM"
                        TempSU = 1
                    Case "KOHM"
                        TempSU = 1000
                    Case "MOHM"
                        TempSU = 1000 ^ 2
                    Case "uH"
                        TempSU = 0.000001
                    Case "mH"
                        TempSU = 0.001
                    Case "KH", "kH"
                        TempSU = 1000
                    Case "pF"
                        TempSU = 0.000000000001
                    Case "nF"
                        TempSU = 0.000000001
                    Case "uF"
                        TempSU = 0.000001
                    Case "mF"
                        TempSU = 0.001
                End Select

                ' Each block below derives the other two of D, Q and theta from the secondary
                ' reading, using D = 1/Q and theta = atan(Q) in degrees.
                If IsNumeric(DUT.Secondary_Contents) Then
                    ' Example: D = 0.1 gives Q = 10 and theta = atan(10) ≈ 84.29°, stored as
                    ' -84.29° when the meter is in C mode. The measured D is written as read, the
                    ' derived values formatted.
                    If DUT.Secondary_Mode_D Then
                        DUT_D_Value = DUT.SecReadingValue
                        DUT_Q_Value = 1 / DUT.SecReadingValue
                        DUT_Theta_Value = Math.Atan(1 / DUT.SecReadingValue) * (180 / Math.PI)
                        If DUT.Status_MMode_C Then DUT_Theta_Value = -DUT_Theta_Value

                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Theta Value").Value = Format(DUT_Theta_Value, FormatStyleValue)
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Q Value").Value = Format(DUT_Q_Value, FormatStyleValue)
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("D Value").Value = DUT_D_Value
                    End If
                    If DUT.Secondary_Mode_Q Then
                        DUT_D_Value = 1 / DUT.SecReadingValue
                        DUT_Q_Value = DUT.SecReadingValue
                        DUT_Theta_Value = Math.Atan(DUT.SecReadingValue) * (180 / Math.PI)
                        If DUT.Status_MMode_C Then DUT_Theta_Value = -DUT_Theta_Value

                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Theta Value").Value = Format(DUT_Theta_Value, FormatStyleValue)
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Q Value").Value = DUT_Q_Value
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("D Value").Value = Format(DUT_D_Value, FormatStyleValue)
                    End If
                    If DUT.Secondary_Mode_Theta Then
                        ' Theta is converted to radians for Tan, and Q and D are made positive, so
                        ' theta 45 and theta -45 both give Q = 1 and D = 1.
                        DUT_D_Value = 1 / Math.Tan(DUT.SecReadingValue * Math.PI / 180.0)
                        DUT_Q_Value = Math.Tan(DUT.SecReadingValue * Math.PI / 180.0)
                        DUT_Theta_Value = DUT.SecReadingValue
                        If DUT_D_Value < 0 Then DUT_D_Value = -DUT_D_Value
                        If DUT_Q_Value < 0 Then DUT_Q_Value = -DUT_Q_Value
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Theta Value").Value = DUT_Theta_Value
                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Q Value").Value = Format(DUT_Q_Value, FormatStyleValue)

                        My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("D Value").Value = Format(DUT_D_Value, FormatStyleValue)
                    End If
                End If

                ' Z is the impedance magnitude from the primary reading in base units at the test
                ' frequency. Example: 100 nF at 1000 Hz gives 1/(2π·1000·1e-7) ≈ 1591.5 ohms; 10
                ' mH at 1000 Hz gives ≈ 62.83 ohms.
                If DUT.Status_MMode_C Then
                    DUT_Z_Value = 1 / (2 * Math.PI * DUT.Status_TestFreq * DUT.Primary_Reading_Value * TempSU)
                ElseIf DUT.Status_MMode_L Then
                    DUT_Z_Value = 2 * Math.PI * DUT.Status_TestFreq * DUT.Primary_Reading_Value * TempSU
                ElseIf DUT.Status_MMode_R Or DUT.Status_MMode_DCR Then
                    DUT_Z_Value = DUT.Primary_Reading_Value * TempSU
                End If
                ' A Z of 1e15 or more in either direction is shown as a single space instead of a
                ' number.
                If DUT_Z_Value < 1000000000000000.0# And DUT_Z_Value > -1000000000000000.0# Then
                    My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Z Value").Value = Format(DUT_Z_Value, FormatStyleValue)
                Else
                    My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Z Value").Value = " "
                End If

                With My.Forms.frmGrid.DataGridView1.Rows(TIndex)
                    ' LogCurrentReading is filled from the formatted cell values rather than the
                    ' raw doubles, so it holds what the grid shows.
                    LogCurrentReading.SetValue(.Cells("Mode").Value, .Cells("Reading").Value, .Cells("Unit").Value, .Cells("Theta Value").Value, .Cells("Q Value").Value, .Cells("D Value").Value, .Cells("Z Value").Value)

                End With
                ShowMaxMinAvg(LogLastReading, LogCurrentReading)

                ' The limits are scaled by DUTStdValue.ReadingMultiple /
                ' LogCurrentReading.ReadingMultiple, which expresses them in the unit of this
                ' row's reading.
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("USL").Value = Format(DUTUSLValue * DUTStdValue.ReadingMultiple / LogCurrentReading.ReadingMultiple, FormatStyleValue)
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("LSL").Value = Format(DUTLSLValue * DUTStdValue.ReadingMultiple / LogCurrentReading.ReadingMultiple, FormatStyleValue)

                If AutoScroll Then My.Forms.frmGrid.DataGridView1.FirstDisplayedScrollingRowIndex = TIndex
                ' When point numbering has restarted, the old trace is discarded so ReDim Preserve
                ' grows a fresh array from index 0.
                If DPIndex = 0 And Not (MyChart.Trace3 Is Nothing) Then
                    MyChart.Trace3 = Nothing
                End If
                ' Only readings with the standard's measurement function become chart points, so
                ' DPIndex can fall behind TIndex; PIndex links each point back to its grid row
                ' number.
                If LogCurrentReading.MFunction = DUTStdValue.MFunction Then
                    ReDim Preserve MyChart.Trace3(DPIndex)

                    MyChart.Trace3(DPIndex).PDateTime = AddOneRecordDatetime
                    MyChart.Trace3(DPIndex).PIndex = GRIndex
                    Select Case optXScaleMode
                        Case MyCanvasII.ScaleMode.Datetime
                            ' Example: a record 90 seconds after the run's first record gets x =
                            ' 90; any other scale mode uses the 1-based row number.
                            MyChart.Trace3(DPIndex).x = DateDiff(DateInterval.Second, TStartDateTime, AddOneRecordDatetime)
                        Case Else
                            MyChart.Trace3(DPIndex).x = GRIndex
                    End Select

                    ' y is divided by the standard's multiple so all points plot on the standard's
                    ' scale, while y_RealValue keeps the unscaled value.
                    MyChart.Trace3(DPIndex).y = LogCurrentReading.ReadingRealValue / DUTStdValue.ReadingMultiple
                    MyChart.Trace3(DPIndex).y_RealValue = LogCurrentReading.ReadingRealValue

                    ' TTimeSpan always holds the x of the latest chart point.
                    TTimeSpan = MyChart.Trace3(DPIndex).x

                    DPIndex = DPIndex + 1
                End If
                ' TIndex advances for every added row, whether or not a chart point was added.
                TIndex = TIndex + 1
                AddOneRecord_NormalMode = True

                ' The chart is redrawn after every added row.
                My.Forms.frmGraphic.RefreshMychart()
                Application.DoEvents()
            Else
                Debug.Print("IsNumeric(DUT.Primary_Contents) And ReadByteOK => False")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Adds the secondary reading as the next row, but only when it is numeric and the meter
    ''' reports sorting status; otherwise it returns False without touching the grid. Counters, the
    ''' timestamp rules and error handling match normal mode.
    ''' </summary>
    Public Function AddOneRecord_SortingMode(Optional AutoScroll As Boolean = True) As Boolean
        Dim dtmLast As Date
        Dim TempSU As Double
        TempSU = 1

        AddOneRecord_SortingMode = False
        Try

            If IsNumeric(DUT.Secondary_Contents) And DUT.Status_Sort Then
                LastRecordTimer = timeGetTime()
                dtmLast = AddOneRecordDatetime
                LogLastReading = LogCurrentReading
                AddOneRecordDatetime = Now()
                AddOneRecordDatetime = CType(Format(AddOneRecordDatetime, "yyyy/MM/dd HH:mm:ss"), Date)
                If TIndex > 0 And DateDiff(DateInterval.Second, dtmLast, AddOneRecordDatetime) > (DelayForTrigger / 1000) Then
                    Debug.Print(AddOneRecordDatetime & " : 愈時記錄 ->" & DateDiff(DateInterval.Second, dtmLast, AddOneRecordDatetime))
                End If
                If TIndex = 0 Then
                    TStartDateTime = AddOneRecordDatetime
                    DPIndex = 0
                End If
                GRIndex = TIndex + 1
                My.Forms.frmGrid.DataGridView1.Rows.Add()

                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Index").Value = GRIndex
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Date").Value = Format(AddOneRecordDatetime, "yyyy/MM/dd")
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Time").Value = Format(AddOneRecordDatetime, "HH:mm:ss")

                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Mode").Value = DUT.PriMode
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Freq").Value = Format(DUT.Status_TestFreq, "###,###")
                ' The tolerance string is recorded per row, since it belongs to the sort setting
                ' in force at that reading.
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Tol").Value = DUT.Status_SortTolString
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = DUT.Secondary_Reading_Value
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("Unit").Value = DUT.Secondary_Unit

                ' In sorting mode the primary field carries the pass/fail verdict and the
                ' secondary field carries the measured value.
                My.Forms.frmGrid.DataGridView1.Rows(TIndex).Cells("NG/Pass").Value = DUT.Primary_Contents

                Select Case DUT.Secondary_Unit
                    Case "None"
                        TempSU = 1
                    Case "OHM"
                        TempSU = 1
                    Case "KOHM"
                        TempSU = 1000
                    Case "MOHM"
                        TempSU = 1000 ^ 2
                    Case "uH"
                        TempSU = 0.000001
                    Case "mH"
                        TempSU = 0.001
                    Case "KH", "kH"
                        TempSU = 1000
                    Case "pF"
                        TempSU = 0.000000000001
                    Case "nF"
                        TempSU = 0.000000001
                    Case "uF"
                        TempSU = 0.000001
                    Case "mF"
                        TempSU = 0.001
                End Select
                With My.Forms.frmGrid.DataGridView1.Rows(TIndex)
                    ' Theta, Q, D and Z are passed as empty strings because sorting mode derives
                    ' none of them; no USL or LSL cells are written either.
                    LogCurrentReading.SetValue(.Cells("Mode").Value, .Cells("Reading").Value, .Cells("Unit").Value, "", "", "", "")
                End With
                ShowMaxMinAvg(LogLastReading, LogCurrentReading)

                If AutoScroll Then My.Forms.frmGrid.DataGridView1.FirstDisplayedScrollingRowIndex = TIndex
                ' As in normal mode, a restarted point count discards the old trace before the
                ' array is grown again.
                If DPIndex = 0 And Not (MyChart.Trace3 Is Nothing) Then
                    MyChart.Trace3 = Nothing
                End If
                If LogCurrentReading.MFunction = DUTStdValue.MFunction Then
                    ReDim Preserve MyChart.Trace3(DPIndex)

                    MyChart.Trace3(DPIndex).PDateTime = AddOneRecordDatetime
                    MyChart.Trace3(DPIndex).PIndex = GRIndex
                    ' Datetime plots seconds since the first record; other modes plot the row
                    ' number.
                    Select Case optXScaleMode
                        Case MyCanvasII.ScaleMode.Datetime
                            MyChart.Trace3(DPIndex).x = DateDiff(DateInterval.Second, TStartDateTime, AddOneRecordDatetime)
                        Case MyCanvasII.ScaleMode.Normal
                            MyChart.Trace3(DPIndex).x = GRIndex
                        Case Else
                            MyChart.Trace3(DPIndex).x = GRIndex
                    End Select
                    TTimeSpan = MyChart.Trace3(DPIndex).x
                    ' The same scaling as normal mode: y on the standard's scale, y_RealValue
                    ' unscaled.
                    MyChart.Trace3(DPIndex).y = LogCurrentReading.ReadingRealValue / DUTStdValue.ReadingMultiple
                    MyChart.Trace3(DPIndex).y_RealValue = LogCurrentReading.ReadingRealValue
                    DPIndex = DPIndex + 1
                End If
                ' TIndex advances for every sorted row added, keeping it equal to the grid's row
                ' count for the next call.
                TIndex = TIndex + 1
                AddOneRecord_SortingMode = True

                My.Forms.frmGraphic.RefreshMychart()
                Application.DoEvents()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Function

End Class
