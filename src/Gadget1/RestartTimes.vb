Imports System.IO
Imports Microsoft.Win32

Namespace Gadget1
''' <summary>
''' "Computer Performance": the programs that start with Windows, from the Run keys and the two
''' StartUp folders, and the last restart times. Button18 reloads both; AddStartUp clicks it after
''' adding an item. The Location column uses the place names of AddStartUp's list.
''' </summary>
Public Class RestartTimes

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, Button18.Click
        DataGridView1.Rows.Clear()
        ListRunKey(Registry.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "HKEY Local Machine\...\Run")
        ListRunKey(Registry.LocalMachine, "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", "HKEY Local Machine Node\...\Run")
        ListRunKey(Registry.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Run", "HKEY Current User\...\Run")
        ListStartUpFolder(Environment.GetFolderPath(Environment.SpecialFolder.Startup), "StartUp Folder")
        ListStartUpFolder("C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup", "StartUp Folder All Users")
        ShowBootTimes()
    End Sub

    ''' <summary>
    ''' A missing or unreadable key adds nothing.
    ''' </summary>
    Private Sub ListRunKey(ByVal root As RegistryKey, ByVal subKey As String, ByVal place As String)
        Try
            Using runKey As RegistryKey = root.OpenSubKey(subKey, False)
                For Each nm As String In runKey.GetValueNames
                    DataGridView1.Rows.Add(nm, runKey.GetValue(nm).ToString, place)
                Next
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A shortcut shows its target as the command, any other file its own path.
    ''' </summary>
    Private Sub ListStartUpFolder(ByVal dir As String, ByVal place As String)
        Try
            Dim wsh As New IWshRuntimeLibrary.WshShell
            For Each fil As String In Directory.GetFiles(dir)
                If Path.GetFileNameWithoutExtension(fil).ToLower <> "desktop" Then
                    Dim cmd As String = fil
                    If Path.GetExtension(fil).ToLower = ".lnk" Then cmd = CType(wsh.CreateShortcut(fil), IWshRuntimeLibrary.IWshShortcut).TargetPath
                    DataGridView1.Rows.Add(Path.GetFileName(fil), cmd, place)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Form1 writes the time of its last shutdown or restart command to Restart.txt; the boot time
    ''' is now less the system up time, and the restart lasted from the one to the other.
    ''' </summary>
    Private Sub ShowBootTimes()
        Dim cmdTime As Date = Nothing
        Try
            cmdTime = Convert.ToDateTime(File.ReadLines(Form1.rsttim).First)
            Label1.Text = "Last shutdown command :  " & cmdTime.ToString("dd-MMM-yyyy HH:mm:ss")
        Catch ex As Exception
            Label1.Text = "Last shutdown command :  Not Available"
        End Try
        Try
            Dim bootTime As Date = Date.Now.AddSeconds(-CInt(Fix(BootTimeCounter.NextValue)))
            Label2.Text = "Last boot :  " & bootTime.ToString("dd-MMM-yyyy HH:mm:ss")
            If cmdTime <> Nothing AndAlso bootTime > cmdTime Then
                Label3.Text = "Restart lasted :  " & TimeSpan.FromSeconds(Fix((bootTime - cmdTime).TotalSeconds)).ToString
            Else
                Label3.Text = "Restart lasted :  Not Available"
            End If
        Catch ex As Exception
            Label2.Text = "Last boot :  Not Available"
            Label3.Text = "Restart lasted :  Not Available"
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AddStartUp.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
End Namespace
