' Renders a short string as seven-segment LED digits onto an off-screen bitmap that callers read
' from Mybmp. The constructor sizes the bitmap and sets a scale transform, so a row of DigCount
' logical cells, each DigW plus DigMargin wide, stretches to fill it. DrawLedDisplay right-aligns
' the text, walks it one character at a time and merges a following dot into the current digit.
' For each matched character it sets a SevenSegment's flags and hands it to DrawOneDisplay, which
' fills one rectangle per lit segment in the cell's logical coordinates.
Imports System.Windows.Forms
Imports System
Imports System.Drawing.Drawing2D

Partial Public Class LedDisplay

    ''' <summary>
    ''' The bitmap every draw call paints on; MyGraphic draws into it through the transform set in
    ''' the constructor.
    ''' </summary>
    Public Mybmp As Bitmap
    Public MyGraphic As Graphics
    Public Pen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black)
    Public iBackcolor As Color
    ''' <summary>
    ''' Cell count and geometry are in logical units, not pixels; the constructor maps them onto the
    ''' bitmap size.
    ''' </summary>
    Public DigCount As Integer = 5
    Public DigMargin As Double = 2
    Public DigW As Double = 24
    Public DigH As Double = 48
    Public DigTotalW As Double
    Public DigTotalH As Double

    Public LedColor As Color = Color.Black
    ''' <summary>
    ''' Holds the string as passed in, before separator replacement and padding.
    ''' </summary>
    Public LastText As String

    Sub New(ByVal Width As Integer, ByVal Height As Integer, ByVal BackgroundColor As Color, Optional ByVal DisplayCount As Integer = 5)
        ' A zero or negative size in either dimension falls back to a 160 x 120 bitmap.
        If Width <= 0 Or Height <= 0 Then
            Mybmp = New Bitmap(160, 120)
        Else
            Mybmp = New Bitmap(Width, Height)
        End If
        ' DigCount must be set before the totals below, which depend on it.
        DigCount = DisplayCount
        MyGraphic = Graphics.FromImage(Mybmp)
        ' With 5 digits: 5 * (2 + 24) = 130 logical units wide and 2 + 48 = 50 tall.
        DigTotalW = DigCount * (DigMargin + DigW)
        DigTotalH = DigMargin + DigH


        ' The stretch is non-uniform: 160 / 130 is about 1.23 horizontally and 120 / 50 = 2.4
        ' vertically, so digits fill the bitmap whatever its aspect ratio.
        MyGraphic.ScaleTransform(Mybmp.Width / DigTotalW, Mybmp.Height / DigTotalH)
        ' Added after the scale, this shift is measured in logical units: half a margin from the
        ' top-left corner.
        MyGraphic.TranslateTransform(DigMargin / 2, DigMargin / 2)
        iBackcolor = BackgroundColor
        MyGraphic.Clear(iBackcolor)
    End Sub


    Public Sub DrawLedDisplay(ByVal s As String)
        Dim dig1 As SevenSegment
        Dim sDigit As String
        Dim i As Integer
        Dim j As Integer
        Dim digdot As String
        LastText = s
        ' The culture's decimal separator, a comma in some, lights the decimal point as a dot does.
        s = Replace(s, Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")

        ' Dots share a cell with the digit before them, so only the remaining characters count
        ' toward the cells used.
        Dim sOnlyNum = Replace(s, ".", "")

        ' Left padding right-aligns the text: "3.14" has 3 cells, so with 5 digits two spaces give
        ' "  3.14".
        If Len(sOnlyNum) < DigCount Then
            For i = 1 To DigCount - Len(sOnlyNum)
                s = " " & s
            Next
        End If

        ' Clears the whole previous reading before drawing the new one.
        MyGraphic.Clear(iBackcolor)
        i = 0 'count of characters displayed
        j = 0 'count of characters in string

        ' i counts cells and j counts characters; they diverge at each dot, and the loop stops at
        ' DigCount cells, so with 5 digits "123456" shows as 12345.
        Do While j < Len(s) And i < DigCount
            sDigit = Mid$(s, j + 1, 1)

            ' Looks one character ahead to decide whether this digit carries the decimal point.
            If j + 2 <= Len(s) Then
                digdot = Mid$(s, j + 2, 1)
            Else
                digdot = ""
            End If

            If digdot = "." Then
                dig1.dot = True
            Else
                dig1.dot = False
            End If

            ' A character that matches no Case draws nothing, yet i still advances past its cell.
            Select Case sDigit
                Case 0
                    ' The seven flags follow segment order a to g, so 0 lights every segment but
                    ' the middle bar g.
                    dig1.SetSegmentState(1, 1, 1, 1, 1, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 1
                    dig1.SetSegmentState(0, 1, 1, 0, 0, 0, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 2
                    dig1.SetSegmentState(1, 1, 0, 1, 1, 0, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 3
                    dig1.SetSegmentState(1, 1, 1, 1, 0, 0, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 4
                    dig1.SetSegmentState(0, 1, 1, 0, 0, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 5
                    dig1.SetSegmentState(1, 0, 1, 1, 0, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 6
                    dig1.SetSegmentState(1, 0, 1, 1, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 7
                    dig1.SetSegmentState(1, 1, 1, 0, 0, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 8
                    dig1.SetSegmentState(1, 1, 1, 1, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case 9
                    dig1.SetSegmentState(1, 1, 1, 1, 0, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "-"
                    dig1.SetSegmentState(0, 0, 0, 0, 0, 0, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "A", "a"
                    dig1.SetSegmentState(1, 1, 1, 0, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)


                Case "B", "b"
                    dig1.SetSegmentState(0, 0, 1, 1, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "C", "c"
                    dig1.SetSegmentState(1, 0, 0, 1, 1, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "E", "e"
                    dig1.SetSegmentState(1, 0, 0, 1, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "F", "f"
                    dig1.SetSegmentState(1, 0, 0, 0, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "H", "h"
                    dig1.SetSegmentState(0, 1, 1, 0, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "I", "i"
                    dig1.SetSegmentState(0, 0, 0, 0, 1, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "L", "l"
                    dig1.SetSegmentState(0, 0, 0, 1, 1, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "N", "n"
                    dig1.SetSegmentState(0, 0, 1, 0, 1, 0, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "O", "o"
                    dig1.SetSegmentState(1, 1, 1, 1, 1, 1, 0)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "P", "p"
                    dig1.SetSegmentState(1, 1, 0, 0, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "R", "r"
                    dig1.SetSegmentState(0, 0, 0, 0, 1, 0, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "S", "s"
                    dig1.SetSegmentState(1, 0, 1, 1, 0, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)

                Case "T", "t"
                    dig1.SetSegmentState(0, 0, 0, 1, 1, 1, 1)
                    DrawOneDisplay(i * (DigW + DigMargin), 0, dig1)


            End Select

            ' Skips the dot so it takes no cell: in "3.14", '3' takes the point, j jumps from 0 to
            ' 2, and '1' is next.
            If digdot = "." Then

                j = j + 2
            Else
                j = j + 1
            End If
            i = i + 1
        Loop

    End Sub

    ''' <summary>
    ''' Draws one digit in the DigW x DigH cell at logical (x, y): each lit segment a-g is filled in
    ''' LedColor, and the decimal point sits at the cell's lower right.
    ''' </summary>
    Private Sub DrawOneDisplay(ByVal x As Double, ByVal y As Double, ByVal seg As SevenSegment)
        ' With DigW 24: t = 4 is the bar thickness, w = 18 leaves the right part of the cell for
        ' the dot, and mid = (48 - 4) / 2 = 22 is the top edge of bar g.
        Dim t As Single = CSng(DigW / 6)
        Dim w As Single = CSng(DigW) - 1.5F * t
        Dim h As Single = CSng(DigH)
        Dim l As Single = CSng(x)
        Dim tp As Single = CSng(y)
        Dim mid As Single = tp + (h - t) / 2
        Dim br As New SolidBrush(LedColor)
        If seg.a Then MyGraphic.FillRectangle(br, l + t, tp, w - 2 * t, t)
        ' Upper vertical bars run from tp + t to mid, here 18 units tall.
        If seg.b Then MyGraphic.FillRectangle(br, l + w - t, tp + t, t, mid - tp - t)
        ' Lower bars run from mid + t to h - t: 48 - 8 - 22 = 18 units, matching the upper ones.
        If seg.c Then MyGraphic.FillRectangle(br, l + w - t, mid + t, t, tp + h - 2 * t - mid)
        If seg.d Then MyGraphic.FillRectangle(br, l + t, tp + h - t, w - 2 * t, t)
        If seg.e Then MyGraphic.FillRectangle(br, l, mid + t, t, tp + h - 2 * t - mid)
        If seg.f Then MyGraphic.FillRectangle(br, l, tp + t, t, mid - tp - t)
        If seg.g Then MyGraphic.FillRectangle(br, l + t, mid, w - 2 * t, t)
        ' The dot sits at x 19 to 23, inside the 24-unit cell and clear of the right bars.
        If seg.dot Then MyGraphic.FillEllipse(br, l + w + t / 4, tp + h - t, t, t)
        br.Dispose()
    End Sub

    End Class
