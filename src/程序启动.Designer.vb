<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 程序启动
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1官网 = New System.Windows.Forms.LinkLabel()
        Me.Panel2父框架 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressLabel = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2底 = New System.Windows.Forms.PictureBox()
        Me.Panel2父框架.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2底, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(-3, 186)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(396, 5)
        Me.Panel1.TabIndex = 1
        '
        'LinkLabel1官网
        '
        Me.LinkLabel1官网.AutoSize = True
        Me.LinkLabel1官网.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1官网.LinkColor = System.Drawing.Color.White
        Me.LinkLabel1官网.Location = New System.Drawing.Point(1, 272)
        Me.LinkLabel1官网.Name = "LinkLabel1官网"
        Me.LinkLabel1官网.Size = New System.Drawing.Size(191, 12)
        Me.LinkLabel1官网.TabIndex = 2
        Me.LinkLabel1官网.TabStop = True
        Me.LinkLabel1官网.Text = "恒源软件  http://www.software-vendor.example/"
        '
        'Panel2父框架
        '
        Me.Panel2父框架.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2父框架.Controls.Add(Me.LinkLabel1官网)
        Me.Panel2父框架.Controls.Add(Me.ProgressBar1)
        Me.Panel2父框架.Controls.Add(Me.ProgressLabel)
        Me.Panel2父框架.Controls.Add(Me.Panel1)
        Me.Panel2父框架.Controls.Add(Me.PictureBox1)
        Me.Panel2父框架.Controls.Add(Me.PictureBox2底)
        Me.Panel2父框架.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2父框架.Location = New System.Drawing.Point(0, 0)
        Me.Panel2父框架.Name = "Panel2父框架"
        Me.Panel2父框架.Size = New System.Drawing.Size(382, 289)
        Me.Panel2父框架.TabIndex = 3
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 222)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(356, 10)
        Me.ProgressBar1.TabIndex = 4
        '
        'ProgressLabel
        '
        Me.ProgressLabel.AutoSize = True
        Me.ProgressLabel.Location = New System.Drawing.Point(11, 203)
        Me.ProgressLabel.Name = "ProgressLabel"
        Me.ProgressLabel.Size = New System.Drawing.Size(41, 12)
        Me.ProgressLabel.TabIndex = 3
        Me.ProgressLabel.Text = "Label1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(ResourceAssets.ProgramStartImage(), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(380, 180)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2底
        '
        Me.PictureBox2底.Image = CType(ResourceAssets.QqScreenshot(), System.Drawing.Image)
        Me.PictureBox2底.Location = New System.Drawing.Point(1, 238)
        Me.PictureBox2底.Name = "PictureBox2底"
        Me.PictureBox2底.Size = New System.Drawing.Size(380, 50)
        Me.PictureBox2底.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2底.TabIndex = 5
        Me.PictureBox2底.TabStop = False
        '
        '程序启动
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(382, 289)
        Me.Controls.Add(Me.Panel2父框架)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "程序启动"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "程序启动"
        Me.Panel2父框架.ResumeLayout(False)
        Me.Panel2父框架.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2底, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1官网 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel2父框架 As System.Windows.Forms.Panel
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox2底 As System.Windows.Forms.PictureBox
End Class
