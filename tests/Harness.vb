Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's main window on an STA thread of its own, where My.Forms gives a fresh set of
''' the program's forms, pumps its messages, and answers its dialogs from a timer as a user would.
''' </summary>
Friend Class Ui
    Public Main As LCR.MDIMain
    ''' <summary>The texts of the message boxes that were answered.</summary>
    Public ReadOnly Boxes As New List(Of String)
    ''' <summary>The buttons to press in the next message boxes, in order; OK when empty.</summary>
    Public ReadOnly BoxAnswers As New Queue(Of String)
    ''' <summary>The file names to give the next file dialogs, in order.</summary>
    Public ReadOnly FileAnswers As New Queue(Of String)
    ''' <summary>Other dialogs: returns True when it handled the form.</summary>
    Public OnDialog As Func(Of Form, Boolean)

    Public Shared Sub Run(ByVal body As Action(Of Ui), Optional ByVal showMain As Boolean = True, Optional ByVal keepSettings As Boolean = False)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim t As New Thread(
            Sub()
                Dim ui As New Ui
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub() ui.Answer()
                ' Mono drops a timer started on a thread that has no message queue yet.
                Application.DoEvents()
                timer.Start()
                Try
                    ' The settings' defaults, whatever an earlier start saved (Mono's Reset reloads that).
                    If Not keepSettings Then
                        For Each p As Configuration.SettingsProperty In LCR.My.MySettings.Default.Properties
                            LCR.My.MySettings.Default(p.Name) = New Configuration.SettingsPropertyValue(p).PropertyValue
                        Next
                    End If
                    If showMain Then
                        LCR.DE5000PubFun.MyChart = Nothing
                        ui.Main = LCR.My.MyProject.Forms.MDIMain
                        ui.Main.Show()
                        ui.Pump(300)
                    End If
                    body(ui)
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If f.Modal Then f.Close()
                    Next
                    If ui.Main IsNot Nothing Then ui.Main.Close()
                    ui.Pump(100)
                    timer.Stop()
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Answering As Boolean

    Private Sub Answer()
        ' A dialog handler that pumps messages must not be entered again by this timer.
        If Answering Then Return
        Answering = True
        Try
            AnswerForms()
        Finally
            Answering = False
        End Try
    End Sub

    Private Sub AnswerForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim kind As String = f.GetType().Name
            If kind = "MessageBoxForm" Then
                Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Boxes.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                Dim press As String = If(BoxAnswers.Count > 0, BoxAnswers.Dequeue(), "OK")
                Click(f, press)
            ElseIf kind = "DialogForm" AndAlso FileAnswers.Count > 0 Then
                Dim name As ComboBox = Controls(f).OfType(Of ComboBox)().First(Function(c) c.Text = "")
                name.Text = FileAnswers.Dequeue()
                Dim ok As Button = Controls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save" Or b.Text.Replace("&", "") = "Open")
                ok.PerformClick()
            ElseIf OnDialog IsNot Nothing AndAlso f.Modal Then
                OnDialog(f)
            End If
        Next
    End Sub

    Public Shared Sub Click(ByVal f As Control, ByVal text As String)
        Controls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    Public Shared Function Controls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>Handles the window's messages for ms milliseconds.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>Handles the window's messages until cond holds, at most ms milliseconds.</summary>
    Public Function WaitUntil(ByVal cond As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(ms)
        Do
            If cond() Then Return True
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
        Return cond()
    End Function

    ''' <summary>A private field of the main window, such as DUT or TIndex.</summary>
    Public Function Field(Of T)(ByVal name As String) As T
        Return CType(GetType(LCR.MDIMain).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), T)
    End Function

    Public Function Forms() As LCR.My.MyProject.MyForms
        Return LCR.My.MyProject.Forms
    End Function

    ''' <summary>The grid's rows, less the new row at its end, as text.</summary>
    Public Function Rows() As List(Of String())
        Return Forms.frmGrid.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).
            Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) If(c.Value Is Nothing, "", c.Value.ToString())).ToArray()).ToList()
    End Function

    ''' <summary>Writes a log in the form that File > Save > Save Data writes, and opens it with File > Open.</summary>
    Public Sub OpenLog(ByVal ParamArray lines() As String)
        Dim file As String = Path.Combine(Path.GetTempPath(), "lcr-test-" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, lines)
        FileAnswers.Enqueue(file)
        Main.OpenToolStripMenuItem.PerformClick()
        IO.File.Delete(file)
    End Sub

    Public Const NormalHeader As String = "Index, Date, Time, Mode, Freq, Reading, Unit, Theta Value, Q Value, D Value, Z Value, USL, LSL"

    ''' <summary>A normal-layout log of three C readings (4.7, 4.8, 4.6 uF) at 0, 1 and 3 s.</summary>
    Public Sub OpenNormalLog()
        OpenLog(NormalHeader,
                "1, 2026/12/15, 10:00:00, Cs, 1000, 4.7, uF, -89.2953, 81.3008, 0.0123, 33.8628, 4.935, 4.465",
                "2, 2026/12/15, 10:00:01, Cs, 1000, 4.8, uF, -89.2953, 81.3008, 0.0123, 33.1573, 4.935, 4.465",
                "3, 2026/12/15, 10:00:03, Cs, 1000, 4.6, uF, -89.2953, 81.3008, 0.0123, 34.5990, 4.935, 4.465")
    End Sub

    ''' <summary>A file in a new temporary folder, for the program to write.</summary>
    Public Shared Function NewFile(ByVal name As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "lcr-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, name)
    End Function
End Class

''' <summary>
''' The meter's stand-in (stubs/meter), sending the given readings on /dev/ttyUSB0 until disposed.
''' </summary>
Friend Class MeterProcess
    Implements IDisposable
    Public Const Port As String = "/dev/ttyUSB0"
    Private ReadOnly Proc As Process

    Public Sub New(ParamArray readings() As String)
        Dim bin As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Dim exe As String = Path.Combine(bin.FullName, "..", "..", "..", "..", "stubs", "meter", "bin", bin.Parent.Name, bin.Name, "Meter.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ --port " & Port & " " & String.Join(" ", readings.Select(Function(r) """" & r & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Proc = Process.Start(info)
        Proc.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.Kill()
        Proc.WaitForExit()
        File.Delete(Port)
    End Sub
End Class
