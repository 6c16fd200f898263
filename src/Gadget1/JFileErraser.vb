Imports System.IO

Namespace Gadget1
''' <summary>
''' Erases the paths in Form1's junk list. Main sends them to the recycle bin, ReMain deletes them
''' for good. A file that is in use, or a path that is gone, is passed over.
''' </summary>
Public NotInheritable Class JFileErraser
    ''' <summary>
    ''' The paths freed by the last erase; Form1 empties it once the clean is done.
    ''' </summary>
    Public Shared AFreeList As New List(Of String)

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The same test as W8_Sidebar's: any failure of an exclusive open, a missing file included.
    ''' </summary>
    Public Shared Function FilIsInUse(ByRef delstr As String) As Boolean
        Return W8_Sidebar.JFileErraser.FilIsInUse(delstr)
    End Function

    Public Shared Sub Main(ByVal garblst As ListBox)
        EraseList(garblst, True)
    End Sub

    Public Shared Sub ReMain(ByVal garblst As ListBox)
        EraseList(garblst, False)
    End Sub

    ''' <summary>
    ''' An erased file's length comes off Form1.NumGarbSize. Each path handled takes one off
    ''' Searcher.PrimPGB, which the eraser bar shows as what is left.
    ''' </summary>
    Private Shared Sub EraseList(ByVal garblst As ListBox, ByVal tobin As Boolean)
        For i As Integer = 0 To garblst.Items.Count - 1
            Dim pth As String = garblst.Items(i).ToString
            Try
                If File.Exists(pth) AndAlso Not FilIsInUse(pth) Then
                    Dim sz As Long = New FileInfo(pth).Length
                    If tobin Then ToRecycleBin(pth, False) Else File.Delete(pth)
                    Form1.NumGarbSize -= sz
                    AFreeList.Add(pth)
                ElseIf Directory.Exists(pth) Then
                    If tobin Then ToRecycleBin(pth, True) Else Directory.Delete(pth, True)
                    AFreeList.Add(pth)
                End If
            Catch ex As Exception
            End Try
            Searcher.PrimPGB -= 1
        Next
    End Sub

    ''' <summary>
    ''' When the managed recycle throws, the shell is asked to do it; a failure there throws on.
    ''' </summary>
    Private Shared Sub ToRecycleBin(ByVal pth As String, ByVal isdir As Boolean)
        Try
            If isdir Then
                FileIO.FileSystem.DeleteDirectory(pth, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Else
                FileIO.FileSystem.DeleteFile(pth, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            End If
        Catch ex As Exception
            FileOperationAPIWrapper.MoveToRecycleBin(pth)
        End Try
    End Sub

End Class
End Namespace
