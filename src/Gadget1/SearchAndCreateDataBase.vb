Imports System.IO

Namespace Gadget1
''' <summary>
''' Collects one drive's part of the W8 Searcher database; Searcher runs one a drive, each on its own
''' thread with its own two lists.
''' </summary>
Public NotInheritable Class SearchAndCreateDataBase

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Walks GH and everything below it. Each file or folder adds its record ",path,last write
    ''' time,readable size,bytes" to VYL (a folder leaves both size fields empty) and its name to TZ,
    ''' and counts in Searcher.DBItemsCount. Folders that can't be read, and links to folders, are
    ''' passed over.
    ''' </summary>
    Public Shared Sub SCRDB(ByVal GH As String, ByVal VYL As ArrayList, ByVal TZ As ArrayList)
        Try
            Dim DirInfo As New DirectoryInfo(GH)
            For Each fil As FileInfo In DirInfo.GetFiles()
                VYL.Add("," & fil.FullName & "," & fil.LastWriteTime.ToString & "," & FSWOnCreatedOnDeletion.GtSzRdbl(fil.Length) & "," & fil.Length.ToString)
                TZ.Add(fil.Name)
                Searcher.DBItemsCount += 1
            Next
            For Each dir As DirectoryInfo In DirInfo.GetDirectories()
                If (dir.Attributes And FileAttributes.ReparsePoint) = 0 Then
                    VYL.Add("," & dir.FullName & "," & dir.LastWriteTime.ToString & ",,")
                    TZ.Add(dir.Name)
                    Searcher.DBItemsCount += 1
                    SCRDB(dir.FullName, VYL, TZ)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
