' Declares part of the main window form: the controls it holds, a set of public per-instance flags
' and values, and shared fields for temperature and humidity statistics and send counters. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up. The controls are declared WithEvents, so handlers in the class can attach to
' their events through Handles clauses.
Imports System.IO.Ports
Imports System.Threading
Imports System.Net.Mail
Imports System.Drawing.Color

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from other code in the same assembly, and WithEvents
    ''' lets Handles clauses bind to its events.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents RBemailStop As System.Windows.Forms.RadioButton
    Friend WithEvents RBemailSend As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents numEmail As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Timer_email and TimerLog are Windows Forms timers, so their Tick events are raised on the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents Timer_email As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TBemail As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TBprefix As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_sendEmailbody As System.Windows.Forms.Label
    Friend WithEvents Lab_sendemailsubject As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Lab_okerr As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBuserTitle As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TBdir As System.Windows.Forms.TextBox
    Friend WithEvents TBfileName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TimerLog As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button

    ''' <summary>
    ''' These are instance fields, one set per form object; the ones without an initializer start at
    ''' False, Nothing or zero.
    ''' </summary>
    Public supEEerr As Boolean
    Public THstrX As String
    Public thPUBReadSHT As Decimal
    Public PUBthreadWorkFlagTEMP As Boolean = False
    Public PUBcloseFlag As Boolean = False
    Public PUBthreadWorkFlagHUM As Boolean = False
    Public PUBthreadWorkflagEE As Boolean = False
    ''' <summary>
    ''' Shared fields have one copy for the type, used by every instance and reachable as main.Name
    ''' without a form object.
    ''' </summary>
    Public Shared Temp_Buffer As Double
    Public Shared zhongEng As String
    Public Shared Obj As Byte
    Public Shared ListNo As Int64
    Public Shared Read_flag As Boolean
    Public Shared MaxMin As Byte
    ''' <summary>
    ''' NowTEMP has no As clause, so its type is Object.
    ''' </summary>
    Public Shared NowTEMP
    Public Shared Timer_sensor_Flag As Byte
    Public Shared CHic As String
    Public Shared ix As Integer
    Public Shared TotalSend_ok As Double
    Public Shared Totalsend_err As Double
    ''' <summary>
    ''' One As clause covers every name in the list, so all three are Decimal and start at zero.
    ''' </summary>
    Public Shared TEMPmax, TEMPmin, TEMPave As Decimal
    Public Shared HUMmax, HUMmin, HUMave As Decimal
    Public Shared xTemp, xTempC, rh_true As Decimal

    ''' <summary>
    ''' InitializeComponent must run first, because the control fields stay Nothing until it creates
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, not for finalization. components
        ' may be Nothing, so it is checked before it is disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is always disposed, whichever branch ran.
        MyBase.Dispose(disposing)
    End Sub

End Class
