''' <summary>The main window's jobs, one test each (shared/JOBS.md 1-15).</summary>
Public Class MainWindowTests
    Inherits UiTest

    ''' <summary>
    ''' The load handler copies the stored settings into the text boxes, so the 0.5 calibration set
    ''' before start must appear as "0.5" in TB_temp. The port name is compared after trimming
    ''' trailing ChrW(0) characters, because COMname returns the port with one appended. An empty
    ''' box list shows that neither the device error nor the eeprom warning was raised during load.
    ''' </summary>
    <Fact>
    Public Sub Start_LoadsSettingsFindsThePortAndChecksTheEeprom()
        Settings.calibration_temp = 0.5D
        Dim f As TEMPerHUM.main = Nothing
        Dim boxes = ClosingMessageBoxes(Sub() f = StartMain())
        Assert.Contains("TEMPerHum V6", f.Text)
        Assert.Equal("0.5", f.TB_temp.Text)
        Assert.Equal(Port, f.cb_COM.Text.TrimEnd(ChrW(0)))
        Assert.True(f.NotifyIcon1.Visible)
        Assert.NotNull(f.NotifyIcon1.Icon)
        Assert.False(f.supEEerr)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub Start_WithoutACH341Port_SaysDeviceErrorAndEnds()
        ' The program is started as a separate process, through the current process's executable,
        ' with the port variable emptied. When COMname is empty the load handler ends the whole
        ' application with End, which would also end the test runner if it ran in the same
        ' process.
        Dim start As New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TEMPerHUM.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("TEMPERHUM_PORT") = ""
        Using program = Process.Start(start)
            Dim box = ""
            WaitFor(Function()
                        box = Xdotool("search --onlyvisible --name ^TEMPerHUM$")
                        Return box <> ""
                    End Function)
            ' The message box is found by its window title while no window with the main title is
            ' visible, since the device error is shown before the form appears. Pressing Return
            ' closes the box, and End must then make the process exit within 20 s.
            Assert.Equal("", Xdotool("search --onlyvisible --name ""TEMPerHum V6"""))
            Xdotool("windowfocus --sync " & box & " key Return")
            Assert.True(program.WaitForExit(20000))
        End Using
    End Sub

    ''' <summary>
    ''' Returns xdotool's trimmed standard output; for a search this is the matching window id, or
    ''' an empty string when nothing matches, which the WaitFor above polls on. The output is read
    ''' to the end before WaitForExit, so a full pipe cannot stall the tool.
    ''' </summary>
    Private Shared Function Xdotool(arguments As String) As String
        Using tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output = tool.StandardOutput.ReadToEnd().Trim()
            tool.WaitForExit()
            Return output
        End Using
    End Function

    <Fact>
    Public Sub Reading_ShowsEachTicksValuesAndStopEndsIt()
        ' After the first 25.00 reading, the humidity and dew labels must hold the values from the
        ' same tick. The expected 2000 ms interval is the stored 2 s passed through the load
        ' handler's seconds-to-milliseconds rule. New device values must show on a later tick, and
        ' Button6 then stops Timer1 and re-enables Button5.
        Dim f = StartMain()
        ReadUntil(f, "25.00")
        Assert.Equal("33.70", f.LabHUM.Text)
        Assert.Equal("7.93", f.LabDEW.Text)
        Assert.Equal(2000, f.Timer1.Interval)
        SetDevice("SOT 7000", "SORH 1000")
        WaitFor(Function() f.LabTEMP.Text = "30.00")
        f.Button6.PerformClick()
        Assert.False(f.Timer1.Enabled)
        Assert.True(f.Button5.Enabled)
    End Sub

    <Fact>
    Public Sub LogFile_StartsWithItsHeaderAndGetsALineEachTick()
        Dim f = StartMain()
        f.TBdir.Text = TempDir
        f.TBfileName.Text = "lab"
        Dim now = DateTime.Now
        ' The file name joins the prefix with year, month, day and hour, none of them padded, so
        ' hour 9 gives "9h.txt" and not "09h.txt".
        Dim file = IO.Path.Combine(TempDir, "lab" & now.Year & "Y" & now.Month & "M" & now.Day & "D" & now.Hour & "h.txt")
        ReadUntil(f, "25.00")
        WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length >= 6)
        Dim lines = IO.File.ReadAllLines(file)
        Assert.Equal(" TEMPerHUM data list ", lines(0))
        Assert.Equal(" ListNo Date  TIME  TEMP   HUM    DEW ", lines(1))
        Assert.StartsWith("0; ", lines(2))
        Assert.StartsWith("1; ", lines(3))
        Assert.EndsWith("; 25.00; 33.70; 7.93", lines(5))
    End Sub

    <Fact>
    Public Sub LogGrid_RecordingAddsARowEachTickAndStopStops()
        ' Rows are added only while RB_recording is checked, and column 2 holds the value together
        ' with its unit, as "25.00 C". After RB_stop, ListNo serves as a tick counter: two more
        ' ticks must pass while the row count stays the same.
        Dim f = StartMain()
        f.RB_recording.Checked = True
        ReadUntil(f, "25.00")
        WaitFor(Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) "25.00 C".Equals(r.Cells(2).Value)))
        f.RB_stop.Checked = True
        Dim rows = f.DataGridView1.Rows.Count
        Dim ticks = TEMPerHUM.main.ListNo
        WaitFor(Function() TEMPerHUM.main.ListNo >= ticks + 2)
        Assert.Equal(rows, f.DataGridView1.Rows.Count)
    End Sub

    <Fact>
    Public Sub Unit_FahrenheitIsStoredAndUsedByReadings()
        ' Checking RB2 must write "F" to the stored settings at once, as Reload reads it back.
        ' Readings are converted inside ReadTEMP, so 25 C is shown as 77.00. Checking RB1 stores
        ' "C" again.
        Dim f = StartMain()
        f.RB2.Checked = True
        Settings.Reload()
        Assert.Equal("F", Settings.Temp_UnitCF)
        ReadUntil(f, "77.00")
        f.RB1.Checked = True
        Assert.Equal("C", Settings.Temp_UnitCF)
    End Sub

    <Fact>
    Public Sub Calibration_OffsetsAreSavedAndAdded()
        ' Button1 and Button2 each store one offset as a Decimal. The temperature offset turns 25
        ' into 26.00 on the next reading.
        Dim f = StartMain()
        f.TabControl1.SelectedTab = f.TabPage3
        f.TB_temp.Text = "1"
        f.Button1.PerformClick()
        f.TB_hum.Text = "-2"
        f.Button2.PerformClick()
        Settings.Reload()
        Assert.Equal(1D, Settings.calibration_temp)
        Assert.Equal(-2D, Settings.calibration_hum)
        ' The humidity is compensated with the calibrated temperature: 33.70 + 1 * 0.09 - 2.
        ReadUntil(f, "26.00")
        WaitFor(Function() f.LabHUM.Text = "31.79")
    End Sub

    <Fact>
    Public Sub ReadInterval_IsStoredAndSetsTheTimer()
        ' Changing numREADint stores the value and retimes Timer1 at once, so 7 s becomes 7000 ms.
        Dim f = StartMain()
        f.numREADint.Value = 7
        Settings.Reload()
        Assert.Equal(7.0, Settings.xReadInt)
        Assert.Equal(7000, f.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub RunMode_AutoIsStoredAndStartsReadingAtStart()
        ' RB_auto stores runMode. The form is disposed and a new one is started, so its load
        ' handler takes the auto branch: Timer1 is running, its interval is numREADint times 1000,
        ' and Button5 is disabled. RB_m clears runMode again.
        Dim f = StartMain()
        f.RB_auto.Checked = True
        f.Dispose()
        Settings.Reload()
        Assert.True(Settings.runMode)
        f = StartMain()
        Assert.True(f.Timer1.Enabled)
        Assert.Equal(f.numREADint.Value * 1000, f.Timer1.Interval)
        Assert.False(f.Button5.Enabled)
        f.RB_m.Checked = True
        Assert.False(Settings.runMode)
    End Sub

    <Fact>
    Public Sub EmailSettings_AreStoredAndLoadedAtTheNextStart()
        ' Button7 stores all six mail fields and the interval. A second form loads them, and 30 s
        ' gives a Timer_email interval of 30000 ms.
        Dim f = StartMain()
        f.TabControl1.SelectedTab = f.TabPage1
        f.TBhost.Text = "mail.lab.example"
        f.TBemail.Text = "sensor@lab.example"
        f.TBname.Text = "sensor"
        f.TBpassword.Text = "secret"
        f.TBreceiveEmail.Text = "keeper@lab.example"
        f.TBprefix.Text = "room 2"
        f.numEmail.Value = 30
        f.Button7.PerformClick()
        f.Dispose()
        Settings.Reload()
        f = StartMain()
        Assert.Equal({"mail.lab.example", "sensor@lab.example", "sensor", "secret", "keeper@lab.example", "room 2"},
                     {f.TBhost.Text, f.TBemail.Text, f.TBname.Text, f.TBpassword.Text, f.TBreceiveEmail.Text, f.TBprefix.Text})
        Assert.Equal(30D, f.numEmail.Value)
        Assert.Equal(30000, f.Timer_email.Interval)
    End Sub

    <Fact>
    Public Sub Email_SendsTheCurrentValuesThroughTheSmtpHost()
        ' A local aiosmtpd server on port 25 writes each received message into a Maildir under
        ' mailDir, and the test waits for the first file in its "new" folder. The counters are
        ' shared, so they are zeroed before sending. The body is decoded from base64 after the
        ' blank line that ends the headers. The body and Lab_okerr carry the counts as they stood
        ' before this send, while TotalSend_ok is already 1 afterwards. The server is killed in
        ' Finally so that a failed assertion does not leave port 25 held.
        Dim mailDir = IO.Path.Combine(TempDir, "mail")
        Using server = Process.Start(New ProcessStartInfo("aiosmtpd", "-n -l localhost:25 -c aiosmtpd.handlers.Mailbox " & mailDir) With {.UseShellExecute = False})
            Try
                WaitFor(Function() SmtpListening())
                Dim f = StartMain()
                f.TBhost.Text = "localhost"
                f.TBemail.Text = "sensor@lab.example"
                f.TBreceiveEmail.Text = "keeper@lab.example"
                f.TBprefix.Text = "room 2"
                TEMPerHUM.main.TotalSend_ok = 0
                TEMPerHUM.main.Totalsend_err = 0
                f.numEmail.Value = 1
                f.RBemailSend.Checked = True
                WaitFor(Function() IO.Directory.Exists(IO.Path.Combine(mailDir, "new")) AndAlso IO.Directory.GetFiles(IO.Path.Combine(mailDir, "new")).Any())
                f.RBemailStop.Checked = True
                Dim message = IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(mailDir, "new"))(0)).Replace(vbCrLf, vbLf)
                Dim subject = "room 2:temp:TEMPhum:humdew:Dew"
                Assert.Contains("Subject: " & subject & vbLf, message)
                Assert.Contains("To: keeper@lab.example", message)
                Dim body = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(message.Substring(message.IndexOf(vbLf & vbLf))))
                Assert.StartsWith("0/0,", body)
                Assert.EndsWith(": temp:TEMPhum:humdew:Dew", body)
                Assert.Equal("send email subject:" & subject, f.Lab_sendemailsubject.Text)
                Assert.Equal("send email body:" & body, f.Lab_sendEmailbody.Text)
                Assert.Equal("0/0", f.Lab_okerr.Text)
                Assert.Equal(1.0, TEMPerHUM.main.TotalSend_ok)
            Finally
                server.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns True once a TCP connection to localhost port 25 succeeds. A refused connection
    ''' raises SocketException and gives False, so WaitFor keeps polling until the server is
    ''' listening.
    ''' </summary>
    Private Shared Function SmtpListening() As Boolean
        Try
            Using client As New Net.Sockets.TcpClient("localhost", 25)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    <Fact>
    Public Sub MyTitle_IsStoredAndShownAtTheNextStart()
        ' Button3 stores the title, and the next form's load handler puts it back into
        ' TBuserTitle.
        Dim f = StartMain()
        f.TabControl1.SelectedTab = f.TabPage3
        f.TBuserTitle.Text = "cold store 4"
        f.Button3.PerformClick()
        f.Dispose()
        Settings.Reload()
        Assert.Equal("cold store 4", StartMain().TBuserTitle.Text)
    End Sub

    <Fact>
    Public Sub FileSettings_AreStored()
        ' Button8 stores both the folder and the file name prefix.
        Dim f = StartMain()
        f.TabControl1.SelectedTab = f.TabPage3
        f.TBdir.Text = IO.Path.Combine(TempDir, "store4")
        f.TBfileName.Text = "store4_"
        f.Button8.PerformClick()
        Settings.Reload()
        Assert.Equal(IO.Path.Combine(TempDir, "store4"), Settings.SetFileDirectory)
        Assert.Equal("store4_", Settings.SerFileNameMark)
    End Sub

    <Fact>
    Public Sub About_OpensTheAboutWindow()
        ' Button4 shows the About form as the My.Forms default instance, which the test reads back
        ' to check that it is visible and to check its version label.
        StartMain().Button4.PerformClick()
        Dim about = TEMPerHUM.My.MyProject.Forms.AboutTEMPer
        Assert.True(about.Visible)
        Assert.Equal("version: V6", about.LabelVersion.Text)
    End Sub

    <Fact>
    Public Sub Exit_WaitsForTheSensorClosesThePortThanksAndCloses()
        ' Button5 starts reading, and the test waits until the temperature worker flag is set, so
        ' the exit button has live work to wait on. BtnExit must poll until that flag clears,
        ' close the port, show only the thanks box, and dispose the form.
        Dim f = StartMain()
        f.Button5.PerformClick()
        WaitFor(Function() f.PUBthreadWorkFlagTEMP)
        Dim boxes = ClosingMessageBoxes(Sub() f.BtnExit.PerformClick())
        Assert.Equal({" thanks your use the TEMPerHUM"}, boxes)
        Assert.False(f.PUBthreadWorkFlagTEMP)
        Assert.True(f.IsDisposed)
        Assert.False(f.Sp.IsOpen)
    End Sub

    <Fact>
    Public Sub TrayMenu_RestoresAndExits()
        ' BtnToTray hides the form, the restore item shows it again, and the exit item closes and
        ' disposes it.
        Dim f = StartMain()
        f.BtnToTray.PerformClick()
        Assert.False(f.Visible)
        f.RestoreToolStripMenuItem.PerformClick()
        Assert.True(f.Visible)
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
