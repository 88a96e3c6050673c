' Exports the grid's rows to an Excel workbook with a line chart, and handles the main window's
' save, clear, window-menu, help and timer events. The two Save menu items act as a switch that
' decides whether the toolbar Save writes a picture or CSV. Clearing a record resets, in one step,
' the shared running max, min and sum for each of the five logged quantities, the grid, the chart
' trace and the TIndex and DPIndex counters. The run timer and the background worker both start
' test code, and the timer waits while a single cycle is still busy.
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    Private Sub SaveXls()
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlVersion As String
        Dim CellRange As Microsoft.Office.Interop.Excel.Range
        Dim SeriesRange As Microsoft.Office.Interop.Excel.Range
        Dim oChart As Microsoft.Office.Interop.Excel.Chart
        Dim oSeries As Microsoft.Office.Interop.Excel.Series
        Dim I As Integer
        Dim Rdx As Integer
        Dim Tmp As String
        Dim ReadingCol As Integer
        Dim HeaderStr As String
        Dim SaveFileDialog As New SaveFileDialog
        Dim VersionNo As Double

        ' Excel is started through COM automation, so if it cannot be created the user is told and
        ' nothing else happens.
        Try
            xlApp = New Microsoft.Office.Interop.Excel.Application
        Catch ex As Exception
            MsgBox("Cannot export to Microsoft Excel." & vbCrLf & "Please make sure that Microsoft Excel is properly installed on this machine.")
            Exit Sub
        End Try
        xlVersion = xlApp.Version
        ' Turning alerts off stops Excel's own prompts, such as an overwrite question, from
        ' blocking the hidden instance.
        xlApp.DisplayAlerts = False
        xlBook = xlApp.Workbooks.Add
        xlApp.Visible = False

        xlSheet = xlBook.Sheets(1)

        SaveFileDialog.InitialDirectory = OptWorkingFolder

        ' The .xls filter is applied only in data-save mode; otherwise the dialog shows no filter.
        If SaveDataToolStripMenuItem.Checked Then
            SaveFileDialog.Filter = "Excel Files (*.xls)|*.xls"
        End If
        If SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim NewFilename As String
            NewFilename = SaveFileDialog.FileName
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The loop below leaves out the grid's last row, so more than one row is needed
                ' before there is any data to export.
                If frmGrid.DataGridView1.RowCount > 1 Then
                    For I = 0 To frmGrid.DataGridView1.Columns.Count - 1
                        HeaderStr = frmGrid.DataGridView1.Columns(I).HeaderText
                        xlSheet.Range("A1").Cells(1, I + 1) = HeaderStr

                        ' The chart is built from the column whose header reads "reading",
                        ' ignoring case and surrounding spaces.
                        If UCase(Trim(HeaderStr)) = "READING" Then
                            ReadingCol = I + 1
                        End If
                    Next I
                    ' Data starts on sheet row 2 under the header row. When the loop ends, Rdx is
                    ' one past its last value. For example, with RowCount 4, rows 0 to 2 fill
                    ' sheet rows 2 to 4, Rdx ends at 3, and Rdx + 1 = 4 is the last filled sheet
                    ' row.
                    For Rdx = 0 To frmGrid.DataGridView1.RowCount - 2
                        For I = 0 To frmGrid.DataGridView1.Columns.Count - 1
                            Tmp = Convert.ToString(frmGrid.DataGridView1.Rows.Item(Rdx).Cells(I).Value)
                            ' Every comma is stripped from each value before it is written into
                            ' the cell.
                            Tmp = Replace(Tmp, ",", "")

                            xlSheet.Range("A1").Cells(Rdx + 2, I + 1) = Tmp
                        Next I
                    Next Rdx

                    CellRange = xlSheet.Cells(2, ReadingCol)
                    SeriesRange = xlSheet.Cells(Rdx + 1, ReadingCol)
                    xlBook.Charts.Add()
                    ' Charts.Add creates a separate chart sheet, which is fetched here by its
                    ' name. Location later embeds the chart in Sheet1, which is why it is then
                    ' addressed as a shape or chart object.
                    oChart = xlBook.Charts("chart1")
                    oChart.ChartType = Microsoft.Office.Interop.Excel.XlChartType.xlLine
                    oChart.SetSourceData(xlSheet.Range(CellRange, SeriesRange), Microsoft.Office.Interop.Excel.XlRowCol.xlColumns)
                    oSeries = oChart.SeriesCollection(1)
                    ' The category axis uses column A over the same rows as the readings.
                    oSeries.XValues = xlSheet.Range(xlSheet.Cells(2, 1), xlSheet.Cells(Rdx + 1, 1))

                    oSeries.Name = xlSheet.Range("A1").Cells(1, ReadingCol).Value
                    oChart.Location(Microsoft.Office.Interop.Excel.XlChartLocation.xlLocationAsObject, "Sheet1")

                    VersionNo = Val(xlVersion)
                    ' Versions below 12 move the chart through its shape name. Version 12 and
                    ' above use the ChartObjects collection and pass xlExcel8 so the file is
                    ' written in the .xls format.
                    If ((VersionNo >= 7.0) And (VersionNo <= 11.0)) Or (VersionNo < 12.0) Then
                        xlSheet.Select()
                        xlBook.ActiveSheet.Shapes("Chart 1").top = 50
                        xlBook.ActiveSheet.Shapes("Chart 1").left = 400
                        xlBook.ActiveSheet.range("A1").select()
                        xlBook.SaveAs(NewFilename, CreateBackup:=False, ConflictResolution:=Microsoft.Office.Interop.Excel.XlSaveConflictResolution.xlUserResolution)
                    ElseIf VersionNo >= 12.0 Then
                        xlSheet.Select()
                        xlBook.ActiveSheet.chartobjects(1).top = 50
                        xlBook.ActiveSheet.chartobjects(1).left = 400
                        xlBook.ActiveSheet.range("A1").select()
                        xlBook.SaveAs(NewFilename, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8, CreateBackup:=False, ConflictResolution:=Microsoft.Office.Interop.Excel.XlSaveConflictResolution.xlUserResolution)
                    Else
                        xlBook.SaveAs(NewFilename)
                    End If

                    ' The workbook has already been saved, so it is closed without saving again
                    ' before Excel quits.
                    xlBook.Close(SaveChanges:=False)
                    xlApp.Quit()

                    xlApp = Nothing
                    xlBook = Nothing

                    ' Clearing PromptSave records that the current data is now saved.
                    PromptSave = False
                Else
                    MsgBox("There is no data to save.")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString())
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' If both modes were checked, the picture save would take precedence.
        If SaveGraphicToolStripMenuItem.Checked Then
            SaveJpeg()
        ElseIf SaveDataToolStripMenuItem.Checked Then
            SaveCSV()
        End If
    End Sub

    Private Sub SaveDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveDataToolStripMenuItem.Click
        ' Unchecking the graphic item keeps the two save modes mutually exclusive, so the next
        ' toolbar Save also writes CSV.
        SaveGraphicToolStripMenuItem.Checked = False
        SaveDataToolStripMenuItem.Checked = True

        SaveCSV()
    End Sub

    Private Sub ClearRecordToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearRecordToolStripMenuItem.Click
        With frmMonitor
            .lblMax.Text = ""
            .lblMin.Text = ""
            .lblAVG.Text = ""

            .lblDMax.Text = ""
            .lblQMax.Text = ""
            .lblThetaMax.Text = ""
            .lblZMax.Text = ""

            .lblDMin.Text = ""
            .lblQMin.Text = ""
            .lblThetaMin.Text = ""
            .lblZMin.Text = ""

            .lblDAVG.Text = ""
            .lblQAVG.Text = ""
            .lblThetaAVG.Text = ""
            .lblZAVG.Text = ""
        End With

        ' Each maximum starts at AbsolutelyMin and each minimum at AbsolutelyMax, so the first new
        ' reading replaces both. Each sum restarts at zero for the averages.
        LogValue_Max = AbsolutelyMin
        LogValue_Min = AbsolutelyMax
        LogValue_Sum = 0

        LogD_Max = AbsolutelyMin
        LogD_Min = AbsolutelyMax
        LogD_Sum = 0

        LogQ_Max = AbsolutelyMin
        LogQ_Min = AbsolutelyMax
        LogQ_Sum = 0

        LogTheta_Max = AbsolutelyMin
        LogTheta_Min = AbsolutelyMax
        LogTheta_Sum = 0

        LogZ_Max = AbsolutelyMin
        LogZ_Min = AbsolutelyMax
        LogZ_Sum = 0
        ' The Max/Min/Avg table of the Monitor window too.
        ClearMonitor(False)

        frmGrid.DataGridView1.Rows.Clear()
        TIndex = 0
        DPIndex = 0
        ' With TIndex reset to 0, the trace array is resized to a single element before the chart
        ' is redrawn.
        ReDim MyChart.Trace3(TIndex)
        frmGraphic.RefreshMychart()
        ' DoEvents lets the cleared labels, grid and chart repaint at once.
        Application.DoEvents()
    End Sub

    Private Sub WindowsMenu_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowsMenu.DropDownOpened
        ' Opening runs before Opened, so any trailing separator has already been removed.
        ' Separator 9 is shown only if at least one of the three child-window items is visible.
        ToolStripSeparator9.Visible = (WMonitorToolStripMenuItem.Visible Or WGridToolStripMenuItem.Visible Or WGraphicToolStripMenuItem.Visible)
    End Sub

    Private Sub WindowsMenu_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles WindowsMenu.DropDownOpening
        Dim WindowsMenuDropdown As System.Windows.Forms.ToolStripMenuItem
        Dim Items As System.Windows.Forms.ToolStripItemCollection
        Dim item As System.Windows.Forms.ToolStripItem
        WindowsMenuDropdown = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Items = WindowsMenuDropdown.DropDownItems
        ' Only the last item is checked, so a separator there is dropped and the menu does not end
        ' in a separator.
        item = Items(Items.Count - 1)
        If TypeOf (item) Is ToolStripSeparator Then
            Items.Remove(item)
        End If
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click, HelpToolStripButton.Click
        Dim OS_Lang As String
        ' The help file is chosen from the two-letter language of the installed UI culture:
        ' Chinese, Japanese, or English for any other language.
        OS_Lang = LCase(My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName)
        Select Case OS_Lang
            Case "zh"
                Help.ShowHelp(Me, "Help-ch.CHM")
            Case "ja"
                Help.ShowHelp(Me, "Help-jp.CHM")
            Case Else
                Help.ShowHelp(Me, "Help-en.CHM")
        End Select

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    Private Sub MDIMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Calling the tick handler directly refreshes the window once without waiting for the
        ' timer's first interval.
        Timer1_Tick(Nothing, Nothing)
        ' Mono lays the children out again when the window first shows, after Load placed them.
        DefaultWindowsLocation()
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        SaveXls()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Test runs on the worker's thread, not the UI thread.
        Test()
    End Sub

    Private Sub TimerRun_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRun.Tick
        ' A tick that arrives while a cycle is still running is skipped, so cycles never overlap.
        If TestSingleBusy = False Then
            TestSingleCycle()
        End If
    End Sub
End Class
