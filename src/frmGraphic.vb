''' <summary>
''' MDI child that shows the chart: MyChart draws the last ChartWidth of the readings (Trace3) with
''' the USL and LSL lines (Trace1, Trace2) into its bitmap, and the window paints that bitmap.
''' </summary>
Public Class frmGraphic
    ''' <summary>
    ''' The X span shown: seconds in time mode, records in index mode.
    ''' </summary>
    Public ChartWidth As Double

    Private Sub frmGraphic_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        MDIMain.WGraphicToolStripMenuItem.Checked = True
    End Sub
    Private Sub frmGraphic_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        MDIMain.WGraphicToolStripMenuItem.Checked = False
    End Sub
    Private Sub frmGraphic_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MDIMain.WGraphicToolStripMenuItem.Visible = False
    End Sub

    Private Sub frmGraphic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        MDIMain.WGraphicToolStripMenuItem.Visible = True
        ' The chart and its trace outlive this window, so a reopened window keeps the readings.
        If MyChart Is Nothing Then
            MyChart = New MyCanvasII(ClientSize.Width, ClientSize.Height, optColorBackground)
            MyChart.GridColor_Main = optColorGridLine
            MyChart.GridColor_sub = optColorGridLine
            MyChart.Trace1Color = optColorSLLine
            MyChart.Trace2Color = optColorSLLine
            MyChart.Trace3Color = optColorReadingLine
            MyChart.TextColor = optColorText
        End If
        BackColor = optColorBackground
        If optXScaleMode = MyCanvasII.ScaleMode.Datetime Then
            ChartWidth = (optXScaleMin * 60) + optXScaleSec
        Else
            ChartWidth = optXScaleRecords
        End If
        MyChart.Resize(ClientSize.Width, ClientSize.Height)
    End Sub

    ''' <summary>
    ''' Redraws the chart into MyChart.Mybmp and repaints the window.
    ''' </summary>
    Public Sub RefreshMychart()
        ' frmMonitor's limit boxes change before the chart exists.
        If MyChart Is Nothing Then Exit Sub
        DrawChart()
        Invalidate()
    End Sub

    Private Sub DrawChart()
        Dim yMin As Double = Math.Min(DUTLSLValue, DUTUSLValue)
        Dim yMax As Double = Math.Max(DUTLSLValue, DUTUSLValue)
        With MyChart
            .XScaleMode = optXScaleMode
            .LabelTimeOffset = TStartDateTime
            .YUnit = DUTStdValue.ReadingUnit
            ' The last ChartWidth of the trace: 0 to ChartWidth until the trace passes it.
            If TTimeSpan > ChartWidth Then
                .Grid_X_Start = TTimeSpan - ChartWidth
            Else
                .Grid_X_Start = 0
            End If
            .Grid_X_Stop = .Grid_X_Start + ChartWidth
            If optYScaleAuto Then
                If .Trace3 IsNot Nothing Then
                    For Each p As CPoint In .Trace3
                        If p.x >= .Grid_X_Start And p.x <= .Grid_X_Stop Then
                            If p.y < yMin Then yMin = p.y
                            If p.y > yMax Then yMax = p.y
                        End If
                    Next
                End If
                ' DrawGrid never ends on an empty range.
                If yMin = yMax Then yMax = yMin + 1
                .Grid_Y_Start = yMin
                .Grid_Y_Stop = yMax
            Else
                .Grid_Y_Start = optYScaleStart
                .Grid_Y_Stop = optYScaleStop
            End If
            ' The margins are in chart units: these leave about 70, 20, 30 and 30 pixels around the
            ' grid for the labels.
            Dim xPerPix As Double = (.Grid_X_Stop - .Grid_X_Start) / Math.Max(.Width - 90, 1)
            Dim yPerPix As Double = (.Grid_Y_Stop - .Grid_Y_Start) / Math.Max(.Height - 60, 1)
            .Margin_Left = 70 * xPerPix
            .Margin_Right = 20 * xPerPix
            .Margin_Top = 30 * yPerPix
            .Margin_Bottom = 30 * yPerPix
            .Trace1 = {New CPoint With {.x = MyChart.Grid_X_Start, .y = DUTUSLValue}, New CPoint With {.x = MyChart.Grid_X_Stop, .y = DUTUSLValue}}
            .Trace2 = {New CPoint With {.x = MyChart.Grid_X_Start, .y = DUTLSLValue}, New CPoint With {.x = MyChart.Grid_X_Stop, .y = DUTLSLValue}}
            .MyGraphic.Clear(.BackColor)
            .DrawGrid()
        End With
    End Sub

    Private Sub frmGraphic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If MyChart Is Nothing Then Exit Sub
        ' Drawn again here, so colours and scales set by the Options dialog show at once.
        DrawChart()
        e.Graphics.DrawImage(MyChart.Mybmp, 0, 0)
    End Sub

    Private Sub frmGraphic_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A reopened window resizes in InitializeComponent, before Load sets ChartWidth.
        If MyChart Is Nothing Or Not IsHandleCreated Then Exit Sub
        MyChart.Resize(ClientSize.Width, ClientSize.Height)
        RefreshMychart()
    End Sub
End Class
