' Runs the main form's one-time startup while a 程序启动 window shows a progress bar that advances
' through 2, 35, 65, 85 and 95 before that window closes. Along the way it restores control states
' from the INI file at ConfigPath, adds any missing columns to the OleDb table danhao, creates
' tiaomashuju if reading it fails, and derives AppUtilities.MachineCode from hardware IDs. It then
' wires up the barcode hook and builds the column-visibility menu. That menu, 读取列, 添加右键菜单, 显示隐藏列
' and 列事件 share one key: a grid column's header text, used as the INI key, the menu item name and
' the text matched to find the column.
Imports System.Data.OleDb
Imports System.Web.Security
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono raises Load again when ShowInTaskbar changes; the start runs once.
        If IsLoaded Then Exit Sub
        Try
            ' The progress window is shown before the slow work starts, and each later Refresh
            ' forces a repaint. The UI thread stays inside Load until the end, so the window would
            ' not repaint on its own.
            Dim f2 = New 程序启动()
            f2.Show()
            f2.ProgressBar1.Maximum = 100
            f2.ProgressBar1.Value = 2
            ' Each stage label is produced by AppUtilities.JieMi, using a key returned by
            ' AppUtilities.GetMiyao.
            f2.ProgressLabel.Text = AppUtilities.JieMi("4qf95JO4yrhDK+yaE41rFA==", AppUtilities.GetMiyao("KEY_HERE"))
            f2.Refresh()
            ' "HH" gives a 24-hour clock, so both pickers show and edit full timestamps such as
            ' 2020-01-02 15:04:05.
            DateTimePicker1开始时间.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            DateTimePicker1开始时间.Format = DateTimePickerFormat.Custom
            DateTimePicker1结束时间.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            DateTimePicker1结束时间.Format = DateTimePickerFormat.Custom
            ' Error.txt in the application folder is removed at every start, so it only ever holds
            ' output from the current run.
            If My.Computer.FileSystem.FileExists(AppUtilities.AppPath + "\Error.txt") Then
                System.IO.File.Delete(AppUtilities.AppPath + "\Error.txt")
            End If
            If My.Computer.FileSystem.FileExists(AppUtilities.AppPath + "\安卓电脑条码扫描器.exe") Then
                System.IO.File.Delete(AppUtilities.AppPath + "\安卓电脑条码扫描器.exe")
            End If
            Dim myip As IPAddress = System.Net.Dns.Resolve(System.Net.Dns.GetHostName()).AddressList(0)
            LocalAddress = myip.ToString()
            TextBox1本机局域网IP.Text = "http://" + LocalAddress.Trim()
            ' With AutoGenerateColumns off, filling the grid does not add columns. Only the
            ' designer's columns exist, and 读取列 depends on their header text.
            DataGridView1.AutoGenerateColumns = False
            ' Every setting follows the same pattern. An empty INI value means the key is unset,
            ' and the control keeps its designer default. A string assigned to Checked goes
            ' through VB conversion, so "True" and "False" work. Any other text throws into the
            ' outer Catch and stops the rest of the load.
            If AppUtilities.GetIni("config", "qipao", "", ConfigPath).ToString <> "" Then
                CheckBox1气泡提示.Checked = AppUtilities.GetIni("config", "qipao", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "AutoInquirytimePort", "", ConfigPath).ToString <> "" Then
                TextBox1本机开放端口.Text = AppUtilities.GetIni("config", "AutoInquirytimePort", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "shengyin", "", ConfigPath).ToString <> "" Then
                CheckBox1音声提示.Checked = AppUtilities.GetIni("config", "shengyin", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "zuixiaohua", "", ConfigPath).ToString <> "" Then
                CheckBox1自动最小化到托盘.Checked = AppUtilities.GetIni("config", "zuixiaohua", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "kaijiqidong", "", ConfigPath).ToString <> "" Then
                CheckBox1开机启动.Checked = AppUtilities.GetIni("config", "kaijiqidong", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "Auto", "", ConfigPath).ToString <> "" Then
                CheckBox1自动开始工作.Checked = AppUtilities.GetIni("config", "Auto", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "Export", "", ConfigPath).ToString <> "" Then
                CheckBox1输出结果.Checked = AppUtilities.GetIni("config", "Export", "", ConfigPath).ToString
            End If

            ' When this setting is restored as checked, the Panel统计盘点 controls are disabled from
            ' startup.
            If AppUtilities.GetIni("config", "guolvzhongqijilu", "", ConfigPath).ToString <> "" Then
                CheckBox1过虑重启记录.Checked = AppUtilities.GetIni("config", "guolvzhongqijilu", "", ConfigPath).ToString
                If CheckBox1过虑重启记录.Checked = True Then
                    Panel统计盘点.Enabled = False
                End If
            End If
            If AppUtilities.GetIni("config", "huiche", "", ConfigPath).ToString <> "" Then
                CheckBox1输出到光标后面加回车.Checked = AppUtilities.GetIni("config", "huiche", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "erweimawangzhi", "", ConfigPath).ToString <> "" Then
                CheckBox1直接打开二维码网址.Checked = AppUtilities.GetIni("config", "erweimawangzhi", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "CopyOR", "", ConfigPath).ToString <> "" Then
                CheckBox1粘贴方式.Checked = AppUtilities.GetIni("config", "CopyOR", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "pandianfangshi", "", ConfigPath).ToString <> "" Then
                ' The stored text is converted to an Integer index. For example, "7" on a list
                ' with fewer than eight items throws into the outer Catch.
                ComboBox1出入库.SelectedIndex = AppUtilities.GetIni("config", "pandianfangshi", "", ConfigPath).ToString
            End If
            ' The default index is set before the override, so ComboBox1叮咚 needs at least five
            ' items.
            ComboBox1叮咚.SelectedIndex = 4
            If AppUtilities.GetIni("config", "dingdong", "", ConfigPath).ToString <> "" Then
                ComboBox1叮咚.SelectedIndex = AppUtilities.GetIni("config", "dingdong", "", ConfigPath).ToString
            End If
            ComboBox1判断.SelectedIndex = 0
            If AppUtilities.GetIni("config", "panduan", "", ConfigPath).ToString <> "" Then
                ComboBox1判断.SelectedIndex = AppUtilities.GetIni("config", "panduan", "", ConfigPath).ToString
            End If
            If AppUtilities.GetIni("config", "panduanstr", "", ConfigPath).ToString <> "" Then
                TextBox1判断.Text = AppUtilities.GetIni("config", "panduanstr", "", ConfigPath).ToString
            End If
            ComboBox1搜索条件.SelectedIndex = 0
            f2.ProgressBar1.Value = 35
            f2.ProgressLabel.Text = AppUtilities.JieMi("3rFyyGoKux+dQORZA0OcXnwbXB5m6cet", AppUtilities.GetMiyao("KEY_HERE"))
            f2.Refresh()
            Try
                ' The checks below treat the items in ListBox1产品 as danhao's existing column
                ' names. Each ALTER block is skipped when its column is already listed.
                AppUtilities.GetAccess("danhao", ListBox1产品)
                ' Only Ghao is tested, yet both Ghao and Bhao are added. If Ghao already exists,
                ' Bhao is assumed to exist too. If the second ALTER fails, the error is shown and
                ' loading continues.
                If Not (ListBox1产品.Items.Contains("Ghao")) Then
                    Using cnn As New OleDbConnection(DatabaseHelper.GetConnectionString())
                        Dim comm As New OleDbCommand
                        comm.CommandText = "ALTER TABLE [danhao] add [Ghao]  nVarChar(250) "
                        comm.Connection = cnn
                        cnn.Open()
                        comm.ExecuteNonQuery()
                        comm.CommandText = "ALTER TABLE [danhao] add [Bhao] nVarChar(250)"
                        comm.Connection = cnn
                        comm.ExecuteNonQuery()
                        cnn.Close()
                    End Using
                End If
            Catch ex As Exception
                AppUtilities.ShowErrorMsg(ex)
            End Try

            ' This block adds beizhu2 and Time2 together, then lists beizhu2. The identical block
            ' further down therefore runs only if this one threw before reaching the Add.
            Try
                If Not (ListBox1产品.Items.Contains("beizhu2")) Then
                    Using cnn As New OleDbConnection(DatabaseHelper.GetConnectionString())
                        Dim comm As New OleDbCommand
                        comm.CommandText = "ALTER TABLE [danhao] add [beizhu2]  nVarChar(250) "
                        comm.Connection = cnn
                        cnn.Open()
                        comm.ExecuteNonQuery()
                        comm.CommandText = "ALTER TABLE [danhao] add [Time2] Time"
                        comm.Connection = cnn
                        comm.ExecuteNonQuery()
                        cnn.Close()
                    End Using
                    ListBox1产品.Items.Add("beizhu2")
                End If
            Catch ex As Exception
                AppUtilities.ShowErrorMsg(ex)
            End Try
            Try
                ' Unlike beizhu2, shuliang is not added to the list after being created.
                If Not (ListBox1产品.Items.Contains("shuliang")) Then
                    Using cnn As New OleDbConnection(DatabaseHelper.GetConnectionString())
                        Dim comm As New OleDbCommand
                        comm.CommandText = "ALTER TABLE [danhao] add [shuliang]  Double "
                        comm.Connection = cnn
                        cnn.Open()
                        comm.ExecuteNonQuery()
                        cnn.Close()
                    End Using
                End If
            Catch ex As Exception
                AppUtilities.ShowErrorMsg(ex)
            End Try

            Try
                If Not (ListBox1产品.Items.Contains("beizhu2")) Then
                    Using cnn As New OleDbConnection(DatabaseHelper.GetConnectionString())
                        Dim comm As New OleDbCommand
                        comm.CommandText = "ALTER TABLE [danhao] add [beizhu2]  nVarChar(250) "
                        comm.Connection = cnn
                        cnn.Open()
                        comm.ExecuteNonQuery()
                        comm.CommandText = "ALTER TABLE [danhao] add [Time2] Time"
                        comm.Connection = cnn
                        comm.ExecuteNonQuery()
                        cnn.Close()
                    End Using
                End If
            Catch ex As Exception
                AppUtilities.ShowErrorMsg(ex)
            End Try


            ' The full select only serves as a probe. Any failure, not just a missing table, leads
            ' to the CREATE in the Catch.
            Try
                Dim sql As New System.Text.StringBuilder
                Using conn As New OleDbConnection
                    conn.ConnectionString = DatabaseHelper.GetConnectionString()
                    conn.Open()
                    sql.Append("select * from [tiaomashuju]")
                    Dim comm As New OleDbCommand(sql.ToString, conn)
                    Dim da As New OleDbDataAdapter(comm)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    conn.Close()
                End Using
            Catch
                ' This CREATE has no Try of its own. If it fails, the outer Catch ends the whole
                ' load, and the splash window is never closed.
                Dim conn As New OleDbConnection
                conn.ConnectionString = DatabaseHelper.GetConnectionString()
                conn.Open()
                ' IDENTITY (1,1) makes tiaomashujuID a self-numbering primary key, starting at 1
                ' and rising by 1.
                Dim query As String = "CREATE TABLE tiaomashuju([tiaomashujuID] int IDENTITY (1,1) PRIMARY KEY , [time] datetime,[beizhu2] nVarChar(200),[tiaoma] nVarChar(200),[Ghao] nVarChar(100),[Bhao] nVarChar(100) ,[shuliang] Double,[Time2] datetime)"
                Dim comm As New OleDbCommand(query, conn)
                comm.ExecuteNonQuery()
                conn.Close()
            End Try

            读取数据("")

            ' The ID is built as CPU ID, disk ID and MAC concatenated, with spaces removed. If any
            ' of the three calls throws, the assignment never happens and 硬盘 stays empty.
            Dim 硬盘 As String = ""
            Try
                硬盘 = GetInfo.GetCPUId() & GetInfo.GetDiskID() & GetInfo.GetMACAddress()
                硬盘 = 硬盘.Replace(" ", "")
            Catch ex As Exception
                AppUtilities.ShowErrorMsg(ex)
            End Try
            ' The fallback first reuses sn.txt. Only if that file is missing or empty does it
            ' generate a 32-hex-digit GUID (format "N") and save it, so the same value returns on
            ' the next start.
            If 硬盘 = "" Then
                Dim SAVE2 As String = AppUtilities.AppPath + "\sn.txt"
                If My.Computer.FileSystem.FileExists(SAVE2) = True Then
                    硬盘 = My.Computer.FileSystem.ReadAllText(SAVE2)
                End If
                If 硬盘 = "" Then
                    硬盘 = System.Guid.NewGuid().ToString("N")
                    My.Computer.FileSystem.WriteAllText(SAVE2, 硬盘, False)
                End If
            End If
            ' The MD5 here is returned as 32 uppercase hex digits, and CodeSuffix is appended. The
            ' status bar shows only the first eight characters, for example "A1B2C3D4...".
            AppUtilities.MachineCode = FormsAuthentication.HashPasswordForStoringInConfigFile(硬盘, "MD5") & AppUtilities.CodeSuffix
            ToolStripStatusLabel1硬盘号.Text += Strings.Left(AppUtilities.MachineCode, 8) + "..."
            f2.ProgressBar1.Value = 65
            ' This stage reuses the same label string as the 35 stage.
            f2.ProgressLabel.Text = AppUtilities.JieMi("3rFyyGoKux+dQORZA0OcXnwbXB5m6cet", AppUtilities.GetMiyao("KEY_HERE"))
            f2.Refresh()

            更新()

            f2.ProgressBar1.Value = 85
            f2.ProgressLabel.Text = AppUtilities.JieMi("T+DWMBesnhbJKKA6pslMa4c1zERQeKUt", AppUtilities.GetMiyao("KEY_HERE"))
            f2.Refresh()
            Try
                ' Any exception from this setup is swallowed, so a bad scanner setting only
                ' disables scanner handling.
                If AppUtilities.GetIni("config", "SaoMiaoQiangIO", "", ConfigPath).ToString <> "" Then
                    CheckBox1接收扫描枪数据.Checked = AppUtilities.GetIni("config", "SaoMiaoQiangIO", "", ConfigPath).ToString

                    If CheckBox1接收扫描枪数据.Checked Then
                        Panel接收扫描枪数据.Visible = True
                        ' The handler is attached during Load. The IsLoaded guard keeps a repeated
                        ' Load from attaching it twice.
                        AddHandler _barCodeHook.BarCodeEvent, New SaomiaoTest2.BardCodeHooK.BardCodeDeletegate(AddressOf OnBarCodeScanned)

                        If AppUtilities.GetIni("config", "SaoMiaoQiangFangShi", "", ConfigPath).ToString <> "" Then
                            ComboBox扫描枪数据接收方式.SelectedIndex = AppUtilities.GetIni("config", "SaoMiaoQiangFangShi", "", ConfigPath).ToString
                            ' The choice depends on the selected item's text. On an exact match,
                            ' the hook is started and manual entry is disabled. Any other item
                            ' stops the hook and enables the text box.
                            If ComboBox扫描枪数据接收方式.Text = "端口直接接收方式" Then
                                TextBox扫描枪数据.Enabled = False
                                _barCodeHook.Start()
                            Else
                                TextBox扫描枪数据.Enabled = True
                                _barCodeHook.Stop()
                            End If
                        Else
                            ' When no method is stored, index 0 is written back to the INI file.
                            ' In this case the hook is neither started nor stopped here.
                            ComboBox扫描枪数据接收方式.SelectedIndex = 0
                            AppUtilities.SetIni("config", "SaoMiaoQiangFangShi", CStr(ComboBox扫描枪数据接收方式.SelectedIndex), ConfigPath)
                        End If
                        ' ScanTimer ticks every 1000 ms and only runs when scanner input is
                        ' enabled.
                        ScanTimer.Interval = 1000
                        ScanTimer.Enabled = True
                    Else
                        Panel接收扫描枪数据.Visible = False
                    End If
                End If
            Catch

            End Try

            Try
                读取列()

            Catch

            End Try
            Try
                ' Selecting row 0 throws when the grid is empty. The empty Catch leaves no row
                ' selected.
                DataGridView1.Rows(0).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells("Column1单号")
                DataGridView1.Refresh()
            Catch

            End Try
            If CheckBox1自动最小化到托盘.Checked = True Then
                ' Hiding is queued with BeginInvoke rather than done directly. The form is shown
                ' after Load returns, which would undo an immediate Hide. By the time this runs,
                ' IsLoaded is already True, so a repeated Load exits at once.
                Me.BeginInvoke(New MethodInvoker(Sub()
                                                     Me.ShowInTaskbar = False '隐藏任务栏图标
                                                     Me.Hide() '隐藏窗口
                                                 End Sub))
                TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                TrayIcon.BalloonTipTitle = "恒源安卓电脑条码扫描器"
                TrayIcon.BalloonTipText = "点击这里的图标将显示《恒源安卓电脑条码扫描器》窗口。"
                TrayIcon.ShowBalloonTip(700)
                ' The Sleep blocks the UI thread for 2 s while the balloon is up. Setting Visible
                ' off and on again then takes the tray icon down and puts it back.
                System.Threading.Thread.Sleep(2000)
                TrayIcon.Visible = False
                TrayIcon.Visible = True
            End If
            If CheckBox1自动开始工作.Checked = True Then
                ' The click handler is called directly with Nothing for sender and e, so it must
                ' not rely on either.
                Button1安卓开始工作_Click(Nothing, Nothing)
            End If

            f2.ProgressBar1.Value = 95
            f2.ProgressLabel.Text = AppUtilities.JieMi("YA5dWOrQCkWTqjTXyXGDww==", AppUtilities.GetMiyao("KEY_HERE"))
            f2.Refresh()
            f2.Close()
            ' IsLoaded is only set once every step has succeeded. After an exception it stays
            ' False, and a later Load event runs the whole startup again.
            IsLoaded = True
        Catch ex As Exception
            AppUtilities.ShowErrorMsg(ex)
        End Try
    End Sub

    Private Sub OnBarCodeScanned(ByVal barCodes As SaomiaoTest2.BardCodeHooK.BarCodes)
        '说明：一定要使用在另外一个线程中调用窗体的方法 
        Me.ShowBarCode(barCodes)
    End Sub
    ''' <summary>
    ''' On a non-UI thread, the method queues itself onto the form's thread through BarCodeHandler.
    ''' An invalid scan clears the text box instead of showing stale data.
    ''' </summary>
    Private Sub ShowBarCode(ByVal barCodes As SaomiaoTest2.BardCodeHooK.BarCodes)
        If Me.InvokeRequired Then
            Dim d As New BarCodeHandler(AddressOf ShowBarCode)
            Me.BeginInvoke(d, barCodes) '跨线程调用 
        Else
            Me.TextBox扫描枪数据.Text = If(barCodes.IsValid, barCodes.BarCode, "")
        End If
    End Sub


    ''' <summary>
    ''' Only columns visible at this point get menu entries, and headers containing 员工ID are
    ''' skipped. An unset key defaults to shown and is written as True. CBool on any other text
    ''' throws, and the empty Catch silently ends the whole loop. Each call adds new menu items, so
    ''' calling it twice duplicates them.
    ''' </summary>
    Public Sub 读取列()
        Try
            For j As Integer = 0 To DataGridView1.ColumnCount - 1
                If DataGridView1.Columns(j).Visible = True Then
                    Dim 列名 = DataGridView1.Columns(j).HeaderText.ToString.Replace("Column1", "")
                    If 列名.Contains("员工ID") = False Then
                        If AppUtilities.GetIni("config", 列名, "", ConfigPath).ToString <> "" Then
                            If CBool(AppUtilities.GetIni("config", 列名, "", ConfigPath).ToString) Then
                                添加右键菜单(列名, "√")
                                显示隐藏列(列名, True)
                            Else
                                添加右键菜单(列名, "")
                                显示隐藏列(列名, False)
                            End If
                        Else
                            添加右键菜单(列名, "√")
                            AppUtilities.SetIni("config", 列名, CStr(True), ConfigPath)
                            显示隐藏列(列名, True)
                        End If
                    End If

                End If
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The "√" appended to the text is the only record of the item's state. 列事件 reads it back to
    ''' decide which way to toggle.
    ''' </summary>
    Public Sub 添加右键菜单(ByVal 列名 As String, ByVal 是否显示 As String)
        Try

            Dim MenuUsers As System.Windows.Forms.ToolStripDropDownItem = ContextMenuStrip1.Items("显示数据库列ToolStripMenuItem")
            Dim liushui As New ToolStripMenuItem
            liushui.Text = 列名 + 是否显示
            liushui.Name = 列名
            AddHandler liushui.Click, AddressOf 列事件
            MenuUsers.DropDownItems.Add(liushui)
        Catch es As Exception
            AppUtilities.ShowErrorMsg(es)
        End Try
    End Sub

    ''' <summary>
    ''' The name is compared with the full trimmed HeaderText, and only the first match changes. A
    ''' column that is not a DataGridViewTextBoxColumn makes the DirectCast throw, which is reported
    ''' and ends the search.
    ''' </summary>
    Public Sub 显示隐藏列(ByVal 列名称 As String, ByVal 真假 As Boolean)
        Try
            For j As Integer = 0 To DataGridView1.ColumnCount - 1
                Dim str As String = DirectCast(DataGridView1.Columns(j), DataGridViewTextBoxColumn).HeaderText.Trim()
                If str = 列名称.Trim Then
                    DataGridView1.Columns(j).Visible = 真假
                    Exit For
                End If
            Next
        Catch es As Exception
            AppUtilities.ShowErrorMsg(es)
        End Try
    End Sub
    ''' <summary>
    ''' A ToolStripItem's ToString returns its Text. For example, "Name√" becomes the key "Name",
    ''' which is then hidden and saved as False, and the text loses its mark. Reopening the
    ''' drop-down afterwards lets several columns be toggled in a row.
    ''' </summary>
    Public Sub 列事件(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Dim list = sender.ToString
            If sender.ToString.Contains("√") Then
                list = list.Replace("√", "")
                AppUtilities.SetIni("config", list, CStr(False), ConfigPath)
                显示隐藏列(list, False)
                DirectCast(sender, ToolStripMenuItem).Text = list
            Else
                AppUtilities.SetIni("config", list, CStr(True), ConfigPath)
                显示隐藏列(list, True)
                DirectCast(sender, ToolStripMenuItem).Text = list + "√"
            End If
            显示数据库列ToolStripMenuItem.ShowDropDown()
        Catch es As Exception
            AppUtilities.ShowErrorMsg(es)
        End Try
    End Sub
End Class
