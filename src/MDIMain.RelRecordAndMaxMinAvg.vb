' Appends a relative-mode (REL/RELRF) meter reading to the data grid, then feeds it into running
' Max/Min/Avg statistics and the chart trace. AddOneRecord_RelMode writes the row, fills
' LogCurrentReading from that row, calls ShowMaxMinAvg to update the shared sums and counters and
' the monitor grid, then appends a chart point and advances TIndex. TIndex is the shared record
' counter. When it is 0, both methods treat the call as the first of a run: the start time, chart
' index and sample counts are reset. A second ShowMaxMinAvg overload takes the five values as
' strings and updates the same statistics, without unit scaling or row visibility changes.
Imports System.Windows.Forms
#If Not Config = "Demo" Then
Imports LCR.SerialManager '序列數據管理類
#End If

Imports Microsoft.VisualBasic.FileIO

Imports System.Globalization
Imports System.Math


Imports System.IO.Ports

Imports System.Data.Odbc
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns True only when a row was actually added. It returns False when the gate below fails,
    ''' or when any exception occurs (shown in a message box), and in that case TIndex is not
    ''' advanced.
    ''' </summary>
    Public Function AddOneRecord_RelMode(Optional ByVal AutoScroll As Boolean = True) As Boolean
        Dim MultiBy As Double = 1
        Dim Result As Boolean = False
        Dim MyRow As DataGridViewRow

        Try

            ' Records only when the secondary display holds a number and at least one of REL or
            ' RELRF is on. Otherwise nothing is written and the result stays False.
            If IsNumeric(DUT.Secondary_Contents) And (DUT.Status_REL Or DUT.Status_RELRF) Then

                LastRecordTimer = TimeGetTime()

                ' The previous timestamp and reading are kept before being overwritten. The
                ' timestamp feeds the gap check below, and the reading lets ShowMaxMinAvg detect a
                ' change of measuring function.
                Dim LastTiming = AddOneRecordDatetime
                LogLastReading = LogCurrentReading
                AddOneRecordDatetime = Now()
                ' Round-tripping through this format drops the sub-second part, so DateDiff and
                ' the Date/Time cells work in whole seconds.
                AddOneRecordDatetime = Format(AddOneRecordDatetime, "yyyy/MM/dd HH:mm:ss")

                ' DelayForTrigger is divided by 1000 to compare against seconds. For example, 2000
                ' prints a debug line when consecutive records are more than 2 s apart. This is
                ' diagnostic only and does not block the record.
                If (TIndex > 0) And (DateDiff(DateInterval.Second, LastTiming, AddOneRecordDatetime) > (DE5000PubFun.DelayForTrigger / 1000)) Then
                    Debug.Print(AddOneRecordDatetime & " : 愈時記錄 ->" & DateDiff(DateInterval.Second, LastTiming, AddOneRecordDatetime))
                End If

                ' The first record of a run fixes the time origin for the Datetime X scale and
                ' restarts the chart point index.
                If TIndex = 0 Then
                    TStartDateTime = AddOneRecordDatetime
                    DPIndex = 0
                End If

                ' GRIndex is the 1-based row number shown in the grid and used as the X value
                ' outside Datetime mode.
                GRIndex = TIndex + 1        ' Index

                ' The new row is addressed as Rows(TIndex), so TIndex must equal the grid's row
                ' count before the add, or the cells land in the wrong row.
                frmGrid.DataGridView1.Rows.Add()
                frmGrid.DataGridView1.Rows(TIndex).Cells("Index").Value = GRIndex
                frmGrid.DataGridView1.Rows(TIndex).Cells("Date").Value = Format(AddOneRecordDatetime, "yyyy/MM/dd")
                frmGrid.DataGridView1.Rows(TIndex).Cells("Time").Value = Format(AddOneRecordDatetime, "HH:mm:ss")
                frmGrid.DataGridView1.Rows(TIndex).Cells("Mode").Value = DUT.PriMode
                frmGrid.DataGridView1.Rows(TIndex).Cells("Freq").Value = Format(DUT.Status_TestFreq, "###,###")


                ' When both flags are on, the primary value is the reference and Reading = Ref ×
                ' (1 + % / 100); e.g. Ref 100 with 5 gives 105. When only one flag is on, the
                ' primary value is the reading and Ref = Reading / (1 + % / 100); e.g. 105 with 5
                ' gives 100.
                If DUT.Status_REL And DUT.Status_RELRF Then
                    'Ref. Mode
                    frmGrid.DataGridView1.Rows(TIndex).Cells("Ref. Value").Value = DUT.Primary_Reading_Value
                    frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = Format(DUT.Primary_Reading_Value * (1 + DUT.Secondary_Reading_Value * 0.01), FormatStyleValue)
                Else
                    'DEV. Mode
                    frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = DUT.Primary_Reading_Value
                    frmGrid.DataGridView1.Rows(TIndex).Cells("Ref. Value").Value = Format(DUT.Primary_Reading_Value / (1 + DUT.Secondary_Reading_Value * 0.01), FormatStyleValue)
                End If

                frmGrid.DataGridView1.Rows(TIndex).Cells("Unit").Value = DUT.Primary_Unit
                frmGrid.DataGridView1.Rows(TIndex).Cells("%").Value = DUT.Secondary_Reading_Value

                Select Case DUT.Primary_Unit
                    Case "None" : MultiBy = 1
                    Case "OHM" : MultiBy = 1
                    Case "KOHM" : MultiBy = 1000
                    Case "MOHM" : MultiBy = 1000000
                    Case "uH" : MultiBy = 1.0E-06
                    Case "mH" : MultiBy = 0.001
                    Case "KH", "kH" : MultiBy = 1000
                    Case "pF" : MultiBy = 1.0E-12
                    Case "nF" : MultiBy = 0.000000001
                    Case "uF" : MultiBy = 0.000001
                    Case "mF" : MultiBy = 0.001
                End Select

                ' The reading is taken back from the grid cells, so in Ref mode the statistics use
                ' the computed Reading rather than the raw primary value.
                MyRow = frmGrid.DataGridView1.Rows(TIndex)
                LogCurrentReading.SetValue(MyRow.Cells("Mode").Value,
                                                           MyRow.Cells("Reading").Value, MyRow.Cells("Unit").Value, "", "", "", "")
                ' Must run after LogCurrentReading is filled and before TIndex is incremented,
                ' because ShowMaxMinAvg resets its counters when TIndex is 0.
                ShowMaxMinAvg(LogLastReading, LogCurrentReading) '計算Max/Min/Avg

                If AutoScroll Then frmGrid.DataGridView1.FirstDisplayedScrollingRowIndex = TIndex


                ' At the start of a run the old trace is dropped, so the chart only shows points
                ' from the current run.
                If DPIndex = 0 And MyChart.Trace3 IsNot Nothing Then MyChart.Trace3 = Nothing
                ' Only readings whose function matches the standard value's function are plotted,
                ' so DPIndex can lag behind TIndex when functions are mixed.
                If LogCurrentReading.MFunction = DUTStdValue.MFunction Then
                    ' The trace array grows by one element per plotted point, keeping the earlier
                    ' points.
                    ReDim Preserve MyChart.Trace3(DPIndex)
                    MyChart.Trace3(DPIndex).PDateTime = AddOneRecordDatetime
                    MyChart.Trace3(DPIndex).PIndex = GRIndex

                    Select Case optXScaleMode
                        ' Datetime plots elapsed seconds since the first record. Every other mode
                        ' plots the 1-based row number.
                        Case MyCanvasII.ScaleMode.Datetime : MyChart.Trace3(DPIndex).x = DateDiff(DateInterval.Second, TStartDateTime, AddOneRecordDatetime)
                        Case MyCanvasII.ScaleMode.Normal : MyChart.Trace3(DPIndex).x = GRIndex
                        Case Else : MyChart.Trace3(DPIndex).x = GRIndex
                    End Select
                    ' TTimeSpan holds the X value of the latest point.
                    TTimeSpan = MyChart.Trace3(DPIndex).x
                    ' y is scaled by the standard value's multiple for plotting, while y_RealValue
                    ' keeps the unscaled value.
                    MyChart.Trace3(DPIndex).y = LogCurrentReading.ReadingRealValue / DUTStdValue.ReadingMultiple
                    MyChart.Trace3(DPIndex).y_RealValue = LogCurrentReading.ReadingRealValue
                    DPIndex += 1
                End If ' LogCurrentReading.MFunction = DUTStdValue.MFunction

                ' Advanced last, so a failure earlier in the block leaves the counter at the same
                ' row index for the next call.
                TIndex += 1

                Result = True

                ' Redraws the chart and lets the UI process pending messages, so the new row and
                ' point appear while acquisition continues.
                frmGraphic.RefreshMychart()
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' Errors are only reported. The function still returns normally with Result still
            ' False.
            MsgBox(ex.ToString)
        Finally
        End Try

        Return (Result)
    End Function

    ''' <summary>
    ''' Menu handler that restores the default window layout.
    ''' </summary>
    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        DefaultWindowsLocation()
    End Sub

    '新加入Sum(總計),Max(最大),Min(最小),Avg(平均值)
    '注意平均值須要總個數以作計算
    Public Sub ShowMaxMinAvg(ByRef LRdg As LCRReading, ByRef CRdg As LCRReading) '<<2012-08-10 加入
        ' Each quantity uses the same running scheme. Max and Min compare against the stored
        ' extremes, Sum accumulates, and Avg = Sum / Count, where Count already includes the
        ' current sample. For example, 10 then 20 gives 10/1 = 10, then 30/2 = 15.
        Dim sD, sQ, sTheta, sZ As Double
        Dim sRdg As Double

        ' Counts start at 1 on the first record so the first division uses one sample. Max/Min/Sum
        ' are not reset here.
        If TIndex = 0 Then
            RdgCount = 1
            DCount = 1
            QCount = 1
            ThetaCount = 1
            ZCount = 1
        End If

        ' A change of measuring function (e.g. L to C) clears the monitor before the new sample is
        ' accumulated, so values of different kinds are not mixed.
        If LRdg.MFunction <> CRdg.MFunction Then
            ClearMonitor(False)
        End If

        ' Each quantity is accumulated only when the current reading marks it numeric. A missing
        ' quantity leaves its statistics unchanged.
        If CRdg.ReadingValue_isNumeric Then
            sRdg = CRdg.ReadingRealValue

            If sRdg > LogValue_Max Then LogValue_Max = sRdg
            If sRdg < LogValue_Min Then LogValue_Min = sRdg

            LogValue_Sum += sRdg
            LogValue_AVG = LogValue_Sum / RdgCount
            RdgCount += 1
        End If

        If CRdg.Reading_D_isNumeric Then
            sD = CRdg.Reading_D

            If sD > LogD_Max Then LogD_Max = sD
            If sD < LogD_Min Then LogD_Min = sD

            LogD_Sum += sD
            LogD_AVG = LogD_Sum / DCount
            DCount += 1
        End If

        If CRdg.Reading_Q_isNumeric Then
            sQ = CRdg.Reading_Q
            If sQ > LogQ_Max Then LogQ_Max = sQ
            If sQ < LogQ_Min Then LogQ_Min = sQ

            LogQ_Sum += sQ
            LogQ_AVG = LogQ_Sum / QCount
            QCount += 1
        End If

        If CRdg.Reading_Theta_isNumeric Then
            sTheta = CRdg.Reading_Theta

            If sTheta > LogTheta_Max Then LogTheta_Max = sTheta
            If sTheta < LogTheta_Min Then LogTheta_Min = sTheta

            LogTheta_Sum += sTheta
            LogTheta_AVG = LogTheta_Sum / ThetaCount
            ThetaCount += 1
        End If

        If CRdg.Reading_Z_isNumeric Then
            sZ = CRdg.Reading_Z

            ' Once Z was blank at an earlier record of this run (Z_Max_str empty after the first
            ' record), later Z values only update and show the minimum. Max and Avg stay blank and
            ' the sum is not added to.
            If (TIndex > 0) And Z_Max_str = "" Then
                Z_Max_str = ""
                If sZ < LogZ_Min Then LogZ_Min = sZ
                Z_Min_str = LogZ_Min
                Z_Avg_str = ""
            Else
                If sZ > LogZ_Max Then LogZ_Max = sZ
                If sZ < LogZ_Min Then LogZ_Min = sZ

                LogZ_Sum += sZ
                LogZ_AVG = LogZ_Sum / ZCount

                Z_Max_str = Format(LogZ_Max, FormatStyleMonitorAVG)
                Z_Min_str = Format(LogZ_Min, FormatStyleMonitorAVG)
                Z_Avg_str = Format(LogZ_AVG, FormatStyleMonitorAVG)
            End If
            ' ZCount advances in both branches.
            ZCount += 1
        Else
            ' Without a numeric Z, Max and Avg text are cleared.
            Z_Max_str = ""
            ' Min text is cleared only while LogZ_Min is still at or above AbsolutelyMax, so an
            ' already recorded minimum stays visible.
            If LogZ_Min >= AbsolutelyMax Then Z_Min_str = ""
            Z_Avg_str = ""
        End If

        'the following section is reading --> Max. Min. Avg.
        With frmMonitor.DataGridView1
            ' Reading statistics are kept in real units and divided by the current reading's
            ' multiple for display, matching the unit shown in the label.
            .Rows(MRowReading).Cells("ColMax").Value = Format(LogValue_Max / CRdg.ReadingMultiple, FormatStyleMonitorAVG)
            .Rows(MRowReading).Cells("ColMin").Value = Format(LogValue_Min / CRdg.ReadingMultiple, FormatStyleMonitorAVG)
            .Rows(MRowReading).Cells("ColAvg").Value = Format(LogValue_AVG / CRdg.ReadingMultiple, FormatStyleMonitorAVG)

            ' The unit label shows Ω in place of the text OHM.
            frmMonitor.lblReadingUnit.Text = CRdg.ReadingUnit.Replace("OHM", "Ω")

            .Rows(MRowD).Cells("ColMax").Value = Format(LogD_Max, FormatStyleMonitorAVG)
            .Rows(MRowD).Cells("ColMin").Value = Format(LogD_Min, FormatStyleMonitorAVG)
            .Rows(MRowD).Cells("ColAvg").Value = Format(LogD_AVG, FormatStyleMonitorAVG)

            .Rows(MRowQ).Cells("ColMax").Value = Format(LogQ_Max, FormatStyleMonitorAVG)
            .Rows(MRowQ).Cells("ColMin").Value = Format(LogQ_Min, FormatStyleMonitorAVG)
            .Rows(MRowQ).Cells("ColAvg").Value = Format(LogQ_AVG, FormatStyleMonitorAVG)

            .Rows(MRowTheta).Cells("ColMax").Value = Format(LogTheta_Max, FormatStyleMonitorAVG)
            .Rows(MRowTheta).Cells("ColMin").Value = Format(LogTheta_Min, FormatStyleMonitorAVG)
            .Rows(MRowTheta).Cells("ColAvg").Value = Format(LogTheta_AVG, FormatStyleMonitorAVG)

            .Rows(MRowZ).Cells("ColMax").Value = Z_Max_str
            .Rows(MRowZ).Cells("ColMin").Value = Z_Min_str
            .Rows(MRowZ).Cells("ColAvg").Value = Z_Avg_str
            ' In header mode 0, L and C show all four secondary rows, while R and DCR show only Z.
            ' Any other function leaves the row visibility as it was.
            Select Case GridHeaderMode
                Case 0
                    Select Case CRdg.MFunction
                        Case "L", "C"
                            .Rows(MRowD).Visible = True
                            .Rows(MRowQ).Visible = True
                            .Rows(MRowTheta).Visible = True
                            .Rows(MRowZ).Visible = True

                        Case "R", "DCR"
                            .Rows(MRowD).Visible = False
                            .Rows(MRowQ).Visible = False
                            .Rows(MRowTheta).Visible = False
                            .Rows(MRowZ).Visible = True
                    End Select

                ' Any other header mode hides the D, Q, Theta and Z rows.
                Case Else
                    .Rows(MRowD).Visible = False
                    .Rows(MRowQ).Visible = False
                    .Rows(MRowTheta).Visible = False
                    .Rows(MRowZ).Visible = False

            End Select
        End With

    End Sub

    ''' <summary>
    ''' String-input variant with the same accumulation and counter reset. It does no
    ''' function-change check and no row visibility changes.
    ''' </summary>
    Public Sub ShowMaxMinAvg(ByVal sRdg As String, ByVal sD As String, ByVal sQ As String,
                             ByVal sTheta As String, ByVal sZ As String)
        Dim D, Q, Theta, Z As Double
        Dim Rdg As Double

        If TIndex = 0 Then
            RdgCount = 1
            DCount = 1
            QCount = 1
            ThetaCount = 1
            ZCount = 1
        End If

        ' Empty or non-numeric strings are skipped. Parsing uses NumberStyles.Any with the current
        ' culture, so group separators, currency signs and exponents are accepted.
        If (sRdg <> "") And IsNumeric(sRdg) Then
            Rdg = Double.Parse(sRdg, NumberStyles.Any)

            If Rdg > LogValue_Max Then LogValue_Max = Rdg
            If Rdg < LogValue_Min Then LogValue_Min = Rdg

            LogValue_Sum += Rdg
            LogValue_AVG = LogValue_Sum / RdgCount
            RdgCount += 1
        End If

        If (sD <> "") And IsNumeric(sD) Then
            D = Double.Parse(sD, NumberStyles.Any)

            If D > LogD_Max Then LogD_Max = D
            If D < LogD_Min Then LogD_Min = D

            LogD_Sum += D
            LogD_AVG = LogD_Sum / DCount
            DCount += 1
        End If

        If (sQ <> "") And IsNumeric(sQ) Then
            Q = Double.Parse(sQ, NumberStyles.Any)
            If Q > LogQ_Max Then LogQ_Max = Q
            If Q < LogQ_Min Then LogQ_Min = Q

            LogQ_Sum += Q
            LogQ_AVG = LogQ_Sum / QCount
            QCount += 1
        End If

        If (sTheta <> "") And IsNumeric(sTheta) Then
            Theta = Double.Parse(sTheta, NumberStyles.Any)

            If Theta > LogTheta_Max Then LogTheta_Max = Theta
            If Theta < LogTheta_Min Then LogTheta_Min = Theta

            LogTheta_Sum += Theta
            LogTheta_AVG = LogTheta_Sum / ThetaCount
            ThetaCount += 1
        End If

        If (sZ <> "") And IsNumeric(sZ) Then
            Z = Double.Parse(sZ, NumberStyles.Any)

            If Z > LogZ_Max Then LogZ_Max = Z
            If Z < LogZ_Min Then LogZ_Min = Z

            LogZ_Sum += Z
            LogZ_AVG = LogZ_Sum / ZCount
            ZCount += 1
        End If

        'the following section is reading --> Max. Min. Avg.
        With frmMonitor.DataGridView1
            ' Values are shown unscaled with the shared value format, unlike the reading-based
            ' overload, which divides by the reading multiple.
            .Rows(MRowReading).Cells("ColMax").Value = Format(LogValue_Max, DE5000PubFun.FormatStyleValue)
            .Rows(MRowReading).Cells("ColMin").Value = Format(LogValue_Min, DE5000PubFun.FormatStyleValue)
            .Rows(MRowReading).Cells("ColAvg").Value = Format(LogValue_AVG, DE5000PubFun.FormatStyleValue)

            ' The unit label comes from LogCurrentReading, not from the parameters, so it reflects
            ' the last reading set elsewhere.
            frmMonitor.lblReadingUnit.Text = LogCurrentReading.ReadingUnit

            .Rows(MRowD).Cells("ColMax").Value = Format(LogD_Max, DE5000PubFun.FormatStyleValue)
            .Rows(MRowD).Cells("ColMin").Value = Format(LogD_Min, DE5000PubFun.FormatStyleValue)
            .Rows(MRowD).Cells("ColAvg").Value = Format(LogD_AVG, DE5000PubFun.FormatStyleValue)

            .Rows(MRowQ).Cells("ColMax").Value = Format(LogQ_Max, DE5000PubFun.FormatStyleValue)
            .Rows(MRowQ).Cells("ColMin").Value = Format(LogQ_Min, DE5000PubFun.FormatStyleValue)
            .Rows(MRowQ).Cells("ColAvg").Value = Format(LogQ_AVG, DE5000PubFun.FormatStyleValue)

            .Rows(MRowTheta).Cells("ColMax").Value = Format(LogTheta_Max, DE5000PubFun.FormatStyleValue)
            .Rows(MRowTheta).Cells("ColMin").Value = Format(LogTheta_Min, DE5000PubFun.FormatStyleValue)
            .Rows(MRowTheta).Cells("ColAvg").Value = Format(LogTheta_AVG, DE5000PubFun.FormatStyleValue)

            .Rows(MRowZ).Cells("ColMax").Value = Format(LogZ_Max, DE5000PubFun.FormatStyleValue)
            .Rows(MRowZ).Cells("ColMin").Value = Format(LogZ_Min, DE5000PubFun.FormatStyleValue)
            .Rows(MRowZ).Cells("ColAvg").Value = Format(LogZ_AVG, DE5000PubFun.FormatStyleValue)

        End With

    End Sub


End Class
