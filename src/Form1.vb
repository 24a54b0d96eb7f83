' A test form for the CH341 port DLL that writes its results into the showinfo list. On load it
' shows the DLL version, and two buttons scan COM1 to COM21 for CH341 ports: one by port name
' alone, the other by opening each port and checking the handle. Plug monitoring starts by
' registering a notify delegate with a null device ID and stops by registering 0.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Private Sub clearshow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles clearshow.Click
		showinfo.Items.Clear()
	End Sub


	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Hex shows the whole integer, so both version bytes appear together; &H0102 shows as 102.
		CH341PTver.Text = "CH341PT.DLL Ver:" & Hex(CH341PtGetVersion)
		
	End Sub

	Private Sub notify_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles notify.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		
		CH341SerNotifyFunc(KeyCode)
		
	End Sub

	Private Sub PtNameIsCH341_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PtNameIsCH341.Click
		Dim i As Byte
		Dim iPortName As String
        Dim s As String
        
		showinfo.Items.Add("通过名称找到CH341串口为:")
		For i = 1 To 21
            ' Str puts a space before a positive number, which Trim removes, so i = 3 gives COM3.
            s = "COM" & Trim(Str(i)) & Trim(Chr(0))
			iPortName = "\\.\" & s
			
			If CH341PTDLL.CH341PtNameIsCH341(iPortName) = True Then
				showinfo.Items.Add(s)
			End If
			
		Next 
	End Sub


	Private Sub PtHandleIsCH341_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PtHandleIsCH341.Click
		Dim i As Byte
        Dim iPortName As String
		Dim iHandle As Integer
        Dim s As String
         
		showinfo.Items.Add("通过句柄找到CH341串口为:")
		For i = 1 To 21
            s = "COM" & Trim(Str(i)) & Trim(Chr(0))
			iPortName = "\\.\" & s
			
			iHandle = CreateFile(iPortName, GENERIC_READ Or GENERIC_WRITE, FILE_SHARE_READ Or FILE_SHARE_WRITE, vbNullString, OPEN_EXISTING, FILE_FLAG_OVERLAPPED, 0)
			If iHandle <> INVALID_HANDLE_VALUE Then
				If CH341PTDLL.CH341PtHandleIsCH341(iHandle) = True Then
					showinfo.Items.Add(s)
				End If
				' Every port that opened is closed here, whether it is a CH341 or not.
				CloseHandle(iHandle)
			End If
			
			
		Next 
	End Sub

	Private Sub beginmonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles beginmonitor.Click
					
		' The delegate is held in a field, not a local, so it outlives this handler.
		ch341notifyroutine = AddressOf CH341PT_NOTIFY_ROUTINE
		If CH341PtSetDevNotify(VB.vbNullString, ch341notifyroutine) = True Then
			showinfo.Items.Add("开始监视CH341串口插拔")
		Else
			showinfo.Items.Add("设置CH341串口监视失败")
		End If
		
	End Sub


	Private Sub stopmonitor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stopmonitor.Click
		' The literal 0 selects the Integer overload, so no routine is registered.
		If CH341PtSetDevNotify(VB.vbNullString, 0) = True Then
			showinfo.Items.Add("停止监视CH341串口插拔")
			ch341sername = ""
		Else
			showinfo.Items.Add("停止监视CH341串口插拔失败")
		End If
		
	End Sub

    Private Sub notify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles notify.Click

    End Sub
End Class
