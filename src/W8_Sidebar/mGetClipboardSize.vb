' Measures the files and folders currently on the Windows clipboard as a file-drop list. The
' constructor reads the list through user32 and shell32 calls, counts the entries and sums their
' sizes, recursing into folders. The result is captured once and held in mSize and clipCount, so a
' new instance is needed to see later clipboard changes. ClipBoardSizeS formats the stored byte
' count in binary units through mGetSizeReadable.
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.IO
Namespace W8_Sidebar
Public Class mGetClipboardSize
    ''' <summary>
    ''' This is the standard clipboard format for a list of dropped file paths.
    ''' </summary>
    Protected Const CF_HDROP As Long = 15
    Protected mSize As Long
    Protected clipCount As Integer

    Sub New()
        Try
            ' An exception that is not caught lower down leaves the size at 0, while clipCount
            ' keeps whatever GetClipSize had counted before the failure.
            mSize = GetClipSize()
        Catch ex As Exception
            mSize = 0
        End Try
    End Sub
    Public Property ClipBoardSize() As Long
        Get
            Return mSize
        End Get
        Set(value As Long)
            mSize = value
        End Set
    End Property

    Public Property ClipBoardCount() As Integer
        Get
            Return clipCount
        End Get
        Set(value As Integer)
            clipCount = value
        End Set
    End Property

    Public ReadOnly Property ClipBoardSizeS() As String
        Get
            Return mGetSizeReadable(ClipBoardSize)
        End Get
    End Property

    Protected Function ClipboardHasFiles() As Boolean
        Return NativeMethods.IsClipboardFormatAvailable(CF_HDROP) > 0
    End Function

    ''' <summary>
    ''' Cuts the string at its first null character. The buffer is pinned so that lstrlenW can count
    ''' UTF-16 characters up to the terminator, then Left keeps that many, so a padded buffer
    ''' holding a path followed by a null returns just the path.
    ''' </summary>
    Protected Function TrimNull(ByVal startstr As String) As String
        Dim pos As IntPtr
        Dim handle As GCHandle = GCHandle.Alloc(startstr, GCHandleType.Pinned)
        pos = handle.AddrOfPinnedObject()
        Dim nameLen As Integer = CInt(NativeMethods.lstrlenW(CLng(pos)))
        handle.Free()
        Return Left(startstr, nameLen)
    End Function

    ''' <summary>
    ''' A path that is a file returns its length, and one that is neither file nor folder returns 0.
    ''' For folders, file lengths are summed and subfolders are added recursively. An
    ''' UnauthorizedAccessException or NotSupportedException stops that folder's walk and returns
    ''' what was summed so far.
    ''' </summary>
    Protected Function CalculateFolderSize(ByVal folder As String) As Long
        Dim folderSize As Long = 0
        Try
            If Not Directory.Exists(folder) Then
                If File.Exists(folder) Then
                    Dim fi = New FileInfo(folder)
                    folderSize += fi.Length
                End If
                Return folderSize
            End If
            Try
                For Each file1 As String In Directory.GetFiles(folder)
                    If File.Exists(file1) Then
                        Dim finfo = New FileInfo(file1)
                        folderSize += finfo.Length
                    End If
                Next

                For Each dir As String In Directory.GetDirectories(folder)
                    folderSize += CalculateFolderSize(dir)
                Next
            Catch ex As NotSupportedException

            End Try
        Catch ex As UnauthorizedAccessException

        End Try
        Return folderSize
    End Function

    Protected Function mGetSizeReadable(ByVal i As Long) As String
        Dim sign As String = If((i < 0), "-", "")
        Dim readable As Double = If(i < 0, -i, i)
        Dim suffix As String = Nothing
        ' Thresholds are powers of two from 2^60 down to 2^10, and each branch shifts so that the
        ' final division by 1024 leaves the value in the chosen unit. For example, 1,572,864 bytes
        ' is at least 2^20, so it becomes 1536 after the shift and 1.5 after dividing, giving "1.5
        ' MB".
        If i >= &H1000000000000000 Then
            ' Exabyte
            suffix = "EB"
            readable = (i >> 50)
        ElseIf i >= &H4000000000000 Then
            ' Petabyte
            suffix = "PB"
            readable = (i >> 40)
        ElseIf i >= &H10000000000 Then
            ' Terabyte
            suffix = "TB"
            readable = (i >> 30)
        ElseIf i >= &H40000000 Then
            ' Gigabyte
            suffix = "GB"
            readable = (i >> 20)
        ElseIf i >= &H100000 Then
            ' Megabyte
            suffix = "MB"
            readable = (i >> 10)
        ElseIf i >= &H400 Then
            ' Kilobyte
            suffix = "KB"
            readable = i
        Else
            ' Byte
            Return i.ToString(sign + Convert.ToString("0 B"))
        End If
        readable /= 1024
        ' Divide by 1024 to get fractional value
        Return Convert.ToString(sign + readable.ToString("0.### ")) + suffix
    End Function

    Protected Function GetClipSize() As Long
        ' The count is reset first so that it reflects only the list read in this call.
        clipCount = 0
        Dim s As Long = 0
        For Each f As String In ClipboardGetFiles()
            clipCount += 1
            s += CalculateFolderSize(f)
        Next
        Return s
    End Function

    Protected Function ClipboardGetFiles() As List(Of String)
        Dim files = New List(Of String)()
        files.Clear()
        If ClipboardHasFiles() Then
            ' The clipboard is opened with no owner window, and CloseClipboard runs only on this
            ' successful path, after all names are read.
            If NativeMethods.OpenClipboard(0) <> 0 Then
                Dim hdrop As Long = NativeMethods.GetClipboardData(CF_HDROP)
                If hdrop <> 0 Then
                    ' An index of -1 makes DragQueryFile return the number of files in the drop
                    ' list instead of a name.
                    Dim count As Long = NativeMethods.DragQueryFile(hdrop, -1, CType(0, String), 0)
                    Dim retval As String
                    Dim size As Long
                    For i As Long = 0 To count - 1
                        retval = Nothing
                        ' With a zero-length buffer the call returns the name's length in
                        ' characters, excluding the terminator, so the buffer is then sized one
                        ' larger.
                        size = NativeMethods.DragQueryFile(hdrop, i, retval, 0)
                        If size > 0 Then
                            retval = Space(CInt(size + 1))
                            size = Len(retval)
                            If NativeMethods.DragQueryFile(hdrop, i, retval, size) > 0 Then
                                files.Add(TrimNull(retval))
                            End If
                        End If
                    Next i
                End If
                NativeMethods.CloseClipboard()
            End If
        End If
        Return files
    End Function

    ''' <summary>
    ''' P/Invoke declarations for the Win32 clipboard, drag-drop and string-length functions used
    ''' above.
    ''' </summary>
    Protected Class NativeMethods
        <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Function IsClipboardFormatAvailable(ByVal uFormat As Integer) As Integer
        End Function
        <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Function OpenClipboard(ByVal hWndNewOwner As IntPtr) As Integer
        End Function
        <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Function GetClipboardData(ByVal uFormat As Integer) As IntPtr
        End Function
        <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Sub CloseClipboard()
        End Sub

        <DllImport("shell32.dll", EntryPoint:="DragQueryFileA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Function DragQueryFile(ByVal hDrop As IntPtr, ByVal iFile As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszFile As String, ByVal cch As Integer) As Integer
        End Function
        <DllImport("kernel32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Friend Shared Function lstrlenW(ByVal lpString As IntPtr) As Integer
        End Function
    End Class
End Class
End Namespace
