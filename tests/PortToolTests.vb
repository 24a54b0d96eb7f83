Imports System.Reflection

''' <summary>The CH341 port tool's jobs, one test each (shared/JOBS.md 16-21).</summary>
Public Class PortToolTests
    Inherits UiTest

    ''' <summary>Opens the tool from the main window's button, as the user does.</summary>
    Private Function OpenTool() As TEMPerHUM.Form1
        ' The tool is the My.Forms default instance and can outlive a test, so its list is cleared
        ' to drop lines left by earlier tests.
        StartMain().Button9.PerformClick()
        Dim tool = TEMPerHUM.My.MyProject.Forms.Form1
        Assert.True(tool.Visible)
        tool.showinfo.Items.Clear()
        Return tool
    End Function

    Private Shared Function Lines(tool As TEMPerHUM.Form1) As String()
        ' Trailing ChrW(0) characters are trimmed because the port names carry them.
        Return tool.showinfo.Items.Cast(Of Object)().Select(Function(item) CStr(item).TrimEnd(ChrW(0))).ToArray()
    End Function

    <Fact>
    Public Sub Opens_ShowingTheDllVersion()
        ' The version must be uppercase hex digits.
        Assert.Matches("^CH341PT\.DLL Ver:[0-9A-F]+$", OpenTool().CH341PTver.Text)
    End Sub

    <Fact>
    Public Sub FindByName_ListsTheCH341Port()
        Dim tool = OpenTool()
        tool.PtNameIsCH341.PerformClick()
        Assert.Equal({"通过名称找到CH341串口为:", Port}, Lines(tool))
    End Sub

    <Fact>
    Public Sub FindByHandle_ListsTheCH341Port()
        Dim tool = OpenTool()
        tool.PtHandleIsCH341.PerformClick()
        Assert.Equal({"通过句柄找到CH341串口为:", Port}, Lines(tool))
    End Sub

    <Fact>
    Public Sub BeginAndStopMonitoring_ReportSuccess()
        Dim tool = OpenTool()
        tool.beginmonitor.PerformClick()
        Assert.NotNull(TEMPerHUM.Module1.ch341notifyroutine)
        tool.stopmonitor.PerformClick()
        Assert.Equal({"开始监视CH341串口插拔", "停止监视CH341串口插拔"}, Lines(tool))
    End Sub

    <Fact>
    Public Sub PlugMessage_FromTheNotifyButtonsKeyUp_WritesInserted()
        Dim tool = OpenTool()
        Dim portNumber = CInt(Port.Substring(3))
        ' OnKeyUp is protected, so it is invoked through reflection. The key code carries the port
        ' number, so "COM12" gives 12, and the notify button reports that port as inserted.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tool.notify, {New KeyEventArgs(CType(portNumber, Keys))})
        Assert.Equal({"CH341串口 " & Port & "已插入"}, Lines(tool))
    End Sub

    <Fact>
    Public Sub ClearTheDisplay()
        Dim tool = OpenTool()
        tool.PtNameIsCH341.PerformClick()
        tool.clearshow.PerformClick()
        Assert.Empty(tool.showinfo.Items)
    End Sub
End Class
