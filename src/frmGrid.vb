''' <summary>
''' A child window of MDIMain that lists readings in DataGridView1 using one of three column layouts
''' chosen by a mode number (0, 1 or 2). frmGrid_Shown records the window's starting width and
''' builds layout 0. ShowGridHeader rebuilds the columns for a mode, applies colors and per-field
''' visibility from the opt settings, and stores the mode in GMode. frmGrid_Resize turns the current
''' width into the scale factor wFactor and reapplies widths through SetColWidth for GMode, so the
''' columns widen with the window. The load, activate, deactivate and close handlers keep the WGrid
''' menu item's visibility and check mark in step with this window.
''' </summary>
Public Class frmGrid
    ''' <summary>
    ''' Width at first show, raised to at least 320, used as the baseline for scaling. It stays 0
    ''' until Shown runs, so any earlier resize fails the width test and keeps wFactor at 1.
    ''' </summary>
    Private oFrmWidth As Double
    ''' <summary>
    ''' Multiplier applied to every base column width; 1 means the base widths.
    ''' </summary>
    Private wFactor As Double = 1
    ''' <summary>
    ''' Layout most recently built, so Resize can reapply that layout's widths.
    ''' </summary>
    Private GMode As Integer

    Private Sub frmGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The check mark is on only while this window is the active child.
        MDIMain.WGridToolStripMenuItem.Checked = True
    End Sub
    Private Sub frmGrid_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        MDIMain.WGridToolStripMenuItem.Checked = False
    End Sub
    Private Sub frmGrid_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hidden on close; Load makes it visible again when a new instance opens.
        MDIMain.WGridToolStripMenuItem.Visible = False
    End Sub

    Private Sub frmGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        MDIMain.WGridToolStripMenuItem.Visible = True
    End Sub

    Public Sub ShowGridHeader(Optional ByVal Mode As Integer = 0)
        Try
            ' GridHeaderMode takes the requested mode before the rebuild, while GMode is set only
            ' after it.
            GridHeaderMode = Mode
            ' Mono adds no new row again after the columns are cleared while the current cell is
            ' on it.
            DataGridView1.CurrentCell = Nothing
            DataGridView1.Columns.Clear()
            ' A factor below 1 is raised to 1 here, and the SetColWidth call at the end then uses
            ' it. Resize itself can still compute a smaller factor.
            If wFactor < 1 Then wFactor = 1
            ' A mode outside 0–2 matches no case, so the grid is left with no columns.
            Select Case Mode
                Case 0
                    With DataGridView1
                        ' Setting ColumnCount creates plain text columns. SetColWidth and
                        ' SetFieldVisible find these columns by the names set here, so a rename
                        ' must be made in all three places.
                        .ColumnCount = 13
                        .Columns(0).Name = "Index"
                        .Columns(1).Name = "Date"
                        .Columns(2).Name = "Time"
                        .Columns(3).Name = "Mode"
                        .Columns(4).Name = "Freq"
                        .Columns(5).Name = "Reading"
                        .Columns(6).Name = "Unit"
                        .Columns(7).Name = "Theta Value"
                        .Columns(7).HeaderText = "Theta Value"
                        .Columns(8).Name = "Q Value"
                        .Columns(9).Name = "D Value"
                        .Columns(10).Name = "Z Value"
                        .Columns(11).Name = "USL"
                        .Columns(12).Name = "LSL"
                        ' Width is an Integer, so the product is rounded. For example, wFactor
                        ' 1.25 gives Index 50 and Time 68.75, which becomes 69.
                        .Columns("Index").Width = wFactor * 40
                        .Columns("Date").Width = wFactor * 70
                        .Columns("Time").Width = wFactor * 55
                        .Columns("Mode").Width = wFactor * 40
                        .Columns("Freq").Width = wFactor * 60
                        .Columns("Reading").Width = wFactor * 60
                        .Columns("Unit").Width = wFactor * 35
                        .Columns("Theta Value").Width = wFactor * 60
                        .Columns("Q Value").Width = wFactor * 60
                        .Columns("D Value").Width = wFactor * 60
                        .Columns("Z Value").Width = wFactor * 60
                        .Columns("USL").Width = wFactor * 60
                        .Columns("LSL").Width = wFactor * 60
                    End With
                Case 1
                    With Me.DataGridView1
                        ' Layouts 1 and 2 both have 9 columns, the smallest count that Resize
                        ' requires before it rescales.
                        .ColumnCount = 9
                        .Columns(0).Name = "Index"
                        .Columns(1).Name = "Date"
                        .Columns(2).Name = "Time"
                        .Columns(3).Name = "Mode"
                        .Columns(4).Name = "Freq"
                        .Columns(5).Name = "Tol"
                        .Columns(6).Name = "Reading"
                        .Columns(7).Name = "Unit"
                        .Columns(8).Name = "NG/Pass"
                        .Columns("Index").Width = wFactor * 50
                        .Columns("Date").Width = wFactor * 70
                        .Columns("Time").Width = wFactor * 70
                        .Columns("Mode").Width = wFactor * 50
                        .Columns("Tol").Width = wFactor * 60
                        .Columns("Freq").Width = wFactor * 70
                        .Columns("Reading").Width = wFactor * 70
                        .Columns("Unit").Width = wFactor * 50
                        .Columns("NG/Pass").Width = wFactor * 60
                    End With
                Case 2
                    With Me.DataGridView1
                        .ColumnCount = 9
                        .Columns(0).Name = "Index"
                        .Columns(1).Name = "Date"
                        .Columns(2).Name = "Time"
                        .Columns(3).Name = "Mode"
                        .Columns(4).Name = "Freq"
                        .Columns(5).Name = "Ref. Value"
                        .Columns(6).Name = "Reading"
                        .Columns(7).Name = "Unit"
                        .Columns(8).Name = "%"
                        .Columns("Index").Width = wFactor * 50
                        .Columns("Date").Width = wFactor * 70
                        .Columns("Time").Width = wFactor * 70
                        .Columns("Mode").Width = wFactor * 50
                        .Columns("Freq").Width = wFactor * 70
                        .Columns("Ref. Value").Width = wFactor * 70
                        .Columns("Reading").Width = wFactor * 70
                        .Columns("Unit").Width = wFactor * 50
                        .Columns("%").Width = wFactor * 60
                    End With
            End Select
            DataGridView1.RowHeadersVisible = False
            ' Colors come after the columns exist because SetGridColor copies the cell style into
            ' each column. Visibility is applied last, to the finished set.
            SetGridColor()
            SetFieldVisible()

        Catch ex As Exception
            ' The error is only shown, and execution continues, so GMode and SetColWidth still run
            ' afterwards.
            MsgBox(ex.ToString)
        End Try
        GMode = Mode
        ' Reapplies the same widths set above, using the clamped factor.
        SetColWidth(Mode)
    End Sub
    ''' <summary>
    ''' Sets widths only and looks the columns up by name, so it expects the columns of that mode to
    ''' exist already. A lookup by a name that is not present returns Nothing.
    ''' </summary>
    Private Sub SetColWidth(ByVal mode As Integer)
        Select Case mode
            Case 0
                With DataGridView1
                    .Columns("Index").Width = wFactor * 40
                    .Columns("Date").Width = wFactor * 70
                    .Columns("Time").Width = wFactor * 55
                    .Columns("Mode").Width = wFactor * 40
                    .Columns("Freq").Width = wFactor * 60
                    .Columns("Reading").Width = wFactor * 60
                    .Columns("Unit").Width = wFactor * 35
                    .Columns("Theta Value").Width = wFactor * 60
                    .Columns("Q Value").Width = wFactor * 60
                    .Columns("D Value").Width = wFactor * 60
                    .Columns("Z Value").Width = wFactor * 60
                    .Columns("USL").Width = wFactor * 60
                    .Columns("LSL").Width = wFactor * 60
                End With
            Case 1
                With DataGridView1
                    .Columns("Index").Width = wFactor * 50
                    .Columns("Date").Width = wFactor * 70
                    .Columns("Time").Width = wFactor * 70
                    .Columns("Mode").Width = wFactor * 50
                    .Columns("Tol").Width = wFactor * 60
                    .Columns("Freq").Width = wFactor * 70
                    .Columns("Reading").Width = wFactor * 70
                    .Columns("Unit").Width = wFactor * 50
                    .Columns("NG/Pass").Width = wFactor * 60
                End With

            Case 2
                With DataGridView1
                    .Columns("Index").Width = wFactor * 50
                    .Columns("Date").Width = wFactor * 70
                    .Columns("Time").Width = wFactor * 70
                    .Columns("Mode").Width = wFactor * 50
                    .Columns("Freq").Width = wFactor * 70
                    .Columns("Ref. Value").Width = wFactor * 70
                    .Columns("Reading").Width = wFactor * 70
                    .Columns("Unit").Width = wFactor * 50
                    .Columns("%").Width = wFactor * 60
                End With
        End Select

    End Sub
    ''' <summary>
    ''' Each layout has only some of these columns, so every lookup is tested for Nothing. A shared
    ''' flag such as optFieldIndex applies to the column of that name in whichever layout is shown.
    ''' </summary>
    Public Sub SetFieldVisible()

        With DataGridView1
            If Not .Columns("Index") Is Nothing Then .Columns("Index").Visible = optFieldIndex
            If Not .Columns("Date") Is Nothing Then .Columns("Date").Visible = optFieldDate
            If Not .Columns("Time") Is Nothing Then .Columns("Time").Visible = optFieldTime
            If Not .Columns("Mode") Is Nothing Then .Columns("Mode").Visible = optFieldMode
            If Not .Columns("Freq") Is Nothing Then .Columns("Freq").Visible = optFieldFreq
            If Not .Columns("Reading") Is Nothing Then .Columns("Reading").Visible = optFieldReading
            If Not .Columns("Unit") Is Nothing Then .Columns("Unit").Visible = optFieldUnit
            If Not .Columns("Theta Value") Is Nothing Then .Columns("Theta Value").Visible = optFieldTheta
            If Not .Columns("Q Value") Is Nothing Then .Columns("Q Value").Visible = optFieldQ
            If Not .Columns("D Value") Is Nothing Then .Columns("D Value").Visible = optFieldD
            If Not .Columns("Z Value") Is Nothing Then .Columns("Z Value").Visible = optFieldZ
            If Not .Columns("USL") Is Nothing Then .Columns("USL").Visible = optFieldUSL
            If Not .Columns("LSL") Is Nothing Then .Columns("LSL").Visible = optFieldLSL
            If Not .Columns("Tol") Is Nothing Then .Columns("Tol").Visible = optFieldTol
            If Not .Columns("NG/Pass") Is Nothing Then .Columns("NG/Pass").Visible = optFieldNgPass
            If Not .Columns("Ref. Value") Is Nothing Then .Columns("Ref. Value").Visible = optFieldRefValue
            If Not .Columns("%") Is Nothing Then .Columns("%").Visible = optFieldPercent
        End With
    End Sub

    Public Sub SetGridColor()
        ' Header colors set in WinForms take effect only while visual styles for headers are
        ' turned off.
        DataGridView1.EnableHeadersVisualStyles = False
        DataGridView1.BackgroundColor = optColorGridBack
        DataGridView1.GridColor = optColorGridGLine
        DataGridView1.ColumnHeadersDefaultCellStyle.ForeColor = optColorGridHFore
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = optColorGridHBack
        DataGridView1.DefaultCellStyle.ForeColor = optColorGridCFore
        DataGridView1.DefaultCellStyle.BackColor = optColorGridCBack
        ' Printing draws the headers in the columns' inherited style, which Mono does not take
        ' from the grid.
        For Each oColumn As DataGridViewColumn In DataGridView1.Columns
            ' Each column gets its own copy of the style, so later changes to the grid's default
            ' style do not reach existing columns. Calling SetGridColor again reapplies new
            ' colors.
            oColumn.DefaultCellStyle = DataGridView1.DefaultCellStyle.Clone()
        Next
    End Sub

    Private Sub frmGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The factor scales with the width minus 150. For example, with a baseline of 600 and a
        ' current width of 900, the factor is (900−150)/600 = 1.25. At 700 or less, or with no
        ' baseline recorded yet, it falls back to 1.
        If Me.Width > 700 And oFrmWidth > 320 Then
            wFactor = (Me.Width - 150) / oFrmWidth
        Else
            wFactor = 1
        End If
        ' Skips rescaling until a 9- or 13-column layout exists, for example on resizes that
        ' happen before Shown has built the header.
        If DataGridView1.Columns.Count >= 9 Then
            SetColWidth(GMode)
        End If
    End Sub

    Private Sub frmGrid_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The baseline is taken once, at the width the window first appears with. Later resizes
        ' are measured against it.
        oFrmWidth = Me.Width
        If oFrmWidth < 320 Then oFrmWidth = 320

        ' Every newly shown window starts with layout 0; other layouts come from calling
        ' ShowGridHeader with their mode.
        ShowGridHeader(0)
    End Sub
End Class
