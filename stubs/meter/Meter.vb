' Stand-in for the LCR meter, a device that is not to be had here. It makes a pseudo-terminal,
' links it as a serial port name (/dev/ttyUSB0 unless --port names another), and sends the
' meter's 17-byte frames on it (00 0D, 13 data bytes, 0D 0A, as DE5000.Decoding reads them):
' one frame about every half second, while a program has the port open. Each reading is one
' command-line argument of words; every 3 seconds it moves to the next, and after the last it
' starts over, until it is stopped.
'
'   mono Meter.exe [--port /dev/ttyUSB0] "Cs 4.700 uF D 0.0123 1kHz" "Rs OL KOHM 100Hz" ...
'
' The words of a reading, in any order:
'   Ls Lp Cs Cp Rs Rp DCR     the mode (series or parallel); Rp after a mode is the secondary Rp
'   a number, e.g. 4.700      the primary display's value, with as many decimals as written (up to
'                             4); a second number, or a number after Pass or Fail, goes to the
'                             secondary display
'   OHM KOHM MOHM uH mH H KH pF nF uF mF % deg
'                             the unit of the display that the last number (or OL) went to
'   OL                        over range on the primary display (the secondary if the primary is set)
'   D Q θ (or Theta) ESR Rp   what the secondary display shows; θ is in deg unless a unit follows
'   100Hz 120Hz 1kHz 10kHz 100kHz
'                             the test frequency (1kHz when none is given)
'   Sort T                    sorting with tolerance ±T % (T: 0.25 0.5 1 2 5 10 20, or 80 for +80/-20)
'   Pass Fail                 the sorting verdict on the primary display
'   REL RELRF                 the relative modes; give the deviation as the secondary, e.g. 5.00 %
'
' Examples: "Cs 4.700 uF D 0.0123 1kHz", "Lp 10.02 mH Q 25.3 100Hz", "Rs 1.000 KOHM θ -0.5 deg",
' "Cs Sort 5 Pass 4.700 uF", "REL Cs 4.935 uF 5.00 %", "REL RELRF Cs 4.700 uF 5.00 %".

Imports System.Runtime.InteropServices
Imports System.Threading

Module Meter
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLHUP As Short = &H10

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function write(ByVal fd As Integer, ByVal buf As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function poll(ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(ByVal target As String, ByVal linkpath As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function unlink(ByVal path As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc", SetLastError:=True)> Private Function tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
    End Function

    Function Main(ByVal args() As String) As Integer
        Dim port As String = "/dev/ttyUSB0"
        Dim frames As New List(Of Byte())
        Dim i As Integer = 0
        If args.Length >= 2 AndAlso args(0) = "--port" Then
            port = args(1)
            i = 2
        End If
        For i = i To args.Length - 1
            frames.Add(Frame(args(i)))
        Next
        If frames.Count = 0 Then
            Console.Error.WriteLine("usage: Meter.exe [--port /dev/ttyUSB0] ""Cs 4.700 uF D 0.0123 1kHz"" ...")
            Return 2
        End If

        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("cannot make a pseudo-terminal")
            Return 1
        End If
        Dim slave As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Opening and closing the other end once makes it raw, and leaves the master hung up
        ' until a program opens the port: frames are sent only while one reads them.
        Dim fd As Integer = open(slave, O_RDWR Or O_NOCTTY)
        Dim termios(255) As Byte
        tcgetattr(fd, termios)
        cfmakeraw(termios)
        tcsetattr(fd, 0, termios)
        close(fd)
        unlink(port)
        If symlink(slave, port) <> 0 Then
            Console.Error.WriteLine("cannot link " & port & " to " & slave)
            Return 1
        End If
        AddHandler Console.CancelKeyPress, Sub() unlink(port)
        Console.WriteLine(port & " -> " & slave)

        Dim start As DateTime = DateTime.Now
        Do
            Dim p As New PollFd With {.fd = master}
            poll(p, 1, 0)
            If (p.revents And POLLHUP) = 0 Then
                Dim f As Byte() = frames(CInt((DateTime.Now - start).TotalSeconds \ 3) Mod frames.Count)
                write(master, f, New IntPtr(f.Length))
            End If
            Thread.Sleep(500)
        Loop
    End Function

    ''' <summary>
    ''' Builds one frame from the words of a reading (see the top of this file).
    ''' </summary>
    Function Frame(ByVal reading As String) As Byte()
        Dim b(16) As Byte
        Dim units() As String = {"None", "OHM", "KOHM", "MOHM", "", "uH", "mH", "H", "KH", "pF", "nF", "uF", "mF", "%", "deg"}
        Dim tolerances() As String = {"0.25", "0.5", "1", "2", "5", "10", "20", "80"}
        Dim freqs() As String = {"100Hz", "120Hz", "1kHz", "10kHz", "100kHz"}
        Dim mode As String = ""
        Dim primarySet As Boolean = False
        Dim secondarySet As Boolean = False
        Dim lastDisplay As Integer = 0
        Dim freq As Integer = 2
        Dim secondaryIsTheta As Boolean = False
        Dim secondaryUnitSet As Boolean = False
        Dim words() As String = reading.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim w As Integer = 0
        b(0) = &H0 : b(1) = &HD : b(15) = &HD : b(16) = &HA
        b(3) = &H18
        While w < words.Length
            Dim word As String = words(w)
            Dim number As Double
            If Array.IndexOf(New String() {"Ls", "Lp", "Cs", "Cp", "Rs", "Rp", "DCR"}, word) >= 0 And mode = "" Then
                mode = word
                b(5) = CByte(Array.IndexOf(New String() {"L", "C", "R", "DCR"}, If(word = "DCR", word, word.Substring(0, 1))) + 1)
                If word.EndsWith("p") Then b(2) = b(2) Or CByte(&H80)
            ElseIf Double.TryParse(word, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
                Dim decimals As Integer = If(word.Contains("."), word.Length - word.IndexOf(".") - 1, 0)
                Dim raw As Short = CShort(Math.Round(number * 10 ^ decimals))
                Dim at As Integer = If(primarySet, 11, 6)
                b(at) = CByte((raw >> 8) And &HFF)
                b(at + 1) = CByte(raw And &HFF)
                b(at + 2) = CByte(b(at + 2) Or decimals)
                If primarySet Then secondarySet = True
                lastDisplay = If(primarySet, 1, 0)
                primarySet = True
            ElseIf Array.IndexOf(units, word) > 0 Then
                Dim at As Integer = If(lastDisplay = 1, 13, 8)
                b(at) = CByte((b(at) And &H7) Or (Array.IndexOf(units, word) << 3))
                If lastDisplay = 1 Then secondaryUnitSet = True
            ElseIf word = "OL" Then
                If primarySet Then
                    b(14) = 3
                    secondarySet = True
                    lastDisplay = 1
                Else
                    b(9) = 3
                    primarySet = True
                    lastDisplay = 0
                End If
            ElseIf word = "Pass" Or word = "Fail" Then
                b(9) = If(word = "Pass", CByte(7), CByte(8))
                primarySet = True
            ElseIf Array.IndexOf(New String() {"D", "Q", "ESR", "Rp", "θ", "Theta"}, word) >= 0 Then
                b(10) = CByte(Array.IndexOf(New String() {"", "D", "Q", "ESR", "θ"}, If(word = "Rp", "ESR", If(word = "Theta", "θ", word))))
                secondaryIsTheta = (b(10) = 4)
            ElseIf Array.IndexOf(freqs, word) >= 0 Then
                freq = Array.IndexOf(freqs, word)
            ElseIf word = "Sort" And w + 1 < words.Length Then
                w += 1
                b(2) = b(2) Or CByte(&H10)
                b(4) = CByte(Array.IndexOf(tolerances, words(w)) + 3)
            ElseIf word = "REL" Then
                b(2) = b(2) Or CByte(&H4)
            ElseIf word = "RELRF" Then
                b(2) = b(2) Or CByte(&H2)
            Else
                Throw New ArgumentException("unknown word in """ & reading & """: " & word)
            End If
            w += 1
        End While
        b(3) = CByte(b(3) Or (freq << 5))
        If Not primarySet Then b(9) = 1
        If Not secondarySet Then b(14) = 1
        If secondaryIsTheta And Not secondaryUnitSet Then b(13) = CByte((b(13) And &H7) Or (14 << 3))
        Return b
    End Function
End Module
