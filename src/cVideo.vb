Public Class cVideo

    ' Here are the members / properties of the class
    Dim m_InstanceHandle As IntPtr

    Dim m_Handle As IntPtr
    Dim m_Width, m_Height As Integer


    ''' <summary>
    ''' Call this before StartWebCam. The preview window is created inside this parent handle at
    ''' this size.
    ''' </summary>
    Public Sub Initialize(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer)
        m_Handle = handle
        m_Width = width
        m_Height = height
    End Sub

    Public Sub StartWebCam()

        Dim m_Driver(100) As Byte
        Dim m_Description(100) As Byte

        ' Index 0 selects the first installed capture driver.
        VideoAPI.capGetDriverDescriptionA(0, m_Driver, 100, m_Description, 100)

        m_InstanceHandle = VideoAPI.capCreateCaptureWindowA(m_Driver, VideoAPI.WS_VISIBLE Or VideoAPI.WS_CHILD, 0, 0, m_Width, m_Height, m_Handle, 0)

        ' Preview settings are sent only if the driver connects.
        If VideoAPI.SendMessage(m_InstanceHandle, VideoAPI.WM_CAP_DRIVER_CONNECT, 0, 0) Then
            ' The rate is in milliseconds, so 100 gives about 10 preview frames per second.
            VideoAPI.SendMessage(m_InstanceHandle, VideoAPI.WM_CAP_SET_PREVIEWRATE, 100, 0)
            VideoAPI.SendMessage(m_InstanceHandle, VideoAPI.WM_CAP_SET_PREVIEW, -1, 0)
        End If

    End Sub

    Public Sub CloseWebcam()
        VideoAPI.SendMessage(m_InstanceHandle, VideoAPI.WM_CAP_DRIVER_DISCONNECT, 0, 0)
        VideoAPI.DestroyWindow(m_InstanceHandle)
    End Sub

    Public Sub GrabImage(ByVal hWnd As IntPtr, ByVal path As String)
        Dim pathPtr As IntPtr = Runtime.InteropServices.Marshal.StringToHGlobalAnsi(path)

        VideoAPI.SendMessage(m_InstanceHandle, VideoAPI.WM_CAP_SAVEDIB, 0, pathPtr)
        ' SendMessage waits for the save, so freeing the string afterwards is in order.
        Runtime.InteropServices.Marshal.FreeHGlobal(pathPtr)

    End Sub


End Class
