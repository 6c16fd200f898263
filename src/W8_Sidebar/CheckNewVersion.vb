' Replaces the installed executable in the Documents folder and relaunches it, then checks online
' for a newer release. StartCheckVersion acts only when the running process is not that installed
' copy. Run from the temp folder, it copies the newest exe found under the Updates folder; run
' from anywhere else, it copies itself. SuccessChangeFile then writes a marker file, restarts the
' installed exe and closes the main form. After the restart, ValidateNewVersion sees the marker
' and calls ReFinalizeUpdate, whose background thread probes the update server, downloads the
' change log and flags a newer version. ConnectionStatus and ChangeLogText are shared static
' fields written on those background threads.
Imports System
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms.Application

Namespace W8_Sidebar
Public NotInheritable Class CheckNewVersion
#Region "Fields"
    Private Shared ChkVersion As Thread
    ''' <summary>
    ''' Marker file: SuccessChangeFile creates it just before relaunching, ValidateNewVersion tests
    ''' it to open the success page, and both ValidateNewVersion and ShowChangeLogVS delete it.
    ''' </summary>
    Private Shared _firstuseFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\App Update.txt"
    Public Shared ConnectionStatus As String = ""
    Public Shared ChangeLogText As String = ""
#End Region
    Private Sub New()
    End Sub
#Region "Methods"
    ''' <summary>
    ''' Wraps StartCheckVersion so that no exception reaches the caller.
    ''' </summary>
    Public Shared Sub CheckVersion()
        Try
            StartCheckVersion()
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub StartCheckVersion()
        Try
            ' A failed delete is ignored so the copy logic still runs.
            If System.IO.File.Exists(Form1.mytempor) Then System.IO.File.Delete(Form1.mytempor)
        Catch ex As Exception
        End Try
        Dim myfilePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Dim curPath As String = System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName
        Try
            If File.Exists(myfilePath) Then
                ' Nothing happens when the installed exe is the one running, because it cannot
                ' overwrite itself.
                If curPath <> myfilePath Then
                    Dim currentProgramDefaultVersion As String = System.Version.Parse(FileVersionInfo.GetVersionInfo(myfilePath).FileVersion).ToString()
                    Dim curProgVersion As String = System.Version.Parse(FileVersionInfo.GetVersionInfo(curPath).FileVersion).ToString()
                    Dim myfile As FileInfo = My.Computer.FileSystem.GetFileInfo(myfilePath)       'Main Interface
                    Dim curfile As FileInfo = My.Computer.FileSystem.GetFileInfo(curPath)     'User temp folder
                    Dim whereCurFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\W8 Sidebar.exe"
                    ' Running from the temp folder means the update comes from the Updates folder;
                    ' any other location copies the running exe itself over the installed one.
                    If curfile.FullName = whereCurFile Then
                        Dim newerUpdateTime As DateTime
                        Dim Modiftime As New List(Of DateTime)
                        Dim mylastWorkDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Updates"   'C:\Users\<UserName>\Documents\updates
                        If System.IO.Directory.Exists(mylastWorkDir) Then
                            Try
                                Dim subdirectoryEntries As String() = Directory.GetDirectories(mylastWorkDir)
                                For Each dir As String In subdirectoryEntries
                                    Dim di As New System.IO.DirectoryInfo(dir)
                                    Modiftime.Add(di.LastWriteTime)
                                Next dir
                                If Modiftime.Count > 0 Then
                                    ' The list sorts ascending, so Last is the newest; e.g. 09:00,
                                    ' 11:00, 10:00 gives 11:00.
                                    Modiftime.Sort()
                                    newerUpdateTime = Modiftime.Last
                                    Try
                                        Dim subdirectoryEntriess As String() = Directory.GetDirectories(mylastWorkDir)
                                        For Each dirs As String In subdirectoryEntriess
                                            Dim dis As New System.IO.DirectoryInfo(dirs)
                                            ' Folders are matched by that timestamp; if two share
                                            ' it, both are searched.
                                            If dis.LastWriteTime = newerUpdateTime Then
                                                For Each folder As String In My.Computer.FileSystem.GetFiles(dirs)
                                                    ' Matches on the path suffix, so any file whose full
                                                    ' path ends in that name qualifies; each match
                                                    ' overwrites the installed exe and triggers a
                                                    ' relaunch.
                                                    If folder.EndsWith("W8 Sidebar.exe") Then
                                                        My.Computer.FileSystem.CopyFile(folder, myfilePath, True)
                                                        Thread.Sleep(1000)
                                                        SuccessChangeFile()
                                                    End If
                                                Next
                                            End If
                                        Next dirs
                                    Catch ex As Exception
                                        ' Any copy or launch failure in this block is reported
                                        ' with the running-instance message.
                                        ChangeFileError()
                                    End Try
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Else
                        If CheckFileChange() Then
                            SuccessChangeFile()
                        Else : ChangeFileError()
                        End If
                    End If
                End If
            Else
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Shared Sub ChangeFileError()
        MsgBox("Another instance of W8 Sidebar is running." & vbNewLine &
               "             Please close it and try again.")
    End Sub
    ''' <summary>
    ''' Copies the running exe over the installed path, overwriting it, and turns any failure into
    ''' False.
    ''' </summary>
    Private Shared Function CheckFileChange() As Boolean
        Dim myfilePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Dim curPath As String = System.Diagnostics.Process.GetCurrentProcess().MainModule.FileName
        Try
            My.Computer.FileSystem.CopyFile(curPath, myfilePath, True)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Shared Sub SuccessChangeFile()
        If Not File.Exists(_firstuseFile) Then File.Create(_firstuseFile).Dispose()
        Dim myVal As String = Nothing
        Dim wherex As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Settings.txt"
        ' Only the first line of Settings.txt is read; the file must exist or the exception
        ' propagates to StartCheckVersion's handler.
        Dim sr As New StreamReader(wherex)
        myVal = sr.ReadLine
        sr.DiscardBufferedData()
        sr.Close()
        Dim myfilePath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Dim Mystart As New ProcessStartInfo(myfilePath)
        ' With "Start=2" the process starts with the runas verb, which requests elevation; a
        ' refused prompt throws and is swallowed, so the form still closes.
        If myVal = "Start=2" Then
            Mystart.Verb = "runas"
            Try
                Process.Start(Mystart).Dispose()
            Catch ex As Exception
            End Try
        Else
            Process.Start(myfilePath).Dispose()
        End If
        Form1.Close()
        ' DoEvents pumps pending messages between the two Close calls on the default Form1
        ' instance.
        DoEvents()
        Form1.Close()
    End Sub
    Public Shared Sub ReFinalizeUpdate()
        ' Runs on a background thread so the network probe and download never block the UI and do
        ' not keep the process alive at exit.
        Dim refreshMyUpdate As New System.Threading.Thread(AddressOf CheckBingAndReadLog)
        refreshMyUpdate.IsBackground = True
        refreshMyUpdate.Start()
    End Sub
    Private Shared Sub CheckBingAndReadLog()
        ConnectionStatus = TryBingAvailability.SearchBing
        ' ConnectionStatus is stored, but the log is read afterwards whatever its value.
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf EndOfBingCheck)
    End Sub
    Public Shared Sub EndOfBingCheck()
        Dim finisher As New BingCheckFinisher
        Dim callback As New BingCheckFinishedCallback(AddressOf finisher.subOut)
        ' Invoked synchronously on the pool thread, so BackGrndLogs also runs there.
        callback.Invoke()
    End Sub
    Private Shared Sub EndAvailable()
        BackGrndLogs()
    End Sub
    Private Shared Sub BackGrndLogs()
        ChangeLogText = TrySrchRdLog.TryReadLog
        ShowChangeLogVS()
    End Sub
    Private Sub FInReadLOGS()
        ChangeLogText = TrySrchRdLog.TryReadLog
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf TransferLogs)
    End Sub
    Private Shared Sub TransferLogs()
        ShowChangeLogVS()
    End Sub
    Private Shared Sub ShowChangeLogVS()
        Try
            ' A failed download leaves ChangeLogText as Nothing, which VB string comparison treats as "".
            ' The version test is then skipped.
            If ChangeLogText <> "" Then
                ' Takes the 30 characters starting at index 23, then removes underscores, quotes
                ' and spaces; text shorter than 53 characters throws and is caught below.
                Dim newVersForwarded As String = ChangeLogText.Substring(23, 30).Replace("_", "").Trim(""""c).Trim
                Dim currentPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
                Dim currentProgVersion As String = System.Version.Parse(FileVersionInfo.GetVersionInfo(currentPath).FileVersion).ToString()
                ' Compared against the installed exe's file version; an unparsable version string
                ' throws and is caught below.
                If CompareFilesVersions.CheckIfNewVersionBiggerThanOld(newVersForwarded, currentPath) Then
                    Form1.mStartTimerUpdateFounded = True
                End If
            End If
            If File.Exists(_firstuseFile) Then
                File.Delete(_firstuseFile)
            End If
            Dim mainForm As Form1 = System.Windows.Forms.Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
            ' Stopping the timer is marshalled to the UI thread with Invoke because this code runs
            ' on a pool thread; if no Form1 is open, the step is skipped.
            If mainForm IsNot Nothing Then mainForm.Invoke(New System.Windows.Forms.MethodInvoker(Sub() mainForm.TimerCheckNewVersion.Stop()))
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub ValidateNewVersion()
        Try
            ' The marker exists only after a relaunch by SuccessChangeFile.
            If File.Exists(_firstuseFile) Then LaunchMyWebSite.WebMain("https://sidebar-updates.example/home/updatesuccess")
        Catch ex As Exception
        Finally
            Try
                File.Delete(_firstuseFile)
            Catch ex As Exception
            End Try
        End Try
        ' The background check starts after the marker is removed, so ShowChangeLogVS finds it
        ' already gone.
        ReFinalizeUpdate()
        Try
            If File.Exists(_firstuseFile) Then File.Delete(_firstuseFile)
        Catch ex As Exception
        End Try
        Form1.TimerCheckNewVersion.Stop()
    End Sub
#End Region
#Region "Class"
    Public Delegate Sub BingCheckFinishedCallback()
    Private Delegate Sub VERSCH()
    Private Delegate Sub counterchk(ByRef VS As String)
    Private NotInheritable Class BingCheckFinisher
        Public Sub subOut()
            BackGrndLogs()
        End Sub
    End Class
    Public NotInheritable Class TryBingAvailability
        Private Sub New()
        End Sub
        Public Shared Function SearchBing() As String
            Dim OK As String = ""
            Try
                ' Uses Form1.UpdateServer unless it is Nothing, then falls back to Bing.
                Dim myuri As New Uri(If(Form1.UpdateServer, "http://www.bing.com"))
                Dim ThisControl As System.Net.WebRequest = System.Net.WebRequest.Create(myuri)
                Try
                    ' Any response means "OK"; a timeout, DNS failure or HTTP error status gives
                    ' "NOAccess"; an invalid URI leaves "".
                    Dim portreponse As System.Net.WebResponse = ThisControl.GetResponse
                    portreponse.Close()
                    ThisControl = Nothing
                    OK = "OK"
                Catch ex As Exception
                    ThisControl = Nothing
                    OK = "NOAccess"
                End Try
            Catch ex As Exception
            End Try
            Return OK
        End Function
    End Class
    Private NotInheritable Class TrySrchRdLog
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Returns Nothing when the download fails; the WebClient is disposed on both paths.
        ''' </summary>
        Public Shared Function TryReadLog() As String
            Dim ReadChLog As New System.Net.WebClient
            Dim FileDatachlg As String = Nothing
            Try
                FileDatachlg = ReadChLog.DownloadString(Form1.ChangeLogStr)
            Catch ex As Exception
            Finally
                ReadChLog.Dispose()
            End Try
            Return FileDatachlg
        End Function
    End Class
#End Region
End Class
End Namespace
