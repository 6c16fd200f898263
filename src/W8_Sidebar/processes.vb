' Reads the Shell's recycle bin totals and hands the byte size and item count to Form1, and
' rebuilds a DataGridView from a list of comma-separated entries, adding one row for each entry
' whose path names an existing folder or file. Main picks RBSC or RBSC32 by process bitness, and
' the chosen constructor does the whole query. RDFilDirs runs each entry through GTInfOs, sums the
' file sizes and then publishes the row count and totals to Form1 and the watcher's _junkCount.
' GetFilInf passes the file length back through the shared xlng, so xlng is read only right after
' that call.
Imports System.Runtime.InteropServices

Namespace W8_Sidebar
Module RBSizeAndCount
    Public sz As Long
    Public cn As Long

    Public Sub Main()
        Form1.ActivateRecyChecker = "STOP"
        ' The layout is chosen by the bitness of the running process, not of the operating system.
        If CheckSystem() Then
            ' The constructor queries and reports on its own, so the instance is not kept.
            Dim checker64 As New RBSC
            checker64 = Nothing
        Else
            Dim checker32 As New RBSC32
            checker32 = Nothing
        End If
    End Sub

    Private ReadOnly Property CheckSystem() As Boolean
        Get
            Return Environment.Is64BitProcess
        End Get
    End Property

    Public Class RBSC
        Private Shared x As Int32
        ''' <summary>
        ''' Shared, so every instance reuses one structure, and a query that throws leaves whatever
        ''' an earlier query stored.
        ''' </summary>
        Private Shared Xshrb As New NativeMethods.SHQUERYRBINFO

        Private ReadOnly Property XmMarshalSize() As Int32
            Get
                Return Marshal.SizeOf(GetType(NativeMethods.SHQUERYRBINFO))
            End Get
        End Property

        Private ReadOnly Property XmQueryRecycle() As Int32
            Get
                Return NativeMethods.SHQueryRecycleBin(String.Empty, Xshrb)
            End Get
        End Property

        Private ReadOnly Property XmRSize() As Int64
            Get
                Return Xshrb.i64Size
            End Get
        End Property

        Private ReadOnly Property XmRCount() As Int64
            Get
                Return Xshrb.i64NumItems
            End Get
        End Property

        Public Sub New()
            ' cbSize must hold the marshalled size before the call, so the Shell can check which
            ' structure layout it was given.
            Xshrb.cbSize = XmMarshalSize
            ' A query that cannot be made (no Shell32.dll, as under Mono) is treated like a failed
            ' one: its result is not read, and the form gets what the structure holds.
            Try
                x = XmQueryRecycle
            Catch ex As Exception
            End Try
            Form1.GetRecyCountCheck(XmRSize, XmRCount)
        End Sub

        Private NotInheritable Class NativeMethods
            Friend Declare Unicode Function SHQueryRecycleBin Lib "Shell32.dll" (ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO) As Int32

            Private Sub New()
            End Sub

            ''' <summary>
            ''' With default sequential packing, i64Size starts at offset 8 after four bytes of
            ''' padding, so Marshal.SizeOf gives 24.
            ''' </summary>
            <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> Friend Structure SHQUERYRBINFO
                Public cbSize As Int32
                Public i64Size As Int64
                Public i64NumItems As Int64
            End Structure
        End Class
    End Class

    Public Class RBSC32
        Private Shared x As Int32
        Private Shared shrb As New NativeMethods.SHQUERYRBINFO

        Private ReadOnly Property mMarshalSize() As Int32
            Get
                Return Marshal.SizeOf(GetType(NativeMethods.SHQUERYRBINFO))
            End Get
        End Property

        Private ReadOnly Property mQueryRecycle() As Int32
            Get
                Return NativeMethods.SHQueryRecycleBin(String.Empty, shrb)
            End Get
        End Property

        Private ReadOnly Property mRSize() As Int64
            Get
                Return shrb.i64Size
            End Get
        End Property

        Private ReadOnly Property mRCount() As Int64
            Get
                Return shrb.i64NumItems
            End Get
        End Property

        Public Sub New()
            shrb.cbSize = mMarshalSize
            Try
                x = mQueryRecycle
            Catch ex As Exception
            End Try
            Form1.GetRecyCountCheck(mRSize, mRCount)
        End Sub

        Private NotInheritable Class NativeMethods
            Friend Declare Unicode Function SHQueryRecycleBin Lib "Shell32.dll" (ByVal pszRootPath As String, ByRef pSHQueryRBInfo As SHQUERYRBINFO) As Int32

            Private Sub New()
            End Sub

            ''' <summary>
            ''' Pack:=1 removes the padding, so i64Size follows cbSize at offset 4 and
            ''' Marshal.SizeOf gives 20.
            ''' </summary>
            <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode, Pack:=1)> Friend Structure SHQUERYRBINFO
                Public cbSize As Int32
                Public i64Size As Int64
                Public i64NumItems As Int64
            End Structure
        End Class
    End Class
End Module

''' <summary>
''' Fills a grid from stored entries and keeps the running byte total in lstritm for the watcher and
''' Form1.
''' </summary>
Public NotInheritable Class RefillProgLists

    Public Shared lstritm As Int64
    Private Shared fif As IO.FileInfo
    Private Shared dirfo As IO.DirectoryInfo

    Private Sub New()
    End Sub

    Public Shared Function Main(ByVal prv As List(Of String), ByVal bkdgv As DataGridView) As Boolean
        Return RDFilDirs(prv, bkdgv)
    End Function


    ''' <summary>
    ''' A folder row has empty size columns, while a file row carries both the readable size and the
    ''' raw byte count as text. An exception inside one entry is swallowed, so the loop moves on to
    ''' the next entry. An exception outside that, for example when prv is Nothing, sets _junkCount
    ''' to 0 and returns False.
    ''' </summary>
    Public Shared Function RDFilDirs(ByVal prv As List(Of String), ByVal bkdgv As DataGridView) As Boolean
        lstritm = 0L
        'STOP FSW WORKING STARTS
        Dim file_path As String = Nothing
        Dim filesz As Long = 0L
        Dim folder_path As String = Nothing
        Dim viper As String() = Nothing
        Dim size_read As String = Nothing
        Dim filPath As String = Nothing
        Dim szinread As String = Nothing
        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1L 'STOP FSW WORKING ENDS
        Try
            For Each filPath In prv
                Try
                    szinread = GTInfOs.GetRightStr(filPath)
                    If IO.Directory.Exists(szinread) Then
                        Try
                            folder_path = GTInfOs.GetDirInf(szinread)
                            viper = New String() {"", szinread, folder_path, "", ""}
                            bkdgv.Rows.Add(viper)
                        Catch ex As Exception
                        Finally
                            folder_path = Nothing
                            viper = Nothing
                        End Try
                    ElseIf IO.File.Exists(szinread) Then
                        Try
                            file_path = GTInfOs.GetFilInf(szinread)
                            filesz = GTInfOs.xlng
                            size_read = GetSizeReadable(filesz)
                            viper = New String() {"", szinread, file_path, size_read, filesz.ToString}
                            bkdgv.Rows.Add(viper)
                            ' Only files whose row was added count toward the total; when
                            ' GetFilInf fails, the row still appears with size 0.
                            lstritm += filesz
                        Catch ex As Exception
                        Finally
                            file_path = Nothing
                            filesz = 0L
                            size_read = Nothing
                            viper = Nothing
                        End Try
                    End If
                    szinread = ""
                Catch ex As Exception
                End Try
                filPath = Nothing
                ' Reset after every entry as well, so the counter stays at -1 until the final
                ' total is written below.
                FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1L
            Next
            Form1.BKKDGVCOUNT = bkdgv.Rows.Count
            Form1.NumGarbSize = lstritm
            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = lstritm
            ' The row count and totals are published only after the loop, so they describe the
            ' finished grid.
            Form1.GarbSize = Form1.GetSizeReadable(Form1.NumGarbSize)
            Return True
        Catch ex As Exception
            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = 0L
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a copy with each comma turned into a period, and detr itself is left unchanged.
    ''' </summary>
    Private Shared Function RepVir(ByRef detr As String) As String
        Dim tcok As String = ""
        If (detr.Contains(",")) Then
            tcok = detr.Replace(",", ".")
        Else
            tcok = detr
        End If
        Return tcok
    End Function

    ''' <summary>
    ''' Each unit shifts away all but the last 10 bits of scale, and the division by 1024 below
    ''' finishes the job. For example, 1,572,864 is at least &amp;H100000, so it takes MB; shifting
    ''' right by 10 gives 1536, and dividing by 1024 gives "1.5 MB".
    ''' </summary>
    Private Shared Function GetSizeReadable(ByVal i As Int64) As String
        Dim sign As String = If(i < 0, "-", "")
        Dim readable As Double = If(i < 0, (-i), i)
        Dim suffix As String = Nothing
        If (i >= &H1000000000000000) Then
            suffix = "EB"
            readable = (i >> 50)
        ElseIf (i >= &H4000000000000) Then
            suffix = "PB"
            readable = (i >> 40)
        ElseIf (i >= &H10000000000) Then
            suffix = "TB"
            readable = (i >> 30)
        ElseIf (i >= &H40000000) Then
            suffix = "GB"
            readable = (i >> 20)
        ElseIf (i >= &H100000) Then
            suffix = "MB"
            readable = (i >> 10)
        ElseIf (i >= &H400) Then
            suffix = "KB"
            readable = i
        Else
            ' Under 1024 bytes the number is formatted as is, with " B" as literal text, so 512
            ' becomes "512 B".
            Return i.ToString(sign + Convert.ToString("0 B"))
        End If
        readable = (readable / 1024)

        Return Convert.ToString(sign + readable.ToString("0.### ")) + suffix
    End Function

    ''' <summary>
    ''' Helpers that turn one stored entry into a path and read that path's timestamp and length.
    ''' </summary>
    Private NotInheritable Class GTInfOs
        ''' <summary>
        ''' Set by GetFilInf, holding the file length, or 0 when reading the file fails.
        ''' </summary>
        Public Shared xlng As Int64 = 0L

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The path is the second comma-separated field. With more than five fields, the second and
        ''' third are joined again, so "a,C:\x,y,b,c,d" gives "C:\x,y". With fewer than two fields,
        ''' c(1) throws and the result is "".
        ''' </summary>
        Public Shared Function GetRightStr(ByVal s As String) As String
            Dim p As String = ""
            Dim c As String()
            Try
                c = s.Split(","c)
                If c.Count <= 5 Then
                    p = c(1)
                ElseIf c.Count > 5 Then
                    p = c(1) + "," + c(2)
                End If
            Catch ex As Exception
            End Try
            Return p
        End Function

        ''' <summary>
        ''' Returns the folder's last write time formatted by ToString in the current culture, or ""
        ''' if it cannot be read.
        ''' </summary>
        Public Shared Function GetDirInf(ByVal stw As String) As String
            Try
                dirfo = New IO.DirectoryInfo(stw)
                Return dirfo.LastWriteTime.ToString()
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Public Shared Function GetFilInf(ByVal stw As String) As String
            Try
                fif = New IO.FileInfo(stw)
                ' The length is stored before the timestamp is read, so the caller can pick it up
                ' from xlng.
                xlng = fif.Length
                Return fif.LastWriteTime.ToString()
            Catch ex As Exception
                xlng = 0L
                Return ""
            End Try
        End Function
    End Class

End Class
End Namespace
