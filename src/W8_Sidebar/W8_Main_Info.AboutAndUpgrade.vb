Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

#Region " Variables "

#Region " ABT VERSION UPGRADES "
    '******************************************** 
    '*** VARIABLES *** VARIABLES *** VARIABLES ***
    '******************************************** 
#End Region

#Region " BACKUP SECTION "

#End Region

#End Region

#Region " BACKUP METHODS "

    Private Sub BackUpSearchResult()
        If RESTORE_FOUND Then
            If Not String.IsNullOrWhiteSpace(PATH_TO_BACKUP) Then
                If IO.Directory.Exists(PATH_TO_BACKUP) Then
                    If Not TSTOPPER Then
                        TSTOPPER = True
                        Try
                            Dim replaceInvoker As New MethodInvoker(AddressOf DoFolderReplacement)
                            Me.Invoke(replaceInvoker)
                        Catch ex As Exception
                            TSTOPPER = False
                        End Try
                    End If
                End If
            End If
        Else
            Try
                Dim noBackupInvoker As New MethodInvoker(AddressOf No_BACKUPS)
                Me.Invoke(noBackupInvoker)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub CheckLastThread()
        _xxk = _xxk + 1
        If _xxk = NUM_OF_DRVS Then
            If Not _DOUBLE_STOPPER Then
                _DOUBLE_STOPPER = True
                No_BACKUPS()
            End If
        End If
    End Sub

    Private Sub No_BACKUPS()
        My.Forms.Remember.RichTextBox1.Text = vbCrLf & "No Backup Directory Found"
        If Not My.Forms.Remember.Visible Then
            My.Forms.Remember.LabelAnnounce.Text = "This task will" & vbCrLf & "not be repeated"
            My.Forms.Remember.LabelRepT.Text = "00 : 00"
            My.Forms.Remember.LabelRepT.Enabled = False
            My.Forms.Remember.LabelHrs.Enabled = False
            My.Forms.Remember.ButtonCancelRepeat.Enabled = False
            My.Forms.Remember.Show()
        End If
        Dim mem As New clsMemory
        mem = Nothing
    End Sub

    Private Sub DoFolderReplacement()
        My.Computer.FileSystem.CopyDirectory(PATH_TO_BACKUP, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar", True)
        Dim mem As New clsMemory
        mem = Nothing
        Dim docsExe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Dim currentExe As String = Process.GetCurrentProcess().MainModule.FileName
        Dim currentInfo, docsInfo As IO.FileInfo
        If NEED_TO_REPLACE Then
            My.Computer.FileSystem.CopyFile(currentExe, docsExe, True)
            Threading.Thread.Sleep(1000)
            DoMySelfReplacement()
        Else
            If docsExe <> currentExe Then
                currentInfo = New IO.FileInfo(currentExe)
                docsInfo = New IO.FileInfo(docsExe)
                If Date.Compare(docsInfo.LastWriteTime, currentInfo.LastWriteTime) < 0 Then
                    My.Computer.FileSystem.CopyFile(currentExe, docsExe, True)
                    Threading.Thread.Sleep(1000)
                    DoMySelfReplacement()
                Else
                    Process.Start(docsExe).Dispose()
                    Application.DoEvents()
                    My.Forms.Form1.Close()
                End If
            End If
        End If
    End Sub

    Private Sub DoMySelfReplacement()
        Dim docsExe As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Dim startInfo As New ProcessStartInfo(docsExe)
        startInfo.Verb = "runas"
        Try
            Process.Start(startInfo).Dispose()
            My.Forms.Form1.Close()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " TAB ABT - HAND MADE .... "

    Public Sub ShowOldNewVersionTabPage()
        RichTextBoxAbtOldCHLG.BackColor = TabPageAbout.BackColor
        RTBABTNewVersLog.BackColor = TabPageAbout.BackColor
        Dim ownVersion As String
        If Not IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe") Then
            LabelABTDownAndInst.Enabled = False
        Else
            LabelABTDownAndInst.Enabled = True
        End If
        ownVersion = GetOwnVersion()
        RTBABTNewVersLog.Visible = False
        RichTextBoxAbtOldCHLG.Visible = True
        LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : v." & ownVersion
        LabelABTLastAvailableVersion.ForeColor = Color.DarkGray
        LabelABTLastAvailableVersion.Text = "Checking..."
        RichTextBoxAbtOldCHLG.Select()
        adHandlerABTMouseEnterCMDLabels()
        Threading.Thread.Sleep(500)
        If Not String.IsNullOrWhiteSpace(NetABTAV) Then
            StartABTCheckVersionLogs()
        Else
            VerifyNetThread.Main()
        End If
    End Sub

    Public Function GetOwnVersion() As String
        Dim exePath As String = Application.ExecutablePath
        Return Version.Parse(FileVersionInfo.GetVersionInfo(exePath).FileVersion).ToString()
    End Function

    Public Sub StartingFirstCheckNetThread()
        GetABTNetAvailability()
    End Sub

    Public Sub GetABTNetAvailability()
        NetABTAV = TryNetAvailability.SearchForBing()
        StartABTCheckVersionLogs()
        Dim netThread As New Threading.Thread(AddressOf CheckBingForAboutTab)
        netThread.IsBackground = True
        netThread.Priority = Threading.ThreadPriority.Highest
        netThread.Start()
    End Sub

    Public Sub TryToSeeIfABTNetAvailable()
        Dim netThread As New Threading.Thread(AddressOf CheckBingForAboutTab)
        netThread.IsBackground = True
        netThread.Priority = Threading.ThreadPriority.Highest
        netThread.Start()
    End Sub

    Private Sub CheckBingForAboutTab()
        NetABTAV = TryNetAvailability.SearchForBing()
        Threading.ThreadPool.QueueUserWorkItem(AddressOf EndOfABTAvailable)
    End Sub

    Private Sub EndOfABTAvailable()
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New GetABTNetAv(AddressOf StartABTCheckVersionLogs))
            Catch ex As Exception
            End Try
        Else
            Try
                StartABTCheckVersionLogs()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub StartABTCheckVersionLogs()
        Dim ownVersion As String
        Try
            ownVersion = GetOwnVersion()
            If NetABTAV = "OK" Then
                SearchABTWebLogVersion()
            ElseIf NetABTAV = "NOAccess" Then
                RTBABTNewVersLog.Visible = False
                RichTextBoxAbtOldCHLG.Visible = True
                LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : v." & ownVersion
                LabelABTLastAvailableVersion.Text = "Can't connect to the internet !"
                LabelABTLastAvailableVersion.ForeColor = Color.Orange
                LabelABTChkUpdt.Text = "Check for update"
                LabelABTChkUpdt.ForeColor = Color.Turquoise
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SearchABTWebLogVersion()
        Dim logThread As New Threading.Thread(AddressOf BackABTGrndLogs)
        logThread.IsBackground = True
        logThread.Priority = Threading.ThreadPriority.Highest
        logThread.Start()
    End Sub

    Private Sub BackABTGrndLogs()
        ABTchlg = TrySearchReadLog.TryReadABTLog()
        Threading.ThreadPool.QueueUserWorkItem(AddressOf TransferABTLogs)
    End Sub

    Private Sub TransferABTLogs()
        Try
            Me.Invoke(New GetABTNetAv(AddressOf CheckABTNetAndVersion))
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetRealChangeLog(chngLog As String) As String
        Dim result As String
        Try
            result = chngLog.Substring(23, 30).Replace("_", "").Trim(""""c).Trim()
        Catch ex As Exception
            result = GetOwnVersion()
        End Try
        Return result
    End Function

    Private Sub CheckABTNetAndVersion()
        Dim ownVersion, exePath, webVersion As String
        Try
            ownVersion = GetOwnVersion()
            ' ABTchlg is left as it is: every check sets it before it comes here, and opening the
            ' tab runs two checks, so the second must see the same changelog as the first.
            If ABTchlg <> "" Then
                RichTextBoxAbtOldCHLG.Visible = False
                webVersion = GetRealChangeLog(ABTchlg)
                exePath = Process.GetCurrentProcess().MainModule.FileName
                If CompareFilesVersions.CheckIfNewVersionBiggerThanOld(webVersion, exePath) Then
                    LabelABTLastAvailableVersion.ForeColor = Color.Orange
                    LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : v." & ownVersion
                    LabelABTLastAvailableVersion.Text = "A new version of W8 Sidebar is ready (v." & webVersion & ")"
                    RTBABTNewVersLog.Text = ABTchlg
                    RTBABTNewVersLog.Visible = True
                Else
                    LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue
                    LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : v." & ownVersion
                    LabelABTLastAvailableVersion.Text = "You are using the latest version (v." & webVersion & ")"
                    RTBABTNewVersLog.Text = ABTchlg
                    RTBABTNewVersLog.Visible = True
                End If
            ElseIf ABTchlg = "" Then
                RTBABTNewVersLog.Visible = False
                RichTextBoxAbtOldCHLG.Visible = True
                LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : " & ownVersion
                LabelABTLastAvailableVersion.Text = "Can't check for the latest version !"
                LabelABTLastAvailableVersion.ForeColor = Color.Orange
            End If
            LabelABTChkUpdt.Text = "Check for update"
            LabelABTChkUpdt.ForeColor = Color.Turquoise
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LabelABTChkUpdt_Click(sender As Object, e As EventArgs) Handles LabelABTChkUpdt.Click
        LabelABTChkUpdt.Text = "Wait..."
        LabelABTChkUpdt.ForeColor = Color.Orange
        LabelABTLastAvailableVersion.Text = "Checking..."
        LabelABTChkUpdt.ForeColor = Color.Orange
        Application.DoEvents()
        GetABTNetAvailability()
    End Sub

    Private Sub StartVersionWarn()
        vrs_Warn = 0
        LabelInformHowDownload.Visible = True
        TimerWarnSameVersion.Start()
    End Sub

    Private Sub TimerWarnSameVersion_Tick(sender As Object, e As EventArgs) Handles TimerWarnSameVersion.Tick
        SameVersionNoInstall()
    End Sub

    Private Sub SameVersionNoInstall()
        vrs_Warn = vrs_Warn + 1
        If LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue Then
            LabelABTLastAvailableVersion.ForeColor = Color.Orange
        ElseIf LabelABTLastAvailableVersion.ForeColor = Color.Orange Then
            LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue
        End If
        StopVersionWarn()
    End Sub

    Private Sub StopVersionWarn()
        If vrs_Warn = 16 Then
            TimerWarnSameVersion.Stop()
            LabelInformHowDownload.Visible = False
            vrs_Warn = 0
            If Not CheckIfDownAndInstallNeed() Then
                LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue
            End If
        End If
    End Sub

    Private Sub LabelABTDownAndInst_Click(sender As Object, e As EventArgs) Handles LabelABTDownAndInst.Click
        If IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe") Then
            If CheckIfDownAndInstallNeed() Then
                ReCheckFolder()
            Else
                StartVersionWarn()
            End If
        End If
    End Sub

    Private Sub ReCheckFolder()
        If NetABTAV = "OK" Then
            Dim updFolder, webVersion, docsExe As String
            If RTBABTNewVersLog.Visible Then
                If RTBABTNewVersLog.Text <> "" Then
                    webVersion = GetRealChangeLog(RTBABTNewVersLog.Text)
                    updFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Updates\W8 Sidebar v." & webVersion
                    docsExe = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
                    If CompareFilesVersions.CheckIfNewVersionBiggerThanOld(webVersion, docsExe) Then
                        If Not IO.Directory.Exists(updFolder) Then
                            My.Computer.FileSystem.CreateDirectory(updFolder)
                            Application.DoEvents()
                            Threading.Thread.Sleep(2000)
                            PrepareDown(updFolder)
                        Else
                            If IsDirectoryEmpty(updFolder) Then
                                Try
                                    IO.Directory.Delete(updFolder)
                                    My.Computer.FileSystem.CreateDirectory(updFolder)
                                    Application.DoEvents()
                                    Threading.Thread.Sleep(2000)
                                    PrepareDown(updFolder)
                                Catch ex As Exception
                                    Exit Sub
                                End Try
                            Else
                                If DoFolderEmpty(updFolder) Then
                                    PrepareDown(updFolder)
                                End If
                            End If
                        End If
                    Else
                        MsgBox("You are already using the latest version (v." & webVersion & ")", MsgBoxStyle.OkOnly)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub PrepareDown(ByRef fol As String)
        Dim destFolder As String = fol
        If IO.Directory.Exists(destFolder) Then
            DownloadWebArchive(destFolder)
        End If
    End Sub

    Private Sub DownloadWebArchive(ByRef destfl As String)
        Dim tmpFile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\TMPEXE.txt"
        Dim client As New Net.WebClient
        Dim zipFolder, targetFolder As Shell32.Folder
        Dim shellApp As Shell32.Shell
        Dim tempExe As String
        Dim startInfo As ProcessStartInfo
        Try
            client.DownloadFile(Form1.DownLinkStr, destfl & "\W8 Sidebar.zip")
            shellApp = New Shell32.Shell
            targetFolder = shellApp.NameSpace(destfl)
            zipFolder = shellApp.NameSpace(destfl & "\W8 Sidebar.zip")
            targetFolder.CopyHere(zipFolder.Items(), 16)
        Catch ex As Exception
            Exit Sub
        Finally
            Try
                client.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Threading.Thread.Sleep(500)
        If Not IO.File.Exists(tmpFile) Then
            IO.File.Create(tmpFile).Dispose()
            Threading.Thread.Sleep(3000)
        End If
        If IO.File.Exists(tmpFile) AndAlso WaitForExtractedFile(destfl & "\W8 Sidebar.exe") Then
            tempExe = My.Computer.FileSystem.SpecialDirectories.Temp & "\W8 Sidebar.exe"
            My.Computer.FileSystem.CopyFile(destfl & "\W8 Sidebar.exe", tempExe, True)
            startInfo = New ProcessStartInfo(tempExe)
            Try
                Process.Start(startInfo).Dispose()
            Catch ex As Exception
            Finally
                My.Forms.Form1.Close()
            End Try
        End If
    End Sub

    Public Function IsDirectoryEmpty(path As String) As Boolean
        Return Not IO.Directory.EnumerateFileSystemEntries(path).Any()
    End Function

    Private Function WaitForExtractedFile(filePath As String) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do
            Try
                If IO.File.Exists(filePath) Then
                    IO.File.Open(filePath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None).Dispose()
                    Return True
                End If
            Catch ex As IO.IOException
            End Try
            Threading.Thread.Sleep(500)
        Loop While watch.ElapsedMilliseconds < 3000
        Return False
    End Function

    Public Function DoFolderEmpty(pth As String) As Boolean
        Try
            For Each filePath As String In My.Computer.FileSystem.GetFiles(pth)
                IO.File.Delete(filePath)
            Next
            For Each dirPath As String In My.Computer.FileSystem.GetDirectories(pth)
                IO.Directory.Delete(dirPath, True)
            Next
            If IsDirectoryEmpty(pth) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ButtonABTMinimumDonation_Click(sender As Object, e As EventArgs) Handles ButtonABTMinimumDonation.Click
        LaunchMyWebSite.WebMain("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_MIN")
    End Sub

    Private Sub ButtonABTMidleDonation_Click(sender As Object, e As EventArgs) Handles ButtonABTMidleDonation.Click
        LaunchMyWebSite.WebMain("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_MID")
    End Sub

    Private Sub ButtonABTMaxDonation_Click(sender As Object, e As EventArgs) Handles ButtonABTMaxDonation.Click
        LaunchMyWebSite.WebMain("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_MAX")
    End Sub

    Private Sub RichTextBoxAbtOldCHLG_MouseEnter(sender As Object, e As EventArgs) Handles RichTextBoxAbtOldCHLG.MouseEnter
        If RichTextBoxAbtOldCHLG.Visible Then
            Activate()
            RichTextBoxAbtOldCHLG.Select()
            RichTextBoxAbtOldCHLG.Focus()
        End If
    End Sub

    Private Sub RTBABTNewVersLog_MouseEnter(sender As Object, e As EventArgs) Handles RTBABTNewVersLog.MouseEnter
        If RTBABTNewVersLog.Visible Then
            Activate()
            RTBABTNewVersLog.Select()
            RTBABTNewVersLog.Focus()
        End If
    End Sub

    Private Sub adHandlerABTMouseEnterCMDLabels()
        For Each ctrl As Control In PanelABTwithBtns.Controls
            If TypeOf ctrl Is Label Then
                RemoveHandler CType(ctrl, Label).MouseEnter, AddressOf ABTMouseEnterCMDLabels
                RemoveHandler CType(ctrl, Label).MouseLeave, AddressOf ABTMouseLeaveCMDLabels
                AddHandler CType(ctrl, Label).MouseEnter, AddressOf ABTMouseEnterCMDLabels
                AddHandler CType(ctrl, Label).MouseLeave, AddressOf ABTMouseLeaveCMDLabels
            End If
        Next
    End Sub

    Private Sub ABTMouseEnterCMDLabels(sender As Object, e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        lbl.ForeColor = Color.Orange
        lbl.BackColor = Color.DarkSlateGray
    End Sub

    Private Sub ABTMouseLeaveCMDLabels(sender As Object, e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        lbl.ForeColor = Color.Turquoise
        lbl.BackColor = Color.Transparent
    End Sub

    Private Sub RichTextBoxAbtOldCHLG_MouseDown(sender As Object, e As MouseEventArgs) Handles RichTextBoxAbtOldCHLG.MouseDown
        RichTextBoxAbtOldCHLG.SelectionLength = 0
    End Sub

    Private Sub RichTextBoxAbtOldCHLG_MouseUp(sender As Object, e As MouseEventArgs) Handles RichTextBoxAbtOldCHLG.MouseUp
        RichTextBoxAbtOldCHLG.SelectionLength = 0
    End Sub

    Private Sub RichTextBoxAbtOldCHLG_MouseMove(sender As Object, e As MouseEventArgs) Handles RichTextBoxAbtOldCHLG.MouseMove
        RichTextBoxAbtOldCHLG.SelectionLength = 0
    End Sub

    Private Sub RTBABTNewVersLog_MouseDown(sender As Object, e As MouseEventArgs) Handles RTBABTNewVersLog.MouseDown
        RTBABTNewVersLog.SelectionLength = 0
    End Sub

    Private Sub RTBABTNewVersLog_MouseUp(sender As Object, e As MouseEventArgs) Handles RTBABTNewVersLog.MouseUp
        RTBABTNewVersLog.SelectionLength = 0
    End Sub

    Private Sub RTBABTNewVersLog_MouseMove(sender As Object, e As MouseEventArgs) Handles RTBABTNewVersLog.MouseMove
        RTBABTNewVersLog.SelectionLength = 0
    End Sub

    Private Sub LabelABTGoHomePage_Click(sender As Object, e As EventArgs) Handles LabelABTGoHomePage.Click
        If Not CheckIfDownAndInstallNeed() Then LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue
        LaunchMyWebSite.WebMain("https://w8sidebar.example/home/?ref=W8_Updater")
    End Sub

    Private Sub LabelABTOnlyDown_Click(sender As Object, e As EventArgs) Handles LabelABTOnlyDown.Click
        If Not CheckIfDownAndInstallNeed() Then LabelABTLastAvailableVersion.ForeColor = Color.DeepSkyBlue
        LaunchMyWebSite.WebMain(Form1.DownLinkStr)
    End Sub

    Private Function CheckIfDownAndInstallNeed() As Boolean
        If LabelABTLastAvailableVersion.Text.StartsWith("A new version of W8 Sidebar is ready") Then
            Return True
        Else
            Return False
        End If
    End Function

#Region " DATAGRID VIEW CONTROL "

    Public Sub ShowReminderTasks()
        If TskListDimmer(False) Then
            If GetIfTaskListIsErased() Then
                DGVTasks.Rows.Clear()
                My.Forms.Form1.reminder__Pan.delay__TskLstClean = False
                FIRSTFillDGV(My.Forms.Form1.reminder__Pan.mTasksDGV)
            End If
            LblTskFoundResult.Text = ""
            isPan__SetTsk__Visible = True
            PanelRemSetNewTsk.Visible = False
            ShowHideTSKPanels(False)
            AddWeeklyCBOXHandler()
            PanelRemSetNewTsk.Location = New Drawing.Point(460, 6)
            PanelRemSetNewTsk.Size = New Drawing.Size(396, 115)
            DGVTasksSortByDate()
            sScheduleDateOrder = 0
            sScheduleNameOrder = 0
            sScheduleTimeSpanOrder = 0
            UnselectDGVTasksRows()
        End If
    End Sub

    Public Sub FIRSTFillDGV(mdgv As DataGridView)
        Dim cell0, cell1, cell2, cell3, cell4, cell5, cell6, cell7, cell8 As String
        If TskListDimmer(False) Then
            TabMainInfo.SelectedTab = TabMainInfo.TabPages("TabPageReminder")
            If Not Me.Visible Then Me.Show()
            If mdgv.Rows.Count > 0 Then
                DGVTasks.Rows.Clear()
                For rowIndex As Integer = 0 To mdgv.Rows.Count - 1
                    cell0 = GetSelectedDGVRow(mdgv, rowIndex, 0)
                    cell1 = GetSelectedDGVRow(mdgv, rowIndex, 1)
                    cell2 = GetSelectedDGVRow(mdgv, rowIndex, 2)
                    cell3 = GetSelectedDGVRow(mdgv, rowIndex, 3)
                    cell4 = GetSelectedDGVRow(mdgv, rowIndex, 4)
                    cell5 = GetSelectedDGVRow(mdgv, rowIndex, 5)
                    cell6 = GetSelectedDGVRow(mdgv, rowIndex, 6)
                    cell7 = GetSelectedDGVRow(mdgv, rowIndex, 7)
                    cell8 = GetSelectedDGVRow(mdgv, rowIndex, 8)
                    DGVTasks.Rows.Add(cell0, cell1, cell2, cell3, cell4, cell5, cell6, cell7, cell8)
                Next
                UnselectDGVTasksRows()
            End If
        End If
    End Sub

    Private Function GetSelectedDGVRow(dgv As DataGridView, x As Integer, k As Integer) As String
        Dim result As String
        Try
            result = dgv.Rows(x).Cells(k).Value.ToString()
        Catch ex As Exception
            result = ""
        End Try
        Return result
    End Function

    Private Function GetIfTaskListIsErased() As Boolean
        If DGVTasks.Rows.Count <> 0 AndAlso My.Forms.Form1.reminder__Pan.LSTSCHDTSK.Count <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub ShowHideTSKPanels(vis_hid As Boolean)
        For Each ctrl As Object In PanelRemSetNewTsk.Controls
            If TypeOf ctrl Is Panel Then
                ctrl.Visible = vis_hid
            End If
        Next
    End Sub

    Private Sub LblRemAddNewTsk_Click(sender As Object, e As EventArgs) Handles LblRemAddNewTsk.Click
        If Not PanelRemSetNewTsk.Visible Then
            LabRemTitleSetNew.Text = "Setup a New Task"
            Launch__TaskEditor__NewTsk(1)
        End If
    End Sub

#End Region


#End Region


End Class
End Namespace
