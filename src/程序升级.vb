''' <summary>
''' Upgrade prompt dialog: confirming hands DialogResult.OK back to whoever showed it, while every
''' other choice closes it without OK, two of them after opening a web page in the browser.
''' </summary>
Public Class 程序升级

    Private Sub Button1暂不升级_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1暂不升级.Click
        Try
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button1确定升级_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1确定升级.Click
        Try
            ' On a modally shown form, setting DialogResult closes it and returns OK to the
            ' caller, which is how an upgrade is requested.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch exc As Exception
            AppUtilities.程序日志(exc)
        End Try
    End Sub

    Private Sub Button2转到网盘升级_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2转到网盘升级.Click
        Try
            AppUtilities.打开浏览器(AppUtilities.wangpanshengji)
            Me.Close()
        Catch exc As Exception
            AppUtilities.程序日志(exc)
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            AppUtilities.打开浏览器("http://www.software-vendor.example/")
            Me.Close()
        Catch exc As Exception
            AppUtilities.程序日志(exc)
        End Try
    End Sub
End Class
