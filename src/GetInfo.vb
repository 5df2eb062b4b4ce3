Imports System.Management

''' <summary>
''' Hardware identifiers read through WMI. Each returns an empty string when the query fails.
''' </summary>
Module GetInfo
    ''' <summary>
    ''' The value is Win32_Processor's ProcessorId for the first processor WMI lists that has one.
    ''' </summary>
    Public Function GetCPUId() As String
        Return QueryFirst("SELECT ProcessorId FROM Win32_Processor", "ProcessorId")
    End Function

    Public Function GetDiskID() As String
        ' On a machine with several drives, the answer is the first drive WMI lists that has a
        ' serial number.
        Return QueryFirst("SELECT SerialNumber FROM Win32_DiskDrive", "SerialNumber")
    End Function

    Public Function GetMACAddress() As String
        ' Only adapters with IP enabled are searched, and the first one with an address gives the
        ' result.
        Return QueryFirst("SELECT MACAddress FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = TRUE", "MACAddress")
    End Function

    ''' <summary>
    ''' Walks the results in WMI's order and returns the first non-null value, trimmed; a query that
    ''' throws gives the same empty result as one that finds nothing.
    ''' </summary>
    Private Function QueryFirst(ByVal query As String, ByVal propertyName As String) As String
        Try
            For Each item As ManagementObject In New ManagementObjectSearcher(query).Get()
                If item(propertyName) IsNot Nothing Then Return item(propertyName).ToString.Trim
            Next
        Catch
        End Try
        Return ""
    End Function
End Module
