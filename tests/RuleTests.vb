Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports 恒源安卓电脑条码扫描器

''' <summary>
''' The rules, branches and error paths that the jobs rest on.
''' </summary>
<Collection("program")>
Public Class RuleTests
    ''' <summary>
    ''' Query-string tail appended after a code in each scan: Ghao, Bhao, Beizhu, churuku and
    ''' shuliang are left empty, and T carries a date and time with its space encoded as %20.
    ''' </summary>
    Private Const Fields As String = "&Ghao=&Bhao=&Beizhu=&T=2026-12-01%2008:00:00&churuku=&shuliang="

    ''' <summary>
    ''' Reads the stored codes in id order, so assertions compare them in the order they were
    ''' accepted and can also catch a row that should have been skipped.
    ''' </summary>
    Private Function Codes() As String()
        Return Rows("SELECT danhao FROM [danhao] ORDER BY id").Cast(Of DataRow).Select(Function(r) CStr(r("danhao"))).ToArray()
    End Function

    <Fact>
    Public Sub StoppingCountsDownAndStartingAgainReceivesAgain()
        Dim main = Start()
        Dim port = Listen(main)
        ' Stopped while it is waiting for a phone, as a user stops it, not while it is starting.
        Handled(port)
        Click(main.Button1安卓开始工作)
        ' Text and Enabled are put together as strings so one Equal checks both; right after the
        ' stop, the button is disabled while it counts down.
        Assert.Equal({"等待30秒再启动", "False"}, OnUi(Function() {main.Button1安卓开始工作.Text, CStr(main.Button1安卓开始工作.Enabled)}))
        ' The loop runs 31 times, 0 through 30, raising OnTick by hand each time; the assertion
        ' below requires the button to be enabled again after those ticks.
        For tick = 0 To 30
            Raise(main.TickTimer, "OnTick", EventArgs.Empty)
        Next
        Assert.Equal({"开始工作", "True"}, OnUi(Function() {main.Button1安卓开始工作.Text, CStr(main.Button1安卓开始工作.Enabled)}))
        Click(main.Button1安卓开始工作)
        ' A second start after the countdown must answer "OK:" plus the code; Codes then holds
        ' only AGAIN, so nothing was stored while the listener was stopped.
        Assert.Equal("OK:AGAIN", Scan(port, "AGAIN" & Fields))
        Assert.Equal({"AGAIN"}, Codes())
    End Sub

    <Fact>
    Public Sub PortHeldByAnotherProgramIsRefused()
        Dim main = Start()
        ' Another listener takes a free port first, so the form's own attempt to bind the same
        ' port fails.
        Dim other As New TcpListener(IPAddress.Any, FreePort())
        other.Start()
        Try
            OnUi(Sub() main.TextBox1本机开放端口.Text = CStr(CType(other.LocalEndpoint, IPEndPoint).Port))
            ' Answer runs the click, presses OK on the dialog that appears and returns the dialog
            ' texts; exactly one message is expected.
            Assert.Equal({"该端口被其它程序占用了,请更换别的端口号。"}, Answer(Sub() Click(main.Button1安卓开始工作), Press(DialogResult.OK)))
            ' The expected text has three leading spaces; after a refused start the button text
            ' must match this exactly.
            Assert.Equal("   开始工作", OnUi(Function() main.Button1安卓开始工作.Text))
        Finally
            other.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub PhoneHelloIsAnsweredAndShownAndScanningGoesOn()
        Dim main = Start()
        Dim port = Listen(main)
        ' A hello message without the Fields tail gets a fixed reply, and the status label shows
        ' its Ghao 7 and Bhao 9.
        Assert.Equal("OK:yunxulianjie", Scan(port, "hujiaozhuji&Ghao=7&Bhao=9"))
        Assert.Equal("状态：工号：7，编号：9，可以开始正常工作", OnUi(Function() main.ToolStripStatusLabel1状态.Text))
        Scan(port, "AFTER" & Fields)
        Assert.Equal({"AFTER"}, Codes())
    End Sub

    <Fact>
    Public Sub JudgeRejectsByLengthAndByContent()
        Dim main = Start()
        Dim port = Listen(main)
        OnUi(Sub()
                 ' Index 1 with "5" checks length: ABCD, four characters, is rejected with a
                 ' balloon message, and ABCDE passes.
                 main.ComboBox1判断.SelectedIndex = 1
                 main.TextBox1判断.Text = "5"
             End Sub)
        Scan(port, "ABCD" & Fields)
        Assert.Equal("ABCD位数不等于5位", OnUi(Function() main.TrayIcon.BalloonTipText))
        Scan(port, "ABCDE" & Fields)
        OnUi(Sub()
                 ' Index 2 with "XY" checks content: ABXZ lacks XY and is rejected, while AXYZ
                 ' passes. So only ABCDE and AXYZ are stored.
                 main.ComboBox1判断.SelectedIndex = 2
                 main.TextBox1判断.Text = "XY"
             End Sub)
        Scan(port, "ABXZ" & Fields)
        Assert.Equal("ABXZ没有包含XY", OnUi(Function() main.TrayIcon.BalloonTipText))
        Scan(port, "AXYZ" & Fields)
        Assert.Equal({"ABCDE", "AXYZ"}, Codes())
    End Sub

    <Fact>
    Public Sub DuplicateFilterSkipsACodeAlreadyStored()
        Dim main = Start()
        Dim port = Listen(main)
        ' Clicking the box turns the duplicate filter on before any scan. The second DUP is not
        ' stored, and the balloon title marks it.
        Click(main.CheckBox1过虑重启记录)
        Scan(port, "DUP" & Fields)
        Scan(port, "DUP" & Fields)
        Assert.Equal({"DUP"}, Codes())
        Assert.Equal("重复数据", OnUi(Function() main.TrayIcon.BalloonTipTitle))
    End Sub

    <Fact>
    Public Sub StockMovesAddAndSubtractTheQuantityAndAreLogged()
        Dim main = Start()
        Dim port = Listen(main)
        OnUi(Sub()
                 ' With index 2 and quantity 3, each S1 scan logs +3. With index 1 it logs -3.
                 main.ComboBox1出入库.SelectedIndex = 2
                 main.TextBox1统计数量.Text = "3"
             End Sub)
        Scan(port, "S1" & Fields)
        Scan(port, "S1" & Fields)
        OnUi(Sub() main.ComboBox1出入库.SelectedIndex = 1)
        Scan(port, "S1" & Fields)
        ' Here churuku and shuliang come in the request itself and the move is logged as -2, so
        ' request values outweigh the form settings; T carries only a date.
        Scan(port, "S1&Ghao=&Bhao=&Beizhu=&T=2026-12-01&churuku=出库&shuliang=2")
        ' The code's row keeps the running total 3 + 3 - 3 - 2 = 1, while tiaomashuju keeps each
        ' move in order.
        Assert.Equal(1.0, Rows("SELECT shuliang FROM [danhao] WHERE danhao='S1'").Cast(Of DataRow).Single()("shuliang"))
        Assert.Equal({3.0, 3.0, -3.0, -2.0}, Rows("SELECT shuliang FROM [tiaomashuju] ORDER BY tiaomashujuID").Cast(Of DataRow).Select(Function(r) CDbl(r("shuliang"))))
    End Sub

    <Fact>
    Public Sub UnregisteredCopyRefusesACodeOfFiftyCharacters()
        Dim main = Start()
        Dim port = Listen(main)
        ' The phone still receives "OK:" plus the 50-character code, but the code is never stored.
        Assert.Equal("OK:" & New String("L"c, 50), Phone(port, New String("L"c, 50) & Fields))
        ' No action is run here; the pending dialogs are handled instead, the first by pressing OK
        ' and the second by closing it, and the second dialog's text is returned at index 1.
        Dim dialogs = Answer(Sub() Return, Press(DialogResult.OK), Sub(dialog) dialog.Close())
        Assert.Equal("输入注册码", dialogs(1))
        ' A 49-character code is stored, so the refusal starts at 50 characters, and the
        ' 50-character code appears in the error log.
        Scan(port, New String("S"c, 49) & Fields)
        Assert.Equal({New String("S"c, 49)}, Codes())
        Assert.Contains(New String("L"c, 50), ErrorLog())
    End Sub

    <Fact>
    Public Sub OutputsAddEnterPasteShowABalloonAndPlayTheChosenSound()
        Dim main = Start()
        Dim port = Listen(main)
        For Each box In {main.CheckBox1输出结果, main.CheckBox1输出到光标后面加回车, main.CheckBox1音声提示}
            Click(box)
        Next
        ' Index 0 picks the sound that is played after the three boxes above are ticked.
        OnUi(Sub() main.ComboBox1叮咚.SelectedIndex = 0)
        Dim target = FocusedBox()
        Scan(port, "P5" & Fields)
        ' Polls until the focused box's text ends with a line feed, which proves the enter was
        ' added, then trims it off to compare the code.
        Assert.Equal("P5", WaitFor(Function() OnUi(Function() If(target.Text.EndsWith(vbLf), target.Text.Trim, Nothing))))
        ' In paste mode the code goes through the clipboard, and with balloons on, the tray shows
        ' the code with a prefix.
        Click(main.CheckBox1粘贴方式)
        Click(main.CheckBox1气泡提示)
        Scan(port, "Q6" & Fields)
        Assert.Equal("Q6", OnUi(Function() Clipboard.GetText()))
        Assert.Equal("获取条码:Q6", OnUi(Function() main.TrayIcon.BalloonTipText))
        ' Playing the sound must leave no entry in the error log.
        Assert.DoesNotContain("播放声音", ErrorLog())
    End Sub

    <Fact>
    Public Sub SearchAppliesEachTextFieldAndEachTimeBound()
        Dim main = Start(Sub()
                             ' The setup runs before the form starts. N1 is stored at 09:07:03 and
                             ' N2 at 10:00:00.
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, remark, [time]) VALUES ('N1', 'red', '2026-03-05 09:07:03')")
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, remark, [time]) VALUES ('N2', 'blue', '2026-03-05 10:00:00')")
                         End Sub)
        ' `||` concatenates strings, so the rows get GN1/GN2 and BN1/BN2.
        DatabaseHelper.ExecuteCommand("UPDATE [danhao] SET Ghao='G' || danhao, Bhao='B' || danhao")
        ' Each call sets the field index, the text and both date bounds, where an unchecked picker
        ' means no bound, then clicks search and returns the grid's codes sorted.
        Dim search = Function(field As Integer, text As String, from As DateTime?, until As DateTime?) As String()
                         OnUi(Sub()
                                  main.ComboBox1搜索条件.SelectedIndex = field
                                  main.TextBox1搜索单号.Text = text
                                  main.DateTimePicker1开始时间.Checked = from.HasValue
                                  main.DateTimePicker1结束时间.Checked = until.HasValue
                                  If from.HasValue Then main.DateTimePicker1开始时间.Value = from.Value
                                  If until.HasValue Then main.DateTimePicker1结束时间.Value = until.Value
                              End Sub)
                         Click(main.Button1开始搜索)
                         Return GridColumn(main, "Column1单号").OrderBy(Function(c) c).ToArray()
                     End Function
        ' Fields 0 to 3 are matched by substring: code "1", Ghao GN2, Bhao BN1, and remark "lu"
        ' found in "blue".
        Assert.Equal({"N1"}, search(0, "1", Nothing, Nothing))
        Assert.Equal({"N2"}, search(1, "GN2", Nothing, Nothing))
        Assert.Equal({"N1"}, search(2, "BN1", Nothing, Nothing))
        Assert.Equal({"N2"}, search(3, "lu", Nothing, Nothing))
        ' A start of 09:07:04, one second after N1, leaves only N2, while an end of exactly
        ' 09:07:03 keeps N1, so both bounds are inclusive.
        Assert.Equal({"N2"}, search(0, "", New DateTime(2026, 3, 5, 9, 7, 4), Nothing))
        Assert.Equal({"N1"}, search(0, "", Nothing, New DateTime(2026, 3, 5, 9, 7, 3)))
        ' Bounds equal to the two stored times keep both rows.
        Assert.Equal({"N1", "N2"}, search(0, "N", New DateTime(2026, 3, 5, 9, 7, 3), New DateTime(2026, 3, 5, 10, 0, 0)))
    End Sub

    <Fact>
    Public Sub RowActionsCopySearchEditDeleteAndClear()
        Dim main = Start()
        DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, Ghao, Bhao, remark) VALUES ('W1', 'g1', 'b1', 'r1')")
        DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, Ghao, Bhao, remark) VALUES ('W2', 'g2', 'b2', 'r2')")
        ' The grid is loaded again so the rows inserted directly appear; the current cell then
        ' selects W2 for the menu actions.
        OnUi(Sub() main.读取数据(""))
        OnUi(Sub() main.DataGridView1.CurrentCell = main.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("Column1单号").Value) = "W2").Cells("Column1单号"))
        Assert.Equal({"快递工号复制成功!"}, Answer(Sub() main.复制工号ToolStripMenuItem.PerformClick(), Press(DialogResult.OK)))
        Assert.Equal("g2", OnUi(Function() Clipboard.GetText()))
        ' Searching by the selected row's number narrows the grid to W2 alone.
        OnUi(Sub() main.搜索该编号ToolStripMenuItem.PerformClick())
        Assert.Equal(1, OnUi(Function() main.DataGridView1.Rows.Count))
        OnUi(Sub() main.DataGridView1.Rows(0).Cells("Column1扫描备注").Value = "edited")
        ' Setting a cell's Value in code does not end an edit, so OnCellEndEdit is raised by hand
        ' to save the note into beizhu2.
        Raise(main.DataGridView1, "OnCellEndEdit", New DataGridViewCellEventArgs(7, 0))
        Assert.Equal("edited", Rows("SELECT beizhu2 FROM [danhao] WHERE danhao='W2'")(0)(0))
        ' The delete removes the current row, W2, leaving W1.
        OnUi(Sub() main.删除选中ToolStripMenuItem.PerformClick())
        Assert.Equal({"W1"}, Codes())
        ' Answering No leaves the data in place; only Yes clears every row.
        Answer(Sub() main.清空全部数据ToolStripMenuItem.PerformClick(), Press(DialogResult.No))
        Assert.Equal({"W1"}, Codes())
        Answer(Sub() main.清空全部数据ToolStripMenuItem.PerformClick(), Press(DialogResult.Yes))
        Assert.Empty(Codes())
    End Sub

    <Fact>
    Public Sub TrayClickBringsTheWindowBackAndMinimisingHidesIt()
        Dim main = Start()
        OnUi(Sub() main.Hide())
        Raise(main.TrayIcon, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        ' Showing the window happens asynchronously, so the check polls instead of reading Visible
        ' once.
        WaitFor(Function() OnUi(Function() main.Visible))
        OnUi(Sub() main.WindowState = FormWindowState.Minimized)
        WaitFor(Function() Not OnUi(Function() main.Visible))
    End Sub

    <Fact>
    Public Sub StartOptionsHideToTheTrayAndStartListeningAndTheRunKeyIsWritten()
        Dim port = FreePort()
        ' The ini file is written before the form starts, so the startup reads the minimise,
        ' auto-start and port settings.
        Dim main = Start(Sub() File.WriteAllText(InFolder("UserConfig.ini"), "[config]" & vbLf & "zuixiaohua=True" & vbLf & "Auto=True" & vbLf & "AutoInquirytimePort=" & port & vbLf & "SaoMiaoQiangIO=True" & vbLf & "SaoMiaoQiangFangShi=1" & vbLf))
        WaitFor(Function() Not OnUi(Function() main.Visible))
        ' Mono can read Visible False while the window is still shown, so the display is asked.
        Threading.Thread.Sleep(1000)
        ' Xdotool prints the ids of visible windows whose names match; empty output means none is
        ' shown.
        Assert.Equal("", Xdotool("search --onlyvisible --name V5\.2"))
        Assert.False(OnUi(Function() main.TextBox扫描枪数据.Enabled))
        ' The listener answers without a click, so the Auto setting started it.
        Assert.Equal("OK:yunxulianjie", Scan(port, "hujiaozhuji&Ghao=G1&Bhao=B1"))
        Raise(main.TrayIcon, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        WaitFor(Function() Xdotool("search --onlyvisible --name V5\.2") <> "")
        ' Once back, the window stays and the listener goes on.
        Threading.Thread.Sleep(4000)
        Assert.NotEqual("", Xdotool("search --onlyvisible --name V5\.2"))
        Assert.Equal("OK:AUTO", Scan(port, "AUTO" & Fields))
        Click(main.CheckBox1开机启动)
        ' The Run value must be the executable path followed by " -Minimize", and the setting
        ' kaijiqidong is saved as True.
        Assert.Equal(Application.ExecutablePath & " -Minimize", My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Run", "安卓电脑条码扫描器", ""))
        Assert.Equal("True", Setting("kaijiqidong"))
    End Sub

    <Fact>
    Public Sub MachineCodeIsCopiedAndLinksAreHandedToTheBrowser()
        Dim main = Start()
        Assert.Equal({"硬盘号复制成功！请粘贴给作者。"}, Answer(Sub() Click(main.ToolStripStatusLabel1硬盘号), Press(DialogResult.OK)))
        ' The clipboard holds "安_" followed by the machine code.
        Assert.Equal("安_" & AppUtilities.MachineCode, OnUi(Function() Clipboard.GetText()))
        For Each link In {main.ToolStripStatusLabel1振剑软件, main.ToolStripStatusLabel1欢迎联系我们, main.ToolStripStatusLabel1使用教程}
            Click(link)
        Next
        ' Splitting the log on the entry text and subtracting one counts its occurrences: one for
        ' each of the three links.
        Assert.Equal(3, ErrorLog().Split({"AppUtilities.打开浏览器"}, StringSplitOptions.None).Length - 1)
    End Sub
End Class
