' Keeps the desktop sidebar window on screen, finishes recycle-bin cleanups, saves settings when
' the form closes, and runs a scheduled sleep-and-wake sequence. After a cleanup, JunkForeverW
' passes to FinishJunkErase, which either restarts the Searcher watchers or rebuilds the proviz
' list from BKKDgv and shows it. mypos picks a desktop width and MyDesktopPosition clamps the form
' to it, and mypos is called from both Form1_Move and Form1_Resize. For wake-up, TryToSleep arms a
' waitable timer on WakeUpbgWorker, and WakeMeUpTimer then suspends the machine. When the timer
' fires, Woken leads through WokenAccomplished to DoWKKP, which plays the chosen sound, runs the
' chosen program and opens the chosen link.
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.ServiceProcess
Imports System.Security.Principal
Imports System.Threading

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the bin without a prompt only when clnforevtorec is empty; the "OKGO" branch does
    ''' nothing. Any failure of SHEmptyRecycleBin is swallowed.
    ''' </summary>
    Private Sub JunkForeverW() 'remove recycle bin

        If clnforevtorec.Text = "" Then
            Try
                Dim result As UInteger = SHEmptyRecycleBin(IntPtr.Zero, Nothing, RecycleFlags.SHRB_NOCONFIRMATION)
            Catch ex As Exception
            End Try
        ElseIf clnforevtorec.Text = "OKGO" Then

        End If

        ' The recount, the progress adjustment and the finishing step run whichever branch was
        ' taken, and also when emptying threw.
        RecountRecycleBin()
        ' Lowers the shared Searcher progress value by the erased count, e.g. PrimPGB 120 with
        ' GozCount 20 leaves 100.
        Searcher.PrimPGB = Searcher.PrimPGB - GozCount
        FinishJunkErase()

    End Sub

    ''' <summary>
    ''' Clears the free list and, if enabled, the clipboard, then branches on TRANSFERKK: "ARBEIT"
    ''' restarts the Searcher side and an empty text rebuilds proviz for display. Any other text
    ''' runs neither branch, but BqTs is still reset to 0.
    ''' </summary>
    Private Sub FinishJunkErase()


        JFileErraser.AFreeList.Clear()
        CLClear()

        If TRANSFERKK.Text = "ARBEIT" Then
            Searcher.StopEraserTimer()
            ' Lets pending window messages run after the eraser timer stops and before the recycle
            ' watchers restart and the reanalysis begins.
            Application.DoEvents()
            StartRecyWatchers()
            Searcher.ReanalyzeAfterClean()
        ElseIf TRANSFERKK.Text = "" Then
            StergelaGoz.Text = ""
            CopyJunkFomBKDGVtoProviz()

        End If


        BqTs = 0

        Application.DoEvents()

        ' Forces a full collection once the lists built during the erase have been cleared.
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Rebuilds proviz with one comma-led entry per BKKDgv row from cells 1 to 4; e.g. cells
    ''' "File", "a.tmp", "12", "C" give ",File,a.tmp,12,C". Cell 0 is never read.
    ''' </summary>
    Public Sub CopyJunkFomBKDGVtoProviz()

        proviz.Clear()

        Try

            Dim coun2 As Integer

            ' With zero rows the loop is skipped and ShowGarbJunk still runs on an empty proviz.
            For coun2 = 0 To BKKDgv.Rows().Count - 1


                ' A cell whose Value is Nothing throws here; the Catch then empties proviz and
                ' ShowGarbJunk is skipped.
                Dim tipp As String = BKKDgv.Rows(coun2).Cells(1).Value.ToString

                Dim nnsh As String = BKKDgv.Rows(coun2).Cells(2).Value.ToString
                Dim srz As String = BKKDgv.Rows(coun2).Cells(3).Value.ToString
                Dim did As String = BKKDgv.Rows(coun2).Cells(4).Value.ToString
                proviz.Add("," & tipp & "," & nnsh & "," & srz & "," & did)
                '<-------------------------------ajutator blocat, starter inceput+tip->


            Next coun2
            ' Blocks the UI thread for 100 ms before the list is shown.
            System.Threading.Thread.Sleep(100)
            ShowGarbJunk() 'showing in grid -> [PGB(junk eraser)]

        Catch ex As Exception
            proviz.Clear()
        End Try


    End Sub 'copy list with content to proviz -> [proviz is: prohibited from being deleted during quick watcher copying]

    ''' <summary>
    ''' Clears the clipboard only when clnclipb reads "OKGO"; a failure, such as the clipboard being
    ''' held by another process, is ignored.
    ''' </summary>
    Public Sub CLClear()
        If clnclipb.Text = "OKGO" Then
            Try
                My.Computer.Clipboard.Clear()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub TimerTotLaGoz_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTotLaGoz.Tick

    End Sub

    ''' <summary>
    ''' The caption doubles as the toggle state: "Top" pins this form and a visible Settings form on
    ''' top, and "Back" unpins both and sends them behind. Any other caption does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Button1.Text = "Top" Then
            Me.TopMost = True
            If Settings.Visible = True Then Settings.TopMost = True
            Button1.Text = "Back"

        ElseIf Button1.Text = "Back" Then
            Me.TopMost = False
            Me.SendToBack()
            If Settings.Visible = True Then
                Settings.TopMost = False
                Settings.SendToBack()
            End If
            Button1.Text = "Top"

        End If

    End Sub

    Private Sub Label56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label56.Click, Label37.Click, Label44.Click

        SettingsSetShowHide()

    End Sub

    ''' <summary>
    ''' The tooltip describes what the next click will do, chosen from the current caption.
    ''' </summary>
    Private Sub Button1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseEnter

        Activate()

        If Button1.Text = "Top" Then

            ToolTip1.SetToolTip(Button1, "Always" & vbNewLine & "OnTop")

        ElseIf Button1.Text = "Back" Then
            ToolTip1.SetToolTip(Button1, "Desktop" & vbNewLine & "  Level")

        End If

    End Sub

    Private Sub Label55_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label55.MouseEnter

        Activate()
        ToolTip1.SetToolTip(Label55, "Close")

    End Sub

    ''' <summary>
    ''' One screen uses the stored screenWidth, and several screens use the summed widths from
    ''' MultipleMonitors.
    ''' </summary>
    Private Sub mypos()

        Dim screens As Screen() = Screen.AllScreens
        Dim scr As Screen = Nothing
        Dim nr As Integer = screens.Length

        If nr = 1 Then
            MyDesktopPosition(screenWidth)
        Else
            MultipleMonitors()
        End If


    End Sub

    ''' <summary>
    ''' Starts from the primary width and adds each non-primary width, e.g. 1920 + 1280 = 3200, so
    ''' MyDesktopPosition gets 3200 and limits x to 3040. Any exception leaves the form where it is.
    ''' </summary>
    Public Sub MultipleMonitors()

        Try

            Dim screens As Screen() = Screen.AllScreens
            Dim scr As Screen = Nothing
            Dim sumHeight As Integer = 0
            Dim sumWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            sumHeight = Screen.PrimaryScreen.Bounds.Height


            For Each scrn As Screen In screens

                If scrn.Primary = False Then

                    Dim sngBndWid As Integer
                    Dim sngBndheig As Integer
                    scr = scrn
                    sngBndWid = scr.Bounds.Width
                    sngBndheig = scr.Bounds.Height
                    sumWidth += sngBndWid
                    sumHeight += sngBndheig

                End If
            Next scrn

            MyDesktopPosition(sumWidth)

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Clamps x to the range monitorLimit to xb-160 and y to the range monitorLimit to whatLeftUp.
    ''' Each test uses x and y as read before any move, and each assignment keeps the other
    ''' coordinate from that reading, so when several tests match, the last one sets the final
    ''' Location.
    ''' </summary>
    Private Sub MyDesktopPosition(ByVal xb As Integer)

        '(w8 sdbr max x (width) - sidebar width )
        Dim offsetWidth As Integer = xb - 160

        Dim y As Integer
        Dim x As Integer
        Dim pt As Point = Me.Bounds.Location
        x = pt.X
        y = pt.Y

        If x < monitorLimit Then Me.Location = New Point(monitorLimit, y)

        If x > offsetWidth Then Me.Location = New Point(offsetWidth, y)

        If y < monitorLimit Then Me.Location = New Point(x, monitorLimit)

        If y > whatLeftUp Then Me.Location = New Point(x, whatLeftUp)

        ' Settings is moved only when it is visible, so it follows the form after each clamp.
        If Settings.Visible = True Then

            Settings.SetMyLocation()

        End If

    End Sub 'Gets the Windows 8 sidebar current position on desktop and tries 
    'to prevent it from going outside the visible desktop range,

    Public Function GetMyDPos(ByVal xb As Integer) As Point

        ' Works out a clamped point without moving the form: x is limited to 5 through xb-160 and
        ' y to 5 through screenHeight-(Height+40), then y+1 is returned. E.g. screenHeight 1080
        ' and Height 600 cap y at 440 and return 441. On an exception the return value is never
        ' assigned, so the result is (0,0).
        Try

            Dim offsetWidth As Integer = xb - 160

            Dim y As Integer
            Dim x As Integer
            Dim pt As Point = Me.Bounds.Location
            x = pt.X
            If x < 5 Then x = 5
            If x > offsetWidth Then x = offsetWidth

            Dim mheight As Integer = Me.Height
            If pt.Y < 5 Then pt.Y = 5
            If pt.Y > (screenHeight - (mheight + 40)) Then pt.Y = (screenHeight - (mheight + 40)) 'screenHeight = full screen height
            y = pt.Y
            GetMyDPos = New Point(x, y + 1)

        Catch ex As Exception

        End Try

    End Function

    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs)

        mypos()

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        mypos()

    End Sub

    ''' <summary>
    ''' True only when the current Windows identity is in the built-in Administrators role.
    ''' </summary>
    Private Shared Function IsAdministrator() As Boolean
        Dim wi As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim wp As WindowsPrincipal = New WindowsPrincipal(wi)
        Return wp.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' Runs only while Settings is visible and the setth file exists. CheckBox6 wins over
    ''' CheckBox7, and "Start=0" is written only when both are unchecked and the process is an
    ''' administrator, so otherwise the file is left as it was. The refresh file is written only
    ''' inside that same check.
    ''' </summary>
    Private Sub CHECKSTARTUP()

        If Settings.Visible = True Then

            Try
                If File.Exists(setth) = True Then

                    'create start-up file

                    If Settings.CheckBox6.CheckState = CheckState.Checked Then

                        ' Opens with append False, so the file keeps exactly one line.
                        Dim sw As New StreamWriter(setth, False)
                        sw.WriteLine("Start=1")
                        sw.Flush()
                        sw.Close()

                    ElseIf Settings.CheckBox7.CheckState = CheckState.Checked Then

                        Dim sv As New StreamWriter(setth, False)
                        sv.WriteLine("Start=2")
                        sv.Flush()
                        sv.Close()

                    ElseIf Settings.CheckBox6.CheckState = CheckState.Unchecked And Settings.CheckBox7.CheckState = CheckState.Unchecked Then

                        If IsAdministrator() = True Then

                            Dim sv As New StreamWriter(setth, False)
                            sv.WriteLine("Start=0")
                            sv.Flush()
                            sv.Close()

                        End If

                    End If

                    'refresh start-up file

                    If File.Exists(rfrsh) = True Then

                        ' An Indeterminate CheckBox8 writes nothing. If ComboBox2 has no
                        ' selection, ToString throws, the Catch ends the method and the file keeps
                        ' its old content.
                        If Settings.CheckBox8.CheckState = CheckState.Checked Then

                            Dim refreshValue As String = Settings.ComboBox2.SelectedItem.ToString
                            Dim rr As New StreamWriter(rfrsh, False)
                            ' E.g. a selected item "30" gives the line "Refresh=30".
                            rr.WriteLine("Refresh=" & refreshValue)
                            rr.Flush()
                            rr.Close()

                        ElseIf Settings.CheckBox8.CheckState = CheckState.Unchecked Then

                            Dim rv As New StreamWriter(rfrsh, False)
                            rv.WriteLine("Refresh=0")
                            rv.Flush()
                            rv.Close()

                        End If

                    End If


                End If

            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Sends a shell change notification and then repaints the form; each step has its own Try, so
    ''' a failure in the first still allows the repaint.
    ''' </summary>
    Public Sub RestartW8Sidebar()

        Try

            SHChangeNotify(&H8000000, &H1000, IntPtr.Zero, IntPtr.Zero)

        Catch ex As Exception
        End Try
        Try
            Refresh()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Timer35_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer35.Tick

        RestartW8Sidebar()

    End Sub

    ''' <summary>
    ''' Overwrites sidebarpos with one "x,y" line, e.g. "1700,40". There is no Try here, so I/O
    ''' errors reach the caller.
    ''' </summary>
    Private Sub WriteLocation()

        Dim sw As New StreamWriter(sidebarpos, False)
        Dim loc As Point = Me.Location
        Dim xbRead As String = loc.X.ToString & "," & loc.Y.ToString
        sw.WriteLine(xbRead)
        sw.Flush()
        sw.Close()

    End Sub

    Private Sub Label79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label79.Click

        MinimizeW8SidebarToTray()

    End Sub

    ''' <summary>
    ''' Toggles between hidden-minimized and shown-normal and tells FWIN of each change; a Maximized
    ''' form matches neither branch.
    ''' </summary>
    Public Sub MinimizeW8SidebarToTray()

        If Me.WindowState = FormWindowState.Normal Then

            If Settings.Visible = True Then SettingsSetShowHide()
            Me.ShowIcon = False
            Visible = False
            ' The location is saved while the form is still Normal, because a minimized window
            ' reports an off-screen position.
            WriteLocation()

            WindowState = FormWindowState.Minimized
            FWIN.MinimizeChange()

        ElseIf Me.WindowState = FormWindowState.Minimized Then

            WindowState = FormWindowState.Normal
            Me.ShowIcon = False
            SidebarLocation()
            Visible = True
            FWIN.MaximizeChange()

        End If

    End Sub



    ''' <summary>
    ''' Scans every process and kills those named "W8 Sidebar". A failed Kill is ignored for that
    ''' process only, and any other failure ends the scan silently.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            Dim p As Process
            For Each p In Process.GetProcesses
                If p.ProcessName = "W8 Sidebar" Then
                    p.Dispose()
                    Try
                        p.Kill()
                    Catch ex As Exception
                    End Try

                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Kills each WmiPrvSE process; Kill and Dispose are guarded separately, so one failure does
    ''' not stop the scan.
    ''' </summary>
    Public Sub TryKillWMIProvider()
        Try
            Dim p As Process
            For Each p In Process.GetProcesses
                If p.ProcessName = "WmiPrvSE" Then
                    Try
                        p.Kill()
                    Catch ex As Exception
                    End Try
                    Try
                        p.Dispose()
                    Catch ex As Exception
                    End Try

                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Order: close the start menu, end the two watcher threads, save garbage and location, save
    ''' start-up settings, stop background work, close FWIN. WriteLocation is unguarded, so an I/O
    ''' error there skips every later step.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        TryFRMOrbClose.TryClosingStartMenu()

        'start recently closed
        FSWOnCreatedOnDeletion.bkdgvCreateThread.Main(1)
        'start average closed 
        FSWOnCreatedOnDeletion.ThreadRemoval.Main(1)

        WriteGarbage()

        WriteLocation()

        ' Does nothing unless Settings is visible when the form closes.
        CHECKSTARTUP()

        Try
            ' If rtt was never created, the NullReferenceException is caught here.
            If rtt.IsAlive = True Then rtt.Abort()
        Catch ex As Exception
        End Try

        Timer28.Stop()

        FWIN.ShowIcon = False
        FWIN.Close()
        Me.ShowIcon = False
        TCloseNetProc.TCNetMain()

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Walks the controls in tab order and adds FCtrl_MouseEn to each; calling this again adds a
    ''' second handler to every control.
    ''' </summary>
    Private Sub FAddMouseENHandle()

        Dim ctrl As Control = Me.GetNextControl(Me, True)
        Do While ctrl IsNot Nothing
            AddHandler ctrl.MouseEnter, AddressOf FCtrl_MouseEn
            ctrl = Me.GetNextControl(ctrl, True)
        Loop

    End Sub 'add handler for mouse over


    ''' <summary>
    ''' Reacts only when another form is active: it activates this form and sends a zero-distance
    ''' relative mouse move.
    ''' </summary>
    Private Sub FCtrl_MouseEn(ByVal sender As Object, ByVal e As EventArgs)

        Dim ctrl As Control = DirectCast(sender, Control)

        If Form.ActiveForm IsNot Me Then
            Activate()
            Activate()

            MoveM(0, 0)

        End If

    End Sub 'handle mouse over!


    ''' <summary>
    ''' Sends two mouse_event calls at x,y in order, first &amp;H2 then &amp;H4.
    ''' </summary>
    Public Shared Sub LeftClick(ByVal x As Integer, ByVal y As Integer)

        mouse_event(&H2, x, y, 0, 0)
        mouse_event(&H4, x, y, 0, 0)

    End Sub

    Public Shared Sub MoveM(ByVal xDelta As Integer, ByVal yDelta As Integer)

        mouse_event(&H1, xDelta, yDelta, 0, 0)

    End Sub

    ''' <summary>
    ''' Brings forward every process window whose main title equals this form's text, not only the
    ''' first one found.
    ''' </summary>
    Private Sub SetForeGrndWin()

        Dim firstHandle As Integer
        firstHandle = 0
        For Each p As Process In Process.GetProcesses
            If p.MainWindowTitle = Me.Text Then
                firstHandle = p.MainWindowHandle.ToInt32
                SetForegroundWindow(firstHandle)

            End If
        Next
        firstHandle = 0

    End Sub

    Sub CleanShowConfirm()

        Confirmation.Button1.Text = "This is a search result !"
        Confirmation.Button2.Text = "Confirm Deletion ?"
        Confirmation.ShowDialog()

    End Sub

    ''' <summary>
    ''' Routes MouseEnter, MouseMove and MouseHover on every control except SmoothProgressBar
    ''' controls and Button1 to Ctrl_MouseEnter, which selects and focuses the control.
    ''' </summary>
    Private Sub AddMouseEnterHandlers()
        Dim ctrl As Control = GetNextControl(Me, True)
        Do While ctrl IsNot Nothing
            If Not TypeOf ctrl Is SmoothProgressBar And Not ctrl.Name = "Button1" Then
                AddHandler ctrl.MouseEnter, AddressOf Ctrl_MouseEnter
                AddHandler ctrl.MouseMove, AddressOf Ctrl_MouseEnter
                AddHandler ctrl.MouseHover, AddressOf Ctrl_MouseEnter
            End If
            ctrl = GetNextControl(ctrl, True)
        Loop
    End Sub

    Private Sub Ctrl_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As Control = DirectCast(sender, Control)
        ctrl.Select()
        ctrl.Focus()
    End Sub



    Private Sub Label55_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label55.MouseDown

        FWIN.ShowIcon = False
        Me.ShowIcon = False

    End Sub

    ''' <summary>
    ''' The two methods swap one modal dialog for the other; ShowDialog blocks the caller until the
    ''' new dialog closes.
    ''' </summary>
    Public Sub CloseConfShowWakeUp()

        Confirmation.Visible = False
        Confirmation.Close()
        WakeUp.ShowDialog()

    End Sub

    Sub CloseWakeUpShowConfirm()

        WakeUp.Visible = False
        WakeUp.Close()
        Confirmation.ShowDialog()

    End Sub

    Public Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        ' Rebuilds the time from short date and long time strings in the current culture, so the
        ' round trip drops the sub-second part.
        TMTWKUP = Convert.ToDateTime(DateTimePicker1.Value.ToShortDateString & " " & DateTimePicker1.Value.ToLongTimeString)

    End Sub

    ''' <summary>
    ''' Arms the wake-up only when both pickers hold exactly the same value. The worker handlers are
    ''' added on each call that passes the check, so a repeat call adds another copy of each.
    ''' </summary>
    Public Sub TryToSleep()

        If DateTimePicker1.Value = WakeUp.DTPkr1.Value Then

            TMTWKUP = DateTimePicker1.Value

            AddHandler WakeUpbgWorker.DoWork, AddressOf WakeUpbgWorker_DoWork
            AddHandler WakeUpbgWorker.RunWorkerCompleted, AddressOf WakeUpbgWorker_RunWorkerCompleted
            SetWakeUpTime(TMTWKUP)

            WakeUp.Button6.Visible = False
            WakeUp.Label16.Visible = True

            ' After 3 s the tick closes the dialogs and tries to suspend.
            WakeMeUpTimer.Interval = 3000 '3 sec. 
            WakeMeUpTimer.Start()
        End If

    End Sub

    Private Sub WakeMeUpTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WakeMeUpTimer.Tick

        WakeUp.Visible = False
        WakeUp.Close()
        Confirmation.Close()

        DoSleepWake(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' Suspends only while the worker is busy, which means the timer is armed; otherwise
    ''' WakeMeUpTimer keeps ticking and tries again every 3 s. The last two False arguments neither
    ''' force the suspend nor disable wake events, so the armed timer can wake the machine.
    ''' </summary>
    Private Sub DoSleepWake(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If WakeUpbgWorker.IsBusy = True Then

            WakeMeUpTimer.Stop()
            Application.SetSuspendState(PowerState.Suspend, False, False)

        End If

    End Sub

    ''' <summary>
    ''' Woken is raised from RunWorkerCompleted once the waitable timer has fired; the actions are
    ''' then delayed by WokenAccomplished.
    ''' </summary>
    Private Sub WakeUP_Woken(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Woken

        WakeUp.Label17.Text = DateTimePicker1.Value.ToString
        StartAfterWake()

    End Sub

    Sub StartAfterWake()

        ' timinterv must convert to 1 or more; Timer.Interval rejects anything below 1.
        WokenAccomplished.Interval = CInt(timinterv)
        WokenAccomplished.Start()

    End Sub

    Private Sub WokenAccomplished_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WokenAccomplished.Tick

        WKKP()

    End Sub

    Private Sub WKKP()

        ' The worker is disposed before the drive check and the wake actions.
        WakeUpbgWorker.Dispose()

        DriveIdentification()  'drives watch-pause

        DoWKKP()

    End Sub

    Private Sub DoWKKP()

        ' Stopping the timer first makes the actions run once for each wake.
        WokenAccomplished.Stop()

        ' Each action runs only when its string is non-empty, and each has its own Try. The sound
        ' loops until it is stopped, with Confirmation shown as a non-modal prompt.
        If SoundToBePlayed <> "" Then
            Try
                My.Computer.Audio.Play(SoundToBePlayed, AudioPlayMode.BackgroundLoop)
                Confirmation.Button2.Text = "Stop Playing Sound ?"
                Confirmation.Show()
            Catch ex As Exception
            End Try
        End If

        If ProgrToRun <> "" Then
            Try
                System.Diagnostics.Process.Start(ProgrToRun).Dispose()
            Catch ex As Exception
            End Try
        End If

        If LinkToOpen <> "" Then
            Try
                System.Diagnostics.Process.Start(LinkToOpen).Dispose()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clearing all three makes a later DoWKKP do nothing.
    ''' </summary>
    Private Sub FinishWKKP()

        LinkToOpen = ""
        ProgrToRun = ""
        SoundToBePlayed = ""

    End Sub

    Public Event Woken As EventHandler

    Public Sub SetWakeUpTime(ByVal time As DateTime)
        If Not WakeUpbgWorker.IsBusy Then
            ' ToFileTime gives an absolute UTC FILETIME, so the positive due time passed to
            ' SetWaitableTimer means a point in time, not a delay. A busy worker ignores the new
            ' time.
            WakeUpbgWorker.RunWorkerAsync(time.ToFileTime())
        End If
    End Sub

    Private Sub WakeUpbgWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        RaiseEvent Woken(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread: it creates a manual-reset timer named after the assembly plus
    ''' "Timer", arms it once with period 0 and resume True so it can wake a suspended system, and
    ''' blocks on it.
    ''' </summary>
    Private Sub WakeUpbgWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim time As Long = CType(e.Argument, Long)
        Using handle As Microsoft.Win32.SafeHandles.SafeWaitHandle = CreateWaitableTimer(IntPtr.Zero, True, Me.GetType().Assembly.GetName().Name.ToString() + "Timer")
            If SetWaitableTimer(handle, time, 0, IntPtr.Zero, IntPtr.Zero, True) Then
                Using Waiter As New EventWaitHandle(False, EventResetMode.AutoReset)
                    Waiter.SafeWaitHandle = handle
                    Waiter.WaitOne()
                End Using
            Else
                ' The Win32Exception ends up in the completed event's Error, and
                ' RunWorkerCompleted raises Woken without checking it.
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Each hover handler activates the form before setting its tooltip.
    ''' </summary>
    Private Sub PictureBox28_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox28, "Searcher")

    End Sub

    Private Sub PictureBox13_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox13, "Settings")

    End Sub

    Private Sub PictureBox12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox12, "Refresh")

    End Sub

    Private Sub PictureBox19_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox19, "Shutdown")

    End Sub

    Private Sub PictureBox20_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox20, "Restart")

    End Sub

    Private Sub PictureBox11_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox11, "Log Off")

    End Sub

    Private Sub PictureBox21_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseEnter

        Activate()
        ToolTip1.SetToolTip(PictureBox21, "Sleep")

    End Sub

    Private Sub Label37_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label37.MouseEnter

        Activate()
        ToolTip1.SetToolTip(Label37, "Click to open" & vbNewLine & "    Settings ")

    End Sub

    Private Sub Label44_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.MouseEnter

        Activate()
        ToolTip1.SetToolTip(Label44, "Click to open" & vbNewLine & "    Settings ")

    End Sub

    Private Sub Label51_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label51.MouseEnter

        Activate()
        ToolTip1.SetToolTip(Label51, "Click to open" & vbNewLine & "   Reminder ")

    End Sub

    Private Sub Label74_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label74.MouseEnter

        Activate()
        ToolTip1.SetToolTip(Label74, "Show next" & vbNewLine & "     Task")

    End Sub

    Private Sub RunW8RegistryCleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunW8RegistryCleanerToolStripMenuItem.Click

        Searcher.checkerwho = 1

        Searcher.RegDelFromMainForm()

    End Sub

    Private Sub Timer36_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer36.Tick

        CheckForRegBackUpFiles()

    End Sub

    ''' <summary>
    ''' Deletes backup files created more than three days ago, e.g. a 4-day-old file goes and a
    ''' 2-day-old one stays. A missing folder or a failed delete ends the loop, and the timer is
    ''' stopped either way, so this runs once per timer start.
    ''' </summary>
    Private Sub CheckForRegBackUpFiles()

        Dim W8SDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Registry BackUp\"

        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(W8SDir)
                Dim fc As New FileInfo(foundFile)
                If fc.CreationTime < Now.AddDays(-3) Then
                    My.Computer.FileSystem.DeleteFile(foundFile)
                End If
            Next
        Catch ex As Exception

        End Try
        Timer36.Stop()

    End Sub

    ''' <summary>
    ''' Each call starts a new background thread, which will not keep the process alive, and
    ''' replaces the ChkVersion reference.
    ''' </summary>
    Public Sub CheckVersion()

        ChkVersion = New Threading.Thread(AddressOf StartCheckVersion)
        ChkVersion.IsBackground = True
        ChkVersion.Priority = Threading.ThreadPriority.Highest
        ChkVersion.Start()

    End Sub

End Class
End Namespace
