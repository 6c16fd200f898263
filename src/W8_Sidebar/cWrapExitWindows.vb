' Enables the shutdown privilege on the current process token, then asks Windows to end the
' session in the chosen way. ExitWindows runs in a fixed order: it opens the token, looks up the
' privilege identifier, enables it, closes the token and then calls ExitWindowsEx.
Imports System.Runtime.InteropServices

Namespace W8_Sidebar
Public NotInheritable Class cWrapExitWindows

    Public Sub ExitWindows(ByVal how As Action, Optional ByVal Forced As Boolean = False)

        ' Get current process handle and token handle.
        ' Then, Get LUID (unique id) for system shutdown
        ' privilege. After all of these info are needed
        ' we are able to force windows to perform our request.

        Dim TokenHandle As IntPtr = IntPtr.Zero
        NativeMethods.OpenProcessToken(NativeMethods.GetCurrentProcess, 40, TokenHandle)

        ' The structure is laid out as a privilege set with one entry: a count, the 64-bit
        ' privilege identifier and its attribute, packed without padding.
        Dim privileges As LUID
        privileges.Count = 1
        privileges.PrivilegeLuid = 0
        privileges.Attribute = SE_PRIVILEGE_ENABLED

        Dim lpSystemName As String = Nothing
        ' Passing Nothing as the system name looks up the privilege on the local machine.
        NativeMethods.LookupPrivilegeValue(lpSystemName, "SeShutdownPrivilege", privileges.PrivilegeLuid)
        NativeMethods.AdjustTokenPrivileges(TokenHandle, False, privileges, 0, IntPtr.Zero, IntPtr.Zero)
        If TokenHandle <> IntPtr.Zero Then CloseHandle(TokenHandle)

        If Forced = False Then
            NativeMethods.ExitWindowsEx(how, 0)
        Else
            ' Forced adds 4 to the action value; for example, Restart (2) becomes 6.
            NativeMethods.ExitWindowsEx(how + LogOffEx, 0)
        End If

    End Sub

    Public Enum Action As Integer
        Shutdown = &H1
        Restart = &H2
        LogOff = &H0
        PowerOff = &H8
    End Enum

    Private Const LogOffEx As Integer = 4

    Private Const SE_PRIVILEGE_ENABLED As Integer = 2

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Private Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function

    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Friend Structure LUID
        Public Count As Integer
        Public PrivilegeLuid As Long
        Public Attribute As Integer
    End Structure

End Class

End Namespace
