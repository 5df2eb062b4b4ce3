Imports System.IO
Imports 恒源安卓电脑条码扫描器

''' <summary>
''' One test for each job that the program offers, driven through its own forms and handlers.
''' </summary>
<Collection("program")>
Public Class JobTests
    <Fact>
    Public Sub StartUpgradesTheDatabaseFillsTheHistoryAndShowsTheMachineCode()
        ' Start runs the insert after data.mdb has been copied fresh and before the main window
        ' opens, so the A1 row is already there when the window loads its history.
        Dim main = Start(Sub() DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao) VALUES ('A1')"))
        ' WHERE 1=0 returns no rows but the full column set, so only the table's shape after start
        ' is checked.
        Dim columns = DatabaseHelper.ExecuteQuery("SELECT * FROM [danhao] WHERE 1=0").Columns
        For Each name In {"Ghao", "Bhao", "beizhu2", "Time2", "shuliang"}
            Assert.True(columns.Contains(name), name)
        Next
        Assert.True(DatabaseHelper.ExecuteQuery("SELECT * FROM [tiaomashuju] WHERE 1=0").Columns.Contains("tiaoma"))
        Assert.Equal("A1", OnUi(Function() main.DataGridView1.Rows(0).Cells("Column1单号").Value))
        ' The status label shows the first 8 characters of the machine code followed by an
        ' ellipsis.
        Assert.Equal("硬盘号:" & Strings.Left(AppUtilities.MachineCode, 8) & "...", OnUi(Function() main.ToolStripStatusLabel1硬盘号.Text))
        Assert.Contains("更新", ErrorLog())
        ' No logged exception from start may mention Sqlite.
        Assert.DoesNotContain("Sqlite", ErrorLog())
    End Sub

    <Fact>
    Public Sub PhoneScanIsAnsweredStoredShownAndTheGridRefreshes()
        Dim main = Start()
        Dim port = Listen(main)
        ' %20 decodes to a space, so T is a full date and time; Scan returns only after the empty
        ' follow-up request, so the row and the window are read once the code has been handled.
        Assert.Equal("OK:A100", Scan(port, "A100&Ghao=G7&Bhao=B8&Beizhu=note&T=2026-12-01%2008:09:10&churuku=&shuliang="))
        Dim row = Rows("SELECT * FROM [danhao]")(0)
        Assert.Equal({"A100", "G7", "B8", "note"}, {row("danhao"), row("Ghao"), row("Bhao"), row("beizhu2")})
        Assert.Equal(New DateTime(2026, 12, 1, 8, 9, 10), row("Time2"))
        Assert.Equal("A100", OnUi(Function() main.TextBox1本次扫描结果安卓.Text))
        Assert.Equal("状态：A100", OnUi(Function() main.ToolStripStatusLabel1状态.Text))
        Assert.Equal(1, OnUi(Function() main.DataGridView1.Rows.Count))
        ' Start deleted UserConfig.ini, so the saved port can only have come from this run's
        ' listener.
        Assert.Equal(CStr(port), Setting("AutoInquirytimePort"))
        ' A scan without its time is stored at the time it comes.
        Assert.Equal("OK:A101", Scan(port, "A101&Ghao=G7&Bhao=B8&Beizhu=note&churuku=&shuliang="))
        ' ORDER BY id picks the second insert, the scan without T, whose time must fall within the
        ' last minute.
        Assert.InRange(CDate(Rows("SELECT * FROM [danhao] ORDER BY id")(1)("Time2")), DateTime.Now.AddMinutes(-1), DateTime.Now)
    End Sub

    <Fact>
    Public Sub ReceivedCodeIsTypedWhereTheCursorIs()
        Dim main = Start()
        Dim port = Listen(main)
        ' Turns on typing each received code into whatever window has the focus.
        Click(main.CheckBox1输出结果)
        ' The target box sits in a separate window that xdotool activates, so the typed code
        ' cannot land in the main window.
        Dim target = FocusedBox()
        Scan(port, "T400&Ghao=&Bhao=&Beizhu=&T=2026-12-01&churuku=&shuliang=")
        Assert.Equal("T400", WaitFor(Function() OnUi(Function() target.Text)))
    End Sub

    <Fact>
    Public Sub TestLinkStartsListeningAndBrowsesToThisMachine()
        Dim main = Start()
        ' FreePort gives a port that was free at the moment it was probed, and the listener has
        ' not been started yet.
        Dim port = FreePort()
        OnUi(Sub() main.TextBox1本机开放端口.Text = CStr(port))
        Dim address As String = ""
        Dim shown As Form = Nothing
        ' The link click runs on the UI thread through Answer, which waits for the Form2_测试 dialog
        ' the click opens and closes it from the reply.
        Answer(Sub() Raise(main.LinkLabel1测试, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.LinkLabel1测试.Links(0))),
               Sub(dialog)
                   shown = dialog
                   ' The dialog's address box and its 端口 value are joined as the browse target the
                   ' dialog was given.
                   address = CType(dialog, Form2_测试).TextBox1.Text & ":" & CType(dialog, Form2_测试).端口
                   dialog.Close()
               End Sub)
        ' A closed dialog stays undisposed; Mono's finalizer of its browser would stop the browser of
        ' a main window that a later test opens.
        OnUi(Sub() shown.Dispose())
        ' The dialog must have been given this machine's LAN IP and the port typed in the port
        ' box.
        Assert.Equal(main.TextBox1本机局域网IP.Text & ":" & port, address)
        Assert.Equal("OK:TestOK", Scan(port, "TestOK&Ghao=123&Bhao=ABc"))
        Assert.Equal("连接成功-安卓电脑条码扫描器", OnUi(Function() main.TrayIcon.BalloonTipTitle))
        ' The TestOK request is answered and shows a balloon, but it stores no row.
        Assert.Empty(Rows("SELECT * FROM [danhao]"))
    End Sub

    <Fact>
    Public Sub ScannerGunCodeEndedWithEnterIsStoredWithThePanelsFields()
        Dim main = Start()
        ' Ticking the box shows the scanner-gun panel, whose fields go into each stored row.
        Click(main.CheckBox1接收扫描枪数据)
        Assert.True(OnUi(Function() main.Panel接收扫描枪数据.Visible))
        OnUi(Sub()
                 main.TextBox1工号.Text = "G 1"
                 main.TextBox1编号.Text = "B2"
                 main.TextBox1扫描枪备注.Text = "箱子"
                 main.TextBox扫描枪数据.Text = "S600"
             End Sub)
        ' ChrW(13) is the Enter character a scanner gun sends after a code; raising OnKeyPress
        ' runs the form's key handler as a real key press would.
        Raise(main.TextBox扫描枪数据, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim row = Rows("SELECT * FROM [danhao]")(0)
        Assert.Equal({"S600", "G 1", "B2", "箱子"}, {row("danhao"), row("Ghao"), row("Bhao"), row("beizhu2")})
        Assert.InRange(CDate(row("Time2")), DateTime.Now.AddMinutes(-1), DateTime.Now)
        ' The input box is emptied after the store, ready for the next code.
        Assert.Equal("", OnUi(Function() main.TextBox扫描枪数据.Text))
        OnUi(Sub() main.ComboBox扫描枪数据接收方式.SelectedIndex = 1)
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the test
        ' raises it to make the form save the choice.
        Raise(main.ComboBox扫描枪数据接收方式, "OnSelectionChangeCommitted", EventArgs.Empty)
        ' The choice is saved as its index.
        Assert.Equal("1", Setting("SaoMiaoQiangFangShi"))
    End Sub

    <Fact>
    Public Sub CameraWindowStoresEachDecodedCodeOnceAndHandsOnAWebAddress()
        Dim main = Start()
        ' With this option on, a decoded web address is handed on to be opened.
        Click(main.CheckBox1直接打开二维码网址)
        Click(main.Button1开启摄像头)
        WaitFor(Function() OnUi(Function() Application.OpenForms.OfType(Of 摄像头识别).Any))
        Directory.CreateDirectory(InFolder("camera"))
        For Each picture In {"ean13.png", "qr.png"}
            ' Copying first and then moving the file into camera makes the whole picture appear at
            ' once, so it is never read half-written.
            File.Copy(InFolder("data/" & picture), InFolder(picture), True)
            File.Move(InFolder(picture), InFolder("camera/" & picture))
            ' The wait ends only once the file has been removed from the camera folder.
            WaitFor(Function() Not File.Exists(InFolder("camera/" & picture)))
        Next
        WaitFor(Function() Rows("SELECT * FROM [danhao]").Count = 2)
        Threading.Thread.Sleep(4000)
        ' The EAN-13 digits and the QR address are stored in the order the pictures arrived.
        Assert.Equal({"5901234123457", "http://www.example.com/scan?id=7"}, Rows("SELECT * FROM [danhao] ORDER BY id").Cast(Of DataRow).Select(Function(r) r("danhao")))
        Assert.Equal("http://www.example.com/scan?id=7", OnUi(Function() main.TextBox1本次扫描结果摄像头.Text))
        Assert.Contains("处理扫描结果", ErrorLog())
        ' A code that names a local program is stored, and the program is not run.
        Dim camera = OnUi(Function() Application.OpenForms.OfType(Of 摄像头识别).First)
        ' Removes a marker that an earlier run could have left, so only this run can create it.
        File.Delete(InFolder("opened.ran"))
        ' The script touches its own path plus .ran, so opened.ran appears only if the program
        ' runs it.
        File.WriteAllText(InFolder("opened"), "#!/bin/sh" & vbLf & "touch ""$0.ran""" & vbLf)
        ' Marking the script executable means it could run; only the program's own handling of the
        ' code keeps it from running.
        Process.Start("chmod", "+x " & InFolder("opened")).WaitForExit()
        ' The private handler is called by reflection with the script's path, as if the camera had
        ' decoded that path.
        OnUi(Sub() camera.GetType.GetMethod("处理扫描结果", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(camera, {InFolder("opened")}))
        Threading.Thread.Sleep(2000)
        Assert.False(File.Exists(InFolder("opened.ran")))
        ' Closing the camera window leaves the program running, with the history refreshed.
        OnUi(Sub() camera.Close())
        ' The grid holds three rows: the two pictures and the local path.
        Assert.Equal(3, OnUi(Function() main.DataGridView1.Rows.Count))
    End Sub

    <Fact>
    Public Sub HistorySearchFindsByTextAndTimeRange()
        Dim main = Start(Sub()
                             ' The times are given as text in the order that SQLite dates compare
                             ' correctly.
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, [time]) VALUES ('K1', '2026-03-05 09:07:03')")
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, [time]) VALUES ('K2', '2026-03-05 10:00:00')")
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, [time]) VALUES ('Q3', '2026-03-05 09:30:00')")
                         End Sub)
        OnUi(Sub()
                 main.TextBox1搜索单号.Text = "K"
                 main.DateTimePicker1开始时间.Value = New DateTime(2026, 3, 5, 9, 0, 0)
                 ' A picker's value is used in the search only when it is checked, which is why
                 ' both are ticked.
                 main.DateTimePicker1开始时间.Checked = True
                 main.DateTimePicker1结束时间.Value = New DateTime(2026, 3, 5, 9, 59, 0)
                 main.DateTimePicker1结束时间.Checked = True
             End Sub)
        ' The range runs from 09:00 to 09:59: K1 at 09:07 matches, K2 at 10:00 is too late, and Q3
        ' at 09:30 lacks a K, so only K1 is left.
        Click(main.Button1开始搜索)
        Assert.Equal({"K1"}, GridColumn(main, "Column1单号"))
    End Sub

    <Fact>
    Public Sub RemarkDialogSavesTheRemarkOfTheRow()
        Dim main = Start(Sub() DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, remark) VALUES ('R1', 'old')"))
        ' The menu item opens 修改备注 modally, so Answer starts it and fills in the dialog from a
        ' reply.
        Answer(Sub() main.添加备注ToolStripMenuItem.PerformClick(),
               Sub(dialog)
                   Dim remark = CType(dialog, 修改备注)
                   ' The dialog opens holding the row's current remark.
                   Assert.Equal("old", remark.TextBox1.Text)
                   remark.TextBox1.Text = "new"
                   ' Clicking OK saves the text for the id in the box's Tag and closes the dialog.
                   remark.Button1确定.PerformClick()
               End Sub)
        Assert.Equal("new", Rows("SELECT * FROM [danhao]")(0)("remark"))
        ' After the dialog closes, the grid shows the new remark.
        Assert.Equal("new", OnUi(Function() main.DataGridView1.Rows(0).Cells("Column1备注").Value))
    End Sub

    <Fact>
    Public Sub BarcodeDetailShowsTheCodesMovesAndTotal()
        Dim main = Start()
        Dim port = Listen(main)
        OnUi(Sub() main.ComboBox1出入库.SelectedIndex = 2)
        For Each move In {"入库&shuliang=3", "入库&shuliang=2", "出库&shuliang=4"}
            ' D1 gets three moves, and D2 gets one that must not show up in D1's detail.
            Scan(port, "D1&Ghao=&Bhao=&Beizhu=&T=2026-12-01&churuku=" & move)
        Next
        Scan(port, "D2&Ghao=&Bhao=&Beizhu=&T=2026-12-01&churuku=入库&shuliang=9")
        ' Making a D1 cell current is what tells the detail menu item which code to show.
        OnUi(Sub() main.DataGridView1.CurrentCell = main.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Column1单号").Value = "D1").Cells("Column1单号"))
        OnUi(Sub() main.查看条码详细数据ToolStripMenuItem.PerformClick())
        Dim detail = OnUi(Function() Application.OpenForms.OfType(Of Form2_条码详细数据).Single)
        ' One row for each of D1's three scans.
        Assert.Equal(3, OnUi(Function() detail.DataGridView1.Rows.Count))
        Assert.Equal("统计:1个", OnUi(Function() detail.Label1统计.Text))
    End Sub

    <Fact>
    Public Sub ExportsWriteAHeaderLineAndALineARow()
        Dim main = Start(Sub()
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, remark) VALUES ('E1', 'r1')")
                             DatabaseHelper.ExecuteCommand("INSERT INTO [danhao] (danhao, remark) VALUES ('E2', 'r2')")
                         End Sub)
        ' Two full exports and one that writes only the codes.
        Dim exports = {main.导出到Excel文件ToolStripMenuItem, main.导出到TXT文本ToolStripMenuItem, main.单号导出到TXT文本ToolStripMenuItem}
        For i = 0 To 2
            Dim target = InFolder("export" & i & ".txt")
            File.Delete(target)
            Dim item = exports(i)
            ' The replies fill in the save dialog, answer Yes to the create question and No to the
            ' dialog after it.
            Answer(Sub() item.PerformClick(), SaveAs(target), Press(DialogResult.Yes), Press(DialogResult.No))
            Dim lines = File.ReadAllLines(target, System.Text.Encoding.Default)
            Assert.Equal(3, lines.Length)
            ' The code-only header starts with 条码 (2 characters); the others start with ID, a tab
            ' and 工号, which is 5 characters.
            Assert.Equal(If(i = 2, "条码", "ID" & vbTab & "工号"), lines(0).Substring(0, If(i = 2, 2, 5)))
            ' The code is field 0 in the code-only export and field 3 in the others; sorting keeps
            ' the check free of row order.
            Assert.Equal({"E1", "E2"}, lines.Skip(1).Select(Function(line) line.Split(ControlChars.Tab)(If(i = 2, 0, 3))).OrderBy(Function(code) code))
        Next
    End Sub

    <Fact>
    Public Sub ColumnMenuHidesAColumnAndTheChoiceIsKept()
        Dim main = Start()
        Dim menu = OnUi(Function() main.显示数据库列ToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(item) item.Text).ToList())
        ' Every column starts shown, so each name carries the √ mark.
        Assert.Equal({"工号√", "编号√", "条码√", "数量√", "扫描时间√", "时间√", "扫描备注√", "备注√"}, menu)
        OnUi(Sub()
                 main.ContextMenuStrip1.Show(main.DataGridView1, New Drawing.Point(5, 5))
                 main.显示数据库列ToolStripMenuItem.ShowDropDown()
                 ' The menu and its drop-down are opened first, as a user would open them, before
                 ' the item is clicked.
                 main.显示数据库列ToolStripMenuItem.DropDownItems("编号").PerformClick()
             End Sub)
        Assert.False(OnUi(Function() main.Column1编号.Visible))
        ' Hiding the column saves False under the column's name.
        Assert.Equal("False", Setting("编号"))
        ' Restart keeps UserConfig.ini, since only Start deletes it, so the hidden column must
        ' come back from the setting.
        main = Restart()
        Assert.False(OnUi(Function() main.Column1编号.Visible))
        ' The item for a hidden column has no √ mark.
        Assert.Equal("编号", OnUi(Function() main.显示数据库列ToolStripMenuItem.DropDownItems("编号").Text))
    End Sub

    <Fact>
    Public Sub OptionsAreSavedWhenChangedAndRestoredAtStart()
        Dim main = Start()
        Dim boxes = {main.CheckBox1气泡提示, main.CheckBox1音声提示, main.CheckBox1输出结果, main.CheckBox1过虑重启记录, main.CheckBox1输出到光标后面加回车, main.CheckBox1直接打开二维码网址, main.CheckBox1粘贴方式}
        For Each box In boxes
            ' Start deleted the settings, so each click turns a box on from its unticked default
            ' and saves it.
            Click(box)
        Next
        For Each choice In {main.ComboBox1叮咚, main.ComboBox1判断, main.ComboBox1出入库}
            OnUi(Sub() choice.SelectedIndex = 2)
            ' Each combo needs SelectionChangeCommitted raised before its index is saved.
            Raise(choice, "OnSelectionChangeCommitted", EventArgs.Empty)
        Next
        ' The box's new text is saved without any further step by the test.
        OnUi(Sub() main.TextBox1判断.Text = "AB")
        main = Restart()
        Assert.All({main.CheckBox1气泡提示, main.CheckBox1音声提示, main.CheckBox1输出结果, main.CheckBox1过虑重启记录, main.CheckBox1输出到光标后面加回车, main.CheckBox1直接打开二维码网址, main.CheckBox1粘贴方式},
                   Sub(box) Assert.True(OnUi(Function() box.Checked), box.Name))
        Assert.Equal({2, 2, 2}, OnUi(Function() {main.ComboBox1叮咚.SelectedIndex, main.ComboBox1判断.SelectedIndex, main.ComboBox1出入库.SelectedIndex}))
        Assert.Equal("AB", OnUi(Function() main.TextBox1判断.Text))
        Assert.False(OnUi(Function() main.Panel统计盘点.Enabled))
    End Sub

    <Fact>
    Public Sub RegistrationRefusesAnEmptyCodeAndSavesACode()
        Dim main = Start()
        ' The registration dialog is modal, so it is opened with Begin, which does not wait for it
        ' to close.
        Dim opened = Begin(Sub() Click(main.ToolStripStatusLabel1程序注册))
        Dim register = CType(NextDialog(), 输入注册)
        ' Clicking with an empty box shows only the prompt; OK closes it and leaves the dialog
        ' open.
        Assert.Equal({"请输入注册码"}, Answer(Sub() register.Button1确定保存注册码.PerformClick(), Press(DialogResult.OK)))
        OnUi(Sub() register.TextBox1.Text = " CODE-1 ")
        Answer(Sub() register.Button1确定保存注册码.PerformClick())
        ' The empty work item only serves to wait for the next new dialog and press OK on it.
        Answer(Sub() Return, Press(DialogResult.OK))
        opened.AsyncWaitHandle.WaitOne(20000)
        ' The code is saved with its spaces trimmed.
        Assert.Equal("CODE-1", File.ReadAllText(InFolder("zbarcam/SN.txt")))
    End Sub

    <Fact>
    Public Sub PhoneAppIsCopiedFromTheBundledInstaller()
        ' The installer is placed beside the program before it starts.
        Dim main = Start(Sub() File.WriteAllText(InFolder("安卓电脑条码扫描器（手机端）.apk"), "apk"))
        Dim target = InFolder("copied.apk")
        File.Delete(target)
        Dim messages = Answer(Sub() Click(main.Button1下载手机端), SaveAs(target), Press(DialogResult.OK))
        ' Deleting the installer keeps later tests from finding it.
        File.Delete(InFolder("安卓电脑条码扫描器（手机端）.apk"))
        Assert.Equal("apk", File.ReadAllText(target))
        Assert.Equal("下载成功!", messages.Last)
    End Sub

    <Fact>
    Public Sub UpdateCheckOfflineEndsInItsCatchAndKeepsATrialRecord()
        ' Deleting SN.txt before start makes the program write a new trial record.
        File.Delete(InFolder("zbarcam/SN.txt"))
        Dim main = Start()
        ' The record reads yes_, the machine code, and the date 15 days from today.
        Assert.StartsWith("yes_" & AppUtilities.MachineCode & "_" & DateTime.Now.AddDays(15).ToString("yyyy-MM-dd"), File.ReadAllText(InFolder("zbarcam/SN.txt")))
        ' With no network, the update check ends in its catch, which writes Form1.更新 to the log.
        Assert.Contains("Form1.更新", ErrorLog())
    End Sub

    <Fact>
    Public Sub ClosingTheWindowEndsTheProgram()
        ' Stopping the in-process windows leaves only the separate process's window for xdotool to
        ' find.
        [Stop]()
        Dim program As Process = Nothing
        ' Mono now and then fails to open the display at start; such a start is tried again.
        For attempt = 1 To 3
            program = Process.Start(New ProcessStartInfo("mono", "part.exe") With {.UseShellExecute = False})
            ' A start counts only if its window shows while the process is still running; if the
            ' process exits first, it is started again.
            If WaitFor(Function() program.HasExited OrElse Xdotool("search --onlyvisible --name V5.2") <> "") AndAlso Not program.HasExited Then Exit For
        Next
        Try
            ' Alt+F4 goes to the activated window, as a user closing it would send.
            Xdotool("search --onlyvisible --name V5.2 windowactivate --sync key alt+F4")
            Assert.True(program.WaitForExit(20000))
            Assert.Equal(137, program.ExitCode)
        Finally
            ' Killing the process in Finally keeps a failed assertion from leaving it running for
            ' the next test.
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub
End Class
