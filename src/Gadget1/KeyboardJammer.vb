Imports System.Runtime.InteropServices

Namespace Gadget1
''' <summary>
''' While the start menu's window exists, a low-level keyboard hook swallows the Windows keys, so
''' they do not open the system's own Start screen over it. Where the hook cannot be set the menu
''' simply works without it.
''' </summary>
Public NotInheritable Class KeyboardJammer

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Delegate Function LowLevelKeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Kept in a field so the delegate is not collected while Windows still calls it.
    ''' </summary>
    Private Shared hookProc As LowLevelKeyboardProc = AddressOf KeyboardProc
    Private Shared hookId As IntPtr = IntPtr.Zero

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As LowLevelKeyboardProc, ByVal hMod As IntPtr, ByVal dwThreadId As UInteger) As IntPtr
    End Function
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function UnhookWindowsHookEx(ByVal hhk As IntPtr) As Boolean
    End Function
    <DllImport("user32.dll")> _
    Private Shared Function CallNextHookEx(ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    <DllImport("kernel32.dll")> _
    Private Shared Function GetModuleHandle(ByVal lpModuleName As String) As IntPtr
    End Function

    Public Shared Sub Jam()
        If hookId <> IntPtr.Zero Then Exit Sub
        Try
            hookId = SetWindowsHookEx(WH_KEYBOARD_LL, hookProc, GetModuleHandle(Nothing), 0)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub UnJam()
        If hookId = IntPtr.Zero Then Exit Sub
        Try
            UnhookWindowsHookEx(hookId)
        Catch ex As Exception
        End Try
        hookId = IntPtr.Zero
    End Sub

    ''' <summary>
    ''' The first field of the KBDLLHOOKSTRUCT at lParam is the virtual-key code; a non-zero
    ''' result stops the key.
    ''' </summary>
    Private Shared Function KeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        If nCode >= 0 Then
            Dim vkCode As Integer = Marshal.ReadInt32(lParam)
            If vkCode = Keys.LWin Or vkCode = Keys.RWin Then Return New IntPtr(1)
        End If
        Return CallNextHookEx(hookId, nCode, wParam, lParam)
    End Function

End Class
End Namespace
