Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Media
Imports System.ServiceProcess
Imports System.Environment


Namespace Gadget1
Module RecycleSize
    Private SH As Shell32.Shell
    Private RecycleBin As Shell32.Folder
    Sub New()
        ' Builds the Shell32.Shell COM object from its CLSID; CType fails if the created object
        ' doesn't implement Shell32.Shell.
        Dim shellClassGuid As System.Guid = New Guid("13709620-C279-11CE-A49E-444553540000")
        Dim shellAppType As Type = Type.GetTypeFromCLSID(shellClassGuid)
        SH = CType(Activator.CreateInstance(shellAppType), Shell32.Shell)
        RecycleBin = SH.NameSpace(Shell32.ShellSpecialFolderConstants.ssfBITBUCKET)
    End Sub

    ''' <summary>
    ''' Structure using for query result.
    ''' </summary>
    Public Structure SHQUERYRBINFO
        Public cbSize As Integer
        Public i64Size As Long
        Public i64NumItems As Long
    End Structure

    ''' <summary>
    ''' Retrieves the size of the recycle bin and the number of items in it, for the specified drive. 
    ''' </summary>
    ''' <param name="pszRootPath">A pointer to a null-terminated string of maximum length MAX_PATH 
    ''' containing the path of the root of the drive on which the recycle bin is located. This parameter 
    ''' can also be an empty string, in which case the total sizes of all recycle bins on all drives 
    ''' are retrieved.</param>
    ''' <param name="pSHQueryRBInfo">When this function returns, contains a pointer to an SHQUERYRBINFO 
    ''' structure that receives the recycle bin information.</param>
    ''' <returns>Returns S_OK if successful, or an error value otherwise. Possible error values are 
    ''' described in the Winerror.h header file.</returns>
    <DllImport("shell32.dll", EntryPoint:="SHQueryRecycleBin")>
    Public Function SHQueryRecycleBin(ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO) As Integer
    End Function

    ''' <summary>
    ''' Tightly packed layout used by the API in a 32-bit process.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure SHQUERYRBINFO32
        Public cbSize As Integer
        Public i64Size As Long
        Public i64NumItems As Long
    End Structure

    <DllImport("shell32.dll", EntryPoint:="SHQueryRecycleBin")>
    Private Function SHQueryRecycleBin32(ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO32) As Integer
    End Function

    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Public Sub Main()
        ' Timers are stopped before the size thread starts; CRSize restarts them only after both
        ' results are passed on.
        Form1.StartRBTimers("STOP")
        Dim thread As New System.Threading.Thread(AddressOf CRSize)
        ' A background thread doesn't keep the process alive if the window closes mid-query.
        thread.IsBackground = True
        thread.Priority = ThreadPriority.Highest
        thread.Start()
    End Sub


    <STAThread(), PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Sub CRSize()
        Dim x As Long = Nothing

        Dim ReportTarget As New class1
        Dim Rep As New RecySizeReport(AddressOf ReportTarget.Sub1)

        Dim SizeTarget As New class3
        Dim Rep2 As New RecySizeRep(AddressOf SizeTarget.Sub1)

        Dim RecycleBinSize As New SHQUERYRBINFO()
        ' The API reads cbSize to check the structure layout, so it must be set before the call.
        If IntPtr.Size = 4 Then
            Dim Info32 As New SHQUERYRBINFO32()
            Info32.cbSize = Marshal.SizeOf(GetType(SHQUERYRBINFO32))
            SHQueryRecycleBin32([String].Empty, Info32)
            RecycleBinSize.i64Size = Info32.i64Size
            RecycleBinSize.i64NumItems = Info32.i64NumItems
        Else
            RecycleBinSize.cbSize = Marshal.SizeOf(GetType(SHQUERYRBINFO))
            SHQueryRecycleBin([String].Empty, RecycleBinSize)
        End If
        x = RecycleBinSize.i64Size
        ' GOZSZ is set before ReportRecycleBinSize runs, so the report sees the new value.
        Rep2.Invoke(x)
        Rep.Invoke(x)
        Dim Restarter As New class2
        Dim Rp As New RestartRecycleBinCheckTimers(AddressOf Restarter.Sub1)
        Rp.Invoke()
    End Sub

    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Public Sub CheckRecycleSize()
        Dim x As Long = Nothing
        Dim ReportTarget As New class1
        Dim Rep As New RecySizeReport(AddressOf ReportTarget.Sub1)
        Dim SizeTarget As New class3
        Dim Rep2 As New RecySizeRep(AddressOf SizeTarget.Sub1)
        ' Same folder as ssfBITBUCKET in New.
        Const FOLDER_RECYCLE_BIN As Integer = 10

        Dim shellClassGuid As New System.Guid("13709620-C279-11CE-A49E-444553540000")

        ' create an instance of the recycle bin
        Dim shellAppType As Type = Type.GetTypeFromCLSID(shellClassGuid)
        Dim shellApp As Shell32.Shell = CType(Activator.CreateInstance(shellAppType),
          Shell32.Shell)

        ' get the root folder for the recycle bin
        Dim folder As Shell32.Folder
        folder = shellApp.NameSpace(FOLDER_RECYCLE_BIN)

        ' enumerate each file/folder in the recycle bin and 
        ' calculate the size
        Dim item As Shell32.FolderItem2
        For Each item In folder.Items
            ' CalculateSize returns Double and x is Long, so each item's size is rounded on every
            ' addition.
            x += CalculateSize(item)
        Next
        ' Releases the shell instance once enumeration is done; folder isn't used after this.
        Marshal.FinalReleaseComObject(shellApp)
        Rep2.Invoke(x)
        Rep.Invoke(x)
        Dim Restarter As New class2
        Dim Rp As New RestartRecycleBinCheckTimers(AddressOf Restarter.Sub1)
        Rp.Invoke()
    End Sub


    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Public Function CalculateSize(ByVal obj As _
  Shell32.FolderItem) As Double
        Dim totalsize As Double = 0

        ' Any failure is swallowed, so an item that can't be read adds whatever was summed so far
        ' (0 for a file) instead of stopping the whole count.
        Try
            ' if the item is not a folder, then just return its 
            ' length, otherwise recurse through the folder adding 
            ' the lengths of the files that you find
            '
            If obj.IsFolder = False Then
                Return obj.Size
            Else
                ' the item is a folder, enumerate each file/subfolder 
                ' within it and recursively call this function
                Dim folder As Shell32.Folder
                folder = CType(obj.GetFolder, Shell32.Folder)

                Dim item As Shell32.FolderItem2
                ' Recursion depth follows how deeply folders are nested inside the recycle bin.
                For Each item In folder.Items
                    totalsize += CalculateSize(item)
                Next
            End If
        Catch ex As Exception

        End Try

        Return totalsize
    End Function


    Public Delegate Sub RestartRecycleBinCheckTimers()

    Public Delegate Sub RecySizeReport(YY As Long)
    Public Delegate Sub RecySizeRep(vfr As Long)

    Public Class class2
        Public Sub Sub1()
            Form1.StartRBTimers("OK")
        End Sub
    End Class

    Public Class class3
        Public Sub Sub1(ByVal xyz As Long)
            Form1.GOZSZ = xyz
        End Sub
    End Class

    Public Class class1
        Public Sub Sub1(ByVal x As Long)
            Form1.ReportRecycleBinSize(x)
        End Sub

        Public Function GetSizeReadable(ByVal i As Long) As String
            Dim sign As String = If(i < 0, "-", "")
            Dim readable As Double = If(i < 0, -i, i)
            Dim suffix As String
            ' Thresholds are powers of 1024 (2^60 for EB down to 2^10 for KB). Each shift is 10
            ' bits short of the unit, and the division by 1024 below finishes it, which keeps
            ' three decimals. Example: 1,572,864 >= 2^20, 1,572,864 >> 10 = 1536, 1536 / 1024 =
            ' 1.5, giving "1.5 MB".
            If i >= &H1000000000000000 Then
                suffix = "EB"
                readable = i >> 50
            ElseIf i >= &H4000000000000 Then
                suffix = "PB"
                readable = i >> 40
            ElseIf i >= &H10000000000 Then
                suffix = "TB"
                readable = i >> 30
            ElseIf i >= &H40000000 Then
                suffix = "GB"
                readable = i >> 20
            ElseIf i >= &H100000 Then
                suffix = "MB"
                readable = i >> 10
            ElseIf i >= &H400 Then
                suffix = "KB"
                readable = i
            Else
                ' Below 1024 the count is shown whole, e.g. 512 gives "512 B".
                Return i.ToString(sign + [Convert].ToString("0 B")) ' Byte
            End If
            readable = readable / 1024
            Return [Convert].ToString(sign + readable.ToString("0.### ")) & suffix
        End Function
    End Class
End Module
End Namespace
