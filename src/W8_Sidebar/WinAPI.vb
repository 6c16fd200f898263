Namespace W8_Sidebar
''' <summary>
''' Interop to some Windows API functions
''' </summary>
Public Class WinAPI

    ''' <summary>
    ''' Predefined numeric values for the Windows registry API
    ''' </summary>
    Public Enum Hives As Integer
        ''' <summary>
        ''' The predefined root handles have the top bit set, so they read as negative numbers in a
        ''' signed Integer.
        ''' </summary>
        HKEY_CLASSES_ROOT = -2147483648
        HKEY_CURRENT_USER = -2147483647
        HKEY_LOCAL_MACHINE = -2147483646
        HKEY_USERS = -2147483645
    End Enum

    Friend NotInheritable Class NativeMethods

        ''' <summary>
        ''' SetLastError keeps the Win32 error for callers to read after a failed call, and the
        ''' returned Integer is itself a Win32 status code that is zero on success.
        ''' </summary>
        <Runtime.InteropServices.DllImport("advapi32.DLL", CharSet:=Runtime.InteropServices.CharSet.Unicode, SetLastError:=True)>
        Friend Shared Function RegOpenKeyEx(hKey As Integer, lpSubKey As String, ulOptions As Integer, samDesired As Integer,
                                            ByRef phkResult As IntPtr) As Integer
        End Function
        <Runtime.InteropServices.DllImport("advapi32.DLL", CharSet:=Runtime.InteropServices.CharSet.Unicode, SetLastError:=True)>
        Friend Shared Function RegQueryInfoKey(hKey As Integer, lpClass As String, lpcClass As Integer, lpReserved As Integer,
                                               lpcSubKey As Integer, lpcMaxSubKeyLen As Integer, lpcMaxClassLen As Integer,
                                               lpcValues As Integer, lpcMaxValueNameLen As Integer, lpcMaxValueLen As Integer,
                                               lpcbSecurityDescriptor As Integer, ByRef lpftLastWriteTime As Runtime.InteropServices.ComTypes.FILETIME) As Integer
        End Function
        <Runtime.InteropServices.DllImport("advapi32.DLL", CharSet:=Runtime.InteropServices.CharSet.Unicode, SetLastError:=True)>
        Friend Shared Function RegCloseKey(hKey As IntPtr) As Integer
        End Function

        ''' <summary>
        ''' The private constructor keeps this holder of shared declarations from being
        ''' instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

    End Class

#Region " Public interface "

    Private WINVER As Integer

    ''' <summary>
    ''' Convert a Win32 FILETIME to a .NET DateTime
    ''' </summary>
    ''' <param name="ft">FILETIME data type</param>
    ''' <returns>Local date and time</returns>
    Public Shared Function FileTimeToDateTime(ft As Runtime.InteropServices.ComTypes.FILETIME) As Date
        Dim dt As Date = Date.MaxValue
        Dim fidt As Long = ft.dwHighDateTime
        fidt = fidt << 32
        ' The mask treats the low half as unsigned, so a stored -1 adds 4294967295 instead of
        ' subtracting one.
        fidt += ft.dwLowDateTime And &HFFFFFFFFL
        Try
            dt = Date.FromFileTime(fidt)
        Catch ex As ArgumentOutOfRangeException
            dt = Date.MaxValue
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Convert a Win32 FILETIME to a .NET DateTime
    ''' </summary>
    ''' <param name="ft">FILETIME data type</param>
    ''' <returns>Universal time (UTC)</returns>
    Public Shared Function FileTimeToDateTimeUtc(ft As Runtime.InteropServices.ComTypes.FILETIME) As Date
        Dim dt As Date = Date.MaxValue
        Dim fidt As Long = ft.dwHighDateTime
        fidt = fidt << 32
        fidt += ft.dwLowDateTime And &HFFFFFFFFL
        Try
            ' The tick count is combined as in the local version, but the result keeps UTC with no
            ' time-zone shift.
            dt = Date.FromFileTimeUtc(fidt)
        Catch ex As ArgumentOutOfRangeException
            dt = Date.MaxValue
        End Try
        Return dt
    End Function

#End Region

End Class
End Namespace
