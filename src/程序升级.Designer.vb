<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 程序升级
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
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1暂不升级 = New System.Windows.Forms.Button()
        Me.Button2转到网盘升级 = New System.Windows.Forms.Button()
        Me.Button1确定升级 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 439)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(239, 12)
        Me.LinkLabel1.TabIndex = 18
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "官方网站:恒源软件 http://www.software-vendor.example/"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 20)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(324, 138)
        Me.TextBox1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 164)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "升级更新"
        '
        'Button1暂不升级
        '
        Me.Button1暂不升级.BackgroundImage = CType(ResourceAssets.FormBackgroundAlt(), System.Drawing.Image)
        Me.Button1暂不升级.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1暂不升级.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1暂不升级.ForeColor = System.Drawing.Color.White
        Me.Button1暂不升级.Location = New System.Drawing.Point(12, 398)
        Me.Button1暂不升级.Name = "Button1暂不升级"
        Me.Button1暂不升级.Size = New System.Drawing.Size(334, 32)
        Me.Button1暂不升级.TabIndex = 17
        Me.Button1暂不升级.Text = "3.关闭窗口并退出程序"
        Me.Button1暂不升级.UseVisualStyleBackColor = True
        '
        'Button2转到网盘升级
        '
        Me.Button2转到网盘升级.BackgroundImage = CType(ResourceAssets.BlueButtonBackground(), System.Drawing.Image)
        Me.Button2转到网盘升级.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2转到网盘升级.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2转到网盘升级.ForeColor = System.Drawing.Color.White
        Me.Button2转到网盘升级.Location = New System.Drawing.Point(12, 360)
        Me.Button2转到网盘升级.Name = "Button2转到网盘升级"
        Me.Button2转到网盘升级.Size = New System.Drawing.Size(334, 35)
        Me.Button2转到网盘升级.TabIndex = 15
        Me.Button2转到网盘升级.Text = "2.不能自动升级请转到网盘升级"
        Me.Button2转到网盘升级.UseVisualStyleBackColor = True
        '
        'Button1确定升级
        '
        Me.Button1确定升级.BackgroundImage = CType(ResourceAssets.ImageA0f(), System.Drawing.Image)
        Me.Button1确定升级.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1确定升级.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1确定升级.ForeColor = System.Drawing.Color.White
        Me.Button1确定升级.Location = New System.Drawing.Point(12, 313)
        Me.Button1确定升级.Name = "Button1确定升级"
        Me.Button1确定升级.Size = New System.Drawing.Size(334, 44)
        Me.Button1确定升级.TabIndex = 14
        Me.Button1确定升级.Text = "1.猛点击确定自动升级"
        Me.Button1确定升级.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(ResourceAssets.UpdatingIcon(), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(336, 124)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        '程序升级
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(358, 457)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button1暂不升级)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button2转到网盘升级)
        Me.Controls.Add(Me.Button1确定升级)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "程序升级"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "程序升级-恒源安卓电脑条码扫描器"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1暂不升级 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2转到网盘升级 As System.Windows.Forms.Button
    Friend WithEvents Button1确定升级 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
