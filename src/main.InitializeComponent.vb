Imports System.IO
Imports System.IO.Ports

Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BtnExit = New System.Windows.Forms.Button
        Me.BtnToTray = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Sp = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RB1 = New System.Windows.Forms.RadioButton
        Me.Lab_AV = New System.Windows.Forms.Label
        Me.Lab_min = New System.Windows.Forms.Label
        Me.Lab_max = New System.Windows.Forms.Label
        Me.LabTEMP = New System.Windows.Forms.Label
        Me.RB2 = New System.Windows.Forms.RadioButton
        Me.LabDEW = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.No = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.timer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Temp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DEW = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cb_COM = New System.Windows.Forms.ComboBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LabHUMave = New System.Windows.Forms.Label
        Me.LabHUMmin = New System.Windows.Forms.Label
        Me.LabHUMmax = New System.Windows.Forms.Label
        Me.LabHUM = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.numREADint = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TB_temp = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TB_hum = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TBpassword = New System.Windows.Forms.TextBox
        Me.TBname = New System.Windows.Forms.TextBox
        Me.TBemail = New System.Windows.Forms.TextBox
        Me.TBhost = New System.Windows.Forms.TextBox
        Me.TBreceiveEmail = New System.Windows.Forms.TextBox
        Me.TBdir = New System.Windows.Forms.TextBox
        Me.TBfileName = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RB_m = New System.Windows.Forms.RadioButton
        Me.RB_auto = New System.Windows.Forms.RadioButton
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Lab_okerr = New System.Windows.Forms.Label
        Me.Lab_sendEmailbody = New System.Windows.Forms.Label
        Me.Lab_sendemailsubject = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.TBprefix = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.RBemailStop = New System.Windows.Forms.RadioButton
        Me.RBemailSend = New System.Windows.Forms.RadioButton
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.numEmail = New System.Windows.Forms.NumericUpDown
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.RB_stop = New System.Windows.Forms.RadioButton
        Me.RB_recording = New System.Windows.Forms.RadioButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Timer_email = New System.Windows.Forms.Timer(Me.components)
        Me.TBuserTitle = New System.Windows.Forms.TextBox
        Me.TimerLog = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.numREADint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.numEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(113, 48)
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RestoreToolStripMenuItem.Text = "restore"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.ExitToolStripMenuItem.Text = "exit"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(480, 443)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(100, 36)
        Me.BtnExit.TabIndex = 2
        Me.BtnExit.Text = "byeBye"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'BtnToTray
        '
        Me.BtnToTray.Location = New System.Drawing.Point(586, 443)
        Me.BtnToTray.Name = "BtnToTray"
        Me.BtnToTray.Size = New System.Drawing.Size(100, 36)
        Me.BtnToTray.TabIndex = 3
        Me.BtnToTray.Text = "toTray"
        Me.BtnToTray.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.RB1)
        Me.GroupBox1.Controls.Add(Me.Lab_AV)
        Me.GroupBox1.Controls.Add(Me.Lab_min)
        Me.GroupBox1.Controls.Add(Me.Lab_max)
        Me.GroupBox1.Controls.Add(Me.LabTEMP)
        Me.GroupBox1.Controls.Add(Me.RB2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(117, 164)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "temperature"
        '
        'RB1
        '
        Me.RB1.AutoSize = True
        Me.RB1.Checked = True
        Me.RB1.Location = New System.Drawing.Point(8, 111)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(83, 16)
        Me.RB1.TabIndex = 25
        Me.RB1.TabStop = True
        Me.RB1.Text = "Centigrade"
        Me.RB1.UseVisualStyleBackColor = True
        '
        'Lab_AV
        '
        Me.Lab_AV.AutoSize = True
        Me.Lab_AV.Location = New System.Drawing.Point(5, 83)
        Me.Lab_AV.Name = "Lab_AV"
        Me.Lab_AV.Size = New System.Drawing.Size(53, 12)
        Me.Lab_AV.TabIndex = 24
        Me.Lab_AV.Text = "average:"
        '
        'Lab_min
        '
        Me.Lab_min.AutoSize = True
        Me.Lab_min.Location = New System.Drawing.Point(6, 66)
        Me.Lab_min.Name = "Lab_min"
        Me.Lab_min.Size = New System.Drawing.Size(65, 12)
        Me.Lab_min.TabIndex = 24
        Me.Lab_min.Text = "min Temp："
        '
        'Lab_max
        '
        Me.Lab_max.AutoSize = True
        Me.Lab_max.Location = New System.Drawing.Point(6, 52)
        Me.Lab_max.Name = "Lab_max"
        Me.Lab_max.Size = New System.Drawing.Size(65, 12)
        Me.Lab_max.TabIndex = 5
        Me.Lab_max.Text = "max Temp："
        '
        'LabTEMP
        '
        Me.LabTEMP.AutoSize = True
        Me.LabTEMP.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTEMP.ForeColor = System.Drawing.Color.Red
        Me.LabTEMP.Location = New System.Drawing.Point(16, 17)
        Me.LabTEMP.Name = "LabTEMP"
        Me.LabTEMP.Size = New System.Drawing.Size(61, 23)
        Me.LabTEMP.TabIndex = 4
        Me.LabTEMP.Text = "TEMP"
        '
        'RB2
        '
        Me.RB2.AutoSize = True
        Me.RB2.Location = New System.Drawing.Point(8, 135)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(83, 16)
        Me.RB2.TabIndex = 1
        Me.RB2.Text = "Fahrenheit"
        Me.RB2.UseVisualStyleBackColor = True
        '
        'LabDEW
        '
        Me.LabDEW.AutoSize = True
        Me.LabDEW.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabDEW.Location = New System.Drawing.Point(17, 32)
        Me.LabDEW.Name = "LabDEW"
        Me.LabDEW.Size = New System.Drawing.Size(35, 16)
        Me.LabDEW.TabIndex = 31
        Me.LabDEW.Text = "Dew"
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.No, Me.timer, Me.Temp, Me.note, Me.DEW})
        Me.DataGridView1.Location = New System.Drawing.Point(9, 11)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(497, 357)
        Me.DataGridView1.TabIndex = 13
        '
        'No
        '
        Me.No.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.No.DividerWidth = 1
        Me.No.FillWeight = 50.0!
        Me.No.Frozen = True
        Me.No.HeaderText = "No."
        Me.No.Name = "No"
        Me.No.ReadOnly = True
        Me.No.Width = 49
        '
        'timer
        '
        Me.timer.Frozen = True
        Me.timer.HeaderText = "date.time"
        Me.timer.Name = "timer"
        Me.timer.ReadOnly = True
        Me.timer.Width = 120
        '
        'Temp
        '
        Me.Temp.Frozen = True
        Me.Temp.HeaderText = "Temperature"
        Me.Temp.Name = "Temp"
        Me.Temp.ReadOnly = True
        '
        'note
        '
        Me.note.Frozen = True
        Me.note.HeaderText = "Humidty"
        Me.note.Name = "note"
        Me.note.ReadOnly = True
        '
        'DEW
        '
        Me.DEW.HeaderText = "Dewpoint"
        Me.DEW.Name = "DEW"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(367, 443)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(107, 36)
        Me.Button4.TabIndex = 24
        Me.Button4.Text = "aboutTEMPer"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button9)
        Me.GroupBox7.Controls.Add(Me.cb_COM)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 419)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(123, 60)
        Me.GroupBox7.TabIndex = 25
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "comPort"
        '
        'cb_COM
        '
        Me.cb_COM.FormattingEnabled = True
        Me.cb_COM.Location = New System.Drawing.Point(14, 27)
        Me.cb_COM.Name = "cb_COM"
        Me.cb_COM.Size = New System.Drawing.Size(91, 20)
        Me.cb_COM.TabIndex = 19
        Me.cb_COM.Text = "com8"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(106, 26)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(14, 22)
        Me.Button9.TabIndex = 20
        Me.Button9.Text = ".."
        Me.ToolTip1.SetToolTip(Me.Button9, "CH341 port tool")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.Location = New System.Drawing.Point(148, 443)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(100, 36)
        Me.Button5.TabIndex = 26
        Me.Button5.Text = "Reading"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.Location = New System.Drawing.Point(254, 443)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(107, 36)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "stop"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.LabHUMave)
        Me.GroupBox2.Controls.Add(Me.LabHUMmin)
        Me.GroupBox2.Controls.Add(Me.LabHUMmax)
        Me.GroupBox2.Controls.Add(Me.LabHUM)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 154)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Humidity (%RH)"
        '
        'LabHUMave
        '
        Me.LabHUMave.AutoSize = True
        Me.LabHUMave.Location = New System.Drawing.Point(6, 120)
        Me.LabHUMave.Name = "LabHUMave"
        Me.LabHUMave.Size = New System.Drawing.Size(59, 12)
        Me.LabHUMave.TabIndex = 32
        Me.LabHUMave.Text = "LabHUMave"
        '
        'LabHUMmin
        '
        Me.LabHUMmin.AutoSize = True
        Me.LabHUMmin.Location = New System.Drawing.Point(5, 90)
        Me.LabHUMmin.Name = "LabHUMmin"
        Me.LabHUMmin.Size = New System.Drawing.Size(59, 12)
        Me.LabHUMmin.TabIndex = 31
        Me.LabHUMmin.Text = "LabHUMmin"
        '
        'LabHUMmax
        '
        Me.LabHUMmax.AutoSize = True
        Me.LabHUMmax.Location = New System.Drawing.Point(5, 61)
        Me.LabHUMmax.Name = "LabHUMmax"
        Me.LabHUMmax.Size = New System.Drawing.Size(59, 12)
        Me.LabHUMmax.TabIndex = 30
        Me.LabHUMmax.Text = "LabHUMmax"
        '
        'LabHUM
        '
        Me.LabHUM.AutoSize = True
        Me.LabHUM.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LabHUM.Location = New System.Drawing.Point(16, 27)
        Me.LabHUM.Name = "LabHUM"
        Me.LabHUM.Size = New System.Drawing.Size(42, 19)
        Me.LabHUM.TabIndex = 29
        Me.LabHUM.Text = "hum"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.LabDEW)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 353)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(120, 60)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dewpoint"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.numREADint)
        Me.GroupBox5.Location = New System.Drawing.Point(512, 11)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(135, 66)
        Me.GroupBox5.TabIndex = 35
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "read interval(s)"
        '
        'numREADint
        '
        Me.numREADint.Location = New System.Drawing.Point(19, 33)
        Me.numREADint.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numREADint.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.numREADint.Name = "numREADint"
        Me.numREADint.Size = New System.Drawing.Size(88, 21)
        Me.numREADint.TabIndex = 6
        Me.numREADint.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.TB_temp)
        Me.GroupBox4.Location = New System.Drawing.Point(266, 59)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(136, 66)
        Me.GroupBox4.TabIndex = 38
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "calibration temperature"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(77, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 21)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "save"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TB_temp
        '
        Me.TB_temp.Location = New System.Drawing.Point(7, 33)
        Me.TB_temp.Name = "TB_temp"
        Me.TB_temp.Size = New System.Drawing.Size(54, 21)
        Me.TB_temp.TabIndex = 0
        Me.TB_temp.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TB_temp, "need decimal number,e.g;-1 or 0.5")
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button2)
        Me.GroupBox6.Controls.Add(Me.TB_hum)
        Me.GroupBox6.Location = New System.Drawing.Point(64, 59)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(135, 65)
        Me.GroupBox6.TabIndex = 38
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "calibration humidity"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(70, 35)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(37, 21)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TB_hum
        '
        Me.TB_hum.Location = New System.Drawing.Point(6, 35)
        Me.TB_hum.Name = "TB_hum"
        Me.TB_hum.Size = New System.Drawing.Size(48, 21)
        Me.TB_hum.TabIndex = 0
        Me.TB_hum.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TB_hum, "need decimal number,e.g;-1 or 0.5")
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label4)
        Me.GroupBox10.Controls.Add(Me.Label3)
        Me.GroupBox10.Controls.Add(Me.Label5)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.TBpassword)
        Me.GroupBox10.Controls.Add(Me.TBname)
        Me.GroupBox10.Controls.Add(Me.TBemail)
        Me.GroupBox10.Controls.Add(Me.TBhost)
        Me.GroupBox10.Location = New System.Drawing.Point(9, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(273, 157)
        Me.GroupBox10.TabIndex = 41
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "SMTP send email "
        Me.ToolTip1.SetToolTip(Me.GroupBox10, "e.g: sent from : peter@163.com")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "email"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Host"
        '
        'TBpassword
        '
        Me.TBpassword.Location = New System.Drawing.Point(92, 122)
        Me.TBpassword.Name = "TBpassword"
        Me.TBpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(64)
        Me.TBpassword.Size = New System.Drawing.Size(165, 21)
        Me.TBpassword.TabIndex = 0
        '
        'TBname
        '
        Me.TBname.Location = New System.Drawing.Point(92, 90)
        Me.TBname.Name = "TBname"
        Me.TBname.Size = New System.Drawing.Size(165, 21)
        Me.TBname.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TBname, "e.g: peter")
        '
        'TBemail
        '
        Me.TBemail.Location = New System.Drawing.Point(92, 57)
        Me.TBemail.Name = "TBemail"
        Me.TBemail.Size = New System.Drawing.Size(165, 21)
        Me.TBemail.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TBemail, "e.g: peter@163.com")
        '
        'TBhost
        '
        Me.TBhost.Location = New System.Drawing.Point(92, 26)
        Me.TBhost.Name = "TBhost"
        Me.TBhost.Size = New System.Drawing.Size(165, 21)
        Me.TBhost.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TBhost, "e.g: smtp.163.com")
        '
        'TBreceiveEmail
        '
        Me.TBreceiveEmail.Location = New System.Drawing.Point(6, 20)
        Me.TBreceiveEmail.Name = "TBreceiveEmail"
        Me.TBreceiveEmail.Size = New System.Drawing.Size(251, 21)
        Me.TBreceiveEmail.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TBreceiveEmail, "welvovex@126.com")
        '
        'TBdir
        '
        Me.TBdir.Location = New System.Drawing.Point(106, 29)
        Me.TBdir.Name = "TBdir"
        Me.TBdir.Size = New System.Drawing.Size(165, 21)
        Me.TBdir.TabIndex = 1
        Me.TBdir.Text = "C:\TEMPerHUM"
        Me.ToolTip1.SetToolTip(Me.TBdir, "C:\TEMPerHUM")
        '
        'TBfileName
        '
        Me.TBfileName.Location = New System.Drawing.Point(106, 64)
        Me.TBfileName.Name = "TBfileName"
        Me.TBfileName.Size = New System.Drawing.Size(165, 21)
        Me.TBfileName.TabIndex = 3
        Me.TBfileName.Text = "offficeA"
        Me.ToolTip1.SetToolTip(Me.TBfileName, "C:\TEMPerHUM")
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RB_m)
        Me.GroupBox8.Controls.Add(Me.RB_auto)
        Me.GroupBox8.Location = New System.Drawing.Point(450, 62)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(135, 63)
        Me.GroupBox8.TabIndex = 39
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "run mode"
        '
        'RB_m
        '
        Me.RB_m.AutoSize = True
        Me.RB_m.Location = New System.Drawing.Point(18, 43)
        Me.RB_m.Name = "RB_m"
        Me.RB_m.Size = New System.Drawing.Size(59, 16)
        Me.RB_m.TabIndex = 1
        Me.RB_m.TabStop = True
        Me.RB_m.Text = "manual"
        Me.RB_m.UseVisualStyleBackColor = True
        '
        'RB_auto
        '
        Me.RB_auto.AutoSize = True
        Me.RB_auto.Location = New System.Drawing.Point(18, 20)
        Me.RB_auto.Name = "RB_auto"
        Me.RB_auto.Size = New System.Drawing.Size(47, 16)
        Me.RB_auto.TabIndex = 0
        Me.RB_auto.TabStop = True
        Me.RB_auto.Text = "auto"
        Me.RB_auto.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.TabPage1.Controls.Add(Me.Lab_sendEmailbody)
        Me.TabPage1.Controls.Add(Me.Lab_sendemailsubject)
        Me.TabPage1.Controls.Add(Me.GroupBox16)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Controls.Add(Me.GroupBox11)
        Me.TabPage1.Controls.Add(Me.GroupBox10)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(676, 377)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "email"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Lab_okerr)
        Me.GroupBox17.Location = New System.Drawing.Point(310, 249)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(137, 53)
        Me.GroupBox17.TabIndex = 49
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "succeed"
        '
        'Lab_okerr
        '
        Me.Lab_okerr.AutoSize = True
        Me.Lab_okerr.Location = New System.Drawing.Point(20, 24)
        Me.Lab_okerr.Name = "Lab_okerr"
        Me.Lab_okerr.Size = New System.Drawing.Size(59, 12)
        Me.Lab_okerr.TabIndex = 0
        Me.Lab_okerr.Text = "ok/ok+err"
        '
        'Lab_sendEmailbody
        '
        Me.Lab_sendEmailbody.AutoSize = True
        Me.Lab_sendEmailbody.Location = New System.Drawing.Point(13, 349)
        Me.Lab_sendEmailbody.Name = "Lab_sendEmailbody"
        Me.Lab_sendEmailbody.Size = New System.Drawing.Size(101, 12)
        Me.Lab_sendEmailbody.TabIndex = 48
        Me.Lab_sendEmailbody.Text = "send email body:"
        '
        'Lab_sendemailsubject
        '
        Me.Lab_sendemailsubject.AutoSize = True
        Me.Lab_sendemailsubject.Location = New System.Drawing.Point(13, 323)
        Me.Lab_sendemailsubject.Name = "Lab_sendemailsubject"
        Me.Lab_sendemailsubject.Size = New System.Drawing.Size(119, 12)
        Me.Lab_sendemailsubject.TabIndex = 47
        Me.Lab_sendemailsubject.Text = "send email subject:"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.TBprefix)
        Me.GroupBox16.Location = New System.Drawing.Point(9, 249)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(273, 53)
        Me.GroupBox16.TabIndex = 46
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "subject prefix "
        '
        'TBprefix
        '
        Me.TBprefix.Location = New System.Drawing.Point(26, 21)
        Me.TBprefix.Name = "TBprefix"
        Me.TBprefix.Size = New System.Drawing.Size(231, 21)
        Me.TBprefix.TabIndex = 45
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 283)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 12)
        Me.Label6.TabIndex = 1
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(313, 195)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(117, 41)
        Me.Button7.TabIndex = 44
        Me.Button7.Text = "save setting"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RBemailStop)
        Me.GroupBox15.Controls.Add(Me.RBemailSend)
        Me.GroupBox15.Location = New System.Drawing.Point(313, 113)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(135, 63)
        Me.GroupBox15.TabIndex = 43
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "email mode"
        '
        'RBemailStop
        '
        Me.RBemailStop.AutoSize = True
        Me.RBemailStop.Location = New System.Drawing.Point(18, 43)
        Me.RBemailStop.Name = "RBemailStop"
        Me.RBemailStop.Size = New System.Drawing.Size(47, 16)
        Me.RBemailStop.TabIndex = 1
        Me.RBemailStop.TabStop = True
        Me.RBemailStop.Text = "stop"
        Me.RBemailStop.UseVisualStyleBackColor = True
        '
        'RBemailSend
        '
        Me.RBemailSend.AutoSize = True
        Me.RBemailSend.Location = New System.Drawing.Point(18, 20)
        Me.RBemailSend.Name = "RBemailSend"
        Me.RBemailSend.Size = New System.Drawing.Size(65, 16)
        Me.RBemailSend.TabIndex = 0
        Me.RBemailSend.TabStop = True
        Me.RBemailSend.Text = "sending"
        Me.RBemailSend.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.numEmail)
        Me.GroupBox14.Location = New System.Drawing.Point(313, 19)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(135, 66)
        Me.GroupBox14.TabIndex = 42
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "email interval(s)"
        '
        'numEmail
        '
        Me.numEmail.Location = New System.Drawing.Point(19, 33)
        Me.numEmail.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.numEmail.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEmail.Name = "numEmail"
        Me.numEmail.Size = New System.Drawing.Size(88, 21)
        Me.numEmail.TabIndex = 6
        Me.numEmail.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TBreceiveEmail)
        Me.GroupBox11.Location = New System.Drawing.Point(9, 186)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(273, 57)
        Me.GroupBox11.TabIndex = 41
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "receive email "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(676, 377)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "log"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.RB_stop)
        Me.GroupBox9.Controls.Add(Me.RB_recording)
        Me.GroupBox9.Location = New System.Drawing.Point(512, 90)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(135, 63)
        Me.GroupBox9.TabIndex = 40
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "log mode"
        '
        'RB_stop
        '
        Me.RB_stop.AutoSize = True
        Me.RB_stop.Location = New System.Drawing.Point(18, 43)
        Me.RB_stop.Name = "RB_stop"
        Me.RB_stop.Size = New System.Drawing.Size(47, 16)
        Me.RB_stop.TabIndex = 1
        Me.RB_stop.TabStop = True
        Me.RB_stop.Text = "stop"
        Me.RB_stop.UseVisualStyleBackColor = True
        '
        'RB_recording
        '
        Me.RB_recording.AutoSize = True
        Me.RB_recording.Location = New System.Drawing.Point(18, 20)
        Me.RB_recording.Name = "RB_recording"
        Me.RB_recording.Size = New System.Drawing.Size(77, 16)
        Me.RB_recording.TabIndex = 0
        Me.RB_recording.TabStop = True
        Me.RB_recording.Text = "recording"
        Me.RB_recording.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(129, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(684, 402)
        Me.TabControl1.TabIndex = 41
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox18)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(676, 377)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "setting"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label9)
        Me.GroupBox18.Controls.Add(Me.Label8)
        Me.GroupBox18.Controls.Add(Me.TBfileName)
        Me.GroupBox18.Controls.Add(Me.Button8)
        Me.GroupBox18.Controls.Add(Me.TBdir)
        Me.GroupBox18.Location = New System.Drawing.Point(64, 147)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(316, 155)
        Me.GroupBox18.TabIndex = 41
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "save file "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "file directory"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "file name mark"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(106, 122)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(89, 27)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "save setting"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(69, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 30)
        Me.Button3.TabIndex = 40
        Me.Button3.Text = "Save my title"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 21)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(676, 377)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "about"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "version: V6"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox12.Location = New System.Drawing.Point(512, 11)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(135, 66)
        Me.GroupBox12.TabIndex = 35
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "reading interval(s)"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(19, 33)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(88, 21)
        Me.NumericUpDown1.TabIndex = 6
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.RadioButton3)
        Me.GroupBox13.Controls.Add(Me.RadioButton4)
        Me.GroupBox13.Location = New System.Drawing.Point(512, 90)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(135, 63)
        Me.GroupBox13.TabIndex = 40
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "log mode"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(18, 43)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "stop"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(18, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(77, 16)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "recording"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.DataGridView2.Location = New System.Drawing.Point(9, 11)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersWidth = 30
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.Size = New System.Drawing.Size(497, 357)
        Me.DataGridView2.TabIndex = 13
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DividerWidth = 1
        Me.DataGridViewTextBoxColumn1.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "No."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 49
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "date.time"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Temperature"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "Humidty"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Dewpoint"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'TBuserTitle
        '
        Me.TBuserTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TBuserTitle.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TBuserTitle.ForeColor = System.Drawing.Color.Red
        Me.TBuserTitle.Location = New System.Drawing.Point(237, 4)
        Me.TBuserTitle.Name = "TBuserTitle"
        Me.TBuserTitle.Size = New System.Drawing.Size(429, 31)
        Me.TBuserTitle.TabIndex = 42
        Me.TBuserTitle.Text = "my title; TEMPerHUM 1"
        '
        'TimerLog
        '
        Me.TimerLog.Enabled = True
        Me.TimerLog.Interval = 2000
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "updata: welvovex@live.cn"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(821, 491)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TBuserTitle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnToTray)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.ForeColor = System.Drawing.Color.DarkMagenta
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.Text = "TEMPerHum V6  designer: welvovex "
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.numREADint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        CType(Me.numEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
