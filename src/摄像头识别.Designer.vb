<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 摄像头识别
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1监控摄像头 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1框 = New System.Windows.Forms.Panel()
        Me.Label1倒时计 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1闪灯 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1框.SuspendLayout()
        CType(Me.PictureBox1闪灯, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1监控摄像头
        '
        '
        'Panel1框
        '
        Me.Panel1框.BackColor = System.Drawing.Color.Transparent
        Me.Panel1框.Controls.Add(Me.Label1倒时计)
        Me.Panel1框.Controls.Add(Me.Label1)
        Me.Panel1框.Controls.Add(Me.PictureBox1闪灯)
        Me.Panel1框.Controls.Add(Me.PictureBox1)
        Me.Panel1框.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1框.Location = New System.Drawing.Point(0, 0)
        Me.Panel1框.Name = "Panel1框"
        Me.Panel1框.Size = New System.Drawing.Size(632, 511)
        Me.Panel1框.TabIndex = 0
        '
        'Label1倒时计
        '
        Me.Label1倒时计.AutoSize = True
        Me.Label1倒时计.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1倒时计.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1倒时计.Location = New System.Drawing.Point(294, 289)
        Me.Label1倒时计.Name = "Label1倒时计"
        Me.Label1倒时计.Size = New System.Drawing.Size(45, 29)
        Me.Label1倒时计.TabIndex = 1
        Me.Label1倒时计.Text = "20"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(131, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(370, 21)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "摄像头启动中,20秒之内,请稍等...."
        '
        'PictureBox1闪灯
        '
        Me.PictureBox1闪灯.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1闪灯.Image = CType(ResourceAssets.StartingImage(), System.Drawing.Image)
        Me.PictureBox1闪灯.Location = New System.Drawing.Point(287, 181)
        Me.PictureBox1闪灯.Name = "PictureBox1闪灯"
        Me.PictureBox1闪灯.Size = New System.Drawing.Size(12, 13)
        Me.PictureBox1闪灯.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1闪灯.TabIndex = 1
        Me.PictureBox1闪灯.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.Image = CType(ResourceAssets.CameraOffImage(), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(227, 105)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(179, 166)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Timer1
        '
        '
        'Timer2
        '
        '
        '摄像头识别
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(ResourceAssets.FormBackground(), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(632, 511)
        Me.Controls.Add(Me.Panel1框)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "摄像头识别"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "摄像头识别中-安卓电脑条码扫描器【支持一维码,二维码识别】www.barcode-scanner.example"
        Me.Panel1框.ResumeLayout(False)
        Me.Panel1框.PerformLayout()
        CType(Me.PictureBox1闪灯, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1监控摄像头 As System.Windows.Forms.Timer
    Friend WithEvents Panel1框 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1闪灯 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label1倒时计 As System.Windows.Forms.Label
End Class
