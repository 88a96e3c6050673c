' Draws a chart into an off-screen bitmap using a custom coordinate system in data units, where Y
' grows upward, mapped onto pixels, where Y grows downward. The constructors and Resize create the
' bitmap and its Graphics and derive the custom box from the grid range plus margins. DrawGrid
' recomputes that box, then draws the dotted sub-grid, the solid main grid and the trace arrays,
' paints the margins over, and adds the outline and axis labels. Every drawing method maps its
' arguments through CXtoPix, CYtoPix, CWtoPix and CHtoPix, which divide by TransformFactorX and
' TransformFactorY, so the grid fields should be set before DrawGrid, and the result is left in
' Mybmp.
Imports System.Drawing
Imports msexcel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class MyCanvasII
    ''' <summary>
    ''' Chooses how DrawGrid writes X labels: Normal prints the X value as a whole number, and
    ''' Datetime prints LabelTimeOffset plus that many seconds as HH:mm:ss.
    ''' </summary>
    Public Enum ScaleMode
        Normal = 0
        Datetime = 1
    End Enum
    '------------------------------------------------------------------------------------------------------
    Private CWidth As Double
    ''' <summary>
    ''' These four fields form the custom box in data units. CHeight is stored negative because
    ''' custom Y grows upward while pixel Y grows downward; with the defaults the box is 160 wide
    ''' (150 plus 5 and 5), -140 high, with left edge -5 and top edge 120.
    ''' </summary>
    Private CHeight As Double
    Private CLeft As Double
    Private CTop As Double
    '------------------------------------------------------------------------------------------------------
    Private OWidth As Integer '修改 picturebox 畫布大小
    ''' <summary>
    ''' Pixel size as requested by the caller; TransformFactorX and TransformFactorY divide by
    ''' these.
    ''' </summary>
    Private OHeight As Integer
    Private OLeft As Integer '暫時無用(未設置)
    Private OTop As Integer '暫時無用(未設置)
    '------------------------------------------------------------------------------------------------------
    Public Margin_Left As Double = 5 '製作的圖 左邊邊緣
    ''' <summary>
    ''' Margins are in custom data units, not pixels: at the default 640 px width one X unit is 4
    ''' px, so each 5-unit side margin is 20 px.
    ''' </summary>
    Public Margin_Right As Double = 5
    Public Margin_Top As Double = 20
    Public Margin_Bottom As Double = 20
    ''' <summary>
    ''' The plotted range. DrawGrid and Resize rebuild the custom box from these and the margins, so
    ''' changes show only after one of them runs.
    ''' </summary>
    Public Grid_X_Start As Double = 0
    Public Grid_X_Stop As Double = 150
    Public Grid_Y_Start As Double = 0
    Public Grid_Y_Stop As Double = 100
    ''' <summary>
    ''' Main counts give the number of solid divisions across the range, and sub counts split each
    ''' main division again, so the defaults put solid X lines every 15 units and dotted ones every
    ''' 3.
    ''' </summary>
    Public Grid_X_Count_Main As Double = 10 '大格子
    Public Grid_Y_Count_Main As Double = 10 '大格子
    Public Grid_X_Count_Sub As Double = 5 '小格子
    Public Grid_Y_Count_Sub As Double = 5 '小格子
    Public YUnit As String = "uF"
    ''' <summary>
    ''' Resize replaces and disposes this bitmap together with MyGraphic, and MyGraphic is always
    ''' created from the current Mybmp.
    ''' </summary>
    Public Mybmp As Bitmap
    Public MyGraphic As Graphics
    Public Pen As New Pen(Color.Black)
    ''' <summary>
    ''' Point arrays in custom units, read through their x and y members; DrawGrid draws each one
    ''' that holds at least two points and skips it when it is Nothing.
    ''' </summary>
    Public Trace1() As CPoint '//Ploting trace1
    Public Trace2() As CPoint '//Ploting trace2
    ''' <summary>
    ''' Trace3 also gets a 6-pixel filled marker at every point whose x lies inside the grid's X
    ''' range, even when it holds only one point.
    ''' </summary>
    Public Trace3() As CPoint '//Visialable Ploting trace1
    Public TraceStd() As CPoint '//Ploting std. trace
    Public Trace1Color As Color = Color.Red
    Public Trace2Color As Color = Color.Red
    Public Trace3Color As Color = Color.Blue
    Public TraceStdColor As Color = Color.Red
    ''' <summary>
    ''' Each DrawGrid call rebuilds these at width 2 from the matching color field; before the first
    ''' DrawGrid they are Nothing.
    ''' </summary>
    Public PenTrace1 As Pen
    Public PenTrace2 As Pen
    Public PenTrace3 As Pen
    Public PenTraceStd As Pen

    ''' <summary>
    ''' Base time for Datetime X labels: a label at X = i shows this time plus i seconds, so with
    ''' the midnight default X = 75 reads 00:01:15.
    ''' </summary>
    Public LabelTimeOffset As Date = "00:00:00"
    '------------------------------------------------------------------------------------------------------
    Private iBackColor As Color
    Private iGridColor_Main As Color = Color.Black '大格線
    Private iGridColor_Sub As Color = Color.BlueViolet '小格線
    Private iStringColor As Color = Color.Black
    '-----------------------------------------------------------------------------------------------------
    Public FormatStyle_Y As String = "0.000"
    '座標原點在圖的左上角

    Public XScaleMode As ScaleMode
    '====================================================================================================
    Sub New()
        '------------------------------------------------------------------------------------------------
        OWidth = 640
        OHeight = 480
        OLeft = 0
        OTop = 0
        ' Derives the custom box from the grid range and margins. The same four lines appear in
        ' the other constructor, in Resize and in DrawGrid, and they must stay in step.
        CWidth = Grid_X_Stop - Grid_X_Start + Margin_Left + Margin_Right
        CHeight = -(Grid_Y_Stop - Grid_Y_Start + Margin_Top + Margin_Bottom)
        CLeft = Grid_X_Start - Margin_Left
        CTop = Grid_Y_Stop + Margin_Top

        ' Width and Height here read the properties, which return the 640 and 480 just stored, so
        ' this constructor makes a 640 x 480 white bitmap.
        If Width <= 0 Or Height <= 0 Then
            Mybmp = New Bitmap(160, 120)
        Else
            Mybmp = New Bitmap(Width, Height)
        End If
        MyGraphic = Graphics.FromImage(Mybmp)
        iBackColor = Color.White
        MyGraphic.Clear(iBackColor)
        '------------------------------------------------------------------------------------------------
    End Sub
    '===================================================================================================
    Sub New(ByVal Width As Integer, ByVal Height As Integer, ByVal BackgroundColor As Color)
        '-------------------------------------------------------------------------------------------------
        OWidth = Width
        ' Same derivation as the default constructor, with the pixel size and background color
        ' taken from the arguments.
        OHeight = Height
        OLeft = 0
        OTop = 0
        CWidth = Grid_X_Stop - Grid_X_Start + Margin_Left + Margin_Right
        CHeight = -(Grid_Y_Stop - Grid_Y_Start + Margin_Top + Margin_Bottom)
        CLeft = Grid_X_Start - Margin_Left
        CTop = Grid_Y_Stop + Margin_Top
        If Width <= 0 Or Height <= 0 Then
            Mybmp = New Bitmap(160, 120)
        Else
            Mybmp = New Bitmap(Width, Height)
        End If
        MyGraphic = Graphics.FromImage(Mybmp)
        iBackColor = BackgroundColor
        MyGraphic.Clear(iBackColor)
    End Sub
    '====================================================================================================
    Public Sub Resize(ByVal Width_Pix As Integer, ByVal Height_Pix As Integer)
        '--------------------------------------------------------------------------------------------
        OWidth = Width_Pix
        ' Rebuilding the bitmap drops everything drawn before, so the chart has to be drawn again,
        ' for example with DrawGrid. The new bitmap is cleared with the current BackColor.
        OHeight = Height_Pix
        OLeft = 0
        OTop = 0
        CWidth = Grid_X_Stop - Grid_X_Start + Margin_Left + Margin_Right
        CHeight = -(Grid_Y_Stop - Grid_Y_Start + Margin_Top + Margin_Bottom)
        CLeft = Grid_X_Start - Margin_Left
        CTop = Grid_Y_Stop + Margin_Top
        ' The replaced bitmap and its Graphics are released.
        MyGraphic.Dispose()
        ' Any reference to the old Mybmp or MyGraphic held outside this class points to a disposed
        ' object after this line.
        Mybmp.Dispose()
        If Width_Pix <= 0 Or Height_Pix <= 0 Then
            Mybmp = New Bitmap(160, 120)
        Else
            Mybmp = New Bitmap(Width_Pix, Height_Pix)
        End If
        MyGraphic = Graphics.FromImage(Mybmp)
        MyGraphic.Clear(iBackColor)
    End Sub
    '==============================================================================================
    Public Property CustomWidth() As Double
        Get
            ' Setting the Custom properties moves the mapping at once, but DrawGrid and Resize
            ' overwrite all four values from the grid fields and margins.
            Return CWidth
        End Get
        Set(ByVal value As Double)
            CWidth = value
        End Set
    End Property
    '==================================================================================================
    Public Property CustomHeight() As Double
        Get
            Return CHeight
        End Get
        Set(ByVal value As Double)
            CHeight = value
        End Set
    End Property
    '==================================================================================================
    Public Property CustomLeft() As Double
        Get
            Return CLeft
        End Get
        Set(ByVal value As Double)
            CLeft = value
        End Set
    End Property
    '==================================================================================================
    Public Property CustomTop() As Double
        Get
            Return CTop
        End Get
        Set(ByVal value As Double)
            CTop = value
        End Set
    End Property
    '==================================================================================================
    Public ReadOnly Property Width() As Integer
        Get
            ' Returns the requested width that the transform divides by; after a request of zero
            ' or less the bitmap is 160 x 120, but this still returns the requested value.
            Return OWidth
        End Get
    End Property
    '==================================================================================================
    Public ReadOnly Property Height() As Integer
        Get
            Return OHeight
        End Get
    End Property
    '==================================================================================================
    Public ReadOnly Property TransformFactorX() As Double
        Get
            ' Custom units per pixel; with the defaults 160 / 640 = 0.25.
            Return CWidth / OWidth
        End Get
    End Property
    '==================================================================================================
    Public ReadOnly Property TransformFactorY() As Double
        Get
            ' Negative custom units per pixel, which reverses the Y direction; with the defaults
            ' -140 / 480 ≈ -0.2917.
            Return CHeight / OHeight
        End Get
    End Property
    '==================================================================================================
    Public Function CXtoPix(ByVal X As Double) As Integer
        Try
            ' With the defaults, X = 0 gives (0 - (-5)) / 0.25 = 20 px and X = 150 gives 620 px.
            ' Assigning the Double to the Integer result rounds it; a value outside the Integer
            ' range throws, and after the message box the function returns 0.
            If TransformFactorX <> 0 Then
                CXtoPix = (X - CustomLeft) / TransformFactorX
            Else
                CXtoPix = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '==================================================================================================
    Public Function CYtoPix(ByVal Y As Double) As Integer
        Try
            ' With the defaults, Y = 100 gives (100 - 120) / -0.2917 ≈ 68.6, rounded to 69, and Y
            ' = 0 gives 411, so a larger Y lands higher in the image.
            If TransformFactorY <> 0 Then
                ' The quotient goes into a Long first, so points far outside the box can be
                ' clamped to ±65536 before the narrowing to Integer.
                Dim PixY As Long = (Y - CustomTop) / TransformFactorY
                If PixY > 65536 Then PixY = 65536
                If PixY < -65536 Then PixY = -65536
                CYtoPix = PixY
            Else
                CYtoPix = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            Debug.Print(ex.ToString & ",   =>" & ((Y - CustomTop) / TransformFactorY))
        End Try
    End Function
    '=================================================================================================
    Public Function CWtoPix(ByVal CustWidth As Double) As Integer
        Try
            ' Converts a length, not a position, so CLeft is not subtracted: 15 units at 0.25
            ' units per pixel is 60 px.
            CWtoPix = (CustWidth) / TransformFactorX
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '=================================================================================================
    Public Function CHtoPix(ByVal CustHeight As Double) As Integer
        Try
            ' Negating against the negative factor turns a positive custom height into a positive
            ' pixel height: 10 units / 0.2917 ≈ 34 px.
            CHtoPix = (-CustHeight) / TransformFactorY
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '=================================================================================================
    Public Function PixToCX(ByVal X As Integer) As Double
        Try
            ' Inverse of CXtoPix: pixel 20 maps back to 20 * 0.25 - 5 = 0.
            PixToCX = (X * TransformFactorX) + CustomLeft
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '==================================================================================================
    Public Function PixToCW(ByVal PixW As Integer) As Double
        Try
            ' 6 px at 0.25 units per pixel is 1.5 units.
            PixToCW = (PixW) * TransformFactorX
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '=================================================================================================
    Public Function PixToCY(ByVal Y As Integer) As Double
        Try
            ' Inverse of CYtoPix: pixel 411 gives 411 * -0.2917 + 120 ≈ 0.125, and the small gap
            ' comes from the rounding in CYtoPix.
            PixToCY = (Y * TransformFactorY) + CustomTop
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '==================================================================================================
    Public Function PixToCH(ByVal PixH As Integer) As Double
        Try
            ' Keeps the factor's sign, so a positive pixel height becomes a negative custom
            ' height; DrawGrid relies on this when it adds PixToCH results to move labels
            ' downward.
            PixToCH = (PixH) * TransformFactorY
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '==================================================================================================

    '==================================================================================================
    Public Property BackColor() As Color
        Get
            Return iBackColor
        End Get
        Set(ByVal value As Color)
            ' The new color is only stored here. It shows when Resize clears a new bitmap and when
            ' DrawGrid paints the margin bands.
            iBackColor = value
        End Set
    End Property
    '==================================================================================================
    Public Property TextColor() As Color
        Get
            Return iStringColor
        End Get
        Set(ByVal value As Color)
            ' DrawGrid uses this color for all axis labels and the unit text.
            iStringColor = value
        End Set
    End Property
    '==================================================================================================
    Public Property GridColor_Main() As Color
        Get
            Return iGridColor_Main
        End Get
        Set(ByVal value As Color)
            iGridColor_Main = value
        End Set
    End Property
    '==================================================================================================
    Public Property GridColor_sub() As Color
        Get
            Return iGridColor_Sub
        End Get
        Set(ByVal value As Color)
            iGridColor_Sub = value
        End Set
    End Property
    '==================================================================================================
    Public Sub DrawLine(ByRef Pen As Pen, ByVal CX1 As Double, ByVal CY1 As Double, ByVal CX2 As Double, ByVal CY2 As Double)

        ' Both endpoints go through the custom-to-pixel mapping, and nothing is clipped to the
        ' grid area here.
        MyGraphic.DrawLine(Pen, CXtoPix(CX1), CYtoPix(CY1), CXtoPix(CX2), CYtoPix(CY2))

    End Sub
    '==================================================================================================
    Public Sub DrawEllipse(ByRef Pen As Pen, ByVal CX As Double, ByVal CY As Double, _
                                             ByVal CW As Double, ByVal CH As Double)
        Try
            ' (CX, CY) is the centre: half the pixel width and height are taken off the mapped
            ' centre to get the top-left corner GDI+ expects. Errors go only to the debug output.
            MyGraphic.DrawEllipse(Pen, CSng(CXtoPix(CX) - CWtoPix(CW) * 0.5), CSng(CYtoPix(CY) - CHtoPix(CH) * 0.5), CWtoPix(CW), CHtoPix(CH))

        Catch ex As Exception
            Debug.Print("DrawEllipse Error =>" & ex.ToString)
        End Try
    End Sub
    '==================================================================================================
    Public Sub FillEllipse(ByRef brush As Brush, ByVal CX As Double, ByVal CY As Double, _
                                                 ByVal CW As Double, ByVal CH As Double)
        Try
            ' Uses the same centre-based placement as DrawEllipse.
            MyGraphic.FillEllipse(brush, CSng(CXtoPix(CX) - CWtoPix(CW) * 0.5), CSng(CYtoPix(CY) - CHtoPix(CH) * 0.5), CWtoPix(CW), CHtoPix(CH))

        Catch ex As Exception
            Debug.Print("FillEllipse Error =>" & ex.ToString)
        End Try

    End Sub
    '==================================================================================================
    Public Sub DrawLines(ByRef Pen As Pen, ByRef Points() As CPoint)
        ' A Nothing array is skipped without drawing.
        If IsNothing(Points) Then Exit Sub
        ' Pnts gets the same upper bound as Points, so each point is mapped one-to-one and keeps
        ' its order.
        Dim Pnts((UBound(Points))) As Point
        Dim i As Integer
        For i = 0 To UBound(Pnts)
            Pnts(i).X = CXtoPix(Points(i).x)
            Pnts(i).Y = CYtoPix(Points(i).y)
        Next
        MyGraphic.DrawLines(Pen, Pnts)
    End Sub
    Public Sub FillClosedCurve(ByRef brush As Brush, ByRef Points() As CPoint)
        ' Same mapping as DrawLines; GDI+ closes the curve back to the first point and fills it.
        If IsNothing(Points) Then Exit Sub
        Dim Pnts((UBound(Points))) As Point
        Dim i As Integer
        For i = 0 To UBound(Pnts)
            Pnts(i).X = CXtoPix(Points(i).x)
            Pnts(i).Y = CYtoPix(Points(i).y)
        Next
        MyGraphic.FillClosedCurve(brush, Pnts)
    End Sub
    '==================================================================================================
    Public Sub FillPolygon(ByRef brush As Brush, ByRef Points() As CPoint)
        ' Same mapping as DrawLines; GDI+ joins the last point back to the first.
        If IsNothing(Points) Then Exit Sub
        Dim Pnts((UBound(Points))) As Point
        Dim i As Integer
        For i = 0 To UBound(Pnts)
            Pnts(i).X = CXtoPix(Points(i).x)
            Pnts(i).Y = CYtoPix(Points(i).y)
        Next
        MyGraphic.FillPolygon(brush, Pnts)
    End Sub
    '==================================================================================================
    Public Sub DrawRectangle(ByRef pen As Pen, ByVal CX As Double, ByVal CY As Double, _
                                               ByVal CW As Double, ByVal CH As Double)
        Dim PixW As Integer
        Dim PixH As Integer
        Dim PixX As Integer
        Dim PixY As Integer
        ' (CX, CY) is the top-left corner in custom units, which is the highest Y, and a positive
        ' CH extends downward. With the defaults, DrawGrid's outline gives a 600 x 343 px box at
        ' (20, 69).
        PixX = CXtoPix(CX)
        PixY = CYtoPix(CY)
        PixW = CWtoPix(CW)
        PixH = CHtoPix(CH)
        MyGraphic.DrawRectangle(pen, PixX, PixY, PixW, PixH)
    End Sub
    '==================================================================================================
    Public Sub FillRectangle(ByRef brush As Brush, ByVal CX As Double, ByVal CY As Double, _
                                                 ByVal CW As Double, ByVal CH As Double)
        Dim PixW As Integer
        Dim PixH As Integer
        Dim PixX As Integer
        Dim PixY As Integer
        ' Uses the same corner convention as DrawRectangle.
        PixX = CXtoPix(CX)
        PixY = CYtoPix(CY)
        PixW = CWtoPix(CW)
        PixH = CHtoPix(CH)
        MyGraphic.FillRectangle(brush, PixX, PixY, PixW, PixH)
    End Sub
    '==================================================================================================
    Public Sub DrawString(ByVal S As String, ByVal Font As Font, ByVal Brush As Brush, ByVal x As Double, ByVal y As Double)
        ' (x, y) maps to the top-left of the text, so callers offset it by the measured text size
        ' to centre labels.
        MyGraphic.DrawString(S, Font, Brush, CXtoPix(x), CYtoPix(y))
    End Sub
    '==================================================================================================
    Public Sub DrawGrid()
        Dim step_x As Double
        Dim step_y As Double
        Dim i As Double
        Dim j As Long
        ' One pen draws the dotted sub-grid, the solid main grid and the outline by switching its
        ' style and color between them.
        Dim PenMainGrid As New Pen(iGridColor_Main, 1)
        Dim BrushMainGridLabel As New SolidBrush(iStringColor)
        Dim MainGridLabelFont As New Font("Arial", 10)
        ' Trace pens are rebuilt from the color fields on every call, so a color change shows on
        ' the next DrawGrid. The previous call's pens are released first.
        If Not IsNothing(PenTrace1) Then PenTrace1.Dispose()
        If Not IsNothing(PenTrace2) Then PenTrace2.Dispose()
        If Not IsNothing(PenTrace3) Then PenTrace3.Dispose()
        If Not IsNothing(PenTraceStd) Then PenTraceStd.Dispose()
        PenTrace1 = New Pen(Trace1Color, 2)
        PenTrace2 = New Pen(Trace2Color, 2)
        PenTrace3 = New Pen(Trace3Color, 2)
        PenTraceStd = New Pen(TraceStdColor, 2)
        Try
            ' Recomputing the box here makes each DrawGrid use the current grid fields and
            ' margins, and it discards any value set through the Custom properties.
            CWidth = Grid_X_Stop - Grid_X_Start + Margin_Left + Margin_Right
            CHeight = -(Grid_Y_Stop - Grid_Y_Start + Margin_Top + Margin_Bottom)
            CLeft = Grid_X_Start - Margin_Left
            CTop = Grid_Y_Stop + Margin_Top

            'Draw Sub-Grid lines *******************************************************************
            '小格線
            PenMainGrid.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            PenMainGrid.Color = iGridColor_Sub
            'Draw Sub-Grid vertical line
            If Grid_X_Count_Sub > 0 Then
                ' With the defaults this is 150 / (10 * 5) = 3 units between dotted vertical
                ' lines.
                step_x = (Grid_X_Stop - Grid_X_Start) / (Grid_X_Count_Main * Grid_X_Count_Sub)
                For i = Grid_X_Start To Grid_X_Stop Step step_x
                    DrawLine(PenMainGrid, i, Grid_Y_Start, i, Grid_Y_Stop)
                Next
            End If
            'Draw Sub-Grid Horizonal line
            If Grid_Y_Count_Sub > 0 Then
                ' With the defaults this is 100 / (10 * 5) = 2 units between dotted horizontal
                ' lines.
                step_y = (Grid_Y_Stop - Grid_Y_Start) / (Grid_Y_Count_Main * Grid_Y_Count_Sub)
                For i = Grid_Y_Start To Grid_Y_Stop Step step_y
                    DrawLine(PenMainGrid, Grid_X_Start, i, Grid_X_Stop, i)
                Next
            End If
            'Draw Main-Grid lines *******************************************************************
            '大格線
            PenMainGrid.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            PenMainGrid.Color = iGridColor_Main
            'Draw Main-Grid vertical line
            step_x = (Grid_X_Stop - Grid_X_Start) / Grid_X_Count_Main
            ' Main lines come after the sub-grid so the solid lines sit on top of it.
            For i = Grid_X_Start To Grid_X_Stop Step step_x
                DrawLine(PenMainGrid, i, Grid_Y_Start, i, Grid_Y_Stop)
            Next
            'Draw Main-Grid Horizonal line
            step_y = (Grid_Y_Stop - Grid_Y_Start) / Grid_Y_Count_Main
            For i = Grid_Y_Start To Grid_Y_Stop Step step_y
                DrawLine(PenMainGrid, Grid_X_Start, i, Grid_X_Stop, i)
            Next

            ' A trace is drawn only when it has at least two points, since a polyline needs two.
            If Not IsNothing(Trace1) Then
                If UBound(Trace1) >= 1 Then
                    DrawLines(PenTrace1, Trace1)
                End If
            End If

            If Not IsNothing(Trace2) Then
                If UBound(Trace2) >= 1 Then
                    DrawLines(PenTrace2, Trace2)
                End If
            End If
            ' The pen is new on each call, so the dash style has to be set again every time.
            PenTraceStd.DashStyle = Drawing2D.DashStyle.Dash
            If Not IsNothing(TraceStd) Then
                If UBound(TraceStd) >= 1 Then
                    DrawLines(PenTraceStd, TraceStd)
                End If
            End If



            If Not IsNothing(Trace3) Then
                If UBound(Trace3) >= 1 Then
                    DrawLines(PenTrace3, Trace3)
                End If
                ' Marker size is 6 px converted to custom units and then back to pixels by the
                ' ellipse methods.
                Dim BrushTrace3 As New SolidBrush(PenTrace3.Color)
                For j = 0 To UBound(Trace3)
                    If Trace3(j).x >= Grid_X_Start And Trace3(j).x <= Grid_X_Stop Then
                        DrawEllipse(PenTrace3, Trace3(j).x, Trace3(j).y, PixToCW(6), PixToCH(6))
                        FillEllipse(BrushTrace3, Trace3(j).x, Trace3(j).y, PixToCW(6), PixToCH(6))
                    End If

                Next
                BrushTrace3.Dispose()
            End If

            '
            '--------------------------------庫存-----------------------------
            'Erase the damaged area
            Dim BrushErase As New SolidBrush(iBackColor)
            ' The four bands cover the top, bottom, left and right margins in the background
            ' color, hiding trace parts and markers outside the grid, and the offsets of about one
            ' pixel spare the grid's edge lines. With the defaults the top band is 68 px tall and
            ' stops just above the grid top at 69. The plot area itself is never cleared, so
            ' earlier drawing inside it stays, and this runs before the outline and labels so they
            ' are not painted over.
            Me.FillRectangle(BrushErase, CLeft, CTop, CWidth, CTop - Grid_Y_Stop + Me.PixToCH(PenMainGrid.Width))
            Me.FillRectangle(BrushErase, CLeft, Grid_Y_Start + Me.PixToCH(1.5 * PenMainGrid.Width), CWidth, -CHeight)
            Me.FillRectangle(BrushErase, CLeft, CTop, Grid_X_Start - CLeft - Me.PixToCW(1.2 * PenMainGrid.Width), -CHeight)
            Me.FillRectangle(BrushErase, Grid_X_Stop + Me.PixToCW(1.5 * PenMainGrid.Width), CTop, CWidth, -CHeight)
            BrushErase.Dispose()
            '------------------------------------------------------------------
            'draw outline
            DrawRectangle(PenMainGrid, Grid_X_Start, Grid_Y_Stop, Grid_X_Stop - Grid_X_Start, Grid_Y_Stop - Grid_Y_Start)
            Dim LabelStr As String
            Dim LabelSize As Size
            Dim LabelX As Double
            Dim LabelY As Double
            ' set X value
            step_x = (Grid_X_Stop - Grid_X_Start) / Grid_X_Count_Main
            ' Each label is centred on its grid line, and its top sits half a label height below
            ' Grid_Y_Start, because adding the negative PixToCH result moves it down.
            For i = Grid_X_Start To Grid_X_Stop Step step_x
                Select Case XScaleMode
                    Case Is = ScaleMode.Datetime
                        LabelStr = Format(DateAdd(DateInterval.Second, i, LabelTimeOffset), "HH:mm:ss")
                    Case Is = ScaleMode.Normal
                        LabelStr = Format(i, "0")
                    Case Else
                        LabelStr = Format(i, "0")
                End Select

                LabelSize = TextRenderer.MeasureText(LabelStr, MainGridLabelFont)
                LabelX = -PixToCW(LabelSize.Width) / 2 + i
                LabelY = Grid_Y_Start + PixToCH(LabelSize.Height) / 2
                DrawString(LabelStr, MainGridLabelFont, BrushMainGridLabel, LabelX, LabelY)
            Next
            ' After the loop, i is one step past the last label drawn, so i - step_x is that last
            ' value. If rounding or a range that is not a whole number of steps left it short of
            ' Grid_X_Stop, the end value gets its own label; the defaults reach 150 exactly, so
            ' nothing extra is drawn.
            If i - step_x < Grid_X_Stop Then
                Select Case XScaleMode
                    Case Is = ScaleMode.Datetime
                        LabelStr = Format(DateAdd(DateInterval.Second, Grid_X_Stop, LabelTimeOffset), "HH:mm:ss")
                    Case Is = ScaleMode.Normal
                        LabelStr = Format(Grid_X_Stop, "0")
                    Case Else
                        LabelStr = Format(Grid_X_Stop, "0")
                End Select
                LabelSize = TextRenderer.MeasureText(LabelStr, MainGridLabelFont)
                LabelX = -PixToCW(LabelSize.Width) / 2 + Grid_X_Stop
                LabelY = Grid_Y_Start + PixToCH(LabelSize.Height) / 2
                DrawString(LabelStr, MainGridLabelFont, BrushMainGridLabel, LabelX, LabelY)
            End If

            'set Y value
            step_y = (Grid_Y_Stop - Grid_Y_Start) / Grid_Y_Count_Main
            ' Y labels end at Grid_X_Start and are centred vertically on their line.
            For i = Grid_Y_Start To Grid_Y_Stop Step step_y
                LabelStr = Format(i, FormatStyle_Y)
                LabelSize = TextRenderer.MeasureText(LabelStr, MainGridLabelFont)
                LabelX = Grid_X_Start - PixToCW(LabelSize.Width)
                LabelY = -PixToCH(LabelSize.Height) / 2 + i
                DrawString(LabelStr, MainGridLabelFont, BrushMainGridLabel, LabelX, LabelY)
            Next
            ' Compares the formatted values as numbers, so a last label that already prints as
            ' Grid_Y_Stop is not drawn twice.
            If CDbl(Format(i - step_y, FormatStyle_Y)) < CDbl(Format(Grid_Y_Stop, FormatStyle_Y)) Then
                LabelStr = Format(Grid_Y_Stop, FormatStyle_Y)
                LabelSize = TextRenderer.MeasureText(LabelStr, MainGridLabelFont)
                LabelX = Grid_X_Start - PixToCW(LabelSize.Width)
                LabelY = -PixToCH(LabelSize.Height) / 2 + Grid_Y_Stop
                DrawString(LabelStr, MainGridLabelFont, BrushMainGridLabel, LabelX, LabelY)
            End If
            'unit
            LabelStr = YUnit
            ' The unit text is centred on the left edge of the grid and placed 1.2 label heights
            ' above Grid_Y_Stop, inside the top margin.
            LabelSize = TextRenderer.MeasureText(LabelStr, MainGridLabelFont)
            LabelX = -PixToCW(LabelSize.Width) / 2 + Grid_X_Start
            LabelY = -PixToCH(LabelSize.Height) * 1.2 + Grid_Y_Stop
            DrawString(LabelStr, MainGridLabelFont, BrushMainGridLabel, LabelX, LabelY)

        Catch ex As Exception
            ' Any failure shows a message box, and because the exception is caught, the pen, brush
            ' and font below are still disposed.
            MsgBox(ex.ToString)
        End Try
        PenMainGrid.Dispose()
        BrushMainGridLabel.Dispose()
        MainGridLabelFont.Dispose()

    End Sub
    '==================================================================================================
    Public Function SecToTimeString(ByVal Sec As Double) As String
        Dim Minu, Hour As Integer
        ' Example: 3725.4 s gives Mins = 62 and Secs = 5, then Hour = 1 and Minu = 2, so "1:2:5"
        ' becomes "01:02:05". The \ operator rounds Sec to a whole number before dividing.
        Dim Mins As Integer = Sec \ 60
        Dim Secs As Integer = CLng(Sec) Mod 60
        Hour = Mins \ 60
        Minu = Mins Mod 60
        ' Hours wrap at 24, so 90000 s (25 h) prints as 01:00:00.
        Hour = Hour Mod 24
        SecToTimeString = Hour & ":" & Minu & ":" & Secs
        ' The unpadded h:m:s string is parsed back as a Date only so it can be reformatted with
        ' two-digit fields.
        SecToTimeString = Format(CDate(SecToTimeString), "HH:mm:ss")
    End Function
End Class
