''' <summary>
''' On load, moves the website link onto the bottom picture box at (2, 33) within it.
''' </summary>
Public Class 程序启动
    Private Sub 程序启动_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.LinkLabel1官网.Parent = Me.PictureBox2底
            Me.LinkLabel1官网.Location = New Point(2, 33)
        Catch ex As Exception
        End Try

    End Sub
End Class
