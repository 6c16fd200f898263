Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32.SafeHandles

Namespace W8_Sidebar
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public reminder__Pan As PanelScheduler 'To Access APIS

    '###########################################################################
    '           FOLLOWING IS CODE CHECKING IF WINDOWS UPDATES
    '           ARE AVAILABLE AND SHOWING IF UPDATES ARE FOUND
    '###########################################################################

    Private Sub TimerCheckForWindowsUpdates_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Call CheckForWinUpdates()
    End Sub

    Private winUpdatesChecker As Integer

    Private Sub CheckForWinUpdates()

        '############### Enum Windows Updates, in different subroutine
        WindUpdatesAvailable = WinUpdateWatch.Main()
        If WindUpdatesAvailable > 0 Then
            LabelWinUpdate.Text = FormatingUpdatesString(WindUpdatesAvailable)
            ' The panel is laid out only while the user has not closed it (winUpdatesChecker 0).
            ' It also requires that the blink timer has not ticked since the count was last zero
            ' (timUpdRun 0), so later checks leave the layout alone.
            If winUpdatesChecker = 0 Then
                If timUpdRun = 0 Then
                    ' The form grows by 35 px and the panel sits 5 px above the old bottom edge.
                    ' Example: with initialSidebarH 600, the form becomes 635 high and the panel
                    ' top is at y 595.
                    Me.Height = initialSidebarH + 35
                    PanelWUpdate.Location = New Point(4, initialSidebarH - 5)
                    PanelWUpdate.Visible = True
                    LabelWinUpdate.Visible = True
                    Me.Invalidate()
                    TimerShowLblWU.Start()

                End If

            ElseIf winUpdatesChecker = 1 Then
                TimerShowLblWU.Stop()
                TimerHideLblWU.Stop()
                PanelWUpdate.Visible = False
                Me.Height = initialSidebarH
                Me.Invalidate()
            End If

            TryStopingFSW()

            ' TryStopingFSW sets 5 only on its first pass. This assignment leaves 3 on every pass,
            ' which GetCIStopper still accepts once the updates are gone.
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 3

        ElseIf PanelWUpdate.Visible Then
            TimerShowLblWU.Stop()
            TimerHideLblWU.Stop()
            Me.SuspendLayout()
            PanelWUpdate.Visible = False
            Me.Height = initialSidebarH
            Me.ResumeLayout()
            timUpdRun = 0

            PrepareStartFSWatchersBack()


        Else
            PrepareStartFSWatchersBack()

        End If
    End Sub

    Private Sub PrepareStartFSWatchersBack()
        Try
            If CheckGarbSizeAndBkdgwRows() Then
                SetFSWCDClassInvoker()

            ElseIf Not W8_Main_Info.Visible Then
                If GetCIStopper() Then

                    FSWOnCreatedOnDeletion.ConstructFSW.StopCreationFilesWatchersStart(True)

                    TryStartFSWatchersBack()


                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    '########################## When Windows Updates Found ########################
    Public Function CheckSearcherCleanerVisible() As Boolean
        ' This returns True only while W8_Main_Info is hidden.
        If W8_Main_Info.Visible Then
            Return False
        End If

        Return True
    End Function

    Public Shared Function GetCIStopper() As Boolean
        If FSWOnCreatedOnDeletion.ClassInvokerStoper = 3 Or FSWOnCreatedOnDeletion.ClassInvokerStoper = 5 Then
            Return True
        End If

        Return False
    End Function

    Public Function CheckGarbSizeAndBkdgwRows() As Boolean
        Dim mReturnValue As Boolean = False

        ' With more than 600 rows, this returns True only when CkeckFirstSixHundred does. The
        ' 600-or-fewer path always returns False.
        If mBKKDgvRowsCount > 600 Then
            If CheckRealJunk.CkeckFirstSixHundred() Then
                fswWorkingChecker = False
                mReturnValue = True
            Else
                fswWorkingChecker = True
                mReturnValue = False

            End If
        Else

            fswWorkingChecker = True

            If StopFSWCreateCondition() Then
                FSWOnCreatedOnDeletion.ConstructFSW.StopCreationFilesWatchersStart(True)
            End If
            mReturnValue = False
        End If
        Return mReturnValue
    End Function

    Private Function StopFSWCreateCondition() As Boolean
        Dim mIntRreturn As Integer

        ' 5 is set while watchers are stopped for pending updates, and 7 while the form is
        ' closing. In either case, or while updates are pending, creation watchers are not stopped
        ' here. CBool turns 0 into False and 1 into True.
        If FSWOnCreatedOnDeletion.ClassInvokerStoper = 5 OrElse
           FSWOnCreatedOnDeletion.ClassInvokerStoper = 7 OrElse WindUpdatesAvailable <> 0 Then

            mIntRreturn = 0

        Else
            mIntRreturn = 1
        End If

        Return CBool(mIntRreturn)

    End Function

    Private Sub TryStartFSWatchersBack()
        StartRecyWatchers(True)

        FSWOnCreatedOnDeletion.ConstructFSW.StopCreationFilesWatchersStart(True)

        SetFSWCDClassInvoker()

        fswForStopingUpdates = 0
        fswForStartUpdates = 1

    End Sub

    Private Sub TryStopingFSW()
        If fswForStopingUpdates = 0 Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
            StartRecyWatchers(False)
            ' The flag is set before DoEvents. A tick handled inside DoEvents that re-enters this
            ' method then skips the stop. The flag is cleared again only in
            ' TryStartFSWatchersBack, so watchers are stopped once per update episode.
            fswForStopingUpdates = 1
            Application.DoEvents()
            fswForStopingUpdates = 1
        End If
    End Sub

    ''' <summary>
    ''' Singular for one update, so 1 gives "1 Windows Update !" and 3 gives "3 Windows Updates !".
    ''' </summary>
    Private Function FormatingUpdatesString(ByVal xw As Integer) As String
        If xw = 1 Then
            Return xw.ToString + " Windows Update !"
        Else
            Return xw.ToString + " Windows Updates !"
        End If
    End Function

    Private Sub LabelWinUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelWinUpdate.Click
        winUpdatesChecker = 1
        PanelWUpdate.Visible = False
        TimerShowLblWU.Stop()
        TimerHideLblWU.Stop()
    End Sub

    Private timUpdRun As Integer

    ''' <summary>
    ''' The two timers alternate. This tick hides the label and hands over to TimerHideLblWU, whose
    ''' tick shows it again and hands back, so the label blinks. Stopping both ends the blinking.
    ''' </summary>
    Private Sub TimerShowLblWU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowLblWU.Tick
        timUpdRun = 1
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 3

        labUpdShowVisible()

    End Sub

    Private Sub labUpdShowVisible()
        If LabelWinUpdate.Visible = True Then
            LabelWinUpdate.Visible = False
            TimerHideLblWU.Start()
            TimerShowLblWU.Stop()
        End If
    End Sub

    Private Sub TimerHideLblWU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHideLblWU.Tick
        hideLabUpd()
    End Sub

    Private Sub hideLabUpd()
        If Not LabelWinUpdate.Visible Then
            LabelWinUpdate.Visible = True
            TimerShowLblWU.Start()
            TimerHideLblWU.Stop()
        End If
    End Sub

    Private Sub WhatIfSearcherForcedClose()
        If CheckIfCISBlocked() Then
            If Not Confirmation.Visible Then
                StartBackGroundJunkSearch()
            End If
        ElseIf mBKKDgvRowsCount = 0 Then
            StartBackGroundJunkSearch()

        ElseIf FSWOnCreatedOnDeletion.ClassInvokerStoper = 0 Then
            StartBackGroundJunkSearch()

        ElseIf FSWOnCreatedOnDeletion.ClassInvokerStoper = 3 Then
            If WindUpdatesAvailable = 0 Then
                StartBackGroundJunkSearch()
            End If
        End If

    End Sub


#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' A background search starts only when W8_Main_Info is hidden, mFallAll is 0 and no rows are
    ''' listed yet.
    ''' </summary>
    Public Sub StartBackGroundJunkSearch()
        If CheckSearcherCleanerVisible() Then
            If JunkFromMain.mFallAll = 0 Then
                If mBKKDgvRowsCount = 0 Then
                    Try
                        StartAnalyzeJunkFilesByClick()

                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


    Private Sub LabelOpenWUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelOpenWUp.Click
        Try
            Dim ProgramPath As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Default Programs"
            Dim ControlApplet2 As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.System), "control.exe")
            ' The canonical name opens the Windows Update page of Control Panel. Dispose frees
            ' only the Process object; control.exe keeps running.
            System.Diagnostics.Process.Start(ControlApplet2, "/name Microsoft.WindowsUpdate").Dispose()

            ControlApplet2 = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LabelClosePanWU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelClosePanWU.Click
        winUpdatesChecker = 1
        TimerShowLblWU.Stop()
        TimerHideLblWU.Stop()
        SuspendLayout()
        PanelWUpdate.Visible = False
        Me.Height = initialSidebarH
        ResumeLayout()

    End Sub

    Private Sub MinimizeW8SidebarToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeW8SidebarToTrayToolStripMenuItem.Click
        ' Setting Visible False also removes the form from the taskbar. Restoring repositions it
        ' before it is shown.
        If Me.WindowState = FormWindowState.Normal Then
            Me.Visible = False
            Me.WindowState = FormWindowState.Minimized
            MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Maximize W8 Sidebar"

        Else
            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
                SidebarLocation()
                Me.Visible = True
                MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Minimize W8 Sidebar to Tray"

            End If
        End If

    End Sub

    Private Sub ExitW8SidebarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitW8SidebarToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub RegistryEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistryEditorToolStripMenuItem.Click
        Try
            Process.Start("regedit").Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GoToHomepageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoToHomepageToolStripMenuItem.Click
        LaunchMyWebSite.WebMain("https://homepage.example/home/?ref=task")
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSettings")
    End Sub

    Private Sub CleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanerToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageCleaner")
    End Sub

    Private Sub SearcherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearcherToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSearcher")
    End Sub

    Private Sub NetworkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworkToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageNetwork")
    End Sub

    Private Sub PerformanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformanceToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPagePerformance")
    End Sub

    Private Sub SystemInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemInfoToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSysInfos")
    End Sub

    Private Sub ReminderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageReminder")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageAbout")
    End Sub

    Private Sub SidebarNotifyIcon_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles SidebarNotifyIcon.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            ' ShowContextMenu is a non-public member of NotifyIcon. Invoking it lets a left click
            ' open the same menu as a right click.
            Dim trayMethod As System.Reflection.MethodInfo = GetType(NotifyIcon).GetMethod("ShowContextMenu", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            trayMethod.Invoke(SidebarNotifyIcon, Nothing)
        End If

    End Sub
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42106 ' Function doesn't return a value on all code paths
    Public Sub StopTaskSchedulerTimer()


        reminder__Pan.StopMyTasksTimers()

    End Sub

    Public Sub ReCheckAllScheduledTasks()

        reminder__Pan.rCheckEnabledTask()

    End Sub
#Enable Warning BC42106 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    Private Sub CheckForRegBackUpFiles()
        Dim dirPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Registry BackUp\"

        Try
            For Each fileName As String In My.Computer.FileSystem.GetFiles(dirPath)
                Dim fileTarget As New IO.FileInfo(fileName)
                ' Backups whose creation time is more than 5 days old are deleted. The Catch is
                ' outside the loop, so one failed delete, or a missing folder, leaves the
                ' remaining files until the next call.
                If fileTarget.CreationTime < Now.AddDays(-5) Then My.Computer.FileSystem.DeleteFile(fileName)

            Next
        Catch ex As Exception

        End Try

    End Sub


    Private garbclc__Counter As Integer
    Private t__OneCounter As Integer

    Public Event Woken As EventHandler
    Private WakeUpbgWorker As BackgroundWorker

    Private PostponeTimerForWake As System.Windows.Forms.Timer
    Public Sub ConstructPostponeTimer()
        PostponeTimerForWake = New System.Windows.Forms.Timer()
        ' One tick per second; each tick lowers __secondsToSleep by one.
        PostponeTimerForWake.Interval = 1000
        AddHandler PostponeTimerForWake.Tick, AddressOf PostponeTimerForWake_Tick
        PostponeTimerForWake.Start()
        WakeUp.Close()
    End Sub

    Private Sub PostponeTimerForWake_Tick(ByVal sender As Object, ByVal e As EventArgs)
        __secondsToSleep = __secondsToSleep - 1
        CountDownToSleep()
    End Sub

    Private Sub CountDownToSleep()
        If SecondsToAsleep = 1 Then EndSleepPostpone()

    End Sub

    Private Sub EndSleepPostpone()
        ' The timer is stopped before suspending, so it does not tick again once the PC resumes.
        PostponeTimerForWake.Stop()
        SleepInstantly()
    End Sub

    Public Sub SleepInstantly()
        WakeUpbgWorker = New BackgroundWorker()
        WakeUpbgWorker.WorkerSupportsCancellation = True
        ' Handlers are added on every call. Each SleepInstantly must be followed by
        ' DisposeWakeUpBGWandRemoveHandlers, or Woken gets a second subscription and the wake
        ' tasks run twice.
        AddHandler Woken, AddressOf WakeUP_Woken
        AddHandler WakeUpbgWorker.DoWork, AddressOf WakeUpbgWorker_DoWork
        AddHandler WakeUpbgWorker.RunWorkerCompleted, AddressOf WakeUpbgWorker_RunWorkerCompleted
        If Not WakeUpbgWorker.IsBusy Then
            ' The worker is started before StartWakeUpbgWorkerAndSleep so that IsBusy is already
            ' True there. If it is not busy, that method only removes the handlers and the PC is
            ' not suspended.
            WakeUpbgWorker.RunWorkerAsync(AwakeTimeToFileTime)
            StartWakeUpbgWorkerAndSleep()

        End If
    End Sub

    Public Sub StartWakeUpbgWorkerAndSleep()
        If WakeUpbgWorker.IsBusy Then
            Try
                WakeUp.Close()
                ' The third argument, disableWakeEvent, must stay False. With True, the waitable
                ' timer set in WakeUpbgWorker_DoWork could not wake the PC.
                Application.SetSuspendState(PowerState.Suspend, False, False)
            Catch ex As Exception
                WakeUpbgWorker.CancelAsync()
                Try
                    DisposeWakeUpBGWandRemoveHandlers()
                Catch ex1 As Exception

                End Try
            End Try

        Else
            Try
                DisposeWakeUpBGWandRemoveHandlers()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub RetryOnWBGFailure()
        SleepInstantly()
    End Sub


    Private Sub WakeUpbgWorker_DoWork(sender As Object, e As DoWorkEventArgs)

        Dim dueTime As Long = CLng(e.Argument)

        ' The final True is the resume flag of SetWaitableTimer: when the due time arrives,
        ' Windows wakes the machine from suspend and signals the handle. The timer is manual-reset
        ' and named after the assembly plus "Timer".
        Using handle As SafeWaitHandle = NativeMethods.CreateWaitableTimer(IntPtr.Zero, True, Me.GetType().Assembly.GetName().Name.ToString() & "Timer")
            If NativeMethods.SetWaitableTimer(handle, dueTime, 0, IntPtr.Zero, IntPtr.Zero, True) Then
                Using Wakeup As New EventWaitHandle(False, EventResetMode.AutoReset)
                    ' WaitOne blocks this worker thread until the timer fires. RunWorkerCompleted,
                    ' and through it Woken, follows only after that.
                    Wakeup.SafeWaitHandle = handle
                    Wakeup.WaitOne()
                End Using
            End If
        End Using
    End Sub


    Private Sub WakeUpbgWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        RaiseEvent Woken(Me, New EventArgs())
    End Sub

    Private Sub WakeUP_Woken(ByVal sender As Object, ByVal e As EventArgs)

        StartWaitAfterWakeUp()

    End Sub


    Private Sub StartWaitAfterWakeUp()
        Dim mStWakeUp As New Thread(AddressOf WaitAfterWakeUp)
        mStWakeUp.IsBackground = True
        mStWakeUp.Start()


    End Sub


    Private Sub WaitAfterWakeUp()

        ' This waits 5 s after resume on a background thread, so the UI stays responsive. The wake
        ' tasks then run on the UI thread.
        Thread.Sleep(5000)
        If Me.InvokeRequired Then
            Try
                Dim mDelegate As New MethodInvoker(AddressOf EndWaitAfterWakeUp)
                Me.Invoke(mDelegate)
            Catch ex As Exception

            End Try

        Else
            Try
                EndWaitAfterWakeUp()

            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub EndWaitAfterWakeUp()
        RunScheduledTasksAfterWakeUp()
    End Sub

    Private Sub RunScheduledTasksAfterWakeUp()

        RestartW8Sidebar()


        If Not String.IsNullOrWhiteSpace(SoundToPlayAtAwake) Then
            Try
                ' BackgroundLoop repeats the sound until it is stopped, so a prompt asking to stop
                ' it is shown right after.
                My.Computer.Audio.Play(SoundToPlayAtAwake, AudioPlayMode.BackgroundLoop)
                Confirmation.LaunchedByMainSidebar("Stop Playing Sound ?", False)
            Catch ex As Exception

            End Try

        End If

        If Not String.IsNullOrWhiteSpace(ProgramToRunAtAwake) Then
            Try
                Process.Start(ProgramToRunAtAwake).Dispose()

            Catch ex As Exception

            End Try

        End If

        If Not String.IsNullOrWhiteSpace(WEBToOpenAtAwake) Then
            Try
                LaunchMyWebSite.WebMain(WEBToOpenAtAwake)

            Catch ex As Exception

            End Try
        End If

        ' The handlers are removed after the tasks, so the next SleepInstantly starts with exactly
        ' one subscription.
        DisposeWakeUpBGWandRemoveHandlers()

    End Sub


    Public Sub DisposeWakeUpBGWandRemoveHandlers()
        Try
            If WakeUpbgWorker IsNot Nothing Then
                WakeUpbgWorker.Dispose()

            End If
        Catch ex As Exception

        Finally
            JustRemoveWakeUpBGWHandlers()

        End Try

    End Sub


    Public Sub JustRemoveWakeUpBGWHandlers()
        Try
            RemoveHandler Woken, AddressOf WakeUP_Woken
            RemoveHandler WakeUpbgWorker.DoWork, AddressOf WakeUpbgWorker_DoWork
            RemoveHandler WakeUpbgWorker.RunWorkerCompleted, AddressOf WakeUpbgWorker_RunWorkerCompleted
        Catch ex As Exception

        End Try
        Try
            If PostponeTimerForWake IsNot Nothing Then PostponeTimerForWake.Stop()
            ' If PostponeTimerForWake was never built, this RemoveHandler throws and the Catch
            ' swallows it. Likewise, the lines above throw when WakeUpbgWorker is Nothing.
            RemoveHandler PostponeTimerForWake.Tick, AddressOf PostponeTimerForWake_Tick
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TimerOneSecond_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerOneSecond.Tick
        Try
            TimOneSecond()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub TimOneSecond()
        If ShowReminderPanel Then reminder__Pan.SwitchBetweenNowAndNextTask()

        '##Run Garbage Collector every 5 minutes
        garbclc__Counter = garbclc__Counter + 1


        If ShowDrivesPanel Then
            t__OneCounter = t__OneCounter + 1
            ' The junk size text and clean image are refreshed on every second tick, and only
            ' while the drives panel is shown.
            If t__OneCounter >= 2 Then
                TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
                GarbSize = GetSizeReadable(NumGarbSize)

                CleanImageChange()

                t__OneCounter = 0

            End If

        End If


        ' This is tested with "=", so it fires again only because the Finally in
        ' RunGarbageCleanerEveryFiveMinutes resets the counter. That Finally runs even when
        ' clsMemory throws. 300 ticks is five minutes at one tick per second.
        If garbclc__Counter = 300 Then
            Try
                If Me.InvokeRequired Then
                    Dim mDelegate As New MethodInvoker(AddressOf RunGarbageCleanerEveryFiveMinutes)
                    Me.Invoke(mDelegate)
                Else
                    RunGarbageCleanerEveryFiveMinutes()

                End If
            Catch ex As Exception

            End Try

        End If

        If mStartTimerUpdateFounded Then SidebarUpdateFound()

    End Sub

    Private Sub RunGarbageCleanerEveryFiveMinutes()
        Try
            ''#### This is a class, that after i call with NEW, i don' need to use Dispose, GC.Collect(), etc.....
            Dim w__ngc As New clsMemory
            w__ngc = Nothing

        Catch ex As Exception

        Finally
            garbclc__Counter = 0
            GC.Collect()

        End Try
    End Sub

    Public __initialNumberOfDrives As Integer

    Protected ReadOnly Property GettingAllMachineDrives As Integer
        Get
            Return Directory.GetLogicalDrives().Count()
        End Get
    End Property

    Protected ReadOnly Property AllMyMachineDrives As Boolean
        Get
            ' Only the count of logical drives is compared. Swapping one drive for another with
            ' the same count goes unnoticed.
            If Not GettingAllMachineDrives.Equals(__initialNumberOfDrives) Then
                Return True

            Else
                Return False
            End If

        End Get
    End Property

    Private Sub TimerAllVolumes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerAllVolumes.Tick

        If AllMyMachineDrives Then StartRollRefresh()

    End Sub


    Public Sub StartWaitToCleanMemory()
        Try
            Dim mStwaitMemory As New Thread(AddressOf WaitOneSecToCleanMemory)
            mStwaitMemory.IsBackground = True
            mStwaitMemory.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private _cleanerCounter As Integer

    ''' <summary>
    ''' This sleeps 3000 ms on a background thread. The clsMemory work and Refresh are marshalled to
    ''' the UI thread through Invoke.
    ''' </summary>
    Private Sub WaitOneSecToCleanMemory()
        Thread.Sleep(3000)
        GC.Collect()

        Try
            If Me.InvokeRequired Then

                Try
                    Dim mDelegate As New MethodInvoker(AddressOf DoNewCleanMemory)
                    Me.Invoke(mDelegate)
                Catch ex As Exception

                End Try
            Else
                Try
                    DoNewCleanMemory()
                Catch ex As Exception

                End Try

            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub DoNewCleanMemory()
        Try
            ''#### This is a class, that after i call with NEW, i don' need to use Dispose, GC.Collect(), etc....
            Dim w__ngc As New clsMemory
            w__ngc = Nothing

        Catch ex As Exception

        Finally
            Refresh()
            RepeatCleanMemory()

        End Try
    End Sub
    Public Sub RepeatCleanMemory()
        ' Each StartWaitToCleanMemory runs clsMemory twice. The first pass sets the counter to 1
        ' and schedules a second pass 3 s later. The second pass resets it to 0 and only
        ' refreshes.
        If _cleanerCounter = 0 Then
            _cleanerCounter = 1

            GC.Collect()
            Try
                Dim mStRepeatCleanMemory As New Thread(AddressOf WaitOneSecToCleanMemory)
                mStRepeatCleanMemory.IsBackground = True
                mStRepeatCleanMemory.Start()
            Catch ex As Exception

            End Try

        Else
            _cleanerCounter = 0
            Refresh()
        End If

    End Sub

    Private Sub WriteLocation()
        Dim location As Point = Me.Location, lineLocation As String

        lineLocation = location.X.ToString + "," + location.Y.ToString

        ' False overwrites the file. It holds one line such as "1600,0" (X,Y).
        Dim fileLogLocation As New StreamWriter(sidebarpos, False)
        fileLogLocation.WriteLine(lineLocation)
        fileLogLocation.Flush()

        fileLogLocation.Close()
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteLocation()
        StopAllTimersByOnce()
        Dim mPanelsChoice As New PanelsChoice
        mPanelsChoice.WriteVisiblePanelsOption()
        mPanelsChoice = Nothing

        If systemShutdown = True Then
            systemShutdown = False
            WriteNetTraffic()
        End If

    End Sub

    Private Sub StopAllTimersByOnce()
        ' 7 is set before the recycle watchers stop, so StopFSWCreateCondition treats the form as
        ' closing.
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
        StartRecyWatchers(False)
        JunkFromMain.DoWriteGarbage()

        ' Only timers registered in components are stopped here. PostponeTimerForWake is created
        ' without a container and is stopped in JustRemoveWakeUpBGWHandlers instead.
        For Each component__ As Object In components.Components

            If TypeOf component__ Is System.Windows.Forms.Timer Then
                CType(component__, System.Windows.Forms.Timer).Stop()

            End If

        Next
    End Sub

End Class
End Namespace
