' Reads an inductance, capacitance and resistance meter over a serial link and turns its binary
' frames into public fields. The class is itself a SerialPort. Connect opens it with fixed line
' settings, and ReadIncomBytes drains the pending bytes into an array. Decoding searches that
' array for the latest complete 17-byte frame and unpacks it. It copies the frame into
' AvailableByte, splits each byte into Bit_Status through TreatBitStatus, then reads modes,
' frequency, tolerance, readings and display states out of those bits. The properties and public
' fields always show the last accepted frame, and a buffer with no acceptable frame leaves them
' untouched.
Imports System
Imports System.IO
Imports System.IO.Ports

Public Class DE5000
    Inherits SerialPort

    Private PerformFreq As Long

    ''' <summary>
    ''' Windows timer entry points. The kernel32 pair fill X with the performance counter or its
    ''' ticks per second, and return nonzero on success.
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As UInteger

    Public Declare Function QueryPerformanceCounter Lib "Kernel32" (ByRef X As Long) As Short

    Public Declare Function QueryPerformanceFrequency Lib "Kernel32" (ByRef X As Long) As Short

    Public Const NullMaxValue As Long = Long.MaxValue

    ''' <summary>
    ''' Only Connect sets this True, after Open succeeds, and only Disconnect sets it False, after
    ''' Close. It does not follow opens or closes made through the inherited SerialPort members.
    ''' </summary>
    Private TIsConnected As Boolean = False
    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return TIsConnected
        End Get
    End Property

    ''' <summary>
    ''' Reports the auto-LCR flag, bit 5 of frame byte 2, from the last decoded frame.
    ''' </summary>
    Public ReadOnly Property AutoLCR_Mode() As Boolean
        Get
            Return Status_AutoLCR
        End Get
    End Property

    ''' <summary>
    ''' Reading scaled by its decimal-point code but not by its unit power.
    ''' Primary_Reading_RealValue holds the value in base units.
    ''' </summary>
    Public ReadOnly Property PriReadingValue() As Double
        Get
            Return Primary_Reading_Value
        End Get
    End Property

    ''' <summary>
    ''' Same as the primary: decimal scaling only, with Secondary_Reading_RealValue carrying the
    ''' unit power.
    ''' </summary>
    Public ReadOnly Property SecReadingValue() As Double
        Get
            Return Secondary_Reading_Value
        End Get
    End Property

    ''' <summary>
    ''' Holds offsets 0 to 16 of the last accepted frame. New Byte(16) gives 17 elements, matching
    ''' the frame length Decoding demands.
    ''' </summary>
    Private AvailableByte() As Byte = New Byte(16) {}
    ''' <summary>
    ''' Bit n of frame byte k is stored as 0 or 1 at (k, n). Each accepted frame rewrites all 17
    ''' rows, so no bits carry over from an earlier frame.
    ''' </summary>
    Private Bit_Status(16, 7) As Byte

    ''' <summary>
    ''' A frame starts with the pair 00 0D (ByteStart, ByteEnd0) and ends with 0D 0A (ByteEnd0,
    ''' ByteEnd1). ByteLength is used only as ByteLength - 2 = 17, the frame size, and ByteLength -
    ''' 3 = 16, the lowest index the final LF can sit at.
    ''' </summary>
    Private Const ByteStart As Byte = 0
    Private Const ByteLength As Byte = 19
    Private Const ByteEnd0 As Byte = 13
    Private Const ByteEnd1 As Byte = 10


    '2010/3/28 Tools
    Public Function Connect() As Boolean
        ' Opens the port at 9600 baud, 8 data bits, no parity, one stop bit and no handshake. If
        ' the port is already open, it does nothing. Returns True when the port is connected.
        Dim IsRePort As Boolean
        ' Counts failed Open attempts. Only access-denied failures are retried, up to 20 times, so
        ' the port is tried at most 21 times.
        Dim i As Integer
        i = 0
        IsRePort = False

        Do
            IsRePort = False
            Try

                ' If the port is already open, nothing is reset, and the result is whatever
                ' TIsConnected already holds.
                If IsOpen = False Then
                    ' ReadBufferSize can only be set while the port is closed, so it must come
                    ' before Open. PortName is not set here, so the caller chooses it beforehand.
                    ReadBufferSize = 65536
                    BaudRate = 9600
                    DataBits = 8
                    StopBits = StopBits.One
                    Parity = Parity.None
                    Handshake = Handshake.None
                    Open()
                    TIsConnected = True
                End If

            Catch ex As Exception
                i = i + 1
                ' Exceptions are matched by type name rather than by type, so a subclass of
                ' IOException goes to the last branch, which shows the same message. The 21st
                ' access failure also lands there, ending the loop with TIsConnected unchanged.
                If ex.GetType.Name = "UnauthorizedAccessException" And i <= 20 Then
                    IsRePort = True
                    Delay(50)
                ElseIf ex.GetType.Name = "IOException" Then
                    MsgBox(ex.ToString)
                Else

                    MsgBox(ex.ToString)
                End If

            End Try

        Loop Until IsRePort = False

        ' Returns False when every attempt failed, provided the port was not connected before the
        ' call.
        Return TIsConnected
    End Function

    ''' <summary>
    ''' TIsConnected is cleared only after Close returns. If Close throws, the flag stays True and
    ''' the exception reaches the caller.
    ''' </summary>
    Public Sub Disconnect()
        Try
            If IsOpen Then

                ' Drops any pending input before closing. (Mono's ReadExisting waits for a byte when
                ' none is pending, which hangs on a port that sends nothing.)
                DiscardInBuffer()
                Close()
                TIsConnected = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Moves every byte the driver reports as pending into InByte, resized to exactly that count,
    ''' and returns True. It returns False with InByte set to Nothing when nothing is pending, False
    ''' with InByte untouched when the port is closed, and False on any exception. Decoding returns
    ''' False for a Nothing array, so its output can be passed straight to Decoding.
    ''' </summary>
    Public Function ReadIncomBytes(ByRef InByte() As Byte) As Boolean

        If IsOpen = False Then
            Return False

        End If
        Try
            Dim I As Integer = BytesToRead

            If I > 0 Then

                ReDim InByte(I - 1)

                Read(InByte, 0, I)

                Return True
            Else
                InByte = Nothing
                Return False
            End If

        Catch ex As TimeoutException
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Status_HOLD As Boolean

    Public Status_RELRF As Boolean
    Public Status_REL As Boolean
    Public Status_CAL As Boolean
    Public Status_Sort As Boolean

    Public Status_AutoLCR As Boolean


    Public Status_AutoMode As Boolean

    Public Status_ModeSeries As Boolean
    Public Status_ModeParallel As Boolean


    ''' <summary>
    ''' Label for the primary reading: the series or parallel measure-mode label if one matched,
    ''' else "Auto LCR" when that bit is set, else empty.
    ''' </summary>
    Public PriMode As String

    Public Status_BatteryLife As String

    Public Status_TestFreq As Integer
    Public Status_TestFreq_100Hz As Boolean
    Public Status_TestFreq_120Hz As Boolean
    Public Status_TestFreq_1KHz As Boolean
    Public Status_TestFreq_10KHz As Boolean
    Public Status_TestFreq_100KHz As Boolean


    ''' <summary>
    ''' Sort limits in percent around the nominal value. Both are 0 when no tolerance code matches.
    ''' </summary>
    Public Status_SortTolUS As Double
    Public Status_SortTolLS As Double
    Public Status_SortTolString As String
    Public Status_Sort_None As Boolean
    Public Status_SortTol_Dot25 As Boolean
    Public Status_SortTol_Dot5 As Boolean
    Public Status_SortTol_1 As Boolean
    Public Status_SortTol_2 As Boolean
    Public Status_SortTol_5 As Boolean
    Public Status_SortTol_10 As Boolean
    Public Status_SortTol_20 As Boolean
    Public Status_SortTol_80 As Boolean

    Public Status_MMode_None As Boolean
    Public Status_MMode_L As Boolean
    Public Status_MMode_C As Boolean
    Public Status_MMode_R As Boolean
    Public Status_MMode_DCR As Boolean
    Public Status_MMode As String

    ''' <summary>
    ''' Primary_Reading_Value is the signed 16-bit count from offsets 6 and 7, scaled by the decimal
    ''' code. Primary_Reading_Power is the multiplier for Primary_Unit, and
    ''' Primary_Reading_RealValue is their product in base units.
    ''' </summary>
    Public Primary_Reading_Value As Double
    Public Primary_Unit As String
    Public Primary_Reading_RealValue As Double
    Public Primary_Reading_Power As Double
    Public PriCountAfterPoint As Integer
    Public Primary_Contents As String
    Public Primary_Show_Dash As Boolean
    Public Primary_Show_OL As Boolean
    Public Primary_Display_Count As Integer

    Public Secondary_Mode_None As Boolean
    Public Secondary_Mode_D As Boolean
    Public Secondary_Mode_Q As Boolean
    Public Secondary_Mode_ESR As Boolean
    Public Secondary_Mode_Rp As Boolean
    Public Secondary_Mode_Theta As Boolean

    Public Secondary_Reading_Value As Double
    Public Secondary_Unit As String
    Public Secondary_Reading_RealValue As Double
    Public Secondary_Reading_Power As Double
    Public SecCountAfterPoint As Integer
    Public Secondary_Contents As String
    Public Secondary_Show_Dash As Boolean
    Public Secondary_Show_OL As Boolean
    Public Secondary_Display_Count As Integer

    ''' <summary>
    ''' Finds the last complete frame in RawData, unpacks it into the public fields and returns
    ''' True. It returns False for Nothing, for a buffer with neither marker, or when the last
    ''' terminator does not end exactly 17 bytes after the chosen start.
    ''' </summary>
    Public Function Decoding(ByVal RawData() As Byte, ByRef OverflowByteCount As Integer) As Boolean
        Dim StartIndex As Integer
        Dim LastEndIndex As Integer = -1
        Dim LastStartIndex As Integer = -1
        Dim AvailableByte_2Byte(1) As Byte
        Dim i As Integer
        Dim TbyteIndex As Integer
        Dim TempMode As String
        Dim TAfterPoint As String
        Dim TStr() As String
        Dim TstrUnit As String
        Dim TstrRange As String
        Dim TMode As String
        Dim TDecPoint As String
        Dim TUnit As String
        Dim TSignal As String


        If RawData Is Nothing Then
            Return False
        End If


        ' The loop stops one byte short of the end so RawData(i + 1) stays in range. An array of
        ' fewer than two bytes finds nothing and returns False below.
        For i = 0 To UBound(RawData) - 1
            ' A 00 0D pair counts as a start only at index 0 or right after an LF, so such a pair
            ' inside a frame's data is ignored unless an LF precedes it.
            If RawData(i) = ByteStart And RawData(i + 1) = ByteEnd0 Then
                If i > 0 Then
                    If RawData(i - 1) = ByteEnd1 Then
                        'Food With full packet before BadFood
                        LastStartIndex = i
                    End If
                Else
                    'Food With start and end 
                    LastStartIndex = i
                End If
            End If
            ' LastEndIndex is the index of the LF, not the CR. StartIndex moves only when the last
            ' start seen comes before this terminator.
            If RawData(i) = ByteEnd0 And RawData(i + 1) = ByteEnd1 Then
                LastEndIndex = i + 1
                If LastStartIndex < LastEndIndex Then
                    StartIndex = LastStartIndex
                End If
            End If
        Next

        ' Example: one whole frame at 0 to 16 plus the first bytes of the next from 17 ends the
        ' scan with LastEndIndex 16, StartIndex 0 and LastStartIndex 17, so the whole frame is
        ' decoded and the partial one ignored. With two whole frames, at 0 to 16 and 17 to 33, the
        ' second end moves StartIndex to 17 and only the later frame is decoded.
        If LastStartIndex < 0 And LastEndIndex < 0 Then
            Return False
        End If

        ' The LF must sit at index 16 or later, and the span from start to LF must be exactly 17
        ' bytes. If only one marker was found, StartIndex is 0 or -1 and this test fails. Failure
        ' falls to the empty Else, so the function returns False, the Boolean default, and all
        ' fields keep the previous frame.
        If LastEndIndex >= (ByteLength - 3) And (LastEndIndex - StartIndex + 1) = (ByteLength - 2) Then

            ' Copies the frame into AvailableByte at offsets 0 to 16, splitting each byte into
            ' Bit_Status as it goes.
            For TbyteIndex = StartIndex To LastEndIndex
                AvailableByte(TbyteIndex - StartIndex) = RawData(TbyteIndex)
                TreatBitStatus(AvailableByte(TbyteIndex - StartIndex), TbyteIndex - StartIndex)
            Next

            ' Cleared first so that a frame with no auto-LCR bit and no matching measure mode
            ' leaves PriMode empty.
            PriMode = ""

            ' Byte 2 holds eight independent flags. Bit 0 is hold, 1 RELRF, 2 REL, 3 CAL, 4 sort,
            ' 5 auto LCR, 6 auto mode and 7 parallel.
            If Bit_Status(2, 0) Then
                Status_HOLD = True
            Else
                Status_HOLD = False
            End If

            If Bit_Status(2, 1) Then
                Status_RELRF = True
            Else
                Status_RELRF = False
            End If

            If Bit_Status(2, 2) Then
                Status_REL = True
            Else
                Status_REL = False
            End If
            If Bit_Status(2, 3) Then
                Status_CAL = True
            Else
                Status_CAL = False
            End If

            If Bit_Status(2, 4) Then
                Status_Sort = True
            Else
                Status_Sort = False
            End If

            If Bit_Status(2, 5) Then
                Status_AutoLCR = True
                PriMode = "Auto LCR"
            Else
                Status_AutoLCR = False
            End If

            If Bit_Status(2, 6) Then
                Status_AutoMode = True
            Else
                Status_AutoMode = False
            End If

            ' Exactly one of parallel and series is True. The measure-mode labels and the ESR or
            ' Rp choice further down read this pair, so this step must stay before them.
            If Bit_Status(2, 7) Then
                Status_ModeParallel = True
                Status_ModeSeries = False
            Else
                Status_ModeParallel = False
                Status_ModeSeries = True
            End If

            ' Bits are joined most significant first as a text of 0s and 1s. For example, byte 3
            ' with bit 4 set and bit 3 clear gives "10". Two bits give four codes, and all four
            ' are covered.
            TempMode = Bit_Status(3, 4) & Bit_Status(3, 3)
            If TempMode = "00" Then
                Status_BatteryLife = "L5"
            ElseIf TempMode = "01" Then
                Status_BatteryLife = "L30"
            ElseIf TempMode = "10" Then
                Status_BatteryLife = "L60"
            ElseIf TempMode = "11" Then
                Status_BatteryLife = "H60"
            End If

            Status_TestFreq = 0
            Status_TestFreq_100Hz = False
            Status_TestFreq_120Hz = False
            Status_TestFreq_1KHz = False
            Status_TestFreq_10KHz = False
            Status_TestFreq_100KHz = False

            ' Bits 7 to 5 of byte 3 give the test frequency in hertz. Codes 101 to 111 leave
            ' Status_TestFreq at 0 with every frequency flag False, since all were cleared just
            ' above.
            TempMode = Bit_Status(3, 7) & Bit_Status(3, 6) & Bit_Status(3, 5)
            If TempMode = "000" Then
                Status_TestFreq = 100
                Status_TestFreq_100Hz = True

            ElseIf TempMode = "001" Then
                Status_TestFreq = 120
                Status_TestFreq_120Hz = True

            ElseIf TempMode = "010" Then
                Status_TestFreq = 1000
                Status_TestFreq_1KHz = True

            ElseIf TempMode = "011" Then
                Status_TestFreq = 10000
                Status_TestFreq_10KHz = True

            ElseIf TempMode = "100" Then
                Status_TestFreq = 100000
                Status_TestFreq_100KHz = True
            End If

            Status_SortTolUS = 0
            Status_SortTolLS = 0
            Status_SortTolString = ""
            Status_SortTol_Dot25 = False
            Status_SortTol_Dot5 = False
            Status_SortTol_1 = False
            Status_SortTol_2 = False
            Status_SortTol_5 = False
            Status_SortTol_10 = False
            Status_SortTol_20 = False
            Status_SortTol_80 = False
            Status_Sort_None = False

            ' The low nibble of byte 4 picks the sort tolerance. Codes 0000 to 0010 and 1011 to
            ' 1111 set Status_Sort_None, with both limits 0 and an empty string. Code 1010 is the
            ' only asymmetric band, +80 and -20.
            TempMode = Bit_Status(4, 3) & Bit_Status(4, 2) & Bit_Status(4, 1) & Bit_Status(4, 0)
            If TempMode = "0011" Then
                Status_SortTolUS = 0.25
                Status_SortTolLS = -0.25
                Status_SortTolString = "+/-0.25%"
                Status_SortTol_Dot25 = True

            ElseIf TempMode = "0100" Then
                Status_SortTolUS = 0.5
                Status_SortTolLS = -0.5
                Status_SortTolString = "+/-0.5%"
                Status_SortTol_Dot5 = True

            ElseIf TempMode = "0101" Then
                Status_SortTolUS = 1.0
                Status_SortTolLS = -1.0
                Status_SortTolString = "+/-1%"
                Status_SortTol_1 = True

            ElseIf TempMode = "0110" Then
                Status_SortTolUS = 2.0
                Status_SortTolLS = -2.0
                Status_SortTolString = "+/-2%"
                Status_SortTol_2 = True

            ElseIf TempMode = "0111" Then
                Status_SortTolUS = 5.0
                Status_SortTolLS = -5.0
                Status_SortTolString = "+/-5%"
                Status_SortTol_5 = True

            ElseIf TempMode = "1000" Then
                Status_SortTolUS = 10.0
                Status_SortTolLS = -10.0
                Status_SortTolString = "+/-10%"
                Status_SortTol_10 = True

            ElseIf TempMode = "1001" Then
                Status_SortTolUS = 20.0
                Status_SortTolLS = -20.0
                Status_SortTolString = "+/-20%"
                Status_SortTol_20 = True

            ElseIf TempMode = "1010" Then
                Status_SortTolUS = 80
                Status_SortTolLS = -20
                Status_SortTolString = "+80%/-20%"
                Status_SortTol_80 = True
            Else
                Status_Sort_None = True
            End If

            Status_MMode_None = False
            Status_MMode_L = False
            Status_MMode_C = False
            Status_MMode_R = False
            Status_MMode_DCR = False
            ' Bits 2 to 0 of byte 5 pick L, C, R or DCR. For the first three, s or p is added from
            ' the series or parallel bit, so 010 in parallel gives "Cp". Codes 101 to 111 clear
            ' every flag but keep Status_MMode from the previous frame and PriMode as set before
            ' this step.
            TempMode = Bit_Status(5, 2) & Bit_Status(5, 1) & Bit_Status(5, 0)
            If TempMode = "000" Then
                Status_MMode_None = True
                Status_MMode = "None"

            ElseIf TempMode = "001" Then
                Status_MMode_L = True
                Status_MMode = "L"
                If Status_ModeParallel Then
                    PriMode = "Lp"
                Else
                    PriMode = "Ls"
                End If

            ElseIf TempMode = "010" Then
                Status_MMode_C = True
                Status_MMode = "C"
                If Status_ModeParallel Then
                    PriMode = "Cp"
                Else
                    PriMode = "Cs"
                End If

            ElseIf TempMode = "011" Then
                Status_MMode_R = True
                Status_MMode = "R"
                If Status_ModeParallel Then
                    PriMode = "Rp"
                Else
                    PriMode = "Rs"
                End If

            ElseIf TempMode = "100" Then
                Status_MMode_DCR = True
                Status_MMode = "DCR"
                PriMode = "DCR"
            End If

            ' Offset 6 is the high byte and 7 the low byte. Swapping them into AvailableByte_2Byte
            ' lets BitConverter read the pair correctly on a little-endian host. For example, 01
            ' 2C gives 300 and FF 38 gives -200.
            AvailableByte_2Byte(0) = AvailableByte(7)
            AvailableByte_2Byte(1) = AvailableByte(6)
            Primary_Reading_Value = BitConverter.ToInt16(AvailableByte_2Byte, 0)

            ' Bits 2 to 0 of byte 8 count the digits after the decimal point and scale the reading
            ' in place, so 300 with code 010 becomes 3.00. Codes 101 to 111 leave the value
            ' unscaled and PriCountAfterPoint from the previous frame.
            TAfterPoint = Bit_Status(8, 2) & Bit_Status(8, 1) & Bit_Status(8, 0)
            If TAfterPoint = "000" Then
                PriCountAfterPoint = 0
            ElseIf TAfterPoint = "001" Then
                Primary_Reading_Value = Primary_Reading_Value * 0.1
                PriCountAfterPoint = 1
            ElseIf TAfterPoint = "010" Then
                Primary_Reading_Value = Primary_Reading_Value * 0.01
                PriCountAfterPoint = 2
            ElseIf TAfterPoint = "011" Then
                Primary_Reading_Value = Primary_Reading_Value * 0.001
                PriCountAfterPoint = 3
            ElseIf TAfterPoint = "100" Then
                Primary_Reading_Value = Primary_Reading_Value * 0.0001
                PriCountAfterPoint = 4
            End If

            ' Bits 7 to 3 of byte 8 pick the unit and its power of ten. Continuing the example,
            ' byte 8 = 0x52 gives unit code 01010 (nF) and decimal code 010, so 300 becomes 3.00
            ' and the real value is 3.00e-9. Codes 00000 and 00100 both mean no unit. Codes above
            ' 01100 keep the previous unit, power and real value.
            TStr = {Bit_Status(8, 7), Bit_Status(8, 6), Bit_Status(8, 5), Bit_Status(8, 4), Bit_Status(8, 3)}
            TstrUnit = String.Concat(TStr)
            If TstrUnit = "00000" Then

                Primary_Unit = "None"
                Primary_Reading_Power = 1.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00001" Then
                Primary_Unit = "OHM"
                Primary_Reading_Power = 1.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00010" Then
                Primary_Unit = "KOHM"
                Primary_Reading_Power = 1000.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00011" Then
                Primary_Unit = "MOHM"
                Primary_Reading_Power = 1000000.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00100" Then
                Primary_Unit = "None"
                Primary_Reading_Power = 1.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00101" Then
                Primary_Unit = "uH"
                Primary_Reading_Power = 0.000001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00110" Then
                Primary_Unit = "mH"
                Primary_Reading_Power = 0.001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "00111" Then
                Primary_Unit = "H"
                Primary_Reading_Power = 1.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "01000" Then
                Primary_Unit = "KH"
                Primary_Reading_Power = 1000.0
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "01001" Then
                Primary_Unit = "pF"
                Primary_Reading_Power = 0.000000000001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "01010" Then
                Primary_Unit = "nF"
                Primary_Reading_Power = 0.000000001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "01011" Then
                Primary_Unit = "uF"
                Primary_Reading_Power = 0.000001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            ElseIf TstrUnit = "01100" Then
                Primary_Unit = "mF"
                Primary_Reading_Power = 0.001
                Primary_Reading_RealValue = Primary_Reading_Value * Primary_Reading_Power
            End If

            ' Bits 4 to 0 of byte 9 say what the primary display shows: 00000 means a number, and
            ' other codes mean fixed texts such as blanks, dashes, OL, OFF, Err, Pass, Fail, Open
            ' or Srt. Codes above 01010 keep the previous Primary_Contents.
            TStr = {Bit_Status(9, 4), Bit_Status(9, 3), Bit_Status(9, 2), Bit_Status(9, 1), Bit_Status(9, 0)}
            TstrRange = String.Concat(TStr)
            If TstrRange = "00000" Then
                Primary_Contents = "Number"

                ' The "Number" placeholder is always replaced, because PriCountAfterPoint only
                ' ever holds 0 to 4. The text is rounded to that many decimals, such as 3.00,
                ' using the current culture's decimal separator.
                Select Case PriCountAfterPoint
                    Case 0
                        Primary_Contents = Format(Primary_Reading_Value, "0")
                    Case 1
                        Primary_Contents = Format(Primary_Reading_Value, "0.0")
                    Case 2
                        Primary_Contents = Format(Primary_Reading_Value, "0.00")
                    Case 3
                        Primary_Contents = Format(Primary_Reading_Value, "0.000")
                    Case 4
                        Primary_Contents = Format(Primary_Reading_Value, "0.0000")
                End Select

            ElseIf TstrRange = "00001" Then
                Primary_Contents = "    "
            ElseIf TstrRange = "00010" Then
                Primary_Contents = "----"
            ElseIf TstrRange = "00011" Then
                Primary_Contents = "  OL. "
            ElseIf TstrRange = "00100" Then
                Primary_Contents = "OFF" 'Meter Off
            ElseIf TstrRange = "00101" Then
                Primary_Contents = ""
            ElseIf TstrRange = "00110" Then
                Primary_Contents = "Err"
            ElseIf TstrRange = "00111" Then
                Primary_Contents = "Pass"
            ElseIf TstrRange = "01000" Then
                Primary_Contents = "Fail"
            ElseIf TstrRange = "01001" Then
                Primary_Contents = "Open"
            ElseIf TstrRange = "01010" Then
                Primary_Contents = "Srt"
            End If

            ' Bits 5 and 6 of byte 9 are separate dash and OL flags, independent of the text code
            ' above.
            If Bit_Status(9, 5) = 1 Then
                Primary_Show_Dash = True
            Else
                Primary_Show_Dash = False
            End If

            If Bit_Status(9, 6) = 1 Then
                Primary_Show_OL = True
            Else
                Primary_Show_OL = False
            End If

            ' Bit 7 gives the display range: 20000 counts when set, 2000 when clear.
            If Bit_Status(9, 7) = 1 Then
                Primary_Display_Count = 20000
            Else
                Primary_Display_Count = 2000
            End If


            Secondary_Mode_None = False
            Secondary_Mode_D = False
            Secondary_Mode_Q = False
            Secondary_Mode_ESR = False
            Secondary_Mode_Rp = False
            Secondary_Mode_Theta = False
            ' Bits 2 to 0 of byte 10 pick the secondary quantity. The flags were cleared above, so
            ' an unknown code leaves them all False and only writes the bits to the debug output.
            TMode = Bit_Status(10, 2) & Bit_Status(10, 1) & Bit_Status(10, 0)
            If TMode = "000" Then
                Secondary_Mode_None = True
            ElseIf TMode = "001" Then
                Secondary_Mode_D = True
            ElseIf TMode = "010" Then
                Secondary_Mode_Q = True
            ElseIf TMode = "011" Then
                ' Code 011 means ESR in series mode and Rp in parallel mode, read from the byte 2
                ' bit decoded earlier.
                If Status_ModeSeries Then
                    Secondary_Mode_ESR = True
                Else
                    Secondary_Mode_Rp = True
                End If
            ElseIf TMode = "100" Then
                Secondary_Mode_Theta = True
            Else
                Debug.Print("Bit_Status(10, 2) & Bit_Status(10, 1) & Bit_Status(10, 0) => " & Bit_Status(10, 2) & Bit_Status(10, 1) & Bit_Status(10, 0))
            End If

            ' Same big-endian pair as the primary reading, here at offsets 11 and 12.
            AvailableByte_2Byte(0) = AvailableByte(12)
            AvailableByte_2Byte(1) = AvailableByte(11)
            Secondary_Reading_Value = BitConverter.ToInt16(AvailableByte_2Byte, 0)


            ' Byte 13 follows the layout of byte 8: decimal count in bits 2 to 0, unit in bits 7
            ' to 3.
            TDecPoint = Bit_Status(13, 2) & Bit_Status(13, 1) & Bit_Status(13, 0)
            If TDecPoint = "000" Then
                SecCountAfterPoint = 0
            ElseIf TDecPoint = "001" Then
                Secondary_Reading_Value = Secondary_Reading_Value * 0.1
                SecCountAfterPoint = 1
            ElseIf TDecPoint = "010" Then
                Secondary_Reading_Value = Secondary_Reading_Value * 0.01
                SecCountAfterPoint = 2
            ElseIf TDecPoint = "011" Then
                Secondary_Reading_Value = Secondary_Reading_Value * 0.001
                SecCountAfterPoint = 3
            ElseIf TDecPoint = "100" Then
                Secondary_Reading_Value = Secondary_Reading_Value * 0.0001
                SecCountAfterPoint = 4
            End If

            TStr = {Bit_Status(13, 7), Bit_Status(13, 6), Bit_Status(13, 5), Bit_Status(13, 4), Bit_Status(13, 3)}
            TUnit = String.Concat(TStr)
            If TUnit = "00000" Then

                Secondary_Unit = "None"
                Secondary_Reading_Power = 1.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00001" Then
                Secondary_Unit = "OHM"
                Secondary_Reading_Power = 1.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00010" Then
                Secondary_Unit = "KOHM"
                Secondary_Reading_Power = 1000.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00011" Then
                Secondary_Unit = "MOHM"
                Secondary_Reading_Power = 1000000.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00100" Then
                Secondary_Unit = "None"
                Secondary_Reading_Power = 1.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00101" Then
                Secondary_Unit = "uH"
                Secondary_Reading_Power = 0.000001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00110" Then
                Secondary_Unit = "mH"
                Secondary_Reading_Power = 0.001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "00111" Then
                Secondary_Unit = "H"
                Secondary_Reading_Power = 1.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01000" Then
                Secondary_Unit = "KH"
                Secondary_Reading_Power = 1000.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01001" Then
                Secondary_Unit = "pF"
                Secondary_Reading_Power = 0.000000000001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01010" Then
                Secondary_Unit = "nF"
                Secondary_Reading_Power = 0.000000001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01011" Then
                Secondary_Unit = "uF"
                Secondary_Reading_Power = 0.000001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01100" Then
                Secondary_Unit = "mF"
                Secondary_Reading_Power = 0.001
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01101" Then
                Secondary_Unit = "%"
                Secondary_Reading_Power = 0.01
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            ElseIf TUnit = "01110" Then
                Secondary_Unit = "deg"
                Secondary_Reading_Power = 1.0
                Secondary_Reading_RealValue = Secondary_Reading_Value * Secondary_Reading_Power
            End If

            ' Bits 4 to 0 of byte 14 select the secondary text the same way byte 9 does for the
            ' primary. Some fixed texts differ in padding, such as " OL. " here against "  OL. "
            ' there.
            TStr = {Bit_Status(14, 4), Bit_Status(14, 3), Bit_Status(14, 2), Bit_Status(14, 1), Bit_Status(14, 0)}
            TSignal = String.Concat(TStr)
            If TSignal = "00000" Then
                Secondary_Contents = "Number"

                Select Case SecCountAfterPoint
                    Case 0
                        Secondary_Contents = Format(Secondary_Reading_Value, "0")
                    Case 1
                        Secondary_Contents = Format(Secondary_Reading_Value, "0.0")
                    Case 2
                        Secondary_Contents = Format(Secondary_Reading_Value, "0.00")
                    Case 3
                        Secondary_Contents = Format(Secondary_Reading_Value, "0.000")
                    Case 4
                        Secondary_Contents = Format(Secondary_Reading_Value, "0.0000")
                End Select

            ElseIf TSignal = "00001" Then
                Secondary_Contents = "    "
            ElseIf TSignal = "00010" Then
                Secondary_Contents = "----"
            ElseIf TSignal = "00011" Then
                Secondary_Contents = " OL. "
            ElseIf TSignal = "00100" Then
                Secondary_Contents = " OFF"
            ElseIf TSignal = "00101" Then
                Secondary_Contents = ""
            ElseIf TSignal = "00110" Then
                Secondary_Contents = " Err"
            ElseIf TSignal = "00111" Then
                Secondary_Contents = "Pass"
            ElseIf TSignal = "01000" Then
                Secondary_Contents = "Fail"
            ElseIf TSignal = "01001" Then
                Secondary_Contents = "Open"
            ElseIf TSignal = "01010" Then
                Secondary_Contents = "Srt"
            End If


            ' The secondary dash, OL and count flags are bits 5 to 7 of offset 14, as the primary
            ' ones are of offset 9.
            If Bit_Status(14, 5) = 1 Then
                Secondary_Show_Dash = True
            Else
                Secondary_Show_Dash = False
            End If

            If Bit_Status(14, 6) = 1 Then
                Secondary_Show_OL = True
            Else
                Secondary_Show_OL = False
            End If

            If Bit_Status(14, 7) = 1 Then
                Secondary_Display_Count = 20000
            Else
                Secondary_Display_Count = 2000
            End If

            ' Offsets 0 and 1 hold the start pair and 15 and 16 the 0D 0A terminator. None of
            ' these four is read back as data.
            Return True
        Else

        End If
    End Function


    ''' <summary>
    ''' Splits TByte into row ByteIndex of Bit_Status, bit n going to column n as 0 or 1; for
    ''' example, 0x52 sets columns 6, 4 and 1. ByteIndex must be 0 to 16, the rows Bit_Status has,
    ''' which the frame offsets passed by Decoding always are.
    ''' </summary>
    Private Sub TreatBitStatus(ByVal TByte As Byte, ByVal ByteIndex As Byte)
        If (TByte And &H80) = 0 Then
            Bit_Status(ByteIndex, 7) = 0
        Else
            Bit_Status(ByteIndex, 7) = 1
        End If

        If (TByte And &H40) = 0 Then
            Bit_Status(ByteIndex, 6) = 0
        Else
            Bit_Status(ByteIndex, 6) = 1
        End If

        If (TByte And &H20) = 0 Then
            Bit_Status(ByteIndex, 5) = 0
        Else
            Bit_Status(ByteIndex, 5) = 1
        End If

        If (TByte And &H10) = 0 Then
            Bit_Status(ByteIndex, 4) = 0
        Else
            Bit_Status(ByteIndex, 4) = 1
        End If

        If (TByte And &H8) = 0 Then
            Bit_Status(ByteIndex, 3) = 0
        Else
            Bit_Status(ByteIndex, 3) = 1
        End If

        If (TByte And &H4) = 0 Then
            Bit_Status(ByteIndex, 2) = 0
        Else
            Bit_Status(ByteIndex, 2) = 1
        End If

        If (TByte And &H2) = 0 Then
            Bit_Status(ByteIndex, 1) = 0
        Else
            Bit_Status(ByteIndex, 1) = 1
        End If

        If (TByte And &H1) = 0 Then
            Bit_Status(ByteIndex, 0) = 0
        Else
            Bit_Status(ByteIndex, 0) = 1
        End If
    End Sub

End Class
