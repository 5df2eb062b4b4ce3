Imports System.Runtime.InteropServices
Imports System.Text

Namespace SaomiaoTest2
    ''' <summary>
    ''' A low-level keyboard hook (WH_KEYBOARD_LL) that gathers the scanner gun's keystrokes and
    ''' raises BarCodeEvent with the gathered code when Enter comes. The hook runs through user32, so
    ''' Start throws where that library is missing.
    ''' </summary>
    Public Class BardCodeHooK
        Public Structure BarCodes
            Public BarCode As String
            Public IsValid As Boolean
        End Structure

        Public Delegate Sub BardCodeDeletegate(ByVal barCode As BarCodes)
        Public Event BarCodeEvent As BardCodeDeletegate

        Private Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

        <DllImport("user32.dll")>
        Private Shared Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
        End Function

        <DllImport("user32.dll")>
        Private Shared Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean
        End Function

        <DllImport("user32.dll")>
        Private Shared Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        End Function

        <DllImport("user32.dll")>
        Private Shared Function GetKeyboardState(ByVal keyState As Byte()) As Boolean
        End Function

        <DllImport("user32.dll")>
        Private Shared Function ToUnicode(ByVal virtKey As Integer, ByVal scanCode As Integer, ByVal keyState As Byte(), ByVal buffer As StringBuilder, ByVal bufferSize As Integer, ByVal flags As Integer) As Integer
        End Function

        Private Const WH_KEYBOARD_LL As Integer = 13
        Private Const WM_KEYDOWN As Integer = &H100

        Private hookHandle As Integer = 0
        ' Kept in a field so the collector does not free the callback while the hook holds it.
        Private hookProcedure As HookProc
        Private keys As New StringBuilder

        Public Function Start() As Boolean
            If hookHandle = 0 Then
                hookProcedure = AddressOf KeyboardHookProc
                hookHandle = SetWindowsHookEx(WH_KEYBOARD_LL, hookProcedure, Marshal.GetHINSTANCE(GetType(BardCodeHooK).Module), 0)
            End If
            Return hookHandle <> 0
        End Function

        Public Function [Stop]() As Boolean
            If hookHandle <> 0 AndAlso UnhookWindowsHookEx(hookHandle) Then hookHandle = 0
            Return hookHandle = 0
        End Function

        ''' <summary>
        ''' lParam points to a KBDLLHOOKSTRUCT: the virtual key code, then the scan code.
        ''' </summary>
        Private Function KeyboardHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
            If nCode >= 0 AndAlso wParam = WM_KEYDOWN Then
                Dim virtKey As Integer = Marshal.ReadInt32(lParam)
                If virtKey = System.Windows.Forms.Keys.Enter Then
                    Dim codes As BarCodes
                    codes.BarCode = keys.ToString
                    codes.IsValid = keys.Length > 0
                    keys.Clear()
                    RaiseEvent BarCodeEvent(codes)
                Else
                    Dim keyState(255) As Byte
                    Dim chars As New StringBuilder(2)
                    GetKeyboardState(keyState)
                    If ToUnicode(virtKey, Marshal.ReadInt32(lParam, 4), keyState, chars, chars.Capacity, 0) > 0 Then keys.Append(chars.ToString)
                End If
            End If
            Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
        End Function
    End Class
End Namespace
