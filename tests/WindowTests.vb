''' <summary>
''' The main window as the program builds it, its child windows, the chart, the LED digits, the
''' About box, the Options dialog and the Monitor's settings.
''' </summary>
Public Class WindowTests
    ''' <summary>
    ''' Turns a menu or toolbar collection into its captions, with each separator as "-", so a whole
    ''' menu's layout compares as one array.
    ''' </summary>
    Private Shared Function Texts(ByVal items As ToolStripItemCollection) As String()
        Return items.Cast(Of ToolStripItem).Select(Function(i) If(TypeOf i Is ToolStripSeparator, "-", i.Text)).ToArray()
    End Function

    ''' <summary>
    ''' Checks the menu and toolbar layout of the main window, then clicks items and checks their
    ''' effects on the children and the strips.
    ''' </summary>
    <Fact>
    Public Sub TheMenusAndToolbarReachTheirHandlers()
        Ui.Run(
            Sub(ui)
                Dim m = ui.Main
                Assert.True(m.IsMdiContainer And m.KeyPreview)
                Assert.Equal({"&File", "&Edit", "&View", "&Record", "&Tools", "&Windows", "&Help"}, Texts(m.MenuStrip.Items))
                Assert.Equal({"&Open...", "-", "&Save", "Save &As...", "&Export to Excel...", "-", "&Print", "Print Pre&view", "-", "E&xit"}, Texts(m.FileMenu.DropDownItems))
                Assert.Equal({"Save &Graphic", "Save &Data"}, Texts(m.SaveToolStripMenuItem.DropDownItems))
                Assert.Equal({"Print &Graphic", "Print &Data"}, Texts(m.PrintToolStripMenuItem.DropDownItems))
                Assert.Equal({"&Run", "&Pause", "&Stop"}, Texts(m.RecordToolStripMenuItem.DropDownItems))
                ' Only the place of the Stop button is checked: index 8, with separators counted.
                Assert.Equal(8, Array.IndexOf(Texts(m.ToolStrip.Items), "S&top"))
                Assert.Same(m.WindowsMenu, m.MenuStrip.MdiWindowListItem)
                ' Timer1 runs from the start at 1000 ms, while TimerRun is set to 250 ms and is
                ' off.
                Assert.True(m.Timer1.Enabled And Not m.TimerRun.Enabled)
                Assert.Equal({1000, 250}, {m.Timer1.Interval, m.TimerRun.Interval})
                Assert.True(m.WMonitorToolStripMenuItem.Available And m.WGridToolStripMenuItem.Available And m.WGraphicToolStripMenuItem.Available)

                ' The Windows menu item and the toolbar button each bring their child up
                ' maximized.
                m.WGridToolStripMenuItem.PerformClick()
                Assert.Equal(FormWindowState.Maximized, ui.Forms.frmGrid.WindowState)
                m.GraphicToolStripButton.PerformClick()
                Assert.Equal(FormWindowState.Maximized, ui.Forms.frmGraphic.WindowState)
                ' The Toolbar item toggles: the first click hides the strip and the second shows
                ' it again.
                m.ToolBarToolStripMenuItem.PerformClick()
                Assert.False(m.ToolStrip.Visible)
                m.ToolBarToolStripMenuItem.PerformClick()
                Assert.True(m.ToolStrip.Visible)
                m.StatusBarToolStripMenuItem.PerformClick()
                Assert.False(m.StatusStrip.Visible)
                ' Once the Grid is closed, its entry in the Windows menu is no longer available.
                ui.Forms.frmGrid.Close()
                Assert.False(m.WGridToolStripMenuItem.Available)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    ''' <summary>
    ''' Tile Vertical must give the Monitor and Grid the same height and top, Tile Horizontal the
    ''' same width and left; Default puts the Monitor at the origin, the Grid to its right and the
    ''' Graphic below it.
    ''' </summary>
    <Fact>
    Public Sub TheWindowsMenuLaysTheChildrenOutAndTheyRescaleWhenResized()
        Ui.Run(
            Sub(ui)
                Dim mon = ui.Forms.frmMonitor, grid = ui.Forms.frmGrid, graph = ui.Forms.frmGraphic
                ui.Main.TileVerticalToolStripMenuItem.PerformClick()
                ui.Pump(200)
                Assert.Equal(mon.Height, grid.Height)
                Assert.Equal(mon.Top, grid.Top)
                ui.Main.TileHorizontalToolStripMenuItem.PerformClick()
                ui.Pump(200)
                Assert.Equal(mon.Width, grid.Width)
                Assert.Equal(mon.Left, grid.Left)
                ui.Main.CascadeToolStripMenuItem.PerformClick()
                ui.Main.ArrangeIconsToolStripMenuItem.PerformClick()
                ui.Main.DefaultToolStripMenuItem.PerformClick()
                ui.Pump(200)
                Assert.Equal(New Point(0, 0), mon.Location)
                Assert.Equal(New Point(mon.Width, 0), grid.Location)
                Assert.Equal(New Point(0, mon.Height), graph.Location)

                ' oFrmWidth is private, so it is read by reflection; it is the base width against
                ' which the Grid scales its columns.
                Dim shownWidth = CDbl(GetType(LCR.frmGrid).GetField("oFrmWidth", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(grid))
                grid.Width = CInt(shownWidth) + 300
                ui.Pump(100)
                ' The Index column width is 40 times the new width less 150, over the base width;
                ' e.g. a base of 600 and a new width of 900 give 40 * 750 / 600 = 50.
                Assert.Equal(CInt(40 * (grid.Width - 150) / shownWidth), grid.DataGridView1.Columns("Index").Width)
                mon.Size = New Size(CInt(mon.Width * 1.5), CInt(mon.Height * 1.5))
                ui.Pump(100)
                ' The GroupBox width is the shared layout copy's width times WFactor; a Monitor
                ' made 1.5 times larger must give a WFactor in 1.4 to 1.6, not exactly 1.5.
                Assert.Equal(CInt(LCR.DE5000PubFun.frmMonitorLayout.GroupBox1.Width * mon.WFactor), mon.GroupBox1.Width)
                Assert.InRange(mon.WFactor, 1.4, 1.6)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    ''' <summary>
    ''' Checks that each child form makes one window when the program starts, and that a closed
    ''' child reopens as a single new window under the main form.
    ''' </summary>
    <Fact>
    Public Sub EachChildHasOneWindowAndAClosedOneOpensAgainWithTheProgramRunning()
        Ui.Run(
            Sub(ui)
                ' A window made again for the same form leaves the first one on the screen.
                Dim windows As New Dictionary(Of Form, Integer)
                ' watch sets a form's count to 0 and adds one on each HandleCreated, so a count
                ' above 1 means the form was given a second window.
                Dim watch = Function(f As Form)
                                windows(f) = 0
                                AddHandler f.HandleCreated, Sub() windows(f) += 1
                                Return f
                            End Function
                LCR.DE5000PubFun.MyChart = Nothing
                ' The main form is taken from My.Forms and shown only here, so the three children
                ' are watched before their windows exist.
                ui.Main = ui.Forms.MDIMain
                watch(ui.Forms.frmMonitor) : watch(ui.Forms.frmGrid) : watch(ui.Forms.frmGraphic)
                ui.Main.Show()
                ui.Pump(300)
                ' Each child made exactly one window during the start.
                Assert.Equal({1, 1, 1}, windows.Values)

                ' Closed, the Monitor opens again from the toolbar, and the Grid from Windows > Default.
                ui.Forms.frmMonitor.Close()
                ui.Pump(300)
                ' After Close, My.Forms gives a new Monitor instance, which is watched before the
                ' toolbar button shows it.
                Dim monitor = watch(ui.Forms.frmMonitor)
                ui.Main.MonitorToolStripButton.PerformClick()
                ui.Forms.frmGrid.Close()
                ui.Pump(300)
                Dim grid = watch(ui.Forms.frmGrid)
                ui.Main.DefaultToolStripMenuItem.PerformClick()
                ui.Pump(300)
                ' Each reopened form made one window, and both are shown as MDI children of the
                ' main form.
                Assert.Equal({1, 1}, {windows(monitor), windows(grid)})
                Assert.True(monitor.Visible And grid.Visible And ui.Main.Visible)
                Assert.Equal({ui.Main, ui.Main}, {monitor.MdiParent, grid.MdiParent})
                Assert.Empty(ui.Boxes)
            End Sub, showMain:=False)
    End Sub

    ''' <summary>
    ''' Checks the chart's X and Y ranges, its limit lines and its drawn readings, how the view
    ''' follows newer readings, and that the chart survives its window being closed.
    ''' </summary>
    <Fact>
    Public Sub TheChartShowsTheLastWidthOfTheReadingsBetweenTheLimitLines()
        Ui.Run(
            Sub(ui)
                ' With a standard of 4.7, the Y range must take in at least 4.6 to 4.8 as well as
                ' both limits.
                ui.Forms.frmMonitor.txtSTD.Text = "4.7"
                ui.OpenNormalLog()
                Dim c = LCR.DE5000PubFun.MyChart
                Dim usl = LCR.DE5000PubFun.DUTUSLValue, lsl = LCR.DE5000PubFun.DUTLSLValue
                Assert.Equal({0.0, 20.0}, {c.Grid_X_Start, c.Grid_X_Stop})
                Assert.Equal(Math.Min(4.6, lsl), c.Grid_Y_Start, 9)
                Assert.Equal(Math.Max(4.8, usl), c.Grid_Y_Stop, 9)
                ' Trace1 and Trace2 are the upper and lower limit lines, each two points spanning
                ' the whole X view from 0 to 20.
                Assert.Equal({usl, usl}, c.Trace1.Select(Function(p) p.y).ToArray())
                Assert.Equal({lsl, lsl}, c.Trace2.Select(Function(p) p.y).ToArray())
                Assert.Equal({0.0, 20.0}, c.Trace1.Select(Function(p) p.x).ToArray())
                Dim reading = LCR.DE5000PubFun.optColorReadingLine.ToArgb()
                Dim found = False
                ' Every second column of the bitmap is scanned for a pixel in the reading-line
                ' colour, which shows that readings were drawn.
                For x = 0 To c.Mybmp.Width - 1 Step 2
                    For y = 0 To c.Mybmp.Height - 1
                        If c.Mybmp.GetPixel(x, y).ToArgb() = reading Then found = True
                    Next
                Next
                Assert.True(found)

                ' Past the width, X follows the last reading, and a point out of view leaves the Y range.
                ui.OpenLog(Ui.NormalHeader,
                           "1, 2026/12/15, 10:00:00, Cs, 1000, 9.0, uF, , , , , , ",
                           "2, 2026/12/15, 10:00:25, Cs, 1000, 4.7, uF, , , , , , ")
                ' The readings are 25 s apart, so the 20-wide view shifts to 5 to 25; the 9.0
                ' reading at 0 s is out of view and no longer sets the top of the Y range.
                Assert.Equal({5.0, 25.0}, {c.Grid_X_Start, c.Grid_X_Stop})
                Assert.Equal(Math.Max(4.7, usl), c.Grid_Y_Stop, 9)

                ' A closed chart window opens again with the same readings.
                ui.Forms.frmGraphic.Close()
                ui.Main.GraphicToolStripMenuItem.PerformClick()
                ' Reopening keeps the same chart object, so its X view stays at 5 to 25.
                Assert.Same(c, LCR.DE5000PubFun.MyChart)
                Assert.Equal({5.0, 25.0}, {c.Grid_X_Start, c.Grid_X_Stop})
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    ''' <summary>
    ''' With the record cleared and a standard of 0, the standard and both limits are 0, and the
    ''' auto scale must widen that empty range to 0 to 1.
    ''' </summary>
    <Fact>
    Public Sub AutoYScaleWidensAnEmptyRange()
        Ui.Run(
            Sub(ui)
                ui.Main.ClearRecordToolStripMenuItem.PerformClick()
                ui.Forms.frmMonitor.txtSTD.Text = "0"
                Dim c = LCR.DE5000PubFun.MyChart
                Assert.Equal({0.0, 1.0}, {c.Grid_Y_Start, c.Grid_Y_Stop})
            End Sub)
    End Sub

    <Fact>
    Public Sub TheLedDigitsLightTheSegmentsOfEachCharacter()
        ' Five digits on a 260 by 100 bitmap, lit in white on black; e.g. lit(3, 16, 12) reads the
        ' pixel at ((78 + 16 + 1) * 2, (12 + 1) * 2) = (190, 26).
        Dim led As New LCR.LedDisplay(260, 100, Color.Black, 5) With {.LedColor = Color.White}
        ' Logical units are scaled by 2 and offset by the half margin of 1; digit i starts at 26 i.
        Dim lit = Function(digit As Integer, x As Double, y As Double) led.Mybmp.GetPixel(CInt((digit * 26 + x + 1) * 2), CInt((y + 1) * 2)).ToArgb() = Color.White.ToArgb()
        ' Points inside each segment, in a digit's units: a top, b upper right, c lower right, d
        ' bottom, e lower left, f upper left, g middle, and the decimal point at the lower right.
        Dim a = {9.0, 2.0}, b = {16.0, 12.0}, c = {16.0, 36.0}, d = {9.0, 46.0}, e = {2.0, 36.0}, f = {2.0, 12.0}, g = {9.0, 24.0}, dot = {21.0, 46.0}
        Dim segments = {a, b, c, d, e, f, g}
        ' Text is right-aligned: the 1 of "18" lights only b and c of digit 3, the 8 lights all of
        ' digit 4, and digit 0 stays dark.
        led.DrawLedDisplay("18")
        Assert.Equal({False, True, True, False, False, False, False}, segments.Select(Function(s) lit(3, s(0), s(1))).ToArray())
        Assert.True(segments.All(Function(s) lit(4, s(0), s(1))))
        Assert.False(segments.Any(Function(s) lit(0, s(0), s(1))))
        Assert.False(lit(3, dot(0), dot(1)))
        ' A dot lights on the digit before it and takes no place of its own, so nine characters
        ' fill five digits; digits 0 to 3 get dots, the last 8 does not, and digit 0 shows a 1
        ' with no top segment.
        led.DrawLedDisplay("1.8.8.8.8")
        Assert.True(lit(0, dot(0), dot(1)) And lit(3, dot(0), dot(1)))
        Assert.False(lit(4, dot(0), dot(1)))
        Assert.False(lit(0, a(0), a(1)))
        ' LastText keeps the string as it was given, dots included.
        Assert.Equal("1.8.8.8.8", led.LastText)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheProgramsTitleAndVersionAndClosesOnOk()
        Ui.Run(
            Sub(ui)
                Dim shown As String() = Nothing
                ' The handler acts only when handed an About box: it copies the four texts,
                ' presses OK and returns True; for any other form it returns False.
                ui.OnDialog = Function(f)
                                  Dim about = TryCast(f, LCR.AboutBox1)
                                  If about Is Nothing Then Return False
                                  shown = {about.LabelProductName.Text, about.LabelVersion.Text, about.LabelCopyright.Text, about.Text}
                                  about.OKButton.PerformClick()
                                  Return True
                              End Function
                ui.Main.AboutToolStripMenuItem.PerformClick()
                Dim info = LCR.My.MyProject.Application.Info
                Assert.Equal({info.Title, "Version " & info.Version.ToString(), info.Copyright, "About " & info.Title}, shown)
                ' After OK, no About box is left visible.
                Assert.False(Application.OpenForms.OfType(Of LCR.AboutBox1).Any(Function(f) f.Visible))
            End Sub)
    End Sub

    <Fact>
    Public Sub OptionsOkAppliesEveryOptionAndDefaultPutsTheDefaultsBack()
        Ui.Run(
            Sub(ui)
                ' Readings 30 s apart: in time mode (20 s wide) the chart shows the last one alone.
                ui.OpenLog(Ui.NormalHeader,
                           "1, 2026/12/15, 10:00:00, Cs, 1000, 4.7, uF, , , , , , ",
                           "2, 2026/12/15, 10:00:30, Cs, 1000, 4.8, uF, , , , , , ",
                           "3, 2026/12/15, 10:01:00, Cs, 1000, 4.6, uF, , , , , , ",
                           "4, 2026/12/15, 10:01:30, Cs, 1000, 4.7, uF, , , , , , ")
                ' Four readings 30 s apart lie at 0, 30, 60 and 90 s, so the 20 s view is 70 to
                ' 90.
                Assert.Equal({70.0, 90.0}, {LCR.DE5000PubFun.MyChart.Grid_X_Start, LCR.DE5000PubFun.MyChart.Grid_X_Stop})
                ' opts is declared before the handler, so each later step swaps what is done in
                ' the dialog while the same handler stays in place.
                Dim opts As Action(Of LCR.frmOption) = Nothing
                ui.OnDialog = Function(f)
                                  Dim o = TryCast(f, LCR.frmOption)
                                  If o Is Nothing Then Return False
                                  opts(o)
                                  Return True
                              End Function
                ' Index mode over 30 records, a fixed Y range typed upside down, four colours and
                ' the Date column off, all applied with OK.
                opts = Sub(o)
                           o.radXScaleIndex.Checked = True
                           o.txtXScaleRecords.Text = "30"
                           o.chkYScaleAuto.Checked = False
                           o.txtYScaleStart.Text = "6"
                           o.txtYScaleStop.Text = "4"
                           o.lblColorBackground.BackColor = Color.Black
                           o.lblColorGridBack.BackColor = Color.Gray
                           o.lblColorMonitorBack.BackColor = Color.DarkGreen
                           o.lblDisplayForceColor.BackColor = Color.Lime
                           o.chkCDate.Checked = False
                           o.btnOK.PerformClick()
                       End Sub
                ui.Main.OptionsToolStripMenuItem.PerformClick()
                ui.Pump(300)
                Dim c = LCR.DE5000PubFun.MyChart
                Assert.Equal(LCR.MyCanvasII.ScaleMode.Normal, LCR.DE5000PubFun.optXScaleMode)
                ' In index mode the readings take X = 1 to 4 by their order instead of their
                ' times.
                Assert.Equal({1.0, 2.0, 3.0, 4.0}, c.Trace3.Select(Function(p) p.x).ToArray())
                Assert.Equal(30.0, ui.Forms.frmGraphic.ChartWidth)
                ' The typed 6 and 4 come out sorted as 4 to 6, and X spans the 30 records from 0.
                Assert.Equal({4.0, 6.0, 0.0, 30.0}, {c.Grid_Y_Start, c.Grid_Y_Stop, c.Grid_X_Start, c.Grid_X_Stop})
                ' Pixel (1, 1) of the chart bitmap shows the new background colour.
                Assert.Equal(Color.Black.ToArgb(), c.Mybmp.GetPixel(1, 1).ToArgb())
                Assert.Equal(Color.Gray, ui.Forms.frmGrid.DataGridView1.BackgroundColor)
                Assert.False(ui.Forms.frmGrid.DataGridView1.Columns("Date").Visible)
                Assert.Equal(Color.DarkGreen, ui.Forms.frmMonitor.BackColor)
                Assert.Equal(Color.Lime, ui.Forms.frmMonitor.PriLED.LedColor)
                Dim s = LCR.My.MySettings.Default
                Assert.Equal({False, False}, {s.FieldDate, s.YScaleAuto})
                ' The settings store the index mode as 0, beside the record count and the sorted Y
                ' range.
                Assert.Equal({0, 30}, {s.XScaleMode, s.XScaleRecords})
                Assert.Equal({4.0, 6.0}, {s.YScaleStart, s.YScaleStop})
                Assert.Equal(Color.Black, s.GraphicColorBackground)

                opts = Sub(o)
                           o.radXScaleTime.Checked = True
                           o.txtYScaleStart.Text = "5"
                           o.txtYScaleStop.Text = "5"
                           o.btnOK.PerformClick()
                       End Sub
                ui.Main.OptionsToolStripMenuItem.PerformClick()
                ui.Pump(300)
                Assert.Equal({0.0, 30.0, 60.0, 90.0}, c.Trace3.Select(Function(p) p.x).ToArray())
                ' A start equal to the stop keeps 5 as the start, while the stop stays at the 6
                ' set before.
                Assert.Equal({5.0, 6.0}, {LCR.DE5000PubFun.optYScaleStart, LCR.DE5000PubFun.optYScaleStop})
                ' Time mode brings back the 20 s width, with X again in seconds from the first
                ' reading, so the view returns to 70 to 90.
                Assert.Equal({20.0, 70.0, 90.0}, {ui.Forms.frmGraphic.ChartWidth, c.Grid_X_Start, c.Grid_X_Stop})

                Dim shown As String() = Nothing
                Dim sec As String = Nothing
                opts = Sub(o)
                           ' 1 min 0 s, then the minutes made 0: the span goes back to 10 s.
                           o.txtXScaleMin.Text = "1"
                           o.txtXScaleSec.Text = "0"
                           o.OptionalTabControl.SelectedTab = o.GraphicTabPage
                           ' Focus goes to the minutes box and then away to OK, so the dialog's
                           ' handling of the box runs with 0 min 0 s before the seconds are read.
                           o.txtXScaleMin.Focus()
                           o.txtXScaleMin.Text = "0"
                           o.btnOK.Focus()
                           sec = o.txtXScaleSec.Text
                           ' Default is pressed after the seconds are read and before Cancel, so
                           ' what it puts in the dialog can be checked without being applied.
                           o.btnDefault.PerformClick()
                           shown = {o.radXScaleTime.Checked.ToString(), o.txtYScaleStart.Text, o.chkCDate.Checked.ToString(), o.lblColorBackground.BackColor.Name}
                           o.btnCancel.PerformClick()
                       End Sub
                ui.Main.OptionsToolStripMenuItem.PerformClick()
                ' Default shows time mode, a Y start of 45, the Date column on and a white
                ' background.
                Assert.Equal({"True", "45", "True", "White"}, shown)
                Assert.Equal("10", sec)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub

    ''' <summary>
    ''' Checks how the Monitor's standard, limits, unit, shown columns, trigger delay and port feed
    ''' the chart, the grid and the shared values.
    ''' </summary>
    <Fact>
    Public Sub TheMonitorsSettingsSetTheLimitsTheUnitTheColumnsAndTheTrigger()
        Ui.Run(
            Sub(ui)
                Dim m = ui.Forms.frmMonitor
                ' The defaults: 47 uF within +5 % and -5 %.
                Assert.Equal({"47", "+5", "-5", "49.35", "44.65"}, {m.txtSTD.Text, m.cboUSL.Text, m.cboLSL.Text, m.txtUSL.Text, m.txtLSL.Text})
                ' The chart's limit lines start at the defaults: Trace1 at the upper limit and
                ' Trace2 at the lower.
                Assert.Equal(49.35, LCR.DE5000PubFun.MyChart.Trace1(0).y, 9)
                Assert.Equal(44.65, LCR.DE5000PubFun.MyChart.Trace2(0).y, 9)
                ui.OpenNormalLog()
                m.txtSTD.Text = "10"
                m.cboUSL.SelectedItem = "+5"
                m.cboLSL.SelectedItem = "-2"
                ' 10 with +5 % and -2 % gives 10.5 and 9.8, and both limit lines move to them at
                ' once.
                Assert.Equal({"10.5", "9.8"}, {m.txtUSL.Text, m.txtLSL.Text})
                Assert.Equal(10.5, LCR.DE5000PubFun.MyChart.Trace1(0).y, 9)
                Assert.Equal(9.8, LCR.DE5000PubFun.MyChart.Trace2(0).y, 9)

                m.cboStdUnit.SelectedItem = "nF"
                ' In nF the first plotted reading is 4700, the same value as 4.7 uF, and the
                ' chart's unit label follows.
                Assert.Equal(4700.0, LCR.DE5000PubFun.MyChart.Trace3(0).y, 6)
                Assert.Equal("nF", LCR.DE5000PubFun.MyChart.YUnit)

                m.chkShowMax.Checked = False
                m.chkShowMin.Checked = False
                ' The two check boxes show and hide the Max and Min columns of the Monitor's grid,
                ' one each.
                Assert.False(m.DataGridView1.Columns("ColMax").Visible Or m.DataGridView1.Columns("ColMin").Visible)
                m.chkShowMax.Checked = True
                Assert.True(m.DataGridView1.Columns("ColMax").Visible)

                m.nupdnMinute.Value = 1
                m.nupdnSecond.Value = 5
                ' 1 min 5 s gives a trigger delay of 65000 ms.
                Assert.Equal(65000L, LCR.DE5000PubFun.DelayForTrigger)

                m.cboComPort.SelectedItem = "/dev/ttyS0"
                ' A chosen port is used at once and also written to the settings.
                Assert.Equal("/dev/ttyS0", LCR.DE5000PubFun.COMUse)
                Assert.Equal("/dev/ttyS0", LCR.My.MySettings.Default.DELCRCOMName)
                Assert.Empty(ui.Boxes)
            End Sub)
    End Sub
End Class
