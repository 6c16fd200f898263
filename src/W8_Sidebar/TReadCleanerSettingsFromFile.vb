' Loads the junk-cleaner choices from a text file in the user's Documents folder and sets the
' shared cleaner flags reached through the Form1 import. The constructor runs the load at once, so
' creating an instance is enough. A flag is true when its exact label appears as a whole line in
' the file. A missing, empty or unreadable file falls back to the defaults, which also choose
' erasing to the Recycle Bin.
Imports W8_Sidebar.Form1
Namespace W8_Sidebar
Public NotInheritable Class TReadCleanerSettingsFromFile

    Private Function SetKindOfJunkSearch(ByVal savedLst() As String, ByVal kindof As String) As Boolean
        ' Contains on the array compares whole lines exactly and case-sensitively, so a line with
        ' extra spaces or different case leaves the flag false.
        Return savedLst.Contains(kindof)
    End Function

    Private Function GetIfIoFileExist(ByVal ioFiles As String) As Boolean
        Return IO.File.Exists(ioFiles)
    End Function

    Public Sub New()
        TRSMain()
    End Sub
    Public Sub TRSMain()
        Dim SavePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\Cleaner Settings.txt"
        Dim savedLST() As String = Nothing

        Try
            If GetIfIoFileExist(SavePath) Then
                savedLST = IO.File.ReadAllLines(SavePath).ToArray
                If savedLST.Count > 0 Then
                    clninttemp = SetKindOfJunkSearch(savedLST, "Temporary Internet Files")
                    clnhist = SetKindOfJunkSearch(savedLST, "History")
                    clncooki = SetKindOfJunkSearch(savedLST, "Cookies")
                    clnerr = SetKindOfJunkSearch(savedLST, "Error Reports")
                    clnwinlog = SetKindOfJunkSearch(savedLST, "Windows Logs")
                    clnwinupdat = SetKindOfJunkSearch(savedLST, "Downloaded Windows Updates")
                    ' This label has two spaces between its words, and the saved line must match
                    ' it exactly.
                    clntmp = SetKindOfJunkSearch(savedLST, "Temporary  Files")
                    clnclipb = SetKindOfJunkSearch(savedLST, "Clear Clipboard")
                    clnrecbin = SetKindOfJunkSearch(savedLST, "Empty Recycle Bin")
                    clnforevtorec = SetKindOfJunkSearch(savedLST, "Delete Files to Recycle Bin")
                    If clnforevtorec Then
                        Form1.EraseToRecy = "ErasserToRecycle"
                    Else
                        Form1.EraseToRecy = "DeleteForever"
                    End If

                Else
                    SetCleanerDefaults()
                End If
            Else
                SetCleanerDefaults()
            End If

        Catch ex As System.Exception
            ' A read failure, such as a locked file, also falls back to the defaults.
            SetCleanerDefaults()
        End Try
        savedLST = Nothing

    End Sub

    Private Sub SetCleanerDefaults()
        clninttemp = True
        clnhist = True
        clncooki = True
        clnerr = True
        clnwinlog = True
        clnwinupdat = True
        clntmp = True
        clnclipb = True
        clnforevtorec = True
        Form1.EraseToRecy = "ErasserToRecycle"

    End Sub

End Class
End Namespace
