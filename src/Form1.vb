' Declares the main barcode-scanner window and the state its other members share: the window's
' controls, a TCP listener on a configurable port with its worker thread, a barcode hook, file
' paths for settings and scan output, scan counters and timing fields. VB runs these field
' initializers after MyBase.New and before InitializeComponent, so the thread, hook, process and
' camera objects already exist when the controls are built. The two delegate types give
' single-argument signatures that can be passed to Control.Invoke.
Imports System.Text
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Management
Imports Microsoft.Win32
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    ''' <summary>
    ''' The body stays empty because DllImport binds the call to the Win32 Beep function. That
    ''' function takes a frequency in hertz and a duration in milliseconds, and returns nonzero on
    ''' success.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="Beep")>
    Private Shared Function Beep(ByVal frequency As Integer, ByVal duration As Integer) As Integer

    End Function

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub
    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class release the window handle even if disposing the
        ' component container throws.
        Try
            If disposing Then
                ' The container is checked for Nothing because it is only assigned when the
                ' designer created components that need it.
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses bind to these controls' events. The fields are
    ''' Nothing until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents ScanTimer As System.Windows.Forms.Timer
    Friend WithEvents AddRemarkMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DgvPanel As System.Windows.Forms.Panel
    Friend WithEvents FlashPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1输出到光标后面加回车 As System.Windows.Forms.CheckBox
    Friend WithEvents FilterRestartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 导出到Excel文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导出到TXT文本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgressBar1进度条 As System.Windows.Forms.ProgressBar
    Friend WithEvents 单号导出到TXT文本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1直接打开二维码网址 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1粘贴方式 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox1产品 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox1搜索条件 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 搜索该工号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 搜索该编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制工号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1测试 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox扫描枪数据 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox扫描枪数据接收方式 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel接收扫描枪数据 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1接收扫描枪数据 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1扫描枪备注 As System.Windows.Forms.TextBox
    Friend WithEvents FocusTimer As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 显示数据库列ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TipToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBox1出入库 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel统计盘点 As System.Windows.Forms.Panel
    Friend WithEvents TextBox1统计数量 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents IdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1工号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1编号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1单号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1数量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1扫描时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1扫描备注 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1备注 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 查看条码详细数据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1编号 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox1工号 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox1判断 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1判断 As System.Windows.Forms.ComboBox
    Friend WithEvents DingDongComboBox As System.Windows.Forms.ComboBox
#End Region
    ''' <summary>
    ''' The listener stays Nothing until one is created. ListenerCreated starts False alongside it.
    ''' </summary>
    Dim Listener As TcpListener
    ''' <summary>
    ''' The listening port defaults to 8080 until changed.
    ''' </summary>
    Dim ListenPort As Integer = 8080
    ''' <summary>
    ''' The Thread object is created with the form but not started. A Thread can be started only
    ''' once, so listening again after it ends needs a new Thread. It is a foreground thread unless
    ''' IsBackground is set, and a running foreground thread keeps the process alive after the form
    ''' closes.
    ''' </summary>
    Dim ListenThread As New Thread(AddressOf StartListen)
    Dim LocalAddress As String = ""
    ''' <summary>
    ''' UTF-8 is shared as one Encoding instance, and it can represent multi-byte characters such as
    ''' Chinese text.
    ''' </summary>
    Dim TextEncoding As Encoding = System.Text.Encoding.UTF8
    ''' <summary>
    ''' Until it is assigned, this holds DateTime.MinValue, so any elapsed-time comparison against
    ''' it starts out very large.
    ''' </summary>
    Dim _lastScanTime As DateTime
    Dim IsLoaded As Boolean = False
    Dim _barCodeHook As New 恒源安卓电脑条码扫描器.SaomiaoTest2.BardCodeHooK()
    ''' <summary>
    ''' The path is fixed once at construction from the executable's folder. Windows accepts the
    ''' forward slash as a separator.
    ''' </summary>
    Dim ConfigPath As String = Application.StartupPath & "/UserConfig.ini"
    Dim ReceivedCode As String = ""
    Dim LastBarcode As String
    Dim ScanCount As Integer = 0
    Dim ScanResultFile As String = ""

    ''' <summary>
    ''' The path is built from AppUtilities.AppPath with a backslash separator under the zbarcam
    ''' subfolder.
    ''' </summary>
    Dim SnFilePath As String = AppUtilities.AppPath & "\zbarcam\SN.txt"
    Dim ListenerCreated As Boolean = False
    Dim IsWorking As Boolean = False
    Dim StartedPort As String = ""
    ''' <summary>
    ''' The countdown starts at 30.
    ''' </summary>
    Dim RestartCountdown As Integer = 30
    Dim ScannerProcess As Process = New Process

    ''' <summary>
    ''' The handle is IntPtr.Zero until assigned.
    ''' </summary>
    Dim WindowHandle As IntPtr

    Dim Camera As cVideo = New cVideo()
    Dim int_kaiqisheshitou As Integer = 0
    ''' <summary>
    ''' A method taking one String matches this signature, so a call can be passed to Control.Invoke
    ''' and run on the UI thread.
    ''' </summary>
    Delegate Sub ScanCodeHandler(ByVal data As String)
    Delegate Sub BarCodeHandler(ByVal barCodes As SaomiaoTest2.BardCodeHooK.BarCodes)
    ''' <summary>
    ''' Set to the moment the form is constructed, not when it is shown.
    ''' </summary>
    Dim LastCheckTime As DateTime = DateTime.Now
    Public TipBalloon As ToolTip = New ToolTip
    ''' <summary>
    ''' User-facing help text describing two receiving modes. Cursor mode needs the program open
    ''' with the cursor in the scanner-data input box. Port mode lets the program sit minimized in
    ''' the system tray and still pick up order numbers.
    ''' </summary>
    Public 提示内容 As String = "1.光标定位接收方式=需要将本程序打开,并将光标定位到接收扫描枪数据输入框." & vbCrLf & _
                    "2.端口直接接收方式=可以将本程序最小化到系统托盘,程序会自动获取扫描枪单号."

End Class
