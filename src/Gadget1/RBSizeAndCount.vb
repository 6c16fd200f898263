' Reads the total size and item count of the recycle bin through the shell's SHQueryRecycleBin and
' hands them to Form1. Main marks the checker as stopped and runs RBSC.CalculateRecycleSize. That
' method picks the structure layout that matches the process bitness, copies the results into the
' module fields sz and cn, and passes them to Form1.GetRecyCountCheck.
Imports System.Runtime.InteropServices
Namespace Gadget1
Module RBSizeAndCount
    <DllImport("shell32.dll", EntryPoint:="SHQueryRecycleBin")> _
    Public Function SHQueryRecycleBin(ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO) As Integer
    End Function
    ''' <summary>
    ''' The same entry point, bound to the packed structure used by 32-bit processes.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHQueryRecycleBin")> _
    Public Function SHQueryRecycleBin32(ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO32) As Integer
    End Function
    ''' <summary>
    ''' Module-level buffer reused across calls; the totals are read from it on both branches.
    ''' </summary>
    Private shrb As New SHQUERYRBINFO
    Public sz As Long
    Public cn As Long
    Sub Main()
        Form1.ActivateRecyChecker = "STOP"
        RBSC.CalculateRecycleSize()
    End Sub

    Structure SHQUERYRBINFO
        Public cbSize As Integer
        Public i64Size As Long
        Public i64NumItems As Long
    End Structure

    ' Tightly packed layout the shell expects in a 32-bit process.
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Structure SHQUERYRBINFO32
        Public cbSize As Integer
        Public i64Size As Long
        Public i64NumItems As Long
    End Structure

    Class RBSC

        <STAThread()> _
        Public Shared Sub CalculateRecycleSize()
            ' Here the name resolves to the nested RBSC.SHQUERYRBINFO, whose fields match the
            ' module structure; with default alignment in a 64-bit process it is 24 bytes, because
            ' the Integer is padded to 8 before the Longs.
            shrb.cbSize = Marshal.SizeOf(GetType(SHQUERYRBINFO))
            ' An empty root path covers all drives.
            ' A query that fails leaves the totals at 0, as an empty bin.
            Try
                If Environment.Is64BitProcess Then
                    SHQueryRecycleBin(String.Empty, shrb)
                Else
                    Dim shrb32 As New SHQUERYRBINFO32
                    ' With Pack 1 this is 20 bytes.
                    shrb32.cbSize = Marshal.SizeOf(GetType(SHQUERYRBINFO32))
                    SHQueryRecycleBin32(String.Empty, shrb32)
                    ' Copying into shrb lets the code below read one structure on both paths.
                    shrb.i64Size = shrb32.i64Size
                    shrb.i64NumItems = shrb32.i64NumItems
                End If
            Catch ex As Exception
            End Try

            sz = shrb.i64Size
            cn = shrb.i64NumItems

            Form1.GetRecyCountCheck(sz, cn)
        End Sub

        Structure SHQUERYRBINFO
            Public cbSize As Integer
            Public i64Size As Long
            Public i64NumItems As Long
        End Structure

    End Class
End Module
End Namespace
