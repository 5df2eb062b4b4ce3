Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox1过虑重启记录 As System.Windows.Forms.CheckBox
    Friend WithEvents DefaultTextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboBox1叮咚 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Returns one local address of this host as text, or Nothing when the lookup fails, since the
    ''' Catch path never assigns the result.
    ''' </summary>
    Private Shared Function GetLocalIpAddress() As String
        Try
            Dim hostName As String = System.Net.Dns.GetHostName
            Dim hostEntry As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(hostName)
            If hostEntry.AddressList.Length > 1 Then
                ' The seed is only a placeholder: the first address replaces it, and a later one
                ' only when it is shorter, so the shortest address of the host is returned.
                Dim address As String = "255.255.255.255"
                For Each candidate As System.Net.IPAddress In hostEntry.AddressList
                    ' The comparison is strict, so among addresses of equal length the first one
                    ' in AddressList is kept.
                    If address = "255.255.255.255" OrElse candidate.ToString.Length < address.Length Then
                        address = candidate.ToString
                    End If
                Next

                GetLocalIpAddress = address
            Else
                ' This branch also covers an empty AddressList. Index 0 then throws, and the Catch
                ' below handles it.
                GetLocalIpAddress = hostEntry.AddressList(0).ToString
            End If
        Catch ex As Exception
            ' The exception is handled here rather than rethrown, so callers must be ready for a
            ' Nothing result.
            AppUtilities.程序日志(ex)
        End Try
    End Function

End Class
