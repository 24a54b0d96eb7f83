Imports System.Reflection

' The windows share one display, one device and the program's Shared fields: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: starts the program's windows as the program does, sets the stand-in
''' device's raw values, pumps the windows' messages and timers, and closes the message boxes
''' that a path shows. Each test starts from the stored settings below and ends with its windows
''' closed and the sensor work done.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Friend ReadOnly Settings As TEMPerHUM.My.MySettings = TEMPerHUM.My.MySettings.Default
    Protected ReadOnly Port As String = Environment.GetEnvironmentVariable("TEMPERHUM_PORT")
    Protected ReadOnly TempDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly started As New List(Of TEMPerHUM.main)

    Protected Sub New()
        IO.Directory.CreateDirectory(TempDir)
        ' The device's values for this test, apart from the file that stubs/run gives a user.
        Environment.SetEnvironmentVariable("TEMPERHUM_DATA", IO.Path.Combine(TempDir, "device.txt"))
        Settings.calibration_temp = 0
        Settings.calibration_hum = 0
        Settings.Temp_UnitCF = "C"
        Settings.runMode = False
        Settings.SetFileDirectory = TempDir
        Settings.Save()
        SetDevice("SOT 6500", "SORH 1000")
        TEMPerHUM.main.ListNo = 0
    End Sub

    ''' <summary>Writes the raw values the stand-in device reads at each measurement.</summary>
    Protected Shared Sub SetDevice(ParamArray lines As String())
        IO.File.WriteAllLines(Environment.GetEnvironmentVariable("TEMPERHUM_DATA"), lines)
    End Sub

    ''' <summary>Creates the main window's default instance and shows it, as My.MyApplication does.</summary>
    Protected Function StartMain() As TEMPerHUM.main
        TEMPerHUM.My.MyProject.Forms.main = Nothing
        Dim f = TEMPerHUM.My.MyProject.Forms.main
        started.Add(f)
        f.Show()
        Return f
    End Function

    ''' <summary>Pumps the window messages and timers until the condition holds.</summary>
    Protected Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim clock = Stopwatch.StartNew()
        Do Until condition()
            Assert.True(clock.Elapsed.TotalSeconds < seconds, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Sets the shortest read interval, clicks Reading, waits for the temperature.</summary>
    Protected Shared Sub ReadUntil(f As TEMPerHUM.main, temperature As String)
        f.numREADint.Value = 2
        If f.Button5.Enabled Then f.Button5.PerformClick()
        WaitFor(Function() f.LabTEMP.Text = temperature)
    End Sub

    ''' <summary>Runs a private event handler of the form, as its timer would.</summary>
    Protected Shared Sub RunHandler(f As Form, name As String)
        f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action, closing every message box it shows; returns their texts.</summary>
    Protected Shared Function ClosingMessageBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(w) w.GetType().Name = "MessageBoxForm").ToArray()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            closer.Start()
            action()
        End Using
        Return texts
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In started
            f.Timer1.Enabled = False
            f.Timer_email.Enabled = False
            WaitFor(Function() Not (f.PUBthreadWorkFlagTEMP Or f.PUBthreadWorkflagEE))
        Next
        For Each w In Application.OpenForms.Cast(Of Form)().ToArray()
            w.Dispose()
        Next
        If IO.Directory.Exists(TempDir) Then IO.Directory.Delete(TempDir, True)
    End Sub
End Class
