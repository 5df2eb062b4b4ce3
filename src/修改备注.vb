Imports System.Data.OleDb

Public Class 修改备注
    ''' <summary>
    ''' Saves the text as the remark of the danhao row whose id the caller put in TextBox1.Tag.
    ''' </summary>
    Private Sub Button1确定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1确定.Click
        Try
            Using con As New OleDbConnection(DatabaseHelper.GetConnectionString())
                Dim cmd As New OleDbCommand("UPDATE [danhao] SET remark=? WHERE id=?", con)
                cmd.Parameters.AddWithValue("@remark", TextBox1.Text)
                cmd.Parameters.AddWithValue("@id", CInt(TextBox1.Tag))
                con.Open()
                cmd.ExecuteNonQuery()
                con.Close()
            End Using
            Me.Close()
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
End Class
