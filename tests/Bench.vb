Imports System.IO
Imports System.Threading
Imports QuattroWrite36

''' <summary>
''' Runs the program as its start command does: from the Data folder beside its exe, with the unit
''' stand-in behind a pty linked as COM3 there, the cable shim, and the command interpreter and
''' flash utility stand-ins. The window is driven from the test thread through Invoke.
''' </summary>
Public Class Bench
    Implements IDisposable

    Public Shared ReadOnly Top As String = FindTop(AppDomain.CurrentDomain.BaseDirectory)
    Public Shared ReadOnly Data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
    Public Const FwFile As String = "D160_HS_0.8.6.hex"
    Public Const NvFile As String = "D160_HS_NV_00.29_UART.bin"
    Public Shared ReadOnly UnitNvFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unit-nv.bin")
    Private Shared ReadOnly app As New ProgramThread
    Friend Shared ReadOnly Settings As QuattroWrite36.My.MySettings = QuattroWrite36.My.MySettings.Default
    Public Form As Form1
    Private unit As Process

    ''' <summary>
    ''' Every start runs on this one thread, which reads the settings first, so that they are saved
    ''' each time the program ends, as they are when it runs alone.
    ''' </summary>
    Private Class ProgramThread
        Public ReadOnly Starting As New AutoResetEvent(False)
        Public ReadOnly Ended As New AutoResetEvent(False)
        Public Failure As Exception

        Public Sub New()
            Dim ready As New ManualResetEvent(False)
            Dim t As New Thread(Sub()
                                    Dim first As Object = QuattroWrite36.My.MySettings.Default
                                    ready.Set()
                                    Do
                                        Starting.WaitOne()
                                        Try
                                            AppDomain.CurrentDomain.ExecuteAssembly(GetType(Form1).Assembly.Location)
                                        Catch ex As Exception
                                            Failure = ex
                                        End Try
                                        Ended.Set()
                                    Loop
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End Sub
    End Class

    Private Shared Function FindTop(ByVal d As String) As String
        Do Until Directory.Exists(Path.Combine(d, "stubs"))
            d = Path.GetDirectoryName(d)
        Loop
        Return d
    End Function

    ''' <summary>
    ''' A fresh Data folder with a good FW file and a 4096-byte NV file, and no saved settings.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("ComSpec", Path.Combine(Top, "stubs", "cmd"))
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(Top) Then Environment.SetEnvironmentVariable("PATH", Top & "/stubs:" & Top & "/stubs/bin:" & Environment.GetEnvironmentVariable("PATH"))
        If Directory.Exists(Data) Then Directory.Delete(Data, True)
        Directory.CreateDirectory(Path.Combine(Data, "LOG"))
        File.Delete(UnitNvFile)
        Directory.SetCurrentDirectory(Data)
        File.WriteAllText(FwFile, ":10000000000102030405060708090A0B0C0D0E0F78" & vbLf & ":00000001FF" & vbLf)
        File.WriteAllBytes(NvFile, Enumerable.Range(0, 4096).Select(Function(i) CByte(i * 7 And 255)).ToArray)
        Dim local As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        For Each saved In Directory.GetDirectories(local).SelectMany(Function(c) Directory.GetDirectories(c, "QuattroWrite36.Tests_*"))
            Directory.Delete(saved, True)
        Next
        Settings.Reload()
    End Sub

    ''' <summary>
    ''' A bench with the unit, whose NV memory is unitNv when given, and the program started in the
    ''' engineering layout.
    ''' </summary>
    Public Shared Function Engineering(Optional ByVal unitNv As Byte() = Nothing) As Bench
        Dim b As New Bench
        If unitNv IsNot Nothing Then File.WriteAllBytes(UnitNvFile, unitNv)
        Settings.Eng = True
        b.StartUnit()
        b.Start()
        Return b
    End Function

    ''' <summary>
    ''' The unit stand-in, in boot mode, its NV memory in UnitNvFile.
    ''' </summary>
    Public Sub StartUnit(Optional ByVal args As String = "D160 HS 0.8.6")
        StartCable("mono " & Top & "/stubs/bin/Unit.exe " & UnitNvFile & " " & args)
        Assert.True(SpinWait.SpinUntil(Function() File.Exists(UnitNvFile), 10000))
    End Sub

    ''' <summary>
    ''' The cable's pty with a program at its end: "sleep 600" is a unit that never answers.
    ''' </summary>
    Public Sub StartCable(ByVal peer As String)
        unit = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=COM3 ""SYSTEM:" & peer & """") With {.UseShellExecute = False})
        Assert.True(SpinWait.SpinUntil(Function() File.Exists("COM3"), 10000))
    End Sub

    Public Sub StopUnit()
        unit.Kill()
        unit.WaitForExit()
        File.Delete("COM3")
    End Sub

    ''' <summary>
    ''' Starts the program and waits until its window has been shown.
    ''' </summary>
    Public Sub Start()
        app.Starting.Set()
        Assert.True(SpinWait.SpinUntil(Function() Application.OpenForms.OfType(Of Form1).Any, 30000))
        Form = Application.OpenForms.OfType(Of Form1).First
        WaitFor(Function() Form.NvKeep.Checked)
    End Sub

    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Return Form.Invoke(f)
    End Function

    Public Sub Ui(ByVal a As Action)
        Form.Invoke(a)
    End Sub

    Public Sub Click(ByVal b As Button)
        Ui(Sub() b.PerformClick())
    End Sub

    ''' <summary>
    ''' Clicks a check box as the mouse does: it toggles and raises Click.
    ''' </summary>
    Public Sub Click(ByVal c As CheckBox)
        Ui(Sub() GetType(CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))
    End Sub

    ''' <summary>
    ''' Waits on the program's own thread until the condition holds; fails after the timeout.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until Ui(condition)
            Assert.True(Date.Now < limit, "timed out")
            Assert.Null(app.Failure)
            Thread.Sleep(100)
        Loop
    End Sub

    Public Function Log() As String
        Return Ui(Function() Form.TextBox1.Text)
    End Function

    ''' <summary>
    ''' Closes the window as the operator does; the program then ends and saves its settings.
    ''' </summary>
    Public Sub Close()
        If Form Is Nothing Then Return
        Ui(Sub() Form.Close())
        Assert.True(app.Ended.WaitOne(30000))
        Form = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
        If unit IsNot Nothing AndAlso Not unit.HasExited Then StopUnit()
    End Sub
End Class
