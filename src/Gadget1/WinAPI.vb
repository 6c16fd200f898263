' Declares the Unicode advapi32 registry calls for opening, querying and closing keys, along with
' the predefined hive handles. It also converts FILETIME structures into DateTime values. Both
' converters join the two 32-bit halves into one 64-bit tick count and return DateTime.MaxValue
' when that count cannot be converted.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes

Namespace Gadget1
    Public Class WinAPI
        ''' <summary>
        ''' The hive values are the predefined HKEY handles written as signed 32-bit values, so they
        ''' can be passed straight to the Integer hKey parameters.
        ''' </summary>
        Public Enum Hives As Integer
            HKEY_CLASSES_ROOT = &H80000000
            HKEY_CURRENT_USER = &H80000001
            HKEY_LOCAL_MACHINE = &H80000002
            HKEY_USERS = &H80000003
        End Enum
        'RegOpenKeyEx
        Declare Unicode Function RegOpenKeyEx Lib "advapi32.DLL" Alias "RegOpenKeyEx" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As IntPtr) As Integer
        '_In_ HKEY    hKey,
        '_Out_opt_ LPTSTR  lpClass,
        '_Inout_opt_ LPDWORD lpcClass,
        '_Reserved_ LPDWORD lpReserved,
        '_Out_opt_ LPDWORD lpcSubKeys,
        '_Out_opt_ LPDWORD lpcMaxSubKeyLen,
        '_Out_opt_ LPDWORD lpcMaxClassLen,
        '_Out_opt_ LPDWORD lpcValues,
        '_Out_opt_ LPDWORD lpcMaxValueNameLen,
        '_Out_opt_ LPDWORD lpcMaxValueLen,
        '_Out_opt_ LPDWORD lpcbSecurityDescriptor,
        '_Out_opt_ PFILETIME lpftLastWriteTime
        Declare Unicode Function RegQueryInfoKey Lib "advapi32.DLL" Alias "RegQueryInfoKey" (ByVal hKey As Integer, ByVal lpClass As String, ByVal lpcClass As Integer, ByVal lpReserved As Integer, ByVal lpcSubKey As Integer, ByVal lpcMaxSubKeyLen As Integer, ByVal lpcMaxClassLen As Integer, ByVal lpcValues As Integer, ByVal lpcMaxValueNameLen As Integer, ByVal lpcMaxValueLen As Integer, ByVal lpcbSecurityDescriptor As Integer, ByRef lpftLastWriteTime As ComTypes.FILETIME) As Integer
        'RegCloseKey
        Declare Unicode Function RegCloseKey Lib "advapi32.DLL" Alias "RegCloseKey" (ByVal hKey As IntPtr) As Integer
        Private WINVER As Integer
        Public Shared Function FileTimeToDateTime(ByVal ft As ComTypes.FILETIME) As DateTime
            Dim fDateTime As DateTime = DateTime.MaxValue
            ' dwLowDateTime is a signed Integer, so it is masked to keep a negative low half from
            ' sign-extending. For example, a low half of -1 becomes 4294967295 instead of
            ' subtracting from the shifted high half.
            Dim filetime As Long = (CType(ft.dwHighDateTime, Long) << &H20) + (ft.dwLowDateTime And &HFFFFFFFFL)
            Try
                fDateTime = DateTime.FromFileTime(filetime)
            Catch ex As ArgumentOutOfRangeException
                fDateTime = DateTime.MaxValue
            End Try
            Return fDateTime
        End Function

        ''' <summary>
        ''' Uses the same assembly and fallback as FileTimeToDateTime, but returns the time as UTC
        ''' without local time-zone conversion.
        ''' </summary>
        Public Shared Function FileTimeToDateTimeUtc(ByVal ft As ComTypes.FILETIME) As DateTime
            Dim fDateTime As DateTime = DateTime.MaxValue
            Dim filetime As Long = (CType(ft.dwHighDateTime, Long) << &H20) + (ft.dwLowDateTime And &HFFFFFFFFL)
            Try
                fDateTime = DateTime.FromFileTimeUtc(filetime)
            Catch ex As ArgumentOutOfRangeException
                fDateTime = DateTime.MaxValue
            End Try
            Return fDateTime
        End Function
    End Class
End Namespace
