Imports System.Runtime.InteropServices
Imports Microsoft.Win32.SafeHandles

Namespace W8_Sidebar
''' <summary>
''' The Windows API functions that the forms and helper classes call. PanelSideInfoPerform imports
''' this class and calls mouse_event, ReleaseCapture and SendMessage without the class name.
''' </summary>
Friend NotInheritable Class NativeMethods

    <DllImport("user32.dll")>
    Friend Shared Sub mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dwData As Integer, ByVal dwExtraInfo As IntPtr)
    End Sub
    <DllImport("user32.dll")>
    Friend Shared Function ReleaseCapture() As Boolean
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal Msg As Integer, ByVal wParam As Integer, ByRef lParam As PARAFORMAT) As IntPtr
    End Function
    ''' <summary>
    ''' The position is in screen coordinates, as ContextMenuStrip.Show(x, y) expects.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function GetCursorPos(ByRef lpPoint As Point) As Boolean
    End Function
    <DllImport("user32.dll", SetLastError:=True)>
    Friend Shared Function ExitWindowsEx(ByVal uFlags As Integer, ByVal dwReason As Integer) As Boolean
    End Function

    ''' <summary>
    ''' A pseudo handle for the calling process, which is never closed.
    ''' </summary>
    <DllImport("kernel32.dll")>
    Friend Shared Function GetCurrentProcess() As IntPtr
    End Function
    ''' <summary>
    ''' -1 for both sizes trims the working set of the process as far as Windows can.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)>
    Friend Shared Function SetProcessWorkingSetSize(ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As IntPtr, ByVal dwMaximumWorkingSetSize As IntPtr) As Boolean
    End Function
    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Shared Function CreateWaitableTimer(ByVal lpTimerAttributes As IntPtr, ByVal bManualReset As Boolean, ByVal lpTimerName As String) As SafeWaitHandle
    End Function
    ''' <summary>
    ''' A negative pDueTime is relative, in 100-nanosecond units. fResume wakes the machine from
    ''' sleep when the timer fires.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)>
    Friend Shared Function SetWaitableTimer(ByVal hTimer As SafeWaitHandle, ByRef pDueTime As Long, ByVal lPeriod As Integer, ByVal pfnCompletionRoutine As IntPtr, ByVal lpArgToCompletionRoutine As IntPtr, ByVal fResume As Boolean) As Boolean
    End Function

    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function OpenProcessToken(ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    End Function
    <DllImport("advapi32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Shared Function LookupPrivilegeValue(ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As Long) As Boolean
    End Function
    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function AdjustTokenPrivileges(ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Boolean, ByRef NewState As cWrapExitWindows.LUID, ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, ByVal ReturnLength As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' These two take and return a one-byte BOOLEAN, not a four-byte BOOL.
    ''' </summary>
    <DllImport("powrprof.dll")>
    Friend Shared Function IsPwrHibernateAllowed() As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function
    <DllImport("powrprof.dll", SetLastError:=True)>
    Friend Shared Function SetSuspendState(<MarshalAs(UnmanagedType.U1)> ByVal bHibernate As Boolean, <MarshalAs(UnmanagedType.U1)> ByVal bForce As Boolean, <MarshalAs(UnmanagedType.U1)> ByVal bWakeupEventsDisabled As Boolean) As <MarshalAs(UnmanagedType.U1)> Boolean
    End Function

    <DllImport("shell32.dll")>
    Friend Shared Sub SHChangeNotify(ByVal wEventId As Integer, ByVal uFlags As Integer, ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)
    End Sub
    ''' <summary>
    ''' A Nothing root path empties the recycle bins of all drives. The result is an HRESULT.
    ''' </summary>
    <DllImport("shell32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SHEmptyRecycleBin(ByVal hwnd As IntPtr, ByVal pszRootPath As String, ByVal dwFlags As RecycleFlags) As UInteger
    End Function
    <DllImport("shell32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)>
    Friend Shared Function ShellExecuteEx(ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean
    End Function
    ''' <summary>
    ''' Returns 0 on success.
    ''' </summary>
    <DllImport("shell32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SHFileOperation(ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
    End Function

    <DllImport("uxtheme.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SetWindowTheme(ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer
    End Function

    <Flags>
    Friend Enum RecycleFlags As UInteger
        SHRB_NOCONFIRMATION = &H1
    End Enum

    ''' <summary>
    ''' This has the PARAFORMAT2 layout, because line spacing exists only there. The rich edit
    ''' control reads cbSize to tell the two apart.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Friend Structure PARAFORMAT
        Public cbSize As Integer
        Public dwMask As Integer
        Public wNumbering As Short
        Public wReserved As Short
        Public dxStartIndent As Integer
        Public dxRightIndent As Integer
        Public dxOffset As Integer
        Public wAlignment As Short
        Public cTabCount As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)>
        Public rgxTabs As Integer()
        Public dySpaceBefore As Integer
        Public dySpaceAfter As Integer
        Public dyLineSpacing As Integer
        Public sStyle As Short
        Public bLineSpacingRule As Byte
        Public bOutlineLevel As Byte
        Public wShadingWeight As Short
        Public wShadingStyle As Short
        Public wNumberingStart As Short
        Public wNumberingStyle As Short
        Public wNumberingTab As Short
        Public wBorderSpace As Short
        Public wBorderWidth As Short
        Public wBorders As Short
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Friend Structure SHELLEXECUTEINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As IntPtr
        Public lpVerb As String
        Public lpFile As String
        Public lpParameters As String
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        Public lpClass As String
        Public hkeyClass As IntPtr
        Public dwHotKey As Integer
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure

    ''' <summary>
    ''' pFrom is a list of paths, each ending in a null, with one more null after the last.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Friend Structure SHFILEOPSTRUCT
        Public hwnd As IntPtr
        Public wFunc As Integer
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As IntPtr
        Public lpszProgressTitle As String
    End Structure

    ''' <summary>
    ''' The private constructor keeps this holder of Shared declarations from being instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
End Namespace
