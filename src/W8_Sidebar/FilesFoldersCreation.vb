' Builds the application's folder and file layout under My Documents and under Form1.thePath, then
' fills empty settings files with default first lines and restores the refresh timer from the
' stored minute count. All work runs from the constructor, so creating an instance is what
' triggers it. Steps share state through Form1's fields, and their order matters: directories come
' before the files inside them, and each file is created before it is read. Marker files then
' decide whether TskSchdCrt or CheckNewVersion is called. The outer Try hides any failure, which
' silently skips every later step.
Imports W8_Sidebar
Imports System.IO
Namespace W8_Sidebar
Public NotInheritable Class FilesFoldersCreation

    ''' <summary>
    ''' Creating an instance runs the whole setup at once.
    ''' </summary>
    Sub New()
        CreateAllFilesAndFolders()
    End Sub

    Sub CreateAllFilesAndFolders()
        'Code Description : this Subroutine creates the necessary directories and files of the application in My Documents,
        'writes the default settings, restores the refresh timer and handles the scheduled task and the update check if needed.

        Dim SettingsFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Settings.txt"
        Dim NetSettings As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\NetAdapter Settings"
        Dim ShutDwnSttngs As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Shutdown Settings"
        Dim searchfileDir As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Searcher"
        Dim SearchFile As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Searcher\Searcher.txt"
        Dim CleanerSettings As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Searcher\Cleaner Settings.txt"
        Dim UpdtDir As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Updates"
        Dim FilesToErase As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\Searcher\FilesToBeErased.db"
        Dim ShowConfirmFile As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments) + "\W8 Sidebar\ShowConfirmation.txt"

        Try
            ' Each directory step has its own Try, so one failed directory does not stop the
            ' others from being created.
            If Not IO.Directory.Exists(Form1.thePath) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath)
                Catch ex As Exception
                End Try
            End If

            If Not IO.Directory.Exists(Form1.thePath & "\" & Form1.newRDir) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath & "\" & Form1.newRDir)
                Catch ex As Exception
                End Try
            End If

            If Not IO.Directory.Exists(searchfileDir) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(searchfileDir)
                Catch ex As Exception
                End Try
            End If

            If Not IO.Directory.Exists((Form1.thePath & "\Registry BackUp")) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath & "\Registry BackUp")
                Catch ex As Exception
                End Try
            End If

            If Not IO.Directory.Exists(UpdtDir) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(UpdtDir)
                Catch ex As Exception
                End Try
            End If

            ' These file steps have no inner Try, so a failure here jumps to the outer Catch and
            ' skips all settings, timer and marker handling below.
            If Not IO.File.Exists(ShutDwnSttngs) Then
                ' File.Create returns an open FileStream, and Dispose closes it at once so the
                ' readers and writers below can open the same file.
                IO.File.Create(ShutDwnSttngs).Dispose()
            End If

            If Not IO.File.Exists(NetSettings) Then
                IO.File.Create(NetSettings).Dispose()
            End If

            If Not IO.File.Exists(SettingsFile) Then
                IO.File.Create(SettingsFile).Dispose()
            End If

            If Not IO.File.Exists(Form1.rfrsh) Then
                IO.File.Create(Form1.rfrsh).Dispose()
            End If

            If Not IO.File.Exists(SearchFile) Then
                IO.File.Create(SearchFile).Dispose()
            End If

            If Not IO.File.Exists(FilesToErase) Then
                IO.File.Create(FilesToErase).Dispose()
            End If

            If Not IO.File.Exists(CleanerSettings) Then
                IO.File.Create(CleanerSettings).Dispose()
            End If

            If Not IO.File.Exists(Form1.rsttim) Then
                IO.File.Create(Form1.rsttim).Dispose()
            End If

            If Not IO.File.Exists(ShowConfirmFile) Then IO.File.Create(ShowConfirmFile).Dispose()

            Dim SetReset As String = Form1.thePath & "\ResetNotifIcon.bat"
            ' Any existing ResetNotifIcon.bat is deleted on every run.
            If IO.File.Exists(SetReset) Then
                IO.File.Delete(SetReset)
            End If

            If IO.File.Exists(SettingsFile) Then
                Dim SR As StreamReader = New StreamReader(SettingsFile)
                Dim inflat As String = SR.ReadLine()
                SR.DiscardBufferedData()
                SR.Close()
                ' On a freshly created empty file ReadLine returns Nothing, and in VB Nothing = ""
                ' is True, so a new file gets "Start=0".
                If inflat = "" Then
                    ' The reader is closed before this writer opens the file, and False overwrites
                    ' the file rather than appending.
                    Dim sw As New StreamWriter(SettingsFile, False)
                    sw.WriteLine("Start=0")
                    sw.Flush()
                    sw.Close()
                End If
            End If

            If IO.File.Exists(Form1.rfrsh) Then
                Dim SR As StreamReader = New StreamReader(Form1.rfrsh)
                Dim inflat As String = SR.ReadLine()
                SR.DiscardBufferedData()
                SR.Close()
                ' An empty refresh file is seeded with "Refresh=0", which on later runs leaves the
                ' timer stopped.
                If inflat = "" Then
                    Dim sw As New StreamWriter(Form1.rfrsh, False)
                    sw.WriteLine("Refresh=0")
                    sw.Flush()
                    sw.Close()
                Else
                    ' A first line of only spaces is not equal to "" and is neither rewritten nor
                    ' parsed.
                    If Not String.IsNullOrWhiteSpace(inflat) Then
                        If inflat <> "Refresh=0" Then
                            ' Substring(8) skips the eight characters of "Refresh=", so
                            ' "Refresh=5" gives 5. A line that is shorter or isn't a whole number
                            ' throws, and the timer is then left stopped while later steps still run.
                            Try
                                Dim tets As Integer = CInt(inflat.Substring(8))
                                ' This field is set before the timer lines run, so it keeps the
                                ' value even if the interval step below throws.
                                Form1.refresh__usrSettings = CDec(tets)
                                ' Minutes become milliseconds: "Refresh=5" gives 5 * 60000 =
                                ' 300000. From 35792 minutes upward the Integer product overflows
                                ' and throws, and the timer is not started.
                                Form1.TimerRefreshMe.Interval = tets * 60000
                                Form1.TimerRefreshMe.Start()
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If

            Dim ScheduledFile As String = Form1.thePath & "\ADMIN.txt"
            If IO.File.Exists(ScheduledFile) Then
                ' ADMIN.txt only gates this call; the file itself is not removed here.
                TskSchdCrt.Main()
            End If

            Dim elevatd As String = Form1.thePath & "\Elevated.txt"
            If IO.File.Exists(elevatd) Then
                ' Elevated.txt is deleted after DeletTsk, so this branch runs once for each time
                ' the marker appears.
                TskSchdCrt.DeletTsk()
                IO.File.Delete(elevatd)
            End If

            If IO.File.Exists(Form1.mytempor) Then
                ' The version check runs only when the file at Form1.mytempor exists.
                CheckNewVersion.CheckVersion()
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
