' Creating an instance asks Windows to trim this process's working set.
Imports System

Namespace W8_Sidebar
Public Class clsMemory
    Public Sub New()
        Dim MyHandle As IntPtr = NativeMethods.GetCurrentProcess
        NativeMethods.SetProcessWorkingSetSize(MyHandle, -1, -1)
    End Sub
End Class
End Namespace
