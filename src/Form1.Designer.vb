<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents notify As System.Windows.Forms.Button
	Public WithEvents clearshow As System.Windows.Forms.Button
	Public WithEvents stopmonitor As System.Windows.Forms.Button
	Public WithEvents beginmonitor As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents PtNameIsCH341 As System.Windows.Forms.Button
	Public WithEvents PtHandleIsCH341 As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents showinfo As System.Windows.Forms.ListBox
	Public WithEvents CH341PTver As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.notify = New System.Windows.Forms.Button
		Me.clearshow = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.stopmonitor = New System.Windows.Forms.Button
		Me.beginmonitor = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.PtNameIsCH341 = New System.Windows.Forms.Button
		Me.PtHandleIsCH341 = New System.Windows.Forms.Button
		Me.showinfo = New System.Windows.Forms.ListBox
		Me.CH341PTver = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		' 
		' notify
		' 
		Me.notify.BackColor = System.Drawing.SystemColors.Control
		Me.notify.Cursor = System.Windows.Forms.Cursors.Default
		Me.notify.ForeColor = System.Drawing.SystemColors.ControlText
		Me.notify.Location = New System.Drawing.Point(239, 241)
		Me.notify.Name = "notify"
		Me.notify.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.notify.Size = New System.Drawing.Size(94, 16)
		Me.notify.TabIndex = 9
		Me.notify.Text = "devnotify"
		Me.notify.UseVisualStyleBackColor = False
		Me.notify.Visible = False
		' 
		' clearshow
		' 
		Me.clearshow.BackColor = System.Drawing.SystemColors.Control
		Me.clearshow.Cursor = System.Windows.Forms.Cursors.Default
		Me.clearshow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.clearshow.Location = New System.Drawing.Point(215, 264)
		Me.clearshow.Name = "clearshow"
		Me.clearshow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.clearshow.Size = New System.Drawing.Size(145, 23)
		Me.clearshow.TabIndex = 8
		Me.clearshow.Text = "清除显示"
		Me.clearshow.UseVisualStyleBackColor = False
		' 
		' Frame2
		' 
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.stopmonitor)
		Me.Frame2.Controls.Add(Me.beginmonitor)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(216, 145)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(142, 86)
		Me.Frame2.TabIndex = 5
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "插拔监视"
		' 
		' stopmonitor
		' 
		Me.stopmonitor.BackColor = System.Drawing.SystemColors.Control
		Me.stopmonitor.Cursor = System.Windows.Forms.Cursors.Default
		Me.stopmonitor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stopmonitor.Location = New System.Drawing.Point(11, 50)
		Me.stopmonitor.Name = "stopmonitor"
		Me.stopmonitor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.stopmonitor.Size = New System.Drawing.Size(120, 24)
		Me.stopmonitor.TabIndex = 7
		Me.stopmonitor.Text = "停止监视 CH341串口"
		Me.stopmonitor.UseVisualStyleBackColor = False
		' 
		' beginmonitor
		' 
		Me.beginmonitor.BackColor = System.Drawing.SystemColors.Control
		Me.beginmonitor.Cursor = System.Windows.Forms.Cursors.Default
		Me.beginmonitor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.beginmonitor.Location = New System.Drawing.Point(12, 20)
		Me.beginmonitor.Name = "beginmonitor"
		Me.beginmonitor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.beginmonitor.Size = New System.Drawing.Size(120, 24)
		Me.beginmonitor.TabIndex = 6
		Me.beginmonitor.Text = "开始监视 CH341串口"
		Me.beginmonitor.UseVisualStyleBackColor = False
		' 
		' Frame1
		' 
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.PtNameIsCH341)
		Me.Frame1.Controls.Add(Me.PtHandleIsCH341)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(216, 29)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(142, 86)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "查找CH341串口"
		' 
		' PtNameIsCH341
		' 
		Me.PtNameIsCH341.BackColor = System.Drawing.SystemColors.Control
		Me.PtNameIsCH341.Cursor = System.Windows.Forms.Cursors.Default
		Me.PtNameIsCH341.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PtNameIsCH341.Location = New System.Drawing.Point(12, 51)
		Me.PtNameIsCH341.Name = "PtNameIsCH341"
		Me.PtNameIsCH341.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PtNameIsCH341.Size = New System.Drawing.Size(120, 24)
		Me.PtNameIsCH341.TabIndex = 4
		Me.PtNameIsCH341.Text = "串口名称查找"
		Me.PtNameIsCH341.UseVisualStyleBackColor = False
		' 
		' PtHandleIsCH341
		' 
		Me.PtHandleIsCH341.BackColor = System.Drawing.SystemColors.Control
		Me.PtHandleIsCH341.Cursor = System.Windows.Forms.Cursors.Default
		Me.PtHandleIsCH341.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PtHandleIsCH341.Location = New System.Drawing.Point(12, 21)
		Me.PtHandleIsCH341.Name = "PtHandleIsCH341"
		Me.PtHandleIsCH341.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PtHandleIsCH341.Size = New System.Drawing.Size(120, 24)
		Me.PtHandleIsCH341.TabIndex = 3
		Me.PtHandleIsCH341.Text = "串口句柄查找"
		Me.PtHandleIsCH341.UseVisualStyleBackColor = False
		' 
		' showinfo
		' 
		Me.showinfo.BackColor = System.Drawing.SystemColors.Window
		Me.showinfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.showinfo.ForeColor = System.Drawing.SystemColors.WindowText
		Me.showinfo.ItemHeight = 12
		Me.showinfo.Items.AddRange(New Object(){"showinfo"})
		Me.showinfo.Location = New System.Drawing.Point(6, 29)
		Me.showinfo.Name = "showinfo"
		Me.showinfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.showinfo.Size = New System.Drawing.Size(200, 256)
		Me.showinfo.TabIndex = 1
		' 
		' CH341PTver
		' 
		Me.CH341PTver.BackColor = System.Drawing.SystemColors.Control
		Me.CH341PTver.Cursor = System.Windows.Forms.Cursors.Default
		Me.CH341PTver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CH341PTver.Location = New System.Drawing.Point(12, 12)
		Me.CH341PTver.Name = "CH341PTver"
		Me.CH341PTver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CH341PTver.Size = New System.Drawing.Size(108, 12)
		Me.CH341PTver.TabIndex = 0
		Me.CH341PTver.Text = "CH341PT.DLL Ver:??"
		' 
		' Form1
		' 
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 12F)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(365, 299)
		Me.Controls.Add(Me.notify)
		Me.Controls.Add(Me.clearshow)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.showinfo)
		Me.Controls.Add(Me.CH341PTver)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(4, 30)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Search & Monitor CH341Ser Port"
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
