Imports System.IO
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Web

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loops forever: it accepts one connection on Listener, reads one request, answers it, passes
    ''' any scan to the UI thread and then jumps back to ReStart. It blocks in AcceptSocket and
    ''' reaches the form only through Invoke. The loop ends only when an exception reaches the outer
    ''' Catch, which logs it.
    ''' </summary>
    Public Sub StartListen()
        Try
ReStart:
            Dim socket As Socket = Nothing
            Try
                ' If AcceptSocket throws, for example because Listener is not listening, Start is
                ' called and the jump below tries the accept again.
                socket = Listener.AcceptSocket
            Catch
                Listener.Start()
            End Try
            ' A missing or unconnected socket goes straight back to ReStart without being closed.
            If socket Is Nothing OrElse Not socket.Connected Then
                GoTo ReStart
            End If

            ' A single Receive of at most 1024 bytes is made, so a longer request is cut off.
            ' Bytes that are never filled stay zero and decode as NUL characters in s.
            Dim bytes(1023) As Byte
            Try
                ' Receive errors are ignored. The buffer then stays all zeros, the check below
                ' fails, and the socket is just closed.
                socket.Receive(bytes, bytes.Length, SocketFlags.None)
            Catch
            End Try
            Dim s = Encoding.UTF8.GetString(bytes)
            ' And evaluates both sides. The text must contain "?action" and also "http" in any
            ' letter case; anything else gets no reply and is only closed.
            If s.Contains("?action") And s.ToLower.Contains("http") Then
                ' For a request line such as "GET /?action=123&Ghao=7&Bhao=2 HTTP/1.1", the text
                ' kept here runs from after "action=" up to "HTTP": "123&Ghao=7&Bhao=2".
                s = AppUtilities.Jiexi("action=", "HTTP", s).Trim
                ' Only these percent codes are decoded here; other escapes stay for MyUrlDeCode.
                ' Because %25 becomes "%" before the later codes are replaced, "%2523" ends as
                ' "#", while "%2526" stays "%26".
                s = s.Replace("%20", " ").Replace("%26", "&").Replace("%25", "%").Replace("%23", "#").Replace("%40", "@").Replace("%24", "$").Replace("%5E", "^").Replace("%3D", "=").Replace("%2B", "+").Replace("%5B", "[").Replace("%5D", "]").Replace("%7B", "{").Replace("%7D", "}").Replace("%5C", "\").Replace("%3A", ":").Replace("%2F", "/").Replace("%60", "`").Trim
                ' An empty action gets no reply; the socket is closed at shoujian.
                If s.Trim = "" Then GoTo shoujian
                ' "hujiaozhuji" anywhere in the action text marks a device announcing itself
                ' rather than a scan. It is answered and shown in the status bar, but nothing is
                ' stored.
                If s.Contains("hujiaozhuji") Then
                    SendTextResponse(socket, "OK:yunxulianjie", "200 OK", "text/html")
                    ' Removing every "&" lets 工号 run from "Ghao=" to "Bhao" and 编号 from "Bhao=" to
                    ' the appended "HTTP". For example, "hujiaozhuji&Ghao=7&Bhao=A1" gives 工号 "7"
                    ' and 编号 "A1".
                    s = s.Replace("&", "")
                    Dim gongzuohao As String = AppUtilities.Jiexi("Ghao=", "Bhao", s).Trim
                    Dim beizhu As String = AppUtilities.Jiexi("Bhao=", "HTTP", s & "HTTP").Trim
                    Beep(523, 300)
                    ' Invoke waits until the UI thread has run the block, so the status text and
                    ' balloon are set before the next accept.
                    Me.Invoke(New MethodInvoker(Sub()
                                                    Me.TrayIcon.Visible = False
                                                    Me.TrayIcon.Visible = True
                                                    Me.ToolStripStatusLabel1状态.Text = "状态：工号：" & gongzuohao & "，编号：" & beizhu & "，可以开始正常工作"
                                                    Me.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                                                    Me.TrayIcon.BalloonTipTitle = "一台设备连接成功"
                                                    Me.TrayIcon.BalloonTipText = "工号：" & gongzuohao & "，编号：" & beizhu & "，可以开始正常工作"
                                                    Me.TrayIcon.ShowBalloonTip(700)
                                                End Sub))
                Else
                    ' The reply echoes the scanned code, with "action=" put back in front as the
                    ' start marker. SendRawResponse closes the socket, and the phone gets OK
                    ' before ProcessScanData decides whether to keep the scan.
                    Me.SendTextResponse(socket, "OK:" & AppUtilities.Jiexi("action=", "&Ghao", "action=" & s), "200 OK", "text/html")
                    ' The scan is processed synchronously on the UI thread, so the next connection
                    ' is accepted only after storing, sounds and keyboard output finish.
                    Me.Invoke(New ScanCodeHandler(AddressOf Me.ProcessScanData), New Object() {s})
                End If
            End If
shoujian:
            socket.Close()
            ' Jumping back inside the Try keeps the loop under the same outer handler.
            GoTo ReStart
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Errors while encoding or sending are ignored, so a client that drops the connection does not
    ''' stop the listen loop.
    ''' </summary>
    Private Sub SendTextResponse(ByVal client As Socket, ByVal content As String, ByVal status As String, ByVal contentType As String)
        Try
            Dim bytes As Byte() = Me.TextEncoding.GetBytes(content)
            SendRawResponse(client, bytes, status, contentType)
        Catch
        End Try
    End Sub

    Private Sub SendRawResponse(ByVal client As Socket, ByVal body As Byte(), ByVal status As String, ByVal contentType As String)
        Try
            ' Content-Length is the byte count of the already encoded body, not its character
            ' count. Connection: close, together with the Close below, means each connection
            ' carries one response.
            Dim bytes As Byte() = Me.TextEncoding.GetBytes("HTTP/1.1 " & status & vbCrLf & "Server: Simple Web Server" & vbCrLf & "Content-Length: " & body.Length.ToString & vbCrLf & "Connection: close" & vbCrLf & "Content-Type: " & contentType & vbCrLf & vbCrLf)
            client.Send(bytes)
            client.Send(body)
            client.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' When a charset is given, as ProcessScanData does, it is used directly. Only a Nothing
    ''' charset triggers the UTF-8 round-trip test that picks between UTF-8 and gb2312.
    ''' </summary>
    Public Function MyUrlDeCode(ByVal str As String, ByVal charset As Encoding) As String
        If charset Is Nothing Then
            Dim enc As Encoding = Encoding.UTF8  '首先用utf-8进行解码
            Dim code = HttpUtility.UrlDecode(str.ToUpper(), enc)
            Dim encode = HttpUtility.UrlEncode(code, enc).ToUpper()

            If str = encode Then '如果两者相等，说明用utf-8解码后的结果再用utf-8编码，与原始字符串相等，则说明是utf-8解码
                charset = Encoding.UTF8
            Else '否则，说明需要中文GB2312解码
                charset = Encoding.GetEncoding("gb2312")
            End If

        End If

        Return HttpUtility.UrlDecode(str, charset)
    End Function

    ''' <summary>
    ''' Doubling single quotes lets the value sit inside a '...' SQL literal; for example, O'Neil
    ''' becomes O''Neil. Nothing gives an empty literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Val reads only the leading number, so "3abc" gives 3 and "abc" gives 0. The invariant
    ''' culture keeps "." as the decimal point, so "2.5" stays "2.5" in the SQL on any locale.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Return Val(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Wraps each character that SendKeys treats as special in braces so that it is typed
    ''' literally; for example, "A+B(1)" becomes "A{+}B{(}1{)}".
    ''' </summary>
    Private Shared Function SendKeysLiteral(ByVal text As String) As String
        Dim sb As New StringBuilder(text.Length * 2)
        For Each c As Char In text
            Select Case c
                Case "+"c, "^"c, "%"c, "~"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c
                    sb.Append("{"c).Append(c).Append("}"c)
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Parses one scan in query form (code first, then Ghao, Bhao, Beizhu, T, churuku and
    ''' shuliang), applies the length or content check, stores the record, reloads the grid and
    ''' signals the result. It touches controls, so it must run on the UI thread: StartListen
    ''' reaches it through Invoke, and the KeyPress handler is already on that thread.
    ''' </summary>
    Private Sub ProcessScanData(ByVal data As String)
        Try
            Dim danhao As String = ""
            Dim gonghao As String = ""
            Dim beizhu2 As String = ""
            Dim beizhu As String = ""
            ' Times are kept as "yyyy-MM-dd HH:mm:ss" text, because they are placed between #
            ' signs as date literals in the SQL below.
            Dim time2 As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")

            Dim shuliang As String = Me.TextBox1统计数量.Text
            Dim churuku As String = ComboBox1出入库.Text.Trim
            ' The quantity box is the default quantity, and an empty box counts as 1. The "不开启本功能"
            ' choice becomes an empty mode.
            If shuliang = "" Then shuliang = "1"
            If churuku = "不开启本功能" Then churuku = ""
            If data.Trim <> "" Then
                data = MyUrlDeCode(data, Encoding.UTF8)
                ' The code is the text before "&Ghao". "action=" is prefixed because the text
                ' itself starts with the code and has no start marker.
                danhao = AppUtilities.Jiexi("action=", "&Ghao", "action=" & data)
                gonghao = AppUtilities.Jiexi("Ghao=", "&", data)
                beizhu2 = AppUtilities.Jiexi("Bhao=", "&", data)
                beizhu = AppUtilities.Jiexi("Beizhu=", "&", data)
                Dim T As String = AppUtilities.Jiexi("T=", "&", data)

                Dim Rchuruku As String = AppUtilities.Jiexi("churuku=", "&", data).Trim
                If Rchuruku.Trim <> "" Then churuku = Rchuruku

                ' "&" is appended so that a shuliang given last still has an end marker. An empty
                ' value or "0" keeps the quantity from the box.
                Dim Rshuliang As String = AppUtilities.Jiexi("shuliang=", "&", data & "&").Trim
                If Rshuliang.Trim <> "" Then
                    If Rshuliang.Trim = "0" Then
                    Else
                        shuliang = Rshuliang
                    End If
                End If
                Try
                    ' Convert.ToDateTime parses with the current culture. Text it cannot read
                    ' falls back to the current time instead of dropping the scan.
                    If T.Trim <> "" Then time2 = Convert.ToDateTime(T).ToString("yyyy-MM-dd HH:mm:ss")
                Catch
                    time2 = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                End Try
                ' If no code was found and the whole text is exactly "TestOk", that text is taken
                ' as the code, so it reaches the test case below.
                If danhao.Trim = "" And data = "TestOk" Then danhao = data
                ' qicanzhi gates each insert below and the keyboard output.
                Dim qicanzhi As Boolean = True

                If AppUtilities.RegistrationCode = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_KEY")) Then
                    If AppUtilities.MachineCode = AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_KEY")) Then
                        qicanzhi = True
                    Else
                        qicanzhi = True
                    End If
                End If
                Me._lastScanTime = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                If ScanResultFile <> AppUtilities.JieMi("2xw06ZrL+DI=", AppUtilities.GetMiyao("YOUR_KEY")) Then
                    ' Both spellings of the test code only confirm the connection: a balloon is
                    ' shown and the method returns before anything is stored.
                    Select Case danhao
                        Case "TestOk", "TestOK"
                            Beep(523, 300)
                            Me.TrayIcon.Visible = False
                            Me.TrayIcon.Visible = True
                            Me.TextBox1本次扫描结果安卓.Text = danhao
                            Me.ToolStripStatusLabel1状态.Text = "状态：" & danhao
                            Me.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                            Me.TrayIcon.BalloonTipTitle = "连接成功-安卓电脑条码扫描器"
                            Me.TrayIcon.BalloonTipText = "连接成功!可以开始正常工作"
                            Me.TrayIcon.ShowBalloonTip(700)
                            Exit Sub
                    End Select
                    ' Codes of 50 or more characters after trimming are not stored; they go to
                    ' 试用提示.
                    If Not (danhao.ToString.Trim.Length < 50) Then GoTo 试用提示
                End If
                ' Index 1 requires an exact length, index 2 requires the code to contain
                ' TextBox1判断; any other index skips the check.
                Select Case ComboBox1判断.SelectedIndex
                    Case 1
                        ' An empty setting becomes 13 and is written back into the box. With 13,
                        ' "6901234567892" passes and "12345" shows "12345位数不等于13位". A non-numeric
                        ' setting makes the Case comparison throw, and the scan is only logged.
                        If TextBox1判断.Text.Trim = "" Then TextBox1判断.Text = 13
                        Select Case danhao.Length
                            Case TextBox1判断.Text
                            Case Else
                                TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                                TrayIcon.BalloonTipText = danhao & "位数不等于" & TextBox1判断.Text & "位"
                                TrayIcon.BalloonTipTitle = "提示"
                                TrayIcon.ShowBalloonTip(700)
                                Exit Sub
                        End Select
                    Case 2
                        ' With an empty TextBox1判断, Contains("") is True, so every code passes.
                        Select Case danhao.Contains(TextBox1判断.Text)
                            Case True
                            Case Else
                                TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                                TrayIcon.BalloonTipText = danhao & "没有包含" & TextBox1判断.Text
                                TrayIcon.BalloonTipTitle = "提示"
                                TrayIcon.ShowBalloonTip(700)
                                Exit Sub
                        End Select

                End Select
                TextBox1本次扫描结果安卓.Text = danhao
                Me.ToolStripStatusLabel1状态.Text = "状态：" & danhao
                ' In filter mode, a code already in danhao is rejected with a "重复" balloon. A new
                ' code is inserted once, without a quantity.
                If CheckBox1过虑重启记录.Checked Then
                    Dim bb As DataTable
                    bb = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] where danhao='" & SqlText(danhao) & "'")
                    If bb.Rows.Count > 0 Then

                        Beep(523, 300)
                        Me.TrayIcon.Visible = False
                        Me.TrayIcon.Visible = True
                        Me.TextBox1本次扫描结果安卓.Text = danhao
                        Me.ToolStripStatusLabel1状态.Text = "状态：" & danhao

                        Me.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                        Me.TrayIcon.BalloonTipTitle = "重复数据"
                        Me.TrayIcon.BalloonTipText = "重复" & danhao
                        Me.TrayIcon.ShowBalloonTip(700)
                        Exit Sub
                    Else
                        If qicanzhi = True Then
                            DatabaseHelper.ExecuteInsertAndGetId("INSERT INTO [danhao] (danhao,Ghao,Bhao,beizhu2,Time2) VALUES ('" & SqlText(danhao) & "','" & SqlText(gonghao) & "','" & SqlText(beizhu2) & "','" & SqlText(beizhu) & "',#" & time2 & "#)")
                        End If
                    End If

                Else
                    ' The choice here reads the combo box, not churuku, so a churuku sent by the
                    ' phone changes only the sign, and only while the box has a mode selected.
                    ' With no mode, every scan adds its own row with quantity 0.
                    If qicanzhi = True Then
                        If Me.ComboBox1出入库.Text.Trim = "" Or Me.ComboBox1出入库.Text.Trim = "不开启本功能" Then
                            DatabaseHelper.ExecuteInsertAndGetId("INSERT INTO [danhao] (danhao,Ghao,Bhao,beizhu2,Time2,shuliang) VALUES ('" & SqlText(danhao) & "','" & SqlText(gonghao) & "','" & SqlText(beizhu2) & "','" & SqlText(beizhu) & "',#" & time2 & "#,0)")
                        Else
                            Dim jiajian As String = "+"
                            ' Only the exact text "出库" subtracts; any other mode adds. For
                            ' example, a stored 10 and an outbound scan of 3 give
                            ' shuliang=shuliang-3, which is 7.
                            If churuku = "出库" Then jiajian = "-"
                            Dim tablea As DataTable
                            tablea = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] where danhao='" & SqlText(danhao) & "'")
                            If tablea.Rows.Count > 0 Then
                                DatabaseHelper.ExecuteCommand("update [danhao] set  time2=#" & time2 & "#,shuliang=shuliang" & jiajian & SqlNumber(shuliang) & " where danhao='" & SqlText(danhao) & "'")
                            Else
                                ' A code not yet in danhao is inserted with the quantity as given,
                                ' with no sign applied.
                                DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao,Ghao,Bhao,beizhu2,Time2,shuliang) VALUES ('" & SqlText(danhao) & "','" & SqlText(gonghao) & "','" & SqlText(beizhu2) & "','" & SqlText(beizhu) & "',#" & time2 & "#," & SqlNumber(shuliang) & ")")
                            End If
                            ' Every in/out scan is also logged in tiaomashuju. Removing "+" leaves
                            ' no sign for inbound and "-" for outbound, so an outbound 3 is stored
                            ' as -3. tiaomashujuID is left out because the table numbers it
                            ' itself.
                            DatabaseHelper.ExecuteCommand("INSERT INTO [tiaomashuju] ([time],tiaoma,Ghao,Bhao,beizhu2,Time2,shuliang) VALUES (#" & time2 & "#,'" & SqlText(danhao) & "','" & SqlText(gonghao) & "','" & SqlText(beizhu2) & "','" & SqlText(beizhu) & "',#" & time2 & "#," & jiajian.Replace("+", "") & SqlNumber(shuliang) & ")")
                        End If
                    End If
                End If
                Try
                    读取数据("")
                Catch
                End Try
                If Me.CheckBox1音声提示.Checked AndAlso danhao.Trim <> "" Then
                    Call 播放声音()
                End If
                If Me.CheckBox1气泡提示.Checked AndAlso danhao.Trim <> "" Then

                    Me.TrayIcon.Visible = False
                    Me.TrayIcon.Visible = True
                    Me.TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                    Me.TrayIcon.BalloonTipTitle = "安卓电脑条码扫描器"
                    Me.TrayIcon.BalloonTipText = "获取条码:" & danhao
                    Me.TrayIcon.ShowBalloonTip(700)
                End If
                ' Keys go to whichever window has focus. The paste option overwrites the clipboard
                ' with the code before sending Ctrl+V; otherwise the code is typed with its
                ' special characters escaped.
                If Me.CheckBox1输出结果.Checked And qicanzhi = True And danhao.Trim <> "" Then
                    If Me.CheckBox1粘贴方式.Checked Then
                        Clipboard.SetText(danhao)
                        SendKeys.SendWait("^v")
                    Else
                        SendKeys.SendWait(SendKeysLiteral(danhao))
                    End If
                    If Me.CheckBox1输出到光标后面加回车.Checked Then
                        SendKeys.SendWait("{ENTER}")
                    End If

                End If
                ' Returning here keeps a normal scan from falling into the trial handling below,
                ' which is reached only by the GoTo above.
                Exit Sub
试用提示:
                AppUtilities.RecordTrialUse(danhao)
                MsgBox(AppUtilities.JieMi("//28nafMMzlESffEcXia43rD6o9oo216A0nWvUTXYPvZtrg8YjSFe8zdYZ9NnW42eBtZeVOm1Ruoo/moqyiZzwU6cAKNxTILpeZRg+TKFU7O8KoQSZN3Kvzidq8gB+8x3k61N1Wkv/o=", AppUtilities.GetMiyao("YOUR_KEY")), MsgBoxStyle.OkOnly, Nothing)
                Me.ToolStripStatusLabel1程序注册_Click(Me.ToolStripStatusLabel1程序注册, Nothing)
                Exit Sub
            End If

        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    ''' <summary>
    ''' In 光标定位接收方式 the scanner types the code into the box and ends it with Enter; the code
    ''' goes through ProcessScanData in the form the phone sends, with the panel's 工号, 编号 and 备注.
    ''' </summary>
    Private Sub TextBox扫描枪数据_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox扫描枪数据.KeyPress
        Try
            ' e.Handled keeps the Enter out of the box. Each value is URL-encoded so that an "&"
            ' or "=" inside the code cannot split the fields, and the trailing "&" closes the last
            ' field for parsing.
            If e.KeyChar = ChrW(Keys.Enter) AndAlso TextBox扫描枪数据.Text.Trim <> "" Then
                e.Handled = True
                ProcessScanData(HttpUtility.UrlEncode(TextBox扫描枪数据.Text.Trim) & "&Ghao=" & HttpUtility.UrlEncode(TextBox1工号.Text) & "&Bhao=" & HttpUtility.UrlEncode(TextBox1编号.Text) & "&Beizhu=" & HttpUtility.UrlEncode(TextBox1扫描枪备注.Text) & "&T=" & HttpUtility.UrlEncode(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")) & "&")
                TextBox扫描枪数据.Text = ""
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Public Sub 播放声音()
        Try
            Dim p1 As New System.Media.SoundPlayer()
            ' Indexes 0 to 4 pick one of five sounds; any other index, including -1 when nothing
            ' is selected, uses the fifth. A new player is made on each call.
            Select Case ComboBox1叮咚.SelectedIndex
                Case 0
                    p1.Stream = ResourceAssets.叮咚1
                Case 1
                    p1.Stream = ResourceAssets.叮咚2
                Case 2
                    p1.Stream = ResourceAssets.叮咚3
                Case 3
                    p1.Stream = ResourceAssets.叮咚4
                Case 4
                    p1.Stream = ResourceAssets.叮咚5
                Case Else
                    p1.Stream = ResourceAssets.叮咚5
            End Select

            p1.LoadAsync()
            p1.Play()
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Public Sub SendToBrowser(sData As String, ByRef mySocket As Socket)
        Try
            ' ASCII encoding turns each character outside ASCII into "?", so Chinese text does not
            ' survive this overload.
            Me.SendToBrowser(System.Text.Encoding.ASCII.GetBytes(sData), mySocket)
        Catch
        End Try
    End Sub

    Public Sub SendToBrowser(bSendData As Byte(), ByRef mySocket As Socket)
        Try
            ' Sends only while the socket reports Connected, and leaves the socket open, unlike
            ' SendRawResponse.
            If mySocket.Connected Then
                mySocket.Send(bSendData, bSendData.Length, SocketFlags.None)
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

#Region "显示信息"
    ''' <summary>
    ''' sqlstr is appended after "where 1=1" exactly as given, so callers pass "" for all rows or a
    ''' condition that starts with "and". Rows come newest time2 first.
    ''' </summary>
    Public Sub 读取数据(ByVal sqlstr As String)
        Try
            Try
                ' Unbinding first lets the DataPropertyName changes below apply to the new table.
                Me.DataGridView1.DataSource = Nothing
            Catch
            End Try
            Dim aa As DataTable
            aa = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] where 1=1 " & sqlstr & " ORDER BY time2 DESC ")

            ' AutoGenerateColumns is off, so only these mapped columns show data from the table.
            Me.DefaultTextColumn.DataPropertyName = "id"
            Me.Column1单号.DataPropertyName = "danhao"
            Me.Column1时间.DataPropertyName = "time"
            Me.Column1备注.DataPropertyName = "remark"
            Me.Column1工号.DataPropertyName = "Ghao"
            Me.Column1编号.DataPropertyName = "Bhao"
            Me.Column1扫描备注.DataPropertyName = "beizhu2"
            Me.Column1扫描时间.DataPropertyName = "time2"
            Me.Column1数量.DataPropertyName = "shuliang"

            Me.DataGridView1.DataSource = aa

        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
#End Region

    Private Sub CloseForm(sender As Object, e As EventArgs)
        Try
            Me.Close()
        Catch
        End Try
    End Sub

    Private Sub Panel1父框_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1父框.MouseDown
        Try
            If e.Button = MouseButtons.Left Then
                ' Only a single left press on a window that is not maximized sends the message
                ' below; double clicks and right presses do nothing.
                If e.Clicks <> 2 Then '单击鼠标
                    If WindowState <> FormWindowState.Maximized Then
                        AppUtilities.ReleaseCapture() '释放所有捕获的鼠标
                        AppUtilities.SendMessage(Me.Handle, 274, 61458, 0)
                    End If
                End If
            ElseIf e.Button = MouseButtons.Right Then
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
End Class
