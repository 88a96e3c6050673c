''' <summary>
''' Starts the real program twice in one test, with a tick from a timer doing the work while the
''' message loop runs. In the first run, app.Run shows the main window, and two seconds later the
''' tick reads the title, the visible MDI children and the toolbar clock. The tick then sets a
''' manual trigger, a standard of 12.5 nF and a black chart background, and closes the main window
''' so that Run returns. The reads are asserted after Run returns, and the settings are reloaded to
''' show they were written on exit. The second run checks that the Monitor and the chart colour come
''' back with those values.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub TheProgramStartsWithItsThreeWindowsAndKeepsItsSettingsToTheNextStart()
        ' As at a start of the program, MySettings hooks its saving to the My.Application of the
        ' thread that reads it first: here, the test's.
        GetType(LCR.My.MySettings).GetField("addedHandler", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
        Ui.Run(
            Sub(ui)
                Dim app = LCR.My.MyProject.Application
                Dim title As String = Nothing
                Dim children As String() = Nothing
                Dim clock As String = Nothing, clockWidth As Integer, clockAt As Date
                Dim failure As Exception = Nothing
                ' Two seconds gives the program time to show its windows before the tick reads
                ' them; the handler stops the timer at once, so it runs a single time.
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 2000}
                AddHandler timer.Tick,
                    Sub()
                        timer.Stop()
                        Dim main As LCR.MDIMain = LCR.My.MyProject.Forms.MDIMain
                        ' Values are only captured here and asserted after Run returns, and any
                        ' exception is kept in failure and thrown again later.
                        Try
                            title = main.Text
                            children = main.MdiChildren.Where(Function(f) f.Visible).Select(Function(f) f.Text).OrderBy(Function(t) t).ToArray()
                            clock = main.RealTimeToolStripTextBox.Text
                            clockWidth = main.RealTimeToolStripTextBox.TextBox.Width
                            clockAt = Now
                            With LCR.My.MyProject.Forms.frmMonitor
                                .radioManual.Checked = True
                                .cboStdUnit.SelectedItem = "nF"
                                .txtSTD.Text = "12.5"
                            End With
                            LCR.DE5000PubFun.optColorBackground = Color.Black
                        Catch ex As Exception
                            failure = ex
                        End Try
                        ' Closing outside the Try ends app.Run even when a read failed, so the
                        ' test cannot hang in the message loop.
                        main.Close()
                    End Sub
                timer.Start()
                app.Run(New String() {})
                If failure IsNot Nothing Then Throw failure
                Assert.Contains("(Ver:" & app.Info.Version.ToString() & ")", title)
                Assert.Equal({"Graphic", "Grid", "Monitor"}, children)
                ' The toolbar's clock shows the time.
                Assert.InRange(clockWidth, 100, 200)
                ' ParseExact fails on any other clock layout; the gap between the read time and
                ' the clock must lie in 0 to 2 s, e.g. a clock of 10:00:00 read at 10:00:01.5
                ' gives 1.5.
                Assert.InRange((clockAt - Date.ParseExact(clock, "yyyy/MM/dd HH:mm:ss", Nothing)).TotalSeconds, 0, 2)
                Assert.Empty(ui.Boxes)

                ' The settings were saved on the way out, to the file that the next start reads.
                Dim s = LCR.My.MySettings.Default
                ' Reload reads the stored values back, so these checks see what was written at
                ' exit.
                s.Reload()
                Assert.Equal({True, False}, {s.ManualTrigger, s.TimerTrigger})
                Assert.Equal({"nF", "12.5"}, {s.DutStdUnit, s.ComponentSTDValue})
                Assert.Equal(Color.Black.ToArgb(), s.GraphicColorBackground.ToArgb())
                ' The shared colour goes back to white, so the black checked in the second run can
                ' only have come from the saved settings.
                LCR.DE5000PubFun.optColorBackground = Color.White
            End Sub, showMain:=False)

        Ui.Run(
            Sub(ui)
                Dim m = ui.Forms.frmMonitor
                Assert.True(m.radioManual.Checked And m.btnTrigger.Enabled)
                Assert.Equal({"nF", "12.5"}, {m.cboStdUnit.Text, m.txtSTD.Text})
                Assert.Equal(Color.Black.ToArgb(), LCR.DE5000PubFun.optColorBackground.ToArgb())
                Assert.Empty(ui.Boxes)
            End Sub, keepSettings:=True)
    End Sub
End Class
