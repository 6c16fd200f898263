Imports System.IO

Namespace Gadget1
''' <summary>
''' Rebuilds Form1's junk grid and junk list from saved junk rows.
''' </summary>
Public NotInheritable Class RefillProgLists

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A saved row reads ",path,date,size,bytes"; six pieces mean the path held a comma, and pieces
    ''' 1 and 2 are joined again. A path that still exists gets a fresh row in bkdgv (a folder's size
    ''' cells stay empty) and goes into lbx; the files' lengths make Form1.NumGarbSize.
    ''' </summary>
    Public Shared Function Main(ByVal prv As List(Of String), ByVal lbx As ListBox, ByVal bkdgv As DataGridView) As Boolean
        Dim total As Long = 0
        Try
            For Each saved As String In prv
                Try
                    Dim parts As String() = saved.Split(","c)
                    Dim pth As String = parts(1)
                    If parts.Length > 5 Then pth = parts(1) & "," & parts(2)
                    If Directory.Exists(pth) Then
                        bkdgv.Rows.Add(New String() {"", pth, New DirectoryInfo(pth).LastWriteTime.ToString, "", ""})
                        lbx.Items.Add(pth)
                    ElseIf File.Exists(pth) Then
                        Dim fi As New FileInfo(pth)
                        bkdgv.Rows.Add(New String() {"", pth, fi.LastWriteTime.ToString, FSWOnCreatedOnDeletion.GtSzRdbl(fi.Length), fi.Length.ToString})
                        lbx.Items.Add(pth)
                        total += fi.Length
                    End If
                Catch ex As Exception
                End Try
            Next
            Form1.NumGarbSize = total
            Form1.GarbSize = FSWOnCreatedOnDeletion.GtSzRdbl(total)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
