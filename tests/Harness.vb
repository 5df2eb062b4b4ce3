Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports 恒源安卓电脑条码扫描器

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one STA thread with a message loop, as the program runs them. Each
''' test starts the main window from a fresh data.mdb, with no settings and no Error.txt.
''' </summary>
Module Harness
    Private Pump As Control

    Private Function Host() As Control
        If Pump Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim loopThread As New Thread(Sub()
                                             Pump = New Control
                                             Dim handle As IntPtr = Pump.Handle
                                             ' A message to a window that a test disposed must not end the loop.
                                             AddHandler Application.ThreadException, Sub(sender, e) Console.WriteLine(e.Exception.Message)
                                             ready.Set()
                                             Application.Run()
                                         End Sub)
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.IsBackground = True
            loopThread.Start()
            ready.WaitOne()
        End If
        Return Pump
    End Function

    Public Function OnUi(Of T)(ByVal work As Func(Of T)) As T
        Return CType(Host().Invoke(work), T)
    End Function

    Public Sub OnUi(ByVal work As Action)
        Host().Invoke(work)
    End Sub

    Public Function InFolder(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    ''' <summary>
    ''' Resets the files, runs prepare, then opens the main window as the program does.
    ''' </summary>
    Public Function Start(Optional ByVal prepare As Action = Nothing) As Form1
        [Stop]()
        Seen.Clear()
        File.Delete(InFolder("UserConfig.ini"))
        File.Copy(InFolder("fresh.mdb"), InFolder("data.mdb"), True)
        If prepare IsNot Nothing Then prepare()
        Return Restart()
    End Function

    ''' <summary>
    ''' Disposes the old main window (its FormClosing would end the process) and opens a new one on
    ''' the same files.
    ''' </summary>
    Public Function Restart() As Form1
        [Stop]()
        Return OnUi(Function()
                        Dim main As Form1 = Global.恒源安卓电脑条码扫描器.My.MyProject.Forms.Form1
                        main.Show()
                        Return main
                    End Function)
    End Function

    Public Sub [Stop]()
        OnUi(Sub()
                 For Each open As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Namespace <> "System.Windows.Forms").ToList()
                     ' Mono's NotifyIcon does not join the form's components, so the form leaves it.
                     If TypeOf open Is Form1 Then CType(open, Form1).TrayIcon.Dispose()
                     open.Dispose()
                 Next
                 Global.恒源安卓电脑条码扫描器.My.MyProject.Forms.Form1 = Nothing
             End Sub)
        ' Mono takes a disposed window off the display a moment later; what a test asks the display
        ' must not see the last test's window.
        WaitFor(Function() Xdotool("search --onlyvisible --name V5\.2") = "")
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as a user's action does.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        OnUi(Sub() target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, {e}))
    End Sub

    Public Sub Click(ByVal target As Object)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    Private ReadOnly Seen As New List(Of Form)

    Public Function Begin(ByVal work As Action) As IAsyncResult
        Return Host().BeginInvoke(work)
    End Function

    ''' <summary>
    ''' Waits for a modal dialog that has not been handed out before.
    ''' </summary>
    Public Function NextDialog() As Form
        Dim dialog As Form = WaitFor(Function() OnUi(Function() Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Seen.Contains(f))))
        Seen.Add(dialog)
        Return dialog
    End Function

    ''' <summary>
    ''' A message box's text, or another dialog's title.
    ''' </summary>
    Public Function Message(ByVal dialog As Form) As String
        Dim text As FieldInfo = dialog.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return OnUi(Function() If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
    End Function

    ''' <summary>
    ''' Starts work on the UI thread and answers the dialogs it opens in turn with the replies, each
    ''' started on the UI thread too. Returns the dialogs' messages once work has ended.
    ''' </summary>
    Public Function Answer(ByVal work As Action, ParamArray replies() As Action(Of Form)) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As IAsyncResult = Begin(work)
        For Each reply As Action(Of Form) In replies
            Dim dialog As Form = NextDialog()
            messages.Add(Message(dialog))
            Begin(Sub()
                      Try
                          reply(dialog)
                      Catch ex As Exception
                          Failure = ex
                      End Try
                  End Sub)
        Next
        Host().EndInvoke(pending)
        Return messages
    End Function

    Public Function Press(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(dialog) dialog.DialogResult = result
    End Function

    ''' <summary>
    ''' Answers a save dialog with the file name, then its question whether to create the file.
    ''' </summary>
    Public Function SaveAs(ByVal fileName As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' What a reply to a dialog threw; the next wait throws it on the test's thread.
    ''' </summary>
    Private Failure As Exception

    Public Function WaitFor(Of T)(ByVal probe As Func(Of T)) As T
        Dim deadline As DateTime = DateTime.Now.AddSeconds(20)
        Do
            If Failure IsNot Nothing Then
                Dim thrown As Exception = Failure
                Failure = Nothing
                Throw New Exception("A reply to a dialog failed", thrown)
            End If
            Dim value As T = probe()
            If value IsNot Nothing AndAlso Not value.Equals(False) Then Return value
            If DateTime.Now > deadline Then Throw New TimeoutException()
            Thread.Sleep(50)
        Loop
    End Function

    Public Function Rows(ByVal sql As String) As DataRowCollection
        Return DatabaseHelper.ExecuteQuery(sql).Rows
    End Function

    ''' <summary>
    ''' The values that the main window's history grid shows in a column, top to bottom.
    ''' </summary>
    Public Function GridColumn(ByVal main As Form1, ByVal column As String) As String()
        Return OnUi(Function() main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToArray())
    End Function

    Public Function ErrorLog() As String
        Return If(File.Exists(InFolder("Error.txt")), File.ReadAllText(InFolder("Error.txt")), "")
    End Function

    Public Function Setting(ByVal key As String) As String
        Return AppUtilities.GetIni("config", key, "", InFolder("UserConfig.ini"))
    End Function

    Public Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Clicks 开始工作 with the port in the port box.
    ''' </summary>
    Public Function Listen(ByVal main As Form1) As Integer
        Dim port As Integer = FreePort()
        OnUi(Sub() main.TextBox1本机开放端口.Text = CStr(port))
        Click(main.Button1安卓开始工作)
        Return port
    End Function

    ''' <summary>
    ''' Sends the request that the phone sends and returns the answer's body.
    ''' </summary>
    Public Function Phone(ByVal port As Integer, ByVal action As String) As String
        Using client As TcpClient = Connect(port)
            Dim request As Byte() = System.Text.Encoding.UTF8.GetBytes("GET /?action=" & action & " HTTP/1.1" & vbCrLf & "Host: 127.0.0.1" & vbCrLf & vbCrLf)
            client.GetStream.Write(request, 0, request.Length)
            Dim answer As String = New StreamReader(client.GetStream).ReadToEnd()
            Return answer.Substring(answer.IndexOf(vbCrLf & vbCrLf) + 4)
        End Using
    End Function

    ''' <summary>
    ''' Connects as the phone does, trying again while the listener is still (re)starting.
    ''' </summary>
    Private Function Connect(ByVal port As Integer) As TcpClient
        Return WaitFor(Function()
                           Try
                               Return New TcpClient("127.0.0.1", port) With {.ReceiveTimeout = 20000}
                           Catch ex As SocketException
                               Return Nothing
                           End Try
                       End Function)
    End Function

    ''' <summary>
    ''' A phone scan. The listener takes the next request only when the last code has been handled,
    ''' so an empty request that it closes unanswered marks the end of the handling.
    ''' </summary>
    Public Function Scan(ByVal port As Integer, ByVal action As String) As String
        Scan = Phone(port, action)
        Handled(port)
    End Function

    Public Sub Handled(ByVal port As Integer)
        Using client As TcpClient = Connect(port)
            Dim request As Byte() = System.Text.Encoding.UTF8.GetBytes("GET /?action= HTTP/1.1" & vbCrLf & vbCrLf)
            client.GetStream.Write(request, 0, request.Length)
            client.GetStream.ReadByte()
        End Using
    End Sub
    ''' <summary>
    ''' A text box in a window of its own that has the keyboard focus, as another program's would.
    ''' </summary>
    Public Function FocusedBox() As TextBox
        Dim box As New TextBox With {.Multiline = True, .AcceptsReturn = True, .Dock = DockStyle.Fill}
        Dim window As Form = OnUi(Function()
                                      Dim f As New Form
                                      f.Controls.Add(box)
                                      f.Show()
                                      Return f
                                  End Function)
        Dim id As String = OnUi(Function() window.Handle.ToString)
        WaitFor(Function()
                    Xdotool("windowactivate " & id)
                    Return OnUi(Function() Form.ActiveForm Is window)
                End Function)
        OnUi(Sub() box.Focus())
        Return box
    End Function

    ''' <summary>
    ''' Runs xdotool against the display (under the window manager that the tests run with).
    ''' </summary>
    Public Function Xdotool(ByVal arguments As String) As String
        Dim run As New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using tool As Process = Process.Start(run)
            Xdotool = tool.StandardOutput.ReadToEnd().Trim()
            tool.WaitForExit()
        End Using
    End Function
End Module

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' Disposes the last main window when the tests end, so that nothing closes it (its FormClosing
''' ends the process).
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Harness.Stop()
        OnUi(Sub() Application.ExitThread())
    End Sub
End Class
