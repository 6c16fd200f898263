' Deletes the file and folder paths listed in column 1 of a DataGridView, either to the recycle
' bin (Main) or permanently (ReMain). Each row's path is first screened by
' CheckWhetherFilDirExist, which rejects paths under ExcludedDir and files that
' Form1.ReadFilIsInUse reports as busy. For each file, the size is read before deletion and passed
' to the CalculateErassed setter, which lowers the shared size counters. Callers set
' CheckIfPanCleaner before a pass, because it decides whether the PanelMainCleaner counters and
' progress value are updated as well.
Imports System.IO
Imports System.Windows.Forms

Namespace W8_Sidebar
''' <summary>
''' Holds only shared members, and the private constructor keeps it from being instantiated.
''' </summary>
Public NotInheritable Class JFileErraser
    ''' <summary>
    ''' Shared by every caller and read on each deletion to decide whether the PanelMainCleaner
    ''' counters are touched.
    ''' </summary>
    Private Shared _isPanCleaner As Boolean
    ''' <summary>
    ''' Holds the last size passed to CalculateErassed, not a running total.
    ''' </summary>
    Private Shared _diffJunk As Long
    Private Sub New()

    End Sub
    Public Shared Property CheckIfPanCleaner As Boolean
        Get
            Return _isPanCleaner
        End Get
        Set(ByVal value As Boolean)
            _isPanCleaner = value
        End Set
    End Property
    ''' <summary>
    ''' Any path that starts with this folder, compared without case, is refused by JFilesExclusion,
    ''' so nothing inside it is deleted by Main or ReMain.
    ''' </summary>
    Public Shared ReadOnly Property ExcludedDir As String
        Get
            Return "C:\Users\All Users\Microsoft\Windows\AppRepository"
        End Get
    End Property
    ''' <summary>
    ''' Setting this records a deletion: the value is subtracted from Form1.NumGarbSize and, when
    ''' CheckIfPanCleaner is True, from PanelMainCleaner.nErasedFlSiz, then stored. For example,
    ''' deleting a 4096-byte file lowers both counters by 4096, and setting it twice subtracts
    ''' twice.
    ''' </summary>
    Protected Shared Property CalculateErassed As Long
        Get
            Return _diffJunk
        End Get
        Set(ByVal value As Long)
            If CheckIfPanCleaner Then
                PanelMainCleaner.nErasedFlSiz -= value
            End If
            Form1.NumGarbSize -= value
            _diffJunk = value
        End Set
    End Property

    'få fat i størrelse på filen
    Private Shared Function GetFileLenght(ByRef srt As String) As Long
        ' Any failure, such as a vanished path or denied access, yields 0, so that file is
        ' recorded as 0 bytes when deleted.
        Try
            Dim fInfo As New FileInfo(srt)
            Return fInfo.Length
        Catch ex As Exception
            Return 0
        End Try
    End Function

    'Der gøres klar til at slette filer. kør igennem checks for at sikre ikke at filen er i brug. 
    'Hvis denne kaldes med alrede tjekket strenge vil den stadig igennem checks igen.
    Private Shared Function CheckWhetherFilDirExist(ByVal fildir As String) As Boolean
        Dim IsNotInUse As Boolean = False

        If JFilesExclusion(fildir) Then Return False 'hvis sende string findes på excluded liste returnerer den falsk.
        If File.Exists(fildir) Then
            If Not Form1.ReadFilIsInUse(fildir) Then
                IsNotInUse = True
            Else
                IsNotInUse = False
            End If
        ElseIf Directory.Exists(fildir) Then
            IsNotInUse = True
        End If
        ' A path that is neither an existing file nor a directory returns False, so vanished
        ' entries are skipped; directories are not tested for locks.
        Return IsNotInUse
    End Function
    Private Shared Function JFilesExclusion(ByVal ser As String) As Boolean
        ' String.StartsWith here is a case-insensitive, ordinal prefix match.
        Return ser.StartsWith(ExcludedDir, StringComparison.OrdinalIgnoreCase)
    End Function
    'Kontroller filennavnet og check om filen er i bruge ved at åbne den med fs. Der tjekkes kun en fil ad gangen men kan laves
    'uden for denne klasse som en loop.
    Public Shared Function FilIsInUse(ByRef delstr As String) As Boolean
        Try
            ' ReadWrite access with FileShare.None fails while any other handle is open, so a
            ' successful open means no one else holds the file, and the stream is closed at once.
            ' Any exception, including a missing file, is reported as in use.
            Dim fs As System.IO.FileStream = System.IO.File.Open(delstr, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            fs.Close()
            Return False
        Catch ex As Exception
            'I/O error or is locked
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Recycle-bin pass over every row. If a file's deletion throws,
    ''' FileOperationAPIWrapper.MoveToRecycleBin is tried, and the size is recorded only when one of
    ''' the two calls returns normally. Folders are recycled but never change the size counters.
    ''' </summary>
    Public Shared Sub Main(ByVal garbDGV As DataGridView)
        Try
            Dim readstring As String
            For i As Integer = 0 To garbDGV.Rows.Count - 1
                ' Column 1 must hold the path. Any exception that escapes the per-row Try, such as
                ' one from an empty cell, ends the whole loop and is swallowed by the outer Catch.
                readstring = garbDGV.Rows(i).Cells(1).Value.ToString
                If CheckWhetherFilDirExist(readstring) Then
                    Try
                        If File.Exists(readstring) Then
                            ' The length is read before deleting because the file is gone
                            ' afterwards.
                            Dim filesizel As Long = GetFileLenght(readstring)

                            Try
                                FileIO.FileSystem.DeleteFile(
                                                 readstring,
                                                 FileIO.UIOption.OnlyErrorDialogs,
                                                 FileIO.RecycleOption.SendToRecycleBin)
                                CalculateErassed = filesizel
                            Catch ex As Exception
                                Try
                                    FileOperationAPIWrapper.MoveToRecycleBin(readstring)
                                    CalculateErassed = filesizel
                                Catch ex1 As Exception 'filen på 0mb vil fejl her grund af den ikke eksitere og den ikke kan settes til recyclebin
                                End Try
                            End Try
                            filesizel = Nothing
                        ElseIf Directory.Exists(readstring) Then
                            Try
                                ' This overload sends the folder to the recycle bin. The
                                ' wrapper is tried only if it throws.
                                My.Computer.FileSystem.
                                    DeleteDirectory(readstring, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                            Catch ex As Exception
                                Try
                                    FileOperationAPIWrapper.MoveToRecycleBin(readstring)
                                Catch ex1 As Exception
                                End Try
                            End Try
                        End If
                        ' Progress counts down once per entry handled, even when the inner delete
                        ' attempts failed.
                        If CheckIfPanCleaner Then PanelMainCleaner.PrimPGB -= 1
                    Catch ex As Exception
                        ' Reached only when code outside the inner handlers throws, such as while
                        ' recording the size. The path gets one more recycle attempt, and progress
                        ' moves only if that attempt returns.
                        Try
                            FileOperationAPIWrapper.MoveToRecycleBin(readstring)
                            If CheckIfPanCleaner Then PanelMainCleaner.PrimPGB -= 1
                        Catch ex1 As Exception
                        End Try
                    End Try
                    ' Set to 5 after every row that passed the checks, whatever the outcome.
                    FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as Main, but deletes permanently and falls back to
    ''' FileOperationAPIWrapper.DeleteCompletelySilent.
    ''' </summary>
    Public Shared Sub ReMain(ByVal garbDGV As DataGridView)
        Try
            Dim readstring As String
            For i As Integer = 0 To garbDGV.Rows.Count - 1
                readstring = garbDGV.Rows(i).Cells(1).Value.ToString
                If CheckWhetherFilDirExist(readstring) Then
                    Try
                        If File.Exists(readstring) Then
                            Dim filesizel As Long = GetFileLenght(readstring)

                            Try
                                FileIO.FileSystem.DeleteFile(
                                        readstring,
                                        FileIO.UIOption.OnlyErrorDialogs,
                                        FileIO.RecycleOption.DeletePermanently)
                                CalculateErassed = filesizel
                            Catch ex As Exception
                                Try
                                    FileOperationAPIWrapper.DeleteCompletelySilent(readstring)
                                    CalculateErassed = filesizel
                                Catch ex1 As Exception
                                End Try
                            End Try
                            filesizel = Nothing
                        ElseIf Directory.Exists(readstring) Then
                            Try
                                ' DeleteAllContents removes a non-empty folder with everything
                                ' below it; as in Main, folder removals leave the size counters
                                ' unchanged.
                                My.Computer.FileSystem.DeleteDirectory(readstring, FileIO.DeleteDirectoryOption.DeleteAllContents)
                            Catch ex As Exception
                                Try
                                    FileOperationAPIWrapper.DeleteCompletelySilent(readstring)
                                Catch ex1 As Exception
                                End Try
                            End Try
                        End If
                        If CheckIfPanCleaner Then PanelMainCleaner.PrimPGB -= 1
                    Catch ex As Exception
                        Try
                            FileOperationAPIWrapper.DeleteCompletelySilent(readstring)
                            If CheckIfPanCleaner Then PanelMainCleaner.PrimPGB -= 1
                        Catch ex1 As Exception
                        End Try
                    End Try
                    FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
