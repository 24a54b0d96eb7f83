''' <summary>
''' Declares Win32 calls and turns serial-port arrival and removal events into log lines in
''' Form1.showinfo. CH341PT_NOTIFY_ROUTINE forwards a raw event code to Form1.notify's window as a
''' WM_KEYUP message, carrying the code in wParam with lParam 0. CH341SerNotifyFunc decodes a code
''' into a COM port name: positive means inserted and negative means removed. ch341sername holds the
''' last inserted port that CH341PtNameIsCH341 accepted, so a later removal of that port can be
''' recognized and cleared.
''' </summary>
Module Module1
    Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Public Const WM_KEYUP = &H101S
    Public Const FILE_FLAG_OVERLAPPED = &H40000000
    Public Const GENERIC_READ = &H80000000
    Public Const GENERIC_WRITE = &H40000000
    Public Const FILE_SHARE_READ = &H1S
    Public Const FILE_SHARE_WRITE = &H2S
    Public Const OPEN_EXISTING = 3S
    Public Const INVALID_HANDLE_VALUE = -1S
    Public Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpSecurityAttributes As String, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Public Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public ch341sername As String
    ' Kept here so that the routine handed to the DLL is not collected while monitoring.
    Public ch341notifyroutine As CH341PtNotifyRoutine

    Public Sub CH341PT_NOTIFY_ROUTINE(ByVal iDevIndexAndEvent As Integer)
        PostMessage(Form1.notify.Handle.ToInt32, WM_KEYUP, iDevIndexAndEvent, 0)
    End Sub

    Public Sub CH341SerNotifyFunc(ByVal iDevIndexAndEvent As Integer)
        Dim myportownname, myportname As String
        ' A code of zero matches neither branch and is ignored.
        If iDevIndexAndEvent > 0 Then
            ' Example: 3 gives "COM3", because Trim strips the leading space that Str puts before
            ' a positive number.
            myportownname = "COM" & Trim(Str(iDevIndexAndEvent))
            ' The CH341 check receives the \\.\ device-path form, while the short name is the one
            ' stored and shown.
            myportname = "\\.\" & myportownname
            If (CH341PtNameIsCH341(myportname)) Then
                ch341sername = myportownname
                Form1.showinfo.Items.Add("CH341串口 " & ch341sername & "已插入")
            Else
                Form1.showinfo.Items.Add("串口 " & myportownname & "已插入")
            End If
        ElseIf iDevIndexAndEvent < 0 Then
            ' Negating restores the port number, so -3 gives "COM3" to compare with the stored
            ' name.
            myportownname = "COM" & Trim(Str(0 - iDevIndexAndEvent))
            If (ch341sername = myportownname) Then
                Form1.showinfo.Items.Add("CH341串口 " & myportownname & "已拔出")
                ' Once this is cleared, a second removal event for the same port is logged as a
                ' plain serial port.
                ch341sername = ""
            Else
                Form1.showinfo.Items.Add("串口 " & myportownname & "已拔出")
            End If
        End If
    End Sub
End Module
