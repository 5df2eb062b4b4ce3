''' <summary>
''' Form that opens a fixed test query in WebBrowser1 at the address in TextBox1 plus the port in
''' 端口, when it loads and when Button1转到 is clicked.
''' </summary>
Public Class Form2_测试
    ''' <summary>
    ''' The caller must set IP and 端口 before the form loads, because Load reads them.
    ''' </summary>
    Public IP As String = ""
    Public 端口 As String = ""

    Private Sub Button1转到_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1转到.Click
        Try
            WebBrowser1.Navigate(TextBox1.Text & ":" & 端口 & "?action=TestOK&Ghao=123&Bhao=ABc")
        Catch
        End Try
    End Sub

    Private Sub Form2_测试_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Drops ":port" from IP so it isn't doubled, e.g. "host:80" with port "80" shows
            ' "host".
            TextBox1.Text = IP.Replace(":" & 端口, "")
            WebBrowser1.Navigate(TextBox1.Text.Trim & ":" & 端口 & "?action=TestOK&Ghao=123&Bhao=ABc")
        Catch
        End Try
    End Sub
End Class
