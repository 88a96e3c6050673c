' Runs the main window's recording session. Run connects to the meter through the configured port,
' or by scanning every listed port, and then enables TimerRun; Pause and Stop disable that timer,
' and Stop also disconnects. Each polling pass (TestSingleCycle once, or Test in a loop) reads and
' decodes meter bytes through GetandDisplayData, which keeps undecoded trailing bytes in OverBytes
' for the next call. In timed mode a pass adds a grid record once DelayForTrigger has elapsed and
' the last decode is under a second old; F12 adds one manually under a similar freshness check.
' The grid layout (GridMode 0 normal, 1 sorting, 2 REL) can only change while the grid is empty.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports LCR.DE5000
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The thread in trd, if any, is stopped before DUT is disconnected, so a running loop is not
    ''' left reading a closed port; settings are saved last, after the child windows have closed.
    ''' </summary>
    Private Sub MDIMain_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (trd Is Nothing) Then
            trd.Abort()
        End If
        If DUT.IsConnected Then
            DUT.Disconnect()
        End If
        For Each c As Form In MdiChildren
            c.Close()
        Next
        SaveMySetting()
    End Sub

    Private Sub MDIMain_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.F12 : ManualAddRecord()
        End Select
    End Sub

    ''' <summary>
    ''' Adds one record only when the last decode happened within 1000 ms of the last fetch, i.e.
    ''' the reading on screen came from the latest read. Example: LastGetDataTimer 5000 and
    ''' LastDecodingTimer 4200 give 800, so a record is added; a decode at 3500 gives 1500 and
    ''' nothing is added or beeped.
    ''' </summary>
    Public Sub ManualAddRecord()
        Dim IsAddOK As Boolean = False
        If LastGetDataTimer - LastDecodingTimer < 1000 Then
            If DUT.Status_Sort = True Then
                'SORTING
                If TIndex = 0 And GridMode <> 1 Then
                    frmGrid.ShowGridHeader(1)
                    GridMode = 1
                    DPIndex = 0
                End If
                If GridMode = 1 Then
                    IsAddOK = AddOneRecord_SortingMode(True)
                End If
            ElseIf DUT.Status_REL = True Or DUT.Status_RELRF = True Then
                'REL
                If TIndex = 0 And GridMode <> 2 Then
                    frmGrid.ShowGridHeader(2)
                    GridMode = 2
                    DPIndex = 0
                End If
                If GridMode = 2 Then
                    IsAddOK = AddOneRecord_RelMode(True)
                End If
            Else
                'Normal
                If TIndex = 0 And GridMode <> 0 Then
                    frmGrid.ShowGridHeader(0)
                    GridMode = 0
                    DPIndex = 0
                End If
                If GridMode = 0 Then
                    IsAddOK = AddOneRecord_NormalMode(True)
                End If
            End If
        End If
        ' The beep sounds only when the add routine returned True, so stale data or a layout
        ' mismatch stay silent.
        If IsAddOK Then
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
        End If
    End Sub

    Private Sub MDIMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim sLabelName As String = ""
        Try
            ' The title comes from LabelName.txt with line breaks flattened to spaces, e.g.
            ' "Meter" CRLF "Lab" becomes "Meter Lab (Ver:...)"; without the file the title starts
            ' with " (Ver:".
            If My.Computer.FileSystem.FileExists("LabelName.txt") Then
                sLabelName = My.Computer.FileSystem.ReadAllText("LabelName.txt")
                sLabelName = Trim(Replace(sLabelName, vbCrLf, " "))
            Else
                sLabelName = ""
            End If
            Me.Text = sLabelName & " (Ver:" & My.Application.Info.Version.ToString & ")"

            ' Fills Ports, the list that ScanCom walks when COMUse is "Auto Scan".
            ListComPorts(Ports)
            LoadMySetting()
            ' Mono makes a child's window again when its MdiParent is set after the window exists
            ' (as in the child's Load), and leaves the first one on the screen.
            frmGraphic.MdiParent = Me
            frmGraphic.Show()
            frmGrid.MdiParent = Me
            frmGrid.Show()
            frmMonitor.MdiParent = Me
            frmMonitor.Show()
            ' Layout runs after all three children are shown, since it sizes them from
            ' frmMonitor's current size.
            DefaultWindowsLocation()
            ' Timer1 only refreshes the clock text; Pause and Stop stay disabled until Run
            ' connects. Any exception in this setup is shown and skips the remaining steps.
            Timer1.Enabled = True
            TStartDateTime = Now
            PauseToolStripButton.Enabled = False
            PauseToolStripMenuItem.Enabled = False
            StopToolStripButton.Enabled = False
            StopToolStripMenuItem.Enabled = False
            RealTimeToolStripTextBox.BackColor = HelpMenu.BackColor
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Tiles the children: monitor at top left, grid to its right with the same height, graphic
    ''' underneath across the width. Example: client area 1000x700, monitor 400x300 gives grid at
    ''' (400,0) sized 596x300 and graphic at (0,300) sized 996x320.
    ''' </summary>
    Public Sub DefaultWindowsLocation()
        frmGrid.MdiParent = Me
        frmGrid.Show()
        frmMonitor.MdiParent = Me
        frmMonitor.Show()
        frmGraphic.MdiParent = Me
        frmGraphic.Show()

        ' Restoring Normal state first makes the Location and size assignments below act on the
        ' visible bounds rather than on a maximized or minimized window.
        frmGrid.WindowState = FormWindowState.Normal
        frmMonitor.WindowState = FormWindowState.Normal
        frmGraphic.WindowState = FormWindowState.Normal

        ' DoEvents lets the state changes settle before frmMonitor's size is read.
        Application.DoEvents()
        frmMonitor.Location = New System.Drawing.Point(0, 0)
        ' The stored monitor size is applied only when both values are positive; otherwise the
        ' current size is kept.
        If frmMonitor.oWidth > 0 And frmMonitor.oHeight > 0 Then
            frmMonitor.Width = frmMonitor.oWidth
            frmMonitor.Height = frmMonitor.oHeight
        End If
        frmGrid.Location = New System.Drawing.Point(frmMonitor.Width, 0)
        frmGrid.Width = ClientSize.Width - frmMonitor.Width - 4
        frmGrid.Height = frmMonitor.Height
        frmGraphic.Location = New System.Drawing.Point(0, frmMonitor.Height)
        frmGraphic.Width = ClientSize.Width - 4
        frmGraphic.Height = ClientSize.Height - frmMonitor.Height - 80
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ShowRealTime()
    End Sub

    Private Sub ShowRealTime()
        RealTimeToolStripTextBox.Text = Format(Now, "yyyy/MM/dd HH:mm:ss")
    End Sub
    ''' <summary>
    ''' Resets the running statistics for a new session. Counters restart at 1 and each maximum is
    ''' seeded with AbsolutelyMin and each minimum with AbsolutelyMax, so the first reading replaces
    ''' both. Passing False leaves the display segments as they are.
    ''' </summary>
    Private Sub ClearMonitor(Optional ClearDisplay As Boolean = True)
        With frmMonitor
            If ClearDisplay Then
                .DisplayAllOnOff(False)
                Application.DoEvents()
            End If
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
        With frmMonitor.DataGridView1
            ' Only the Max, Min and Avg cells are blanked; the monitor's rows themselves are kept.
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).Cells("ColMax").Value = ""
                .Rows(i).Cells("ColMin").Value = ""
                .Rows(i).Cells("ColAvg").Value = ""
            Next
        End With
        RdgCount = 1
        DCount = 1
        QCount = 1
        ThetaCount = 1
        ZCount = 1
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
    End Sub

    ''' <summary>
    ''' Tries the ports in Ports in order: connects, waits 500 ms for the meter to send, and keeps
    ''' the first port whose bytes decode. Exit For skips the Disconnect, so that port stays open;
    ''' other ports are closed again. An exception on one port is printed and the scan moves on.
    ''' With Ports Nothing it returns without any message.
    ''' </summary>
    Private Sub ScanCom()
        Dim scanBytes() As Byte
        Dim TF As Boolean = False
        If IsNothing(Ports) = True Then Exit Sub
        For i As Integer = 0 To UBound(Ports)
            DUT.PortName = Ports(i)
            Try
                DUT.Connect()
                If DUT.IsConnected Then
                    Delay(500)
                    If DUT.ReadIncomBytes(scanBytes) And DUT.Decoding(scanBytes, 0) Then
                        TF = True
                        Exit For
                    End If
                    DUT.Disconnect()
                End If
            Catch ex As Exception
                Debug.Print(ex.ToString)
            End Try
        Next
        If TF = False Then
            MsgBox("No device detected.")
        End If
    End Sub

    ''' <summary>
    ''' If unsaved grid data exists the user may save it; answering No clears PromptSave so the
    ''' question is not repeated. In the Finally block, a failed connection calls the Stop handler
    ''' with a Nothing sender, which resets the buttons without setting PromptSave.
    ''' </summary>
    Private Sub RunToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles RunToolStripButton.Click, RunToolStripMenuItem.Click
        Try
            If PromptSave = True Then
                Dim t1 As String = "The grid's data will be cleared." & vbCrLf
                t1 = t1 & "Do you want to save it?"
                If MsgBox(t1, MsgBoxStyle.YesNo, "") = MsgBoxResult.Yes Then
                    SaveDataToolStripMenuItem_Click(Nothing, Nothing)
                Else
                    PromptSave = False
                End If
            End If
            RunToolStripButton.Enabled = False
            frmMonitor.cboStdUnit.Enabled = False
            ' The Trigger button is usable only in manual mode.
            frmMonitor.btnTrigger.Enabled = frmMonitor.radioManual.Checked

            If DUT.IsConnected = False Then
                If COMUse <> "Auto Scan" Then
                    DUT.PortName = COMUse
                    DUT.Connect()
                Else
                    ScanCom()
                End If
            End If

            If DUT.IsConnected Then
                frmMonitor.MdiParent = Me
                ' Each child is shown again if it was closed or hidden while idle.
                If My.Forms.m_frmMonitor Is Nothing Or frmMonitor.Visible = False Then frmMonitor.Show()
                frmGrid.MdiParent = Me
                If My.Forms.m_frmGrid Is Nothing Or frmGrid.Visible = False Then frmGrid.Show()
                frmGraphic.MdiParent = Me
                If My.Forms.m_frmGraphic Is Nothing Or frmGraphic.Visible = False Then frmGraphic.Show()
                PauseToolStripButton.Enabled = True
                PauseToolStripMenuItem.Enabled = True
                StopToolStripButton.Enabled = True
                StopToolStripMenuItem.Enabled = True
            Else
                Exit Sub
            End If

            Delay(200)
            ' After a Stop, TestStop is True and a new session begins with statistics, grid rows,
            ' counters and reading logs cleared; after a Pause it is False, so data carries on
            ' from where it stopped.
            If TestStop = True Then
                ClearMonitor(True)
                frmGrid.DataGridView1.Rows.Clear()
                TIndex = 0
                DPIndex = 0
                LogCurrentReading.Clear()
                LogLastReading.Clear()
            End If

            TestStop = False
            TestPause = False
            LastRecordTimer = 0

            ' The trigger-mode choice is locked while running; Pause and Stop unlock it.
            frmMonitor.radioTime.Enabled = False
            frmMonitor.radioManual.Enabled = False

            TimerRun.Enabled = True

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If DUT.IsConnected = False Then
                StopToolStripButton_Click(Nothing, Nothing)
            End If
        End Try
    End Sub

    Private Sub StopToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles StopToolStripButton.Click, StopToolStripMenuItem.Click
        ' TestStop is set first so the Test loop and the read loop in GetandDisplayData end; the
        ' 100 ms delay comes before the port is closed. PromptSave is set only for a real click
        ' (sender not Nothing) with at least one record.
        TestStop = True
        TimerRun.Enabled = False
        frmMonitor.cboStdUnit.Enabled = True
        Delay(100)
        DUT.Disconnect()
        RunToolStripButton.Enabled = True
        StopToolStripButton.Enabled = False
        StopToolStripMenuItem.Enabled = False

        frmMonitor.radioTime.Enabled = True
        frmMonitor.radioManual.Enabled = True
        frmMonitor.btnTrigger.Enabled = False

        If Not IsNothing(sender) And TIndex > 0 Then PromptSave = True
    End Sub

    Private Sub PauseToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PauseToolStripButton.Click, PauseToolStripMenuItem.Click
        ' Pause keeps the port open and all data; a later Run resumes without clearing because
        ' TestStop stays False.
        TestPause = True
        TimerRun.Enabled = False
        RunToolStripButton.Enabled = True
        PauseToolStripButton.Enabled = False
        PauseToolStripMenuItem.Enabled = False

        frmMonitor.radioTime.Enabled = True
        frmMonitor.radioManual.Enabled = True
        frmMonitor.btnTrigger.Enabled = False
    End Sub

    ''' <summary>
    ''' One polling pass. TestSingleBusy is True while it runs and is cleared in Finally, even after
    ''' an exception has been shown.
    ''' </summary>
    Private Sub TestSingleCycle()
        TestSingleBusy = True
        Dim delta As Long
        Dim sAutoTime As Long
        Try
            If DUT.IsConnected Then
                ' STimer marks the start of the pass; GetandDisplayData measures its read timeout
                ' from it.
                STimer = timeGetTime()
                '//Get and display data
                If timeGetTime - LastGetDataTimer >= 200 Then
                    GetandDisplayData()
                End If

                ' delta is in whole seconds and sAutoTime truncates DelayForTrigger from
                ' milliseconds, e.g. 2500 gives 2, so a record is due once 2 seconds have passed
                ' since the last one; any value under 1000 gives 0 and every fresh pass adds a
                ' record.
                delta = DateDiff(DateInterval.Second, AddOneRecordDatetime, Now)
                sAutoTime = Int(DelayForTrigger / 1000)

                ' In auto LCR mode the Max and Min boxes are unchecked, disabled and hidden;
                ' otherwise they come back checked. The Enabled tests make each switch happen only
                ' once per change of mode.
                If DUT.AutoLCR_Mode Then
                    If frmMonitor.chkShowMax.Enabled Or frmMonitor.chkShowMin.Enabled Then
                        frmMonitor.chkShowMax.Checked = False
                        frmMonitor.chkShowMin.Checked = False
                        frmMonitor.chkShowMax.Enabled = False
                        frmMonitor.chkShowMin.Enabled = False
                        frmMonitor.chkShowMax.Visible = False
                        frmMonitor.chkShowMin.Visible = False
                    End If
                Else
                    If (Not (frmMonitor.chkShowMax.Enabled And frmMonitor.chkShowMin.Enabled)) Then
                        frmMonitor.chkShowMax.Checked = True
                        frmMonitor.chkShowMin.Checked = True
                        frmMonitor.chkShowMax.Enabled = True
                        frmMonitor.chkShowMin.Enabled = True
                        frmMonitor.chkShowMax.Visible = True
                        frmMonitor.chkShowMin.Visible = True
                    End If
                End If
                If frmMonitor.radioTime.Checked And TestPause = False Then
                    ' Freshness here is measured against the current time, so records stop being
                    ' added when decoding has stalled for a second.
                    If delta >= sAutoTime And timeGetTime - LastDecodingTimer < 1000 Then
                        If DUT.Status_Sort = True Then
                            'SORTING
                            If TIndex = 0 And GridMode <> 1 Then
                                frmGrid.ShowGridHeader(1)
                                GridMode = 1
                                DPIndex = 0
                            End If
                            If GridMode = 1 Then
                                AddOneRecord_SortingMode(True)
                            End If
                        ElseIf DUT.Status_REL = True Or DUT.Status_RELRF = True Then
                            'REL
                            If TIndex = 0 And GridMode <> 2 Then
                                frmGrid.ShowGridHeader(2)
                                GridMode = 2
                                DPIndex = 0
                            End If
                            If GridMode = 2 Then
                                AddOneRecord_RelMode(True)
                            End If
                        Else
                            'Normal
                            If TIndex = 0 And GridMode <> 0 Then
                                frmGrid.ShowGridHeader(0)
                                GridMode = 0
                                DPIndex = 0
                            End If
                            If GridMode = 0 Then
                                AddOneRecord_NormalMode(True)
                            End If
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            TestSingleBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the TestSingleCycle pass in a loop until TestStop or TestPause is set, paced by
    ''' Delay with STimer. It touches form controls directly, so cross-thread call checking is
    ''' turned off first. Unlike TestSingleCycle it catches no exceptions.
    ''' </summary>
    Private Sub Test()
        CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Form.CheckForIllegalCrossThreadCalls = False
        Dim delta As Long
        Dim sAutoTime As Long
        If DUT.IsConnected Then
            Do Until TestStop Or TestPause
                STimer = timeGetTime()

                '//Get and display data
                If timeGetTime - LastGetDataTimer >= 200 Then
                    GetandDisplayData()
                End If

                delta = DateDiff(DateInterval.Second, AddOneRecordDatetime, Now)
                sAutoTime = Int(DelayForTrigger / 1000)

                If DUT.AutoLCR_Mode Then
                    If frmMonitor.chkShowMax.Enabled Or frmMonitor.chkShowMin.Enabled Then
                        frmMonitor.chkShowMax.Checked = False
                        frmMonitor.chkShowMin.Checked = False
                        frmMonitor.chkShowMax.Enabled = False
                        frmMonitor.chkShowMin.Enabled = False
                        frmMonitor.chkShowMax.Visible = False
                        frmMonitor.chkShowMin.Visible = False
                    End If
                Else
                    If (Not (frmMonitor.chkShowMax.Enabled And frmMonitor.chkShowMin.Enabled)) Then
                        frmMonitor.chkShowMax.Checked = True
                        frmMonitor.chkShowMin.Checked = True
                        frmMonitor.chkShowMax.Enabled = True
                        frmMonitor.chkShowMin.Enabled = True
                        frmMonitor.chkShowMax.Visible = True
                        frmMonitor.chkShowMin.Visible = True
                    End If
                End If
                If frmMonitor.radioTime.Checked And TestPause = False Then
                    If delta >= sAutoTime And timeGetTime - LastDecodingTimer < 1000 Then
                        If DUT.Status_Sort = True Then
                            'SORTING
                            If TIndex = 0 And GridMode <> 1 Then
                                frmGrid.ShowGridHeader(1)
                                GridMode = 1
                                DPIndex = 0
                            End If
                            If GridMode = 1 Then
                                AddOneRecord_SortingMode(True)
                            End If
                        ElseIf DUT.Status_REL = True Or DUT.Status_RELRF = True Then
                            'REL
                            If TIndex = 0 And GridMode <> 2 Then
                                frmGrid.ShowGridHeader(2)
                                GridMode = 2
                                DPIndex = 0
                            End If
                            If GridMode = 2 Then
                                AddOneRecord_RelMode(True)
                            End If
                        Else
                            'Normal
                            If TIndex = 0 And GridMode <> 0 Then
                                frmGrid.ShowGridHeader(0)
                                GridMode = 0
                                DPIndex = 0
                            End If
                            If GridMode = 0 Then
                                AddOneRecord_NormalMode(True)
                            End If
                        End If
                    End If
                End If
                Delay(250, STimer)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Collects meter bytes, starting with any leftover OverBytes, and reads chunks until at least
    ''' 17 bytes are held (last index 16), TimeOutTime has passed since STimer, or a stop or pause
    ''' is requested. It then decodes them, keeps the OCount trailing bytes the decoder did not use,
    ''' and refreshes the display. Example: 20 bytes with OCount 3 leave Inbytes(17) to Inbytes(19)
    ''' in OverBytes.
    ''' </summary>
    Public Sub GetandDisplayData()
        Dim ov1 As Integer
        Dim readDone As Boolean
        If DUT.IsConnected = False Then
            Exit Sub
        End If

        LastGetDataTimer = timeGetTime()

        ' inByteLastIndex follows the last index of Inbytes (UBound).
        Inbytes = Nothing
        inByteLastIndex = 0
        If Not IsNothing(OverBytes) Then
            ReDim Inbytes(UBound(OverBytes))
            OverBytes.CopyTo(Inbytes, 0)
            inByteLastIndex = UBound(Inbytes)
            OverBytes = Nothing
        End If

        Do
            ReadByteOK = DUT.ReadIncomBytes(TempByte)

            If ReadByteOK Then
                If IsNothing(Inbytes) Then
                    ' With Inbytes empty the chunk goes in at index 0; otherwise it is appended
                    ' after the current last index. Example: Inbytes 0..9 plus a 5-byte chunk
                    ' (UBound 4) grows to 0..14 with the copy starting at 10.
                    ReDim Preserve Inbytes(inByteLastIndex + UBound(TempByte))
                    TempByte.CopyTo(Inbytes, inByteLastIndex)
                Else
                    ReDim Preserve Inbytes(inByteLastIndex + 1 + UBound(TempByte))
                    TempByte.CopyTo(Inbytes, inByteLastIndex + 1)
                End If
                inByteLastIndex = UBound(Inbytes)
            End If
            ' STimer is set by the polling pass before this call, so the timeout covers the whole
            ' pass, not only this read loop.
            readDone = timeGetTime - STimer >= TimeOutTime Or inByteLastIndex >= 16 Or TestStop = True Or TestPause = True
            If Not readDone Then Delay(50)
        Loop While readDone = False

        ' Decoding happens only when bytes exist and the last read succeeded.
        If Not IsNothing(Inbytes) And ReadByteOK = True Then
            ' This stamp is what ManualAddRecord and the timed record check compare against 1000
            ' ms.
            LastDecodingTimer = timeGetTime()
            DUT.Decoding(Inbytes, OCount)

            ' OCount is set by Decoding to the number of unconsumed bytes at the end of Inbytes;
            ' they are copied out so the next call starts with them.
            If OCount > 0 Then
                ReDim OverBytes(OCount - 1)
                For ov1 = 0 To OCount - 1
                    OverBytes(ov1) = Inbytes(inByteLastIndex + 1 - OCount + ov1)
                Next
            Else
                OverBytes = Nothing
            End If

            ShowDisplay()
            frmMonitor.RefreshLED()
            Application.DoEvents()
        End If
    End Sub


End Class
