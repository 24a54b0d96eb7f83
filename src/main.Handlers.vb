' Runs a form that polls a USB temperature and humidity sensor on timers, shows the values, logs
' them to hourly text files and can email them. Button5 starts Timer1 and Button6 stops it, and
' the calibration fields can only be edited while it is stopped. On each Timer1 tick the handler
' logs and grids the current label texts, calls ReadTEMPsh10, and then formats the shared xTemp
' and rh_true fields into the labels and the running statistics. Timer_Sensor_Tick drives the
' sensor's data and clock lines through Sp over several ticks, alternating temperature and
' humidity commands. Timer_email_Tick builds a message from the same labels, and most option
' changes are written to My.Settings at once.
Partial Public Class main
  Inherits System.Windows.Forms.Form

#Region " Form Designer Declarations "
#End Region

#Region " My Code "
  ''' <summary>
  ''' The C:\TEMPer folder marks that driver setup has run; on first run it is created, the setup
  ''' program is started by a path relative to the current directory, and End stops the whole
  ''' program, so the caller never continues in that case.
  ''' </summary>
  Sub SetupDriver()
    Dim myfolder As String
    Dim MyPath As String
    MyPath = "C:\TEMPer"
    Dim MyDir As String
    MyDir = MyPath & "\temper.txt"
    myfolder = Dir("C:\temper", FileAttribute.Directory)
    If myfolder = "" Then
      MkDir(MyPath)
      MsgBox("驱动程序安装中，请先不要插入TEMPer到USB口，安装完成后再插入。然后再次运行该程序")
      Shell("../thermometer TEMPer/SETUP_USBdriver.EXE /s ")
      End
    End If
    ' The settings text file is written only when missing, so later runs keep whatever it holds.
    If Dir(MyDir, FileAttribute.Normal) = "" Then
      FileOpen(1, MyDir, OpenMode.Output)
      WriteLine(1, "welvovex ")
      WriteLine(1, "5")
    End If
    FileClose(1)
  End Sub

  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


    ' Either error flag clears both, so if both are set only the H message appears and the T check
    ' then finds nothing.
    If PUBackFlagH Then '数据错误&
      MsgBox("maybe data error H ...")
      PUBackFlagH = False
      PUBackFlagT = False
    End If
    If PUBackFlagT Then '数据错误&
      MsgBox("maybe data error T ...")
      PUBackFlagH = False
      PUBackFlagT = False
    End If

    If Not PUBcloseFlag Then
      ' Read_flag flips on every tick, so the readout alternates red and blue as a visible sign
      ' that ticks are arriving.
      If Read_flag = False Then
        LabTEMP.ForeColor = Color.Red
        LabHUM.ForeColor = Color.Red
        LabDEW.ForeColor = Color.Red
      End If
      If Read_flag = True Then
        LabTEMP.ForeColor = Color.Blue
        LabHUM.ForeColor = Color.Blue
        LabDEW.ForeColor = Color.Blue
      End If
      Read_flag = Not (Read_flag)

      ' SaveData runs before a new reading is taken, so each logged row holds the label texts from
      ' the previous tick under the current ListNo.
      SaveData()
      Dim dt As DateTime = DateTime.Now 'd 设置计时标签
      ' A grid row and a new reading are requested only while PUBthreadWorkFlagTEMP is False.
      If Not (PUBthreadWorkFlagTEMP) Then
        If RB_recording.Checked = True Then
          DataGridView1.Rows.Add(ListNo, dt, LabTEMP.Text + " " + My.Settings.Temp_UnitCF, LabHUM.Text, LabDEW.Text)
          Sleep(150)
        End If
        ReadTEMPsh10()
      End If
      ' The labels show xTemp only from ListNo 2 on, so the first ticks after Button5 keep the
      ' "waiting" text.
      If ListNo > 1 Then

        LabTEMP.Text = Format(xTemp, "0.00")

      End If

      ' An rh_true of 0 is treated as no humidity result, which leaves the humidity and dew labels
      ' unchanged.
      If rh_true <> 0 AndAlso ListNo > 1 Then
        LabHUM.Text = Format(rh_true, "0.00")
        LabDEW.Text = Format(DewPoint(), "0.00")
        ' The two-decimal formatted value is written back into rh_true, and the min, max and
        ' average steps below use it.
        rh_true = Format(rh_true, "0.00")
      End If

      ' At ListNo 4 all six statistics restart from the current reading, so values from the first
      ' ticks do not set the min or max.
      If ListNo = 4 Then
        TEMPmin = xTemp
        TEMPmax = xTemp
        TEMPave = xTemp
        HUMmin = rh_true
        HUMmax = rh_true
        HUMave = rh_true
        Lab_max.Text = "MAXTEMP: " & TEMPmax
        Lab_min.Text = "mintemp: " & TEMPmin
        Lab_AV.Text = "average: " & TEMPave
        LabHUMmax.Text = "MaxHum: " & HUMmax
        LabHUMmin.Text = "minHum: " & HUMmin
        LabHUMave.Text = "average: " & HUMave
      End If
      If xTemp > TEMPmax Then
        TEMPmax = xTemp
        Lab_max.Text = "MAXTEMP: " & TEMPmax
      End If
      If xTemp < TEMPmin Then
        TEMPmin = xTemp
        Lab_min.Text = "mintemp: " & TEMPmin
      End If
      ' The "average" blends old and new equally on each tick, so older readings fade: an average
      ' of 20 with a reading of 22 gives 21, and a next reading of 24 gives 22.5, not the plain
      ' mean of 22.
      TEMPave = Format((TEMPave + xTemp) / 2, "0.00")
      Lab_AV.Text = "average: " & TEMPave
      If rh_true > HUMmax Then
        HUMmax = rh_true
        LabHUMmax.Text = "MaxHum: " & HUMmax
      End If
      If rh_true < HUMmin Then
        HUMmin = rh_true
        LabHUMmin.Text = "minHum: " & HUMmin
      End If
      HUMave = Format((HUMave + rh_true) / 2, "0.00")
      LabHUMave.Text = "average: " & HUMave

      ' ListNo advances only on ticks that pass the PUBcloseFlag check, and the checks above
      ' depend on its value.
      ListNo = 1 + ListNo
    End If
  End Sub

  Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    System.Diagnostics.Process.Start("mailto:support@vendor.example")
  End Sub

  Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
    System.Diagnostics.Process.Start("mailto:developer@vendor.example")
  End Sub

  Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub


  ''' <summary>
  ''' Each call appends names to cb_COM and keeps the items already there.
  ''' </summary>
  Public Sub GetSerialPortNames()
    Dim port As String
    For Each port In My.Computer.Ports.SerialPortNames
      cb_COM.Items.Add(port)
    Next port
  End Sub

  ''' <summary>
  '[VB] 检查串口是否有数据传入，如果有读取所有数据
  ''' </summary>
  ''' <returns>String 读取到的数据</returns>
  ''' <remarks></remarks>
  Public Function ReceiveSerialData() As String
    Dim Mesg As String = ""
    Dim Receive As String
    ' The port name is fixed and does not come from cb_COM. The loop stops at the first empty
    ' ReadExisting, so only data already buffered is returned, each chunk followed by CRLF, and
    ' Using closes the port.
    Using MyPort As IO.Ports.SerialPort = My.Computer.Ports.OpenSerialPort("COM4")
      Do
        ' 检查串口，如果有数据传入，加入Mesg

        Receive = MyPort.ReadExisting()
        If Receive Is Nothing OrElse Receive = "" Then
          Exit Do
        Else
          Mesg = Mesg & Receive & vbCrLf
        End If
      Loop
    End Using

    '  返回结果
    Return Mesg
  End Function

  Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

    Form1.Show()

  End Sub

#End Region


  ''' <summary>
  ''' Checks COM1 through COM60 with CH341PtNameIsCH341 and keeps overwriting the result, so the
  ''' highest-numbered match is returned, or an empty string if none match.
  ''' </summary>
  Public Function COMname() As String

    Dim i As Byte
    Dim COMstr As String
    Dim strPathName As String
    COMname = ""
    Dim ch341int As Boolean
    i = 1
    Do
      ' Str$ puts a leading space before a positive number, which Trim removes: for i = 5, " 5"
      ' becomes "5" and the name starts "COM5".
      COMstr = "COM" & Trim(Str$(i)) & Trim(Chr(0))
      strPathName = "\\.\" & COMstr   ' replace with your link name ! Like "\.\CH341PT4"
      ch341int = CH341PtNameIsCH341(strPathName)
      If ch341int = True Then   ' 判断获取到的名字是否具有CH341标准接口。
        COMname = COMstr
      End If
      i = i + 1
    Loop While (i <= 60)
    Return COMname

  End Function

  Private Sub Lab_MSG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

  End Sub


  Private Sub Draw()
    ' The drawing goes straight onto the form surface and is lost at the next repaint; the
    ' Graphics object is disposed at the end.
    Dim g As Graphics = Me.CreateGraphics
    g.DrawLine(Pens.Blue, 10, 10, 100, 100)
    g.DrawLine(Pens.Red, 30, 30, 30, 30)
    g.DrawLine(Pens.Red, 3, 3, 3, 3)
    g.DrawEllipse(Pens.Red, 30, 30, 30, 30)  '画圆
    g.Dispose()
  End Sub


  ''' <summary>
  ''' Unlike Timer1_Tick, this adds to ListNo before adding the row, so the first row is numbered
  ''' from the incremented value.
  ''' </summary>
  Private Sub T_Table_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim dt As DateTime = DateTime.Now 'd 设置计时标签
    ListNo = ListNo + 1
    DataGridView1.Rows.Add(ListNo, dt, LabTEMP.Text)
    SaveData()
  End Sub

  Private Sub RadioButton1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim dt As DateTime = DateTime.Now 'd 设置计时标签
    Dim inttimer As Long
    inttimer = 720
    ' Each call adds one row until ListNo reaches 720; the call that reaches 720 also adds a
    ' closing row numbered 721 with a fresh ReadTEMP() value.
    If ListNo < inttimer Then
      ListNo = ListNo + 1
      DataGridView1.Rows.Add(ListNo, dt, LabTEMP.Text)
      If ListNo = inttimer Then
        DataGridView1.Rows.Add(ListNo + 1, dt, ReadTEMP(), "结束")
      End If
    End If

  End Sub

  Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If zhongEng = "Z" Then
    End If
    If zhongEng = "E" Then

    End If
  End Sub

  Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

  End Sub

  Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub Lab_int_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub
  ''' <summary>
  ''' The parameter hides any field of the same name, and only "Z" changes anything: it sets RB1's
  ''' caption to the Chinese word for Celsius.
  ''' </summary>
  Private Sub ZhongEnglish(ByVal zhongEng As String)
    If zhongEng = "Z" Then
      RB1.Text = "摄氏度"
    End If
  End Sub

  Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

  End Sub

  Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

  End Sub

  Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Opening for Output creates TEMPer.bmp in the current directory, or empties it if it exists,
    ' and nothing is written before the close.
    FileOpen(1, "TEMPer.bmp", OpenMode.Output)
    FileClose(1)
  End Sub

  Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Both unit handlers set the unit from whichever button is checked. Only RB1's handler saves,
  ''' and a switch between the two changes RB1's state, so that handler runs too.
  ''' </summary>
  Private Sub RB2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB2.CheckedChanged
    If RB1.Checked Then
      My.Settings.Temp_UnitCF = "C"
    End If
    If RB2.Checked Then
      My.Settings.Temp_UnitCF = "F"
    End If
  End Sub

  Private Sub RB1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.CheckedChanged
    If RB1.Checked Then
      My.Settings.Temp_UnitCF = "C"
    End If
    If RB2.Checked Then
      My.Settings.Temp_UnitCF = "F"
    End If
    My.Settings.Save()

  End Sub

  Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
    ' Stopping unlocks the calibration boxes and their save buttons, so calibration can only be
    ' changed while Timer1 is off.
    TB_temp.Enabled = True
    TB_hum.Enabled = True
    Button1.Enabled = True
    Button2.Enabled = True
    Timer1.Enabled = False
    Button6.Enabled = False
    Button5.Enabled = True
    Button5.BackColor = Color.Red
    Button6.BackColor = Color.Blue
  End Sub
  Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
    TB_temp.Enabled = False
    TB_hum.Enabled = False
    Button1.Enabled = False
    Button2.Enabled = False
    ' The port name is only changed while the port is closed, because SerialPort refuses a new
    ' PortName on an open port.
    If Sp.IsOpen = False Then
      Sp.PortName = cb_COM.Text
    End If


    LabTEMP.Text = " waiting"
    LabHUM.Text = "waiting"
    LabDEW.Text = "waiting"

    Button5.Enabled = False
    Button6.Enabled = True
    Button5.BackColor = Color.Blue
    Button6.BackColor = Color.Red

    ' The value is in seconds, so 5 gives 5000 ms; a value of 0 would be rejected by
    ' Timer.Interval.
    Timer1.Interval = numREADint.Value * 1000
    Timer1.Enabled = True
  End Sub

  Public Sub SaveData()
    Dim existDir As String
    Dim datestr As String
    Dim filename As String
    Dim MyDir As String
    MyDir = TBdir.Text
    ' The parts are unpadded numbers ending at the hour, so each clock hour writes to its own
    ' file, and hour 9 appears as "9h", not "09h".
    datestr = DateTime.Now.Year & "Y" & DateTime.Now.Month & "M" & DateTime.Now.Day & "D" & DateTime.Now.Hour & "h"
    filename = MyDir + "\" + TBfileName.Text + datestr + ".txt"

    ' The log folder comes from TBdir each time, not from the saved setting, and is created if Dir
    ' finds nothing.
    existDir = Dir(MyDir, FileAttribute.Directory)
    If existDir = "" Then
      MkDir(MyDir)
    End If


    ' The header goes only into the file that is current when ListNo is 0, the first tick; later
    ' hourly files start without one.
    If ListNo = 0 Then
      My.Computer.FileSystem.WriteAllText(filename, " TEMPerHUM data list " & vbCrLf, True)
      My.Computer.FileSystem.WriteAllText(filename, " ListNo Date  TIME  TEMP   HUM    DEW " & vbCrLf, True)
    End If

    ' Each call appends one line with the fields separated by "; ", taken from the label texts as
    ' they are at the moment of the call.
    My.Computer.FileSystem.WriteAllText(filename, ListNo & "; " & DateTime.Now & "; " & LabTEMP.Text & "; " & LabHUM.Text & "; " & LabDEW.Text & vbCrLf, True)

  End Sub

  Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    SaveData()
  End Sub

  Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
    AboutTEMPer.Show()
  End Sub

#Region "temperhu"

  ''' <summary>
  ''' Timer_sensor_Flag moves on by one per tick. Starting from 0, the first tick sends the command
  ''' and sets it to 1, the second only raises it to 2, and the third reaches 3, reads the result
  ''' and resets it to 0, so the sensor gets two intervals between command and read.
  ''' </summary>
  Private Sub Timer_Sensor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Dim reading As String
    Dim SDP As Byte
    Dim highBits As String, highPart, lowPart As Double, lowBits As String
    Dim xNowT As Double
    If Timer_sensor_Flag = 0 Then  ' flag = 0 发送命令部分
      If Sp.IsOpen = False Then Sp.Open()
      TransStart()

      ' Each SDout is followed by a HiLowSCLK pulse, so one command bit is sent per clock: T sends
      ' 0,0,0,0,0,0,1,1 and H sends 0,0,0,0,0,1,0,1. The line is sampled into SDP during the last
      ' bit.
      If TEMPerHu_Flag = "T" Then
        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(1)
        HiLowSCLK()

        SDout(1)
        SDP = SDin()
        HiLowSCLK()
      End If

      If TEMPerHu_Flag = "H" Then
        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(1)
        HiLowSCLK()

        SDout(0)
        HiLowSCLK()

        SDout(1)
        SDP = SDin()
        HiLowSCLK()
      End If
      SDP = SDin()

      SDout(1)       '''''SDout End part'''

      SDP = SDin()
      SDP = SDin()

      Sclk(1)
      SDP = SDin()
      SDP = SDin()
      HiLowSCLK()
      SDP = SDin()

    End If

    Timer_sensor_Flag = Timer_sensor_Flag + 1
    ' Sixteen bits are read as digit characters, eight and eight, with the data line held low for
    ' one clock between the groups to acknowledge the first, so the sensor sends the second.
    If Timer_sensor_Flag = 3 Then  ''接收数据段
      ' SDin results are joined as text, so reading becomes a string of digit characters with the
      ' first one received on the left.
      reading = SDin()
      HiLowSCLK()

      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()

      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()

      SDout(0)
      HiLowSCLK()

      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()

      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()
      reading = reading & SDin()
      HiLowSCLK()

      reading = reading & SDin()
      '''''''''''''''''结束接收数据''''''''''''''''
      Sclk(0)


      '''''''''''''计算数据段'
      xNowT = 0
      lowBits = ""
      Dim lastBits As String
      lastBits = ""


      ' Only the last 14 of the 16 received characters are kept, so the first two received are
      ' dropped.
      lastBits = Microsoft.VisualBasic.Right(reading, 14)

      ' Temperature takes the first 6 of those 14 as the high part; humidity, 12 bits, takes the
      ' 4 just before the low 8.
      If TEMPerHu_Flag = "T" Then
        highBits = Microsoft.VisualBasic.Left(lastBits, 6)
      End If
      If TEMPerHu_Flag = "H" Then
        highBits = Microsoft.VisualBasic.Mid(lastBits, 3, 4)
      End If

      lowBits = Microsoft.VisualBasic.Right(lastBits, 8)
      highPart = Bin2Dec(highBits)

      lowPart = Bin2Dec(lowBits)

      ' For example, if Bin2Dec reads its text as base two, lastBits "01100110010000" gives a T
      ' value of 25*256+144 = 6544 from "011001" and "10010000", and an H value of 9*256+144 =
      ' 2448 from "1001".
      xNowT = (highPart * 256) + lowPart

      SDout(0)      ' 恢复状态

      HiLowSCLK()

      '''''''''''''''''结束数据计算
      Timer_sensor_Flag = 0
      ' After a temperature result, the next command cycle uses the humidity pattern, and after
      ' a humidity result the temperature pattern again.
      If TEMPerHu_Flag = "T" Then
        ' The stored values are the raw combined counts; no conversion to degrees or percent is
        ' done here.
        NowTEMP = xNowT
        TEMPerHu_Flag = "H"
      ElseIf TEMPerHu_Flag = "H" Then
        NowHu = xNowT
        TEMPerHu_Flag = "T"
      End If

    End If  ''接收数据段结束'
  End Sub
#End Region

  Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
    DataGridView1.ClearSelection()

  End Sub

  Private Sub NUD_read_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    My.Settings.Save()
  End Sub

  Private Sub LabMSG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub ToolTip1_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
  End Sub

  Private Sub Button1_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ' The calibration text is stored as typed; these save buttons are enabled only while Timer1 is
    ' stopped.
    My.Settings.calibration_temp = TB_temp.Text
    My.Settings.Save()

  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    My.Settings.calibration_hum = TB_hum.Text
    My.Settings.Save()
  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    My.Settings.Save()

  End Sub


  Private Sub NUMreadINT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Timer1.Interval = numREADint.Value * 1000
    My.Settings.Save()
  End Sub

  Private Sub numREADint_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numREADint.ValueChanged

    ' The new interval is applied to Timer1 at once, even while it is running.
    My.Settings.xReadInt = numREADint.Value
    My.Settings.Save()
    Timer1.Interval = My.Settings.xReadInt * 1000

  End Sub

  Private Sub RB_auto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_auto.CheckedChanged
    My.Settings.runMode = True
    My.Settings.Save()
  End Sub

  Private Sub RB_m_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_m.CheckedChanged
    My.Settings.runMode = False
    My.Settings.Save()
  End Sub
  Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Sends one fixed test message to fixed addresses and reports the result in a message box,
    ' including the exception text on failure.
    Dim client As New System.Net.Mail.SmtpClient()
    client.Host = "smtp.163.com"               ''SMTP服务器地址
    client.UseDefaultCredentials = False
    client.Credentials = New Net.NetworkCredential("YOUR_SMTP_USER", "YOUR_SMTP_PASSWORD")       ''用户名   密码

    client.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network    ''以上代码，设置好SMTP参数
    Dim Mymessage As New Net.Mail.MailMessage("sender@mail.example", "receiver@mail.example")
    Mymessage.Subject = "TEMPerHUM"                  ''邮件标题
    Mymessage.Body = "welvovex test VB "                    ''邮件内容
    Mymessage.BodyEncoding = System.Text.Encoding.UTF8    ''添加编码
    Mymessage.IsBodyHtml = True                    ''是否为Html邮件
    Try
      client.Send(Mymessage)

      MsgBox("发送成功")
    Catch ex As Exception
      MsgBox("发送失败 " & ex.ToString)
    End Try
  End Sub

#Region " Email "


  ''' <summary>
  ''' Sender and recipient are read from TBemail and TBreceiveEmail when the method runs. A failed
  ''' send is counted, not raised, and both objects are disposed on either path.
  ''' </summary>
  Private Sub sendEmail(Mhost As String, Mname As String, Mpassword As String, Mreceive As String, Msubject As String, Mbody As String)
    Dim client As New System.Net.Mail.SmtpClient()

    client.Host = Mhost                    ''SMTP服务器地址
    client.UseDefaultCredentials = False
    client.Credentials = New Net.NetworkCredential(Mname, Mpassword)       ''用户名   密码
    client.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network    ''以上代码，设置好SMTP参数
    Dim MyMessage As New Net.Mail.MailMessage(TBemail.Text, TBreceiveEmail.Text)
    MyMessage.Subject = Msubject      ''邮件标题
    MyMessage.Body = Mbody                      ''邮件内容
    MyMessage.BodyEncoding = System.Text.Encoding.UTF8    ''添加编码
    MyMessage.IsBodyHtml = True                    ''是否为Html邮件
    Try
      client.Send(MyMessage)
      TotalSend_ok = TotalSend_ok + 1
    Catch ex As Exception
      Totalsend_err = Totalsend_err + 1
    End Try
    MyMessage.Dispose()
    client.Dispose()
  End Sub


  Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click
  End Sub

  Private Sub RBemailStop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBemailStop.CheckedChanged
    Timer_email.Enabled = False
  End Sub

  Private Sub RBemailSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBemailSend.CheckedChanged
    Timer_email.Enabled = True

  End Sub

  Private Sub numEmail_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numEmail.ValueChanged
    ' The value is in seconds, so 60 gives 60000 ms between email ticks.
    Timer_email.Interval = numEmail.Value * 1000

  End Sub

  Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

  End Sub

  Private Sub Timer_email_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_email.Tick
    Dim AllT_H As String
    Dim sub_s_S As String
    Dim TEMP_HUM As String
    Dim Body_s As String
    ' Because & binds more loosely than +, the total is added first: 3 sent and 1 failed gives
    ' "3/4". The counts are taken before this tick's send, so the shown ratio lags by one message.
    sub_s_S = TotalSend_ok & "/" & TotalSend_ok + Totalsend_err
    ' The subject and body use the label texts, which are whatever Timer1_Tick last displayed.
    TEMP_HUM = "temp:" & LabTEMP.Text & "hum:" & LabHUM.Text & "dew:" & LabDEW.Text
    AllT_H = TBprefix.Text & ":" & TEMP_HUM
    Body_s = sub_s_S & "," & Date.Now & ": " & TEMP_HUM
    sendEmail(TBhost.Text, TBname.Text, TBpassword.Text, TBreceiveEmail.Text, AllT_H, Body_s)
    Lab_sendemailsubject.Text = "send email subject:" & AllT_H
    Lab_sendEmailbody.Text = "send email body:" & Body_s

    Lab_okerr.Text = sub_s_S
  End Sub


  Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
    ' These settings only save the form's values; sendEmail and Timer_email_Tick read the text
    ' boxes, not the settings.
    My.Settings.setHost = TBhost.Text
    My.Settings.setEmail = TBemail.Text
    My.Settings.setName = TBname.Text
    My.Settings.setPassword = TBpassword.Text
    My.Settings.SetReceiv = TBreceiveEmail.Text
    My.Settings.setPrefix = TBprefix.Text
    My.Settings.xEmailINT = numEmail.Value
    My.Settings.Save()

  End Sub

#End Region

  Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    My.Settings.SetUserTitle = TBuserTitle.Text
    My.Settings.Save()
  End Sub

  Private Sub RB_recording_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_recording.CheckedChanged

  End Sub

  Private Sub RB_stop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_stop.CheckedChanged

  End Sub

  Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

  End Sub

  Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
    ' SaveData reads TBdir and TBfileName directly, so a change there affects logging even before
    ' it is saved here.
    My.Settings.SetFileDirectory = TBdir.Text
    My.Settings.SerFileNameMark = TBfileName.Text
    My.Settings.Save()

  End Sub

  Private Sub TimerLog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLog.Tick


  End Sub
End Class
