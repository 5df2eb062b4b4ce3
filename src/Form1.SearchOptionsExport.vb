' Handlers on the main form that let the user search records, save settings, restart the camera
' scanner and export the grid. The search button turns the chosen match field, the search text and
' two optional date pickers into an SQL condition string, and passes it to 读取数据. Most checkboxes
' and combo boxes write their state to the config section of the INI file at ConfigPath as soon as
' they change, and grid edits write remarks back to the danhao table. Each export menu item shows
' and sizes the progress bar, then starts a thread that uses Invoke to run ExportGridToFile on the
' UI thread, and that method hides the bar again at the end.
Imports System.IO
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a condition string where every piece begins with " and ", then passes the whole
    ''' string to 读取数据. The string can be empty.
    ''' </summary>
    Private Sub Button1开始搜索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1开始搜索.Click
        Try
            '------------------------
            Dim tiaojianluju_String As String = ""
            ' Doubling single quotes keeps a typed apostrophe inside the quoted SQL literal, so
            ' O'Neil becomes O''Neil. An empty or all-space box adds no text condition.
            Dim he_string As String = TextBox1搜索单号.Text.Trim.Replace("'", "''")
            If he_string <> "" Then
                ' Only the four captions tested below add a text filter. Any other combo text
                ' leaves the text condition empty even when search text was typed.
                Dim he_string2 As String = ComboBox1搜索条件.Text
                If he_string2 = "单号" Then
                    ' A like pattern with % on both sides matches the text anywhere in the field,
                    ' so 123 matches A1234.
                    tiaojianluju_String = " and  danhao like '%" & he_string & "%' "
                ElseIf he_string2 = "工号" Then
                    tiaojianluju_String = " and  Ghao like '%" & he_string & "%'  "
                ElseIf he_string2 = "编号" Then
                    tiaojianluju_String = " and  Bhao like '%" & he_string & "%'  "
                ElseIf he_string2 = "备注" Then
                    tiaojianluju_String = " and   remark like '%" & he_string & "%'"


                End If
            End If
            ' Parts are joined without zero padding, so a month of 3 and a minute of 5 come out as
            ' 3 and 5, not 03 and 05. The # delimiters added below mark the result as a date
            ' literal.
            Dim time1 As String = DateTimePicker1开始时间.Value.Year & "-" & DateTimePicker1开始时间.Value.Month & "-" & DateTimePicker1开始时间.Value.Day & " " & DateTimePicker1开始时间.Value.Hour & ":" & DateTimePicker1开始时间.Value.Minute & ":" & DateTimePicker1开始时间.Value.Second
            Dim time2 As String = DateTimePicker1结束时间.Value.Year & "-" & DateTimePicker1结束时间.Value.Month & "-" & DateTimePicker1结束时间.Value.Day & " " & DateTimePicker1结束时间.Value.Hour & ":" & DateTimePicker1结束时间.Value.Minute & ":" & DateTimePicker1结束时间.Value.Second
            ' With both pickers ticked the filter is an inclusive BETWEEN range, and with one
            ' ticked it is an open-ended bound. With neither ticked no time filter is added,
            ' whatever dates the pickers show.
            If DateTimePicker1开始时间.Checked = True And DateTimePicker1结束时间.Checked = True Then
                tiaojianluju_String = tiaojianluju_String & " and [time] BETWEEN  #" & time1 & "# AND #" & time2 & "#"
            ElseIf DateTimePicker1开始时间.Checked = True Then
                tiaojianluju_String = tiaojianluju_String & " and  [time] >= #" & time1 & "#  "
            ElseIf DateTimePicker1结束时间.Checked = True Then
                tiaojianluju_String = tiaojianluju_String & " and  [time] <= #" & time2 & "# "
            End If
            ''------------------------------------


            Call 读取数据(tiaojianluju_String)
        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each settings checkbox writes its new Checked state to the INI file on click, so there is no
    ''' separate save step. Any failure is silently ignored.
    ''' </summary>
    Private Sub CheckBox1气泡提示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1气泡提示.Click
        Try
            SetIni("config", "qipao", CheckBox1气泡提示.Checked, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckBox1音声提示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1音声提示.Click
        Try
            SetIni("config", "shengyin", CheckBox1音声提示.Checked, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckBox1输出结果_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1输出结果.Click
        Try
            SetIni("config", "Export", CheckBox1输出结果.Checked, ConfigPath)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CheckBox1自动最小化到托盘_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1自动最小化到托盘.Click
        Try
            SetIni("config", "zuixiaohua", CheckBox1自动最小化到托盘.Checked, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Along with the INI flag, this writes a Run entry under HKEY_LOCAL_MACHINE so Windows starts
    ''' the program with -Minimize at logon. Writing there normally needs administrator rights, and
    ''' any failure is swallowed by the empty Catch.
    ''' </summary>
    Private Sub CheckBox1开机启动_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1开机启动.Click
        Try
            SetIni("config", "kaijiqidong", CheckBox1开机启动.Checked, ConfigPath)
            If CheckBox1开机启动.Checked Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "安卓电脑条码扫描器", Application.ExecutablePath & " -Minimize")

            Else
                ' Unchecking keeps the value name in the Run key but sets its data to an empty
                ' string.
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "安卓电脑条码扫描器", "")

            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CheckBox1自动开始工作_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1自动开始工作.Click
        Try
            SetIni("config", "Auto", CheckBox1自动开始工作.Checked, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restarts camera scanning in four steps: it closes ScannerProcess, then asks matching
    ''' processes to close and kills any that remain. It may then cycle the webcam, and finally
    ''' opens a new 摄像头识别 window.
    ''' </summary>
    Private Sub Button1开启摄像头_Click(sender As Object, e As EventArgs) Handles Button1开启摄像头.Click

        Try

            Try

                Try
                    ' Process.Close releases this object's resources but does not end the external
                    ' process, which is why the two loops below follow.
                    ScannerProcess.Close()
                Catch ex As Exception
                    程序日志(ex)
                End Try


                Try
                    Dim arrProcess() As Process = System.Diagnostics.Process.GetProcesses()
                    For Each p As Process In arrProcess
                        Try
                            If p.ProcessName = "zbarcam.dat" Or p.ProcessName = "cmd.exe" Then
                                ' Message 16 is WM_CLOSE, a request to close the main window. The
                                ' second loop then kills matching processes that are still
                                ' running.
                                Call SendMessage(p.MainWindowHandle, 16, 0, 0)
                            End If
                        Catch

                        End Try
                    Next
                Catch

                End Try

                Try
                    Dim arrProcess() As Process = System.Diagnostics.Process.GetProcesses()
                    For Each p As Process In arrProcess
                        ' The per-process Try lets the loop go on when one process denies access
                        ' or has already exited.
                        Try
                            If p.ProcessName = "zbarcam.dat" Or p.ProcessName = "cmd.exe" Then
                                p.Kill()
                            End If
                        Catch

                        End Try
                    Next
                Catch

                End Try

                ' The counter is incremented just below this check. If it starts at 0, presses
                ' bring it to 1 and 2, and each press that finds 2 resets it to 0 before the
                ' increment makes it 1. So this block runs on the third, fifth and later odd
                ' presses.
                If int_kaiqisheshitou = 2 Then
                    Try
                        int_kaiqisheshitou = 0
                        ' The webcam is initialized and started twice, then closed, so it ends
                        ' closed before the scan window opens.
                        Camera.Initialize(Me.PictureBox1拍照.Handle, Me.PictureBox1拍照.Width, Me.PictureBox1拍照.Height)
                        Camera.StartWebCam()
                        Camera.Initialize(Me.PictureBox1拍照.Handle, Me.PictureBox1拍照.Width, Me.PictureBox1拍照.Height)
                        Camera.StartWebCam()
                        Camera.CloseWebcam()

                    Catch ex As Exception
                        程序日志(ex)
                    End Try

                End If


                int_kaiqisheshitou = int_kaiqisheshitou + 1


                Dim int_yanshi_qidong_sheshitou_ As Integer = 0
                Dim yanshi_index As Integer = 0
                For yanshi_index = 0 To 510
                    int_yanshi_qidong_sheshitou_ = int_yanshi_qidong_sheshitou_ + 1

                Next
                Dim boolarl As Boolean = True

                If RegistrationCode = JieMi("2xw06ZrL+DI=", GetMiyao("RR631219")) Then
                    If MachineCode = JieMi("2xw06ZrL+DI=", GetMiyao("RR631219")) Then

                        boolarl = True
                    Else

                        boolarl = True
                    End If
                End If

                ' The status text and the flash picture are set before the window opens, and
                ' nothing in this handler resets them.
                ToolStripStatusLabel1状态.Text = "摄像头启动中,请稍后....."
                Me.PictureBox1闪灯.Visible = True
                Dim a摄像头识别 As New 摄像头识别
                ' TopMost keeps the scan window above other windows. Show is modeless, so this
                ' handler returns while the window stays open.
                a摄像头识别.TopMost = True
                If (boolarl) Then
                    a摄像头识别.Show()
                End If

            Catch ex As Exception
                程序日志(ex)
            End Try

        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Runs after any cell edit, but only columns 7 and 8 write to the database, keyed by the row's
    ''' Column1id value.
    ''' </summary>
    Private Sub SaveRemarkFromGrid(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Try
            ' CInt throws on a blank or non-numeric id, so the error reaches 程序日志 before any
            ' UPDATE runs.
            Dim id_index As Integer = CInt(DataGridView1.CurrentRow.Cells("Column1id").Value.ToString)
            ' Columns 7 and 8 are matched by index, so reordering grid columns changes which field
            ' is written. A Nothing cell value throws on ToString and goes to 程序日志.
            If e.ColumnIndex = 7 Then

                Dim qtbeizhu_string As String = DataGridView1.CurrentRow.Cells("Column1扫描备注").Value.ToString.Replace("'", "''")
                ' Doubled quotes keep apostrophes inside the literal. The id is an Integer, so it
                ' is appended without quotes.
                DatabaseHelper.ExecuteCommand("UPDATE [danhao] SET beizhu2='" & qtbeizhu_string & "'  where id=" & id_index)
            End If
            If e.ColumnIndex = 8 Then

                Dim qtbeizhu_string As String = DataGridView1.CurrentRow.Cells("Column1备注").Value.ToString.Replace("'", "''")
                DatabaseHelper.ExecuteCommand("UPDATE [danhao] SET  remark='" & qtbeizhu_string & "' where id=" & id_index)
            End If
        Catch ex As Exception
            程序日志(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Cancelling NewWindow stops the embedded browser from opening its own window. The address
    ''' comes from the control's StatusText at that moment and is passed to 打开浏览器.
    ''' </summary>
    Private Sub WebBrowser1ad1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1ad1.NewWindow
        Try
            e.Cancel = True
            Dim abc_str = WebBrowser1ad1.StatusText
            打开浏览器(abc_str)
        Catch

        End Try
    End Sub

    Private Sub ToolStripStatusLabel1欢迎联系我们_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1欢迎联系我们.Click
        Try
            打开浏览器(QQname)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the status-strip label and the button.
    ''' </summary>
    Private Sub Button1下载手机端_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1手机端下载.Click, Button1下载手机端.Click
        Try
            ' A bundled installer is copied to a place the user picks. Without it, shoujiduan is
            ' opened in the browser instead.
            If My.Computer.FileSystem.FileExists(AppPath & "\安卓电脑条码扫描器（手机端）.apk") = True Then

                Dim curPath As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                Dim fileDia As New SaveFileDialog
                fileDia.InitialDirectory = curPath
                ' The filter lists only .apk files; the text before the bar is only its display
                ' caption.
                fileDia.Filter = "Execl files (*.apk)|*.apk"  '设置弹出后贴切的文件类型
                fileDia.FileName = "安卓电脑条码扫描器（手机端）.apk" '初始化第一个文件名.
                fileDia.Title = "安卓电脑条码扫描器（手机端）" '标题..
                If fileDia.ShowDialog = DialogResult.OK Then '返回的结果为ok保存文件
                    ' CopyFile with two arguments does not overwrite. Picking an existing file
                    ' name therefore throws, and the error goes to 程序日志 instead of the success
                    ' message.
                    My.Computer.FileSystem.CopyFile(AppPath & "\安卓电脑条码扫描器（手机端）.apk", fileDia.FileName)
                    MsgBox("下载成功!")
                End If

            Else
                打开浏览器(shoujiduan)
            End If
        Catch ex As Exception
            程序日志(ex)
        End Try

    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so the form waits here until the registration dialog closes.
    ''' </summary>
    Private Sub ToolStripStatusLabel1程序注册_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1程序注册.Click
        Try
            Dim 程序注册_ As New 输入注册
            程序注册_.ShowDialog()
        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1使用教程_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1使用教程.Click
        Try
            打开浏览器(shiyongjiaocheng)
        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The barcode hook is stopped only when scanner input is enabled. The tray icon is hidden and
    ''' disposed so it does not stay in the notification area, then the current process is killed,
    ''' which ends the program at once.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Try
                If CheckBox1接收扫描枪数据.Checked Then
                    _barCodeHook.Stop()
                End If
            Catch

            End Try
            TrayIcon.Visible = False
            TrayIcon.Dispose()
            System.Diagnostics.Process.GetCurrentProcess.Kill()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' While this option is checked, the 统计盘点 panel is disabled so its settings cannot be changed.
    ''' </summary>
    Private Sub CheckBox1过虑重启记录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1过虑重启记录.Click
        Try
            SetIni("config", "guolvzhongqijilu", CheckBox1过虑重启记录.Checked, ConfigPath)
            If CheckBox1过虑重启记录.Checked Then
                Panel统计盘点.Enabled = False
            Else
                Panel统计盘点.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckBox1输出到光标后面加回车_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1输出到光标后面加回车.Click
        Try
            SetIni("config", "huiche", CheckBox1输出到光标后面加回车.Checked, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each row header after the row paints, so row index 0 shows 1.
    ''' The number sits 5 pixels below the top of the row.
    ''' </summary>
    Private Sub DrawRowNumber(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Try
            If e.RowIndex >= DataGridView1.FirstDisplayedScrollingRowIndex Then
                ' Using disposes the brush after each row, because this handler runs for every
                ' painted row.
                Using b As New SolidBrush(DataGridView1.RowHeadersDefaultCellStyle.ForeColor)
                    Dim rowIdx As Integer = 0 '这里的0可以改成自己定义的值 
                    rowIdx = e.RowIndex + 1
                    Dim strRowNumber As String = rowIdx.ToString

                    e.Graphics.DrawString(strRowNumber, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X, e.RowBounds.Location.Y + 5)
                End Using
            End If
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Writes the grid as tab-separated text. 文件类型 picks the dialog filter (1 = .xls, 2 = .txt),
    ''' and 导出模式 picks the content (2 = only the 单号 column, 0 or 1 = every column). The .xls file
    ''' is plain tab-separated text, not a workbook. Other combinations leave the dialog without a
    ''' filter.
    ''' </summary>
    Private Sub ExportGridToFile(ByVal dgv As System.Windows.Forms.DataGridView, ByVal 文件类型 As Integer, ByVal 导出模式 As Integer)

        Try
            ' The export threads reach this method through Invoke, so the dialog and grid access
            ' run on the UI thread that owns them.
            Dim saveFileDialog As New SaveFileDialog

            ' The wrappers below pass (1,0), (2,1) and (2,2), and each of these matches one of the
            ' two filter blocks.
            If 文件类型 = 1 AndAlso (导出模式 = 0 Or 导出模式 = 2) Then
                saveFileDialog.Filter = "Execl files (*.xls)|*.xls" '设置弹出后贴切的文件类型
                saveFileDialog.Title = "保存为Excel文件"
            End If


            If 文件类型 = 2 AndAlso (导出模式 = 1 Or 导出模式 = 2) Then
                saveFileDialog.Filter = "TXT files (*.txt)|*.txt" '设置弹出后贴切的文件类型
                saveFileDialog.Title = "保存为TXT文件"
            End If

            saveFileDialog.FilterIndex = 0
            saveFileDialog.RestoreDirectory = True
            ' CreatePrompt asks the user before a file that does not yet exist is created.
            saveFileDialog.CreatePrompt = True

            Dim filePath As String = ""

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' OpenFile opens the chosen path for writing, creating the file or truncating an
                ' existing one.
                Dim stream As Stream = saveFileDialog.OpenFile()
                filePath = saveFileDialog.FileName
                ' Encoding 0 is the system default code page, so Chinese headers and values are
                ' written in the local ANSI code page.
                Dim streamWriter As New StreamWriter(stream, System.Text.Encoding.GetEncoding(0))
                Dim str As String = ""
                Try

                    ' The header line is either the 单号 column's header alone or every header
                    ' joined by tabs.
                    If 导出模式 = 2 Then
                        str = dgv.Columns("Column1单号").HeaderText.ToString
                    Else
                        Dim j As Integer = 0
                        For j = 0 To dgv.ColumnCount - 1
                            If j > 0 Then
                                str = str & vbTab
                            End If
                            str &= dgv.Columns(j).HeaderText.ToString
                        Next
                    End If
                    streamWriter.WriteLine(str)

                    Dim context As New ExportContext
                    context.Owner = Me
                    ' If the grid shows a new-row placeholder it is counted here too, and its
                    ' cells export as empty fields.
                    Dim lastRow As Integer = dgv.Rows.Count - 1
                    context.Progress = 0
                    ' context.Progress serves as the row index and is updated before each
                    ' UpdateProgress call, so that call sees the row just written.
                    While context.Progress <= lastRow
                        Dim strr As String = ""
                        If 导出模式 = 2 Then
                            If dgv.Rows(context.Progress).Cells("Column1单号").Value Is Nothing Then
                                strr = strr & ""
                            Else
                                strr = dgv.Rows(context.Progress).Cells("Column1单号").Value.ToString.Trim
                            End If
                        Else
                            For l As Integer = 0 To dgv.Columns.Count - 1
                                If l > 0 Then
                                    strr = strr & vbTab
                                End If
                                ' Nothing cells become empty fields, keeping the same tab count on
                                ' every line. Three columns with a blank middle give a, tab, tab,
                                ' c.
                                If dgv.Rows(context.Progress).Cells(l).Value Is Nothing Then
                                    strr = strr & ""
                                Else
                                    strr = strr & dgv.Rows(context.Progress).Cells(l).Value.ToString.Trim
                                End If
                            Next
                        End If
                        streamWriter.WriteLine(strr)
                        Try
                            ' This code already runs on the UI thread, so Invoke calls
                            ' UpdateProgress directly. Its failures are ignored so they cannot
                            ' stop the export.
                            Me.Invoke(New MethodInvoker(AddressOf context.UpdateProgress))
                        Catch

                        End Try
                        context.Progress = context.Progress + 1
                    End While

                    ' The writer and stream are closed here and again in Finally. Closing them a
                    ' second time is allowed, so the Finally also covers the error path.
                    streamWriter.Close()
                    stream.Close()
                    If MsgBox("导出成功，是否打开导出文件？", MsgBoxStyle.YesNo, "导出成功") = MsgBoxResult.Yes Then

                        ' Passing a file path to Process.Start opens it with the program
                        ' associated with its extension.
                        Process.Start(filePath)
                    End If
                Catch ex As Exception
                    程序日志(ex)
                Finally
                    streamWriter.Close()
                    stream.Close()

                End Try
            End If
        Catch ex As Exception
            程序日志(ex)

        End Try

        ' Runs after success, cancel or a logged error, so the bar shown by the menu handler is
        ' hidden in each case.
        ProgressBar1进度条.Visible = False
    End Sub


    Private Sub ExportExcelFile()
        ExportGridToFile(DataGridView1, 1, 0)
    End Sub

    Private Sub ExportTextFile()
        ExportGridToFile(DataGridView1, 2, 1)
    End Sub

    Private Sub ExportCodeTextFile()
        ExportGridToFile(DataGridView1, 2, 2)
    End Sub

    ''' <summary>
    ''' Thread entry point: the worker only marshals the export to the UI thread with Invoke and
    ''' waits until it returns. An Invoke failure, such as one while the form is closing, is
    ''' ignored.
    ''' </summary>
    Public Sub 导出线程()

        Try
            Me.Invoke(New MethodInvoker(AddressOf Me.ExportExcelFile))
        Catch

        End Try
    End Sub


    Public Sub 导出线程1()

        Try
            Me.Invoke(New MethodInvoker(AddressOf Me.ExportTextFile))
        Catch

        End Try
    End Sub


    Public Sub 导出线程2()

        Try
            Me.Invoke(New MethodInvoker(AddressOf Me.ExportCodeTextFile))
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' The bar is shown and sized on the UI thread before the thread starts. Maximum is the last
    ''' row index, which is the highest value context.Progress reaches.
    ''' </summary>
    Private Sub 导出到Excel文件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出到Excel文件ToolStripMenuItem.Click
        Try
            ProgressBar1进度条.Visible = True

            ' With an empty grid this is -1, which ProgressBar.Maximum rejects. The exception goes
            ' to 程序日志 and no export thread starts.
            Me.ProgressBar1进度条.Maximum = DataGridView1.RowCount - 1
            ProgressBar1进度条.Value = 0
            ' The thread does nothing but Invoke back, so the save dialog appears only after this
            ' handler returns and the message loop runs again.
            Dim aThread As New Thread(New ThreadStart(AddressOf 导出线程))

            aThread.Start()
        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub


    Private Sub 导出到TXT文本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出到TXT文本ToolStripMenuItem.Click
        Try
            ProgressBar1进度条.Visible = True

            Me.ProgressBar1进度条.Maximum = DataGridView1.RowCount - 1
            ProgressBar1进度条.Value = 0
            Dim aThread As New Thread(New ThreadStart(AddressOf 导出线程1))

            aThread.Start()

        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    Private Sub 单号导出到TXT文本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 单号导出到TXT文本ToolStripMenuItem.Click
        Try
            ' The inner Try logs failures such as an empty grid, and the outer empty Catch ignores
            ' anything the logging itself throws.
            Try
                ProgressBar1进度条.Visible = True
                Me.ProgressBar1进度条.Maximum = DataGridView1.RowCount - 1
                ProgressBar1进度条.Value = 0

                Dim aThread As New Thread(New ThreadStart(AddressOf 导出线程2))
                aThread.Start()

            Catch ex As Exception
                程序日志(ex)
            End Try
        Catch

        End Try
    End Sub

    Private Sub CheckBox1直接打开二维码网址_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1直接打开二维码网址.Click
        Try
            SetIni("config", "erweimawangzhi", CheckBox1直接打开二维码网址.Checked, ConfigPath)


        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox1本次扫描结果安卓_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1本次扫描结果安卓.KeyPress
        Try


        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    Private Sub CheckBox1粘贴方式_Click(sender As Object, e As EventArgs) Handles CheckBox1粘贴方式.Click
        Try
            SetIni("config", "CopyOR", CheckBox1粘贴方式.Checked, ConfigPath)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' These combo boxes store SelectedIndex, not text, so reordering their items changes what a
    ''' saved number means.
    ''' </summary>
    Private Sub ComboBox1叮咚_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1叮咚.SelectionChangeCommitted
        Try
            SetIni("config", "dingdong", ComboBox1叮咚.SelectedIndex, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1判断_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1判断.SelectionChangeCommitted
        Try
            SetIni("config", "panduan", ComboBox1判断.SelectedIndex, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1判断_TextChanged(sender As Object, e As EventArgs) Handles TextBox1判断.TextChanged
        Try
            ' TextChanged fires on every keystroke, so each typed character rewrites the INI
            ' value.
            SetIni("config", "panduanstr", TextBox1判断.Text, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1出入库_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox1出入库.SelectionChangeCommitted
        Try
            SetIni("config", "pandianfangshi", ComboBox1出入库.SelectedIndex, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox扫描枪数据接收方式_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox扫描枪数据接收方式.SelectionChangeCommitted
        Try
            SetIni("config", "SaoMiaoQiangFangShi", ComboBox扫描枪数据接收方式.SelectedIndex, ConfigPath)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1测试_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1测试.LinkClicked
        Try
            ' Starts the Android service first when IsWorking is False, so the test dialog has
            ' something to connect to.
            If IsWorking = False Then
                Button1安卓开始工作_Click(Button1安卓开始工作, Nothing)
            End If
            Dim tset As New Form2_测试
            ' Removes a colon-and-port suffix from the IP box, so host:8080 with a port box of
            ' 8080 gives host.
            tset.IP = TextBox1本机局域网IP.Text.Trim.Replace(":" & TextBox1本机开放端口.Text.Trim, "")
            tset.端口 = TextBox1本机开放端口.Text.Trim
            tset.ShowDialog()
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Saves the flag, then shows the scanner panel and applies the receive mode saved in the INI.
    ''' With no saved mode it selects index 0 and saves it.
    ''' </summary>
    Private Sub CheckBox1接收扫描枪数据_Click(sender As Object, e As EventArgs) Handles CheckBox1接收扫描枪数据.Click
        Try
            SetIni("config", "SaoMiaoQiangIO", CheckBox1接收扫描枪数据.Checked, ConfigPath)
            If CheckBox1接收扫描枪数据.Checked Then
                Panel接收扫描枪数据.Visible = True
                Dim fangShi_string As String = GetIni("config", "SaoMiaoQiangFangShi", "", ConfigPath).ToString
                If fangShi_string <> "" Then
                    ' CInt throws on a non-numeric saved value. The empty Catch then leaves the
                    ' panel visible with the flag already saved.
                    ComboBox扫描枪数据接收方式.SelectedIndex = CInt(GetIni("config", "SaoMiaoQiangFangShi", "", ConfigPath).ToString)
                    If ComboBox扫描枪数据接收方式.Text = "端口直接接收方式" Then
                        TextBox扫描枪数据.Enabled = False


                        ' The hook starts here, but the message still tells the user to reopen the
                        ' program before the setting takes effect.
                        _barCodeHook.Start()
                        MsgBox("设置成功，需要重新打开一次软件设置才生效。")
                    Else
                        TextBox扫描枪数据.Enabled = True
                        _barCodeHook.Stop()

                    End If
                Else
                    TextBox扫描枪数据.Enabled = True
                    ComboBox扫描枪数据接收方式.SelectedIndex = 0
                    SetIni("config", "SaoMiaoQiangFangShi", ComboBox扫描枪数据接收方式.SelectedIndex, ConfigPath)

                End If

            Else
                ' Unchecking hides the panel and stops the hook whatever the receive mode.
                Panel接收扫描枪数据.Visible = False
                _barCodeHook.Stop()
            End If
        Catch

        End Try
    End Sub
End Class
