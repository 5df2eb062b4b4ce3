<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2_条码详细数据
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1统计 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1条码 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1数量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1工号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1编号 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1扫描时间 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1统计时间 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1备注 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.导出数据到ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox1搜索条件 = New System.Windows.Forms.ComboBox
        Me.Button1开始搜索 = New System.Windows.Forms.Button
        Me.DateTimePicker1结束时间 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1开始时间 = New System.Windows.Forms.DateTimePicker
        Me.TextBox1搜索单号 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ProgressBar1进度条 = New System.Windows.Forms.ProgressBar
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ProgressBar1进度条)
        Me.Panel1.Controls.Add(Me.Label1统计)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 572)
        Me.Panel1.TabIndex = 0
        '
        'Label1统计
        '
        Me.Label1统计.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1统计.AutoSize = True
        Me.Label1统计.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1统计.ForeColor = System.Drawing.Color.Red
        Me.Label1统计.Location = New System.Drawing.Point(8, 547)
        Me.Label1统计.Name = "Label1统计"
        Me.Label1统计.Size = New System.Drawing.Size(91, 19)
        Me.Label1统计.TabIndex = 2
        Me.Label1统计.Text = "统计:0个"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Location = New System.Drawing.Point(3, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(744, 495)
        Me.Panel3.TabIndex = 1
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1条码, Me.Column1数量, Me.Column1工号, Me.Column1编号, Me.Column1扫描时间, Me.Column1统计时间, Me.Column1备注})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(744, 495)
        Me.DataGridView1.TabIndex = 0
        '
        'Column1条码
        '
        Me.Column1条码.HeaderText = "条码"
        Me.Column1条码.Name = "Column1条码"
        Me.Column1条码.ReadOnly = True
        '
        'Column1数量
        '
        Me.Column1数量.HeaderText = "数量"
        Me.Column1数量.Name = "Column1数量"
        Me.Column1数量.ReadOnly = True
        Me.Column1数量.Width = 80
        '
        'Column1工号
        '
        Me.Column1工号.HeaderText = "工号"
        Me.Column1工号.Name = "Column1工号"
        Me.Column1工号.ReadOnly = True
        '
        'Column1编号
        '
        Me.Column1编号.HeaderText = "编号"
        Me.Column1编号.Name = "Column1编号"
        Me.Column1编号.ReadOnly = True
        '
        'Column1扫描时间
        '
        Me.Column1扫描时间.HeaderText = "扫描时间"
        Me.Column1扫描时间.Name = "Column1扫描时间"
        Me.Column1扫描时间.ReadOnly = True
        Me.Column1扫描时间.Width = 120
        '
        'Column1统计时间
        '
        Me.Column1统计时间.HeaderText = "统计时间"
        Me.Column1统计时间.Name = "Column1统计时间"
        Me.Column1统计时间.ReadOnly = True
        Me.Column1统计时间.Width = 120
        '
        'Column1备注
        '
        Me.Column1备注.HeaderText = "扫描备注"
        Me.Column1备注.Name = "Column1备注"
        Me.Column1备注.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("微软雅黑", 11.0!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导出数据到ExcelToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(191, 28)
        '
        '导出数据到ExcelToolStripMenuItem
        '
        Me.导出数据到ExcelToolStripMenuItem.Image = ResourceAssets.FileCheckerIcon()
        Me.导出数据到ExcelToolStripMenuItem.Name = "导出数据到ExcelToolStripMenuItem"
        Me.导出数据到ExcelToolStripMenuItem.Size = New System.Drawing.Size(190, 24)
        Me.导出数据到ExcelToolStripMenuItem.Text = "导出数据到Excel"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImage = ResourceAssets.FormBackground()
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ComboBox1搜索条件)
        Me.Panel2.Controls.Add(Me.Button1开始搜索)
        Me.Panel2.Controls.Add(Me.DateTimePicker1结束时间)
        Me.Panel2.Controls.Add(Me.DateTimePicker1开始时间)
        Me.Panel2.Controls.Add(Me.TextBox1搜索单号)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(744, 33)
        Me.Panel2.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(446, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "~"
        '
        'ComboBox1搜索条件
        '
        Me.ComboBox1搜索条件.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1搜索条件.FormattingEnabled = True
        Me.ComboBox1搜索条件.Items.AddRange(New Object() {"工号", "编号", "扫描备注"})
        Me.ComboBox1搜索条件.Location = New System.Drawing.Point(154, 7)
        Me.ComboBox1搜索条件.Name = "ComboBox1搜索条件"
        Me.ComboBox1搜索条件.Size = New System.Drawing.Size(83, 20)
        Me.ComboBox1搜索条件.TabIndex = 16
        '
        'Button1开始搜索
        '
        Me.Button1开始搜索.BackgroundImage = ResourceAssets.ImageA57()
        Me.Button1开始搜索.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1开始搜索.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1开始搜索.ForeColor = System.Drawing.Color.White
        Me.Button1开始搜索.Location = New System.Drawing.Point(637, 5)
        Me.Button1开始搜索.Name = "Button1开始搜索"
        Me.Button1开始搜索.Size = New System.Drawing.Size(85, 23)
        Me.Button1开始搜索.TabIndex = 15
        Me.Button1开始搜索.Text = "开始搜索"
        Me.Button1开始搜索.UseVisualStyleBackColor = True
        '
        'DateTimePicker1结束时间
        '
        Me.DateTimePicker1结束时间.Checked = False
        Me.DateTimePicker1结束时间.Location = New System.Drawing.Point(458, 6)
        Me.DateTimePicker1结束时间.Name = "DateTimePicker1结束时间"
        Me.DateTimePicker1结束时间.ShowCheckBox = True
        Me.DateTimePicker1结束时间.Size = New System.Drawing.Size(173, 21)
        Me.DateTimePicker1结束时间.TabIndex = 14
        '
        'DateTimePicker1开始时间
        '
        Me.DateTimePicker1开始时间.Checked = False
        Me.DateTimePicker1开始时间.Location = New System.Drawing.Point(272, 6)
        Me.DateTimePicker1开始时间.Name = "DateTimePicker1开始时间"
        Me.DateTimePicker1开始时间.ShowCheckBox = True
        Me.DateTimePicker1开始时间.Size = New System.Drawing.Size(173, 21)
        Me.DateTimePicker1开始时间.TabIndex = 13
        '
        'TextBox1搜索单号
        '
        Me.TextBox1搜索单号.Location = New System.Drawing.Point(40, 6)
        Me.TextBox1搜索单号.Name = "TextBox1搜索单号"
        Me.TextBox1搜索单号.Size = New System.Drawing.Size(114, 21)
        Me.TextBox1搜索单号.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(233, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = " 时间:  "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "搜索:"
        '
        'ProgressBar1进度条
        '
        Me.ProgressBar1进度条.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1进度条.Location = New System.Drawing.Point(136, 557)
        Me.ProgressBar1进度条.Name = "ProgressBar1进度条"
        Me.ProgressBar1进度条.Size = New System.Drawing.Size(611, 12)
        Me.ProgressBar1进度条.TabIndex = 3
        '
        'Form2_条码详细数据
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 572)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form2_条码详细数据"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "条码详细盘点数据"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1条码 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1数量 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1工号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1编号 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1扫描时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1统计时间 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1备注 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1统计 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1搜索条件 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1开始搜索 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1结束时间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1开始时间 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox1搜索单号 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 导出数据到ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1进度条 As System.Windows.Forms.ProgressBar
End Class
