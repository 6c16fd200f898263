' Holds the settings-panel logic of the main info form: starting with Windows, the desktop refresh
' interval, appearance and junk-detection options, and backup and restore. Two check boxes stand
' for the option strings "Start=0", "Start=1" and "Start=2", which are written as one line to
' Settings.txt in the app folder under My Documents. User mode copies the running executable into
' that folder and puts a Startup-folder shortcut to it. Admin mode calls TskSchdCrt.Main, writes a
' VBScript that runs a scheduled task, points the Startup shortcut at that script, and may
' relaunch the program elevated. Most side effects are guarded by _firstShow, so filling the
' controls before the form is shown does not rewrite files, and restore runs one background search
' thread per ready drive.
Imports System.Security.Principal

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    ' Form variables and constants ---------
    '--------------------

    Private Sub ButtonSettNetAdapter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSettNetAdapter.Click
        ' The combo is refilled before it is opened, so the drop-down lists the adapters present
        ' at the time of the click.
        AddNetworkComboCColection()
        ' seems that in win8 the combobox dont focus automaticaly
        CBoxSettingsNetAdap.Select()
        CBoxSettingsNetAdap.Focus()
        With CBoxSettingsNetAdap
            ' CB_SHOWDROPDOWN with a nonzero wParam (here -1) opens the combo's list, so one click
            ' on the button shows the choices at once.
            NativeMethods.SendMessage(CBoxSettingsNetAdap.Handle, CB_SHOWDROPDOWN, New IntPtr(-1), IntPtr.Zero)
        End With
    End Sub
    Private Sub ButtonSettNetAdapter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSettNetAdapter.TextChanged
        TBchangeCBIndex()
    End Sub

    Private Sub CBoxSettingsNetAdap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxSettingsNetAdap.SelectedIndexChanged
        ' this is to avoid firing the event when populating the combo BEFORE form shows
        ' begin to fire here when user changes index -----
        If _firstShow = True Then
            CBoxSettingsNetAdapSIC()
        End If
        ' end to fire here-----
    End Sub

    ''' <summary>
    ''' Maps the stored option onto the two boxes: "Start=1" checks only the user box, "Start=2"
    ''' checks only the admin box, and any other value, including an empty one, clears both and
    ''' removes the startup shortcuts. Each CheckState change raises the CheckedChanged handlers
    ''' below, and their unguarded calls (user shortcut, admin setup) run even before _firstShow is
    ''' set.
    ''' </summary>
    Public Sub CheckOrUncheckCBXforStartUpWithWin()
        Select Case Form1.SidebarStartWithWindowsOption
            Case "Start=1"
                CheckBoxSetUser.CheckState = CheckState.Checked
                CheckBoxSetAdmin.CheckState = CheckState.Unchecked
            Case "Start=2"
                CheckBoxSetAdmin.CheckState = CheckState.Checked
                CheckBoxSetUser.CheckState = CheckState.Unchecked
            Case Else
                CheckBoxSetUser.CheckState = CheckState.Unchecked
                CheckBoxSetAdmin.CheckState = CheckState.Unchecked
                DeletingStartUpWSidebarShortcut()
        End Select
    End Sub
    ''' <summary>
    ''' Keeps the two boxes exclusive once the form has been shown. Checking saves user startup.
    ''' Unchecking records "Start=0" only when the admin box is also clear, so moving from user to
    ''' admin does not wipe the new choice.
    ''' </summary>
    Private Sub CheckBoxSetUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSetUser.CheckedChanged
        If CheckBoxSetUser.CheckState = CheckState.Checked Then
            CheckBoxSetUser.ForeColor = Color.White
            If _firstShow = True Then
                CheckBoxSetAdmin.CheckState = CheckState.Unchecked
            End If
            If _firstShow = True Then
                CheckBoxSetAdmin.ForeColor = Color.Silver
            End If
            'SAVE USER DEF
            StartWithWinAsSimpleUser(True)
            '-------------
        Else
            CheckBoxSetUser.ForeColor = Color.Silver
            If CheckBoxSetAdmin.CheckState = CheckState.Unchecked Then
                If _firstShow = True Then
                    ' Guarded so the initial sync from CheckOrUncheckCBXforStartUpWithWin cannot
                    ' write "Start=0" before the form is shown.
                    NoWithWinUserChoice()
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Clears every startup shortcut first, so switching from admin mode leaves no stale shortcut
    ''' to the script. Then it makes sure the app folder holds a current copy of the executable. The
    ''' admin path passes False to get only the copy and the cleanup, without a user shortcut or a
    ''' "Start=1" record.
    ''' </summary>
    Private Sub StartWithWinAsSimpleUser(ByVal create__Shrct As Boolean)
        DeletingStartUpWSidebarShortcut()
        Dim myecxe As String
        Dim c_path As String
        Threading.Thread.Sleep(100)
        Dim startupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) + "\W8 Sidebar.lnk"
        myecxe = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe"
        ' MainModule.FileName is the full path of the running executable. When the program already
        ' runs from the copy, the paths match and no copy is made.
        c_path = Process.GetCurrentProcess.MainModule.FileName
        If IO.File.Exists(myecxe) Then
            If c_path <> myecxe Then
                ' An existing copy is overwritten only when CompareFilesVersions reports that the
                ' running file is needed, so an up-to-date copy is left alone.
                If CompareFilesVersions.CheckIfNeedNewVersion(c_path, myecxe) Then
                    My.Computer.FileSystem.CopyFile(c_path, myecxe, True)
                End If
            End If
        Else
            If Not IO.File.Exists(myecxe) Then
                My.Computer.FileSystem.CopyFile(c_path, myecxe, True)
            End If
        End If

        If create__Shrct = True Then
            ' The option is written even if the shortcut could not be created, because
            ' CreateUserStartUpShortCut swallows its errors.
            CreateUserStartUpShortCut(startupPath, myecxe)
            WriteStartUpUserOptionToFile("Start=1")
        End If

    End Sub
    ''' <summary>
    ''' Uses the Windows Script Host COM object. CreateShortcut opens or prepares the .lnk at
    ''' startupPath, and Save writes it, replacing a file of the same name.
    ''' </summary>
    Private Sub CreateUserStartUpShortCut(ByVal startupPath As String, ByVal myecxe As String)
        Dim Shell As IWshRuntimeLibrary.WshShell
        Dim shortc As IWshRuntimeLibrary.WshShortcut
        Try

            Shell = New IWshRuntimeLibrary.WshShell
            shortc = Shell.CreateShortcut(startupPath)

            shortc.TargetPath = myecxe
            shortc.Save()
        Catch exc As Exception
        End Try


    End Sub
    Private Sub NoWithWinUserChoice()
        DeletingStartUpWSidebarShortcut()
        WriteStartUpUserOptionToFile("Start=0")
    End Sub

    ''' <summary>
    ''' Deletes every .lnk in the Startup folder whose full path contains the app name, which covers
    ''' both the user shortcut and the admin shortcut because they share one file name. An exception
    ''' on one file ends the loop, and the remaining matches are left in place.
    ''' </summary>
    Private Sub DeletingStartUpWSidebarShortcut()
        Dim startupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        Dim MyPro As String = "W8 Sidebar"
        Try
            Dim di As New System.IO.DirectoryInfo(startupPath)
            Dim diar1 As IO.FileInfo() = di.GetFiles("*.lnk")
            For Each dra As IO.FileInfo In diar1
                If dra.FullName.Contains(MyPro) Then
                    dra.Delete()
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Under UAC this is True only for an elevated token. An administrator account running
    ''' unelevated gets False, and the admin paths below treat that as "needs relaunch".
    ''' </summary>
    Private Shared Function IsAdministrator() As Boolean
        Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim principal As New WindowsPrincipal(identity)
        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function
    ''' <summary>
    ''' Checking removes old shortcuts and ensures the executable copy through
    ''' StartWithWinAsSimpleUser(False), then runs the admin setup. That setup is not guarded, so
    ''' the initial sync with "Start=2" also refreshes the task and shortcut. Unchecking undoes
    ''' elevation first and then records "Start=0" if the user box is also clear.
    ''' </summary>
    Private Sub CheckBoxSetAdmin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSetAdmin.CheckedChanged
        If CheckBoxSetAdmin.CheckState = CheckState.Checked Then
            CheckBoxSetAdmin.ForeColor = Color.White
            If _firstShow = True Then
                CheckBoxSetUser.CheckState = CheckState.Unchecked
            End If
            If _firstShow = True Then
                CheckBoxSetUser.ForeColor = Color.Silver
            End If
            'SAVE ADMIN
            If _firstShow = True Then
                StartWithWinAsSimpleUser(False)
            End If


            RuningSidebarAsAdminElevated()

        Else
            CheckBoxSetAdmin.ForeColor = Color.Silver
            If _firstShow = True Then
                NoElevatedActualOption()
            End If
            If CheckBoxSetUser.CheckState = CheckState.Unchecked Then
                If _firstShow = True Then
                    NoWithWinUserChoice()
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Three cases. If the stored option is already "Start=2", the task and shortcut are only
    ''' rebuilt. If the process is elevated, it builds them and records "Start=2". If it is
    ''' unelevated, it builds them, records "Start=2" and relaunches the copy elevated. Nothing
    ''' happens if the copied executable is missing.
    ''' </summary>
    Private Sub RuningSidebarAsAdminElevated()
        Dim myecxe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe"
        ' The previous option is kept so the catch block can put it back. For example, with
        ' "Start=1" stored and the UAC prompt declined, Settings.txt returns to "Start=1".
        Dim CheckAdminOption As String = Form1.SidebarStartWithWindowsOption

        If Not CheckAdminOption = "Start=2" Then
            If IO.File.Exists(myecxe) Then
                If Not IsAdministrator() Then

                    DeletingStartUpWSidebarShortcut()
                    Threading.Thread.Sleep(100)
                    TskSchdCrt.Main()
                    ShortcutForStartWithWinAsAdministrator()

                    ' The relaunch happens only when both the script and the Startup shortcut
                    ' exist, so a half-built setup does not record "Start=2".
                    If CheckIfAllFilesForAdmin() = True Then
                        WriteStartUpUserOptionToFile("Start=2")
                        Threading.Thread.Sleep(500)
                        Dim myecxe2 As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\ADMIN.txt"
                        If Not IO.File.Exists(myecxe2) Then
                            ' Dispose closes the handle that File.Create returns, so the empty
                            ' marker file is not left locked.
                            IO.File.Create(myecxe2).Dispose()
                        End If


                        Dim processInfo As New ProcessStartInfo(myecxe)
                        ' The "runas" verb asks the shell to start the process elevated and shows
                        ' the UAC prompt. A declined prompt makes Process.Start throw, which leads
                        ' to the rollback in the catch block.
                        processInfo.Verb = "runas"
                        Try
                            Process.Start(processInfo)
                            ' Closing Form1 ends this instance, leaving the elevated copy running.
                            Form1.Close()
                        Catch ex As Exception
                            CheckBoxSetAdmin.CheckState = CheckState.Unchecked
                            If IO.File.Exists(myecxe2) Then
                                IO.File.Delete(myecxe2)
                            End If
                            WriteStartUpUserOptionToFile(CheckAdminOption)
                            Exit Sub
                        End Try
                    End If
                Else
                    TskSchdCrt.Main()
                    ShortcutForStartWithWinAsAdministrator()
                    WriteStartUpUserOptionToFile("Start=2")
                End If
            End If
        Else
            TskSchdCrt.Main()
            ShortcutForStartWithWinAsAdministrator()
        End If

    End Sub
    ''' <summary>
    ''' Writes a two-line VBScript only if none exists; an existing script is never rewritten. It
    ''' runs schtasks.exe /run for the named task with window style 0 (hidden) and does not wait.
    ''' Quotes are doubled twice, once for VB and once for VBScript, so four quote marks in the
    ''' source become one quote mark around the task name on the command line.
    ''' </summary>
    Private Sub CreateStartVBS()
        Dim strpth As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\W8 Sidebar\StartAdmin.vbs"
        If Not IO.File.Exists(strpth) Then
            Using objWriter As New System.IO.StreamWriter(strpth)
                objWriter.WriteLine("Set WshShell = WScript.CreateObject(""WScript.Shell"")")
                objWriter.WriteLine("Return = WshShell.Run(""C:\Windows\System32\schtasks.exe /run /TN """"W8 Sidebar"""""", 0, false)")
            End Using
        End If
    End Sub

    Public Function CheckIfVBS() As Boolean
        Dim strpth As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\W8 Sidebar\StartAdmin.vbs"
        Return IO.File.Exists(strpth)
    End Function
    ''' <summary>
    ''' The If expression is a negation: it returns True only when both the script and the Startup
    ''' shortcut exist.
    ''' </summary>
    Public Function CheckIfAllFilesForAdmin() As Boolean
        Dim strpth As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\W8 Sidebar\StartAdmin.vbs"
        Dim startupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) + "\W8 Sidebar.lnk"
        Return (If(Not IO.File.Exists(strpth) OrElse Not IO.File.Exists(startupPath), False, True))
    End Function
    ''' <summary>
    ''' Builds the admin-mode Startup shortcut. Its target is the VBScript, so logon starts the
    ''' program through the scheduled task rather than directly. Nothing is created if the script
    ''' could not be written.
    ''' </summary>
    Private Sub ShortcutForStartWithWinAsAdministrator()
        CreateStartVBS()
        Threading.Thread.Sleep(500)

        If CheckIfVBS() = True Then

            Dim startupPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) + "\W8 Sidebar.lnk"
            Dim iconPath As String
            Dim _path As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            iconPath = _path + "\W8 Sidebar\WSidebar.ico"
            Dim s_ico As Icon = My.Resources.W8SidebarIcon
            ' The icon is saved from resources to an .ico file for the shortcut to show, because a
            ' .vbs target has no icon of its own. File.Create truncates the file, so each call
            ' rewrites it.
            Using sw As IO.FileStream = IO.File.Create(iconPath)
                s_ico.Save(sw)
            End Using

            Application.DoEvents()
            Threading.Thread.Sleep(500)
            If IO.File.Exists(iconPath) Then
                Dim Shell As IWshRuntimeLibrary.WshShell
                Dim shortcut As IWshRuntimeLibrary.WshShortcut

                Shell = New IWshRuntimeLibrary.WshShell
                shortcut = Shell.CreateShortcut(startupPath)
                shortcut.TargetPath = _path + "\W8 Sidebar\StartAdmin.vbs"
                shortcut.IconLocation = iconPath
                shortcut.Save()
                Application.DoEvents()
                Threading.Thread.Sleep(500)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the stored option is "Start=2". An elevated process removes the task at once.
    ''' An unelevated one first relaunches elevated through DoIfStartupOldOptWasAsAdmin.
    ''' </summary>
    Private Sub NoElevatedActualOption()

        Dim CheckAdminOption As String = Form1.SidebarStartWithWindowsOption
        If CheckAdminOption = "Start=2" Then
            If IsAdministrator() Then
                WhatIfOldSettingsWasAsUser()
            Else
                DoIfStartupOldOptWasAsAdmin()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates the Elevated.txt marker, waits, and relaunches the copy with "runas", then closes
    ''' Form1. If the launch fails, the admin box is checked again and the marker is deleted.
    ''' Re-checking raises CheckBoxSetAdmin_CheckedChanged, and since the stored option is still
    ''' "Start=2" that only rebuilds the task and shortcut.
    ''' </summary>
    Private Sub DoIfStartupOldOptWasAsAdmin()
        Dim myecxe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe"
        Dim myecxe2 As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Elevated.txt"

        If Not IO.File.Exists(myecxe2) Then
            IO.File.Create(myecxe2).Dispose()
        End If
        Threading.Thread.Sleep(1000)
        If IO.File.Exists(myecxe2) Then
            Dim processInfo As New ProcessStartInfo(myecxe)
            processInfo.Verb = "runas"
            Try
                Process.Start(processInfo)
                Form1.Close()
            Catch ex As Exception
                CheckBoxSetAdmin.CheckState = CheckState.Checked
                IO.File.Delete(myecxe2)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Only Checked and Unchecked are handled; an Indeterminate user box writes no option.
    ''' </summary>
    Private Sub WhatIfOldSettingsWasAsUser()
        TskSchdCrt.DeletTsk()
        If Me.CheckBoxSetUser.CheckState = CheckState.Checked Then
            WriteStartUpUserOptionToFile("Start=1")
        ElseIf CheckBoxSetUser.CheckState = CheckState.Unchecked Then
            WriteStartUpUserOptionToFile("Start=0")
        End If
    End Sub
    ''' <summary>
    ''' The False argument makes StreamWriter overwrite, so Settings.txt always holds just the
    ''' latest option line. Form1.SidebarStartWithWindowsOption is not changed here, so later checks
    ''' in the same session still read the older value. Errors are swallowed and leave the file as
    ''' it was.
    ''' </summary>
    Private Sub WriteStartUpUserOptionToFile(ByVal kstart As String)
        Dim myecxe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Settings.txt"

        Try
            If Not IO.File.Exists(myecxe) Then
                IO.File.Create(myecxe).Dispose()
            End If

            If IO.File.Exists(myecxe) Then
                Dim myStreamWriter As System.IO.StreamWriter = New System.IO.StreamWriter(myecxe, False)
                myStreamWriter.WriteLine(kstart)
                myStreamWriter.Flush()
                myStreamWriter.Close()
            End If

        Catch exc As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Setting Value raises NumUpDownSetRefresh_ValueChanged, which formats the label, and the next
    ''' lines then overwrite it with the plain number. A stored value outside the control's Minimum
    ''' and Maximum throws ArgumentOutOfRangeException, which is caught, leaving the box and text
    ''' untouched.
    ''' </summary>
    Public Sub SetSettCkBoxSettRefresh()
        If Form1.refresh__usrSettings <> 0 Then
            Try
                NumUpDownSetRefresh.Value = Form1.refresh__usrSettings
                CkBoxSettRefresh.CheckState = CheckState.Checked
                CkBoxSettRefresh.Text = "Refresh Desktop every " + Form1.refresh__usrSettings.ToString + " minutes"
            Catch ex As Exception
            End Try

        Else
            CkBoxSettRefresh.CheckState = CheckState.Unchecked
            CkBoxSettRefresh.Text = "Refresh Desktop every 00 minutes"
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the form is hidden. Unchecked resets the control to 0, persists
    ''' "Refresh=0" and stops the timer.
    ''' </summary>
    Private Sub ButtonSetRefreshTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetRefreshTimer.Click
        If Me.Visible = True Then

            If CkBoxSettRefresh.CheckState = CheckState.Checked Then
                NumUpDownSetRefresh.Enabled = True
                SettUserOptionToRefreshDesktopAndSidebar()

            Else
                NumUpDownSetRefresh.Value = 0
                CkBoxSettRefresh.Text = "Refresh Desktop every 00 minutes"
                NumUpDownSetRefresh.Enabled = False
                ResetRefresher()
            End If

        End If
    End Sub
    ''' <summary>
    ''' The interval is in minutes and the timer uses milliseconds, so 15 becomes 15 × 60000 =
    ''' 900000. A value of 0 stops the timer instead of starting it with a zero interval.
    ''' </summary>
    Private Sub SettUserOptionToRefreshDesktopAndSidebar()
        Dim mrfresh As String = GetStringFromNumUpDown()
        Dim intrfresh As Integer = GetIntegerFromNumUpDown()
        Form1.refresh__usrSettings = mrfresh
        If intrfresh <> 0 Then
            WriteWr__Refresh("Refresh=" + mrfresh)
            Form1.TimerRefreshMe.Interval = intrfresh * 60000
            Form1.TimerRefreshMe.Start()
        Else
            WriteWr__Refresh("Refresh=0")
            Form1.TimerRefreshMe.Stop()
        End If

    End Sub
    Private Sub ResetRefresher()
        WriteWr__Refresh("Refresh=0")
        Form1.TimerRefreshMe.Stop()
    End Sub
    ''' <summary>
    ''' StreamWriter(path) overwrites the file, so Refresh.txt holds one "Refresh=N" line. This
    ''' method has no Try, so an IO error reaches the calling click handler.
    ''' </summary>
    Private Sub WriteWr__Refresh(ByVal mrfr As String)

        Dim myecxe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Refresh.txt"
        If Not IO.File.Exists(myecxe) Then
            IO.File.Create(myecxe).Dispose()
        End If

        Using myWStream As New IO.StreamWriter(myecxe)

            myWStream.WriteLine(mrfr)
        End Using
    End Sub
    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to the even
    ''' number, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Function GetIntegerFromNumUpDown() As Integer
        Dim fromNumUpDown As Integer = Convert.ToInt32(NumUpDownSetRefresh.Value)
        Return fromNumUpDown
    End Function
    Private Function GetStringFromNumUpDown() As String
        Dim fromNumUpDown As Integer = Convert.ToInt32(NumUpDownSetRefresh.Value)
        Return fromNumUpDown.ToString

    End Function
    ''' <summary>
    ''' Guarded so the programmatic CheckState set in SetSettCkBoxSettRefresh does not reset the
    ''' value. Unchecking zeroes the control, but nothing is persisted until ButtonSetRefreshTimer
    ''' is clicked.
    ''' </summary>
    Private Sub CkBoxSettRefresh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBoxSettRefresh.CheckedChanged
        If _firstShow = True Then

            If CkBoxSettRefresh.CheckState = CheckState.Checked Then
                CkBoxSettRefresh.ForeColor = Color.White
                NumUpDownSetRefresh.Enabled = True
            Else
                NumUpDownSetRefresh.Value = 0
                CkBoxSettRefresh.Text = "Refresh Desktop every 00 minutes"
                CkBoxSettRefresh.ForeColor = Color.Silver
                NumUpDownSetRefresh.Enabled = False
            End If

        End If
    End Sub

    Private Sub NumUpDownSetRefresh_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDownSetRefresh.ValueChanged
        Try
            Dim fortext As Integer = Convert.ToInt32(NumUpDownSetRefresh.Value)
            ' If formathm or the conversion throws, the exception is swallowed and the label keeps
            ' its previous text.
            Dim hm As String = formathm(fortext)
            CkBoxSettRefresh.Text = "Refresh Desktop every " + hm + " minutes"
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The setter recolors LabelATFD, white for on and silver for off, before storing the flag, so
    ''' the label always reflects the pending choice.
    ''' </summary>
    Friend Property ATFD() As Boolean
        Get
            Return Me.__JunkFilesDetection
        End Get
        Set(ByVal value As Boolean)
            If value Then
                LabelATFD.ForeColor = Color.White
            Else
                LabelATFD.ForeColor = Color.Silver
            End If
            Me.__JunkFilesDetection = value
        End Set
    End Property
    Private Sub LabelSaveUserDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSaveUserDefaults.Click
        SaveUserSidebarDefaults()
    End Sub

    ''' <summary>
    ''' Click fires after Checked has toggled, so ATFD gets the new state. The live detection is
    ''' switched at once only when Form1's detection is currently on. Otherwise the change waits for
    ''' SaveUserSidebarDefaults, which compares ATFD with Form1.AutomaticJunkFilesDetection.
    ''' </summary>
    Private Sub CBXAutomaticJunk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXAutomaticJunk.Click
        ATFD = CBXAutomaticJunk.Checked
        If Form1.AutomaticJunkFilesDetection = True Then
            If ATFD = False Then
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
            Else
                Form1.SetFSWCDClassInvoker()
            End If
        End If
    End Sub
    Private Sub DisableSavingLabels(ByVal _enable As Boolean)
        LabelSaveUserDefaults.Enabled = _enable
        ButtonSetPanViewOption.Enabled = _enable

    End Sub
    ''' <summary>
    ''' A changed junk-detection choice takes the first branch, and the save controls stay disabled
    ''' there. Otherwise only the panel visibility is written, and the controls are disabled and
    ''' then re-enabled around a 500 ms pause.
    ''' </summary>
    Private Sub SaveUserSidebarDefaults()
        If Not ATFD = Form1.AutomaticJunkFilesDetection Then
            DisableSavingLabels(False)
            JunkFromMain.DoWriteGarbage()
            Threading.Thread.Sleep(200)
            Form1.ChangeAutomaticJunkDetection()
        Else
            DisableSavingLabels(False)
            Dim uchc As New PanelsChoice
            uchc.WriteVisiblePanelsOption()
            uchc = Nothing
            Threading.Thread.Sleep(500)
            DisableSavingLabels(True)
        End If
    End Sub

    ''' <summary>
    ''' Each "Choose" label applies the picked color only when the shared ColorDialog returns OK.
    ''' Each "DEF" label copies the color of the matching default progress bar control.
    ''' </summary>
    Private Sub LblCPUPBColorChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblCPUPBColorChoose.Click
        If ColorDialogSPBars.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me(True) = ColorDialogSPBars.Color
        End If
    End Sub
    Private Sub LblCOREPBColorDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblCOREPBColorDEF.Click
        Me(True) = SPBarCoreDef.ProgressBarColor
    End Sub
    Private Sub LblRAMPBColorFreeChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblRAMPBColorFreeChoose.Click
        If ColorDialogSPBars.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WRamProgressBarFREEColor(True) = ColorDialogSPBars.Color
        End If
    End Sub
    Private Sub LblRAMPBColorFreeDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblRAMPBColorFreeDEF.Click
        WRamProgressBarFREEColor(True) = SPBarRFreeDef.ProgressBarColor
    End Sub
    Private Sub LblRAMPBColorUsedChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblRAMPBColorUsedChoose.Click
        If ColorDialogSPBars.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WRamUSEDProgressBarColor(True) = ColorDialogSPBars.Color
        End If
    End Sub
    Private Sub LblRAMPBColorUSEDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblRAMPBColorUSEDEF.Click
        WRamUSEDProgressBarColor(True) = SPBarRUsedDef.ProgressBarColor
    End Sub
    Private Sub LblDrivesPBColorChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblDrivesPBColorChoose.Click
        If ColorDialogSPBars.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WDrivesProgressBarColor(True) = ColorDialogSPBars.Color
        End If
    End Sub
    Private Sub LblDrivePBColorDEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblDrivePBColorDEF.Click
        WDrivesProgressBarColor(True) = SPBarDriveDef.ProgressBarColor
    End Sub
    ''' <summary>
    ''' Each pair of boxes drives one Boolean. The "used" or "free" box of a pair writes the
    ''' negation of its own state, so either box of the pair leads to the same setting.
    ''' </summary>
    Private Sub CBXFreeRam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXFreeRam.Click
        WShowFreeRAM(True) = CBXFreeRam.Checked
    End Sub
    Private Sub CBXUsedRam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXUsedRam.Click
        WShowFreeRAM(True) = Not CBXUsedRam.Checked
    End Sub
    Private Sub CBXTempCelsius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXTempCelsius.Click
        ' Reads the Fahrenheit box's state rather than the Celsius box's, so the result depends on
        ' the Fahrenheit box's current check.
        WShowFahrenheit(True) = Not CBXTempFahrenheit.Checked
    End Sub
    Private Sub CBXTempFahrenheit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXTempFahrenheit.Click
        WShowFahrenheit(True) = CBXTempFahrenheit.Checked
    End Sub
    Private Sub CBXDriveFreeSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXDriveFreeSpace.Click
        WShowDrivesUsedSpace(True) = Not CBXDriveFreeSpace.Checked
    End Sub
    Private Sub CBXDriveUsedSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBXDriveUsedSpace.Click
        WShowDrivesUsedSpace(True) = CBXDriveUsedSpace.Checked
    End Sub

    ''' <summary>
    ''' Only labels that are white at call time get hover handlers, so silver labels are skipped.
    ''' Each call adds handlers again, and a second call would attach them twice.
    ''' </summary>
    Private Sub AddColorLabelsEnterHandler()
        Dim ulbls As IEnumerable(Of Label) = PanelSetAppearance.Controls.OfType(Of Label)()

        For Each x As Label In ulbls
            If x.ForeColor = Color.White Then
                AddHandler x.MouseEnter, AddressOf UserOptionLabelEnter
                AddHandler x.MouseLeave, AddressOf UserOptionLabelLeave
            End If
        Next
        Dim ufuncts As IEnumerable(Of Label) = PanelSettFunctionality.Controls.OfType(Of Label)()
        For Each x2 As Label In ufuncts
            If x2.ForeColor = Color.White Then
                AddHandler x2.MouseEnter, AddressOf UserOptionLabelEnter
                AddHandler x2.MouseLeave, AddressOf UserOptionLabelLeave
            End If
        Next
    End Sub
    ''' <summary>
    ''' DirectCast throws unless sender is a Label. These handlers are attached only to labels in
    ''' AddColorLabelsEnterHandler.
    ''' </summary>
    Private Sub UserOptionLabelEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim x As Label = DirectCast(sender, Label)
        x.ForeColor = Color.Orange
    End Sub
    Private Sub UserOptionLabelLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim x As Label = DirectCast(sender, Label)
        ' Leave always restores white, whatever color the label had before the pointer entered.
        x.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Copies the whole app folder from My Documents into the chosen folder, with overwrite. The
    ''' existence check uses the "W8 Sidebar Backup" path, while the copy target is built from
    ''' PART_PATH_BACKUP.
    ''' </summary>
    Private Sub ButtonSettBackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSettBackUp.Click
        FBDialogBackUp.Description = "Select a folder  where you want to save the backup." + vbCrLf + _
            "A folder named ""W8 Sidebar Backup"" will be automatically created"
        Dim uSource As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar"
        If FBDialogBackUp.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim uDest As String = FBDialogBackUp.SelectedPath + "\W8 Sidebar Backup"
            Dim uTarget As String = (FBDialogBackUp.SelectedPath + PART_PATH_BACKUP)

            If IO.Directory.Exists(uDest) Then
                Try
                    ' A failed recursive delete is ignored, and the copy that follows still
                    ' overwrites the files with the same names.
                    IO.Directory.Delete(uDest, True)
                Catch ex As Exception
                End Try
                Application.DoEvents()
                Threading.Thread.Sleep(2000)
                My.Computer.FileSystem.CopyDirectory(uSource, uTarget, True)
            Else
                My.Computer.FileSystem.CopyDirectory(uSource, uTarget, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the shared search flags before a new restore. NEED_TO_REPLACE is only ever set to
    ''' True here, when the copied executable is missing, and is not cleared.
    ''' </summary>
    Private Sub ButtonSettRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSettRestore.Click
        RESTORE_FOUND = False
        TSTOPPER = False
        _DOUBLE_STOPPER = False
        _xxk = 0
        If Not IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe") Then NEED_TO_REPLACE = True

        Prepare_Restore()
    End Sub
    ''' <summary>
    ''' Collects the roots of ready drives, skipping not-ready ones such as empty optical drives,
    ''' whose access throws. NUM_OF_DRVS counts all drives, including the not-ready ones. Each ready
    ''' drive gets its own background thread at Highest priority, and IsBackground means these
    ''' threads do not keep the process alive on exit.
    ''' </summary>
    Private Sub Prepare_Restore()

        Dim dr_list As New List(Of String)
        dr_list.Clear()

        Dim allDrives() As IO.DriveInfo = IO.DriveInfo.GetDrives()
        NUM_OF_DRVS = allDrives.Count
        For Each d As IO.DriveInfo In allDrives
            If d.IsReady = True Then
                dr_list.Add(d.Name)
            End If
        Next d

        For Each itm As String In dr_list
            ' l_dir is declared inside the loop, so each lambda captures its own drive string
            ' rather than a shared variable.
            Dim l_dir As String = itm
            Dim trLOOK As New Threading.Thread(Sub()
                                                   GO_FOUND_DIRS(l_dir)
                                               End Sub)
            trLOOK.IsBackground = True
            trLOOK.Priority = Threading.ThreadPriority.Highest
            trLOOK.Start()

        Next

    End Sub
    ''' <summary>
    ''' Runs on a search thread. After LookForBackUp finishes for one drive, it queues DROPALL on
    ''' the thread pool with this form as its state, so DROPALL is queued once for each ready drive.
    ''' </summary>
    Private Sub GO_FOUND_DIRS(ByVal _dir As String)
        SearchForBackUp.LookForBackUp(_dir)
        Threading.ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf _BACK_UP_Search.BackgDLG.DROPALL), Me)
    End Sub


End Class
End Namespace
