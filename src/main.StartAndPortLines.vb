' Reads a temperature sensor through a serial port's control lines. DTR serves as the clock
' (Sclk), RTS as the data output (SDout) and CTS as the data input (SDin), and CHic picks direct
' ("R") or inverted ("T") polarity for all three. main_Load puts the saved settings into the form,
' chooses the port and starts the timers. It then blocks until the worker started by subREADee
' clears PUBthreadWorkflagEE. ReadTEMP clocks the reading out bit by bit and converts it to
' degrees, while ReadTEMPsh10 hands the work to the thread pool. BtnExit_Click closes the port
' only once all three busy flags are clear.
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared fields, so every instance of the form and the worker methods see one copy; NowHu
    ''' starts as a boxed Integer -999.
    ''' </summary>
    Public Shared NowHu As Object = -999
    Public Shared TEMPerHu_Flag As String = "T"
    Public Shared PUBackFlagT As Boolean = False
    Public Shared PUBackFlagH As Boolean = False

    '<<<<<<<<=======   命令 定义 =======>>>>>>>>>>>>
    Public Sub GetComList(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' If any of the HARDWARE, DEVICEMAP or SERIALCOMM keys is missing, the failing calls are
        ' skipped, valuecount stays 0 and the combo box is left empty instead of an exception
        ' being raised.
        On Error Resume Next
        Dim reg As RegistryKey = Registry.LocalMachine
        cb_COM.Items.Clear()
        '打开键HARDWARE
        Dim regCom As RegistryKey = Registry.LocalMachine
        Dim keyCom As RegistryKey = regCom.OpenSubKey("HARDWARE")
        '获得子节点
        '注册表路径结构（不是绝对的，因系统和硬件不同，路径所指的内容有所不同）
        'HKEY_LOCAL_MAC
        '  -HARDWARE
        '     -DEVICEMAP（获得COM设备名称）
        '        -SERIALCOMM（获得COM端口详细的信息以及对应的端口名）
        Dim keyComDevice, keyComSerial As RegistryKey
        keyComDevice = keyCom.OpenSubKey("DEVICEMAP")
        keyComSerial = keyComDevice.OpenSubKey("SERIALCOMM")
        '获取节点下的值
        Dim str As String() = keyComSerial.GetValueNames

        Dim valuecount As Integer = keyComSerial.ValueCount() '获得子节点值的数量
        Dim i As Integer
        '遍历所有的以"COM"开始
        For i = 0 To valuecount - 1
            ' Each value under SERIALCOMM holds a port name as its data, so the data is listed
            ' rather than the value names in str.
            cb_COM.Items.Add(keyComSerial.GetValue(str(i)))
        Next
        keyComSerial.Close()
        keyComDevice.Close()
        keyCom.Close()
    End Sub

    ''主窗体加载
    Public Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TB_temp.Text = My.Settings.calibration_temp
        TB_hum.Text = My.Settings.calibration_hum
        TBuserTitle.Text = My.Settings.SetUserTitle
        TBdir.Text = My.Settings.SetFileDirectory
        TBfileName.Text = My.Settings.SerFileNameMark
        GetSerialPortNames()

        PUBcloseFlag = False
        CHic = "R"
        ZhongEnglish("E")
        Timer_sensor_Flag = 0

        If My.Settings.Temp_UnitCF = "F" Then
            RB2.Checked = True

        End If
        If My.Settings.Temp_UnitCF = "C" Then
            RB1.Checked = True

        End If
        DataGridView1.Columns(0).Width = 120
        DataGridView1.Columns(1).Width = 120
        DataGridView1.Columns(2).Width = 80
        DataGridView1.Columns(3).Width = 100

        ' When COMname returns an empty string the application shows the message and ends at once,
        ' so nothing below runs without a port.
        If COMname() <> "" Then
            Sp.PortName = COMname()
            cb_COM.Text = Sp.PortName

        Else
            MsgBox(" Device error,COM60") ' COM4和COM6按你实际情况设置
            End
        End If

        NotifyIcon1.Icon = My.Resources.TEMP_c
        NotifyIcon1.Visible = True
        NotifyIcon1.Text = "sensor-tray.example"


        Dim reading_int As Byte
        reading_int = My.Settings.xReadInt
        numREADint.Value = reading_int
        numREADint.Value = My.Settings.xReadInt
        ' The interval is in seconds converted to milliseconds, for example 5 becomes 5000. A
        ' value of 0 is rejected by the timer.
        Timer1.Interval = My.Settings.xReadInt * 1000
        ' Auto mode locks the manual calibration boxes and buttons and starts Timer1, so readings
        ' begin without user action.
        If My.Settings.runMode = True Then
            RB_auto.Checked = True
            RB_m.Checked = False
            TB_temp.Enabled = False
            TB_hum.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            LabTEMP.Text = " waiting.."

            Button5.Enabled = False
            Button6.Enabled = True
            Button5.BackColor = Color.Blue
            Button6.BackColor = Color.Red
            Timer1.Enabled = True


        Else
            RB_auto.Checked = False
            RB_m.Checked = True

        End If

        numEmail.Value = My.Settings.xEmailINT
        ' The same seconds-to-milliseconds conversion applies here, for example 10 becomes 10000.
        Timer_email.Interval = numEmail.Value * 1000
        If RBemailSend.Checked = True Then
            Timer_email.Enabled = True
        End If

        TBhost.Text = My.Settings.setHost ' "smtp.qq.com"
        TBemail.Text = My.Settings.setEmail
        TBname.Text = My.Settings.setName
        TBpassword.Text = My.Settings.setPassword
        TBreceiveEmail.Text = My.Settings.SetReceiv
        TBprefix.Text = My.Settings.setPrefix


        ' RB_stop is checked before the worker runs, which puts the form in its stopped state
        ' first.
        RB_stop.Checked = True
        subREADee()
        ' thREADee runs on the thread pool; supEEerr holds its result once it clears its flag.
        Do
            Thread.Sleep(200)
        Loop While PUBthreadWorkflagEE
        If supEEerr = True Then
            MsgBox("system is error , the data maybe is  wrong ")
        End If
        Sleep(200)
        ' Both sensor worker flags are set to False here, which is the state BtnExit_Click waits
        ' for before it closes the port.
        PUBthreadWorkFlagTEMP = False
        PUBthreadWorkFlagHUM = False

    End Sub

    Private Sub BtnToTray_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnToTray.Click
        Me.Hide()
        NotifyIcon1.Icon = My.Resources.TEMP_c
        NotifyIcon1.Visible = True
        NotifyIcon1.Text = "sensor-tray.example"
    End Sub

    '退出按钮事件
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' ij counts polling passes: the loop runs for ij 0 through 800, so it waits about 801 × 10
        ' ms ≈ 8 s. Once all flags are clear, ij is set to 800 so the increment ends the loop
        ' after closing.
        Dim ij As Integer = 0
        ' PUBcloseFlag is raised before polling begins, so it is already set during the whole
        ' wait.
        PUBcloseFlag = True
    tryclose:
        If PUBthreadWorkflagEE = False And PUBthreadWorkFlagHUM = False And PUBthreadWorkFlagTEMP = False Then
            ij = 800
            Timer1.Enabled = False
            If Sp.IsOpen Then Sp.Close()
            MsgBox(" thanks your use the TEMPerHUM")
            Me.Close()
        End If

        System.Threading.Thread.Sleep(10)
        ij = ij + 1
        If ij <= 800 Then
            GoTo tryclose
        End If
    End Sub

    '' 菜单 还原
    Private Sub MenuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        Me.Show()
    End Sub

    ''菜单退出
    Private Sub MenuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Drives the clock on DTR. With CHic "R", bit 1 sets DTR True; with "T" the level is inverted.
    ''' Each change is followed by a 5 ms pause, so every clock edge costs at least 5 ms.
    ''' </summary>
    Public Sub Sclk(ByVal ad01 As Byte)
        If CHic = "T" Then
            If ad01 = 0 Then Sp.DtrEnable = True
            If ad01 = 1 Then Sp.DtrEnable = False
            System.Threading.Thread.Sleep(5)
        End If
        If CHic = "R" Then
            If ad01 = 0 Then Sp.DtrEnable = False
            If ad01 = 1 Then Sp.DtrEnable = True
            System.Threading.Thread.Sleep(5)
        End If
    End Sub


    ''' <summary>
    ''' Drives the data output on RTS with the same polarity rule and 5 ms pause as Sclk.
    ''' </summary>
    Public Sub SDout(ByVal ad01 As Byte)
        If CHic = "T" Then
            If ad01 = 0 Then Sp.RtsEnable = True
            If ad01 = 1 Then Sp.RtsEnable = False
            System.Threading.Thread.Sleep(5)
        End If
        If CHic = "R" Then
            If ad01 = 0 Then Sp.RtsEnable = False
            If ad01 = 1 Then Sp.RtsEnable = True
            System.Threading.Thread.Sleep(5)
        End If
    End Sub


    ''' <summary>
    ''' Sets the data output to 1 and waits before sampling CTS. With "R", CTS high gives 1; with
    ''' "T", CTS low gives 1. Any other CHic value returns the Byte default 0.
    ''' </summary>
    Public Function SDin() As Byte
        SDout(1)
        System.Threading.Thread.Sleep(5)
        Dim S As Boolean
        S = Sp.CtsHolding 'CD线状态返回到SDin中
        If CHic = "T" Then
            If S = False Then SDin = 1 Else SDin = 0
        End If
        If CHic = "R" Then
            If S = False Then SDin = 0 Else SDin = 1
        End If
    End Function

    ''复 位 时 序
    Public Sub INT_system()
        ' Holds the clock at 1 while the data line goes 1, 0, 1, then pulses the clock low and
        ' back high.
        Sclk(1)
        SDout(1)
        SDout(1)
        SDout(0)
        SDout(1)
        Sclk(1)
        Sclk(0)
        Sclk(1)
        System.Threading.Thread.Sleep(5)
    End Sub

    ''读 TEMP DATA 函数===============================================
    Public Function ReadTEMP() As Double
        Dim TEMP_DATA_LOW As String
        Dim TEMP_DATA_HIGH As String
        Dim TEMP_data_low2 As String
        Dim xian_temp As String
        Dim mu_temp As Double
        Dim mu_data1 As Double
        Dim mu_data2 As Double

        '串口上电（初始化串口）
        If Sp.IsOpen = False Then Sp.Open()
        INT_system()

        '==========START==========
        Start_IIC()
        ' Shifts out the bits 1,0,0,1,1,1,1,1, each followed by a clock pulse from HiLowSCLK; the
        ' pulse for the eighth bit comes after the ACK marker.
        SDout(1) 'X1
            HiLowSCLK()
        SDout(0) 'X2
            HiLowSCLK()
        SDout(0) 'X3
            HiLowSCLK()
        SDout(1) 'X4
            HiLowSCLK()
        SDout(1) 'X5
            HiLowSCLK()
        SDout(1) 'X6
            HiLowSCLK()
        SDout(1) 'X7
            HiLowSCLK()
        SDout(1) 'X8
        '==========ACK()
        HiLowSCLK()

        ''有没应答时
        '==========模拟通信延时
        '按键没有反应时 还是时间不够，延时一下
        Dim Ack_wait As Byte
        ' A 1 sampled here means the sensor did not acknowledge. The message is modal, and the
        ' read carries on after it is dismissed.
        Sclk(1)
        Ack_wait = SDin()
        HiLowSCLK()
        If zhongEng = "Z" Then
            If Ack_wait = 1 Then MsgBox("TEMP无应答")
        End If
        If zhongEng = "E" Then
            If Ack_wait = 1 Then MsgBox("NO response")
        End If

        System.Threading.Thread.Sleep(5)
        ' Each SDin returns 0 or 1, which string concatenation appends as a character, so
        ' TEMP_DATA_LOW becomes a bit string with the first bit received on the left.
        TEMP_DATA_LOW = SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        '12个时钟周期的返回也要接收以便进入下一周期数据
        '=========================================================
        System.Threading.Thread.Sleep(5)
        ' Samples the bit that separates the two received bytes.
        Ack_wait = SDin()
        System.Threading.Thread.Sleep(5)

        '==========ack()
        HiLowSCLK()
        ' The second eight bits are appended, so the string holds 16 characters.
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()
        HiLowSCLK()
        TEMP_DATA_LOW = TEMP_DATA_LOW & SDin()

        '====================================================
        System.Threading.Thread.Sleep(5)

        Sclk(0)


        System.Threading.Thread.Sleep(5)
        '??? 暂时 好象时结束 与RESET 一样的功能

        '转换温度=转换数据码*转换系数－偏移量 
        xian_temp = Microsoft.VisualBasic.Left(TEMP_DATA_LOW, 1) ''符号位 1位
        ' The first 11 characters are split into the top 3 bits and the lower 8 bits. These are
        ' recombined as high × 256 + low, so the sign character is also part of mu_temp.
        Dim mu_temp123 As String
        mu_temp123 = Microsoft.VisualBasic.Left(TEMP_DATA_LOW, 11) '只取前11位
        TEMP_DATA_HIGH = Microsoft.VisualBasic.Left(mu_temp123, 3)
        TEMP_data_low2 = Microsoft.VisualBasic.Right(mu_temp123, 8)
        mu_data1 = Bin2Dec(TEMP_DATA_HIGH)
        mu_data2 = Bin2Dec(TEMP_data_low2)
        mu_temp = mu_data1 * 256 + mu_data2
        Dim data_end As Double

        ' 算法 算温度
        If xian_temp = "0" Then
            ' Steps of 0.125 degree: if mu_temp is 200 and the sign is "0", data_end is 25.0. If
            ' the sign is "1", the value is taken as an 11-bit two's complement: mu_temp 2040
            ' gives -(2048 − 2040) × 0.125 = -1.0.
            data_end = mu_temp * 0.125
        End If
        ' SDin only yields 0 or 1, so the first character is always "0" or "1" and one of the two
        ' branches always runs.
        If xian_temp = "1" Then
            data_end = -(2048 - mu_temp) * 0.125
        End If

        If My.Settings.Temp_UnitCF = "F" Then
            ' Converts Celsius to Fahrenheit when that unit is saved, for example 25 becomes 25 ×
            ' 9 / 5 + 32 = 77.
            data_end = data_end * 9 / 5 + 32
        End If


        '==========ACK()
        SDout(0)
        HiLowSCLK()
        '==========STOP()
        Stop_IIC()
        ReadTEMP = data_end
    End Function

    ' 通信传输开始时序=================================================================================
    Public Sub TransStart()
        '数据线转换
        '此时钟线必须为0,然后开始时序
        SDout(1)
        ' The clock first goes low then high, the data drops to 0 while the clock is high, the
        ' clock pulses again, the data returns to 1 while the clock is high, and the clock ends
        ' low.
        Sclk(0)
        Sclk(1)
        SDout(0)
        Sclk(0)
        Sclk(1)
        SDout(1)
        Sclk(0)

    End Sub

    '连接复位时序=================================================================================
    Public Sub ConnectionReset()
        Dim i As Byte
        ' The data line stays at 1 for ten clock pulses (i from 0 to 9), then the start sequence
        ' follows.
        SDout(1)
        Sclk(0)
        For i = 0 To 9
            Sclk(1)
            Sclk(0)
        Next i
        TransStart()
    End Sub

    '传感器复位======================================================================================
    '传感器复位
    Public Sub resetSHT()
        '传感器再复位后
        '有断电状态恢复功能（设备掉电后）
        '这时候软件与设备之间建立的是 匹配关系，
        '所以要重新设定，因无关键数据，所以重新设定不是问题
    End Sub

    '读取TEMP信息函数
    Public Sub ReadTEMPsh10()

        '串口上电（初始化串口）
        If Sp.IsOpen = False Then Sp.Open()

        ' The busy flag is set before the work item is queued, so BtnExit_Click sees the read as
        ' running from that moment on.
        PUBthreadWorkFlagTEMP = True
        ' The calibration text boxes are parsed with Val, so text with no leading number passes 0
        ' and "1.5abc" passes 1.5.
        Threading.ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf thTEMPHUM), New Double() {Val(TB_temp.Text), Val(TB_hum.Text)})

    End Sub

End Class
