' Opens the shell Properties dialog for a file as soon as an instance is constructed. The
' constructor stores the path and owner window handle, then calls ShellExecuteEx with the
' "properties" verb and the invoke-ID-list mask. Any exception from the call is shown in a message
' box.
Imports System.Runtime.InteropServices

Namespace W8_Sidebar
Public NotInheritable Class SHOW_FILEPROPS
    Public Sub New(ByVal fileName As String, ByRef hndl As IntPtr)
        m_fileName = fileName
        m_handle = hndl
        ShowProperties()
    End Sub

    Private Sub ShowProperties()
        Dim info As NativeMethods.SHELLEXECUTEINFO = New NativeMethods.SHELLEXECUTEINFO()
        info.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(info)
        info.lpVerb = "properties"
        info.lpFile = m_fileName
        info.nShow = SW_SHOW
        ' The invoke-ID-list mask lets the shell resolve verbs supplied by context-menu handlers,
        ' such as "properties".
        info.fMask = SEE_MASK_INVOKEIDLIST
        info.hwnd = m_handle

        Try
            NativeMethods.ShellExecuteEx(info)

        Catch ex As Exception
            MsgBox(ex.ToString + vbNewLine + ex.StackTrace.ToString)
        End Try


    End Sub

#Region "Win32 API Declaration"
    Public Const SW_SHOW As Short = 5
    Public Const SEE_MASK_INVOKEIDLIST As Short = 12

#End Region
    Private m_fileName As String
    Private m_handle As IntPtr

End Class
End Namespace
