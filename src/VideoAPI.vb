Imports System.Runtime.InteropServices

''' <summary>
''' The Video for Windows capture calls that cVideo makes, with the Windows SDK values of their
''' constants.
''' </summary>
Public Class VideoAPI
    Public Const WS_CHILD As Integer = &H40000000
    Public Const WS_VISIBLE As Integer = &H10000000
    ''' <summary>
    ''' The capture messages are numbered from WM_USER (&amp;H400); for example
    ''' WM_CAP_DRIVER_CONNECT is &amp;H400 + 10 = &amp;H40A.
    ''' </summary>
    Private Const WM_CAP_START As Integer = &H400
    Public Const WM_CAP_DRIVER_CONNECT As Integer = WM_CAP_START + 10
    Public Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_CAP_START + 11
    Public Const WM_CAP_SAVEDIB As Integer = WM_CAP_START + 25
    Public Const WM_CAP_SET_PREVIEW As Integer = WM_CAP_START + 50
    Public Const WM_CAP_SET_PREVIEWRATE As Integer = WM_CAP_START + 52

    ''' <summary>
    ''' Fills the byte buffers with the ANSI name and version of the driver at the given index, and
    ''' returns False when no driver is there.
    ''' </summary>
    <DllImport("avicap32.dll")>
    Public Shared Function capGetDriverDescriptionA(ByVal wDriverIndex As Short, ByVal lpszName As Byte(), ByVal cbName As Integer, ByVal lpszVer As Byte(), ByVal cbVer As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Returns the capture window's handle, or IntPtr.Zero when creation fails; the title is read
    ''' as ANSI bytes up to a zero byte.
    ''' </summary>
    <DllImport("avicap32.dll")>
    Public Shared Function capCreateCaptureWindowA(ByVal lpszWindowName As Byte(), ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hWndParent As IntPtr, ByVal nID As Integer) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    End Function

    ''' <summary>
    ''' The IntPtr overload lets a message carry a pointer, such as the file name that
    ''' WM_CAP_SAVEDIB takes.
    ''' </summary>
    <DllImport("user32.dll")>
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function DestroyWindow(ByVal hWnd As IntPtr) As Boolean
    End Function
End Class
