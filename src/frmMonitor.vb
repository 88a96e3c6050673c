''' <summary>
''' A monitor child window of the MDI main form that shows two LED-style readouts, a five-row
''' results grid, and inputs for the standard value, tolerance limits, trigger mode and COM port.
''' Load restores the inputs from My.Settings and FormClosing writes them back, while several
''' handlers write module-level state such as DUTStdValue, the limit percents and values,
''' DelayForTrigger and COMUse. Changes to the standard or limits recompute the limit text boxes,
''' and each change ends in frmGraphic.RefreshMychart. Resize rescales everything against
''' frmMonitorLayout using the size captured in Shown. It then rebuilds both LedDisplay objects and
''' redraws their last text.
''' </summary>
Public Class frmMonitor
    ''' <summary>
    ''' Renders PicPrimary's digits into a bitmap that the Paint handler copies. Load and every
    ''' scaling Resize replace this object, so other code should read it through this field rather
    ''' than keep its own reference.
    ''' </summary>
    Public PriLED As LedDisplay
    Public SecLED As LedDisplay
    ''' <summary>
    ''' The form size captured in Shown. It is the base that the scale factors divide by.
    ''' </summary>
    Public oWidth As Double
    Public oHeight As Double
    ''' <summary>
    ''' The ratio of the current size to the Shown size. For example, a form shown 800 wide and
    ''' dragged to 1200 gets WFactor 1.5.
    ''' </summary>
    Public WFactor As Double
    Public HFactor As Double
    ' Mono draws no cell text in rows less than 18 px high with its default font.
    Dim DefaultRowHeight As Integer = 18
    ''' <summary>
    ''' Keeps the main menu's check mark in step with whether this child is the active one.
    ''' </summary>
    Private Sub frmMonitor_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        MDIMain.WMonitorToolStripMenuItem.Checked = True
    End Sub

    Private Sub frmMonitor_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        MDIMain.WMonitorToolStripMenuItem.Checked = False
    End Sub
    Private Sub frmMonitor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Undoes the Visible = True that Load sets, so the menu entry exists only while the window
        ' is open.
        MDIMain.WMonitorToolStripMenuItem.Visible = False

    End Sub
    ''' <summary>
    ''' Errors are only shown in a box. e.Cancel is not set, so the form still closes and any keys
    ''' after the failing one go unsaved.
    ''' </summary>
    Private Sub frmMonitor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            My.Settings("ComponentUSLPercent") = cboUSL.Text
            My.Settings("ComponentLSLPercent") = cboLSL.Text
            My.Settings("ComponentSTDValue") = txtSTD.Text
            My.Settings("DelayForTriggerMin") = nupdnMinute.Value
            My.Settings("DelayForTriggerSec") = nupdnSecond.Value
            My.Settings("TimerTrigger") = radioTime.Checked
            My.Settings("ManualTrigger") = radioManual.Checked
            My.Settings("DutStdUnit") = cboStdUnit.Text
            My.Settings("MonitorMax") = chkShowMax.Checked
            My.Settings("MonitorMin") = chkShowMin.Checked

            ' Visibility is saved separately so that Load can restore it and derive Enabled from
            ' it.
            My.Settings.MonitorMaxVisible = chkShowMax.Visible
            My.Settings.MonitorMinVisible = chkShowMin.Visible

        Catch ex As Exception


            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub frmMonitor_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub
    ''' <summary>
    ''' The order matters. SetMonitorColor runs first and SetDisplayColor then overrides Panel1's
    ''' colors. SetDisplayColor runs while PriLED is still Nothing, so the LED colors are set by
    ''' hand after the LEDs are built. DisplayAllOnOff then lights every segment.
    ''' </summary>
    Private Sub frmMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Percent() As String = {"0.25", "0.5", "1", "2", "3", "5", "10", "20", "80"}
        Me.MdiParent = MDIMain
        MDIMain.WMonitorToolStripMenuItem.Visible = True

        SetMonitorColor()
        cboStdUnit.Items.Clear()
        cboStdUnit.Items.Add("OHM")
        cboStdUnit.Items.Add("KOHM")
        cboStdUnit.Items.Add("MOHM")
        cboStdUnit.Items.Add("uH")
        cboStdUnit.Items.Add("mH")
        cboStdUnit.Items.Add("H")
        cboStdUnit.Items.Add("KH")
        cboStdUnit.Items.Add("pF")
        cboStdUnit.Items.Add("nF")
        cboStdUnit.Items.Add("uF")
        cboStdUnit.Items.Add("mF")

        cboStdUnit.Text = My.Settings("DutStdUnit")
        chkShowMax.Checked = My.Settings("MonitorMax")
        chkShowMin.Checked = My.Settings("MonitorMin")


        chkShowMax.Visible = My.Settings.MonitorMaxVisible
        chkShowMin.Visible = My.Settings.MonitorMinVisible


        ' A checkbox hidden by the saved setting is also disabled, so it cannot change its
        ' column's visibility.
        chkShowMax.Enabled = chkShowMax.Visible
        chkShowMin.Enabled = chkShowMin.Visible

        SetDisplayColor()

        ' This touches only the Panel1 labels, so it is safe to run before the LED objects exist.
        DisplayStatusON(True)
        PriLED = New LedDisplay(PicPrimary.ClientSize.Width, PicPrimary.ClientSize.Height, OptDisplayBackgroundColor, 5)
        SecLED = New LedDisplay(PicSecndary.ClientSize.Width, PicSecndary.ClientSize.Height, OptDisplayBackgroundColor, 4)
        PriLED.LedColor = OptDisplayForceColor
        PriLED.iBackcolor = OptDisplayBackgroundColor
        SecLED.LedColor = OptDisplayForceColor
        SecLED.iBackcolor = OptDisplayBackgroundColor
        DisplayAllOnOff(True)
        ' Each assignment raises ValueChanged, and that handler recomputes DelayForTrigger from
        ' the restored minute and second.
        nupdnMinute.Value = My.Settings("DelayForTriggerMin")
        nupdnSecond.Value = My.Settings("DelayForTriggerSec")

        radioTime.Checked = My.Settings("TimerTrigger")
        radioManual.Checked = My.Settings("ManualTrigger")

        cboUSL.Items.Clear()
        cboLSL.Items.Clear()

        ' Choose is 1-based, so the loop runs from 1 to Length. For i = 3 it returns "1", which
        ' adds "+1" to USL and "-1" to LSL.
        For i As Integer = 1 To Percent.Length
            Dim strInt As String = Choose(i, Percent)
            cboUSL.Items.Add("+" & strInt)
            cboLSL.Items.Add("-" & strInt)
        Next
        cboComPort.Items.Clear()
        cboComPort.Items.Add("Auto Scan")
        If Not IsNothing(Ports) Then
            For i As Integer = 0 To UBound(Ports)
                cboComPort.Items.Add(Ports(i))
            Next
        End If
        ' If the saved port is not in the list, SelectedIndex stays -1, so the first item, "Auto
        ' Scan", is selected instead.
        cboComPort.Text = COMUse
        If cboComPort.SelectedIndex = -1 And cboComPort.Items.Count >= 1 Then
            cboComPort.Text = cboComPort.Items(0)
        End If
        ' A text that matches an item fires SelectedIndexChanged and stores the percent. This
        ' happens before txtSTD is restored, so the TextChanged that txtSTD raises then recomputes
        ' both limits from these percents.
        cboUSL.Text = My.Settings("ComponentUSLPercent")
        cboLSL.Text = My.Settings("ComponentLSLPercent")
        txtSTD.Text = My.Settings("ComponentSTDValue")
        btnTrigger.Enabled = radioManual.Checked
        ' Five rows are created so the MRow indices used below can address them.
        DataGridView1.RowCount = 5
        DataGridView1.ColumnHeadersHeight = DefaultRowHeight
        For k As Integer = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows(k).Height = DefaultRowHeight
        Next
        With DataGridView1
            .Rows(MRowReading).Cells("ColRowName").Value = " Reading"
            .Rows(MRowQ).Cells("ColRowName").Value = " Q Value"
            .Rows(MRowD).Cells("ColRowName").Value = " D Value"
            .Rows(MRowTheta).Cells("ColRowName").Value = "θ Value"
            .Rows(MRowZ).Cells("ColRowName").Value = " Z Value"
        End With
    End Sub

    ''' <summary>
    ''' Only copies the cached bitmap. New digits appear after DrawLedDisplay followed by
    ''' Invalidate, which is what RefreshLED does.
    ''' </summary>
    Private Sub PicPrimary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicPrimary.Paint
        e.Graphics.DrawImage(PriLED.Mybmp, 0, 0)
    End Sub

    Private Sub PicSecndary_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicSecndary.Paint
        e.Graphics.DrawImage(SecLED.Mybmp, 0, 0)
    End Sub


    Sub DisplayStatusON(ByVal OnOff As Boolean)
        '顯示開--所有字眼之顯示狀態
        For Each ctrl As Control In Panel1.Controls
            ' Matches the first six characters of the name, ignoring case. Other controls in
            ' Panel1 keep their visibility.
            If LCase(Mid(ctrl.Name, 1, 6)) = "lblpri" Or LCase(Mid(ctrl.Name, 1, 6)) = "lblsec" Then
                ctrl.Visible = OnOff
            End If

        Next
    End Sub
    Sub DisplayAllOnOff(ByVal OnOff As Boolean)
        If OnOff Then
            ' An all-eights pattern lights every segment, and the empty string in the Else branch
            ' blanks them.
            PriLED.DrawLedDisplay("1.8.8.8.8")
            SecLED.DrawLedDisplay("8.8.8.8")
            RefreshLED()
            DisplayStatusON(True)
        Else
            PriLED.DrawLedDisplay("")
            SecLED.DrawLedDisplay("")
            RefreshLED()
            DisplayStatusON(False)
        End If
    End Sub
    Sub RefreshLED()
        PicPrimary.Invalidate()
        PicSecndary.Invalidate()
    End Sub
    ''' <summary>
    ''' Scales every control from frmMonitorLayout, looked up by the same Name in the matching
    ''' container, so each child here needs a same-named twin there. oWidth and oHeight stay 0 until
    ''' Shown, so resizes during load are skipped by the over-100 check.
    ''' </summary>
    Private Sub frmMonitor_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If oWidth > 100 And oHeight > 100 Then

            ' Only growth beyond the Shown size rescales. For 800x600 resized to 1000x600, WFactor
            ' is 1.25 and HFactor is 1, and fonts scale by the smaller of the two, 1.
            If Me.Width >= oWidth And Me.Height >= oHeight Then
                WFactor = Me.Width / oWidth
                HFactor = Me.Height / oHeight

                GroupBox1.Width = frmMonitorLayout.GroupBox1.Width * WFactor
                GroupBox1.Height = frmMonitorLayout.GroupBox1.Height * HFactor

                ' The X position scales, but Y is pinned at -3 for both group boxes.
                GroupBox1.Location = New Point(frmMonitorLayout.GroupBox1.Location.X * WFactor, -3)
                For Each ctrl As Control In GroupBox1.Controls
                    With frmMonitorLayout.GroupBox1
                        ctrl.Width = .Controls(ctrl.Name).Width * WFactor
                        ctrl.Height = .Controls(ctrl.Name).Height * HFactor
                        ctrl.Location = New Point(.Controls(ctrl.Name).Location.X * WFactor, .Controls(ctrl.Name).Location.Y * HFactor)
                        ' The font is rebuilt from the twin's size each time, so repeated resizes
                        ' do not compound. Math.Min keeps text within the direction that grew
                        ' least.
                        ctrl.Font = New Font(.Controls(ctrl.Name).Font.Name, .Controls(ctrl.Name).Font.Size * Math.Min(WFactor, HFactor))

                    End With
                Next


                GroupBox2.Width = frmMonitorLayout.GroupBox2.Width * WFactor
                GroupBox2.Height = frmMonitorLayout.GroupBox2.Height * HFactor
                GroupBox2.Location = New Point(frmMonitorLayout.GroupBox2.Location.X * WFactor, -3)
                For Each ctrl2 As Control In GroupBox2.Controls
                    With frmMonitorLayout.GroupBox2
                        ctrl2.Width = .Controls(ctrl2.Name).Width * WFactor
                        ctrl2.Height = .Controls(ctrl2.Name).Height * HFactor
                        ctrl2.Location = New Point(.Controls(ctrl2.Name).Location.X * WFactor, .Controls(ctrl2.Name).Location.Y * HFactor)
                        ctrl2.Font = New Font(.Controls(ctrl2.Name).Font.Name, .Controls(ctrl2.Name).Font.Size * Math.Min(WFactor, HFactor))
                        If TypeOf (ctrl2) Is DataGridView Then
                            With CType(ctrl2, DataGridView)
                                ' DefaultRowHeight is scaled here instead of the grid's current
                                ' heights, so repeated resizes don't compound.
                                .ColumnHeadersHeight = DefaultRowHeight * HFactor
                                For k As Integer = 0 To .Rows.Count - 1
                                    .Rows(k).Height = DefaultRowHeight * HFactor
                                Next
                            End With
                        End If
                    End With
                Next

                Panel1.Width = frmMonitorLayout.Panel1.Width * WFactor
                Panel1.Height = frmMonitorLayout.Panel1.Height * HFactor
                Panel1.Location = New Point(frmMonitorLayout.Panel1.Location.X * WFactor, frmMonitorLayout.Panel1.Location.Y * HFactor)
                For Each ctrl3 As Control In Panel1.Controls
                    With frmMonitorLayout.Panel1
                        ctrl3.Width = .Controls(ctrl3.Name).Width * WFactor
                        ctrl3.Height = .Controls(ctrl3.Name).Height * HFactor
                        ctrl3.Location = New Point(.Controls(ctrl3.Name).Location.X * WFactor, .Controls(ctrl3.Name).Location.Y * HFactor)
                        ctrl3.Font = New Font(.Controls(ctrl3.Name).Font.Name, .Controls(ctrl3.Name).Font.Size * Math.Min(WFactor, HFactor))
                    End With
                Next
                ' The last texts are saved before the LED objects are replaced. The new bitmaps
                ' match the rescaled picture boxes but must show the same reading.
                Dim PriStr As String = PriLED.LastText
                Dim SecStr As String = SecLED.LastText
                PriLED = New LedDisplay(PicPrimary.ClientSize.Width, PicPrimary.ClientSize.Height, OptDisplayBackgroundColor, 5)
                SecLED = New LedDisplay(PicSecndary.ClientSize.Width, PicSecndary.ClientSize.Height, OptDisplayBackgroundColor, 4)
                PriLED.LedColor = OptDisplayForceColor
                PriLED.iBackcolor = OptDisplayBackgroundColor
                SecLED.LedColor = OptDisplayForceColor
                SecLED.iBackcolor = OptDisplayBackgroundColor
                PriLED.DrawLedDisplay(PriStr)
                SecLED.DrawLedDisplay(SecStr)
                PicPrimary.Invalidate()
                PicSecndary.Invalidate()

            End If
            ' Runs even when the form is smaller than its Shown size and the layout was left
            ' unchanged.
            RefreshLED()
        End If
    End Sub


    Private Sub radioManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioManual.CheckedChanged
        btnTrigger.Enabled = radioManual.Checked
    End Sub
    Private Sub cboUSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSL.Click

    End Sub
    Private Sub cboUSL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSL.SelectedIndexChanged
        ' The index is -1 when the typed text matches no item, and then nothing is recomputed.
        If cboUSL.SelectedIndex = -1 Then
            Exit Sub
        End If
        Try

            ' "+5" becomes 5. With a standard reading of 100, the USL is 100 × 1.05 = 105.
            DUTUSLPercent = Double.Parse(Replace(cboUSL.Text, "+", ""), System.Globalization.NumberStyles.Any)

            DUTUSLValue = DUTStdValue.ReadingValue * (1.0 + DUTUSLPercent * 0.01)
            txtUSL.Text = Format(DUTUSLValue, FormatStyleValue)
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub

    Private Sub cboLSL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLSL.SelectedIndexChanged
        If cboLSL.SelectedIndex = -1 Then
            Exit Sub
        End If
        Try

            ' Items here start with "-", which NumberStyles.Any parses as a sign. "-5" gives -5,
            ' so with a standard of 100 the LSL is 95.
            DUTLSLPercent = Double.Parse(Replace(cboLSL.Text, "+", ""), System.Globalization.NumberStyles.Any)
            DUTLSLValue = DUTStdValue.ReadingValue * (1.0 + DUTLSLPercent * 0.01)
            txtLSL.Text = Format(DUTLSLValue, FormatStyleValue)
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds DUTStdValue from the text and unit, then applies the stored percents to both
    ''' limits. Exceptions are swallowed, so a half-typed value raises no box and leaves the limits
    ''' as they were.
    ''' </summary>
    Private Sub CalSLValue()
        Try

            DUTStdValue.SetValue("", txtSTD.Text, cboStdUnit.Text, "", "", "", "")

            DUTUSLValue = DUTStdValue.ReadingValue * (1.0 + DUTUSLPercent * 0.01)
            DUTLSLValue = DUTStdValue.ReadingValue * (1.0 + DUTLSLPercent * 0.01)
            txtUSL.Text = Format(DUTUSLValue, FormatStyleValue)
            txtLSL.Text = Format(DUTLSLValue, FormatStyleValue)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtSTD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSTD.TextChanged
        Try

            ' Chart errors are swallowed here as well.
            CalSLValue()
            frmGraphic.RefreshMychart()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub nupdnMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMinute.ValueChanged
        ' The delay is in milliseconds. 2 minutes 30 seconds gives (120 + 30) × 1000 = 150000.
        DelayForTrigger = (nupdnMinute.Value * 60 + nupdnSecond.Value) * 1000

    End Sub
    Private Sub nupdnSecond_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSecond.ValueChanged
        DelayForTrigger = (nupdnMinute.Value * 60 + nupdnSecond.Value) * 1000

    End Sub
    Private Sub cboComPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboComPort.SelectedIndexChanged
        ' Unlike the other settings, which are saved in FormClosing, the port is written to
        ' My.Settings as soon as it is picked.
        COMUse = cboComPort.SelectedItem
        My.Settings("DELCRCOMName") = COMUse
    End Sub

    Private Sub btnTrigger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrigger.Click
        ' Enabled only while radioManual is checked; see radioManual_CheckedChanged.
        MDIMain.ManualAddRecord()

    End Sub
    Private Sub txtUSL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUSL.TextChanged

        ' CalSLValue writes both limit boxes, so a single change to the standard can redraw the
        ' chart several times.
        frmGraphic.RefreshMychart()

    End Sub
    Private Sub txtLSL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLSL.TextChanged

        frmGraphic.RefreshMychart()

    End Sub
    ''' <summary>
    ''' Public, so it can be called again after the display colors change. Panel1's labels take the
    ''' display colors.
    ''' </summary>
    Public Sub SetDisplayColor()
        For Each c As Control In Panel1.Controls
            c.ForeColor = OptDisplayForceColor
            c.BackColor = OptDisplayBackgroundColor
        Next
        Panel1.ForeColor = OptDisplayForceColor
        Panel1.BackColor = OptDisplayBackgroundColor
        ' Guards the call made from Load before the LED objects exist. Redrawing LastText applies
        ' the new colors without losing the reading.
        If Not IsNothing(PriLED) And Not IsNothing(SecLED) Then
            PriLED.LedColor = OptDisplayForceColor
            PriLED.iBackcolor = OptDisplayBackgroundColor
            SecLED.LedColor = OptDisplayForceColor
            SecLED.iBackcolor = OptDisplayBackgroundColor
            PriLED.DrawLedDisplay(PriLED.LastText)
            SecLED.DrawLedDisplay(SecLED.LastText)
            PicPrimary.Invalidate()
            PicSecndary.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Recolors top-level controls, and the children of any control whose name starts with "Group".
    ''' Editable inputs among those children get the separate text background.
    ''' </summary>
    Public Sub SetMonitorColor()
        Me.BackColor = optColorMonitorBack
        For Each ctrl As Control In Me.Controls
            ctrl.BackColor = optColorMonitorBack
            ctrl.ForeColor = optColorMonitorFore
            If (ctrl.Name Like "Group*") Then
                For Each child As Control In ctrl.Controls

                    If TypeOf (child) Is ComboBox Or TypeOf (child) Is TextBox Or TypeOf (child) Is NumericUpDown Then
                        child.BackColor = optColorMonitorTextBack
                    Else
                        child.BackColor = optColorMonitorBack
                    End If
                    child.ForeColor = optColorMonitorFore
                Next
            End If
            ' Header colors take effect only with EnableHeadersVisualStyles off. The selection
            ' colors equal the normal ones, so selected cells look unselected.
            DataGridView1.EnableHeadersVisualStyles = False
            DataGridView1.BackgroundColor = optColorMonitorBack
            DataGridView1.GridColor = optColorMonitorFore
            DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = optColorMonitorFore
            DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = optColorMonitorBack
            DataGridView1.DefaultCellStyle.ForeColor = optColorMonitorFore
            DataGridView1.DefaultCellStyle.BackColor = optColorMonitorBack
            DataGridView1.DefaultCellStyle.SelectionForeColor = optColorMonitorFore
            DataGridView1.DefaultCellStyle.SelectionBackColor = optColorMonitorBack
        Next
    End Sub
    Private Sub frmMonitor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Captures the laid-out size as the baseline that Resize scales against, and moves oWidth
        ' past the over-100 guard.
        oWidth = Me.Width
        oHeight = Me.Height
    End Sub

    Public Sub SetMonitorFieldVisible()

    End Sub

    Private Sub chkShowMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowMax.CheckedChanged
        ' The column is named ColMax, so the grid's designer must keep that name.
        DataGridView1.Columns("ColMax").Visible = chkShowMax.Checked
        ' Mono fills the columns' widths again only on a layout.
        DataGridView1.PerformLayout()
    End Sub

    Private Sub chkShowMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowMin.CheckedChanged
        ' Same pattern as the Max box, for the ColMin column.
        DataGridView1.Columns("ColMin").Visible = chkShowMin.Checked
        DataGridView1.PerformLayout()
    End Sub

    Private Sub cboStdUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStdUnit.SelectedIndexChanged
        ' Recomputes the limits for the new unit first. Each stored point's y is then derived from
        ' its real value, so switching units cannot compound. With ReadingMultiple 1000, for
        ' example, a real value of 4700 plots as 4.7.
        CalSLValue()
        If MyChart.Trace3 IsNot Nothing Then
            For i As Long = 0 To MyChart.Trace3.GetUpperBound(0)
                MyChart.Trace3(i).y = MyChart.Trace3(i).y_RealValue / DUTStdValue.ReadingMultiple
            Next
        End If
        frmGraphic.RefreshMychart()
    End Sub

    Private Sub lblReadingUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReadingUnit.Click

    End Sub
End Class
