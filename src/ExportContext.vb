''' <summary>
''' The state of one grid export: the form whose progress bar shows it and the row being written.
''' </summary>
Public Class ExportContext
    Public Owner As Form1
    Public Progress As Integer

    Public Sub UpdateProgress()
        Owner.ProgressBar1进度条.Value = Progress
    End Sub
End Class
