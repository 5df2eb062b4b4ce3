Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Public Class Form2_条码详细数据
    ''' <summary>
    ''' Barcode the caller sets before the form loads. Every query filters on it, with single quotes
    ''' doubled so the value stays inside the SQL string literal.
    ''' </summary>
    Public 条码 As String = ""
    ''' <summary>
    ''' The extra SQL fragment must begin with " and ..." because it is placed between the tiaoma
    ''' condition and ORDER BY. An empty string returns every row for the barcode, newest scan
    ''' (time2) first.
    ''' </summary>
    Public Sub 读取数据(ByVal sqlstr As String)
        Try
            Try
                ' Unbinds the previous result before rebinding. Any error here is ignored so the
                ' reload still goes ahead.
                DataGridView1.DataSource = Nothing
            Catch : End Try
            Dim ds As DataTable = DatabaseHelper.ExecuteQuery("SELECT * FROM [tiaomashuju] where tiaoma='" & Replace(条码, "'", "''") & "' " & sqlstr & " ORDER BY time2 DESC ")
            ' Columns map to database fields by name. Because Load turns off AutoGenerateColumns,
            ' only these seven columns appear.
            Column1条码.DataPropertyName = "tiaoma"
            Column1统计时间.DataPropertyName = "time"
            Column1工号.DataPropertyName = "Ghao"
            Column1编号.DataPropertyName = "Bhao"
            Column1备注.DataPropertyName = "beizhu2"
            Column1扫描时间.DataPropertyName = "time2"
            Column1数量.DataPropertyName = "shuliang"
            DataGridView1.DataSource = ds
            ' Sums shuliang over the returned rows; for example, rows holding 2, 5 and 1 give
            ' "统计:8个". If a value cannot convert to Integer, the outer catch logs it, leaving the
            ' grid bound but the label unchanged.
            Dim shuliang As Integer = 0
            For Each dr As DataRow In ds.Rows
                shuliang += dr("shuliang")
            Next
            Label1统计.Text = "统计:" & shuliang & "个"
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub Form2_条码详细数据_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This must be set before the first 读取数据 call, so the grid keeps its designer columns
            ' instead of adding one per field.
            DataGridView1.AutoGenerateColumns = False
            DateTimePicker1开始时间.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            DateTimePicker1开始时间.Format = DateTimePickerFormat.Custom
            DateTimePicker1结束时间.CustomFormat = "yyyy-MM-dd HH:mm:ss"
            DateTimePicker1结束时间.Format = DateTimePickerFormat.Custom
            读取数据("")
        Catch : End Try
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number, right-aligned, in the row header. The rectangle is 4 pixels
    ''' narrower than the header, so RowIndex 0 shows "1".
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        '序列号
        Try
            Dim rect As New Rectangle(e.RowBounds.Location.X, e.RowBounds.Location.Y, DataGridView1.RowHeadersWidth - 4, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), DataGridView1.RowHeadersDefaultCellStyle.Font, rect, DataGridView1.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        Catch : End Try
    End Sub

    Private Sub Button1开始搜索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1开始搜索.Click
        Try
            Dim sqlstr1 As String = ""
            Dim soso1 As String = TextBox1搜索单号.Text.Trim
            If soso1 <> "" Then
                soso1 = soso1.Replace("'", "''")
                ' Only these three combo texts add a condition, and each is a substring LIKE match
                ' with % on both sides. Any other combo text ignores the typed keyword.
                Select Case ComboBox1搜索条件.Text
                    Case "工号"
                        sqlstr1 = " and  Ghao like '%" & soso1 & "%'  "
                    Case "编号"
                        sqlstr1 = " and  Bhao like '%" & soso1 & "%'  "
                    Case "扫描备注"
                        sqlstr1 = " and beizhu2 like '%" & soso1 & "%'"
                End Select
            End If
            ' Date parts are joined without zero-padding, so 7 minutes is written as 7, not 07.
            ' The string is later wrapped in # delimiters as a date literal.
            Dim time1 As String = DateTimePicker1开始时间.Value.Year & "-" & DateTimePicker1开始时间.Value.Month & "-" & DateTimePicker1开始时间.Value.Day & " " & DateTimePicker1开始时间.Value.Hour & ":" & DateTimePicker1开始时间.Value.Minute & ":" & DateTimePicker1开始时间.Value.Second
            Dim time2 As String = DateTimePicker1结束时间.Value.Year & "-" & DateTimePicker1结束时间.Value.Month & "-" & DateTimePicker1结束时间.Value.Day & " " & DateTimePicker1结束时间.Value.Hour & ":" & DateTimePicker1结束时间.Value.Minute & ":" & DateTimePicker1结束时间.Value.Second
            ' Checked is the picker's own checkbox. Both checked gives an inclusive BETWEEN, one
            ' checked leaves the other side open, and neither adds no time filter.
            If DateTimePicker1开始时间.Checked And DateTimePicker1结束时间.Checked Then
                sqlstr1 &= " and [time] BETWEEN  #" & time1 & "# AND #" & time2 & "#"
            ElseIf DateTimePicker1开始时间.Checked Then
                sqlstr1 &= " and  [time] >= #" & time1 & "#  "
            ElseIf DateTimePicker1结束时间.Checked Then
                sqlstr1 &= " and  [time] <= #" & time2 & "# "
            End If
            读取数据(sqlstr1)
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub

    Private Sub 导出数据到ExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出数据到ExcelToolStripMenuItem.Click
        Try
            Try
                ProgressBar1进度条.Visible = True
                ' The maximum is RowCount - 1 because the export loop reports zero-based row
                ' indexes. On an empty grid the value -1 is rejected, so the catch logs it and no
                ' export starts.
                ProgressBar1进度条.Maximum = DataGridView1.RowCount - 1
                ProgressBar1进度条.Value = 0
                ' The worker thread immediately marshals the export back to the UI thread, so the
                ' dialog, the grid and the progress bar are all touched from the UI thread.
                Dim m_thread As New System.Threading.Thread(AddressOf 导出线程)
                m_thread.Start()
            Catch ex As Exception
                AppUtilities.程序日志(ex)
            End Try
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
    End Sub
    ''' <summary>
    ''' 文件类型 1 with mode 0 or 2 sets the .xls filter; 文件类型 2 with mode 1 or 2 sets the .txt filter.
    ''' Either way the content is tab-separated text. Mode 2 writes only the Column1单号 column; other
    ''' modes write every column.
    ''' </summary>
    Private Sub 导出表格(ByVal dgv As DataGridView, ByVal 文件类型 As Integer, ByVal 导出模式 As Integer)
        Try
            Dim sfd As New SaveFileDialog
            If 文件类型 = 1 AndAlso (导出模式 = 0 Or 导出模式 = 2) Then
                sfd.Filter = "Execl files (*.xls)|*.xls"
                sfd.Title = "保存为Excel文件"
            End If
            If 文件类型 = 2 AndAlso (导出模式 = 1 Or 导出模式 = 2) Then
                sfd.Filter = "TXT files (*.txt)|*.txt"
                sfd.Title = "保存为TXT文件"
            End If
            sfd.FilterIndex = 0
            sfd.RestoreDirectory = True
            sfd.CreatePrompt = True
            Dim file_path As String = ""
            If sfd.ShowDialog() = DialogResult.OK Then
                Dim stream As Stream = sfd.OpenFile()
                file_path = sfd.FileName
                ' Encoding.GetEncoding(0) selects the system's default ANSI code page.
                Dim writer As StreamWriter = New StreamWriter(stream, Encoding.GetEncoding(0))
                Dim cell As String = "" '列名  
                Try
                    If 导出模式 = 2 Then
                        cell = dgv.Columns("Column1单号").HeaderText.ToString
                    Else
                        For i As Integer = 0 To dgv.ColumnCount - 1
                            If i > 0 Then
                                cell &= vbTab '不是每一行第一个单元   
                            End If
                            cell &= dgv.Columns(i).HeaderText.ToString
                        Next
                    End If
                    writer.WriteLine(cell) '写入列名   
                    For j As Integer = 0 To dgv.Rows.Count - 1  '写入数据  
                        Dim line As String = ""
                        If 导出模式 = 2 Then
                            If dgv.Rows(j).Cells("Column1单号").Value Is Nothing Then
                                line &= ""
                            Else
                                line = dgv.Rows(j).Cells("Column1单号").Value.ToString.Trim
                            End If
                        Else
                            For i As Integer = 0 To dgv.Columns.Count - 1
                                If i > 0 Then
                                    line &= vbTab '不是每一行第一个单元   
                                End If
                                ' A null cell becomes an empty field. Other values are trimmed, so
                                ' leading and trailing spaces are dropped.
                                If dgv.Rows(j).Cells(i).Value Is Nothing Then
                                    line &= ""
                                Else
                                    line &= dgv.Rows(j).Cells(i).Value.ToString.Trim
                                End If
                            Next
                        End If
                        writer.WriteLine(line) '写入数据   
                        Try
                            Dim kj As Integer = j
                            ' j is copied so the lambda captures this iteration's value. Invoke
                            ' runs synchronously here, so the bar tracks the rows as they are
                            ' written.
                            Invoke(New MethodInvoker(Sub() ProgressBar1进度条.Value = kj))
                        Catch : End Try
                    Next
                    ' Closed here so the file is complete before offering to open it. The repeat
                    ' Close in Finally then has no further effect.
                    writer.Close()
                    stream.Close()
                    If MsgBox("导出成功，是否打开导出文件？", MsgBoxStyle.YesNo, "导出成功") = MsgBoxResult.Yes Then
                        ' Opens the file with the program the shell associates with its extension.
                        System.Diagnostics.Process.Start(file_path)
                    End If
                Catch ex As Exception
                    AppUtilities.程序日志(ex)
                Finally
                    writer.Close()
                    stream.Close()
                End Try
            End If
        Catch ex As Exception
            AppUtilities.程序日志(ex)
        End Try
        ' Runs after success, cancel or error, so the bar is always hidden again.
        ProgressBar1进度条.Visible = False
    End Sub
    ''' <summary>
    ''' The three export entry points differ only in arguments: (1,0) gives Excel with all columns,
    ''' (2,1) text with all columns, (2,2) text with the single column. The menu handler above
    ''' starts this one.
    ''' </summary>
    Public Sub 导出线程()
        Try
            ' The worker blocks until the export finishes on the UI thread. Exceptions are
            ' swallowed here because 导出表格 already logs its own.
            Invoke(New MethodInvoker(Sub() 导出表格(DataGridView1, 1, 0)))
        Catch : End Try
    End Sub
    Public Sub 导出线程1()
        Try
            Invoke(New MethodInvoker(Sub() 导出表格(DataGridView1, 2, 1)))
        Catch : End Try
    End Sub
    Public Sub 导出线程2()
        Try
            Invoke(New MethodInvoker(Sub() 导出表格(DataGridView1, 2, 2)))
        Catch : End Try
    End Sub
End Class
