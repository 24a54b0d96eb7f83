Option Strict Off
Option Explicit On
''' <summary>
''' Entry points of USBRDXP.DLL, declared Ansi so String arguments are passed as ANSI text. Each
''' call needs the DLL beside the program or on the search path, or it throws DllNotFoundException.
''' </summary>
Module CH341PTDLL
''=====================================================================
''   元件名称：USBR-SER功能函数库 动态库接口  From CH341PTDLL.H
''   版本：1.0
''   日期：2004.12.25
''=====================================================================

Public Declare Ansi Function CH341PtGetVersion Lib "USBRDXP.DLL" () As Integer ' get this dll's version number, low byte is the main version number, high byte is the subversion number
''------------------------------------------------------------------------------
''   description:              get this dll's version norber
''
''   return:                   return version number, low byte is the main
''                             version number, high byte is the subversion number
''------------------------------------------------------------------------------
Public Declare Ansi Function CH341PtHandleIsCH341 Lib "USBRDXP.DLL" (ByVal iPortHandle As Integer) As Boolean 
''------------------------------------------------------------------------------
''   description:            confirm port handle is a CH341 device?
''
''   iPortHandle:            from CreateFile 
''   return:                 true - is ch341 series port, false - is not ch341 series port
''                           if is not ch341 series port, you should CloseHandel immediately.
''------------------------------------------------------------------------------

Public Declare Ansi Function CH341PtNameIsCH341 Lib "USBRDXP.DLL" (ByVal iPortName As String) As Boolean
''------------------------------------------------------------------------------
''   description:              confirm port name is a CH341 device?
''
''   iPortName:                like '\\.\COM1' 
''   return:                   true - is ch341 series port, false - is not ch341 series port
''------------------------------------------------------------------------------


Public Const MAX_DEVICE_PATH_SIZE As Short = 128
Public Const MAX_DEVICE_ID_SIZE As Short = 64

''' <summary>
''' The routine the DLL calls on a plug event with the port number, negative for a removal.
''' </summary>
Public Delegate Sub CH341PtNotifyRoutine(ByVal iDevIndexAndEvent As Integer)

''' <summary>
''' beginmonitor_Click passes a null iDeviceID and the routine as a delegate, which must stay
''' referenced while monitoring. stopmonitor_Click passes 0, no routine, to the Integer form, and
''' treats True as monitoring stopped.
''' </summary>
Public Declare Ansi Function CH341PtSetDevNotify Lib "USBRDXP.DLL" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal iDeviceID As String, ByVal iNotifyRoutine As Integer) As Boolean
Public Declare Ansi Function CH341PtSetDevNotify Lib "USBRDXP.DLL" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal iDeviceID As String, ByVal iNotifyRoutine As CH341PtNotifyRoutine) As Boolean
''------------------------------------------------------------------------------
''   description:            set notify routine to response device notificaiton,
''                             if and only if notify routine be set successfully,
''                             it may immediately get serial port's removal and insertion events
''   three state:              1.don't set notify routine -- no event,
''                             2.set notify routine by iDeviceID == nothing or null -- monitor all ch341 serial device
''                             3.set notify routine by iDeviceID -- only monitor special ch341 serial device
''
''   iDeviceID:                device id for monitor while use three state above, it is use to get device path
''   iNotifyRoutine:           notify routine for pop un event into vb application
''   return:                   true - set notify routine successfully, false - failure
''------------------------------------------------------------------------------
End Module
