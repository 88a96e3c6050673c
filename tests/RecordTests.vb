''' <summary>
''' Record > Run through the meter's stand-in: the real port, DE5000's read and decode, and
''' MDIMain's timer, display and record code.
''' </summary>
Public Class RecordTests
    Private Shared Sub Prepare(ByVal ui As Ui, ByVal std As String, ByVal unit As String)
        With ui.Forms.frmMonitor
            .cboComPort.SelectedItem = MeterProcess.Port
            .cboStdUnit.SelectedItem = unit
            .txtSTD.Text = std
        End With
    End Sub

    <Fact>
    Public Sub RunWithTheTimeTriggerShowsAndRecordsTheReadings()
        Using New MeterProcess("Cs 4.700 uF D 0.0123 1kHz")
            Ui.Run(
                Sub(ui)
                    Prepare(ui, "4.7", "uF")
                    ' Run starts with the time trigger, the default radio button, so rows arrive
                    ' without any click.
                    ui.Main.RunToolStripButton.PerformClick()
                    ' Waits for three rows, which at about one a second is well inside the 15 s
                    ' given.
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count >= 3, 15000))
                    Dim m = ui.Forms.frmMonitor
                    Assert.Equal("4.700", m.PriLED.LastText)
                    Assert.Equal("0.0123", m.SecLED.LastText)
                    ' The labels follow the decoded frame: Cs, 1 kHz, a D secondary, and the F of
                    ' uF.
                    Assert.True(m.lblPriCs.Visible And m.lblPri1KHz.Visible And m.lblSecDQ.Visible And m.lblPriF.Visible)
                    Assert.False(m.lblPriLp.Visible Or m.lblPri100Hz.Visible)
                    ' The label's text carries two trailing spaces.
                    Assert.Equal("D  ", m.lblSecDQ.Text)

                    Dim rows = ui.Rows()
                    ' The limits come from the standard, so they are formatted here with the same
                    ' "0.0###" the grid is expected to use, rather than written out.
                    Dim usl = Format(LCR.DE5000PubFun.DUTUSLValue, "0.0###"), lsl = Format(LCR.DE5000PubFun.DUTLSLValue, "0.0###")
                    ' Date and time are skipped. The derived values follow from 4.7 uF and D
                    ' 0.0123 at 1 kHz: Q = 1/0.0123 = 81.3008, theta = -atan(81.3008) = -89.2953
                    ' degrees, and Z = 1/(2 pi 1000 4.7e-6) = 33.8628. Freq shows a group
                    ' separator ("1,000").
                    Assert.Equal({"1", "Cs", "1,000", "4.7", "uF", "-89.2953", "81.3008", "0.0123", "33.8628", usl, lsl},
                                 {rows(0)(0), rows(0)(3), rows(0)(4), rows(0)(5), rows(0)(6), rows(0)(7), rows(0)(8), rows(0)(9), rows(0)(10), rows(0)(11), rows(0)(12)})
                    ' About one row a second, the trigger interval.
                    Dim t0 = Date.Parse(rows(0)(1) & " " & rows(0)(2))
                    ' Rows 0 and 2 are two trigger intervals apart, so 1 to 4 s leaves room for a
                    ' slow pump.
                    Dim t2 = Date.Parse(rows(2)(1) & " " & rows(2)(2))
                    Assert.InRange((t2 - t0).TotalSeconds, 1, 4)
                    ' Every reading is the same 4.7, so Max, Min and Avg must all agree.
                    With m.DataGridView1.Rows(LCR.DE5000PubFun.MRowReading)
                        Assert.Equal({"4.7000", "4.7000", "4.7000"}, {.Cells("ColMax").Value, .Cells("ColMin").Value, .Cells("ColAvg").Value})
                    End With
                    Assert.Equal("0.0123", m.DataGridView1.Rows(LCR.DE5000PubFun.MRowD).Cells("ColAvg").Value)
                    ' The table draws its text, its last column included, at the window's first size.
                    Dim shot As New Bitmap(m.DataGridView1.Width, m.DataGridView1.Height)
                    ' Draws the monitor's grid as it is now, at the window's first size.
                    m.DataGridView1.DrawToBitmap(shot, New Rectangle(Point.Empty, shot.Size))
                    Dim cell = m.DataGridView1.GetCellDisplayRectangle(m.DataGridView1.Columns("ColAvg").Index, LCR.DE5000PubFun.MRowReading, False)
                    ' Shrinking by 2 pixels keeps the cell's border lines out of the scan.
                    cell.Inflate(-2, -2)
                    ' The cell's top-left pixel is taken as its background. Any pixel that differs
                    ' from it counts as text.
                    Dim back = shot.GetPixel(cell.Left, cell.Top).ToArgb()
                    ' Math.Max keeps Range from throwing when the cell is clipped to a negative
                    ' width.
                    Assert.Contains(Enumerable.Range(cell.Left, Math.Max(cell.Width, 0)), Function(x) Enumerable.Range(cell.Top, cell.Height).Any(Function(y) shot.GetPixel(x, y).ToArgb() <> back))
                    ' The chart may have taken readings after the rows were read, so it can only
                    ' be compared with at least.
                    Assert.True(LCR.DE5000PubFun.MyChart.Trace3.Length >= rows.Count)
                    Assert.Equal(4.7, LCR.DE5000PubFun.MyChart.Trace3(0).y, 6)
                    Assert.Empty(ui.Boxes)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SortingModeRecordsTheToleranceAndTheVerdict()
        ' A sorting-mode reading that carries a 5 % tolerance and a Fail verdict.
        Using New MeterProcess("Cs Sort 5 Fail 4.700 uF")
            Ui.Run(
                Sub(ui)
                    Prepare(ui, "4.7", "uF")
                    ui.Main.RunToolStripButton.PerformClick()
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count >= 1, 15000))
                    ' In sorting mode the grid's columns change: a Tol column and an NG/Pass
                    ' column take the places of the derived values.
                    Assert.Equal({"Index", "Date", "Time", "Mode", "Freq", "Tol", "Reading", "Unit", "NG/Pass"},
                                 ui.Forms.frmGrid.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
                    Dim row = ui.Rows()(0)
                    ' From Mode on: the tolerance text, the reading, the unit and the verdict.
                    Assert.Equal({"Cs", "1,000", "+/-5%", "4.7", "uF", "Fail"}, row.Skip(3).ToArray())
                    ' Both sort labels show at once.
                    Assert.True(ui.Forms.frmMonitor.lblSecSorting.Visible And ui.Forms.frmMonitor.lblSec5Percent.Visible)
                    Assert.Empty(ui.Boxes)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RelModeRecordsTheReferenceTheReadingAndTheDeviation()
        ' A plain REL reading and a RELRF reading of the same part, both 5.00 % off.
        Using New MeterProcess("REL Cs 4.935 uF 5.00 %", "REL RELRF Cs 4.700 uF 5.00 %")
            Ui.Run(
                Sub(ui)
                    Prepare(ui, "4.7", "uF")
                    ui.Main.RunToolStripButton.PerformClick()
                    ' Waits for a row with reference 4.7 under Ref. Value and reading 4.935.
                    ' Without RELRF the reference is 4.935 / 1.05 = 4.7; with RELRF the reading is
                    ' 4.7 * 1.05 = 4.935.
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Any(Function(r) r(5) = "4.7" And r(6) = "4.935"), 15000))
                    Assert.Equal({"Index", "Date", "Time", "Mode", "Freq", "Ref. Value", "Reading", "Unit", "%"},
                                 ui.Forms.frmGrid.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
                    ' Without RELRF the meter shows the reading; the reference is worked back from it.
                    Assert.Equal({"Cs", "1,000", "4.7", "4.935", "uF", "5"}, ui.Rows()(0).Skip(3).ToArray())
                    ' With RELRF it shows the reference; the reading is worked out from it.
                    Assert.Equal({"Cs", "1,000", "4.7", "4.935", "uF", "5"}, ui.Rows().Last().Skip(3).ToArray())
                    ' The delta label marks REL mode on the primary display.
                    Assert.True(ui.Forms.frmMonitor.lblPriDelta.Visible)
                    Assert.Empty(ui.Boxes)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TheManualTriggerAndF12EachAddOneRow()
        ' A resistance reading at 100 Hz with no secondary value.
        Using New MeterProcess("Rs 1.000 KOHM 100Hz")
            Ui.Run(
                Sub(ui)
                    Prepare(ui, "1", "KOHM")
                    ' Switched to manual before Run, so readings come in but add no rows.
                    ui.Forms.frmMonitor.radioManual.Checked = True
                    ui.Main.RunToolStripButton.PerformClick()
                    ' The Trigger button is enabled only once Run has begun in manual mode.
                    Assert.True(ui.Forms.frmMonitor.btnTrigger.Enabled)
                    ' The LED updating proves the port is being read even while no rows are added.
                    Assert.True(ui.WaitUntil(Function() ui.Forms.frmMonitor.PriLED.LastText = "1.000", 15000))
                    ' One and a half trigger intervals pass, which would add a row under the time
                    ' trigger.
                    ui.Pump(1500)
                    Assert.Empty(ui.Rows())
                    ui.Forms.frmMonitor.btnTrigger.PerformClick()
                    ' A trigger click records synchronously, so the row is there with no pumping.
                    Assert.Equal(1, ui.Rows().Count)
                    ' F12 in a child window reaches the main window, whose KeyPreview is on.
                    Dim keyUp = Message.Create(ui.Forms.frmMonitor.btnTrigger.Handle, &H101, New IntPtr(Keys.F12), IntPtr.Zero)
                    ' Calls Control.ProcessKeyPreview by reflection with a WM_KEYUP (&H101)
                    ' message for F12. The key then climbs the preview chain from the button as a
                    ' real key release would.
                    GetType(Control).GetMethod("ProcessKeyPreview", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                        Invoke(ui.Forms.frmMonitor.btnTrigger, {keyUp})
                    Assert.Equal(2, ui.Rows().Count)
                    ' Theta, Q and D are blank without a secondary mode. Z equals R, so 1 KOHM
                    ' gives 1000.0 ohms.
                    Assert.Equal({"Rs", "100", "1", "KOHM", "", "", "", "1000.0"}, ui.Rows()(1).Skip(3).Take(8).ToArray())
                    Assert.Empty(ui.Boxes)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub PauseKeepsThePortAndTheRowsStopClosesItAndRunAsksToSave()
        ' An inductance with a Q secondary at 120 Hz.
        Using New MeterProcess("Lp 10.02 mH Q 25.3 120Hz")
            Ui.Run(
                Sub(ui)
                    Prepare(ui, "10", "mH")
                    ui.Main.RunToolStripButton.PerformClick()
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count >= 2, 15000))
                    ' Pause stops the recording but leaves the port open.
                    ui.Main.PauseToolStripButton.PerformClick()
                    ' DUT is the main window's private meter object, read by reflection, whose
                    ' port state the steps below check.
                    Dim dut = ui.Field(Of LCR.DE5000)("DUT")
                    Dim paused = ui.Rows().Count
                    ' Two and a half seconds with no new rows show that the pause holds and is not
                    ' merely slow.
                    ui.Pump(2500)
                    Assert.True(dut.IsOpen)
                    Assert.Equal(paused, ui.Rows().Count)
                    Assert.True(ui.Main.RunToolStripButton.Enabled And Not ui.Main.PauseToolStripButton.Enabled)

                    Dim first = ui.Rows()(0)
                    ' Run after Pause resumes. It must neither clear the grid nor ask to save, so
                    ' the first row stays.
                    ui.Main.RunToolStripButton.PerformClick()
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count > paused + 1, 15000))
                    Assert.Equal(first, ui.Rows()(0))

                    ui.Main.StopToolStripButton.PerformClick()
                    ' Stop, unlike Pause, closes the port. A fresh Connect succeeding shows it was
                    ' freed; it is then closed again.
                    Assert.False(dut.IsOpen)
                    Assert.True(dut.Connect())
                    dut.Disconnect()
                    Assert.True(ui.Main.RunToolStripButton.Enabled And Not ui.Main.StopToolStripButton.Enabled)
                    ' The next message box, the save prompt that Run raises when the grid holds
                    ' data, is answered No.
                    ui.BoxAnswers.Enqueue("No")
                    ui.Main.RunToolStripButton.PerformClick()
                    Assert.Equal("The grid's data will be cleared." & vbCrLf & "Do you want to save it?", ui.Boxes.Single())
                    Assert.True(dut.IsOpen)
                    ' The old first row's time differing shows the grid was cleared and refilled.
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count >= 1 AndAlso ui.Rows()(0)(2) <> first(2), 15000))
                    ' The index starts again at 1 after the clear.
                    Assert.Equal("1", ui.Rows()(0)(0))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AutoScanWithNoMeterSaysNoDeviceAndPutsTheButtonsBack()
        Ui.Run(
            Sub(ui)
                Assert.Equal("Auto Scan", ui.Forms.frmMonitor.cboComPort.Text)
                ui.Main.RunToolStripButton.PerformClick()
                ' The only message is the one about no device.
                Assert.Equal({"No device detected."}, ui.Boxes.ToArray())
                Assert.True(ui.Main.RunToolStripButton.Enabled)
                Assert.False(ui.Main.StopToolStripButton.Enabled Or ui.Main.PauseToolStripButton.Enabled)
                Assert.True(ui.Forms.frmMonitor.radioTime.Enabled And ui.Forms.frmMonitor.cboStdUnit.Enabled)
                ' After the failed scan the buttons and settings are enabled again, and the meter
                ' stays unconnected.
                Assert.False(ui.Field(Of LCR.DE5000)("DUT").IsConnected)
            End Sub)
    End Sub
End Class
