''' <summary>
''' An options dialog for the folder, colors, chart scale and grid columns. On load it copies the
''' shared option variables, which live outside this class, into its controls, and chosen colors are
''' held in label BackColor until OK is pressed. OK writes each value back to its shared variable
''' and to My.Settings, then passes the changes to the monitor, graphic, chart and grid forms.
''' Cancel only closes the dialog, so edits made in the controls are dropped. Default resets
''' My.Settings, reloads the shared variables through MDIMain.LoadMySetting and runs the load
''' handler again so the controls show the restored values.
''' </summary>
Public Class frmOption
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If the saved folder no longer exists, the shared variable itself is changed to My
        ' Documents, not just the text box. That fallback therefore stays in effect even if the
        ' dialog is then cancelled.
        If Not My.Computer.FileSystem.DirectoryExists(OptWorkingFolder) Then
            OptWorkingFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        txtWorkingFolder.Text = OptWorkingFolder


        lblDisplayForceColor.BackColor = OptDisplayForceColor
        lblDisplayBackgroundColor.BackColor = OptDisplayBackgroundColor

        lblColorMonitorFore.BackColor = optColorMonitorFore
        lblColorMonitorBack.BackColor = optColorMonitorBack
        lblColorMonitorTextBack.BackColor = optColorMonitorTextBack

        ' Any mode other than Datetime selects the index radio button, so the two radio buttons
        ' cover every stored mode.
        If optXScaleMode = MyCanvasII.ScaleMode.Datetime Then
            radXScaleTime.Checked = True
        Else
            radXScaleIndex.Checked = True
        End If
        ' Numeric options are converted to text implicitly here, and OK reads them back with Val.
        txtXScaleMin.Text = optXScaleMin
        txtXScaleSec.Text = optXScaleSec
        txtXScaleRecords.Text = optXScaleRecords
        chkYScaleAuto.Checked = optYScaleAuto
        txtYScaleStart.Text = optYScaleStart
        txtYScaleStop.Text = optYScaleStop
        lblColorBackground.BackColor = optColorBackground
        lblColorGridLine.BackColor = optColorGridLine
        lblColorReadingLine.BackColor = optColorReadingLine
        lblColorSLLine.BackColor = optColorSLLine
        lblColorText.BackColor = optColorText

        lblColorGridBack.BackColor = optColorGridBack
        lblColorGridGLine.BackColor = optColorGridGLine
        lblColorGridHFore.BackColor = optColorGridHFore
        lblColorGridHBack.BackColor = optColorGridHBack
        lblColorGridCFore.BackColor = optColorGridCFore
        lblColorGridCBack.BackColor = optColorGridCBack

        chkCIndex.Checked = optFieldIndex
        chkCDate.Checked = optFieldDate
        chkCTime.Checked = optFieldTime
        chkCMode.Checked = optFieldMode
        chkCFreq.Checked = optFieldFreq
        chkCReading.Checked = optFieldReading
        chkCUnit.Checked = optFieldUnit

        chkNTheta.Checked = optFieldTheta
        chkNQ.Checked = optFieldQ
        chkND.Checked = optFieldD
        chkNZ.Checked = optFieldZ
        chkNUSL.Checked = optFieldUSL
        chkNLSL.Checked = optFieldLSL

        chkSTol.Checked = optFieldTol
        chkSNGPass.Checked = optFieldNgPass

        chkRRef.Checked = optFieldRefValue
        chkRPercent.Checked = optFieldPercent


    End Sub

    Private Sub btnWorkingFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkingFolder.Click

        ' The current folder is preselected only if it exists; otherwise the dialog opens on
        ' whatever path it already holds.
        If My.Computer.FileSystem.DirectoryExists(txtWorkingFolder.Text) Then
            FolderBrowserDialog1.SelectedPath = txtWorkingFolder.Text
        End If

        ' Cancelling the folder browser leaves the text box unchanged.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtWorkingFolder.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Long
        Dim tend As Double
        Dim oldXScaleMode As MyCanvasII.ScaleMode

        ' The mode is captured before any change so the trace rebuild below runs only on a real
        ' switch of mode.
        oldXScaleMode = optXScaleMode
        ' All saving runs inside one Try. An exception partway through stops the remaining steps,
        ' but values already assigned to shared variables and My.Settings stay as they are. The
        ' message is shown and the dialog still closes.
        Try
            OptWorkingFolder = txtWorkingFolder.Text
            ' My.Settings is indexed by name, so each key string must match a setting that the
            ' project defines.
            My.Settings("OptWorkingFolder") = txtWorkingFolder.Text

            OptDisplayForceColor = lblDisplayForceColor.BackColor
            OptDisplayBackgroundColor = lblDisplayBackgroundColor.BackColor
            My.Settings("DisplayForceColor") = lblDisplayForceColor.BackColor
            My.Settings("DisplayBackgroundColor") = lblDisplayBackgroundColor.BackColor

            optColorMonitorBack = lblColorMonitorBack.BackColor
            optColorMonitorFore = lblColorMonitorFore.BackColor
            optColorMonitorTextBack = lblColorMonitorTextBack.BackColor
            My.Settings("MonitorColorBack") = optColorMonitorBack
            My.Settings("MonitorColorFore") = optColorMonitorFore
            My.Settings("MonitorColorTextBack") = optColorMonitorTextBack

            ' Monitor colors are applied at once, before the scale and grid steps that follow.
            frmMonitor.SetMonitorColor()

            If radXScaleTime.Checked = True Then
                optXScaleMode = MyCanvasII.ScaleMode.Datetime
            Else
                optXScaleMode = MyCanvasII.ScaleMode.Normal
            End If
            ' The mode is stored as the integer value of the enum.
            My.Settings("XScaleMode") = CInt(optXScaleMode)

            ' Only when the X mode actually changed are the stored x values of the reading trace
            ' rebuilt. In time mode each x is the number of seconds since the first point: points
            ' at 10:00:00 and 10:01:30 give 0 and 90. In index mode each x is its record index.
            ' The first point is the time baseline, so the trace order matters. TTimeSpan follows
            ' to the last x, where the chart's last width ends.
            If oldXScaleMode <> optXScaleMode Then
                ' A Nothing trace means no readings are loaded, so there is nothing to rebuild.
                If Not MyChart.Trace3 Is Nothing Then
                    If optXScaleMode = MyCanvasII.ScaleMode.Datetime Then
                        For i = 0 To UBound(MyChart.Trace3)
                            MyChart.Trace3(i).x = DateDiff(DateInterval.Second, MyChart.Trace3(0).PDateTime, MyChart.Trace3(i).PDateTime)
                            TTimeSpan = MyChart.Trace3(i).x
                        Next
                    Else
                        For i = 0 To UBound(MyChart.Trace3)
                            MyChart.Trace3(i).x = MyChart.Trace3(i).PIndex
                            TTimeSpan = MyChart.Trace3(i).x
                        Next
                    End If
                End If
            End If

            ' Val reads the leading number and gives 0 for text that does not start with one:
            ' "5abc" gives 5 and "" gives 0. The minute and second boxes are only limited when
            ' they lose focus, and the record box is not checked at all.
            optXScaleMin = Val(txtXScaleMin.Text)
            optXScaleSec = Val(txtXScaleSec.Text)
            optXScaleRecords = Val(txtXScaleRecords.Text)
            My.Settings("XScaleMin") = optXScaleMin
            My.Settings("XScaleSec") = optXScaleSec
            My.Settings("XScaleRecords") = optXScaleRecords

            If optXScaleMode = MyCanvasII.ScaleMode.Datetime Then
                ' The chart width uses the same units as the trace x values. In time mode it is in
                ' seconds, so 2 min and 30 sec give 150. In index mode it is a record count.
                frmGraphic.ChartWidth = (optXScaleMin * 60) + optXScaleSec
            Else
                frmGraphic.ChartWidth = optXScaleRecords
            End If


            optYScaleAuto = chkYScaleAuto.Checked
            optYScaleStart = Val(txtYScaleStart.Text)
            optYScaleStop = Val(txtYScaleStop.Text)
            ' The bounds are swapped so that start is never above stop: a start of 50 and a stop
            ' of 10 become 10 and 50.
            If optYScaleStart > optYScaleStop Then
                tend = optYScaleStart
                optYScaleStart = optYScaleStop
                optYScaleStop = tend
            End If
            ' Equal bounds are widened to a span of 1, so 5 and 5 become 5 and 6 and the range is
            ' never zero.
            If optYScaleStart = optYScaleStop Then
                optYScaleStop = optYScaleStart + 1
            End If
            My.Settings("YScaleAuto") = optYScaleAuto
            My.Settings("YScaleStart") = optYScaleStart
            My.Settings("YScaleStop") = optYScaleStop

            optColorBackground = lblColorBackground.BackColor
            optColorGridLine = lblColorGridLine.BackColor
            optColorReadingLine = lblColorReadingLine.BackColor
            optColorSLLine = lblColorSLLine.BackColor
            optColorText = lblColorText.BackColor
            ' The new colors are applied to the live chart and graphic form as well as saved. Both
            ' limit traces share the SL line color, and the reading trace uses its own color.
            frmGraphic.BackColor = optColorBackground
            MyChart.BackColor = optColorBackground
            MyChart.GridColor_Main = optColorGridLine
            MyChart.GridColor_sub = optColorGridLine
            MyChart.Trace1Color = optColorSLLine
            MyChart.Trace2Color = optColorSLLine
            MyChart.Trace3Color = optColorReadingLine
            MyChart.TextColor = optColorText

            My.Settings("GraphicColorBackground") = optColorBackground
            My.Settings("GraphicColorGridLine") = optColorGridLine
            My.Settings("GraphicColorReadingLine") = optColorReadingLine
            My.Settings("GraphicColorSLLine") = optColorSLLine
            My.Settings("GraphicColorText") = optColorText

            optColorGridBack = lblColorGridBack.BackColor
            optColorGridGLine = lblColorGridGLine.BackColor
            optColorGridHFore = lblColorGridHFore.BackColor
            optColorGridHBack = lblColorGridHBack.BackColor
            optColorGridCFore = lblColorGridCFore.BackColor
            optColorGridCBack = lblColorGridCBack.BackColor
            ' Checking the My.Forms backing field avoids creating the grid form just to recolor
            ' it. SetFieldVisible below goes through the default instance, which creates the form
            ' if it does not exist yet.
            If Not My.Forms.m_frmGrid Is Nothing Then frmGrid.SetGridColor()
            My.Settings("GridColorBack") = optColorGridBack
            My.Settings("GridColorGridLine") = optColorGridGLine
            My.Settings("GridColorHFore") = optColorGridHFore
            My.Settings("GridColorHBack") = optColorGridHBack
            My.Settings("GridColorCFore") = optColorGridCFore
            My.Settings("GridColorCBack") = optColorGridCBack

            optFieldIndex = chkCIndex.Checked
            optFieldDate = chkCDate.Checked
            optFieldTime = chkCTime.Checked
            optFieldMode = chkCMode.Checked
            optFieldFreq = chkCFreq.Checked
            optFieldReading = chkCReading.Checked
            optFieldUnit = chkCUnit.Checked
            optFieldTheta = chkNTheta.Checked
            optFieldQ = chkNQ.Checked
            optFieldD = chkND.Checked
            optFieldZ = chkNZ.Checked
            optFieldUSL = chkNUSL.Checked
            optFieldLSL = chkNLSL.Checked
            optFieldTol = chkSTol.Checked
            optFieldNgPass = chkSNGPass.Checked
            optFieldRefValue = chkRRef.Checked
            optFieldPercent = chkRPercent.Checked
            My.Settings("FieldIndex") = optFieldIndex
            My.Settings("FieldDate") = optFieldDate
            My.Settings("FieldTime") = optFieldTime
            My.Settings("FieldMode") = optFieldMode
            My.Settings("FieldFreq") = optFieldFreq
            My.Settings("FieldReading") = optFieldReading
            My.Settings("FieldUnit") = optFieldUnit
            My.Settings("FieldTheta") = optFieldTheta
            My.Settings("FieldQ") = optFieldQ
            My.Settings("FieldD") = optFieldD
            My.Settings("FieldZ") = optFieldZ
            My.Settings("FieldUSL") = optFieldUSL
            My.Settings("FieldLSL") = optFieldLSL
            My.Settings("FieldTol") = optFieldTol
            My.Settings("FieldNGPass") = optFieldNgPass
            My.Settings("FieldRefValue") = optFieldRefValue
            My.Settings("FieldPercent") = optFieldPercent

            frmGrid.SetFieldVisible()
            ' Invalidate makes the graphic form repaint with the new scale and colors.
            frmGraphic.Invalidate()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Finally applies the display colors whether or not the save failed. If the exception
            ' came before they were assigned, the old colors are applied again.
            frmMonitor.SetDisplayColor()
        End Try

        ' The dialog closes on success and after an error alike.
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves four labels. The sender is cast to Control so the label that was clicked
    ''' gets the color. The shared ColorDialog1 keeps the last color chosen, so the dialog opens on
    ''' it.
    ''' </summary>
    Private Sub lblDisplayForceColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplayForceColor.Click, lblColorMonitorTextBack.Click, lblColorMonitorBack.Click, lblColorMonitorFore.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(sender, Control).BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Same behavior as the shared handler above, for the display background label only.
    ''' </summary>
    Private Sub lblDisplayBackgroundColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplayBackgroundColor.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblDisplayBackgroundColor.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Seconds are clamped to 0 to 60. If the whole span is 10 seconds or less, seconds are set to
    ''' 10: 0 min and 5 sec become 0 min and 10 sec. This, like the same span check on the minutes,
    ''' only runs when the box loses focus.
    ''' </summary>
    Private Sub txtXScaleSec_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtXScaleSec.Validating

        ' Text that is not a number counts as 0 and is left in place unless the span check
        ' rewrites it. With 0 minutes, "abc" seconds becomes 10. With 1 minute, it stays "abc" and
        ' OK reads it as 0.
        If Val(txtXScaleSec.Text) < 0 Then txtXScaleSec.Text = 0
        If Val(txtXScaleSec.Text) > 60 Then txtXScaleSec.Text = 60
        If Val(txtXScaleMin.Text) * 60 + Val(txtXScaleSec.Text) <= 10 Then
            txtXScaleSec.Text = 10
        End If

    End Sub

    ''' <summary>
    ''' Minutes have a lower limit of 0 and no upper limit. The span check repeats here, so 0 min
    ''' and 8 sec sets the seconds to 10 even when only the minute box was edited.
    ''' </summary>
    Private Sub txtXScaleMin_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtXScaleMin.Validating
        If Val(txtXScaleMin.Text) < 0 Then
            txtXScaleMin.Text = 0
        End If
        If Val(txtXScaleMin.Text) * 60 + Val(txtXScaleSec.Text) <= 10 Then
            txtXScaleSec.Text = 10
        End If
    End Sub

    ''' <summary>
    ''' Empty; the auto flag is only read when OK is pressed.
    ''' </summary>
    Private Sub chkYScaleAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkYScaleAuto.CheckedChanged

    End Sub

    ''' <summary>
    ''' This and the four handlers below work the same way: cancelling the color dialog keeps the
    ''' label's current color.
    ''' </summary>
    Private Sub lblColorBackground_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorBackground.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblColorBackground.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub lblColorGridLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorGridLine.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblColorGridLine.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub lblColorReadingLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorReadingLine.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblColorReadingLine.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub lblColorSLLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorSLLine.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblColorSLLine.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub lblColorText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorText.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblColorText.BackColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub OptionalTabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionalTabControl.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' One handler serves all six grid color labels and colors whichever label was clicked, through
    ''' the sender.
    ''' </summary>
    Private Sub lblColorGridBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorGridBack.Click, _
                                                                                                                    lblColorGridGLine.Click, _
                                                                                                                   lblColorGridHFore.Click, _
                                                                                                                   lblColorGridHBack.Click, _
                                                                                                                    lblColorGridCFore.Click, _
                                                                                                                    lblColorGridCBack.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CType(sender, Control).BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' The order matters: defaults are restored first, then copied into the shared variables, then
    ''' shown in the controls. The reset already applies to My.Settings even if the dialog is then
    ''' cancelled, but the chart, grid and monitor are only updated when OK is pressed.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        My.Settings.Reset()
        MDIMain.LoadMySetting()
        ' Nothing is passed for both arguments; the load handler does not use them.
        frmOption_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Empty; the USL field flag is only read when OK is pressed.
    ''' </summary>
    Private Sub chkNUSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNUSL.CheckedChanged

    End Sub

    ''' <summary>
    ''' Empty; the LSL field flag is only read when OK is pressed.
    ''' </summary>
    Private Sub chkNLSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNLSL.CheckedChanged

    End Sub
End Class
