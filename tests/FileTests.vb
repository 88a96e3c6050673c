''' <summary>
''' The File and Edit menus: Save Data, Open, Save Graphic, Export to Excel, Print and Print Preview,
''' Clear Record.
''' </summary>
Public Class FileTests
    <Fact>
    Public Sub SaveDataWritesTheGridAsCsvAndOpenReadsItBack()
        ' The meter stub sends this one reading about every half second, so every recorded row
        ' holds the same values.
        Using New MeterProcess("Cs 4.700 uF D 0.0123 1kHz")
            Ui.Run(
                Sub(ui)
                    ui.Forms.frmMonitor.cboComPort.SelectedItem = MeterProcess.Port
                    ui.Main.RunToolStripButton.PerformClick()
                    ' Waits up to 15000 ms for at least two records. At roughly two frames a
                    ' second, this normally takes a few seconds.
                    Assert.True(ui.WaitUntil(Function() ui.Rows().Count >= 2, 15000))
                    ui.Main.StopToolStripButton.PerformClick()
                    Dim recorded = ui.Rows()
                    Dim file = Ui.NewFile("log.csv")
                    ui.FileAnswers.Enqueue(file)
                    ui.Main.SaveDataToolStripMenuItem.PerformClick()
                    Dim lines = IO.File.ReadAllLines(file)
                    Assert.Equal(Ui.NormalHeader, lines(0))
                    ' The file holds one header line plus one line per grid row.
                    Assert.Equal(recorded.Count + 1, lines.Length)
                    ' Commas are dropped from the values: the frequency 1,000 is written as 1000.
                    Assert.Equal(String.Join(", ", recorded(0)).Replace("1,000", "1000"), lines(1))

                    ' After Clear Record, the same file is opened again. The reloaded rows must
                    ' match the recorded ones once each cell is trimmed, which shows the format
                    ' round-trips.
                    ui.Main.ClearRecordToolStripMenuItem.PerformClick()
                    ui.FileAnswers.Enqueue(file)
                    ui.Main.OpenToolStripMenuItem.PerformClick()
                    Assert.Equal(recorded.Select(Function(r) String.Join("|", r)),
                                 ui.Rows().Select(Function(r) String.Join("|", r.Select(Function(c) c.Trim()))))
                    ' Opening rebuilds the chart trace with one point per loaded record.
                    Assert.Equal(recorded.Count, LCR.DE5000PubFun.MyChart.Trace3.Length)
                    ' Every reading is 4.7, so the average is 4.7, shown with four decimals as
                    ' "4.7000".
                    Assert.Equal("4.7000", ui.Forms.frmMonitor.DataGridView1.Rows(LCR.DE5000PubFun.MRowReading).Cells("ColAvg").Value)
                    Assert.Empty(ui.Boxes)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SaveDataWithNoRecordsSaysThereIsNothingToSave()
        Ui.Run(
            Sub(ui)
                Dim file = Ui.NewFile("empty.csv")
                ui.FileAnswers.Enqueue(file)
                ui.Main.SaveDataToolStripMenuItem.PerformClick()
                ' With no records, only the message box appears and no file is created, even
                ' though a file name was queued.
                Assert.Equal({"There is no data to save."}, ui.Boxes.ToArray())
                Assert.False(IO.File.Exists(file))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenTakesTheLayoutItsHeaderNamesAndStatistics()
        Ui.Run(
            Sub(ui)
                ui.OpenNormalLog()
                Assert.Equal(3, ui.Rows().Count)
                With ui.Forms.frmMonitor.DataGridView1.Rows(LCR.DE5000PubFun.MRowReading)
                    ' Readings 4.7, 4.8 and 4.6 give max 4.8, min 4.6 and average (4.7 + 4.8 +
                    ' 4.6) / 3 = 4.7, each shown with four decimals.
                    Assert.Equal({"4.8000", "4.6000", "4.7000"}, {.Cells("ColMax").Value, .Cells("ColMin").Value, .Cells("ColAvg").Value})
                End With
                ' The X values keep the gap in the log: the third record sits at 3, not 2.
                Assert.Equal({0.0, 1.0, 3.0}, LCR.DE5000PubFun.MyChart.Trace3.Select(Function(p) p.x).ToArray())
                Assert.Equal({4.7, 4.8, 4.6}, LCR.DE5000PubFun.MyChart.Trace3.Select(Function(p) Math.Round(p.y, 6)).ToArray())

                ui.OpenLog("Index, Date, Time, Mode, Freq, Tol, Reading, Unit, NG/Pass",
                           "1, 2026/12/15, 10:00:00, Cs, 1000, +/-5%, 4.7, uF, Pass",
                           "2, 2026/12/15, 10:00:01, Cs, 1000, +/-5%, 5.2, uF, Fail")
                ' The ninth header name is taken from the file, so a sorting log shows NG/Pass.
                Assert.Equal("NG/Pass", ui.Forms.frmGrid.DataGridView1.Columns(8).HeaderText)
                ' Skip(5) starts at the sixth field, so this checks Tol, Reading, Unit and NG/Pass
                ' of the second row.
                Assert.Equal({"+/-5%", "5.2", "uF", "Fail"}, ui.Rows()(1).Skip(5).Select(Function(c) c.Trim()).ToArray())
                Assert.Equal(2, LCR.DE5000PubFun.MyChart.Trace3.Length)

                ui.OpenLog("Index, Date, Time, Mode, Freq, Ref. Value, Reading, Unit, %",
                           "1, 2026/12/15, 10:00:00, Cs, 1000, 4.7, 4.935, uF, 5")
                Assert.Equal("%", ui.Forms.frmGrid.DataGridView1.Columns(8).HeaderText)
                Assert.Equal({"4.7", "4.935", "uF", "5"}, ui.Rows()(0).Skip(5).Select(Function(c) c.Trim()).ToArray())
                ' With one record, max is the single reading 4.935, formatted to four decimals as
                ' "4.9350".
                Assert.Equal("4.9350", ui.Forms.frmMonitor.DataGridView1.Rows(LCR.DE5000PubFun.MRowReading).Cells("ColMax").Value)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenOfAFileWithFewerThanNineFieldsLoadsNothing()
        Ui.Run(
            Sub(ui)
                ' Only eight fields per line, one short of the nine the loader needs.
                ui.OpenLog("Index, Date, Time, Mode, Freq, Reading, Unit, D Value",
                           "1, 2026/12/15, 10:00:00, Cs, 1000, 4.7, uF, 0.0123")
                Assert.Empty(ui.Rows())
                Assert.Empty(LCR.DE5000PubFun.MyChart.Trace3)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveGraphicWritesTheChartAsAJpegOfItsSize()
        Ui.Run(
            Sub(ui)
                ui.OpenNormalLog()
                Dim file = Ui.NewFile("chart.jpg")
                ui.FileAnswers.Enqueue(file)
                ui.Main.SaveGraphicToolStripMenuItem.PerformClick()
                Using img = Image.FromFile(file)
                    Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                    ' The JPEG has the same pixel size as the chart's bitmap.
                    Assert.Equal(LCR.DE5000PubFun.MyChart.Mybmp.Size, img.Size)
                End Using
                ' Save Graphic leaves its own menu item checked and clears Save Data's check.
                Assert.True(ui.Main.SaveGraphicToolStripMenuItem.Checked And Not ui.Main.SaveDataToolStripMenuItem.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportToExcelWritesTheHeaderAndOneLinePerRecord()
        Ui.Run(
            Sub(ui)
                ui.OpenNormalLog()
                Dim file = Ui.NewFile("log.xls")
                ui.FileAnswers.Enqueue(file)
                ui.Main.ExportToolStripMenuItem.PerformClick()
                Dim lines = IO.File.ReadAllLines(file)
                ' The header plus the three records of the normal log.
                Assert.Equal(4, lines.Length)
                ' The Excel stub writes cells tab-separated, so the expected header is the CSV
                ' header with ", " replaced by tabs.
                Assert.Equal(Ui.NormalHeader.Replace(", ", vbTab), lines(0))
                Dim first = lines(1).Split(CChar(vbTab))
                ' Fields 0, 3, 4, 5 and 6 are Index, Mode, Freq, Reading and Unit; some are
                ' trimmed because they may carry padding.
                Assert.Equal({"1", "Cs", "1000", "4.7", "uF"}, {first(0), first(3).Trim(), first(4), first(5).Trim(), first(6).Trim()})
                ' The last record's reading, 4.6, is in the fourth line (after the header).
                Assert.Equal("4.6", lines(3).Split(CChar(vbTab))(5).Trim())
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClearRecordEmptiesTheGridTheStatisticsAndTheChart()
        Ui.Run(
            Sub(ui)
                ui.OpenNormalLog()
                ui.Main.ClearRecordToolStripMenuItem.PerformClick()
                Assert.Empty(ui.Rows())
                With ui.Forms.frmMonitor.DataGridView1.Rows(LCR.DE5000PubFun.MRowReading)
                    Assert.Equal({"", "", ""}, {.Cells("ColMax").Value, .Cells("ColMin").Value, .Cells("ColAvg").Value})
                End With
                ' After clearing, the trace may still hold points, but every point's y is 0.
                Assert.True(LCR.DE5000PubFun.MyChart.Trace3.All(Function(p) p.y = 0))
                ' The private record counter TIndex is reset, so the next record starts again from
                ' zero.
                Assert.Equal(0, ui.Field(Of Long)("TIndex"))
            End Sub)
    End Sub
End Class
