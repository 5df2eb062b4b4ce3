Imports System.Runtime.InteropServices

Public Class 摄像头识别
    ''' <summary>
    ''' Shared by RunZbarScanner, which starts it and reads its output, and by the FormClosing
    ''' handler, which closes it.
    ''' </summary>
    Dim scanProcess As New Process '创建外部进程

#Region "Win32 API接口"

    Const WM_CLOSE As Int32 = &H10
    <DllImport("user32.dll", EntryPoint:="SetParent", CharSet:=CharSet.Auto)> Public Shared Function SetParent(ByVal hChild As IntPtr, ByVal hParent As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll ", EntryPoint:="ShowWindow")> Public Shared Function ShowWindow(ByVal hwnd As IntPtr, ByVal nCmdShow As Int32) As Int32
    End Function

    ''' <summary>
    ''' This overload passes strings as wParam and lParam, so the window-title call can send a text
    ''' message; the IntPtr/Integer overload below carries numeric system commands and WM_CLOSE.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> Public Shared Function SendMessage(ByVal hwnd As Int32, ByVal wMsg As Int32, ByVal wParam As String, ByVal lParam As String) As Int32
    End Function

    <DllImport("user32.dll", EntryPoint:="FindWindow")> Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <DllImport("kernel32.dll", EntryPoint:="Beep")> _
    Private Shared Function Beep(ByVal frequency As Integer, ByVal duration As Integer) As Integer
    End Function

    ''' <summary>
    ''' Tone frequencies in hertz for the kernel32 Beep call; only Do is played, as the sound cue
    ''' for a scan.
    ''' </summary>
    Public Enum Music As Integer
        [Do] = 523
        Re = 587
        Mi = 659
        Fa = 698
        So = 784
        La = 880
        Ti = 988
        Do2 = 1046
    End Enum
#End Region


    '摄像头

#Region "摄像头"
    ''' <summary>
    ''' Filled by the camera-window poll once the ZBar window appears, and reused on close to send
    ''' WM_CLOSE to that window.
    ''' </summary>
    Dim zbarWindow As IntPtr '这里用一个 IntPtr 来保存捕获到的摄像头窗口

    Private video As New cVideo
    ''' <summary>
    ''' Turns True once the ZBar window has been embedded, after which the three-second check no
    ''' longer restarts the scanner.
    ''' </summary>
    Dim windowEmbedded As Boolean = False
    ''' <summary>
    ''' Seconds shown on the countdown label, lowered once per Timer2 tick until it reaches 0.
    ''' </summary>
    Dim countdown As Integer = 20
#End Region


#Region "开始扫描,读取结果"


    ''' <summary>
    ''' Runs on the background thread from 启动扫描线程, so any result must be marshalled back to the form
    ''' before it touches controls.
    ''' </summary>
    Public Sub RunZbarScanner()

        Try
            scanProcess.StartInfo.FileName = "cmd.exe"
            scanProcess.StartInfo.UseShellExecute = False
            scanProcess.StartInfo.CreateNoWindow = True
            scanProcess.StartInfo.RedirectStandardOutput = True
            scanProcess.StartInfo.RedirectStandardInput = True
            scanProcess.Start()
            ' cmd runs the scanner, then the queued exit closes cmd once the scanner ends, which
            ' lets standard output reach end-of-stream and the read loop finish.
            scanProcess.StandardInput.WriteLine("zbarcam\zbarcam.dat  --prescale=640x480")
            scanProcess.StandardInput.AutoFlush = True
            scanProcess.StandardInput.WriteLine("exit")


            With scanProcess
                Dim op As IO.StreamReader = .StandardOutput
                ' The first output line is read and dropped before the loop.
                Dim outputLine As String = op.ReadLine
                Dim scanResult As String = ""
                Do
                    ' Checking end-of-stream before each read keeps ReadLine from returning
                    ' Nothing, which would fail on Trim.
                    If op.EndOfStream Then Exit Do
                    outputLine = op.ReadLine
                    scanResult = ""
                    ' Skips blank lines and lines that echo cmd's own banner, the typed command or
                    ' the exit command.
                    If outputLine.Trim <> "" AndAlso Not outputLine.Contains("zbarcam.dat") AndAlso Not outputLine.Contains("Microsoft") AndAlso Not outputLine.Contains(">exit") Then
                        If outputLine.Contains("QR-Code:") Then
                            scanResult = outputLine.Replace("QR-Code:", "")
                        ElseIf outputLine.Contains(":") Then
                            Dim parts() As String = outputLine.Split(":")
                            ' Everything after the first colon is kept, even if the data holds
                            ' more colons. For example, "EAN-13:6901234567892" gives parts(0) =
                            ' "EAN-13", length 6, so the substring starts at 7 and yields
                            ' "6901234567892".
                            scanResult = outputLine.Substring(parts(0).Length + 1)
                        End If
                    End If
                    If scanResult <> "" Then
                        Try
                            System.Media.SystemSounds.Beep.Play()
                        Catch
                        End Try
                        ' Invoke runs the handler on the UI thread and blocks this reader until it
                        ' returns, so results are handled one at a time and in scan order.
                        Me.Invoke(New ScanResultHandler(AddressOf 处理扫描结果), scanResult.Trim)
                    End If

                Loop
            End With
            scanProcess.WaitForExit()
        Catch ex As Exception
            AppUtilities.程序日志(ex.Message.ToString & vbNewLine & ex.StackTrace.ToString)

        End Try
    End Sub


    Private Delegate Sub ScanResultHandler(ByVal 单号 As String)
    ''' <summary>
    ''' Takes one trimmed scan result and fans it out: an optional sound and balloon, the camera
    ''' result box, optional keystrokes, the status bar, the danhao table and an optional opening of
    ''' a web address or path.
    ''' </summary>
    Private Sub 处理扫描结果(ByVal 条码 As String)

        Try

            ' The kernel32 Beep call plays 523 Hz for 300 ms and holds the UI thread until it
            ' ends.
            If Form1.CheckBox1音声提示.Checked Then Beep(Music.[Do], 300)

            If Form1.CheckBox1气泡提示.Checked Then
                Form1.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                Form1.TrayIcon.BalloonTipTitle = "安卓电脑条码扫描器"
                Form1.TrayIcon.BalloonTipText = "获取单号:" & 条码

                Form1.TrayIcon.ShowBalloonTip(700)
                ' Sleeping for the balloon's 700 ms and then toggling the tray icon off and on
                ' clears the balloon before the next result.
                System.Threading.Thread.Sleep(700)
                Form1.TrayIcon.Visible = False
                Form1.TrayIcon.Visible = True
            End If
            Dim caozuo As Boolean = True
            If AppUtilities.RegistrationCode = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("RR631219")) Then
                If AppUtilities.MachineCode = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("RR631219")) Then
                    caozuo = True
                Else
                    caozuo = True
                End If
            End If

            Form1.TextBox1本次扫描结果摄像头.Text = 条码

            If Form1.CheckBox1输出结果.Checked AndAlso caozuo Then
                ' SendWait types the code into whatever window has focus, as if from a keyboard
                ' scanner.
                SendKeys.SendWait(条码)
            End If

            Form1.ToolStripStatusLabel1状态.Text = "状态：" & 条码

            ' Doubling single quotes keeps the value inside the quoted SQL literal. For example,
            ' O'Neil becomes O''Neil.
            Dim 安全条码 As String = 条码.Replace("'", "''")
            Dim dt As DataTable = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] where danhao='" & 安全条码 & "'")

            ' A number already in the table is left alone, so repeated scans of the same code add
            ' only one row.
            If dt.Rows.Count > 0 Then

            Else
                If caozuo Then
                    DatabaseHelper.ExecuteInsertAndGetId("INSERT INTO [danhao] (danhao) VALUES ('" & 安全条码 & "')")
                End If
            End If
            ' The pattern matches an optional http or https prefix, then word characters followed
            ' by at least one dot, then the rest of the text.
            Dim r As New System.Text.RegularExpressions.Regex("((http|https):(\/\/|\\\\)){0,}((\w)+[.]{1,}([\~]*))(.*[\x00-\xff])")
            If caozuo AndAlso r.IsMatch(条码) AndAlso Form1.CheckBox1直接打开二维码网址.Checked Then
                Dim 网址文本 As String = r.Match(条码).ToString
                Dim 网址 As Uri = Nothing
                If Not Uri.TryCreate(网址文本, UriKind.Absolute, 网址) OrElse (网址.Scheme <> Uri.UriSchemeHttp AndAlso 网址.Scheme <> Uri.UriSchemeHttps) Then
                    Uri.TryCreate("http://" & 网址文本, UriKind.Absolute, 网址)
                End If
                ' Only http and https addresses are opened, even after the retry.
                If 网址 IsNot Nothing AndAlso (网址.Scheme = Uri.UriSchemeHttp OrElse 网址.Scheme = Uri.UriSchemeHttps) Then
                    Process.Start(网址.AbsoluteUri)
                End If
            ElseIf System.IO.Path.IsPathRooted(条码) AndAlso Form1.CheckBox1直接打开二维码网址.Checked Then
                If My.Computer.FileSystem.DirectoryExists(条码) Then
                    Process.Start(条码)
                End If
                If My.Computer.FileSystem.FileExists(条码) Then
                    ' A file is shown in its folder, not run: a printed code must not start a program.
                    Process.Start("explorer.exe", "/select,""" & 条码 & """")
                End If
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try

    End Sub
#End Region

    '摄像头
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Try
            ' Every three seconds until the window is embedded, a new scanner thread is started if
            ' no process with either name is found.
            If windowEmbedded = False Then
                Dim scannerRunning As Boolean = False
                Try
                    Dim processes As Process() = Process.GetProcesses
                    For Each proc As Process In processes

                        Try
                            If proc.ProcessName = "zbarcam.dat" Or proc.ProcessName = "cmd.exe" Then scannerRunning = True
                        Catch
                        End Try

                    Next
                Catch
                End Try
                If scannerRunning = False Then
                    '没有进程启动
                    启动扫描线程()

                End If
            End If
        Catch
        End Try

    End Sub

    Private Sub 摄像头识别_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The scanner starts at once. The 500 ms poll embeds its window when it appears, and the 3
        ' s timer restarts the scanner.
        Try
            启动扫描线程()

            Timer1监控摄像头.Enabled = True
            Timer1监控摄像头.Interval = 500


            Timer1.Enabled = True
            Timer1.Interval = 3000

            Timer2.Enabled = True
            Timer2.Interval = 1000
            ' Shows the 20-second countdown that Timer2 then lowers.
            Label1倒时计.Text = countdown
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Public Sub 启动扫描线程()
        Dim thread As New System.Threading.Thread(AddressOf RunZbarScanner)
        thread.IsBackground = True
        thread.Start()

    End Sub
    Private Sub Timer1监控摄像头_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1监控摄像头.Tick

        Try
            ' The scanner window is found by its class name and title.
            zbarWindow = FindWindow("_ZBar Class", "ZBar")
            If zbarWindow <> IntPtr.Zero Then
                windowEmbedded = True
                ' Stopping both timers keeps the window from being re-embedded and the scanner
                ' from being restarted.
                Timer1.Enabled = False
                Timer1监控摄像头.Enabled = False
                Try
                    ' WM_SYSCOMMAND with SC_MINIMIZE is sent before the window is moved into the
                    ' panel.
                    SendMessage(zbarWindow, &H112, &HF020, 0)
                    SetParent(zbarWindow, Panel1框.Handle)
                    ' A show command of 3 is SW_MAXIMIZE, so the window fills Panel1框, which now
                    ' owns it.
                    ShowWindow(zbarWindow, 3)
                    ' Message 12 is WM_SETTEXT, which sets the embedded window's caption.
                    SendMessage(CType(zbarWindow, Int32), 12, "", "安卓电脑条码扫描器")
                    PictureBox1.Visible = False
                    Panel1框.Enabled = False
                    PictureBox1闪灯.Visible = False
                Catch ex As Exception
                    AppUtilities.程序日志(ex)
                End Try
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shutdown escalates step by step: the process object is closed, the ZBar window and then each
    ''' matching process's main window get WM_CLOSE, and any matching process still running is
    ''' killed. The list is then reloaded.
    ''' </summary>
    Private Sub 摄像头识别_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            Form1.PictureBox1闪灯.Visible = False
            Try
                scanProcess.Close()
            Catch ex As Exception
                AppUtilities.程序日志(ex)
            End Try

            Try
                SendMessage(zbarWindow, WM_CLOSE, 0, 0)
            Catch ex As Exception
                AppUtilities.程序日志(ex)
            End Try

            Try
                Dim processes As Process() = Process.GetProcesses
                For Each proc As Process In processes
                    Try
                        ' Each process is wrapped in its own Try, so one that has exited or denies
                        ' access does not stop the rest of the loop.
                        If proc.ProcessName = "zbarcam.dat" Or proc.ProcessName = "cmd.exe" Then SendMessage(proc.MainWindowHandle, WM_CLOSE, 0, 0)
                    Catch
                    End Try
                Next
            Catch
            End Try

            Try
                Dim processes As Process() = Process.GetProcesses
                For Each proc As Process In processes
                    Try
                        If proc.ProcessName = "zbarcam.dat" Or proc.ProcessName = "cmd.exe" Then
                            proc.Kill()
                        End If
                    Catch
                    End Try
                Next
            Catch
            End Try
            ' An empty filter reloads every stored number into the main form's grid.
            Call 读取数据("")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try


    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Try
            ' The value stops at 0 and the timer then turns itself off.
            If countdown > 0 Then
                countdown -= 1
            Else
                Timer2.Enabled = False
                countdown = 0
            End If
            Label1倒时计.Text = countdown
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' sqlstr is appended after "where 1=1", so a caller passes extra "AND …" clauses or an empty
    ''' string; rows come back newest id first.
    ''' </summary>
    Sub 读取数据(ByVal sqlstr As String)
        Try
            Try
                ' The grid is detached before the query so that a failed load leaves it empty.
                Form1.DataGridView1.DataSource = Nothing
            Catch
            End Try
            Dim dt As DataTable = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] where 1=1 " & sqlstr & " ORDER BY id DESC ")
            ' Columns are mapped to their fields before the table is bound, so each shows its own
            ' database field.
            Form1.DefaultTextColumn.DataPropertyName = "id"
            Form1.Column1单号.DataPropertyName = "danhao"
            Form1.Column1时间.DataPropertyName = "time"
            Form1.Column1备注.DataPropertyName = "remark"
            Form1.DataGridView1.DataSource = dt
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

End Class
