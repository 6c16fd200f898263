Imports System, System.Threading, System.IO, System.ComponentModel

Namespace W8_Sidebar
Partial Public Class PanelPowerCommand
    Dim _bworker As New BackgroundWorker
    Public UserPowerOpt As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Shutdown Settings"
    Public ShowPowerOffConfirmation As Boolean
    Public KindOfAutoShutDownUserOption As String = "z" 'Shutdown, restart, watch user activity, etc...
    Public OnceRepeatAutoShutDownUserOption As String = "x" 'once OR repeat setting!
    'since the shutdown date/time is scheduled for the "next time" (2 situation?)
    Dim DateForAutoShutDownAt As New Date
    Dim DateNullAutoShutDownIN As New Date
    Dim FutureDate As New Date
    Dim sgthour As String = "" 'hour extract from shutdown time
    Dim sgtmin As String = "" 'min extract from shutdown time
    Dim restime As String = "" 'hour:min extracted
    Dim fgh As New Date 'store the "next shutdown time" this will be send to the DTpickerAutoShutDownAt 
    Dim fullrestore As String = "" 'this will be the full string retrieved frm the .conf file
    Dim schedTime As Double = 0D 'Scheduled time (in millisecond (10 000 = 10s), must be double type)

    ' /// Specs output
    Public Sub New()
        InitializeComponent()
        Location = New Point(0, 3)
        BackColor = Color.Transparent
        PictureBoxShutdownComputer.Image = My.Resources.Shutdown
        PictureBoxRestartMachine.Image = My.Resources.Reboot
        PictureBoxLogUserOff.Image = My.Resources.Logoff
        PictureBoxHibernation.Image = My.Resources.Hibernate
        PictureBoxSleepState.Image = My.Resources.Standby

        RoundPBX()
        BringToFront()

        'background delegations
        AddHandler _bworker.DoWork, AddressOf _bworker_DoWork
        AddHandler _bworker.RunWorkerCompleted, AddressOf _bworker_RunWorkerCompleted
        _bworker.WorkerSupportsCancellation = True 'since it will always run
        ' The schedule is first loaded about 2.5 s after construction, through pStartAfterDelay.
        If Not _bworker.IsBusy Then _bworker.RunWorkerAsync()
    End Sub

    Private Sub RoundPBX()
        ExecuteRound(PictureBoxShutdownComputer)
        ExecuteRound(PictureBoxRestartMachine)
        ExecuteRound(PictureBoxLogUserOff)
        ExecuteRound(PictureBoxHibernation)
        ExecuteRound(PictureBoxSleepState)
    End Sub

    Private Sub ExecuteRound(ByVal pctx As PictureBox)
        Dim grap As New Drawing2D.GraphicsPath
        ' The ellipse is inset by 1 px. Example: a 21x21 box gets an 18x18 circle at (1,1), and
        ' both drawing and clicks are clipped to it.
        grap.AddEllipse(1, 1, pctx.Width - 3, pctx.Height - 3)
        Dim reggy As New Region(grap)
        pctx.Region = reggy
    End Sub


    ' ////BACKGROUND REM THREAD
    Private Sub _bworker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        pStartAfterDelay() 'start separate timer so we can continuously free mem
    End Sub

    Private Sub _bworker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim bool As Boolean = CheckLastModifiedSettingsDate()
    End Sub

    Protected Sub pCreateDelayedThread()
        Dim thr As New Thread(AddressOf ds)
        With thr
            ' A background thread ends with the process and does not keep the application alive.
            .IsBackground = True 'make auto terminated
            .Start()
        End With
    End Sub

    ''' <summary>
    ''' Use 2020 Sub to allow thread
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub pStartAfterDelay()
        ' Runs on the worker thread. It waits 2.5 s and then marshals RestoreTimers to the UI
        ' thread, which owns the timers and labels.
        Thread.Sleep(2500) 'delay watcher for another 2.5s
        Try
            If InvokeRequired Then
                Dim mi As New MethodInvoker(AddressOf RestoreTimers)
                Invoke(mi)
            Else
                RestoreTimers()
            End If
        Catch ex As Exception
            ' Any failure here leaves the schedule unloaded until RestoreTimers is called again.
            Exit Try
        End Try
    End Sub

    Private Sub ds() 'delay watch
        pStartAfterDelay()
    End Sub

    Public Property NextPowerEvent As Date 'elapse date
        Get
            Return fgh
        End Get

        Set(value As Date)
            fgh = value
        End Set
    End Property

    ''' <summary>
    ''' Return the next tiemspan event
    ''' now()-schedule till next event
    ''' </summary>
    ''' <value></value>
    Protected ReadOnly Property NextTSpanEvent As TimeSpan
        Get
            Return FutureDate - Now
        End Get
    End Property
    Protected _tsHH, _tsMM, _tsSS As Integer
    Public _timNext As TimeSpan
    'hour
    Protected ReadOnly Property NextTHH As Integer
        Get
            ' Only the Hours component is shown, so any whole days in the span are dropped from
            ' the display.
            Return _timNext.Hours
        End Get
    End Property
    Protected ReadOnly Property NextTMM As Integer
        Get
            Return _timNext.Minutes
        End Get
    End Property
    Protected ReadOnly Property NextTSS As Integer
        Get
            Return _timNext.Seconds
        End Get
    End Property
    Protected ReadOnly Property TotalTSS As Integer
        Get
            ' CInt rounds to the nearest second. Example: 29.6 s becomes 30, which is not yet
            ' warning time.
            Return CInt(_timNext.TotalSeconds)
        End Get
    End Property
    Protected ReadOnly Property IsWarningTime As Boolean
        Get
            ' Negative spans, after the target has passed, also count as warning time.
            Return TotalTSS < 30
        End Get
    End Property
    Protected ReadOnly Property X_THH As String
        Get
            Return formnum(NextTHH)
        End Get
    End Property
    Protected ReadOnly Property X_TMM As String
        Get
            Return formnum(NextTMM)
        End Get
    End Property
    Protected ReadOnly Property X_TSS As String
        Get
            Return formnum(NextTSS)
        End Get
    End Property
    Protected ReadOnly Property NEXT_TASK As String
        Get
            ' _timNext must be refreshed before the X_ properties are read, because they all
            ' format from it.
            _timNext = NextTSpanEvent
            Return String.Concat(X_THH, ":", X_TMM, ":", X_TSS)
        End Get
    End Property

    Protected ReadOnly Property IsNextTaskValid As Boolean
        Get
            Return Not LabelSHDat.Text = "--:--:--"
        End Get
    End Property
    Protected ReadOnly Property MSGTimeText As String
        Get
            Return String.Concat("Time now: ", Now().ToString("HH:mm:ss"))
        End Get
    End Property
    ''' <summary>
    ''' Only the first line of the settings file is read. An empty file gives Nothing, which
    ''' GetFutureDate treats as blank. A read error gives "".
    ''' </summary>
    Private Function GetFullrestore(st As String) As String 'return our full string setting
        Dim rtView As String = ""
        Try
            Using sqr As New StreamReader(st)
                rtView = sqr.ReadLine() 'full settings
            End Using
        Catch ex As Exception
            Exit Try
        End Try
        Return rtView
    End Function
    Private Function GetFutureDate(trs As String) As Date 'time restore
        If Not String.IsNullOrWhiteSpace(trs) AndAlso trs <> "none" Then
            'get our string hour:minute disassemble our string to receive hour and min
            Dim thefutdate = GetStringTime(trs) 'return the date
            Return thefutdate
        End If
        ' Date.MinValue is the "no schedule" marker that Main tests against.
        Return Date.MinValue 'empty
    End Function
    Private Function GetStringTime(sr As String) As Date 'return our date
        Dim hmustring() As String 'GET OUR HOUR AND MIN ONLY
        Dim retDate As Date 'locak
        Try
            ' Only the text before the first "(" is used as the time. ":00" seconds are appended
            ' and the result is placed on today's date.
            hmustring = sr.Split("(")
            restime = hmustring(0).Trim("(") 'inform our time
            'shutdown date is the same day if is not set to tomarow
            retDate = Convert.ToDateTime(Now.ToShortDateString & " " & (restime & ":00")) 'get the date related to restime
            Return retDate 'send away
        Catch ex As Exception
            'get full date short date + long time
            retDate = Convert.ToDateTime(Now.ToShortDateString & " " & Now.ToLongTimeString)
            Return retDate
        End Try


    End Function
    Private Function GetStringFromTimeSpan(ts As TimeSpan) As String
        Try
            Return String.Concat(formnum(ts.Hours), ":", formnum(ts.Minutes), ":", formnum(ts.Seconds))
        Catch ex As Exception
            Return "00:00:00" 'no error output
        End Try

    End Function

    ''' <summary>
    ''' Send away the diff fdat - sdat
    ''' </summary>
    ''' <param name="fdat">The later Date</param>
    ''' <param name="sdat">The prior Date</param>
    ''' <returns></returns>
    Private Function GetDateDiff(fdat As String, sdat As String) As Date
        Dim DiffFirstDate As New Date
        Dim sdDate As Date
        Try 'use try
            DiffFirstDate = Convert.ToDateTime(fdat) 'convert first argument to date
            sdDate = Convert.ToDateTime(sdat)
            'next day of shutdown
            If Date.Compare(DiffFirstDate, sdDate) <= 0 Then
                DiffFirstDate = Convert.ToDateTime(fdat).AddDays(1) 'set shutdown at next day
            End If
            ' Side effect: FutureDate is updated here as well as being returned. The fallback path
            ' below does not touch it.
            FutureDate = DiffFirstDate 'inform our full future date event
            Return DiffFirstDate
        Catch ex As Exception
            ' On an unparsable date the error is passed on to the caller.
            Throw
        End Try
    End Function

    Private Function CheckForFutureDate() As Date
        ' Compare dates.
        Dim CDateString As String = Now().ToShortDateString 'COMPUTER CURRENT DATE
        ' Both strings use today's short date, so only the times differ. The seconds of now are
        ' included, so a target in the current minute counts as passed.
        Dim cdateLongStr As String = " " & Now().ToString("HH:mm:ss")
        Dim firstDateString As String = CDateString & cdateLongStr
        Dim secDateString As String = Now().ToShortDateString & " " & (restime & ":00")
        Dim FDiff As Date = GetDateDiff(secDateString, firstDateString)
        Return FDiff
    End Function

    'MANAGEMENT ROUTINE
    Private Function formnum(num As Integer) As String
        ' Pads to two digits. Example: 7 becomes "07" and 12 stays "12".
        If num < 10 Then
            Return "0" & num.ToString
        Else
            Return num.ToString
        End If
    End Function
    Private Function GetDTBlblBack(wsr As String) As Date
        Try
            Dim shvalue As Date = Convert.ToDateTime(wsr)
            Return shvalue
        Catch ex As Exception
            Dim shvalue As Date = Now 'no set value?
            Return shvalue
        End Try

    End Function

    Public Sub LabelShutDownIN_TextChanged(sender As Object, e As EventArgs) Handles LabelShutDownIN.TextChanged
        'monitor time changes? 
        'the time need to be set to exact 00:00:00
        Select Case LabelShutDownIN.ForeColor
            Case Color.DarkTurquoise
                Dim ITXT As String = LabelShutDownIN.Text
                Select Case ITXT
                    ' The warning window opens once, when the countdown text changes to exactly
                    ' 00:00:30.
                    Case "00:00:30"
                        'display a mini txtlblbox
                        ShutdownMessage.Show()
                    ' The action fires when the display first reads 00:00:01 or 00:00:00, and
                    ' CancelingShutDownEvent then switches the label to SlateGray so it fires only
                    ' once, and reloads the schedule once the target has passed.
                    Case "00:00:01", "00:00:00"
                        'shutdown request is in order
                        CancelingShutDownEvent()
                        Dim ALKO As String = LabelKindOfAutoSHD.Text
                        ' These strings must match the ones TimeEventPassed writes, character for
                        ' character. The default "Computer shut down in :" matches none of them,
                        ' so a cleared schedule never triggers an action.
                        Select Case ALKO
                            Case "Computer shutdown in :"
                                Form1.ShutdownComputer()
                            Case "Computer restart in :"
                                Form1.RestartComputer()
                            Case "Computer hibernate in :"
                                Form1.HibernateComputer()
                            Case "Computer sleep in :"
                                Form1.SleepComputer()
                        End Select
                End Select
            Case Color.SlateGray
                Dim PSSD As String = LabelShutDownIN.Text
                Select Case PSSD
                    Case "00:00:00"
                        TimerWatchAutoShutDown.Stop()
                End Select
        End Select
    End Sub

    Private Sub LabelCancelShutDown_Click(sender As Object, e As EventArgs) Handles LabelCancelShutDown.Click
        'this event button is to confirm the cancel of shutdown event
        'pause for changes
        If Not LabelSHDat.Text = "--:--:--" Then
            If LabelCancelShutDown.Text = "Cancel" Then 'STOP
                TimerWatchAutoShutDown.Stop()
                LabelShutDownIN.Text = "--:--:--"
                LabelSHDat.Text = "--:--:--"
                LabelCancelShutDown.Text = "Run"
                LabelOnceRepeat.Text = ""
            End If
        ElseIf LabelSHDat.Text = "--:--:--" Then
            'start progra
            RestoreTimers()
            LabelCancelShutDown.Text = "Cancel"
            ' The watch timer restarts only if the reload found a schedule.
            If LabelSHDat.Text <> "--:--:--" Then
                TimerWatchAutoShutDown.Start()
            End If
        End If
        dtres()
    End Sub
    Public Sub CancelingShutDownEvent()
        ' Switching to SlateGray disarms the TextChanged actions. The delay timer then checks each
        ' second whether the target has passed.
        If LabelShutDownIN.ForeColor = Color.DarkTurquoise Then
            LabelShutDownIN.ForeColor = Color.SlateGray
        End If
        TimerDelayAutoShutDown.Interval = 1000
        TimerDelayAutoShutDown.Start()
    End Sub
    Public Sub dtres() 'restore the time settings for the DTbox
        Try
            If Not LabelSHDat.Text = "--:--:--" Then
                ' Builds a full date from today plus the "HH:mm" shown in LabelSHDat, with seconds
                ' set to zero.
                Dim dat As String = Now.ToString("dd-MMM-yyyy") & " " & LabelSHDat.Text & ":00"
                fgh = GetDTBlblBack(dat)
                W8_Main_Info.DTimPickerSHDatTime.Value = fgh
                Exit Sub
            ElseIf LabelSHDat.Text = "--:--:--" Then
                W8_Main_Info.DTimPickerSHDatTime.Value = Date.Now
                Exit Sub
            End If
        Catch ex As Exception
            Exit Try
        End Try
    End Sub
    Private Sub LabelCancelShutDown_MouseEnter(sender As Object, e As EventArgs) Handles LabelCancelShutDown.MouseEnter
        LabelCancelShutDown.ForeColor = Color.Red
        ' The tooltip follows the label text: "Cancel" means the countdown is running, "Run" means
        ' it is stopped.
        If LabelCancelShutDown.Text = "Cancel" Then
            Form1.ToolTip1.SetToolTip(LabelCancelShutDown, "Stop" + vbNewLine + "Timer")
        ElseIf LabelCancelShutDown.Text = "Run" Then
            Form1.ToolTip1.SetToolTip(LabelCancelShutDown, "Start" + vbNewLine + "Timer")
        End If
    End Sub

    Private Sub LabelCancelShutDown_MouseLeave(sender As Object, e As EventArgs) Handles LabelCancelShutDown.MouseLeave
        LabelCancelShutDown.ForeColor = Color.MediumSeaGreen 'default
    End Sub

    Private Sub LblTitleAutoShutdown_Click(sender As Object, e As EventArgs) Handles LblTitleAutoShutdown.Click
        W8_Main_Info.MeShowTabPageSysInfos("TabPageSettings") 'SHOW TABSYS
    End Sub

    Private Sub LblTitleAutoShutdown_MouseEnter(sender As Object, e As EventArgs) Handles LblTitleAutoShutdown.MouseEnter
        Form1.ToolTip1.SetToolTip(LblTitleAutoShutdown, "Open Settings")
    End Sub

    'icons events
    Private Sub PictureBoxShutdownComputer_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxShutdownComputer.MouseEnter
        Form1.ToolTip1.SetToolTip(PictureBoxShutdownComputer, "Shutdown")
    End Sub
    Private Sub PictureBoxRestartMachine_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxRestartMachine.MouseEnter
        Form1.ToolTip1.SetToolTip(PictureBoxRestartMachine, "Restart") 'add tooltip
    End Sub

    Private Sub PictureBoxLogUserOff_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxLogUserOff.MouseEnter
        Form1.ToolTip1.SetToolTip(PictureBoxLogUserOff, "Log Off") 'set tooltips

    End Sub

    Private Sub PictureBoxHibernation_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxHibernation.MouseEnter
        ' The tooltip reports whether hibernation is currently allowed.
        If Form1.CheckIfHibernateAllowed Then
            Form1.ToolTip1.SetToolTip(PictureBoxHibernation, "Hibernate") 'set tooltip
        Else
            Form1.ToolTip1.SetToolTip(PictureBoxHibernation, "Hibernation" + vbNewLine + "Disabled") 'set tooltip
        End If
    End Sub

    Private Sub PictureBoxSleepState_MouseEnter(sender As Object, e As EventArgs) Handles PictureBoxSleepState.MouseEnter
        Form1.ToolTip1.SetToolTip(PictureBoxSleepState, "Sleep") 'set tooltip
    End Sub

    Private Sub PictureBoxShutdownComputer_Click(sender As Object, e As EventArgs) Handles PictureBoxShutdownComputer.Click
        ' With confirmation enabled, the Try methods are used; otherwise the power action runs at
        ' once.
        If Form1.ShowPowerOffConfirmation = True Then
            Form1.TryShutdownC()
        Else
            Form1.ShutdownComputer() 'standard request
        End If
    End Sub

    Private Sub PictureBoxRestartMachine_Click(sender As Object, e As EventArgs) Handles PictureBoxRestartMachine.Click
        If Form1.ShowPowerOffConfirmation = True Then
            Form1.TryRestartC()
        Else
            Form1.RestartComputer()
        End If
    End Sub

    Private Sub PictureBoxLogUserOff_Click(sender As Object, e As EventArgs) Handles PictureBoxLogUserOff.Click
        If Form1.ShowPowerOffConfirmation = True Then
            Form1.TryLogoffC()
        Else
            Form1.LogoffComputer()
        End If
    End Sub

    Private Sub PictureBoxHibernation_Click(sender As Object, e As EventArgs) Handles PictureBoxHibernation.Click
        If Form1.ShowPowerOffConfirmation = True Then
            Form1.TryHibernateC()
        Else
            Form1.HibernateComputer()
        End If
    End Sub

    Private Sub PictureBoxSleepState_Click(sender As Object, e As EventArgs) Handles PictureBoxSleepState.Click
        If Form1.ShowPowerOffConfirmation = True Or Form1.RestrictedPowerOffConfirmation = True Then
            Form1.TrySleepC()
        Else
            Form1.SleepComputer()
        End If
    End Sub

    Public Sub RestoreTimers()
        ' Try to sleep and wake up have a known issue wer timers get freeze.
        ' Thats why this timers are to enable relaunch timer.
        TimerDelayAutoShutDown.Stop()
        TimerWatchAutoShutDown.Stop()
        Main() 'MAIN FUNCTION IS TO RUN PARSER AND LAUNCH SHUTDOWN SCHEDULED TASK
    End Sub
    Private Sub Main()
        Dim as_bool As Boolean = True 'just to fill the not empty bug from the system ini settings
        TimerDelayAutoShutDown.Stop()
        TimerWatchAutoShutDown.Stop()
        Try
            Dim uExit As Boolean = File.Exists(UserPowerOpt)
            If uExit Then
                'file okay, this mean that shutdown is set
                fullrestore = GetFullrestore(UserPowerOpt)
                'improved switch handler
                Select Case fullrestore 'with not empty and none option!
                    Case "none"
                        'stop everything
                        TimerWatchAutoShutDown.Stop()
                        Thread.Sleep(50)
                        LabelShutDownIN.Text = "--:--:--"
                        LabelSHDat.Text = "--:--:--"
                        LabelKindOfAutoSHD.Text = "Computer shut down in :"
                    Case String.IsNullOrWhiteSpace(fullrestore)
                        'same as before
                        TimerWatchAutoShutDown.Stop()
                        Thread.Sleep(50)
                        LabelShutDownIN.Text = "--:--:--"
                        LabelSHDat.Text = "--:--:--"
                        LabelKindOfAutoSHD.Text = "Computer shut down in :"
                    Case Else
                        ' GetFutureDate also fills restime as a side effect. LabelSHDat and
                        ' CheckForFutureDate rely on that value.
                        FutureDate = GetFutureDate(fullrestore)
                        Select Case FutureDate <> Date.MinValue 'nextdate is set!
                            Case True
                                ' LabelSHDat shows the raw text before "(", and IsNextTaskValid
                                ' and the Cancel click compare it against "--:--:--".
                                LabelSHDat.Text = restime
                                ' True means today's scheduled time is still ahead. False means it
                                ' has already passed today and needs the once/repeat handling
                                ' below.
                                Select Case FutureDate >= Now
                                    Case True
                                        'FIX ISSUE SHUTDOWN HAPPEN EVERYDAY INSTEAD OF AFTER 24 HOURS
                                        'CHANGE TIME SO USER DONT EXECUTE SHUTDOWN MANNUALY
                                        If FutureDate.Hour = Now.Hour And FutureDate.Minute <= Now.AddMinutes(1).Minute Then
                                            FutureDate = FutureDate.AddMinutes(1)
                                        End If
                                        TimeEventPassed()
                                        SetRepeatOrOnce()
                                        StartWatchTimer() 'START TIMER NOW

                                    Case False
                                        ' A passed "repeat" schedule is moved to the same time
                                        ' tomorrow.
                                        If fullrestore.Contains("repeat") Then 'will shutdown every days
                                            'find next
                                            Dim date_x = CheckForFutureDate()
                                            FutureDate = date_x
                                            OnceRepeatAutoShutDownUserOption = "Repeat"
                                            LabelOnceRepeat.Text = "Repeat"
                                            TimeEventPassed()
                                            StartWatchTimer()
                                        End If

                                        ' A passed "once" schedule counts as spent if the settings
                                        ' file was not written today after its time. The display is then cleared
                                        ' and the file is overwritten with "none", so later
                                        ' reloads stop at Case "none".
                                        If fullrestore.Contains("once") Then ' once time shut down?
                                            'date has pass, so check last modified date and compare with today, if today ignore.
                                            Dim bool As Boolean = CheckLastModifiedSettingsDate() AndAlso File.GetLastWriteTime(UserPowerOpt) >= FutureDate
                                            Select Case bool
                                                Case False 'not good
                                                    'last modified date passed!
                                                    'stop and eliminate last modified data
                                                    TimerWatchAutoShutDown.Stop()
                                                    LabelKindOfAutoSHD.Text = "Computer shut down in :"
                                                    LabelShutDownIN.Text = "--:--:--"
                                                    LabelSHDat.Text = "--:--:--"
                                                    ' False means overwrite, not append, so the file's
                                                    ' first line becomes exactly "none".
                                                    Dim sw As New StreamWriter(UserPowerOpt, False)
                                                    sw.WriteLine("none")
                                                    sw.Flush() 'write away
                                                    sw.Close() 'close file (critical)
                                                ' as_bool is always True, so this branch runs when
                                                ' the settings file was last written today after that time. The time
                                                ' is then rolled to tomorrow by CheckForFutureDate.
                                                Case as_bool 'let set by user
                                                    Dim CheckVals = CheckForFutureDate()
                                                    FutureDate = CheckVals 'reset today's date
                                                    TimeEventPassed()
                                                    OnceRepeatAutoShutDownUserOption = "Once" 'set var
                                                    LabelOnceRepeat.Text = "Once"
                                                    StartWatchTimer()
                                            End Select
                                        End If
                                End Select
                            Case False
                                'stop everything
                                TimerWatchAutoShutDown.Stop()
                                Thread.Sleep(50)
                                LabelShutDownIN.Text = "--:--:--"
                                LabelSHDat.Text = "--:--:--"
                                LabelKindOfAutoSHD.Text = "Computer shut down in :"
                        End Select
                End Select
            End If
        Catch ex As Exception
            ' Any exception leaves the labels and timers as they were after the stops above.
            Exit Try
        End Try
    End Sub

    ''' <summary>
    ''' Check if the last modified setting date is not today, return true if today, false if not.
    ''' </summary>
    ''' <returns></returns>
    Private Function CheckLastModifiedSettingsDate() As Boolean
        Dim fi As New FileInfo(UserPowerOpt)

        Dim fiCreatedDate As String = fi.LastWriteTime.ToLongDateString
        Dim TodayDate As String = DateTime.Now.ToLongDateString

        ' Long date strings are compared, so only the calendar day of the last write matters, not
        ' the time.
        Return fiCreatedDate.Equals(TodayDate)
    End Function

    Private Sub TimeEventPassed()
        ' The first keyword found wins, so a line containing both "shutdown" and "restart" is
        ' treated as shutdown. If no keyword is present, the kind label keeps its previous text.
        If fullrestore.Contains("shutdown") Then
            LabelKindOfAutoSHD.Text = "Computer shutdown in :"
            KindOfAutoShutDownUserOption = "Shut down"
        ElseIf fullrestore.Contains("restart") Then
            LabelKindOfAutoSHD.Text = "Computer restart in :"
            KindOfAutoShutDownUserOption = "Restart"
        ElseIf fullrestore.Contains("hibernate") Then
            LabelKindOfAutoSHD.Text = "Computer hibernate in :"
            KindOfAutoShutDownUserOption = "Hibernate"
        ElseIf fullrestore.Contains("sleep") Then
            LabelKindOfAutoSHD.Text = "Computer sleep in :"
            KindOfAutoShutDownUserOption = "Sleep"
        End If
    End Sub

    Private Sub SetRepeatOrOnce()
        If fullrestore.Contains("repeat") Then

            OnceRepeatAutoShutDownUserOption = "Repeat"
            LabelOnceRepeat.Text = "Repeat"

        ElseIf fullrestore.Contains("once") Then
            OnceRepeatAutoShutDownUserOption = "Once" 'set var
            LabelOnceRepeat.Text = "Once"
        End If
    End Sub

    Private Sub StartWatchTimer()
        DisplayCountDownTask()
        LabelCancelShutDown.Text = "Cancel"
        ' Re-arms the TextChanged actions. The first display happens before the timer starts, so
        ' the label is current immediately.
        LabelShutDownIN.ForeColor = Color.DarkTurquoise
        TimerWatchAutoShutDown.Start()
    End Sub

    ''' <summary>
    ''' watch auto shutdown every second and display the remaining time till it will execute
    ''' allows remaining computing time till shutdown
    ''' Sub main (...) handles the last stage two once the timer is controlled by the once/repeat command
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TimerWatchAutoShutDown_Tick(sender As Object, e As EventArgs) Handles TimerWatchAutoShutDown.Tick
        DisplayCountDownTask()
    End Sub

    Private Sub DisplayCountDownTask()
        If IsNextTaskValid Then
            Try
                LabelShutDownIN.Text = NEXT_TASK
            Catch ex As Exception
                LabelShutDownIN.Text = "00:00:00" 'not a value
                LabelCancelShutDown.Enabled = False
            End Try

            If IsWarningTime Then
                ' Cancel stays disabled for the last 30 seconds, and also after a formatting
                ' error.
                LabelCancelShutDown.Enabled = False
            Else
                LabelCancelShutDown.Enabled = True
            End If
        End If

        'should catch event and display on time
        If ShutdownMessage.Visible Then
            ShutdownMessage.LabelCouNTDown.Text = LabelShutDownIN.Text
            ShutdownMessage.LblTNow.Text = MSGTimeText
        End If

    End Sub

    Private Sub T13TK()

        Try
            LabelShutDownIN.Text = NEXT_TASK
            If IsWarningTime Then
                LabelCancelShutDown.Enabled = False
            Else
                LabelCancelShutDown.Enabled = True
            End If
        Catch ex As Exception
            LabelShutDownIN.Text = "00:00:00" 'not a value
            LabelCancelShutDown.Enabled = False
        End Try

    End Sub

    Private Sub TimerDelayAutoShutDown_Tick(sender As Object, e As EventArgs) Handles TimerDelayAutoShutDown.Tick
        Try
            If InvokeRequired Then
                Dim mi As New MethodInvoker(AddressOf ExecutingTimerDelayAutoShutDownChange)
                Invoke(mi)
            Else
                ExecutingTimerDelayAutoShutDownChange()
            End If
        Catch ex As Exception
            Exit Try
        End Try

    End Sub

    Public Sub ExecutingTimerDelayAutoShutDownChange()
        LabelShutDownIN.ForeColor = Color.SlateGray
        ' Once the target plus one second has passed, the schedule is reloaded. A repeat schedule
        ' then rolls to the next day.
        If Now >= FutureDate.AddSeconds(1) Then
            RestoreTimers()
        End If
    End Sub
End Class
End Namespace
