Public Class 输入注册
    ''' <summary>
    ''' The trimmed code is saved to SN.txt in the zbarcam folder under AppUtilities.AppPath.
    ''' </summary>
    Private snFilePath As String = AppUtilities.AppPath & "\zbarcam\SN.txt"
    Private Sub 输入注册_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' Disabling the timer first means each click saves only once.
            Timer1.Enabled = False
            ' Overwrites the file rather than appending; a failure jumps to the empty Catch, so
            ' the form stays open without a message.
            My.Computer.FileSystem.WriteAllText(snFilePath, TextBox1.Text.Trim, False)
            MsgBox(AppUtilities.JieMi("ASyfV1q6JHoKvwG6uJEiW0usFYRBj/efJuGQ242G73bGm/174Gyirg==", AppUtilities.GetMiyao("RR631219")), 0, Nothing)
            Me.Close()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button1确定保存注册码_Click(sender As Object, e As EventArgs) Handles Button1确定保存注册码.Click
        Try
            ' Blank or whitespace-only input is rejected before the timer starts.
            If TextBox1.Text.Trim() = "" Then
                MsgBox("请输入注册码")
                TextBox1.Focus()
                Return
            End If

            ' The save runs about 500 ms later in Timer1_Tick, not here.
            Timer1.Interval = 500
            Timer1.Enabled = True
        Catch ex As Exception
        End Try

    End Sub
End Class
