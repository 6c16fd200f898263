' Creates the program's folders and empty data files, fills in default settings, and then runs the
' task and version steps. Every path comes from shared fields on Form1, so those fields must be
' set before this runs. Each folder has its own empty handler, so if one folder fails the rest are
' still tried. File creation and settings loading share one outer handler, so the first failure
' there skips every later step in that stage. The second stage always runs, but only acts on
' whichever marker files are present.
Imports System.IO

Namespace Gadget1
Public Class FilesFoldersCreation
    Public Shared Sub CreateAllFilesAndFolders()


        ' Any exception past the per-folder handlers is reported and ends the file and settings
        ' steps; the scheduled task and version check run under their own handler.
        Try
            ' A failed folder creation is silently ignored, and execution moves on to the next
            ' folder.
            If Not Directory.Exists(Form1.thePath) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath)
                Catch ex As Exception
                End Try
            End If
            If Not Directory.Exists(Form1.thePath & "\" & Form1.newRDir) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath & "\" & Form1.newRDir)
                Catch ex As Exception
                End Try
            End If
            If Not Directory.Exists(Form1.searchclean) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.searchclean)
                Catch ex As Exception
                End Try
            End If
            If Not Directory.Exists(Form1.thePath & "\Registry BackUp") Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.thePath & "\Registry BackUp")
                Catch ex As Exception
                End Try
            End If
            If Not Directory.Exists(Form1.updts) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Form1.updts)
                Catch ex As Exception
                End Try
            End If
            If Not File.Exists(Form1.note) Then
                ' File.Create returns an open stream, and Dispose closes it at once so the
                ' settings reads and writes below can open the file.
                File.Create(Form1.note).Dispose()
            End If
            If Not File.Exists(Form1.networkadap) Then
                File.Create(Form1.networkadap).Dispose()
            End If
            If Not File.Exists(Form1.setth) Then
                File.Create(Form1.setth).Dispose()
            End If
            If Not File.Exists(Form1.rfrsh) Then
                File.Create(Form1.rfrsh).Dispose()
            End If
            If Not File.Exists(Form1.searclfile) Then
                File.Create(Form1.searclfile).Dispose()
            End If
            If Not File.Exists(Form1.tobecleaned) Then
                File.Create(Form1.tobecleaned).Dispose()
            End If
            If Not File.Exists(Form1.fulltobecleaned) Then
                File.Create(Form1.fulltobecleaned).Dispose()
            End If
            If Not File.Exists(Form1.settincleaner) Then
                File.Create(Form1.settincleaner).Dispose()
            End If
            If Not File.Exists(Form1.rsttim) Then
                File.Create(Form1.rsttim).Dispose()
            End If

            ' The leftover batch file is removed every time this runs.
            Dim NotifIcond As String = Form1.thePath & "\ResetNotifIcon.bat"
            If File.Exists(NotifIcond) Then
                File.Delete(NotifIcond)
            End If

            If File.Exists(Form1.setth) Then
                Dim str6 As New StreamReader(Form1.setth)
                ' On a newly created empty file ReadLine returns Nothing, which VB treats as equal
                ' to "". That empty case is what triggers writing the default line.
                Dim stcktm = str6.ReadLine
                str6.DiscardBufferedData()
                str6.Close()
                If stcktm = "" Then
                    Dim sstorm As New StreamWriter(Form1.setth, False)
                    sstorm.WriteLine("Start=0")
                    sstorm.Flush()
                    sstorm.Close()
                End If
            End If
            If File.Exists(Form1.rfrsh) Then
                Dim str7 As New StreamReader(Form1.rfrsh)
                Dim stcktm = str7.ReadLine
                str7.DiscardBufferedData()
                str7.Close()
                If stcktm = "" Then
                    Dim sstorm As New StreamWriter(Form1.rfrsh, False)
                    sstorm.WriteLine("Refresh=0")
                    sstorm.Flush()
                    sstorm.Close()
                ElseIf Not stcktm = "Refresh=0" Then
                    Dim refstr As String = stcktm
                    ' The text after the 8-character "Refresh=" prefix is read as minutes. For
                    ' example, "Refresh=5" gives 5, sets ComboBox2 to index 4 and sets Timer35 to
                    ' 300000 ms. Text that is not a number makes CInt throw, which ends in the
                    ' outer handler's message.
                    Dim res4 As Integer = CInt(refstr.Substring(8))
                    Settings.ComboBox2.SelectedIndex = res4 - 1
                    Settings.CheckBox8.CheckState = CheckState.Checked

                    Form1.Timer35.Interval = (res4 * 60000)
                    Form1.Timer35.Start()
                End If
            End If
        Catch ex As Exception
            MsgBox("Files and settings could not be prepared: " & ex.Message)
        End Try
        Try
            Dim ADMINFILE As String = Form1.thePath & "\ADMIN.txt"
            If File.Exists(ADMINFILE) Then
                ' This step runs only when the ADMIN.txt marker exists.
                TskSchdCrt.Main()
            End If
            Dim Elevfile As String = Form1.thePath & "\Elevated.txt"
            If File.Exists(Elevfile) Then
                TskSchdCrt.DeletTsk()
                ' The marker is deleted only after DeletTsk returns, so if DeletTsk throws, the
                ' marker stays and the version check below is skipped.
                File.Delete(Elevfile)
            End If
            If File.Exists(Form1.mytempor) Then
                ' The version check shares this handler, so any earlier failure in this stage
                ' prevents it from running.
                Form1.CheckVersion()
            End If

        Catch ex As Exception
            MsgBox("Task scheduling or version check failed: " & ex.Message)
        End Try
    End Sub
End Class
End Namespace
