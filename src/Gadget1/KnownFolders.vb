Imports System.Runtime.InteropServices

Namespace Gadget1
''' <summary>
''' Looks up the path of a known folder through the shell. A folder the system lacks makes the
''' shell fail, which is raised as a COMException (an ExternalException).
''' </summary>
Public NotInheritable Class KnownFolders

    ''' <summary>
    ''' The FOLDERID of each KnownFolder member, in the enum's order.
    ''' </summary>
    Private Shared ReadOnly FolderIds As String() = {
        "{56784854-C6CB-462B-8169-88E350ACB882}", "{B4BFCC3A-DB2C-424C-B029-7FE99A87C641}",
        "{FDD39AD0-238F-46AF-ADB4-6C85480369C7}", "{374DE290-123F-4565-9164-39C4925E467B}",
        "{1777F761-68AD-4D8A-87BD-30B759FA33DD}", "{BFB9D5E0-C6A9-404C-B2B2-AE6DB6AF4968}",
        "{4BD8D571-6D19-48D3-BE97-422220080E43}", "{33E28130-4E1E-4676-835A-98395C3BC3BB}",
        "{4C5C32FF-BB9D-43B0-B5B4-2D72E54EAAA4}", "{7D1D3A04-DEBB-4115-95CF-2F29DA2920DA}",
        "{18989B1D-99B5-455B-841C-AB7C74E4DDFC}"}

    <DllImport("shell32.dll")> _
    Private Shared Function SHGetKnownFolderPath(<MarshalAs(UnmanagedType.LPStruct)> ByVal rfid As Guid, ByVal dwFlags As UInteger, ByVal hToken As IntPtr, ByRef ppszPath As IntPtr) As Integer
    End Function

    Public Shared Function GetPath(ByVal knownFolder As KnownFolder) As String
        Dim pszPath As IntPtr
        Dim hr As Integer = SHGetKnownFolderPath(New Guid(FolderIds(knownFolder)), 0, IntPtr.Zero, pszPath)
        If hr <> 0 Then Marshal.ThrowExceptionForHR(hr)
        Try
            Return Marshal.PtrToStringUni(pszPath)
        Finally
            Marshal.FreeCoTaskMem(pszPath)
        End Try
    End Function

End Class
End Namespace
