' Runs the sidebar's power buttons, its junk-file list and its Recycle Bin indicator. Power clicks
' either open the Confirmation form or act at once, depending on ShowPowerOffConfirmation.
' Shutdown and restart first stop the timers and record a timestamp. The junk list is read once
' from a saved file on a background thread and refilled into BKKDgv by RefillProgLists; chained
' Invoke calls then finish the job on the UI thread, with ktbh and BqTs counting completions.
' Erasing runs JFileErraser on a worker thread, and JunkForeverW then empties the bin or starts a
' new search. Recycle watchers are stopped around each job and restarted at its end, and
' ClassInvokerStoper values 7 and 5 mark analysing and erasing.
Imports System.IO
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Management
Imports System.Security.AccessControl
Imports capifsacl
Imports ControlProps
Imports AllExtensions
Imports System.Threading
Imports System.Collections.Concurrent
Imports RegistryGrab
Imports compdamj
Imports CBSemphores
Imports RecoWatch
Imports M_M_M
Imports RecycleBin
Imports ebDmgInt
Imports FSWOnCreatedOnDeletion
Namespace W8_Sidebar
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub PictureBoxSearcher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxSearcher.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSearcher")
    End Sub

    Private Sub PictureBoxTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBoxTools.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSettings")
    End Sub
    Private Sub PictureBoxShutdownComputer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' With confirmation on, the Confirmation form is shown and the action waits for its
        ' answer; otherwise the machine shuts down at once.
        If ShowPowerOffConfirmation = True Then
            TryShutdownC()
        Else
            ShutdownComputer()
        End If
    End Sub
    '##########################      Power Options       ##########################
    Private Sub PictureBoxRestartMachine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ShowPowerOffConfirmation = True Then
            TryRestartC()
        Else
            RestartComputer()
        End If
    End Sub
   
    Private Sub PictureBoxLogUserOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ShowPowerOffConfirmation = True Then
            TryLogoffC()
        Else
            LogoffComputer()
        End If
    End Sub

  
    Private Sub PictureBoxHibernation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ShowPowerOffConfirmation = True Then
            TryHibernateC()
        Else
            HibernateComputer()
        End If

    End Sub

    Private Sub PictureBoxSleepState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sleep also asks for confirmation when RestrictedPowerOffConfirmation is set, even if
        ' ShowPowerOffConfirmation is off. The other power actions check only
        ' ShowPowerOffConfirmation.
        If ShowPowerOffConfirmation = True Or RestrictedPowerOffConfirmation = True Then
            TrySleepC()
        Else
            SleepComputer()
        End If
    End Sub

    Public Sub TryShutdownC()
        ' Only the sleep prompt passes True as the second argument; every other prompt here passes
        ' False.
        Confirmation.LaunchedByMainSidebar("Confirm Shut down ?", False)
    End Sub

    ''' <summary>
    ''' Order matters: timers are stopped and the timestamp is written before Windows is asked to
    ''' exit. Application.DoEvents lets pending UI messages run, and Confirmation is closed so it is
    ''' not left open during shutdown.
    ''' </summary>
    Public Sub ShutdownComputer()
        StopAllTimersByOnce()
        ' The timestamp write runs before ExitWindows whether it succeeds or not; its result does
        ' not change what follows.
        Dim rrr As Boolean = OperationTimers()
        Application.DoEvents()
        If Confirmation.Visible = True Then Confirmation.Close()
        Dim wew As New cWrapExitWindows : wew.ExitWindows(cWrapExitWindows.Action.Shutdown, False)
    End Sub

    Public Sub TryRestartC()
        Confirmation.LaunchedByMainSidebar("Confirm Restart ?", False)
    End Sub


    ''' <summary>
    ''' Takes the same steps as ShutdownComputer, in the same order, but with the Restart action.
    ''' </summary>
    Public Sub RestartComputer()
        StopAllTimersByOnce()

        Dim rrr As Boolean = OperationTimers()
        Application.DoEvents()
        If Confirmation.Visible = True Then Confirmation.Close()
        Dim wtw As New cWrapExitWindows : wtw.ExitWindows(cWrapExitWindows.Action.Restart, False)
    End Sub

    Public Sub TryLogoffC()
        Confirmation.LaunchedByMainSidebar("Confirm Log off ?", False)
    End Sub


    ''' <summary>
    ''' Unlike shutdown and restart, this goes straight to ExitWindows without stopping timers,
    ''' writing the timestamp or closing Confirmation.
    ''' </summary>
    Public Sub LogoffComputer()
        Dim nxd As New cWrapExitWindows
        nxd.ExitWindows(cWrapExitWindows.Action.LogOff, False)
    End Sub

    Public Sub TryHibernateC()
        ' A zero result means hibernation is not available, so no prompt is shown and the click
        ' does nothing.
        If NativeMethods.IsPwrHibernateAllowed() = 0 Then Exit Sub
        Confirmation.LaunchedByMainSidebar("Confirm Hibernation ?", False)
    End Sub

   
    ''' <summary>
    ''' Confirmation is closed first so it is not left on screen when the machine resumes.
    ''' CheckIfHibernateAllowed is checked again because this method can also be called without
    ''' going through TryHibernateC.
    ''' </summary>
    Public Sub HibernateComputer()
        Dim rgt As Boolean = Confirmation.Visible
        If rgt = True Then Confirmation.Close()


        Dim sdl As Boolean = CheckIfHibernateAllowed()
        If sdl = True Then
            ' The first argument 1 asks SetSuspendState to hibernate; SleepComputer passes 0 to
            ' suspend to RAM.
            NativeMethods.SetSuspendState(1, 0, 0)
        End If

    End Sub

    Public Sub TrySleepC()
        Confirmation.LaunchedByMainSidebar("Confirm Sleep ?", True)
    End Sub


    Public Sub SleepComputer()
        If Confirmation.Visible = True Then Confirmation.Close()
    
        NativeMethods.SetSuspendState(0, 0, 0)
    End Sub
    Public Sub WakeUpComputer()
        ' Makes the same call as SleepComputer, without closing Confirmation.
        NativeMethods.SetSuspendState(0, 0, 0)
    End Sub

    ''' <summary>
    ''' Writes the current local time to the file at rsttim, creating the file if needed. The format
    ''' is day, full month name (in the current culture), four-digit year and 24-hour time. Returns
    ''' False on any I/O error instead of throwing.
    ''' </summary>
    Public Function OperationTimers() As Boolean
        Try
            Dim rd As Boolean = File.Exists(rsttim)
            If rd = False Then File.Create(rsttim).Dispose()
            rd = File.Exists(rsttim)
            If rd = True Then
                Dim dte As New DateTime
                dte = DateTime.Now
                Dim vayt As String = dte.ToString("dd-MMMM-yyyy HH:mm:ss")
                ' Append is False, so each call replaces the file's content with the one newest
                ' line.
                Using Gll As New IO.StreamWriter(rsttim, False)
                    Gll.WriteLine(vayt)
                End Using
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Guards ReadRecJunk so that its loading work runs only once per Form1 instance.
    ''' </summary>
    Dim only_first As Boolean
    ''' <summary>
    ''' Loads the saved junk list on the first call only. A file longer than 10 bytes that is not
    ''' locked is read on a background thread. A short file starts a fresh analysis, and a missing
    ''' file is created empty. Later calls only clear proviz.
    ''' </summary>
    Public Sub ReadRecJunk()
        proviz.Clear()
        If only_first = False Then
            only_first = True
            Try
                Dim fil As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\FilesToBeErased.db"
                If File.Exists(fil) = True Then
                    If CheckIfFileLengthIsOk(fil) = True Then
                        Dim cfg As Boolean = ReadFilIsInUse(fil)
                        ' A locked file ends the method, and only_first is already True, so no
                        ' later call retries the load.
                        If cfg = True Then
                            Exit Sub
                        Else
                            ' The recycle watchers are stopped while the list loads; EndCountJunk
                            ' turns them back on once the refill has finished.
                            StartRecyWatchers(False)
                            Application.DoEvents()
                            Dim grabWriter As System.Threading.Thread = New System.Threading.Thread(AddressOf ReadFileToLIST)
                            grabWriter.IsBackground = True
                            grabWriter.Priority = ThreadPriority.Highest
                            grabWriter.Start()

                        End If
                    Else
                        StartAnalyzeJunkFilesByClick()
                    End If
                Else
                    CleanerFilesCreation()
                End If
            Catch ex As Exception

            End Try
        End If
       
    End Sub
    ''' <summary>
    ''' Creates an empty FilesToBeErased.db if it is missing. The next ReadRecJunk would see a
    ''' length of 0 and start an analysis.
    ''' </summary>
    Public Sub CleanerFilesCreation()
        Dim fil As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\FilesToBeErased.db"
        If File.Exists(fil) = False Then File.Create(fil).Dispose()
    End Sub
    ''' <summary>
    ''' Opening with FileShare.None fails if any other handle is open on the file. Any exception,
    ''' including a missing file or denied access, is reported as True (in use).
    ''' </summary>
    Public Shared Function ReadFilIsInUse(ByRef delstr As String) As Boolean
        Try
            Dim reader As FileStream = File.Open(delstr, FileMode.Open, FileAccess.Read, FileShare.None)

            ' Close the reader . . .
            reader.Close()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Runs on the background thread started by ReadRecJunk. Each line of the file becomes one
    ''' entry in proviz. The display step is then queued to the thread pool, so this thread ends
    ''' without waiting for it.
    ''' </summary>
    Public Sub ReadFileToLIST()
        Dim fil As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\FilesToBeErased.db"
        Dim ffile As New IO.StreamReader(fil)
        Do While ffile.Peek <> -1
            Dim csline As String = ffile.ReadLine()
            proviz.Add(csline)
        Loop
        ffile.DiscardBufferedData()
        ffile.Close()
        ThreadPool.QueueUserWorkItem(AddressOf ShowGarbJunk)
    End Sub

    Dim GetValidPaths As Thread
    ''' <summary>
    ''' Does nothing when proviz is empty, so the refill, EndCountJunk and its restart of the
    ''' recycle watchers do not run in that case. Clearing the rows is marshalled to the UI thread
    ''' because this method is reached from thread-pool threads.
    ''' </summary>
    Public Sub ShowGarbJunk()
        If proviz.Count > 0 Then
            NumGarbSize = 0L
            If InvokeRequired Then
                Invoke(New MethodInvoker(Sub() BKKDgv.Rows.Clear()))
            Else
                BKKDgv.Rows.Clear()
            End If
            ' ktbh must be 0 before the refill starts, so that the single increment in CountRefillDone
            ' brings it to 1 and lets FinishRefillIfDone finish.
            ktbh = 0
            GetValidPaths = New System.Threading.Thread(AddressOf StartRefillAll)

            GetValidPaths.IsBackground = True
            GetValidPaths.Priority = ThreadPriority.Highest
            GetValidPaths.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs on its own thread. The completion count is queued afterwards whatever
    ''' RefillProgLists.Main returns.
    ''' </summary>
    Private Sub StartRefillAll()
        Dim pfs As Boolean = RefillProgLists.Main(proviz, BKKDgv)
        ThreadPool.QueueUserWorkItem(AddressOf CountRefillDone)
    End Sub
    Public Sub CountRefillDone()

        ktbh += 1
        FinishRefillIfDone()
    End Sub

    ''' <summary>
    ''' Only a ktbh of exactly 1 continues. A second increment before EndCountJunk resets it to 0
    ''' would give 2 and be ignored. Exceptions from Invoke, for example once the form is gone, are
    ''' swallowed.
    ''' </summary>
    Public Sub FinishRefillIfDone()
        If ktbh = 1 Then
            Try
                If InvokeRequired Then
                    Invoke(New ENDofCBK(AddressOf CompleteRefill), New Object() {})
                Else
                    CompleteRefill()
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Reached on the UI thread from FinishRefillIfDone's Invoke, so the InvokeRequired branch
    ''' normally runs EndCountJunk directly.
    ''' </summary>
    Private Sub CompleteRefill()
        Try
            If InvokeRequired Then
                Invoke(New ENDofCBK(AddressOf EndCountJunk), New Object() {})
            Else
                EndCountJunk()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Ends a refill on the UI thread. The item count from RefillProgLists.lstritm is copied to
    ''' NumGarbSize and to the file monitor's _junkCount, and formatted for GarbSize. The indicators
    ''' are updated, and the working lists are emptied so the next load starts clean. ktbh is reset
    ''' so a later refill can reach 1 again, and the recycle watchers are restarted.
    ''' </summary>
    Public Sub EndCountJunk()
        NumGarbSize = RefillProgLists.lstritm
        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = RefillProgLists.lstritm
        GarbSize = GetSizeReadable(NumGarbSize)
        CleanImageChange()
        CheckRecycle()
        proviz.Clear()
        proviz.TrimExcess()
        ktbh = 0
        GetJunkFilesAndFolders.didarray.Clear()
        GetJunkFilesAndFolders.didarray.TrimToSize()
        BKKDgv.Refresh()
        StartRecyWatchers(True)
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Returns True only for a length above 10 bytes. A 10-byte file gives False, and so does a
    ''' missing or unreadable file, because the length then stays 0.
    ''' </summary>
    Public Function CheckIfFileLengthIsOk(ByVal fil As String) As Boolean
        Dim lengghhh As Long = 0
        Try
            Dim inf As FileInfo
            inf = My.Computer.FileSystem.GetFileInfo(fil)
            lengghhh = inf.Length

        Catch ex As Exception

        End Try
        If lengghhh > 10 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''''''''''''''''''''Junk Erasser From Main Form
    Private Sub OpenW8CleanerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenW8CleanerToolStripMenuItem.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageCleaner")
    End Sub

    Private Sub AnalyzeJunkFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyzeJunkFilesToolStripMenuItem.Click
        ' Analysis from the menu is refused while W8_Main_Info is shown.
        If W8_Main_Info.Visible = True Then Exit Sub Else StartAnalyzeJunkFilesByClick()
    End Sub
    Private Sub RunW8FileCleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunW8FileCleanerToolStripMenuItem.Click
        StartJunkCleaningFromToolStripMenu()
    End Sub
    Private Sub RunW8RegistryCleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunW8RegistryCleanerToolStripMenuItem.Click
        If W8_Main_Info.Visible = True Then Exit Sub
        Dim pcs As New PanelMainCleaner(Color.Black)
        ' checkerwho is set through the class name, so it is shared: the value 1 stays for every
        ' PanelMainCleaner until something changes it.
        PanelMainCleaner.checkerwho = 1
        pcs.RegDelFromMainForm()
        pcs = Nothing
    End Sub

    ''' <summary>
    ''' An empty OptionalErraser means this run only analyses and does not go on to erase.
    ''' Thread.Sleep(200) blocks the calling thread for 200 ms before the search starts.
    ''' </summary>
    Private Sub StartAnalyzeJunkFilesByClick()
        If W8_Main_Info.Visible = True Then Exit Sub
        JunkFromMain.OptionalErraser = ""
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
        Application.DoEvents()
        Thread.Sleep(200)
        AnalyzeJunksFromMain()
    End Sub
    ''' <summary>
    ''' Marks the state as analysing (7), clears TRANSFERKK and refreshes the user paths. It then
    ''' stops the Windows-update tick and the recycle watchers before starting the search.
    ''' </summary>
    Public Sub AnalyzeJunksFromMain()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
        TRANSFERKK = ""
        GetJunkFilesAndFolders.CurrUsrDirPath = GetUserDirsPath()
        GarbCleanListEndUpdate()
        Try
            RemoveHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
            EraseToRecy = HowToEraseRecBin()
            StartRecyWatchers(False)
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
            JunkFromMain.mStartSchAllTmp()
        Catch ex As Exception
            ' On failure, what was stopped is put back. The handler is removed before it is added,
            ' so it is attached exactly once even if it was never removed.
            StartRecyWatchers(True)
            RemoveHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
            AddHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
            StartEverythingAfterSearch(Me, New EventArgs)
        End Try
    End Sub

    Public Sub GarbCleanListEndUpdate()
        Try
            BKKDgv.Refresh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Has an event-handler signature but only refreshes the Recycle Bin indicator.
    ''' </summary>
    Public Sub StartEverythingAfterSearch(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckRecycle()
    End Sub

    Dim CleanList As Thread
    ''' <summary>
    ''' Erases only when the grid holds rows. With none, the erase-after-search flag is cleared and
    ''' the watchers are restarted instead.
    ''' </summary>
    Public Sub TryStartMainSterg()

        If mBKKDgvRowsCount > 0 Then
            EraseToRecy = HowToEraseRecBin()
            EraseJunkFiles()
            StartEverythingAfterSearch(Me, New EventArgs)
        Else
            JunkFromMain.OptionalErraser = ""
            StartRecyWatchers(True)
            StartEverythingAfterSearch(Me, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing while ClassInvokerStoper is 5 or 7 or W8_Main_Info is visible. Otherwise it
    ''' sets the flag "GoErraseJunk" and starts an analysis; JunkForeverW later checks that flag.
    ''' </summary>
    Private Sub StartJunkCleaningFromToolStripMenu()
        Dim rd As Boolean = LookIfSearchingOrErasingJunk()
        If rd = True Then
        Else
            If W8_Main_Info.Visible = False Then
                JFileErraser.CheckIfPanCleaner = False
                JunkFromMain.OptionalErraser = "GoErraseJunk"
                AnalyzeJunksFromMain()
            End If
        End If
  
    End Sub
    ''' <summary>
    ''' True while ClassInvokerStoper is 5 (erasing) or 7 (analysing), the two values set in this
    ''' file when those jobs start. For example, 0 gives False.
    ''' </summary>
    Public Function LookIfSearchingOrErasingJunk() As Boolean
        Dim nasql As Integer = If(FSWOnCreatedOnDeletion.ClassInvokerStoper = 5 OrElse _
                     FSWOnCreatedOnDeletion.ClassInvokerStoper = 7, 1, 0)
        If nasql <> 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Starts an erase of the grid's rows on a worker thread, choosing recycle or permanent delete
    ''' from clnforevtorec. With no rows, or on an exception, it restarts the recycle watchers and
    ''' the update timer instead.
    ''' </summary>
    Public Sub EraseJunkFiles()
        EraseToRecy = HowToEraseRecBin()

        If mBKKDgvRowsCount > 0 Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
            EraseToRecy = HowToEraseRecBin()
            Try
                StergelaGoz = ""
                BqTs = 0
                ' Any earlier erase thread still running is aborted before CleanList is replaced.
                AllBackAliveThreadForceAbort()
                If TRANSFERKK = "ARBEIT" Then
                    Try
                        ' Progress totals for the cleaner panel cover grid rows plus items already
                        ' in the bin. For example, 30 rows and 12 bin items give a counter of 43
                        ' and a bar maximum of 42.
                        PanelMainCleaner.ErrasserCounter = mBKKDgvRowsCount + GozCount + 1
                        PanelMainCleaner.PrimPGB = mBKKDgvRowsCount + GozCount
                    Catch ex As Exception
                    End Try
                End If
                BKKDgv.Refresh()
                StartRecyWatchers(False)
                BKKDgv.Refresh()
                ' State 5 (erasing) is set before either thread starts, so
                ' LookIfSearchingOrErasingJunk already reports busy.
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
                If EraseToRecy = "ErasserToRecycle" Then
                    CleanList = New System.Threading.Thread(AddressOf StartErasserToRecycle)
                    CleanList.IsBackground = True
                    ConditionalStartErasserTimer()
                    If TRANSFERKK = "ARBEIT" Then
                        CleanList.Start()
                    Else
                        CleanList.Start()
                    End If
                ElseIf EraseToRecy = "DeleteForever" Then

                    ' The permanent-delete thread runs at Highest priority; the recycle thread
                    ' keeps the default.
                    CleanList = New System.Threading.Thread(AddressOf StartErasserToDeleteForever)
                    CleanList.IsBackground = True
                    CleanList.Priority = ThreadPriority.Highest
                    If TRANSFERKK = "ARBEIT" Then W8_Main_Info.pan__cleaner.stopfp = "zero"
                    ConditionalStartErasserTimer()

                    If W8_Main_Info.pan__cleaner IsNot Nothing Then
                        CleanList.Start()
                    Else
                        CleanList.Start()
                    End If
                End If
            Catch ex As Exception
                StartRecyWatchers(True)
                TimerCheckForWindowsUpdates.Start()
            End Try

        Else
            StartRecyWatchers(True)
            TimerCheckForWindowsUpdates.Start()
        End If
    End Sub
    ''' <summary>
    ''' Before the first erase CleanList is Nothing, and the resulting exception is swallowed here.
    ''' </summary>
    Private Sub AllBackAliveThreadForceAbort()
        Try
            If CleanList.IsAlive Then CleanList.Abort()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ConditionalStartErasserTimer()
        If TRANSFERKK = "ARBEIT" Then W8_Main_Info.pan__cleaner.StartEraserTimerWork()
    End Sub

    ''' <summary>
    ''' Both erase entry points end by queuing ONETry, which moves the finish onto the UI thread.
    ''' </summary>
    Public Sub StartErasserToRecycle()
        JFileErraser.Main(BKKDgv)
        ThreadPool.QueueUserWorkItem(AddressOf ONETry)
    End Sub
    Public Sub StartErasserToDeleteForever()
        JFileErraser.ReMain(BKKDgv)
        ThreadPool.QueueUserWorkItem(AddressOf ONETry)
    End Sub

    ''' <summary>
    ''' BqTs counts finished erase threads. EraseJunkFiles and FinishJunkErase reset it to 0, so the
    ''' first completion makes it 1 and passes the check in ALLONETOSIXTry.
    ''' </summary>
    Public Sub ONETry()
        BqTs += 1
        Try
            If InvokeRequired Then
                Invoke(New ENDofCBK(AddressOf ALLONETOSIXTry), New Object() {})
            Else
                ALLONETOSIXTry()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ALLONETOSIXTry()
        If BqTs >= 1 Then
            Try
                If InvokeRequired Then
                    Dim myMethod As MethodInvoker = AddressOf JunkForeverW
                    Invoke(myMethod)
                Else
                    JunkForeverW()
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Maps the clnforevtorec option to the two strings EraseJunkFiles compares against; no other
    ''' value is returned.
    ''' </summary>
    Public Function HowToEraseRecBin() As String
        If clnforevtorec = True Then
            Return "ErasserToRecycle"
        Else
            Return "DeleteForever"
        End If

    End Function

    ''' <summary>
    ''' Sets the flag and the string together so HowToEraseRecBin and EraseToRecy agree.
    ''' </summary>
    Public Sub CheckForCHK12()
        clnforevtorec = True
        EraseToRecy = "ErasserToRecycle"
    End Sub
    Public Sub UnCheckCHK12()
        clnforevtorec = False
        EraseToRecy = "DeleteForever"
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after an erase. In delete-forever mode the bin is also emptied without
    ''' a prompt. Then the bin is recounted and the cleaner's bar is reduced by GozCount. A pending
    ''' "GoErraseJunk" flag is cleared and a new search starts; otherwise the run is finished. Any
    ''' other flag value does neither.
    ''' </summary>
    Private Sub JunkForeverW()
        If clnforevtorec = False Then
            Dim ah As UInteger
            Try
                ah = NativeMethods.SHEmptyRecycleBin(IntPtr.Zero, Nothing, NativeMethods.RecycleFlags.SHRB_NOCONFIRMATION)
            Catch ex As Exception
            End Try
        Else
        End If
        RecountRecycleBin()
        If TRANSFERKK = "ARBEIT" Then PanelMainCleaner.PrimPGB -= GozCount
        CheckRecycle()
        If JunkFromMain.OptionalErraser = "GoErraseJunk" Then
            JunkFromMain.OptionalErraser = ""
            JunkFromMain.mStartSchAllTmp()
        ElseIf JunkFromMain.OptionalErraser = "" Then

            FinishJunkErase()

        End If
    End Sub
    ''' <summary>
    ''' Clears the clipboard if clnclipb is set. A run from the cleaner panel ("ARBEIT") stops its
    ''' timer and reports the end. A run from the main form ("") reloads the remaining grid rows so
    ''' the counts are rebuilt.
    ''' </summary>
    Private Sub FinishJunkErase()
        CLClear()
        If TRANSFERKK = "ARBEIT" Then
            W8_Main_Info.pan__cleaner.StopEraserTimer()
            W8_Main_Info.pan__cleaner.EndOfCleaningJFiles()
        ElseIf TRANSFERKK = "" Then
            StergelaGoz = ""
            CopyJunkFomBKDGVtoProviz()
        End If
        BqTs = 0
        JunkFromMain.OptionalErraser = ""
        StartEverythingAfterSearch(Me, New EventArgs)
    End Sub
    ''' <summary>
    ''' Turns each remaining grid row back into a proviz line and runs ShowGarbJunk on it. Cells 1
    ''' to 4 are joined after a leading comma, so cells a, b, c, d give ",a,b,c,d" and split into an
    ''' empty field 0 followed by the four values. A cell with no value throws, which empties proviz
    ''' and skips ShowGarbJunk.
    ''' </summary>
    Public Sub CopyJunkFomBKDGVtoProviz()
        proviz.Clear()
        Try
            For z = 0 To BKKDgv.Rows.Count - 1
                Dim cs1 As String = BKKDgv.Rows(z).Cells(1).Value.ToString
                Dim cs2 As String = BKKDgv.Rows(z).Cells(2).Value.ToString
                Dim cs3 As String = BKKDgv.Rows(z).Cells(3).Value.ToString
                Dim cs4 As String = BKKDgv.Rows(z).Cells(4).Value.ToString
                proviz.Add("," & cs1 & "," & cs2 & "," & cs3 & "," & cs4)
            Next
            Thread.Sleep(100)
            ShowGarbJunk()
        Catch ex As Exception
            proviz.Clear()
        End Try
    End Sub
    Public Sub CLClear()
        If clnclipb = True Then
            Try
                My.Computer.Clipboard.Clear()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A FileSystemWatcher event, raised off the UI thread, so the recount is marshalled to the
    ''' form's thread.
    ''' </summary>
    Public Sub mRecycle_Changed(ByVal source As Object, ByVal e As FileSystemEventArgs)
        Try
            If InvokeRequired Then
                Invoke(New mRCB(AddressOf RecountRecycleBin), New Object() {})
            Else
                RecountRecycleBin()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both watcher sets are stopped first so that changes made while counting do not raise further
    ''' events. With ActivateRecyChecker empty the count is verified at once; otherwise it waits for
    ''' the settle timers.
    ''' </summary>
    Public Sub RecountRecycleBin()
        StartFixedWatchers(False)
        StartRecyWatchers(False)

        fswWorkingChecker = True
        CleanImageChange()
        If ActivateRecyChecker = "" Then VerifyBinCount()

    End Sub
    ''' <summary>
    ''' Compares the bin count with the value BinStartChekerTimer stored. If they match, the bin has
    ''' settled and is verified. If not, the cycle starts again. For example, stored 5 and now 7
    ''' restarts; 7 and 7 on the next pass verifies.
    ''' </summary>
    Private Sub BinCheckTimer_Tick(sender As Object, e As EventArgs) Handles BinCheckTimer.Tick
        BinStartChekerTimer.Stop()
        Application.DoEvents()
        Dim i As Long = RecycleBin.Items.Count
        If i = rbchecker Then
            VerifyBinCount()
        ElseIf i <> rbchecker Then
            RestartBinSettleCheck()
        End If
 
    End Sub

    ''' <summary>
    ''' Records the current bin count as the baseline, then starts the second timer that compares
    ''' against it.
    ''' </summary>
    Private Sub BinStartChekerTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BinStartChekerTimer.Tick
        Try
            rbchecker = RecycleBin.Items.Count
            BinCheckTimer.Start()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RestartBinSettleCheck()
        BinStartChekerTimer.Start()
        BinCheckTimer.Stop()
    End Sub
    ''' <summary>
    ''' Ends any settle cycle, recomputes the bin size and count, and restarts both watcher sets.
    ''' ActivateRecyChecker is cleared so the next change is verified at once.
    ''' </summary>
    Private Sub VerifyBinCount()
        BinStartChekerTimer.Stop()
        BinCheckTimer.Stop()
        RBSizeAndCount.Main()
        StartFixedWatchers(True)
        StartRecyWatchers(True)
        ActivateRecyChecker = ""
        CheckRecycle()
    End Sub
    ''' <summary>
    ''' Stores the bin's size in bytes both as a readable string and raw, and the item count used by
    ''' CheckRecycle and the progress totals.
    ''' </summary>
    Public Sub GetRecyCountCheck(ByVal s As Long, ByVal n As Long)

        RecySize = GetSizeReadable(s)
        GOZSZ = s
        GozCount = n
        ActivateRecyChecker = ""
    End Sub
    ''' <summary>
    ''' Sets the indicator text, and the text-change handler picks the image from it. An empty bin
    ''' gives "0", up to 200 items gives "Full", and more gives "Red": 150 items show "Full", 250
    ''' show "Red".
    ''' </summary>
    Public Sub CheckRecycle()
        Dim checker As Boolean = True
        rbchecker = 0

        Dim fp As Boolean = GettingRecycleCount()
        If fp = False Then
            RBin__TBX.Text = "0"
        ElseIf fp = checker Then
            RBin__TBX.Text = If(GozCount <= 200, "Full", "Red")
        End If
    End Sub

    ''' <summary>
    ''' The three texts set by CheckRecycle each select a bin image. Empty Recycle Bin is enabled
    ''' only when the bin is not empty. Any other text leaves the image and the menu item unchanged.
    ''' </summary>
    Public Sub RBin__TBXImage_TextChange(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Select Case RBin__TBX.Text
            Case "0"
                PictureBoxRBin.Image = My.Resources.bin_empty
                EmptyRecycleBinToolStripMenuItem.Enabled = False
            Case "Full"
                PictureBoxRBin.Image = My.Resources.bin_full
                EmptyRecycleBinToolStripMenuItem.Enabled = True
            Case "Red"
                PictureBoxRBin.Image = My.Resources.bin_red
                EmptyRecycleBinToolStripMenuItem.Enabled = True

        End Select
        PictureBoxRBin.Invalidate()
        rbchecker = 0
        
    End Sub
    ''' <summary>
    ''' The bin counts as non-empty when its first item has a non-blank name. An empty bin makes
    ''' Items(0) throw, which leaves the name blank and returns False.
    ''' </summary>
    Private Function GettingRecycleCount() As Boolean
        Dim did As String = ""
        Try
            did = RecycleBin.Items(0).Name
        Catch ex As Exception
        End Try
        Return Not String.IsNullOrWhiteSpace(did)
    End Function

    ''' <summary>
    ''' When fsw__created is set, the grid is refreshed only in state 0, and the current
    ''' ClassInvokerStoper value is shown in TXTBXsearch. More than 400 junk rows (401 or more) show
    ''' the warning image.
    ''' </summary>
    Public Sub CleanImageChange()

        If fsw__created = True Then
            If FSWOnCreatedOnDeletion.ClassInvokerStoper = 0 Then BKKDgv.Refresh()
            TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
        End If
        If mBKKDgvRowsCount > 400 Then
            PictureBoxExcesJunk.Image = My.Resources.PrevSleep
        Else
            PictureBoxExcesJunk.Image = Nothing
        End If

    End Sub
    Private Sub PictureBoxRBin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxRBin.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim Point1 As New Point(PictureBoxRBin.Location)
            Dim pt As Point ' Variable to hold the cursor's current position
            Dim aaa As Long = NativeMethods.GetCursorPos(pt) ' Store the result in a variable or whatever, so the compiler doesn't warn you

            ' The menu is placed 140 pixels left of the screen cursor position returned by
            ' GetCursorPos, not at the picture box.
            ContextMenuStripRBin.Show(pt.X - 140, pt.Y)
            pt = Nothing
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                ' Opens a new Explorer window on the shell folder named by the class identifier.
                ' Failures to start Explorer are ignored.
                Process.Start("explorer.exe", "/n, ::{645FF040-5081-101B-9F08-00AA002F954E}").Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub EmptyRecycleBinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmptyRecycleBinToolStripMenuItem.Click
        Try
            ' The bin is emptied on a background thread so the UI does not block. RecountRecycleBin runs
            ' at once, not after that thread ends, so its count may be taken before emptying
            ' finishes.
            CreateEmptyBinThread()
            RecountRecycleBin()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CreateEmptyBinThread()
        Dim emptybin As New Threading.Thread(AddressOf DoEmptyRBin)
        emptybin.IsBackground = True
        emptybin.Start()
    End Sub
    Private Sub DoEmptyRBin()
        ' As in JunkForeverW, a failed call is ignored; unhandled on this thread it would end the
        ' program.
        Try
            Dim ah As UInteger = NativeMethods.SHEmptyRecycleBin(IntPtr.Zero, Nothing, NativeMethods.RecycleFlags.SHRB_NOCONFIRMATION)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resets both update counters and restarts the timer. The handler is removed before it is
    ''' added, so repeated calls never attach it twice.
    ''' </summary>
    Private Sub StartWUTimer()
        RemoveHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
        timUpdRun = 0
        winUpdatesChecker = 0
        AddHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
        TimerCheckForWindowsUpdates.Start()
    End Sub

End Class
End Namespace
