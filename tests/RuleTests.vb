''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    Inherits UiTest

    <Fact>
    Public Sub BinaryConversions_AreMsbFirst()
        Dim f As New TEMPerHUM.main()
        Assert.Equal(25.0, f.Bin2Dec("011001"))
        Assert.Equal(0.0, f.Bin2Dec(""))
        Assert.Equal(-1.0, f.Bin2Dec("1x"))
        Assert.Equal("10100000", f.Dec2Bin(160))
        Assert.Equal("00000000", f.Dec2Bin(0))
        Assert.Equal("-1", f.Dec2Bin(256))
    End Sub

    ''' <summary>One measurement of both values, as a tick starts it.</summary>
    Private Shared Function Measure(f As TEMPerHUM.main, ParamArray device As String()) As String
        SetDevice(device)
        ' ReadTEMPsh10 sets PUBthreadWorkFlagTEMP before it queues the worker, so once the flag
        ' clears the worker has stored xTemp and rh_true.
        f.ReadTEMPsh10()
        WaitFor(Function() Not f.PUBthreadWorkFlagTEMP)
        Return TEMPerHUM.main.xTemp.ToString("0.00") & " " & TEMPerHUM.main.rh_true.ToString("0.00")
    End Function

    <Fact>
    Public Sub Measurement_ConvertsCompensatesClampsAndOffsets()
        Dim f = StartMain()
        Assert.Equal("-10.00 30.55", Measure(f, "SOT 3000", "SORH 1000"))
        Assert.Equal("35.00 34.60", Measure(f, "SOT 7500", "SORH 1000"))
        ' High humidity is clamped to 100.00 and low humidity to 0.10.
        Assert.Equal("25.00 100.00", Measure(f, "SOT 6500", "SORH 3500"))
        Assert.Equal("25.00 0.10", Measure(f, "SOT 6500", "SORH 50"))
        ' Offsets: humidity's after the clamp, temperature's before the Fahrenheit conversion.
        ' The compensation takes the temperature in C whichever unit is shown.
        f.TB_temp.Text = "1"
        f.TB_hum.Text = "-2"
        ' Worked: a raw 15 plus the offset 1 gives 16.00, and in Fahrenheit 16 * 9 / 5 + 32 =
        ' 60.80. The humidity stays 47.28 in both units, and the clamped 100 minus 2 gives 98.00,
        ' shown next to 26 C as 78.80 F.
        Assert.Equal("16.00 47.28", Measure(f, "SOT 5500", "SORH 1500"))
        f.RB2.Checked = True
        Assert.Equal("60.80 47.28", Measure(f, "SOT 5500", "SORH 1500"))
        Assert.Equal("78.80 98.00", Measure(f, "SOT 6500", "SORH 3500"))
    End Sub

    <Fact>
    Public Sub DewPoint_FollowsTemperatureAndHumidity()
        Dim f As New TEMPerHUM.main()
        TEMPerHUM.main.xTempC = 25
        TEMPerHUM.main.rh_true = 100
        ' At 100% humidity the dew point equals the temperature, 25. At 50% it is 13.86 C, and
        ' with the unit set to "F" it comes back converted: 13.86 * 9 / 5 + 32 gives about 56.94.
        Assert.Equal(25D, Math.Round(f.DewPoint(), 2))
        TEMPerHUM.main.rh_true = 50
        Assert.Equal(13.86D, Math.Round(f.DewPoint(), 2))
        Settings.Temp_UnitCF = "F"
        Assert.Equal(56.94D, Math.Round(f.DewPoint(), 2))
    End Sub

    <Fact>
    Public Sub Ticks_FlipColoursAndReseedTheStatisticsOnTheFourth()
        Dim f = StartMain()
        ' The worker flag is held True across the direct handler calls and cleared afterwards.
        ' Each tick must change the label colour. The final max and min, 22 and 18, show that none
        ' of the 40s remain in the statistics. The humidities are the temperatures plus 30, so 52
        ' and 48.
        f.PUBthreadWorkFlagTEMP = True
        Dim values = {40D, 40D, 40D, 40D, 20D, 22D, 18D}
        Dim colours As New List(Of Drawing.Color)
        For Each value In values
            TEMPerHUM.main.xTemp = value
            TEMPerHUM.main.rh_true = value + 30
            RunHandler(f, "Timer1_Tick")
            colours.Add(f.LabTEMP.ForeColor)
        Next
        f.PUBthreadWorkFlagTEMP = False
        Assert.All(Enumerable.Range(1, colours.Count - 1), Sub(i) Assert.NotEqual(colours(i - 1), colours(i)))
        Assert.Equal("18.00", f.LabTEMP.Text)
        Assert.Equal("MAXTEMP: 22", f.Lab_max.Text)
        Assert.Equal("mintemp: 18", f.Lab_min.Text)
        Assert.Equal(19.5D, TEMPerHUM.main.TEMPave)
        Assert.Equal("MaxHum: 52.00", f.LabHUMmax.Text)
        Assert.Equal("minHum: 48.00", f.LabHUMmin.Text)
        Assert.Equal(49.5D, TEMPerHUM.main.HUMave)
    End Sub

    <Fact>
    Public Sub EepromCheck_WarnsWhenByte89DoesNotFollowByte88()
        ' The load handler waits for the eeprom worker and then warns once when supEEerr is set.
        ' The form still loads.
        SetDevice("SOT 6500", "SORH 1000", "EE88 88", "EE89 90")
        Dim f As TEMPerHUM.main = Nothing
        Dim boxes = ClosingMessageBoxes(Sub() f = StartMain())
        Assert.True(f.supEEerr)
        Assert.Equal({"system is error , the data maybe is  wrong "}, boxes)
    End Sub

    <Fact>
    Public Sub COMname_IsTheCH341PortOrEmpty()
        Dim f As New TEMPerHUM.main()
        Try
            Environment.SetEnvironmentVariable("TEMPERHUM_PORT", "COM12")
            ' COMname returns the port with a ChrW(0) appended, or an empty string when no port is
            ' found. The variable is restored in Finally so that later tests see the real port.
            Assert.Equal("COM12" & ChrW(0), f.COMname())
            Environment.SetEnvironmentVariable("TEMPERHUM_PORT", "")
            Assert.Equal("", f.COMname())
        Finally
            Environment.SetEnvironmentVariable("TEMPERHUM_PORT", Port)
        End Try
    End Sub

    <Fact>
    Public Sub NotifyFunc_WritesInsertedAndRemovedLines()
        Dim tool = TEMPerHUM.My.MyProject.Forms.Form1
        tool.showinfo.Items.Clear()
        Dim portNumber = CInt(Port.Substring(3))
        ' A positive number reports an insertion and a negative one a removal, using the absolute
        ' value as the COM number, while 0 adds no line. The CH341 port gets the "CH341串口" prefix
        ' and other ports only "串口". After its removal ch341sername is empty, and the form is
        ' disposed so that the next default instance starts fresh.
        For Each plugEvent In {portNumber, 3, 0, -3, -portNumber}
            TEMPerHUM.Module1.CH341SerNotifyFunc(plugEvent)
        Next
        Assert.Equal({"CH341串口 " & Port & "已插入", "串口 COM3已插入", "串口 COM3已拔出", "CH341串口 " & Port & "已拔出"},
                     tool.showinfo.Items.Cast(Of String)())
        Assert.Equal("", TEMPerHUM.Module1.ch341sername)
        tool.Dispose()
    End Sub

    <Fact>
    Public Sub EmailCounter_CountsAFailedSend()
        Dim f As New TEMPerHUM.main()
        f.TBhost.Text = "localhost"
        f.TBemail.Text = "sensor@lab.example"
        f.TBreceiveEmail.Text = "keeper@lab.example"
        TEMPerHUM.main.TotalSend_ok = 0
        TEMPerHUM.main.Totalsend_err = 0
        ' The first failed tick leaves the label at "0/0" and the second shows "0/1", because the
        ' label is written before the error counter is incremented, as in the success case.
        RunHandler(f, "Timer_email_Tick")
        Assert.Equal("0/0", f.Lab_okerr.Text)
        RunHandler(f, "Timer_email_Tick")
        Assert.Equal("0/1", f.Lab_okerr.Text)
    End Sub
End Class
