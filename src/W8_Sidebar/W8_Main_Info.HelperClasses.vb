' Nested helpers of W8_Main_Info that switch the network adapter, search folders recursively for a
' backup, check internet access and read a changelog over HTTP, and end WMI provider host
' processes. Most are classes with a private constructor and Shared methods. They share state
' through Shared members of W8_Main_Info (RESTORE_FOUND, PATH_TO_BACKUP, PART_PATH_BACKUP) and
' through members of Form1. The backup search sets RESTORE_FOUND, which stops its recursion and
' tells DROPALL whether to restore or count the drive as finished. Failures are mostly swallowed
' and show up only as False, an empty string or a status string.
Imports System.ServiceProcess
Imports System.Threading
Imports System.Net
Imports System.IO

Imports Microsoft.Win32


Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits Form

    Partial Protected NotInheritable Class GetAdaptersTrafficDetails

#Region "__Calculations__"

        ''' <summary>
        ''' Left-pads by magnitude so values line up: 4 spaces from 1024 up, 5 above 100, 6 above
        ''' 10, 7 otherwise. FormatNumber rounds to a whole number with digit grouping, so 1536.4
        ''' gives "    1,536" where the culture groups with commas. Exactly 100 takes the 6-space
        ''' branch and exactly 10 the 7-space one.
        ''' </summary>
        Private Function ArrangeZeroText(ByVal x As Double) As String
            Dim s As String

            If x >= 1024 Then
                Try
                    s = "    " + FormatNumber(x, 0)
                Catch ex As Exception
                    ' The fallback pattern keeps its spaces as literal text and shows up to three
                    ' decimals.
                    s = x.ToString("     0.### ")
                End Try

            ElseIf x > 100 Then

                Try
                    s = "     " + FormatNumber(x, 0)
                Catch ex As Exception
                    s = x.ToString("     0.### ")
                End Try

            ElseIf x > 10 Then

                Try
                    s = "      " + FormatNumber(x, 0)
                Catch ex As Exception
                    s = x.ToString("      0.### ")
                End Try

            ElseIf x > 0 Then

                Try
                    s = "       " + FormatNumber(x, 0)
                Catch ex As Exception
                    s = x.ToString("       0.### ")
                End Try
            Else

                ' Zero and negative values get the same 7-space padding as small positive ones.
                Try
                    s = "       " + FormatNumber(x, 0)
                Catch ex As Exception
                    s = x.ToString("       0.### ")
                End Try
            End If

            Return s
        End Function

#End Region


    End Class

    Public NotInheritable Class SetDTRESS
        Private Sub New()

        End Sub
        Public Shared Function WriteAddapterDataToFile(ByVal ntadp As String) As Boolean
            Dim r As Boolean

            Try
                ' Both net-speed timers are stopped before the adapter name changes; this method
                ' does not start them again itself.
                Form1.net__PNLK.TimerNormalNetSpeed.Stop()


                Form1.net__PNLK.TimerErrorNet.Stop()


                Dim nnfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\NetAdapter Settings"

                ' The settings file is overwritten (append False) only when it already exists;
                ' otherwise the choice is kept only in Form1.selected__NtwAdapter.
                If File.Exists(nnfile) Then

                    Using sw1 As StreamWriter = New StreamWriter(nnfile, False)
                        sw1.WriteLine(ntadp)

                    End Using
                End If

                Form1.selected__NtwAdapter = ntadp

                ' Blocks the calling thread for half a second before the panel is started again.
                Threading.Thread.Sleep(500)

                Form1.StartPanelNetSpeed()


                r = True



            Catch ex As Exception

                ' An exception at any step (timers, file write or restart) returns False.
                r = False

            End Try

            Return r
        End Function

    End Class

    Public NotInheritable Class SearchForBackUp
        Private Sub New()

        End Sub
        Public Shared Sub LookForBackUp(ByVal _dir As String)
            ' The collected list is not returned; the outcome is read from
            ' W8_Main_Info.RESTORE_FOUND and PATH_TO_BACKUP.
            Dim FilesList As New ArrayList
            GetDirectories(_dir, FilesList)
        End Sub

        ''' <summary>
        ''' Depth-first walk. Paths containing the three system folders are never tested as a match,
        ''' but they are still descended into, because the recursion sits outside that test;
        ''' Contains is case-sensitive, so "c:\windows" is not excluded.
        ''' </summary>
        Private Shared Sub GetDirectories(ByVal StartPath As String, ByRef DirectoryList As ArrayList)

            Try
                Dim SubDirectories() As String
                ' A folder that cannot be listed throws here and is skipped by the empty Catch;
                ' each recursive call has its own Try, so the caller's loop goes on.
                SubDirectories = IO.Directory.GetDirectories(StartPath)
                DirectoryList.AddRange(SubDirectories) ' Folders Container for Later File Search!
                For Each Directory As String In SubDirectories
                    If Not Directory.Contains("C:\Windows") And Not Directory.Contains("C:\ProgramData") _
                            And Not Directory.Contains("C:\Program Files") Then

                        ' The loop over the current level keeps running after a match, so a later
                        ' sibling that also matches overwrites PATH_TO_BACKUP.
                        If Directory.Contains(W8_Main_Info.PART_PATH_BACKUP) Then

                            W8_Main_Info.RESTORE_FOUND = True
                            W8_Main_Info.PATH_TO_BACKUP = Directory
                        End If
                    End If
                    'Repeat Recursively
                    If W8_Main_Info.RESTORE_FOUND = False Then

                        ' Once a match is found, no deeper level is entered.
                        GetDirectories(Directory, DirectoryList) : End If

                Next

            Catch ee As Exception
            End Try

        End Sub
    End Class

    Public NotInheritable Class _BACK_UP_Search
        Private Sub New()
        End Sub
        Public NotInheritable Class BackgDLG
            Private Sub New()
            End Sub
            ''' <summary>
            ''' Runs on a pool thread once a drive has been searched; state is the form. A found
            ''' backup is restored. Otherwise the drive is counted on the form's thread, and the
            ''' last drive reports that no backup was found.
            ''' </summary>
            Public Shared Sub DROPALL(ByVal state As Object)
                Dim frm As W8_Main_Info = DirectCast(state, W8_Main_Info)
                If RESTORE_FOUND Then
                    ' BackUpSearchResult runs directly on this pool thread, not through Invoke.
                    frm.BackUpSearchResult()
                Else
                    Try
                        ' Invoke runs CheckLastThread on the form's thread and waits for it; a
                        ' failure such as a disposed form is ignored.
                        frm.Invoke(New MethodInvoker(AddressOf frm.CheckLastThread))
                    Catch ex As Exception
                    End Try
                End If
            End Sub
        End Class
    End Class

    Public NotInheritable Class VerifyNetThread
        Private Sub New()

        End Sub
        ''' <summary>
        ''' Checks on a background thread whether the internet can be reached; the About tab then
        ''' shows the result.
        ''' </summary>
        Public Shared Sub Main()
            W8_Main_Info.TryToSeeIfABTNetAvailable()
        End Sub
    End Class

    Public NotInheritable Class TryNetAvailability
        Private Sub New()

        End Sub
        Public Shared Function SearchForBing() As String
            ' Stays empty if the URI is malformed or WebRequest.Create fails, since the outer
            ' Catch swallows that.
            Dim result As String = ""
            Try
                Dim request As WebRequest
                Dim response As WebResponse
                ' Form1.UpdateServer is used unless it is Nothing; only then is the Bing address
                ' tried.
                Dim bingUri As Uri = New Uri(If(Form1.UpdateServer, "http://www.bing.com"))
                request = WebRequest.Create(bingUri)
                Try
                    ' An HTTP error status also throws here and reads as "NOAccess"; only a
                    ' received response gives "OK".
                    response = request.GetResponse()
                    response.Close()
                    request = Nothing
                    result = "OK"
                Catch ex As Exception
                    request = Nothing
                    result = "NOAccess"
                End Try
                bingUri = Nothing
            Catch ex As Exception
            End Try
            Return result
        End Function
    End Class

    Private NotInheritable Class TrySearchReadLog
        Private Sub New()

        End Sub
        Public Shared Function TryReadABTLog() As String
            Dim result As String = ""
            Dim client As New WebClient
            Try
                ' Any download failure leaves the result empty, so callers cannot tell a failure
                ' from an empty log.
                result = client.DownloadString(Form1.ChangeLogStr)
            Catch ex As Exception
            Finally
                Try
                    client.Dispose()
                Catch ex As Exception
                End Try
            End Try
            Return result
        End Function
    End Class

    Public Class TCloseWMIProvider
        Public Sub New()
            ' Creating an instance does all the work; the object holds no state afterwards.
            TryKillWMIProvider()
        End Sub

        Private Sub TryKillWMIProvider()
            Dim processList() As Process
            Try
                processList = Process.GetProcesses()
                For Each proc As Process In processList
                    ' ProcessName carries no extension, so the first test is the one that matches.
                    If proc.ProcessName = "WmiPrvSE" Or proc.ProcessName = "WmiPrvSE.exe" Then
                        ' Kill and Dispose are guarded separately, so a process that cannot be
                        ' ended does not stop the loop or skip Dispose.
                        Try
                            proc.Kill()
                        Catch ex As Exception
                        End Try
                        Try
                            proc.Dispose()
                        Catch ex As Exception
                        End Try
                    End If
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' ENDabtBK passes its string ByRef, so a target method can replace the caller's variable.
    ''' </summary>
    Private Delegate Sub ENDabtBK(ByRef chlg As String)
    Private Delegate Sub GetABTNetAv()
    Private Delegate Sub choise_Sel()
    Private Delegate Sub thr__Rfr()
    Private Delegate Sub tmi_Sel(ByVal tab__PageName As String)
    Private Delegate Sub xTHRInvoker()

End Class


End Namespace
