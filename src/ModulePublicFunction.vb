' Provides shared helpers: Win32 timer declarations, straight-line interpolation, a serial port
' listing, and two millisecond waits that keep the user interface responsive, along with plot grid
' settings. Both Delay overloads read timeGetTime and correct its 32-bit wrap themselves.
Option Explicit On
Module ModulePublicFunction
    Declare Function timeGetTime Lib "winmm.dll" () As UInteger
    Declare Function timeBeginPeriod Lib "winmm.dll" (ByVal uPeriod As Long) As Long
    Declare Function timeEndPeriod Lib "winmm.dll" (ByVal uPeriod As Long) As Long
    Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short
    Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short


    Public Const DefaultPoints As Double = 1024 * 1024
    Public MyCOMPortCount As Integer


#Region " *** Plot Function ***"
    Public Const DefaultVpp As Double = 32767
    Public MouseLeftDownFlag As Boolean
    Public DefaultFormSize As Size

    Public XSubGridlineSpacing As Double
    Public YSubGridlineSpacing As Double
    Public XGridlineSpacing As Double
    Public YGridlineSpacing As Double
    Public XGridlineAuto As Boolean
    Public YGridlineAuto As Boolean
    Public XGridlineVisible As Boolean
    Public YGridlineVisible As Boolean
    Public XSubGridlineVisible As Boolean
    Public YSubGridlineVisible As Boolean
    Public GridBackgroundColor As Color
    Public GridPrimaryColor As Color
    Public GridSecondaryColor As Color
    Public Const BlankPointValue As Double = -9999

    ''' <summary>
    ''' For example, points (0, 0) and (10, 100) at X = 2.5 give 25; equal X1 and X2 give Infinity
    ''' or NaN instead of an error.
    ''' </summary>
    Public Function InterpolateY(ByRef X1 As Double, ByRef Y1 As Double, ByRef X2 As Double, ByRef Y2 As Double, ByRef X As Double) As Double
        '使用直線方程式內差，以計算中間值 
        InterpolateY = ((Y2 - Y1) / (X2 - X1)) * (X - X1) + Y1
    End Function
#End Region ' *** Plot Function ***

    ''' <summary>
    ''' With no serial ports it returns False and leaves PortNameList untouched; MyCOMPortCount is
    ''' updated in both cases.
    ''' </summary>
    Public Function ListComPorts(ByRef PortNameList() As String) As Boolean
        Dim MCount As Integer
        MCount = My.Computer.Ports.SerialPortNames.Count
        MyCOMPortCount = MCount
        If MCount > 0 Then
            ReDim PortNameList(MCount - 1)
            For I As Integer = 0 To MCount - 1
                PortNameList(I) = My.Computer.Ports.SerialPortNames(I)
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delay(ByVal Delay_mS As Long)
        Dim StartTimer As Long
        Dim StopTimer As Long
        If Delay_mS <= 0 Then
            Exit Sub
        End If
        Try
            StartTimer = timeGetTime
            ' Each pass sleeps 1 ms and calls DoEvents, so other event handlers can run during the
            ' wait; the body runs at least once because StopTimer starts at 0.
            While StopTimer < Delay_mS
                System.Threading.Thread.Sleep(1)
                Application.DoEvents()
                ' UInteger minus Long gives a Long, so a counter wrap yields a negative difference
                ' that adding 2^32 corrects, e.g. start 4294967290 and now 5 give −4294967285 +
                ' 4294967296 = 11 ms.
                StopTimer = (timeGetTime - StartTimer)
                If StopTimer < 0 Then StopTimer = StopTimer + 4294967296
            End While
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Time is measured from a caller-supplied timeGetTime value, so time already spent since
    ''' FromTimer counts toward the delay.
    ''' </summary>
    Public Sub Delay(ByVal Delay_mS As Long, ByVal FromTimer As Long)
        Dim StopTimer As Long
        If Delay_mS <= 0 Then
            Exit Sub
        End If
        Try
            While StopTimer < Delay_mS
                System.Threading.Thread.Sleep(1)
                Application.DoEvents()
                StopTimer = timeGetTime - FromTimer
                If StopTimer < 0 Then StopTimer = StopTimer + 4294967296
            End While
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Module
