Imports System.Windows.Forms
Imports System.Data
Imports System.Text
Imports System.Data.OleDb
Module DatabaseHelper
    '======================================================================
    '函数名 :GetConnectionString
    '参数   :无
    '返回值 :连接字符串
    '描述   :获取数据库连接字符串
    Public Function GetConnectionString() As String
        ' The database file must be data.mdb in the program's startup folder. The Jet 4.0 provider
        ' runs only in 32-bit processes.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + (Application.StartupPath) + "/data.mdb"
    End Function

    '======================================================================
    '函数名 :ExecuteQuery
    '参数   :SQL 字符串
    '返回值 :数据表
    '描述   :执行SQL语句
    Public Function ExecuteQuery(ByVal SQL As String) As DataTable
        Try
            Dim sbSQL As New StringBuilder
            Using con As OleDbConnection = New OleDbConnection
                con.ConnectionString = GetConnectionString()
                con.Open()

                Dim dataset As DataTable
                sbSQL.Append(SQL)
                Dim cmd As OleDbCommand = New OleDbCommand(sbSQL.ToString(), con)
                Dim sda As OleDbDataAdapter = New OleDbDataAdapter(cmd)
                dataset = New DataTable
                sda.Fill(dataset)
                con.Close()
                Return dataset
            End Using
        Catch ex As Exception
            ' On failure the SQL and the error are logged and an empty table is returned, so
            ' callers cannot tell an error from a query with no rows.
            AppUtilities.程序日志(SQL)
            AppUtilities.程序日志(ex)
            Return New DataTable
        End Try
    End Function

    Public Function ExecuteCommand(ByVal SQL As String) As Boolean
        Try
            Dim sbSQL As New StringBuilder
            Using con As OleDbConnection = New OleDbConnection
                con.ConnectionString = GetConnectionString()
                con.Open()
                sbSQL.Append(SQL)
                Dim cmd As OleDbCommand = New OleDbCommand(sbSQL.ToString(), con)
                cmd.ExecuteNonQuery()
                con.Close()
            End Using
            Return True
        Catch ex As Exception
            ' Returns False only when opening or executing throws.
            AppUtilities.程序日志(SQL)
            AppUtilities.程序日志(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' 插入数据到ACCESS返回自增ID
    ''' </summary>
    Public Function ExecuteInsertAndGetId(ByVal sql As String) As Integer

        Try
            Using Conn As OleDbConnection = New OleDbConnection(GetConnectionString())
                Dim Command As OleDbCommand = New OleDbCommand(sql, Conn)
                Conn.Open()
                Command.Connection = Conn
                ' Zero affected rows returns 0, so callers treat 0 as "no new ID".
                If Command.ExecuteNonQuery > 0 Then
                    ' Jet keeps @@identity per connection, so it must run on the same open connection
                    ' as the insert.
                    Dim sqlid As OleDbCommand = New OleDbCommand("select @@identity ", Conn)
                    Dim Id As Integer
                    Try
                        ' A null or non-numeric result becomes 0 rather than an error.
                        Id = CInt(sqlid.ExecuteScalar())
                    Catch
                        Id = 0
                    End Try
                    Conn.Close()
                    Return Id
                Else
                    Conn.Close()
                    Return 0
                End If
            End Using
        Catch ex As Exception
            AppUtilities.程序日志(sql)
            AppUtilities.程序日志(ex)
            Return 0
        End Try
    End Function
End Module
