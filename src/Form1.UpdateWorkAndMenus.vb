Imports System.Net.Sockets

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 更新
    ''' </summary>
    Public Sub 更新()
        ' Work runs in this order: get a base address from a web page, fetch a reply for this
        ' machine, read the reply's fields, then compare versions. If the page can't be reached
        ' three times, cached fields from the encrypted file at SnFilePath are used instead. The
        ' Exit Sub paths at 56 and 156 skip the reset of ReceivedCode at 187. All other finishes,
        ' and any exception caught at 185, reach it.
        Try
            LastBarcode = AppUtilities.JieMi("SqonxvH1TbD9ZMZnG5ceSIRuAwx+ii61", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            Do
                Try
                    LastBarcode = AppUtilities.Jiexi("服务器ip:", "liuming", AppUtilities.GetHttpText(AppUtilities.JieMi("yi8Gi0snLbrk8WBrN9Yyxd4+T57t3p5B", AppUtilities.GetMiyao("YOUR_STRING_KEY"))))
                    ReceivedCode = AppUtilities.GetHttpText(LastBarcode & AppUtilities.JieMi("DH5tjJGKlIqRWtE2eGW7+dWDX2uKNYG3CJwWYe4wApNEo3zOCvR12aDO2tP3T/BgIJWKc9rvGrw=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) & AppUtilities.MachineCode)
                    Exit Do
                Catch
                    AppUtilities.gengxinzhuangtai = AppUtilities.JieMi("7QwSI1IH+Xo=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                    ScanCount = ScanCount + 1
                    ' Retries the whole Try until ScanCount reaches 3. ScanCount is a field that
                    ' is never reset here, so failures from earlier calls count toward the limit.
                    If ScanCount < 3 Then Continue Do
                    Dim pathxbt As String
                    ' Builds a first cache record only when none exists yet. It is the literal
                    ' "yes", the machine code, and today plus 15 days in yyyy-MM-dd, joined by
                    ' underscores and followed by a decrypted suffix.
                    If Not My.Computer.FileSystem.FileExists(SnFilePath) Then
                        pathxbt = "yes_" & AppUtilities.MachineCode & "_" & DateTime.Now.AddDays(15).ToString("yyyy-MM-dd") & AppUtilities.JieMi("pULTn8Qjzi/gGhaAkpo7msyI09/wOFIH", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                        Dim path1 As String = AppUtilities.JiaMi(pathxbt, AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                        If Not path1.Contains(AppUtilities.JieMi("z1A5z9pBC0osLBI+C1sh+Q==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))) Then My.Computer.FileSystem.WriteAllText(SnFilePath, path1, False)
                    End If
                    If My.Computer.FileSystem.FileExists(SnFilePath) Then
                        Dim pathr As String = My.Computer.FileSystem.ReadAllText(SnFilePath)
                        If pathr <> "" Then
                            pathr = AppUtilities.JieMi(pathr, AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                        End If
                        If pathr.Contains(AppUtilities.JieMi("z1A5z9pBC0osLBI+C1sh+Q==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))) Then
                            Dim paths() As String = pathr.Split("_"c)
                            If paths(0).ToString.Trim = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                                If paths(1).ToString.Trim <> AppUtilities.MachineCode OrElse paths(2).ToString.Trim = "" Then
                                    Exit Do
                                End If
                                Dim regyesno As String = paths(2).ToString
                                Dim dt1 As DateTime = Now()
                                Dim dt2 As DateTime = Convert.ToDateTime(regyesno)
                                Dim dt3 As DateTime = Convert.ToDateTime(dt1)
                                ' ts.Days truncates toward zero. Take a stored date at midnight
                                ' ten days ahead and a current time of 15:00: the gap is 9 days 9
                                ' hours, so sydaynum becomes 9.
                                Dim ts As TimeSpan = dt2 - dt3
                                AppUtilities.chengxuqidonguser = paths(0).ToString.Trim
                                AppUtilities.sydaynum = ts.Days
                                ' Only 2 or more whole days left sets wenbenyesno. Anything less
                                ' appends the decrypted suffix to the title instead.
                                If CDbl(AppUtilities.sydaynum) > 1 Then
                                    AppUtilities.wenbenyesno = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                                Else
                                    Me.Text = Me.Text & " " & AppUtilities.JieMi("jkasvXv5iz7TKoZ71W0/oQ==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                                End If
                                AppUtilities.bb1 = CBool(paths(3).ToString.Trim)
                                ScanResultFile = paths(4).ToString.Trim
                                GoTo zhucebiaoshiXXsudu1
                            Else
                                AppUtilities.chengxuqidonguser = paths(0).ToString.Trim
                                ' When the first field doesn't match, only chengxuqidonguser is
                                ' set, and the method ends at once.
                                Exit Sub
                            End If
                        Else
                            Exit Do
                        End If
                    End If
                    Exit Do
                End Try
            Loop
            ' Each Exit Do above lands here. If this request throws, the outer Catch logs it, and
            ' none of the fields below are set.
            ReceivedCode = AppUtilities.GetHttpText(LastBarcode & AppUtilities.JieMi("DH5tjJGKlIqRWtE2eGW7+dWDX2uKNYG3CJwWYe4wApNEo3zOCvR12aDO2tP3T/BgIJWKc9rvGrw=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) & AppUtilities.MachineCode)
            If ReceivedCode.Trim = "" Then
                MsgBox(AppUtilities.JieMi("YRY1tRopZgMmWEEURr1pVbZBsBvQkJoSVPFW3qc+kBKsRSh8s3mTi/fXELwwMGaTZxZ+t+eIxZT8jrn90LetFjKRoyP/CgTeIQ/PaQXLk+rWajPWuQDozg==", AppUtilities.GetMiyao("YOUR_STRING_KEY")))
                Me.Close()
                Exit Try
            End If
            ' The current version label is appended to the base address plus a decrypted path, and
            ' the browser control is pointed at the result.
            Dim h As String = LastBarcode & AppUtilities.JieMi("DH5tjJGKlIqRWtE2eGW7+dWDX2uKNYG3CJwWYe4wApNEo3zOCvR12XQfETfcgQw09Hl7GXnPEKA=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) & Label版本.Text
            WebBrowser1tj.Navigate(h)
            If ReceivedCode = "" Then Exit Try
            Dim ha As Integer = 0
            Dim xj As Integer = 0
            While (xj <= 1000)
                ha = ha + xj
                xj = xj + 1
            End While
            ' Or evaluates both sides, so CDbl runs even when the reply lacks the marker. A
            ' non-numeric decrypted text throws and is logged. Me.Close does not return from this
            ' method, so the parsing below still runs.
            If ReceivedCode.Contains(AppUtilities.JieMi("8lkO6CCSpB6steCPDXaHkg==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))) = False Or ha <> CDbl(AppUtilities.JieMi("2qXnRGUarhk=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))) Then Me.Close()
            Dim httpversionnum As String = ""
            ' These four fields end at "_", while most later fields end at "liuming". A value
            ' containing an underscore is therefore cut at its first underscore.
            httpversionnum = AppUtilities.Jiexi("Version:", "_", ReceivedCode)
            Dim httpversionImprint As String = ""
            httpversionImprint = AppUtilities.Jiexi("Imprint:", "_", ReceivedCode)
            Dim httpversionDownload As String = ""
            httpversionDownload = AppUtilities.Jiexi("Version Download:", "_", ReceivedCode)
            Dim httpversionDownloadNum As String = ""
            httpversionDownloadNum = AppUtilities.Jiexi("Downloadurn:", "_", ReceivedCode)
            AppUtilities.banbenguanggao = AppUtilities.Jiexi("gg:", "liuming", ReceivedCode)
            AppUtilities.chengxuqidonguser = AppUtilities.Jiexi("regonoff:", "liuming", ReceivedCode)
            ' CBool of an empty or non-Boolean string throws InvalidCastException. A reply without
            ' this field therefore ends the method through the outer Catch.
            Dim zuidibanben As Boolean = CBool(AppUtilities.Jiexi("zuidibanben:", "liuming", ReceivedCode))
            AppUtilities.wenbenyesno = AppUtilities.Jiexi("regyesno:", "liuming", ReceivedCode)
            AppUtilities.sydaynum = AppUtilities.Jiexi("regdate:", "_", ReceivedCode)
            Dim jiexizhuceban = AppUtilities.Jiexi("ceshibanben:", "liuming", ReceivedCode)
            ' When the field is missing or blank, bb1 keeps whatever value it already had.
            If jiexizhuceban.Trim <> "" Then
                AppUtilities.bb1 = CBool(jiexizhuceban)
            End If
            AppUtilities.shiyongjiaocheng = AppUtilities.Jiexi("使用教程:", "liuming", ReceivedCode)
            ' The tutorial status label is hidden when the reply gives no tutorial text.
            If AppUtilities.shiyongjiaocheng.Trim = "" Then
                ToolStripStatusLabel1使用教程.Visible = False
            End If
            AppUtilities.huanyingdongxiang = AppUtilities.Jiexi("retkan:", "liuming", ReceivedCode)
            AppUtilities.zhucecanshu1 = AppUtilities.Jiexi("qiyezhuceurl:", "liuming", ReceivedCode)
            AppUtilities.zhucecanshu2 = AppUtilities.Jiexi("qiyezhuceheight:", "liuming", ReceivedCode)
            ScanResultFile = AppUtilities.Jiexi("piliangdayin:", "liuming", ReceivedCode)
            AppUtilities.zhucebiaoshi = AppUtilities.Jiexi("zhucebiaoshi:", "liuming", ReceivedCode)
            Dim path As String = AppUtilities.chengxuqidonguser & "_" & AppUtilities.MachineCode & "_" & System.DateTime.Now.AddDays(CDbl(AppUtilities.sydaynum)).ToString("yyyy-MM-dd") & "_" & AppUtilities.bb1 & "_" & ScanResultFile & "_解压成功"
            Dim mypath1 As String = AppUtilities.JiaMi(path, AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            If Not mypath1.Contains(AppUtilities.JieMi("z1A5z9pBC0osLBI+C1sh+Q==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))) Then My.Computer.FileSystem.WriteAllText(SnFilePath, mypath1, False)
            Dim myadurl As String = AppUtilities.Jiexi("myadurl:", "liuming", ReceivedCode)
            ' A non-empty ad address loads the ad browser and shows its panel. An empty one hides
            ' the panel.
            If myadurl <> "" Then
                WebBrowser1ad1.Navigate(myadurl)
                Panel1AD.Visible = True
            Else
                Panel1AD.Visible = False
            End If

            AppUtilities.QQname = AppUtilities.Jiexi("QQ:", "liuming", ReceivedCode)
            AppUtilities.regtitle1 = AppUtilities.Jiexi("regtitle1:", "_", ReceivedCode)
            AppUtilities.regurl1 = AppUtilities.Jiexi("regurl1:", "_", ReceivedCode)
            AppUtilities.regtitle2 = AppUtilities.Jiexi("regtitle2:", "_", ReceivedCode)
            AppUtilities.regurl2 = AppUtilities.Jiexi("regurl2:", "_", ReceivedCode)
            AppUtilities.regtitle3 = AppUtilities.Jiexi("regtitle3:", "_", ReceivedCode)
            AppUtilities.regurl3 = AppUtilities.Jiexi("regurl3:", "_", ReceivedCode)
            AppUtilities.regjc = AppUtilities.Jiexi("regjc:", "_", ReceivedCode)
            AppUtilities.jiaocheng = AppUtilities.Jiexi("jiaocheng:", "liuming", ReceivedCode)
            AppUtilities.Tuisongyesno = AppUtilities.Jiexi("retyesno:", "liuming", ReceivedCode)
            AppUtilities.shoujiduan = AppUtilities.Jiexi("shoujiduan:", "liuming", ReceivedCode)
            AppUtilities.wangpanshengji = AppUtilities.Jiexi("wangpanshengji:", "liuming", ReceivedCode)
zhucebiaoshiXXsudu1:
            Dim zhucebiaoshiXXa As String = ""
            ' Picks one of two decrypted suffixes, depending on whether ScanResultFile equals a
            ' decrypted value.
            If ScanResultFile = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                zhucebiaoshiXXa = AppUtilities.JieMi("qXgEQECLAYh54x5s+ZJJEw==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            Else
                zhucebiaoshiXXa = AppUtilities.JieMi("aPzveM1KH+Zgzf+LeNFsEQ==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            End If
            Dim sydaysnum As String = ""
            ' Up to 365 days shows the count plus a decrypted unit text. A larger count shows a
            ' fixed decrypted text instead. Non-numeric sydaynum throws here.
            If CDbl(AppUtilities.sydaynum) <= 365 Then
                sydaysnum = AppUtilities.sydaynum & AppUtilities.JieMi("oc4zTpQmgBI=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            Else
                sydaysnum = AppUtilities.JieMi("ZaOvbi/MIvE=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
            End If
            ' When the user field matches, either cha2 is set and the ad panel hidden, or the
            ' title is extended when bb1 is False. Otherwise the machine-code status label is
            ' hidden.
            If AppUtilities.chengxuqidonguser = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                If AppUtilities.wenbenyesno = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                    AppUtilities.cha2 = True
                    Panel1AD.Visible = False
                Else
                    If AppUtilities.bb1 = False Then Me.Text = Me.Text & " " & AppUtilities.JieMi("jkasvXv5iz7TKoZ71W0/oQ==", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                End If
                ' And binds tighter than AndAlso, so this reads as (wenbenyesno match And cha2)
                ' AndAlso Not bb1.
                If AppUtilities.wenbenyesno = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) And AppUtilities.cha2 = True AndAlso AppUtilities.bb1 = False Then
                    Me.Text = Me.Text & "  " & sydaysnum & zhucebiaoshiXXa & AppUtilities.JieMi("rjMG7srDT20=", AppUtilities.GetMiyao("YOUR_STRING_KEY"))
                End If
            Else
                ToolStripStatusLabel1硬盘号.Visible = False
            End If
            ' After the fallback path, the version check and update below never run.
            If AppUtilities.gengxinzhuangtai = AppUtilities.JieMi("7QwSI1IH+Xo=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then Exit Sub
            ' This is a plain string comparison. Any difference from the label, including an older
            ' server version, starts the update.
            If httpversionnum <> Label版本.Text Then
                ' When zuidibanben is True the dialog is skipped, and the update starts without
                ' asking.
                If zuidibanben = False Then
                    Dim zhucefrm As New 程序升级
                    zhucefrm.GroupBox1.Text = "升级更新，从V" & Label版本.Text & "版本→升级到V" & httpversionnum & "版本"
                    ' Turns the literal text "vbCrLf" in the server's notes into real line breaks.
                    zhucefrm.TextBox1.Text = httpversionImprint.Replace("vbCrLf", vbCrLf)
                    If AppUtilities.wangpanshengji = "" Then
                        zhucefrm.Button2转到网盘升级.Visible = False
                    End If
                    Dim f As System.Windows.Forms.DialogResult = zhucefrm.ShowDialog()
                    If f = Windows.Forms.DialogResult.OK Then
                    Else
                        ' Any result other than OK ends the process immediately.
                        System.Diagnostics.Process.GetCurrentProcess().Kill()
                        Exit Try
                    End If
                End If
                ' Writes the notes, the download value and the urn value to the "update" section
                ' of update.ini in the app folder. update.exe is then started and this form
                ' closed.
                Dim mypath As String = AppUtilities.AppPath & "\update.ini"
                AppUtilities.SetIni("update", "GG", httpversionImprint, mypath)
                AppUtilities.SetIni("update", "port", httpversionDownload, mypath)
                AppUtilities.SetIni("update", "urn", httpversionDownloadNum, mypath)
                System.Diagnostics.Process.Start(AppUtilities.AppPath & "\update.exe")
                Me.Close()
            Else
                ' When the versions match, a leftover update.ini is removed.
                If System.IO.File.Exists((AppUtilities.AppPath & "\update.ini")) Then
                    System.IO.File.Delete((AppUtilities.AppPath & "\update.ini"))
                End If
            End If

        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
        ReceivedCode = ""
    End Sub
    Private Sub TextBox1本机开放端口_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1本机开放端口.KeyPress
        Try
            ' The range ChrW(65296) to ChrW(65305) is the fullwidth digits ０ to ９. ConvertToAscII
            ' is applied to them so a port typed with a Chinese input method can still be parsed.
            If (e.KeyChar >= ChrW(65296) AndAlso e.KeyChar <= ChrW(65305)) Then
                e.KeyChar = AppUtilities.ConvertToAscII(e.KeyChar)
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
    Private Sub Button1安卓开始工作_Click(sender As System.Object, e As System.EventArgs) Handles Button1安卓开始工作.Click
        Try
            ' The port text is saved to the config file before it is checked, so even an empty
            ' value is stored.
            AppUtilities.SetIni("config", "AutoInquirytimePort", TextBox1本机开放端口.Text, ConfigPath)
            TextBox1本机局域网IP.Text = "http://" & LocalAddress.Trim
            If TextBox1本机开放端口.Text.Trim = "" Then
                MsgBox("请输入一个本机没有使用的端口.")
                Exit Sub
            End If
            ' A non-numeric port makes CInt throw, and the error is logged.
            ListenPort = CInt(TextBox1本机开放端口.Text.Trim)
            ' The button toggles. While working, it stops the listener and its thread, then
            ' disables itself for a 30-second countdown driven by TickTimer.
            If IsWorking = True Then
                Try
                    TextBox1本机开放端口.Enabled = True
                    IsWorking = False
                    Listener.Stop()
                    ' Abort is followed by Join with a 10 ms limit. Every error during shutdown is
                    ' ignored, so the countdown always starts.
                    If ListenThread.IsAlive Then
                        ListenThread.Abort()
                        ListenThread.Join(10)
                    End If
                Catch
                End Try
                Me.Button1安卓开始工作.BackgroundImage = ResourceAssets.Red()
                Button1安卓开始工作.Image = Nothing
                Me.Button1安卓开始工作.Text = "等待30秒再启动"
                Button1安卓开始工作.Enabled = False
                TickTimer.Interval = 1000
                TickTimer.Enabled = True
            Else
                If TextBox1本机开放端口.Text.Trim = "" Then
                    MsgBox("请输入一个本电脑没有使用的端口.")
                    Exit Sub
                End If
                ' A busy port is refused unless it is the same port this form started on before,
                ' held in StartedPort.
                If AppUtilities.TestPort(ListenPort) = True And StartedPort <> TextBox1本机开放端口.Text.Trim Then
                    MsgBox("该端口被其它程序占用了,请更换别的端口号。")
                    Me.TextBox1本机开放端口.Focus()
                    Exit Sub
                End If
                StartedPort = ListenPort
                Dim Ue As Boolean = True
                If AppUtilities.chengxuqidonguser = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                    If AppUtilities.wenbenyesno = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_STRING_KEY")) Then
                        Ue = True
                    Else
                        Ue = True
                    End If
                End If
                If ListenerCreated = False Then
                    Try
                        ' The listener is created only once, tracked by ListenerCreated. If it
                        ' can't start, the error is shown and IsWorking stays False.
                        Listener = New TcpListener(ListenPort)
                        Listener.Start()
                        ListenerCreated = True
                    Catch ex As Exception
                        AppUtilities.ShowErrorMsg(ex)
                        Exit Sub
                    End Try
                End If
                If Ue = False Then Exit Sub
                TextBox1本机开放端口.Enabled = False
                IsWorking = True
                Try
                    ' A background thread doesn't keep the process alive after the form closes.
                    ' Errors, such as a thread that doesn't exist yet, are ignored here.
                    If ListenThread.IsBackground = False Then
                        ListenThread.IsBackground = True
                    End If
                Catch
                End Try
                Try
                    ' A thread that has already run can't be started again. Starting it throws,
                    ' and the Catch builds a fresh background thread on StartListen.
                    If ListenThread.IsAlive = False Then
                        ListenThread.Start()
                    End If
                Catch
                    ListenThread = New System.Threading.Thread(AddressOf StartListen)
                    ListenThread.IsBackground = True
                    ListenThread.Start()
                End Try
                ' Resets the countdown so the next stop waits the full 30 seconds.
                RestartCountdown = 30
                Button1安卓开始工作.Text = "   工作中..."
                Button1安卓开始工作.BackgroundImage = ResourceAssets.Green()
                Button1安卓开始工作.Image = ResourceAssets.Rotate()
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
    Private Sub CountdownTick(ByVal sender As Object, ByVal e As EventArgs) Handles TickTimer.Tick
        Try
            ' Ticks every second. Starting from 30 it counts down to 0 over 30 ticks, and the 31st
            ' tick re-enables the button and stops the timer.
            If RestartCountdown < 1 Then
                Button1安卓开始工作.Enabled = True : Button1安卓开始工作.Text = "开始工作" : TickTimer.Enabled = False : RestartCountdown = 30
            Else
                RestartCountdown = RestartCountdown - 1 : Button1安卓开始工作.Text = "等待" & RestartCountdown & "秒再启动"
            End If
        Catch
        End Try
    End Sub
    Private Sub 复制工号ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 复制工号ToolStripMenuItem.Click
        Try
            ' If there is no current row or the cell is empty, an exception is thrown and logged,
            ' and nothing is copied.
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1工号").Value.ToString
            Clipboard.SetDataObject(单号)
            MsgBox("快递工号复制成功!")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try

    End Sub

    Private Sub 复制编号ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 复制编号ToolStripMenuItem.Click
        Try
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1编号").Value.ToString
            Clipboard.SetDataObject(单号)
            MsgBox("快递编号复制成功!")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try


    End Sub

    Private Sub 复制单号ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 复制单号ToolStripMenuItem.Click
        Try
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1单号").Value.ToString
            Clipboard.SetDataObject(单号)
            MsgBox("快递单号复制成功!")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 复制备注ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 复制备注ToolStripMenuItem.Click
        Try
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1备注").Value.ToString
            Clipboard.SetDataObject(单号)
            MsgBox("备注信息复制成功!")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 搜索该工号ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 搜索该工号ToolStripMenuItem.Click
        Try
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1工号").Value.ToString
            TextBox1搜索单号.Text = 单号
            ' Index 1 selects the search mode for this column. The search handler is then called
            ' directly with Nothing arguments.
            ComboBox1搜索条件.SelectedIndex = 1
            Button1开始搜索_Click(Nothing, Nothing)
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 搜索该编号ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 搜索该编号ToolStripMenuItem.Click
        Try
            Dim 单号 As String = DataGridView1.CurrentRow.Cells("Column1编号").Value.ToString
            TextBox1搜索单号.Text = 单号
            ' Same as the search by the other column, but with search mode index 2.
            ComboBox1搜索条件.SelectedIndex = 2
            Button1开始搜索_Click(Nothing, Nothing)
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 删除选中ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 删除选中ToolStripMenuItem.Click
        Try
            ' The cell text is converted to Integer implicitly. A non-numeric id throws before
            ' anything is deleted.
            Dim id1 As Integer = DataGridView1.CurrentRow.Cells("Column1id").Value.ToString
            DatabaseHelper.ExecuteCommand("DELETE FROM [danhao] where id=" & id1)
            ' The grid row is removed only after the database delete has run without throwing.
            DataGridView1.Rows.RemoveAt(DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 清空全部数据ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 清空全部数据ToolStripMenuItem.Click
        Try
            If MsgBox("是否清空全部数据？将不能恢复。确定吗？", MsgBoxStyle.YesNo, "清空全部数据") = MsgBoxResult.Yes Then
                DatabaseHelper.ExecuteCommand("DELETE FROM [danhao] ")
                ' Unbinding the grid clears what is shown, without a reload.
                DataGridView1.DataSource = Nothing
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 查看条码详细数据ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 查看条码详细数据ToolStripMenuItem.Click
        Try
            Dim fr As New Form2_条码详细数据
            fr.条码 = DataGridView1.CurrentRow.Cells("Column1单号").Value.ToString
            fr.Show()
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 添加备注ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles 添加备注ToolStripMenuItem.Click
        Try
            Dim id1 As Integer = DataGridView1.CurrentRow.Cells("Column1id").Value.ToString
            Dim fr As 修改备注
            Dim beizhu As String = DataGridView1.CurrentRow.Cells("Column1备注").Value.ToString
            fr = New 修改备注
            ' The record id travels to the dialog in the text box's Tag.
            fr.TextBox1.Tag = id1
            fr.TextBox1.Text = beizhu
            fr.ShowDialog()
            ' After the modal dialog closes, its text is copied back into the cell whatever the
            ' dialog result was.
            DataGridView1.CurrentRow.Cells("Column1备注").Value = fr.TextBox1.Text
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try

    End Sub
    Private Sub Form1_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize

        Try
            ' Minimizing hides the form and shows a tray balloon for 700 ms, so the form is
            ' reached only through the tray icon.
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Hide()
                Me.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                Me.TrayIcon.BalloonTipTitle = "恒源安卓电脑条码扫描器"
                Me.TrayIcon.BalloonTipText = "点击这里的图标将显示《恒源安卓电脑条码扫描器》窗口。"
                Me.TrayIcon.ShowBalloonTip(700)
            End If
            Me.Refresh()
        Catch

        End Try

    End Sub

    Private Sub TrayIconMouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseClick
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then '判断是否点击鼠标左键
                Me.ShowInTaskbar = True '先让任务栏有窗口的图标
                Me.Show() '显示窗体
                ' A saved Windowsize value is cast to FormWindowState. Without one, the form is
                ' restored to Normal.
                If AppUtilities.GetIni("config", "Windowsize", "", ConfigPath).ToString <> "" Then
                    Me.WindowState = CInt(AppUtilities.GetIni("config", "Windowsize", "", ConfigPath).ToString)
                Else
                    Me.WindowState = FormWindowState.Normal  '使窗体正常
                End If
                Me.Activate() '窗体置顶
            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            End If

        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1硬盘号_Click(sender As Object, e As System.EventArgs) Handles ToolStripStatusLabel1硬盘号.Click
        Try
            ' Copies the machine code with the prefix "安_".
            Clipboard.SetDataObject("安_" & AppUtilities.MachineCode)
            MsgBox("硬盘号复制成功！请粘贴给作者。")
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1振剑软件_Click(sender As Object, e As System.EventArgs) Handles ToolStripStatusLabel1振剑软件.Click
        Try

            ' Opens a fixed forum page in the browser. Any error is ignored.
            AppUtilities.打开浏览器("http://forum.example/forum.php?mod=forumdisplay&fid=40")
        Catch

        End Try

    End Sub

End Class
