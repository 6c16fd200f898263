' Runs the form's timed and manual power actions (shutdown, restart, hibernate, sleep, log off),
' keeps the Settings panel in step with small text files, and rebuilds the scheduler view. Timer13
' calls T13TK to write the time left before FutureDate into Label46, and Label46's TextChanged
' handlers show the 30-second warning and fire the action named by Label45. CancelingShutDownEvent
' then hands over to Timer27, which waits until FutureDate has passed and starts the background
' threads that marshal back to the UI thread to rebuild timers and tasks. Shared state is
' FutureDate, Label46's colour used as an arm flag, and "--:--:--" in Label47 meaning no schedule.
Imports System.IO
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Timers
Imports System.Threading
Imports System.Security.AccessControl

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub OpenNetCon()

        ' Reads only the first line of the adapter file, and there is no Try here, so a missing or
        ' locked file raises to the caller.
        Dim Readnetadap1 As New StreamReader(networkadap)
        nettadapt = Readnetadap1.ReadLine
        Readnetadap1.DiscardBufferedData()
        Readnetadap1.Close()

        Net_Status.Label6.Text = nettadapt
        Net_Status.Label7.Text = nettadapt

        Net_Status.Label2.Text = My.Computer.Name & "  Computer  report :"

        Net_Status.Show()

    End Sub

    ''' <summary>
    ''' Me.Activate brings the form to the front so the tooltip can appear over it.
    ''' </summary>
    Private Sub Label78_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label78.MouseEnter

        Me.Activate()

        ToolTip1.SetToolTip(Label78, "  Check Network" & Chr(13) & Chr(10) & "Connection Status")

    End Sub

    Public Sub RestoreTimers()
        CreateRestoreAllTimersThread()
    End Sub

    ''' <summary>
    ''' Starts two background threads together: one restores the shutdown timers and the other
    ''' re-reads the enabled tasks. Their relative order is not fixed, but each one sleeps and then
    ''' runs its work on the UI thread through Invoke. IsBackground keeps them from holding the
    ''' process open at exit.
    ''' </summary>
    Public Sub CreateRestoreAllTimersThread()

        Dim RestoreAllTimersThread As Thread
        Dim listrestimers As New List(Of Thread)


        RestoreAllTimersThread = New Thread(AddressOf Me.StartResTimersBack)
        RestoreAllTimersThread.IsBackground = True
        listrestimers.Add(RestoreAllTimersThread)


        RestoreAllTimersThread = New Thread(AddressOf Me.StartInvokeChkEnabledTask)
        RestoreAllTimersThread.IsBackground = True
        listrestimers.Add(RestoreAllTimersThread)


        Dim itrd As Thread
        For Each itrd In listrestimers
            itrd.Start()
        Next


    End Sub

    Private Sub StartInvokeChkEnabledTask()

        ' As W8_Sidebar's PanelScheduler does, the tasks are read after a short delay: while the
        ' form is still being created, InvokeRequired may report False (so under Mono) and the work
        ' would run on this worker thread, filling another thread's Scheduler.
        Thread.Sleep(2500)

        Try

            ' Invoke blocks this worker until CheckEnabledTask has finished on the UI thread,
            ' which owns the Scheduler grid and the form timers.
            If Me.InvokeRequired Then

                Me.Invoke(New CheckEnTsk(AddressOf Me.CheckEnabledTask))

                Exit Sub
            End If

            Me.CheckEnabledTask()

        Catch ex As Exception


        End Try


    End Sub

    Public Sub StartResTimersBack()

        ' Waits as StartInvokeChkEnabledTask does, so that InvokeRequired reports True.
        Thread.Sleep(2500)

        Try

            If Me.InvokeRequired Then

                Me.Invoke(New StBkR(AddressOf Me.bktHRDsM))

                Exit Sub
            End If

            Me.bktHRDsM()

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, reached through Invoke from StartResTimersBack.
    ''' </summary>
    Public Sub bktHRDsM()

        SetBackShutDownTimers.Main()

    End Sub

    Public Sub T13TK()

        Try

            ' Hours are shown in total, so whole days add to the hours and 1 day 2 h 5 min
            ' displays as "26:05:00". After FutureDate passes, the components
            ' go negative.
            Dim ObjTimeSpan As TimeSpan = FutureDate - Now()
            ' Math.Truncate is applied before CInt so that 25.9 hours shows as 25 and is not
            ' rounded up to 26.
            Dim showhours As String = formnum(CInt(Math.Truncate(ObjTimeSpan.TotalHours)))
            Dim showminutes As String = formnum(ObjTimeSpan.Minutes)
            Dim showseconds As String = formnum(ObjTimeSpan.Seconds)

            Dim bigshow As String = showhours & ":" & showminutes & ":" & showseconds
            Label46.Text = bigshow


            ' Below 31 seconds the Cancel/Run label is disabled, so the countdown cannot be
            ' stopped once the 30-second warning is due; 30.7 seconds left disables it, 31.2
            ' leaves it enabled.
            If ObjTimeSpan.TotalSeconds < 31 Then

                Label57.Enabled = False

            Else

                Label57.Enabled = True

            End If

            showhours = ""
            showminutes = ""
            showseconds = ""
            bigshow = ""

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Disarms the scheduled action by switching Label46 away from DarkTurquoise, so later text
    ''' changes take the SlateGray branch of Label46_TextChanged. It then polls once a second
    ''' through Timer27 until the schedule time has passed.
    ''' </summary>
    Public Sub CancelingShutDownEvent()

        If Label46.ForeColor = Color.DarkTurquoise Then
            Label46.ForeColor = Color.SlateGray
        End If

        Timer27.Interval = 1000
        Timer27.Start()

    End Sub

    Private Sub Timer13_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer13.Tick

        ' The countdown is refreshed only while Label47 holds a scheduled time, not the "--:--:--"
        ' placeholder.
        If Label47.Text <> "--:--:--" Then

            T13TK()

        End If

        ' Copies the countdown into the warning window each tick while that window is shown.
        If ShutdownMessage.Visible Then
            ShutdownMessage.Label2.Text = Label46.Text
        End If

    End Sub

    Private Sub Timer27_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer27.Tick

        ExecutingTimer27Change()

    End Sub

    ''' <summary>
    ''' Waits until a full second past FutureDate before rebuilding. With FutureDate at 22:00:00, a
    ''' tick at 22:00:00.4 keeps waiting and a tick at 22:00:01.2 stops both timers and restarts the
    ''' restore threads for the next schedule.
    ''' </summary>
    Public Sub ExecutingTimer27Change()

        Label46.ForeColor = Color.SlateGray

        If Now() >= FutureDate.AddSeconds(1) Then

            Timer27.Stop()
            Timer13.Stop()
            CreateRestoreAllTimersThread()

        End If

    End Sub

    ''' <summary>
    ''' Wired to both labels, so the warning window opens when the countdown text reads exactly
    ''' "00:00:30".
    ''' </summary>
    Private Sub AutoShutdown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label46.TextChanged, Label45.TextChanged

        If Label46.Text = "00:00:30" Then


            ShutdownMessage.Show()


        End If

    End Sub

    ''' <summary>
    ''' Label46's colour serves as the state. DarkTurquoise means the action is still pending, and
    ''' SlateGray means it has already fired or been cancelled.
    ''' </summary>
    Public Sub Label46_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label46.TextChanged

        If Label46.ForeColor = Color.DarkTurquoise Then

            ' Compares the time left rather than the formatted text, so a late tick that skips
            ' "00:00:01" still runs the action once under 2 seconds remain, but not a tick more
            ' than 30 seconds late, as after sleep. The DarkTurquoise color arms it;
            ' CancelingShutDownEvent switches to SlateGray to disarm it, so the action runs once
            ' for this schedule.
            Dim secsLeft As Double = (FutureDate - Now()).TotalSeconds
            ' As an example, 1.6 seconds left (text "00:00:01") runs the action, while -45 seconds
            ' after a late wake does not.
            If secsLeft < 2 AndAlso secsLeft > -30 Then 'we are just at our scheduled time

                ' Disarms first, so any further TextChanged event in this same window cannot start
                ' the action a second time.
                CancelingShutDownEvent()

                ' The exact wording of Label45 chooses the action. Text that matches none of the
                ' four leaves the schedule disarmed and nothing runs.
                If Label45.Text = "Computer shutdown in :" Then

                    ShutdownComputer()

                ElseIf Label45.Text = "Computer restart in :" Then

                    RestartComputer()


                ElseIf Label45.Text = "Computer hibernate in :" Then

                    HibernateComputer()

                ElseIf Label45.Text = "Computer sleep in :" Then

                    SleepComputer()


                End If


            End If

        ElseIf Label46.ForeColor = Color.SlateGray Then


            ' Once disarmed, the countdown is stopped when its text reaches zero.
            If Label46.Text = "00:00:00" Then

                Timer13.Stop() 'cancel MAIN TIMER COUNTS DOWN THE SECONDS IF IS STARTED TO TIMERS COUNT

            End If

        End If

    End Sub

    ''' <summary>
    ''' Pads values below 10 with a leading zero, so 7 gives "07" while 26 and 120 stay as they are.
    ''' The Integer-to-String assignment in the Else branch relies on implicit conversion.
    ''' </summary>
    Public Shared Function formnum(ByVal num As Integer) As String

        Dim showhours As String
        If num < 10 Then
            showhours = "0" & num
        Else
            showhours = num
        End If

        Return showhours

    End Function


    Private Sub Label40_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label40.TextChanged


    End Sub

    Private Sub Label41_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label41.TextChanged


    End Sub

    Private Sub PictureBox22_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseEnter

        ' IsPwrHibernateAllowed returns 0 when hibernation is unavailable, and any other value
        ' means it can be used.
        If Win32API.IsPwrHibernateAllowed() <> 0 Then

            ToolTip1.SetToolTip(PictureBox22, "Hibernate")

        ElseIf Win32API.IsPwrHibernateAllowed() = 0 Then

            ToolTip1.SetToolTip(PictureBox22, "Hibernate" & Chr(13) + Chr(10) & " Disabled")

        End If

    End Sub

    ''' <summary>
    ''' Clears the panel tooltip and restores Label57's normal colour, which Label57_MouseEnter had
    ''' set to red.
    ''' </summary>
    Private Sub Panel4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.MouseEnter

        ToolTip1.SetToolTip(Panel4, "")

        Label57.ForeColor = Color.MediumSeaGreen

    End Sub

    Public Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        SettingsSetShowHide()

    End Sub

    ''' <summary>
    ''' Returns the adapter file's first line, or "" on any error. An empty file gives Nothing,
    ''' which VB's &lt;&gt; "" comparison treats as equal to "", so callers take it as no adapter.
    ''' </summary>
    Private Function ReadNetworkAdapterFromFile() As String

        Try

            Dim ReadNetAdapter As New StreamReader(networkadap)
            Dim adap As String = ReadNetAdapter.ReadLine
            ReadNetAdapter.DiscardBufferedData()
            ReadNetAdapter.Close()

            Return adap


        Catch ex As Exception

            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Returns False when the Settings label is empty, holds the "--------" placeholder, or cannot
    ''' be read; otherwise it returns True.
    ''' </summary>
    Public Function CheckSettingsLabTX() As Boolean

        Dim ftg As String = ""
        Try
            ftg = Settings.Label4.Text
        Catch ex As Exception
        End Try

        If ftg = "" Then
            Return False

        ElseIf ftg = "--------" Then
            Return False

        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Toggles the Settings window. When opening, it fills the adapter label, the action check
    ''' boxes and the startup choice from the form and files. When closing, it saves them back.
    ''' </summary>
    Public Sub SettingsSetShowHide()

        If Settings.Visible = False Then

            Try

                ' When the adapter file is missing, NOpreAdap handles that case in place of
                ' reading it.
                If File.Exists(networkadap) Then

                    If CheckSettingsLabTX() = False Then

                        SettingsVisibleFalseAndLabTX()


                    ElseIf CheckSettingsLabTX() = True Then


                    End If


                ElseIf File.Exists(networkadap) = False Then

                    NOpreAdap()


                End If

                ' The action check boxes are copied from the form only while a schedule is set.
                If Label47.Text <> "--:--:--" Then

                    labFourtySeven()

                ElseIf Label47.Text = "--:--:--" Then

                End If

                If File.Exists(setth) Then

                    SethExistIsTrue()

                End If


                Settings.Show()

            Catch ex As Exception
            End Try

        ElseIf Settings.Visible = True Then

            SettingsVisibleIsTrue()


        End If

        ' Runs after both opening and closing, and disables the hibernate option whenever the
        ' system reports it as unavailable.
        If Win32API.IsPwrHibernateAllowed() = 0 Then

            Try


                Settings.CheckBox3.Enabled = False


            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Maps the first line of the startup setting file to the two check boxes: "Start=0" clears
    ''' both, "Start=1" ticks CheckBox6 and "Start=2" ticks CheckBox7. Any other text leaves them as
    ''' they are, and an empty file's Nothing line makes ToString throw, which the Try absorbs.
    ''' </summary>
    Private Sub SethExistIsTrue()

        Try

            Dim Readset1 As New StreamReader(setth)
            Dim sett As String = Readset1.ReadLine
            Readset1.DiscardBufferedData()
            Readset1.Close()

            If sett.ToString <> "" Then
                If sett.ToString = "Start=0" Then

                    Settings.CheckBox6.CheckState = CheckState.Unchecked
                    Settings.CheckBox7.CheckState = CheckState.Unchecked

                ElseIf sett.ToString = "Start=1" Then

                    Settings.CheckBox6.CheckState = CheckState.Checked
                    Settings.CheckBox7.CheckState = CheckState.Unchecked

                ElseIf sett.ToString = "Start=2" Then

                    Settings.CheckBox6.CheckState = CheckState.Unchecked
                    Settings.CheckBox7.CheckState = CheckState.Checked

                End If

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checks the box whose action word appears in Label45. The checks are tried in the order
    ''' shutdown, restart, hibernate, sleep, and the first match wins.
    ''' </summary>
    Private Sub labFourtySeven()

        Try

            If Label56.Text = "Repeat" Then

                Settings.CheckBox5.CheckState = CheckState.Checked

            End If

            If Label45.Text.ToString.Contains("shutdown") Then

                Settings.CheckBox1.CheckState = CheckState.Checked

            ElseIf Label45.Text.ToString.Contains("restart") Then

                Settings.CheckBox2.CheckState = CheckState.Checked

            ElseIf Label45.Text.ToString.Contains("hibernate") Then

                Settings.CheckBox3.CheckState = CheckState.Checked

            ElseIf Label45.Text.ToString.Contains("sleep") Then

                Settings.CheckBox4.CheckState = CheckState.Checked

            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Puts the saved adapter name into the Settings label and into the InstanceName of both speed
    ''' readers. It then restarts Timer10 at 250 ms when gg is 0, or stops Timer10 and starts
    ''' Timer28 at 500 ms when gg is 1.
    ''' </summary>
    Private Sub SettingsVisibleFalseAndLabTX()

        Try

            Dim getnetworkadapterfromfile As String = ReadNetworkAdapterFromFile()

            If getnetworkadapterfromfile <> "" Then

                Settings.Label4.Text = getnetworkadapterfromfile
                NetSpeedDown.InstanceName = getnetworkadapterfromfile
                NetSpeedUp.InstanceName = getnetworkadapterfromfile

            End If

            If gg = 0 Then

                Timer10.Stop()
                ' DoEvents processes pending messages, and the short sleep follows, before Timer10
                ' runs again at the new interval.
                Application.DoEvents()
                Thread.Sleep(100)
                Timer10.Interval = 250
                Timer10.Start()

            ElseIf gg = 1 Then

                Timer10.Stop()
                Timer28.Interval = 500
                Timer28.Start()

            End If

        Catch ex As Exception


            ' Any failure above is handled the same way as a missing adapter file.
            NOpreAdap()

        End Try


    End Sub

    ''' <summary>
    ''' Saves the Settings window's values and closes it. Both files are overwritten only when they
    ''' already exist; this method never creates them.
    ''' </summary>
    Private Sub SettingsVisibleIsTrue()

        Try

            If File.Exists(networkadap) Then

                Dim Writenetadap1 As New StreamWriter(networkadap, False)
                Writenetadap1.WriteLine(Settings.Label4.Text)
                Writenetadap1.Flush()
                Writenetadap1.Close()

            End If






            If File.Exists(setth) Then

                Dim Writeset1 As New StreamWriter(setth, False)

                ' CheckBox6 is tested first, so if both boxes were checked the line saved is
                ' "Start=1".
                If Settings.CheckBox6.CheckState = CheckState.Checked Then

                    Writeset1.WriteLine("Start=1")
                    Writeset1.Flush()

                ElseIf Settings.CheckBox7.CheckState = CheckState.Checked Then

                    Writeset1.WriteLine("Start=2")
                    Writeset1.Flush()

                ElseIf Settings.CheckBox6.CheckState = CheckState.Unchecked And Settings.CheckBox7.CheckState = CheckState.Unchecked Then

                    Writeset1.WriteLine("Start=0")
                    Writeset1.Flush()

                End If

                Writeset1.Close()

            End If


            ' PerformClick runs Button2's Click handler before the window closes.
            Settings.Button2.PerformClick()
            Settings.Close()

        Catch ex As Exception

        End Try

    End Sub

    Public Function CheckIfHibernateAllowed() As Boolean

        If Win32API.IsPwrHibernateAllowed() = 0 Then

            Return False

        Else

            Return True

        End If

    End Function


    ''' <summary>
    ''' Points the Settings date picker at the scheduled moment: it joins SearchSched.datebun, the
    ''' hour and minute text in Label47, and ":00" for seconds. With no schedule it uses the current
    ''' time.
    ''' </summary>
    Public Sub dtres()

        Try

            If Label47.Text <> "--:--:--" Then
                Dim comm As String = SearchSched.datebun & " " & Label47.Text & ":00"

                fgh = GetDTBlblBack(comm)
                Settings.DateTimePicker1.Value = fgh

            ElseIf Label47.Text = "--:--:--" Then
                Settings.DateTimePicker1.Value = Now

            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Parses with Convert.ToDateTime under the current culture, and any text that will not parse
    ''' gives the current time in place of an exception.
    ''' </summary>
    Public Function GetDTBlblBack(ByVal wsr As String) As DateTime

        Try

            Return Convert.ToDateTime(wsr)

        Catch ex As Exception

            Return Now

        End Try

    End Function

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        TryLogoffC()

    End Sub

    ''' <summary>
    ''' Puts the prompt text on the Confirmation dialog's Button2 and opens it modally. The same
    ''' pattern is used for shutdown, restart and hibernate.
    ''' </summary>
    Public Sub TryLogoffC()

        Confirmation.Button2.Text = " Log off ?"

        If Confirmation.Button2.Text = " Log off ?" Then

            Confirmation.ShowDialog()

        End If

    End Sub

    Public Sub LogoffComputer()

        Dim action As New cWrapExitWindows

        action.ExitWindows(cWrapExitWindows.Action.LogOff, False)

    End Sub

    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click

        TryShutdownC()

    End Sub

    Public Sub TryShutdownC()

        Confirmation.Button2.Text = " Shutdown ?"

        If Confirmation.Button2.Text = " Shutdown ?" Then

            Confirmation.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Records the current time through OperationTimers before shutting down. Restart does the
    ''' same, while sleep and hibernate skip it.
    ''' </summary>
    Public Sub ShutdownComputer()

        OperationTimers()

        Try

            ' Closes an open Confirmation dialog before asking Windows to shut down.
            If Confirmation.Visible = True Then
                Confirmation.Close()

            End If

        Catch ex As Exception

        End Try

        Dim action As New cWrapExitWindows

        action.ExitWindows(cWrapExitWindows.Action.Shutdown, False)


    End Sub

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click

        TryRestartC()

    End Sub

    Public Sub TryRestartC()

        Confirmation.Button1.Text = "Confirm"
        Confirmation.Button2.Text = " Restart ?"

        If Confirmation.Button2.Text = " Restart ?" Then

            Confirmation.ShowDialog()

        End If


    End Sub

    Public Sub RestartComputer()

        OperationTimers()

        Try

            If Confirmation.Visible = True Then
                Confirmation.Close()

            End If

        Catch ex As Exception

        End Try


        Dim action As New cWrapExitWindows
        action.ExitWindows(cWrapExitWindows.Action.Restart, False)


    End Sub

    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click

        TrySleepC()
    End Sub

    ''' <summary>
    ''' Unlike the other prompts, this one uses Show, so the dialog is modeless and the call returns
    ''' right away.
    ''' </summary>
    Public Sub TrySleepC()

        Confirmation.Button1.Text = " Set "
        Confirmation.Button2.Text = "WakeUp Timer ?"

        If Confirmation.Button2.Text = "WakeUp Timer ?" Then

            Confirmation.Show()

        End If

    End Sub

    Public Sub SleepComputer()


        Try

            If Confirmation.Visible = True Then
                Confirmation.Close()

            End If

        Catch ex As Exception

        End Try

        ' A first argument of 0 requests sleep; HibernateComputer passes 1 to request hibernation.
        Win32API.SetSuspendState(0, 0, 0)

    End Sub

    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click

        TryHibernateC()

    End Sub

    Public Sub TryHibernateC()


        ' The hibernate prompt opens only while the system reports hibernation as available.
        If Win32API.IsPwrHibernateAllowed() <> 0 Then

            Confirmation.Button2.Text = " Hibernation ?"


            If Confirmation.Button2.Text = " Hibernation ?" Then

                Confirmation.ShowDialog()

            End If


        End If

    End Sub

    Public Sub HibernateComputer()


        Try

            If Confirmation.Visible = True Then
                Confirmation.Close()

            End If

        Catch ex As Exception

        End Try

        Win32API.SetSuspendState(1, 0, 0)

    End Sub

    Public Sub WakeUpComputer()
        Win32API.SetSuspendState(0, 0, 0)
    End Sub

    ''' <summary>
    ''' Creates the timestamp file when it is absent, calling Dispose so the StreamWriter can open
    ''' it, and then overwrites it with the current time.
    ''' </summary>
    Public Sub OperationTimers()

        Try

            If Not File.Exists(rsttim) Then

                File.Create(rsttim).Dispose()
                WrittingOpTimers()

            ElseIf File.Exists(rsttim) = True Then

                WrittingOpTimers()

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub WrittingOpTimers()

        Try


            If File.Exists(rsttim) Then

                Dim rsts1 As New StreamWriter(rsttim, False)

                ' The month name in the "dd-MMMM-yyyy HH:mm:ss" pattern comes from the current
                ' culture.
                rsts1.WriteLine(DateTime.Now.ToString("dd-MMMM-yyyy HH:mm:ss"))
                rsts1.Flush()
                rsts1.Close()

            End If

        Catch ew As Exception

        End Try


    End Sub

    Private Sub Timer12_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer12.Tick

        ShowDTime()

    End Sub


    ''' <summary>
    ''' Refreshes the clock, the weekday name and the long date. The names follow the current
    ''' culture.
    ''' </summary>
    Private Sub ShowDTime()

        Try

            Label52.Text = Now().ToString("HH:mm:ss")
            Label53.Text = Now().ToString("dddd")
            Label54.Text = Now().ToString("dd, MMMM, yyyy")

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Label57_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label57.MouseEnter

        Me.Activate()
        Label57.ForeColor = Color.Red


        If Label57.Text = "Cancel" Then

            ToolTip1.SetToolTip(Label57, " Stop" & Chr(13) + Chr(10) & "Timer")

        ElseIf Label57.Text = "Run" Then

            ToolTip1.SetToolTip(Label57, " Start" & Chr(13) + Chr(10) & "Timer")

        End If

    End Sub

    ''' <summary>
    ''' With a schedule shown and the label reading "Cancel", this stops the countdown and resets
    ''' all the labels to the no-schedule state. With no schedule, it starts the restore threads and
    ''' switches the label to "Cancel". In both cases it then syncs the Settings date picker.
    ''' </summary>
    Private Sub Label57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label57.Click

        If Label47.Text <> "--:--:--" Then

            If Label57.Text = "Cancel" Then


                Timer13.Stop()

                Label46.Text = "--:--:--"
                Label47.Text = "--:--:--"
                Label57.Text = "Run"
                Label56.Text = ""

            End If

        ElseIf Label47.Text = "--:--:--" Then


            RestoreTimers()

            Label57.Text = "Cancel"

            If Label47.Text <> "--:--:--" Then
                Timer13.Start()
            End If

        End If

        dtres()

    End Sub

    Private Sub Label57_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label57.MouseLeave

        Label57.ForeColor = Color.MediumSeaGreen

    End Sub

    ''' <summary>
    ''' Closes the Confirmation dialog, and DoEvents lets that close be processed before the
    ''' blocking shell call. Passing IntPtr.Zero as the root path empties the recycle bins on every
    ''' drive, and SHRB_NOCONFIRMATION suppresses the shell's own prompt.
    ''' </summary>
    Public Sub EmptyRCLBYN()

        Confirmation.Button1.Text = "Confirm"
        Confirmation.Close()
        Application.DoEvents()

        Try

            Dim emptyrs As UInt32 = SHEmptyRecycleBin(IntPtr.Zero, Nothing, RecycleFlags.SHRB_NOCONFIRMATION)
            GOZSZ = 0


        Catch ex As Exception


        End Try


        Try

            Dim CheckifEmpty As Boolean = CheckDrivesAfterEmptyRBin()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Calls, by name through CallByName, methods named ndrives1, ndrives2 and so on, one for each
    ''' entry in ListBox1. It returns False if any call throws and True otherwise.
    ''' </summary>
    Private Function CheckDrivesAfterEmptyRBin() As Boolean

        Try
            Dim tlt As String

            For propos As Integer = 0 To ListBox1.Items.Count - 1
                tlt = "ndrives" + (propos + 1).ToString
                CallByName(Me, tlt, CallType.Method)

            Next

            Return True

        Catch ex As Exception

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Clears the selection of every row in the Scheduler grid.
    ''' </summary>
    Private Sub kk()

        Dim V As Integer

        For V = 0 To Scheduler.DataGridView1.Rows.Count - 1

            If Scheduler.DataGridView1.Rows(V).Selected Then

                Scheduler.DataGridView1.Rows(V).Selected = False

            End If

        Next

    End Sub

    Private Sub Ord()

        Try

            Dim v As Integer
            For v = 0 To Scheduler.DataGridView1.Rows.Count - 1

                ' Column 1 is shown in the general date-time format "G" and sorted ascending.
                Scheduler.DataGridView1.Columns(1).DefaultCellStyle.Format = "G"
                Scheduler.DataGridView1.Sort(Scheduler.DataGridView1.Columns(1), System.ComponentModel.ListSortDirection.Ascending)

            Next


        Catch ex As Exception
        End Try

        Try

            Dim V As Integer
            ' Sorting can leave rows selected, so every selection is cleared afterwards.
            For V = 0 To Scheduler.DataGridView1.Rows.Count - 1

                If Scheduler.DataGridView1.Rows(V).Selected Then

                    Scheduler.DataGridView1.Rows(V).Selected = False

                End If


            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the scheduled task list on the UI thread, and only when
    ''' SearchSched.TrySetWeekDaysDifference succeeds. Timer15 and Timer16 are stopped, and the task
    ''' list and grid are cleared before SearchSched.Main runs. Only when Main returns True are the
    ''' rows sorted, Timer15 restarted and the same-time and next-task checks run.
    ''' </summary>
    Public Sub CheckEnabledTask()

        waitingList.Clear()

        Application.DoEvents()

        Dim koo As Boolean = SearchSched.TrySetWeekDaysDifference()

        If koo = True Then

            Dim giess As Boolean
            Timer16.Stop()
            Timer15.Stop()

            Application.DoEvents()

            Try
                LSTSCHDTSK.Clear()

            Catch ex As Exception

            End Try

            Try
                Scheduler.DataGridView1.Rows.Clear()

            Catch ex As Exception

            End Try

            kfel = ""
            giess = SearchSched.Main()

            If giess = True Then

                Ord()
                Timer15.Start()
                SearchSched.CheckForSameTimeSchedule()
                proxitask()

            End If

        End If


    End Sub


    ''' <summary>
    ''' Stops Timer15, the timer that CheckEnabledTask restarts after a successful rebuild.
    ''' </summary>
    Public Sub TMSTOP()
        Timer15.Stop()
    End Sub


End Class

End Namespace
