Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

Module AppUtilities
    ''' <summary>
    ''' The program's folder. Error.txt, sn.txt, update.ini and the zbarcam folder live here.
    ''' </summary>
    Public AppPath As String = Application.StartupPath
    ''' <summary>
    ''' Set by Form1_Load from the hardware string; the update check and the 硬盘号 label read it.
    ''' </summary>
    Public MachineCode As String = ""
    Public RegistrationCode As String = ""
    Public CodeSuffix As String = ""

    ' Update and registration state: 更新 fills these from the update server's answer.
    Public chengxuqidonguser As String = ""
    Public wenbenyesno As String = ""
    Public sydaynum As String = "0"
    Public bb1 As Boolean = False
    Public cha2 As Boolean = False
    Public gengxinzhuangtai As String = ""
    Public banbenguanggao As String = ""
    Public shiyongjiaocheng As String = ""
    Public huanyingdongxiang As String = ""
    Public zhucecanshu1 As String = ""
    Public zhucecanshu2 As String = ""
    Public zhucebiaoshi As String = ""
    Public QQname As String = ""
    Public regtitle1 As String = ""
    Public regtitle2 As String = ""
    Public regtitle3 As String = ""
    Public regurl1 As String = ""
    Public regurl2 As String = ""
    Public regurl3 As String = ""
    Public regjc As String = ""
    Public jiaocheng As String = ""
    Public Tuisongyesno As String = ""
    Public shoujiduan As String = ""
    Public wangpanshengji As String = ""

    Private ReadOnly LogLock As New Object

    <DllImport("user32.dll")>
    Public Function ReleaseCapture() As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Reads key from [section] of a plain INI file; the default when the file, section or key is
    ''' missing. Section and key names match without regard to case, as the Windows profile API does.
    ''' </summary>
    Public Function GetIni(ByVal section As String, ByVal key As String, ByVal defaultValue As String, ByVal path As String) As String
        If Not File.Exists(path) Then Return defaultValue
        Dim inSection As Boolean = False
        For Each line As String In File.ReadAllLines(path)
            Dim text As String = line.Trim
            If text.StartsWith("[") Then
                inSection = String.Equals(text, "[" & section & "]", StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso IsKeyLine(text, key) Then
                Return text.Substring(text.IndexOf("="c) + 1).Trim
            End If
        Next
        Return defaultValue
    End Function

    ''' <summary>
    ''' Writes key=value into [section], replacing the old value, and creates the file and the
    ''' section when they are missing.
    ''' </summary>
    Public Sub SetIni(ByVal section As String, ByVal key As String, ByVal value As String, ByVal path As String)
        Dim lines As New List(Of String)
        If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path))
        Dim index As Integer = lines.FindIndex(Function(l) String.Equals(l.Trim, "[" & section & "]", StringComparison.OrdinalIgnoreCase))
        If index < 0 Then
            lines.Add("[" & section & "]")
            index = lines.Count - 1
        End If
        index += 1
        While index < lines.Count AndAlso Not lines(index).Trim.StartsWith("[") AndAlso Not IsKeyLine(lines(index).Trim, key)
            index += 1
        End While
        If index < lines.Count AndAlso IsKeyLine(lines(index).Trim, key) Then
            lines(index) = key & "=" & value
        Else
            lines.Insert(index, key & "=" & value)
        End If
        File.WriteAllLines(path, lines)
    End Sub

    Private Function IsKeyLine(ByVal text As String, ByVal key As String) As Boolean
        Return text.Contains("=") AndAlso String.Equals(text.Substring(0, text.IndexOf("="c)).Trim, key, StringComparison.OrdinalIgnoreCase)
    End Function

    ' The program hides its own strings; no decoder is part of this source, so these hand back
    ' what they are given and the copy runs as an unregistered trial.
    Public Function JieMi(ByVal text As String, ByVal key As String) As String
        Return text
    End Function

    Public Function JiaMi(ByVal text As String, ByVal key As String) As String
        Return text
    End Function

    Public Function GetMiyao(ByVal key As String) As String
        Return key
    End Function

    ''' <summary>
    ''' The text between the first startText and the next endText after it; empty when either is
    ''' missing.
    ''' </summary>
    Public Function Jiexi(ByVal startText As String, ByVal endText As String, ByVal text As String) As String
        Dim first As Integer = text.IndexOf(startText)
        If first < 0 Then Return ""
        first += startText.Length
        Dim last As Integer = text.IndexOf(endText, first)
        If last < 0 Then Return ""
        Return text.Substring(first, last - first)
    End Function

    ''' <summary>
    ''' Appends the time and the exception or text to Error.txt in the program's folder.
    ''' </summary>
    Public Sub 程序日志(ByVal x As Object)
        Try
            SyncLock LogLock
                File.AppendAllText(AppPath & "\Error.txt", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Convert.ToString(x) & vbCrLf)
            End SyncLock
        Catch
        End Try
    End Sub

    Public Sub ShowErrorMsg(ByVal ex As Exception)
        程序日志(ex)
        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Sub

    Public Sub 打开浏览器(ByVal url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            程序日志(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The page's text; throws when it can't be had.
    ''' </summary>
    Public Function GetHttpText(ByVal url As String) As String
        Using client As New WebClient
            client.Encoding = System.Text.Encoding.UTF8
            Return client.DownloadString(url)
        End Using
    End Function

    ''' <summary>
    ''' True when another program already listens on the port.
    ''' </summary>
    Public Function TestPort(ByVal port As Integer) As Boolean
        Try
            Dim probe As New TcpListener(IPAddress.Any, port)
            probe.Start()
            probe.Stop()
            Return False
        Catch ex As SocketException
            Return True
        End Try
    End Function

    ''' <summary>
    ''' A full-width digit (U+FF10 to U+FF19) as its ASCII digit.
    ''' </summary>
    Public Function ConvertToAscII(ByVal c As Char) As Char
        Return ChrW(AscW(c) - &HFEE0)
    End Function

    ''' <summary>
    ''' Fills the list with the column names of the table.
    ''' </summary>
    Public Sub GetAccess(ByVal table As String, ByVal list As ListBox)
        list.Items.Clear()
        For Each column As DataColumn In DatabaseHelper.ExecuteQuery("SELECT * FROM [" & table & "] WHERE 1=0").Columns
            list.Items.Add(column.ColumnName)
        Next
    End Sub

    Public Sub RecordTrialUse(ByVal code As String)
        程序日志("试用版拒绝条码: " & code)
    End Sub
End Module
