' Loads a comma-separated measurement log into the grid, the monitor and the chart, and handles
' the simple File, View and Window menu commands of the main MDI window. OpenFile first offers to
' save, then clears the grid, both reading logs and the monitor, and counts the file's lines to
' size MyChart.Trace3. It then reads the file again: the header line picks one of three column
' layouts, and each later line fills a grid row, updates the running statistics through
' LogCurrentReading and ShowMaxMinAvg, and may add a chart point. The shared indexes TIndex,
' DPIndex and GRIndex, and TStartDateTime and TTimeSpan, are set here as the file is read. The
' other handlers toggle the tool and status bars, arrange child windows, close the form and
' dispose DUT when it closes.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices


Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is cleared until a file is chosen and exists, so cancelling the dialog leaves the
    ''' current grid and chart as they were.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click, OpenToolStripMenuItem.Click
        Dim strFile As String
        Dim FieldCount As Integer
        Dim LineIndex As Integer = 0
        Dim RecCount As Long = 0
        Dim CData As Double
        Dim strLine As String
        Dim cDateTime As New DateTime
        Dim MType As Integer
        Dim sr As IO.StreamReader = Nothing

        ' Answering Yes runs the save handler before the grid is cleared; answering No only drops
        ' the unsaved flag, and the data is then discarded.
        If PromptSave Then
            Dim strMessage As String
            strMessage = "The grid's data will be cleared." & vbNewLine
            strMessage &= "Do you want to save it?"
            If MsgBox(strMessage, MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                SaveDataToolStripMenuItem_Click(Nothing, Nothing)
            Else
                PromptSave = False
            End If
        End If

        Dim ofd As New OpenFileDialog()
        ofd.InitialDirectory = OptWorkingFolder
        ofd.Filter = "CSV Files (*.csv)|*.csv"
        If ofd.ShowDialog(Me) = DialogResult.OK Then
            strFile = ofd.FileName
            If Trim(strFile) <> "" And My.Computer.FileSystem.FileExists(strFile) = True Then
                ' The stop handler runs before the logs, grid and monitor are cleared, so the
                ' reset below is the last thing to touch that state.
                StopToolStripButton_Click(Nothing, Nothing)
                '-------------------------------
                ' Clear Data Grid
                '-------------------------------
                LogCurrentReading.Clear()
                LogLastReading.Clear()
                frmGrid.DataGridView1.Rows.Clear()
                frmGrid.DataGridView1.CurrentCell = Nothing
                frmGrid.DataGridView1.Columns.Clear()
                ClearMonitor(True)
                frmMonitor.DisplayAllOnOff(True)
                Try
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    '--------------------------------
                    '   計算總行數，以產生一個正確大小的陣列。
                    '--------------------------------
                    Dim srCount As New IO.StreamReader(strFile, False)
                    ' The first pass only counts lines. A file with a header and 100 data lines
                    ' gives RecCount 101, so Trace3 gets slots 0 to 100, one more than the data
                    ' lines.
                    Do While srCount.Peek > 0
                        strLine = srCount.ReadLine
                        RecCount += 1
                    Loop
                    srCount.Close()
                    ReDim MyChart.Trace3(RecCount - 1)
                    DPIndex = 0
                    Dim strData As String()
                    ModulePublicFunction.Delay(10)
                    '-------------
                    sr = New IO.StreamReader(strFile, False)
                    ' Second pass over the same file. LineIndex 0 is the header; every later line
                    ' is a data row.
                    Do While sr.Peek > 0
                        ' LogLastReading takes whatever LogCurrentReading held before this line,
                        ' so ShowMaxMinAvg can compare the previous reading with the new one.
                        LogLastReading = LogCurrentReading
                        strLine = sr.ReadLine
                        strData = Split(strLine, ",")
                        '-----------------------------------
                        '         Create Column Header
                        '-----------------------------------
                        If LineIndex = 0 Then
                            ' Field 9 (index 8) decides the layout, so a header with fewer than 9
                            ' fields ends the read at once. The Finally block then empties Trace3.
                            FieldCount = UBound(strData) + 1
                            If FieldCount < 9 Then Exit Do
                            frmGrid.DataGridView1.ColumnCount = FieldCount
                            '----------------------------------------------
                            '   search reading mode symbol string
                            '----------------------------------------------
                            'find "ref. value" field 
                            If strData(8) Like ("*" & "Value" & "*") Then
                                frmGrid.ShowGridHeader(0)
                                MType = 0
                            ElseIf strData(8) Like ("*" & "Pass" & "*") Then
                                'find "% Dev." field 
                                frmGrid.ShowGridHeader(1)
                                MType = 1
                            ElseIf strData(8) Like ("*" & "%" & "*") Then
                                frmGrid.ShowGridHeader(2)
                                MType = 2
                            End If
                            ' Adds one row fewer than the line count, which is one row per data
                            ' line. For 101 lines that is 100 rows, indexed by TIndex 0 to 99.
                            frmGrid.DataGridView1.Rows.Add(MyChart.Trace3.Length - 1)
                        Else
                            ' LineIndex counts the lines read, so 1 marks the first data line.
                            ' Both indexes restart there.
                            If LineIndex = 1 Then
                                'initialize global value in the beginning of first detected data line
                                TIndex = 0
                                DPIndex = 0
                            End If
                            '-------------------------------
                            If TIndex = 0 Then TStartDateTime = CDate(strData(1) & " " & strData(2))
                            cDateTime = CDate(strData(1) & " " & strData(2))
                            GRIndex = TIndex + 1
                            frmGrid.DataGridView1.Rows(TIndex).Cells("Index").Value = GRIndex
                            frmGrid.DataGridView1.Rows(TIndex).Cells("Date").Value = strData(1)
                            frmGrid.DataGridView1.Rows(TIndex).Cells("Time").Value = strData(2)
                            frmGrid.DataGridView1.Rows(TIndex).Cells("Mode").Value = strData(3)
                            ' Val reads the leading number and Format adds thousands separators,
                            ' so "1000" shows as "1,000".
                            frmGrid.DataGridView1.Rows(TIndex).Cells("Freq").Value = Format(Val(strData(4)), "###,###")
                            ' Each layout reads fixed field positions; layout 0 reads up to index
                            ' 12. A short data line throws here, outside the inner Try, so the
                            ' outer Catch ends the whole load.
                            Select Case MType
                                Case 0
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = strData(5)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Unit").Value = strData(6)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Theta Value").Value = strData(7)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Q Value").Value = strData(8)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("D Value").Value = strData(9)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Z Value").Value = strData(10)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("USL").Value = strData(11)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("LSL").Value = strData(12)

                                Case 1
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Tol").Value = strData(5)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = strData(6)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("unit").Value = strData(7)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("NG/Pass").Value = strData(8)
                                Case 2
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Ref. Value").Value = strData(5)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value = strData(6)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("unit").Value = strData(7)
                                    frmGrid.DataGridView1.Rows(TIndex).Cells("%").Value = strData(8)
                            End Select

                            Try
                                ' The parse checks that Reading is numeric. If it fails, or
                                ' anything else in this block throws, the line's grid row stays
                                ' filled but is neither logged nor charted, and TIndex still moves
                                ' on.
                                CData = Double.Parse(frmGrid.DataGridView1.Rows(TIndex).Cells("Reading").Value, Globalization.NumberStyles.Any)
                                Select Case MType
                                    Case 0
                                        With frmGrid.DataGridView1.Rows(TIndex)
                                            LogCurrentReading.SetValue(.Cells("Mode").Value, .Cells("Reading").Value, .Cells("Unit").Value, .Cells("Theta Value").Value, .Cells("Q Value").Value, .Cells("D Value").Value, .Cells("Z Value").Value)
                                            ShowMaxMinAvg(LogLastReading, LogCurrentReading)
                                        End With
                                    Case 1, 2
                                        With frmGrid.DataGridView1.Rows(TIndex)
                                            ' Layouts 1 and 2 have no Theta, Q, D or Z columns, so
                                            ' empty strings are passed in their place.
                                            LogCurrentReading.SetValue(.Cells("Mode").Value, .Cells("Reading").Value, .Cells("Unit").Value, "", "", "", "")
                                            ShowMaxMinAvg(LogLastReading, LogCurrentReading)
                                        End With
                                End Select
                                ' Only readings whose measuring function matches DUTStdValue's are
                                ' charted, so DPIndex can fall behind TIndex. PIndex keeps the
                                ' 1-based grid row so a point can be traced back to its row.
                                If LogCurrentReading.MFunction = DUTStdValue.MFunction Then
                                    'Log file has the save parameter
                                    MyChart.Trace3(DPIndex).PDateTime = cDateTime
                                    MyChart.Trace3(DPIndex).PIndex = GRIndex

                                    If optXScaleMode = MyCanvasII.ScaleMode.Datetime Then
                                        ' In date-time scale mode, x is the number of seconds
                                        ' since the first data line. A line at 10:01:30, after a
                                        ' first line at 10:00:00, gives x = 90. Otherwise x is the
                                        ' 1-based row number.
                                        MyChart.Trace3(DPIndex).x = DateDiff(DateInterval.Second, TStartDateTime, cDateTime)
                                    Else
                                        MyChart.Trace3(DPIndex).x = GRIndex
                                    End If

                                    TTimeSpan = MyChart.Trace3(DPIndex).x
                                    ' y is the real value divided by the standard's multiple; for
                                    ' example 0.0025 with a multiple of 0.001 plots as 2.5. The
                                    ' unscaled value is kept in y_RealValue.
                                    MyChart.Trace3(DPIndex).y = LogCurrentReading.ReadingRealValue / DUTStdValue.ReadingMultiple
                                    MyChart.Trace3(DPIndex).y_RealValue = LogCurrentReading.ReadingRealValue
                                    DPIndex += 1
                                End If
                            Catch ex As Exception
                                MsgBox(ex.ToString)
                            End Try
                            TIndex += 1
                        End If
                        LineIndex += 1
                    Loop
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                    ' Runs even after an error, closing the file and trimming Trace3 to the points
                    ' actually charted. For example, 101 slots with 60 matching readings leaves 60.
                    ' With none, DPIndex is 0 and the array ends up empty.
                    If Not IsNothing(sr) Then sr.Close()
                    ' Must run after the loop so the chart never sees the unused slots from the
                    ' line count.
                    ReDim Preserve MyChart.Trace3(DPIndex - 1)
                    ' The chart is redrawn even after an error, showing whatever points were read
                    ' up to that line.
                    frmGraphic.RefreshMychart()
                    Cursor = Cursors.Default
                    Application.DoEvents()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chosen file name is stored in strFile, and the handler then returns without writing
    ''' anything.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim strFile As String
        '-------------------------------
        ' 顯示「另存新檔」對話方塊。
        '-------------------------------
        Dim sfd As New SaveFileDialog()
        sfd.InitialDirectory = OptWorkingFolder
        sfd.Filter = "文字檔 (*.txt)|*.txt|所有檔案 (*.*)|*.*"
        If sfd.ShowDialog(Me) = DialogResult.OK Then
            strFile = sfd.FileName
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-------------------------------
        '執行剪下
        '-------------------------------
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-------------------------------
        '執行複製
        '-------------------------------

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-------------------------------
        '執行貼上
        '-------------------------------
    End Sub

    '-------------------------------
    '工具列
    '-------------------------------

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the menu item's Checked state as it stands when the
        ' click is handled.
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    '-------------------------------
    '狀態列
    '-------------------------------

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status bar is shown or hidden in the same way, from its menu item's Checked state.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    '-------------------------------
    '顯示方式
    '-------------------------------

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        ' The LayoutMdi handlers only rearrange the open child windows; their contents are not
        ' changed.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    '-------------------------------
    '全部關閉
    '-------------------------------

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each child is closed in turn over the MdiChildren array, so a closing child does not
        ' disturb the loop.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub


    Private Sub MDIMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' DUT is disposed only after the main form has closed.
        DUT.Dispose()
    End Sub


End Class
