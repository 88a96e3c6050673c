' Mirrors the device state held in DUT onto the monitor window, and opens the child windows inside
' this MDI frame. ShowDisplay creates the two LED displays on first use, draws both contents, then
' turns each status and unit label on or off to match DUT's flags and unit strings. The primary
' and secondary halves follow one pattern: flags map straight to label visibility, and a unit
' string picks one unit label and sets its text. The window handlers attach a child form to this
' frame, show it and force it maximized, while the options form opens as a modal dialog.
Imports System.math

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every label and both LED drawings are read from DUT's current values, so DUT must be filled
    ''' in before this runs, and each call repaints from whatever DUT holds at that moment. It
    ''' writes frmMonitor's controls directly, so, like any WinForms control access, it belongs on
    ''' the UI thread.
    ''' </summary>
    Private Sub ShowDisplay()

        ' Each LED display is built only on the first call, sized from its picture box's client
        ' area at that moment. Later calls reuse it, so a picture box resized afterwards keeps the
        ' first size. The two constructors differ only in their picture box and last argument.
        If frmMonitor.PriLED Is Nothing Then
            frmMonitor.PriLED = New LedDisplay(frmMonitor.PicPrimary.ClientSize.Width, frmMonitor.PicPrimary.ClientSize.Height, OptDisplayBackgroundColor, 5)
        End If
        If frmMonitor.SecLED Is Nothing Then
            frmMonitor.SecLED = New LedDisplay(frmMonitor.PicSecndary.ClientSize.Width, frmMonitor.PicSecndary.ClientSize.Height, OptDisplayBackgroundColor, 4)
        End If

        ' Each display is drawn only from its own DUT contents, primary first, then secondary.
        Call frmMonitor.PriLED.DrawLedDisplay(DUT.Primary_Contents)

        Call frmMonitor.SecLED.DrawLedDisplay(DUT.Secondary_Contents)

        '---------------------------------------------------------------------------- 
        '--------------------- primary    status to show -----------------------
        frmMonitor.lblPri100Hz.Visible = DUT.Status_TestFreq_100Hz
        frmMonitor.lblPri120Hz.Visible = DUT.Status_TestFreq_120Hz
        frmMonitor.lblPri1KHz.Visible = DUT.Status_TestFreq_1KHz
        frmMonitor.lblPri10KHz.Visible = DUT.Status_TestFreq_10KHz
        frmMonitor.lblPri100KHz.Visible = DUT.Status_TestFreq_100KHz
        ' Auto shows when either auto flag is set. For example, AutoLCR False with AutoMode True
        ' still shows Auto, while the LCR label on the next line stays hidden.
        If DUT.Status_AutoLCR = True Or DUT.Status_AutoMode = True Then
            frmMonitor.lblPriAuto.Visible = True
        Else
            frmMonitor.lblPriAuto.Visible = False
        End If
        frmMonitor.lblPriLCR.Visible = DUT.Status_AutoLCR
        ' Delta shows for either relative flag, REL or RELRF.
        frmMonitor.lblPriDelta.Visible = DUT.Status_REL Or DUT.Status_RELRF
        ' Each of these six labels needs both its measurement flag and its circuit flag. With
        ' MMode_L and ModeSeries set, Ls shows while Lp, Cs, Cp, Rs and Rp stay hidden. VB's And
        ' evaluates both sides here, and with Boolean operands the result is the plain logical
        ' one.
        frmMonitor.lblPriLs.Visible = DUT.Status_MMode_L And DUT.Status_ModeSeries
        frmMonitor.lblPriLp.Visible = DUT.Status_MMode_L And DUT.Status_ModeParallel
        frmMonitor.lblPriCs.Visible = DUT.Status_MMode_C And DUT.Status_ModeSeries
        frmMonitor.lblPriCp.Visible = DUT.Status_MMode_C And DUT.Status_ModeParallel
        frmMonitor.lblPriRs.Visible = DUT.Status_MMode_R And DUT.Status_ModeSeries
        frmMonitor.lblPriRp.Visible = DUT.Status_MMode_R And DUT.Status_ModeParallel
        ' DCR depends on its own flag alone, whatever the series or parallel flags hold.
        frmMonitor.lblPriDCR.Visible = DUT.Status_MMode_DCR
        ' UCase makes the match ignore letter case. The cases must stay in upper case. "MH" and
        ' "MF" mean milli, while "MOHM" means mega. The labels are hidden first, so an unknown unit
        ' leaves none of them showing.
        frmMonitor.lblPriOHM.Visible = False
        frmMonitor.lblPriH.Visible = False
        frmMonitor.lblPriF.Visible = False
        Select Case UCase(DUT.Primary_Unit)
            Case "OHM"
                ' Each case rewrites the shared label's text, so moving from KOHM back to OHM
                ' restores " Ω". The leading space keeps one-letter units two characters wide,
                ' like "KΩ".
                frmMonitor.lblPriOHM.Text = " Ω"
                frmMonitor.lblPriOHM.Visible = True
                frmMonitor.lblPriH.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "KOHM"
                frmMonitor.lblPriOHM.Text = "KΩ"
                frmMonitor.lblPriOHM.Visible = True
                frmMonitor.lblPriH.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "MOHM"
                frmMonitor.lblPriOHM.Text = "MΩ"
                frmMonitor.lblPriOHM.Visible = True
                frmMonitor.lblPriH.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "UH"
                ' U stands for micro, shown as μ. Like the ohm cases, " H" is padded with a space
                ' to two characters.
                frmMonitor.lblPriH.Text = "μH"
                frmMonitor.lblPriH.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "MH"
                frmMonitor.lblPriH.Text = "mH"
                frmMonitor.lblPriH.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "H"
                frmMonitor.lblPriH.Text = " H"
                frmMonitor.lblPriH.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "KH"
                frmMonitor.lblPriH.Text = "KH"
                frmMonitor.lblPriH.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriF.Visible = False
            Case "PF"
                frmMonitor.lblPriF.Text = "pF"
                frmMonitor.lblPriF.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriH.Visible = False
            Case "NF"
                frmMonitor.lblPriF.Text = "nF"
                frmMonitor.lblPriF.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriH.Visible = False
            Case "UF"
                frmMonitor.lblPriF.Text = "μF"
                frmMonitor.lblPriF.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriH.Visible = False
            Case "MF"
                frmMonitor.lblPriF.Text = "mF"
                frmMonitor.lblPriF.Visible = True
                frmMonitor.lblPriOHM.Visible = False
                frmMonitor.lblPriH.Visible = False
        End Select
        '--------------------- primary --------------------
        '---------------------------------------------------------------------------- 
        '--------------------- secondary  status to show -------------------
        frmMonitor.lblSecSorting.Visible = DUT.Status_Sort
        ' Each tolerance label mirrors its own flag, so the code lets several of them, or none,
        ' show at once.
        frmMonitor.lblSecDot25Percent.Visible = DUT.Status_SortTol_Dot25
        frmMonitor.lblSecDot5Percent.Visible = DUT.Status_SortTol_Dot5
        frmMonitor.lblSec1Percent.Visible = DUT.Status_SortTol_1
        frmMonitor.lblSec2Percent.Visible = DUT.Status_SortTol_2
        frmMonitor.lblSec5Percent.Visible = DUT.Status_SortTol_5
        frmMonitor.lblSec10Percent.Visible = DUT.Status_SortTol_10
        frmMonitor.lblSec20Percent.Visible = DUT.Status_SortTol_20
        frmMonitor.lblSec80Percent.Visible = DUT.Status_SortTol_80
        frmMonitor.lblSecHold.Visible = DUT.Status_HOLD
        frmMonitor.lblSecCal.Visible = DUT.Status_CAL
        ' APO shows for L60, L30 and L5 and hides for H60. Any other value matches no case, which
        ' leaves the label as the previous call set it.
        Select Case DUT.Status_BatteryLife
            Case "H60"
                frmMonitor.lblSecAPO.Visible = False
            Case "L60", "L30", "L5"
                frmMonitor.lblSecAPO.Visible = True
        End Select
        ' The ESR and Rp labels each follow their own flag, independently of the D/Q/θ label
        ' below.
        frmMonitor.lblSecESR.Visible = DUT.Secondary_Mode_ESR
        frmMonitor.lblSecRP.Visible = DUT.Secondary_Mode_Rp
        ' D, Q and θ share one label, and the checks run in that order, so if D and Q are both set
        ' only D shows. The padding puts each symbol at the left, middle or right of a
        ' three-character field.
        If DUT.Secondary_Mode_D Then
            frmMonitor.lblSecDQ.Text = "D  "
            frmMonitor.lblSecDQ.Visible = True
        ElseIf DUT.Secondary_Mode_Q Then
            frmMonitor.lblSecDQ.Text = " Q "
            frmMonitor.lblSecDQ.Visible = True
        ElseIf DUT.Secondary_Mode_Theta Then
            frmMonitor.lblSecDQ.Text = "  θ"
            frmMonitor.lblSecDQ.Visible = True
        Else
            frmMonitor.lblSecDQ.Visible = False
        End If
        ' All secondary unit labels are hidden first, so an unknown unit leaves none of them
        ' showing.
        frmMonitor.lblSecOHM.Visible = False
        frmMonitor.lblSecH.Visible = False
        frmMonitor.lblSecF.Visible = False
        frmMonitor.lblSecDeg.Visible = False
        ' The secondary unit list matches the primary one and adds "%" and "DEG".
        Select Case UCase(DUT.Secondary_Unit)
            Case "OHM"
                frmMonitor.lblSecOHM.Text = " Ω"
                frmMonitor.lblSecOHM.Visible = True
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "KOHM"
                frmMonitor.lblSecOHM.Text = "KΩ"
                frmMonitor.lblSecOHM.Visible = True
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "MOHM"
                frmMonitor.lblSecOHM.Text = "MΩ"
                frmMonitor.lblSecOHM.Visible = True
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "UH"
                frmMonitor.lblSecH.Text = "μH"
                frmMonitor.lblSecH.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "MH"
                frmMonitor.lblSecH.Text = "mH"
                frmMonitor.lblSecH.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "H"
                frmMonitor.lblSecH.Text = " H"
                frmMonitor.lblSecH.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "KH"
                frmMonitor.lblSecH.Text = "KH"
                frmMonitor.lblSecH.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "PF"
                frmMonitor.lblSecF.Text = "pF"
                frmMonitor.lblSecF.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "NF"
                frmMonitor.lblSecF.Text = "nF"
                frmMonitor.lblSecF.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "UF"
                frmMonitor.lblSecF.Text = "μF"
                frmMonitor.lblSecF.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            Case "MF"
                frmMonitor.lblSecF.Text = "mF"
                frmMonitor.lblSecF.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            ' "%" reuses the henry label for its text. Every henry case writes its own text before
            ' showing it, so a later UH or H reading replaces the "%".
            Case "%"
                frmMonitor.lblSecH.Text = "%"
                frmMonitor.lblSecH.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecF.Visible = False
                frmMonitor.lblSecDeg.Visible = False
            ' DEG only shows lblSecDeg and leaves its text as it is, unlike every other case here,
            ' which sets the text first.
            Case "DEG"
                frmMonitor.lblSecDeg.Visible = True
                frmMonitor.lblSecOHM.Visible = False
                frmMonitor.lblSecH.Visible = False
                frmMonitor.lblSecF.Visible = False
        End Select
        '--------------------- secondary -----------------------
        '---------------------------------------------------------------------------- 
    End Sub

    Private Sub MDIMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub WMonitorToolStripMenuItem_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WMonitorToolStripMenuItem.CheckStateChanged

    End Sub

    ''' <summary>
    ''' One handler serves the toolbar button and both menu items, so all three open the monitor the
    ''' same way.
    ''' </summary>
    Private Sub MonitorToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorToolStripButton.Click, MonitorToolStripMenuItem.Click, WMonitorToolStripMenuItem.Click
        ' MdiParent is set before Show so the form opens inside this frame's client area instead
        ' of as a top-level window.
        frmMonitor.MdiParent = Me
        frmMonitor.Show()
        ' The form is set to Normal, DoEvents lets the pending messages be processed, and then it
        ' is set to Maximized. This makes the final assignment a real state change even when the
        ' child was already maximized, so it is laid out maximized again.
        frmMonitor.WindowState = FormWindowState.Normal
        System.Windows.Forms.Application.DoEvents()
        frmMonitor.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Same attach, show, Normal then Maximized sequence as the monitor handler, for the grid form
    ''' and its three triggers.
    ''' </summary>
    Private Sub GridToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridToolStripButton.Click, GridToolStripMenuItem.Click, WGridToolStripMenuItem.Click
        frmGrid.MdiParent = Me
        frmGrid.Show()
        frmGrid.WindowState = FormWindowState.Normal
        System.Windows.Forms.Application.DoEvents()
        frmGrid.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Same sequence again for the graphic form and its toolbar button and two menu items.
    ''' </summary>
    Private Sub GraphicToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphicToolStripButton.Click, GraphicToolStripMenuItem.Click, WGraphicToolStripMenuItem.Click
        frmGraphic.MdiParent = Me
        frmGraphic.Show()
        frmGraphic.WindowState = FormWindowState.Normal
        System.Windows.Forms.Application.DoEvents()
        frmGraphic.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The options form opens modally with no MdiParent, so it blocks input to this frame until it
    ''' closes, and its DialogResult is not read here.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        frmOption.ShowDialog()
    End Sub

End Class
