Imports System.Data.OleDb
Imports System.Management
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "窗体设计代码-禁止修改"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1父框 = New System.Windows.Forms.Panel
        Me.Panel统计盘点 = New System.Windows.Forms.Panel
        Me.TextBox1统计数量 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox1出入库 = New System.Windows.Forms.ComboBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel接收扫描枪数据 = New System.Windows.Forms.Panel
        Me.TextBox1编号 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox1工号 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBox1扫描枪备注 = New System.Windows.Forms.TextBox
        Me.TextBox扫描枪数据 = New System.Windows.Forms.TextBox
        Me.ComboBox扫描枪数据接收方式 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckBox1接收扫描枪数据 = New System.Windows.Forms.CheckBox
        Me.PictureBox1手机 = New System.Windows.Forms.PictureBox
        Me.Label版本 = New System.Windows.Forms.Label
        Me.LinkLabel1测试 = New System.Windows.Forms.LinkLabel
        Me.Button1安卓开始工作 = New System.Windows.Forms.Button
        Me.Button1下载手机端 = New System.Windows.Forms.Button
        Me.TextBox1本机局域网IP = New System.Windows.Forms.TextBox
        Me.TextBox1本次扫描结果安卓 = New System.Windows.Forms.TextBox
        Me.TextBox1本机开放端口 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.PictureBox1闪灯 = New System.Windows.Forms.PictureBox
        Me.TextBox1本次扫描结果摄像头 = New System.Windows.Forms.TextBox
        Me.PictureBox1拍照 = New System.Windows.Forms.PictureBox
        Me.PictureBox1摄像头 = New System.Windows.Forms.PictureBox
        Me.Button1开启摄像头 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.ProgressBar1进度条 = New System.Windows.Forms.ProgressBar
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1状态 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1欢迎联系我们 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1程序注册 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1硬盘号 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1使用教程 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1振剑软件 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1手机端下载 = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBox1搜索条件 = New System.Windows.Forms.ComboBox
        Me.SidePanel = New System.Windows.Forms.Panel
        Me.ListBox1产品 = New System.Windows.Forms.ListBox
        Me.Panel1AD = New System.Windows.Forms.Panel
        Me.WebBrowser1ad1 = New System.Windows.Forms.WebBrowser
        Me.WebBrowser1tj = New System.Windows.Forms.WebBrowser
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DefaultTextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1工号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1编号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1单号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1数量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1扫描时间 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1时间 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1扫描备注 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1备注 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.查看条码详细数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.添加备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制工号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制单号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.显示数据库列ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.搜索该工号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.搜索该编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.导出到Excel文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.导出到TXT文本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.单号导出到TXT文本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.删除选中ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.清空全部数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button1开始搜索 = New System.Windows.Forms.Button
        Me.DateTimePicker1结束时间 = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.DateTimePicker1开始时间 = New System.Windows.Forms.DateTimePicker
        Me.TextBox1搜索单号 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox1叮咚 = New System.Windows.Forms.ComboBox
        Me.TextBox1判断 = New System.Windows.Forms.TextBox
        Me.ComboBox1判断 = New System.Windows.Forms.ComboBox
        Me.CheckBox1粘贴方式 = New System.Windows.Forms.CheckBox
        Me.CheckBox1直接打开二维码网址 = New System.Windows.Forms.CheckBox
        Me.CheckBox1输出到光标后面加回车 = New System.Windows.Forms.CheckBox
        Me.CheckBox1过虑重启记录 = New System.Windows.Forms.CheckBox
        Me.CheckBox1输出结果 = New System.Windows.Forms.CheckBox
        Me.CheckBox1自动开始工作 = New System.Windows.Forms.CheckBox
        Me.CheckBox1气泡提示 = New System.Windows.Forms.CheckBox
        Me.CheckBox1音声提示 = New System.Windows.Forms.CheckBox
        Me.CheckBox1自动最小化到托盘 = New System.Windows.Forms.CheckBox
        Me.CheckBox1开机启动 = New System.Windows.Forms.CheckBox
        Me.TickTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TrayIcon = New System.Windows.Forms.NotifyIcon(Me._components)
        Me.ScanTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TipToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.Panel1父框.SuspendLayout()
        Me.Panel统计盘点.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel接收扫描枪数据.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1手机, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1闪灯, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1拍照, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1摄像头, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SidePanel.SuspendLayout()
        Me.Panel1AD.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1父框
        '
        Me.Panel1父框.BackColor = System.Drawing.Color.Transparent
        Me.Panel1父框.Controls.Add(Me.Panel统计盘点)
        Me.Panel1父框.Controls.Add(Me.TabControl1)
        Me.Panel1父框.Controls.Add(Me.ProgressBar1进度条)
        Me.Panel1父框.Controls.Add(Me.StatusStrip1)
        Me.Panel1父框.Controls.Add(Me.GroupBox2)
        Me.Panel1父框.Controls.Add(Me.Panel1)
        Me.Panel1父框.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1父框.Location = New System.Drawing.Point(0, 0)
        Me.Panel1父框.Name = "Panel1父框"
        Me.Panel1父框.Size = New System.Drawing.Size(857, 572)
        Me.Panel1父框.TabIndex = 0
        '
        'Panel统计盘点
        '
        Me.Panel统计盘点.Controls.Add(Me.TextBox1统计数量)
        Me.Panel统计盘点.Controls.Add(Me.Label9)
        Me.Panel统计盘点.Controls.Add(Me.ComboBox1出入库)
        Me.Panel统计盘点.Location = New System.Drawing.Point(654, 156)
        Me.Panel统计盘点.Name = "Panel统计盘点"
        Me.Panel统计盘点.Size = New System.Drawing.Size(191, 25)
        Me.Panel统计盘点.TabIndex = 12
        '
        'TextBox1统计数量
        '
        Me.TextBox1统计数量.Location = New System.Drawing.Point(127, 2)
        Me.TextBox1统计数量.Name = "TextBox1统计数量"
        Me.TextBox1统计数量.Size = New System.Drawing.Size(50, 21)
        Me.TextBox1统计数量.TabIndex = 11
        Me.TextBox1统计数量.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(94, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 12)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "数量:"
        '
        'ComboBox1出入库
        '
        Me.ComboBox1出入库.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1出入库.DropDownWidth = 90
        Me.ComboBox1出入库.FormattingEnabled = True
        Me.ComboBox1出入库.Items.AddRange(New Object() {"不开启本功能", "出库", "入库"})
        Me.ComboBox1出入库.Location = New System.Drawing.Point(0, 3)
        Me.ComboBox1出入库.Name = "ComboBox1出入库"
        Me.ComboBox1出入库.Size = New System.Drawing.Size(90, 20)
        Me.ComboBox1出入库.TabIndex = 10
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 3)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(839, 150)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImage = ResourceAssets.FormBackground()
        Me.TabPage1.Controls.Add(Me.Panel接收扫描枪数据)
        Me.TabPage1.Controls.Add(Me.CheckBox1接收扫描枪数据)
        Me.TabPage1.Controls.Add(Me.PictureBox1手机)
        Me.TabPage1.Controls.Add(Me.Label版本)
        Me.TabPage1.Controls.Add(Me.LinkLabel1测试)
        Me.TabPage1.Controls.Add(Me.Button1安卓开始工作)
        Me.TabPage1.Controls.Add(Me.Button1下载手机端)
        Me.TabPage1.Controls.Add(Me.TextBox1本机局域网IP)
        Me.TabPage1.Controls.Add(Me.TextBox1本次扫描结果安卓)
        Me.TabPage1.Controls.Add(Me.TextBox1本机开放端口)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(831, 124)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "安卓条码扫描"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel接收扫描枪数据
        '
        Me.Panel接收扫描枪数据.Controls.Add(Me.TextBox1编号)
        Me.Panel接收扫描枪数据.Controls.Add(Me.Label11)
        Me.Panel接收扫描枪数据.Controls.Add(Me.TextBox1工号)
        Me.Panel接收扫描枪数据.Controls.Add(Me.Label10)
        Me.Panel接收扫描枪数据.Controls.Add(Me.PictureBox1)
        Me.Panel接收扫描枪数据.Controls.Add(Me.TextBox1扫描枪备注)
        Me.Panel接收扫描枪数据.Controls.Add(Me.TextBox扫描枪数据)
        Me.Panel接收扫描枪数据.Controls.Add(Me.ComboBox扫描枪数据接收方式)
        Me.Panel接收扫描枪数据.Controls.Add(Me.Label8)
        Me.Panel接收扫描枪数据.Location = New System.Drawing.Point(117, 99)
        Me.Panel接收扫描枪数据.Name = "Panel接收扫描枪数据"
        Me.Panel接收扫描枪数据.Size = New System.Drawing.Size(604, 23)
        Me.Panel接收扫描枪数据.TabIndex = 16
        Me.Panel接收扫描枪数据.Visible = False
        '
        'TextBox1编号
        '
        Me.TextBox1编号.Location = New System.Drawing.Point(418, 0)
        Me.TextBox1编号.Name = "TextBox1编号"
        Me.TextBox1编号.Size = New System.Drawing.Size(58, 21)
        Me.TextBox1编号.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(381, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "编号:"
        '
        'TextBox1工号
        '
        Me.TextBox1工号.Location = New System.Drawing.Point(313, 1)
        Me.TextBox1工号.Name = "TextBox1工号"
        Me.TextBox1工号.Size = New System.Drawing.Size(58, 21)
        Me.TextBox1工号.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(276, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "工号:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = ResourceAssets.HelpIcon()
        Me.PictureBox1.Location = New System.Drawing.Point(586, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'TextBox1扫描枪备注
        '
        Me.TextBox1扫描枪备注.Location = New System.Drawing.Point(171, 2)
        Me.TextBox1扫描枪备注.Name = "TextBox1扫描枪备注"
        Me.TextBox1扫描枪备注.Size = New System.Drawing.Size(100, 21)
        Me.TextBox1扫描枪备注.TabIndex = 15
        '
        'TextBox扫描枪数据
        '
        Me.TextBox扫描枪数据.Location = New System.Drawing.Point(3, 2)
        Me.TextBox扫描枪数据.Name = "TextBox扫描枪数据"
        Me.TextBox扫描枪数据.Size = New System.Drawing.Size(132, 21)
        Me.TextBox扫描枪数据.TabIndex = 1
        '
        'ComboBox扫描枪数据接收方式
        '
        Me.ComboBox扫描枪数据接收方式.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox扫描枪数据接收方式.FormattingEnabled = True
        Me.ComboBox扫描枪数据接收方式.Items.AddRange(New Object() {"光标定位接收方式", "端口直接接收方式"})
        Me.ComboBox扫描枪数据接收方式.Location = New System.Drawing.Point(494, 2)
        Me.ComboBox扫描枪数据接收方式.Name = "ComboBox扫描枪数据接收方式"
        Me.ComboBox扫描枪数据接收方式.Size = New System.Drawing.Size(88, 20)
        Me.ComboBox扫描枪数据接收方式.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(140, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "备注:"
        '
        'CheckBox1接收扫描枪数据
        '
        Me.CheckBox1接收扫描枪数据.AutoSize = True
        Me.CheckBox1接收扫描枪数据.ForeColor = System.Drawing.Color.White
        Me.CheckBox1接收扫描枪数据.Location = New System.Drawing.Point(9, 105)
        Me.CheckBox1接收扫描枪数据.Name = "CheckBox1接收扫描枪数据"
        Me.CheckBox1接收扫描枪数据.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox1接收扫描枪数据.TabIndex = 15
        Me.CheckBox1接收扫描枪数据.Text = "接收扫描枪数据"
        Me.TipToolTip.SetToolTip(Me.CheckBox1接收扫描枪数据, "开启接收扫描枪条码功能.")
        Me.CheckBox1接收扫描枪数据.UseVisualStyleBackColor = True
        '
        'PictureBox1手机
        '
        Me.PictureBox1手机.Image = ResourceAssets.LauncherIcon()
        Me.PictureBox1手机.Location = New System.Drawing.Point(609, 36)
        Me.PictureBox1手机.Name = "PictureBox1手机"
        Me.PictureBox1手机.Size = New System.Drawing.Size(99, 45)
        Me.PictureBox1手机.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1手机.TabIndex = 9
        Me.PictureBox1手机.TabStop = False
        Me.PictureBox1手机.Visible = False
        '
        'Label版本
        '
        Me.Label版本.AutoSize = True
        Me.Label版本.ForeColor = System.Drawing.Color.White
        Me.Label版本.Location = New System.Drawing.Point(43, 59)
        Me.Label版本.Name = "Label版本"
        Me.Label版本.Size = New System.Drawing.Size(23, 12)
        Me.Label版本.TabIndex = 7
        Me.Label版本.Text = "5.2"
        Me.Label版本.Visible = False
        '
        'LinkLabel1测试
        '
        Me.LinkLabel1测试.AutoSize = True
        Me.LinkLabel1测试.LinkColor = System.Drawing.Color.Yellow
        Me.LinkLabel1测试.Location = New System.Drawing.Point(409, 12)
        Me.LinkLabel1测试.Name = "LinkLabel1测试"
        Me.LinkLabel1测试.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel1测试.TabIndex = 10
        Me.LinkLabel1测试.TabStop = True
        Me.LinkLabel1测试.Text = "测试"
        '
        'Button1安卓开始工作
        '
        Me.Button1安卓开始工作.BackgroundImage = ResourceAssets.ImageA0f()
        Me.Button1安卓开始工作.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1安卓开始工作.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1安卓开始工作.ForeColor = System.Drawing.Color.White
        Me.Button1安卓开始工作.Image = ResourceAssets.PhoneIcon()
        Me.Button1安卓开始工作.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1安卓开始工作.Location = New System.Drawing.Point(445, 6)
        Me.Button1安卓开始工作.Name = "Button1安卓开始工作"
        Me.Button1安卓开始工作.Size = New System.Drawing.Size(107, 25)
        Me.Button1安卓开始工作.TabIndex = 2
        Me.Button1安卓开始工作.Text = "   开始工作"
        Me.Button1安卓开始工作.UseVisualStyleBackColor = True
        '
        'Button1下载手机端
        '
        Me.Button1下载手机端.BackgroundImage = ResourceAssets.ImageA0f5()
        Me.Button1下载手机端.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1下载手机端.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1下载手机端.ForeColor = System.Drawing.Color.White
        Me.Button1下载手机端.Image = ResourceAssets.AndroidImage16()
        Me.Button1下载手机端.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1下载手机端.Location = New System.Drawing.Point(558, 7)
        Me.Button1下载手机端.Name = "Button1下载手机端"
        Me.Button1下载手机端.Size = New System.Drawing.Size(163, 23)
        Me.Button1下载手机端.TabIndex = 8
        Me.Button1下载手机端.Text = "   点击下载安卓手机端"
        Me.Button1下载手机端.UseVisualStyleBackColor = True
        '
        'TextBox1本机局域网IP
        '
        Me.TextBox1本机局域网IP.Location = New System.Drawing.Point(120, 8)
        Me.TextBox1本机局域网IP.Name = "TextBox1本机局域网IP"
        Me.TextBox1本机局域网IP.Size = New System.Drawing.Size(174, 21)
        Me.TextBox1本机局域网IP.TabIndex = 4
        '
        'TextBox1本次扫描结果安卓
        '
        Me.TextBox1本次扫描结果安卓.Location = New System.Drawing.Point(120, 37)
        Me.TextBox1本次扫描结果安卓.Multiline = True
        Me.TextBox1本次扫描结果安卓.Name = "TextBox1本次扫描结果安卓"
        Me.TextBox1本次扫描结果安卓.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1本次扫描结果安卓.Size = New System.Drawing.Size(474, 60)
        Me.TextBox1本次扫描结果安卓.TabIndex = 6
        '
        'TextBox1本机开放端口
        '
        Me.TextBox1本机开放端口.Location = New System.Drawing.Point(339, 8)
        Me.TextBox1本机开放端口.Name = "TextBox1本机开放端口"
        Me.TextBox1本机开放端口.Size = New System.Drawing.Size(70, 21)
        Me.TextBox1本机开放端口.TabIndex = 1
        Me.TextBox1本机开放端口.Text = "8080"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(28, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "本机局域网IP："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label3.Location = New System.Drawing.Point(28, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "本次扫描结果："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(297, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "端口："
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = ResourceAssets.FormBackground()
        Me.TabPage2.Controls.Add(Me.PictureBox1闪灯)
        Me.TabPage2.Controls.Add(Me.TextBox1本次扫描结果摄像头)
        Me.TabPage2.Controls.Add(Me.PictureBox1拍照)
        Me.TabPage2.Controls.Add(Me.PictureBox1摄像头)
        Me.TabPage2.Controls.Add(Me.Button1开启摄像头)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(831, 124)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "电脑摄像头条码扫描"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1闪灯
        '
        Me.PictureBox1闪灯.Image = ResourceAssets.StartingImage()
        Me.PictureBox1闪灯.Location = New System.Drawing.Point(26, 35)
        Me.PictureBox1闪灯.Name = "PictureBox1闪灯"
        Me.PictureBox1闪灯.Size = New System.Drawing.Size(12, 10)
        Me.PictureBox1闪灯.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1闪灯.TabIndex = 9
        Me.PictureBox1闪灯.TabStop = False
        Me.PictureBox1闪灯.Visible = False
        '
        'TextBox1本次扫描结果摄像头
        '
        Me.TextBox1本次扫描结果摄像头.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1本次扫描结果摄像头.Location = New System.Drawing.Point(376, 6)
        Me.TextBox1本次扫描结果摄像头.Multiline = True
        Me.TextBox1本次扫描结果摄像头.Name = "TextBox1本次扫描结果摄像头"
        Me.TextBox1本次扫描结果摄像头.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1本次扫描结果摄像头.Size = New System.Drawing.Size(449, 112)
        Me.TextBox1本次扫描结果摄像头.TabIndex = 6
        '
        'PictureBox1拍照
        '
        Me.PictureBox1拍照.Location = New System.Drawing.Point(65, 128)
        Me.PictureBox1拍照.Name = "PictureBox1拍照"
        Me.PictureBox1拍照.Size = New System.Drawing.Size(30, 19)
        Me.PictureBox1拍照.TabIndex = 10
        Me.PictureBox1拍照.TabStop = False
        Me.PictureBox1拍照.Visible = False
        '
        'PictureBox1摄像头
        '
        Me.PictureBox1摄像头.Image = ResourceAssets.CameraOffImage()
        Me.PictureBox1摄像头.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1摄像头.Name = "PictureBox1摄像头"
        Me.PictureBox1摄像头.Size = New System.Drawing.Size(75, 69)
        Me.PictureBox1摄像头.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1摄像头.TabIndex = 7
        Me.PictureBox1摄像头.TabStop = False
        '
        'Button1开启摄像头
        '
        Me.Button1开启摄像头.BackgroundImage = ResourceAssets.ImageA0f()
        Me.Button1开启摄像头.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1开启摄像头.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1开启摄像头.ForeColor = System.Drawing.Color.White
        Me.Button1开启摄像头.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1开启摄像头.Location = New System.Drawing.Point(87, 6)
        Me.Button1开启摄像头.Name = "Button1开启摄像头"
        Me.Button1开启摄像头.Size = New System.Drawing.Size(195, 56)
        Me.Button1开启摄像头.TabIndex = 8
        Me.Button1开启摄像头.Text = "点击开启电脑摄像头"
        Me.Button1开启摄像头.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label7.Location = New System.Drawing.Point(292, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "本次扫描结果："
        '
        'ProgressBar1进度条
        '
        Me.ProgressBar1进度条.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1进度条.Location = New System.Drawing.Point(9, 207)
        Me.ProgressBar1进度条.Name = "ProgressBar1进度条"
        Me.ProgressBar1进度条.Size = New System.Drawing.Size(845, 11)
        Me.ProgressBar1进度条.TabIndex = 4
        Me.ProgressBar1进度条.Value = 100
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1状态, Me.ToolStripStatusLabel1欢迎联系我们, Me.ToolStripStatusLabel1程序注册, Me.ToolStripStatusLabel1硬盘号, Me.ToolStripStatusLabel1使用教程, Me.ToolStripStatusLabel1振剑软件, Me.ToolStripStatusLabel1手机端下载})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 550)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(857, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1状态
        '
        Me.ToolStripStatusLabel1状态.Name = "ToolStripStatusLabel1状态"
        Me.ToolStripStatusLabel1状态.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel1状态.Text = "状态:就绪"
        '
        'ToolStripStatusLabel1欢迎联系我们
        '
        Me.ToolStripStatusLabel1欢迎联系我们.Image = ResourceAssets.QqIcon()
        Me.ToolStripStatusLabel1欢迎联系我们.IsLink = True
        Me.ToolStripStatusLabel1欢迎联系我们.LinkColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel1欢迎联系我们.Name = "ToolStripStatusLabel1欢迎联系我们"
        Me.ToolStripStatusLabel1欢迎联系我们.Size = New System.Drawing.Size(96, 17)
        Me.ToolStripStatusLabel1欢迎联系我们.Text = "欢迎联系我们"
        '
        'ToolStripStatusLabel1程序注册
        '
        Me.ToolStripStatusLabel1程序注册.Image = ResourceAssets.LockImage()
        Me.ToolStripStatusLabel1程序注册.IsLink = True
        Me.ToolStripStatusLabel1程序注册.LinkColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel1程序注册.Name = "ToolStripStatusLabel1程序注册"
        Me.ToolStripStatusLabel1程序注册.Size = New System.Drawing.Size(72, 17)
        Me.ToolStripStatusLabel1程序注册.Text = "程序注册"
        '
        'ToolStripStatusLabel1硬盘号
        '
        Me.ToolStripStatusLabel1硬盘号.Image = ResourceAssets.InsertCategoriesIcon()
        Me.ToolStripStatusLabel1硬盘号.IsLink = True
        Me.ToolStripStatusLabel1硬盘号.LinkColor = System.Drawing.Color.Fuchsia
        Me.ToolStripStatusLabel1硬盘号.Name = "ToolStripStatusLabel1硬盘号"
        Me.ToolStripStatusLabel1硬盘号.Size = New System.Drawing.Size(63, 17)
        Me.ToolStripStatusLabel1硬盘号.Text = "硬盘号:"
        '
        'ToolStripStatusLabel1使用教程
        '
        Me.ToolStripStatusLabel1使用教程.Image = ResourceAssets.DownArrowImage()
        Me.ToolStripStatusLabel1使用教程.IsLink = True
        Me.ToolStripStatusLabel1使用教程.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel1使用教程.Name = "ToolStripStatusLabel1使用教程"
        Me.ToolStripStatusLabel1使用教程.Size = New System.Drawing.Size(72, 17)
        Me.ToolStripStatusLabel1使用教程.Text = "使用教程"
        '
        'ToolStripStatusLabel1振剑软件
        '
        Me.ToolStripStatusLabel1振剑软件.IsLink = True
        Me.ToolStripStatusLabel1振剑软件.Name = "ToolStripStatusLabel1振剑软件"
        Me.ToolStripStatusLabel1振剑软件.Size = New System.Drawing.Size(148, 17)
        Me.ToolStripStatusLabel1振剑软件.Text = "恒源软件 www.scanner-soft.example"
        '
        'ToolStripStatusLabel1手机端下载
        '
        Me.ToolStripStatusLabel1手机端下载.Image = ResourceAssets.AndroidImage16()
        Me.ToolStripStatusLabel1手机端下载.IsLink = True
        Me.ToolStripStatusLabel1手机端下载.LinkColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel1手机端下载.Name = "ToolStripStatusLabel1手机端下载"
        Me.ToolStripStatusLabel1手机端下载.Size = New System.Drawing.Size(84, 17)
        Me.ToolStripStatusLabel1手机端下载.Text = "手机端下载"
        Me.ToolStripStatusLabel1手机端下载.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ComboBox1搜索条件)
        Me.GroupBox2.Controls.Add(Me.SidePanel)
        Me.GroupBox2.Controls.Add(Me.Button1开始搜索)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1结束时间)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1开始时间)
        Me.GroupBox2.Controls.Add(Me.TextBox1搜索单号)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(839, 325)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "历史记录"
        '
        'ComboBox1搜索条件
        '
        Me.ComboBox1搜索条件.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1搜索条件.FormattingEnabled = True
        Me.ComboBox1搜索条件.Items.AddRange(New Object() {"单号", "工号", "编号", "备注"})
        Me.ComboBox1搜索条件.Location = New System.Drawing.Point(154, 21)
        Me.ComboBox1搜索条件.Name = "ComboBox1搜索条件"
        Me.ComboBox1搜索条件.Size = New System.Drawing.Size(83, 20)
        Me.ComboBox1搜索条件.TabIndex = 9
        '
        'SidePanel
        '
        Me.SidePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SidePanel.Controls.Add(Me.ListBox1产品)
        Me.SidePanel.Controls.Add(Me.Panel1AD)
        Me.SidePanel.Controls.Add(Me.WebBrowser1tj)
        Me.SidePanel.Controls.Add(Me.DataGridView1)
        Me.SidePanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SidePanel.Location = New System.Drawing.Point(6, 47)
        Me.SidePanel.Name = "Panel1DGV"
        Me.SidePanel.Size = New System.Drawing.Size(827, 272)
        Me.SidePanel.TabIndex = 8
        '
        'ListBox1产品
        '
        Me.ListBox1产品.FormattingEnabled = True
        Me.ListBox1产品.ItemHeight = 12
        Me.ListBox1产品.Location = New System.Drawing.Point(282, 52)
        Me.ListBox1产品.Name = "ListBox1产品"
        Me.ListBox1产品.Size = New System.Drawing.Size(82, 28)
        Me.ListBox1产品.TabIndex = 4
        Me.ListBox1产品.Visible = False
        '
        'Panel1AD
        '
        Me.Panel1AD.Controls.Add(Me.WebBrowser1ad1)
        Me.Panel1AD.Location = New System.Drawing.Point(1, 163)
        Me.Panel1AD.Name = "Panel1AD"
        Me.Panel1AD.Size = New System.Drawing.Size(596, 60)
        Me.Panel1AD.TabIndex = 3
        '
        'WebBrowser1ad1
        '
        Me.WebBrowser1ad1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1ad1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1ad1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1ad1.Name = "WebBrowser1ad1"
        Me.WebBrowser1ad1.ScriptErrorsSuppressed = True
        Me.WebBrowser1ad1.Size = New System.Drawing.Size(596, 60)
        Me.WebBrowser1ad1.TabIndex = 2
        Me.WebBrowser1ad1.Url = New System.Uri("", System.UriKind.Relative)
        '
        'WebBrowser1tj
        '
        Me.WebBrowser1tj.Location = New System.Drawing.Point(145, 40)
        Me.WebBrowser1tj.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1tj.Name = "WebBrowser1tj"
        Me.WebBrowser1tj.ScriptErrorsSuppressed = True
        Me.WebBrowser1tj.Size = New System.Drawing.Size(65, 32)
        Me.WebBrowser1tj.TabIndex = 1
        Me.WebBrowser1tj.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DefaultTextColumn, Me.Column1工号, Me.Column1编号, Me.Column1单号, Me.Column1数量, Me.Column1扫描时间, Me.Column1时间, Me.Column1扫描备注, Me.Column1备注})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(827, 272)
        Me.DataGridView1.TabIndex = 0
        '
        'DefaultTextColumn
        '
        Me.DefaultTextColumn.HeaderText = "ID"
        Me.DefaultTextColumn.MinimumWidth = 60
        Me.DefaultTextColumn.Name = "Column1ID"
        Me.DefaultTextColumn.Visible = False
        Me.DefaultTextColumn.Width = 60
        '
        'Column1工号
        '
        Me.Column1工号.HeaderText = "工号"
        Me.Column1工号.Name = "Column1工号"
        Me.Column1工号.Width = 70
        '
        'Column1编号
        '
        Me.Column1编号.HeaderText = "编号"
        Me.Column1编号.Name = "Column1编号"
        Me.Column1编号.Width = 70
        '
        'Column1单号
        '
        Me.Column1单号.HeaderText = "条码"
        Me.Column1单号.Name = "Column1单号"
        '
        'Column1数量
        '
        Me.Column1数量.HeaderText = "数量"
        Me.Column1数量.Name = "Column1数量"
        Me.Column1数量.Width = 80
        '
        'Column1扫描时间
        '
        DataGridViewCellStyle1.Format = "F"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Column1扫描时间.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1扫描时间.HeaderText = "扫描时间"
        Me.Column1扫描时间.Name = "Column1扫描时间"
        Me.Column1扫描时间.Width = 140
        '
        'Column1时间
        '
        DataGridViewCellStyle2.Format = "F"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Column1时间.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1时间.HeaderText = "时间"
        Me.Column1时间.Name = "Column1时间"
        Me.Column1时间.Width = 140
        '
        'Column1扫描备注
        '
        Me.Column1扫描备注.HeaderText = "扫描备注"
        Me.Column1扫描备注.Name = "Column1扫描备注"
        '
        'Column1备注
        '
        Me.Column1备注.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1备注.HeaderText = "备注"
        Me.Column1备注.Name = "Column1备注"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看条码详细数据ToolStripMenuItem, Me.ToolStripMenuItem5, Me.添加备注ToolStripMenuItem, Me.复制工号ToolStripMenuItem, Me.复制编号ToolStripMenuItem, Me.复制单号ToolStripMenuItem, Me.复制备注ToolStripMenuItem, Me.ToolStripMenuItem4, Me.显示数据库列ToolStripMenuItem, Me.ToolStripMenuItem3, Me.搜索该工号ToolStripMenuItem, Me.搜索该编号ToolStripMenuItem, Me.ToolStripMenuItem1, Me.导出到Excel文件ToolStripMenuItem, Me.导出到TXT文本ToolStripMenuItem, Me.单号导出到TXT文本ToolStripMenuItem, Me.ToolStripMenuItem2, Me.删除选中ToolStripMenuItem, Me.清空全部数据ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(212, 370)
        '
        '查看条码详细数据ToolStripMenuItem
        '
        Me.查看条码详细数据ToolStripMenuItem.Image = ResourceAssets.ColumnsDialogImage()
        Me.查看条码详细数据ToolStripMenuItem.Name = "查看条码详细数据ToolStripMenuItem"
        Me.查看条码详细数据ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.查看条码详细数据ToolStripMenuItem.Text = "查看条码详细数据"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(208, 6)
        '
        '添加备注ToolStripMenuItem
        '
        Me.添加备注ToolStripMenuItem.Image = ResourceAssets.RemoveTableIcon()
        Me.添加备注ToolStripMenuItem.Name = "添加备注ToolStripMenuItem"
        Me.添加备注ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.添加备注ToolStripMenuItem.Text = "修改备注"
        '
        '复制工号ToolStripMenuItem
        '
        Me.复制工号ToolStripMenuItem.Image = ResourceAssets.CopyImage()
        Me.复制工号ToolStripMenuItem.Name = "复制工号ToolStripMenuItem"
        Me.复制工号ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.复制工号ToolStripMenuItem.Text = "复制工号"
        '
        '复制编号ToolStripMenuItem
        '
        Me.复制编号ToolStripMenuItem.Image = ResourceAssets.CopyImage()
        Me.复制编号ToolStripMenuItem.Name = "复制编号ToolStripMenuItem"
        Me.复制编号ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.复制编号ToolStripMenuItem.Text = "复制编号"
        '
        '复制单号ToolStripMenuItem
        '
        Me.复制单号ToolStripMenuItem.Image = ResourceAssets.CopyImage()
        Me.复制单号ToolStripMenuItem.Name = "复制单号ToolStripMenuItem"
        Me.复制单号ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.复制单号ToolStripMenuItem.Text = "复制单号"
        '
        '复制备注ToolStripMenuItem
        '
        Me.复制备注ToolStripMenuItem.Image = ResourceAssets.CopyImage()
        Me.复制备注ToolStripMenuItem.Name = "复制备注ToolStripMenuItem"
        Me.复制备注ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.复制备注ToolStripMenuItem.Text = "复制备注"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(208, 6)
        '
        '显示数据库列ToolStripMenuItem
        '
        Me.显示数据库列ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.显示数据库列ToolStripMenuItem.Image = ResourceAssets.InsertCategoriesIcon()
        Me.显示数据库列ToolStripMenuItem.Name = "显示数据库列ToolStripMenuItem"
        Me.显示数据库列ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.显示数据库列ToolStripMenuItem.Text = "显示数据库列"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(208, 6)
        '
        '搜索该工号ToolStripMenuItem
        '
        Me.搜索该工号ToolStripMenuItem.Image = ResourceAssets.SearchImage()
        Me.搜索该工号ToolStripMenuItem.Name = "搜索该工号ToolStripMenuItem"
        Me.搜索该工号ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.搜索该工号ToolStripMenuItem.Text = "搜索该工号"
        '
        '搜索该编号ToolStripMenuItem
        '
        Me.搜索该编号ToolStripMenuItem.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.搜索该编号ToolStripMenuItem.Image = ResourceAssets.SearchImage()
        Me.搜索该编号ToolStripMenuItem.Name = "搜索该编号ToolStripMenuItem"
        Me.搜索该编号ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.搜索该编号ToolStripMenuItem.Text = "搜索该编号"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        '导出到Excel文件ToolStripMenuItem
        '
        Me.导出到Excel文件ToolStripMenuItem.Image = ResourceAssets.FileCheckerIcon()
        Me.导出到Excel文件ToolStripMenuItem.Name = "导出到Excel文件ToolStripMenuItem"
        Me.导出到Excel文件ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.导出到Excel文件ToolStripMenuItem.Text = "导出到Excel文件"
        '
        '导出到TXT文本ToolStripMenuItem
        '
        Me.导出到TXT文本ToolStripMenuItem.Image = ResourceAssets.TableCellAlignCenterImage()
        Me.导出到TXT文本ToolStripMenuItem.Name = "导出到TXT文本ToolStripMenuItem"
        Me.导出到TXT文本ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.导出到TXT文本ToolStripMenuItem.Text = "导出到TXT文本"
        '
        '单号导出到TXT文本ToolStripMenuItem
        '
        Me.单号导出到TXT文本ToolStripMenuItem.Image = ResourceAssets.BoldIcon()
        Me.单号导出到TXT文本ToolStripMenuItem.Name = "单号导出到TXT文本ToolStripMenuItem"
        Me.单号导出到TXT文本ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.单号导出到TXT文本ToolStripMenuItem.Text = "单号导出到TXT文本"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(208, 6)
        '
        '删除选中ToolStripMenuItem
        '
        Me.删除选中ToolStripMenuItem.Image = ResourceAssets.DeleteTableIcon()
        Me.删除选中ToolStripMenuItem.Name = "删除选中ToolStripMenuItem"
        Me.删除选中ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.删除选中ToolStripMenuItem.Text = "删除选中"
        '
        '清空全部数据ToolStripMenuItem
        '
        Me.清空全部数据ToolStripMenuItem.Image = ResourceAssets.ControlActiveXImage()
        Me.清空全部数据ToolStripMenuItem.Name = "清空全部数据ToolStripMenuItem"
        Me.清空全部数据ToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.清空全部数据ToolStripMenuItem.Text = "清空全部数据"
        '
        'Button1开始搜索
        '
        Me.Button1开始搜索.BackgroundImage = ResourceAssets.ImageA57()
        Me.Button1开始搜索.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1开始搜索.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1开始搜索.ForeColor = System.Drawing.Color.White
        Me.Button1开始搜索.Location = New System.Drawing.Point(637, 19)
        Me.Button1开始搜索.Name = "Button1开始搜索"
        Me.Button1开始搜索.Size = New System.Drawing.Size(85, 23)
        Me.Button1开始搜索.TabIndex = 7
        Me.Button1开始搜索.Text = "开始搜索"
        Me.Button1开始搜索.UseVisualStyleBackColor = True
        '
        'DateTimePicker1结束时间
        '
        Me.DateTimePicker1结束时间.Checked = False
        Me.DateTimePicker1结束时间.Location = New System.Drawing.Point(458, 20)
        Me.DateTimePicker1结束时间.Name = "DateTimePicker1结束时间"
        Me.DateTimePicker1结束时间.ShowCheckBox = True
        Me.DateTimePicker1结束时间.Size = New System.Drawing.Size(173, 21)
        Me.DateTimePicker1结束时间.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(445, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "~"
        '
        'DateTimePicker1开始时间
        '
        Me.DateTimePicker1开始时间.Checked = False
        Me.DateTimePicker1开始时间.Location = New System.Drawing.Point(272, 20)
        Me.DateTimePicker1开始时间.Name = "DateTimePicker1开始时间"
        Me.DateTimePicker1开始时间.ShowCheckBox = True
        Me.DateTimePicker1开始时间.Size = New System.Drawing.Size(173, 21)
        Me.DateTimePicker1开始时间.TabIndex = 4
        '
        'TextBox1搜索单号
        '
        Me.TextBox1搜索单号.Location = New System.Drawing.Point(40, 20)
        Me.TextBox1搜索单号.Name = "TextBox1搜索单号"
        Me.TextBox1搜索单号.Size = New System.Drawing.Size(114, 21)
        Me.TextBox1搜索单号.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(233, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = " 时间:  "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(6, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "搜索:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.ComboBox1叮咚)
        Me.Panel1.Controls.Add(Me.TextBox1判断)
        Me.Panel1.Controls.Add(Me.ComboBox1判断)
        Me.Panel1.Controls.Add(Me.CheckBox1粘贴方式)
        Me.Panel1.Controls.Add(Me.CheckBox1直接打开二维码网址)
        Me.Panel1.Controls.Add(Me.CheckBox1输出到光标后面加回车)
        Me.Panel1.Controls.Add(Me.CheckBox1过虑重启记录)
        Me.Panel1.Controls.Add(Me.CheckBox1输出结果)
        Me.Panel1.Controls.Add(Me.CheckBox1自动开始工作)
        Me.Panel1.Controls.Add(Me.CheckBox1气泡提示)
        Me.Panel1.Controls.Add(Me.CheckBox1音声提示)
        Me.Panel1.Controls.Add(Me.CheckBox1自动最小化到托盘)
        Me.Panel1.Controls.Add(Me.CheckBox1开机启动)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(9, 157)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(842, 48)
        Me.Panel1.TabIndex = 4
        '
        'ComboBox1叮咚
        '
        Me.ComboBox1叮咚.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1叮咚.FormattingEnabled = True
        Me.ComboBox1叮咚.Items.AddRange(New Object() {"叮咚1", "叮咚2", "叮咚3", "叮咚4", "叮咚5"})
        Me.ComboBox1叮咚.Location = New System.Drawing.Point(73, 25)
        Me.ComboBox1叮咚.Name = "ComboBox1叮咚"
        Me.ComboBox1叮咚.Size = New System.Drawing.Size(61, 20)
        Me.ComboBox1叮咚.TabIndex = 12
        '
        'TextBox1判断
        '
        Me.TextBox1判断.Location = New System.Drawing.Point(772, 25)
        Me.TextBox1判断.Name = "TextBox1判断"
        Me.TextBox1判断.Size = New System.Drawing.Size(50, 21)
        Me.TextBox1判断.TabIndex = 11
        '
        'ComboBox1判断
        '
        Me.ComboBox1判断.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1判断.FormattingEnabled = True
        Me.ComboBox1判断.Items.AddRange(New Object() {"不开启本功能", "扫描结果位数=", "扫描结果包含="})
        Me.ComboBox1判断.Location = New System.Drawing.Point(645, 25)
        Me.ComboBox1判断.Name = "ComboBox1判断"
        Me.ComboBox1判断.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox1判断.TabIndex = 10
        '
        'CheckBox1粘贴方式
        '
        Me.CheckBox1粘贴方式.AutoSize = True
        Me.CheckBox1粘贴方式.Location = New System.Drawing.Point(281, 27)
        Me.CheckBox1粘贴方式.Name = "CheckBox1粘贴方式"
        Me.CheckBox1粘贴方式.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1粘贴方式.TabIndex = 9
        Me.CheckBox1粘贴方式.Text = "粘贴方式"
        Me.CheckBox1粘贴方式.UseVisualStyleBackColor = True
        '
        'CheckBox1直接打开二维码网址
        '
        Me.CheckBox1直接打开二维码网址.AutoSize = True
        Me.CheckBox1直接打开二维码网址.Location = New System.Drawing.Point(512, 27)
        Me.CheckBox1直接打开二维码网址.Name = "CheckBox1直接打开二维码网址"
        Me.CheckBox1直接打开二维码网址.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox1直接打开二维码网址.TabIndex = 8
        Me.CheckBox1直接打开二维码网址.Text = "直接打开二维码网址"
        Me.CheckBox1直接打开二维码网址.UseVisualStyleBackColor = True
        '
        'CheckBox1输出到光标后面加回车
        '
        Me.CheckBox1输出到光标后面加回车.AutoSize = True
        Me.CheckBox1输出到光标后面加回车.Location = New System.Drawing.Point(363, 27)
        Me.CheckBox1输出到光标后面加回车.Name = "CheckBox1输出到光标后面加回车"
        Me.CheckBox1输出到光标后面加回车.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox1输出到光标后面加回车.TabIndex = 7
        Me.CheckBox1输出到光标后面加回车.Text = "输出到光标后面加回车"
        Me.CheckBox1输出到光标后面加回车.UseVisualStyleBackColor = True
        '
        'CheckBox1过虑重启记录
        '
        Me.CheckBox1过虑重启记录.AutoSize = True
        Me.CheckBox1过虑重启记录.Location = New System.Drawing.Point(512, 5)
        Me.CheckBox1过虑重启记录.Name = "CheckBox1过虑重启记录"
        Me.CheckBox1过虑重启记录.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox1过虑重启记录.TabIndex = 6
        Me.CheckBox1过虑重启记录.Text = "过虑重启记录"
        Me.CheckBox1过虑重启记录.UseVisualStyleBackColor = True
        '
        'CheckBox1输出结果
        '
        Me.CheckBox1输出结果.AutoSize = True
        Me.CheckBox1输出结果.Location = New System.Drawing.Point(140, 27)
        Me.CheckBox1输出结果.Name = "CheckBox1输出结果"
        Me.CheckBox1输出结果.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox1输出结果.TabIndex = 5
        Me.CheckBox1输出结果.Text = "扫描结果输出到光标"
        Me.CheckBox1输出结果.UseVisualStyleBackColor = True
        '
        'CheckBox1自动开始工作
        '
        Me.CheckBox1自动开始工作.AutoSize = True
        Me.CheckBox1自动开始工作.Location = New System.Drawing.Point(140, 5)
        Me.CheckBox1自动开始工作.Name = "CheckBox1自动开始工作"
        Me.CheckBox1自动开始工作.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox1自动开始工作.TabIndex = 4
        Me.CheckBox1自动开始工作.Text = "自动开始工作"
        Me.CheckBox1自动开始工作.UseVisualStyleBackColor = True
        '
        'CheckBox1气泡提示
        '
        Me.CheckBox1气泡提示.AutoSize = True
        Me.CheckBox1气泡提示.Location = New System.Drawing.Point(281, 3)
        Me.CheckBox1气泡提示.Name = "CheckBox1气泡提示"
        Me.CheckBox1气泡提示.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1气泡提示.TabIndex = 3
        Me.CheckBox1气泡提示.Text = "气泡提示"
        Me.CheckBox1气泡提示.UseVisualStyleBackColor = True
        '
        'CheckBox1音声提示
        '
        Me.CheckBox1音声提示.AutoSize = True
        Me.CheckBox1音声提示.Location = New System.Drawing.Point(7, 27)
        Me.CheckBox1音声提示.Name = "CheckBox1音声提示"
        Me.CheckBox1音声提示.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1音声提示.TabIndex = 2
        Me.CheckBox1音声提示.Text = "音声提示"
        Me.CheckBox1音声提示.UseVisualStyleBackColor = True
        '
        'CheckBox1自动最小化到托盘
        '
        Me.CheckBox1自动最小化到托盘.AutoSize = True
        Me.CheckBox1自动最小化到托盘.Location = New System.Drawing.Point(363, 5)
        Me.CheckBox1自动最小化到托盘.Name = "CheckBox1自动最小化到托盘"
        Me.CheckBox1自动最小化到托盘.Size = New System.Drawing.Size(96, 16)
        Me.CheckBox1自动最小化到托盘.TabIndex = 1
        Me.CheckBox1自动最小化到托盘.Text = "最小化到托盘"
        Me.CheckBox1自动最小化到托盘.UseVisualStyleBackColor = True
        '
        'CheckBox1开机启动
        '
        Me.CheckBox1开机启动.AutoSize = True
        Me.CheckBox1开机启动.Location = New System.Drawing.Point(6, 5)
        Me.CheckBox1开机启动.Name = "CheckBox1开机启动"
        Me.CheckBox1开机启动.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox1开机启动.TabIndex = 0
        Me.CheckBox1开机启动.Text = "电脑开机启动扫描器"
        Me.CheckBox1开机启动.UseVisualStyleBackColor = True
        '
        'TrayIcon
        '
        Me.TrayIcon.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.TrayIcon.Text = "安卓电脑条码扫描器"
        Me.TrayIcon.Visible = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = ResourceAssets.SkinBackground()
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(857, 572)
        Me.Controls.Add(Me.Panel1父框)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "恒源安卓电脑条码扫描器V5.2 【支持一维码,二维码识别,接收扫描枪条码】盘点统计专用，欢迎订做个性软件"
        Me.Panel1父框.ResumeLayout(False)
        Me.Panel1父框.PerformLayout()
        Me.Panel统计盘点.ResumeLayout(False)
        Me.Panel统计盘点.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel接收扫描枪数据.ResumeLayout(False)
        Me.Panel接收扫描枪数据.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1手机, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox1闪灯, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1拍照, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1摄像头, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.SidePanel.ResumeLayout(False)
        Me.Panel1AD.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


#End Region


End Class
