' Loads reminder tasks from text files in a Documents subfolder, works out each task's next run
' time, and shows either the clock or a countdown to the earliest enabled task. rCheckEnabledTask
' drives every reload. It resets the weekday dates and reads each file into a ListBox in
' LSTSCHDTSK, then dispatches on the first line to ONCE, DAILY, WEEKLY or MONTHLY. Those may add a
' 9-cell row to mTasksDGV, and to the main grid when it is visible, plus a date in when__nextTASK
' unless the file name ends in "Disabled". After sorting, proxitask copies the earliest date into
' the next-show fields that SchedShow formats. Disable, delete and cancel-repeat edit the files
' and then reload.
Imports System.IO
Imports System.IO.Path
Imports System.Threading
Imports System.Diagnostics.Process
Imports System.Threading.Thread
Imports Microsoft.VisualBasic.FileIO.SpecialDirectories
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Security.Permissions
Imports System.Collections.ObjectModel

Namespace W8_Sidebar
Public Class PanelScheduler
    ''' <summary>
    ''' Folder that holds one text file per task; every read, rename, delete and rewrite below works
    ''' on files directly inside it.
    ''' </summary>
    Public sched As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Reminder"
    ''' <summary>
    ''' Hidden grid mirroring the visible task grid; its 9 columns must match the 9-element row
    ''' arrays built by ONCE, DAILY, WEEKLY and MONTHLY. Column 1 is the run date, 6 the task file
    ''' name, 7 the repeat value and 8 the time of day.
    ''' </summary>
    Public mTasksDGV As New DataGridView
    ''' <summary>
    ''' Next run dates of enabled tasks only; rCheckEnabledTask sorts it so index 0 is the earliest,
    ''' which GetProxiTask relies on.
    ''' </summary>
    Public when__nextTASK As New List(Of Date)
    ''' <summary>
    ''' Created fresh for each ListTasksByFrequency pass and set back to Nothing afterwards, so the
    ''' four frequency handlers can use it only during that pass.
    ''' </summary>
    Private ckr As rCKRepeater
    ''' <summary>
    ''' Today as dd-MMM-yyyy text, parsed back so retus gets midnight rather than the current time.
    ''' </summary>
    Private datebun As String = ""
    ''' <summary>
    ''' Sund to Satu hold the dates of the Sunday-to-Saturday week containing today, each with
    ''' today's time of day; retus holds tomorrow at midnight. TrySetWeekDaysDifference fills them
    ''' and must run before DAILY and WEEKLY read them.
    ''' </summary>
    Dim retus As New Date, Sund As New Date, Mond As New Date, Tues As New Date, Wedn As New Date, Thur As New Date, Frid As New Date, Satu As New Date
    ''' <summary>
    ''' Holds the frequency line of the task being dispatched; emptied before and after each pass.
    ''' </summary>
    Private kfel As String = ""
    ''' <summary>
    ''' One ListBox per task file, named after the file without extension, one item per line. Filled
    ''' by GetSchedInfos and still needed by CheckForSameTimeSchedule, so it is cleaned only after
    ''' that step.
    ''' </summary>
    Public LSTSCHDTSK As New List(Of System.Windows.Forms.ListBox)
    Public torun As String = "", toweb As String = "", toplay As String = "", taskName As String = ""
    ''' <summary>
    ''' proxitask gives nextshowtime, nextshowhour and nextshowdate the same earliest date; they
    ''' differ only in the format SchedShow applies. nextshowresult is the time left until that date
    ''' and turns negative once it passes.
    ''' </summary>
    Private nextshowdate As New Date, nextshowhour As New Date, nextshowtime As New Date, nextshowresult As New TimeSpan
    Public allcheckedtask As New ListBox
    ''' <summary>
    ''' True while the panel shows the countdown instead of the clock; set only by ShowFirstTask,
    ''' cleared by HideFirstTask and by a reload that finds no enabled task.
    ''' </summary>
    Private show__next_task As Boolean
    ''' <summary>
    ''' Full rows (layout in GetDGVFullRowCellsCollection) of enabled tasks whose date cell equals
    ''' another row's; cleared at the start of each reload.
    ''' </summary>
    Public waitingList As New List(Of String())
    ''' <summary>
    ''' When True, the next CleanAfterSearchAllTasks disposes the loaded task ListBoxes and sets
    ''' this back to False.
    ''' </summary>
    Public delay__TskLstClean As Boolean = False
    ''' <summary>
    ''' Held False while ShowFirstTask or HideFirstTask switch the display, so
    ''' SwitchBetweenNowAndNextTask does nothing during that window.
    ''' </summary>
    Public stopstartformatchange As Boolean = True
    ''' <summary>
    ''' Match counter reset on every SortDGVDuplicates call; only whether it is zero matters.
    ''' </summary>
    Dim ccdgb As Integer

    ''' <summary>
    ''' Sets up the hidden grid before anything fills it and hides the labels that belong to
    ''' countdown mode. It then starts the delayed first load instead of reading the task folder
    ''' inside the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Location = New Point(0, 3)
        mTasksDGV.ColumnCount = 9
        mTasksDGV.AllowUserToAddRows = False
        mTasksDGV.Rows.Clear()
        LabelInTm.Visible = False
        LabelAtTm.Visible = False
        LabelOnDate.Visible = False
        LabelMainShowNextTsk.BringToFront()
        Application.DoEvents()
        rCreateDelayedThread()
    End Sub
    ''' <summary>
    ''' Clears the clean-up flag only when the reminder tab is not already selected. It then lets
    ''' pending UI messages run and waits briefly before asking the main info window to show that
    ''' tab.
    ''' </summary>
    Private Sub LabelReminder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelReminder.Click
        If Not W8_Main_Info.TabMainInfo.SelectedTab Is W8_Main_Info.TabMainInfo.TabPages("TabPageReminder") Then delay__TskLstClean = False
        Application.DoEvents()
        Thread.Sleep(100)
        W8_Main_Info.MeShowTabPageSysInfos("TabPageReminder")
    End Sub
    ''' <summary>
    ''' Copies the earliest upcoming date into the three next-show fields and computes the remaining
    ''' span. Only an exact tie with the current time takes the else branch, which restores the idle
    ''' "Reminder"/"Show" captions and hides the countdown labels.
    ''' </summary>
    Public Sub proxitask()
        Dim st As Date = GetProxiTask(), qs As Double = CDate(st).CompareTo(Now())
        If qs <> 0 Then
            LabelMainShowNextTsk.Visible = True
            nextshowtime = st
            nextshowhour = st
            nextshowdate = st
            nextshowresult = st - Now()
        Else
            LabelReminder.Text = "Reminder"
            LabelMainShowNextTsk.Text = "Show"
            LabelMainShowNextTsk.Visible = False
            LabelInTm.Visible = False : LabelAtTm.Visible = False : LabelOnDate.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Index 0 is the earliest date only after the sort in rCheckEnabledTask; with no enabled task
    ''' the current time is returned.
    ''' </summary>
    Public Function GetProxiTask() As Date
        If when__nextTASK.Count > 0 Then
            Return when__nextTASK(0)
        Else
            Return Date.Now
        End If
    End Function
    ''' <summary>
    ''' Scans the hidden grid instead of when__nextTASK. It parses the date cell of each row whose
    ''' file name lacks "Disabled", sorts the dates and returns the first one later than now. An
    ''' empty list gives now; if every date is past, the loop ends without a Return and the result
    ''' stays the default Date set on the first line.
    ''' </summary>
    Public Function oldGetProxiTask() As Date
        oldGetProxiTask = Nothing
        Dim mjs As New List(Of Date)
        mjs.Clear()
        For ndx As Integer = 0 To Form1.reminder__Pan.mTasksDGV.Rows.Count - 1
            If GetDGVCellValueTS(ndx) Then
                Dim qdts As Date = ConvertDGVCellValToDate(ndx)
                mjs.Add(qdts)
            End If
        Next
        mjs.Sort()
        If mjs.Count > 0 Then
            For Each tok As Date In mjs
                If tok.CompareTo(Now()) > 0 Then
                    Return tok
                End If
            Next
        Else
            Return Now()
        End If
    End Function
    ''' <summary>
    ''' True when the row's file-name cell (column 6) lacks "Disabled", the marker
    ''' DisableSelectedTask writes into file names.
    ''' </summary>
    Private Function GetDGVCellValueTS(ByVal xv As Integer) As Boolean
        If Not Form1.reminder__Pan.mTasksDGV.Rows.Item(xv).Cells(6).Value.ToString.Contains("Disabled") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Parses the row's date cell (column 1), whose text comes from the row arrays built below,
    ''' e.g. "dd-MMM-yyyy HH:mm:ss" in WEEKLY and MONTHLY.
    ''' </summary>
    Private Function ConvertDGVCellValToDate(ByVal zx As Integer) As Date
        Dim coz As String = Form1.reminder__Pan.mTasksDGV.Rows.Item(zx).Cells(1).Value.ToString, rti As Date = Convert.ToDateTime(coz)
        Return rti
    End Function
    ''' <summary>
    ''' Picks the layout from tms.Days but formats the nextshowresult field, so callers pass that
    ''' field. Example: 3 h 4 min 0 s gives "03:04:00"; 1 day 2 h 5 min 9 s goes to
    ''' GetTimeSpanOneDays and gives "1 day+02:05:09".
    ''' </summary>
    Private Function ShowTimeSpan(ByVal tms As TimeSpan) As String
        If tms.Days = 0 Then
            Return formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        Else
            Return GetTimeSpanOneDays(tms)
        End If
    End Function
    ''' <summary>
    ''' The singular "day" is used only for exactly one day; 2 days 0 h 30 min 0 s gives "2
    ''' days+00:30:00".
    ''' </summary>
    Private Function GetTimeSpanOneDays(ByVal tms As TimeSpan) As String
        If tms.Days = 1 Then
            Return nextshowresult.Days.ToString() & " day+" & formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        Else
            Return nextshowresult.Days.ToString() & " days+" & formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        End If
    End Function
    Private Sub LblMainFormTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMainFormTime.TextChanged
        ' While the next task is shown and the remaining span has passed, the label shows
        ' "00:00:00" instead of a negative countdown.
        If show__next_task AndAlso CheckIfMinusString() Then LblMainFormTime.Text = "00:00:00"
    End Sub
    ''' <summary>
    ''' Builds the same h:m:s text as ShowTimeSpan and looks for a minus sign. formnum pads any
    ''' value below 10, so a negative part such as -5 becomes "0-5", and the "-" shows as soon as
    ''' the task time has passed.
    ''' </summary>
    Private Function CheckIfMinusString() As Boolean
        Dim ekk As String = formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        Return (ekk.Contains("-"))
    End Function
    Public Sub SwitchBetweenNowAndNextTask()
        If stopstartformatchange Then
            If show__next_task Then
                SchedShow()
            Else
                ShowDTime()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the remaining span from the stored next time on every call, so repeated calls
    ''' make the countdown tick. The month and year labels show the task's time of day and its date
    ''' instead of the weekday and today's date.
    ''' </summary>
    Private Sub SchedShow()
        nextshowresult = nextshowtime - Now()
        LblMainFormTime.Text = ShowTimeSpan(nextshowresult)
        LblMainFormMonth.Text = nextshowhour.ToString("HH:mm")
        LblMainFormYear.Text = nextshowdate.ToString("dd, MMM, yyyy")
    End Sub
    ''' <summary>
    ''' Clock mode: time with seconds, weekday name and full date, with any formatting error
    ''' ignored.
    ''' </summary>
    Private Sub ShowDTime()
        Try
            LblMainFormTime.Text = Now.ToString("HH:mm:ss")
            LblMainFormMonth.Text = Now.ToString("dddd")
            LblMainFormYear.Text = Now.ToString("dd, MMMM, yyyy")
        Catch x As Exception
        End Try
    End Sub
    Private Sub LabelReminder_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelReminder.MouseEnter
        Form1.ToolTip1.SetToolTip(LabelReminder, "Open Reminder")
    End Sub
    Private Sub LabelMainShowNextTsk_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelMainShowNextTsk.MouseEnter
        If LabelMainShowNextTsk.Text = "Show" Then
            Form1.ToolTip1.SetToolTip(LabelMainShowNextTsk, "Show" & vbCrLf & "Next Task")
        ElseIf LabelMainShowNextTsk.Text = "Hide" Then
            Form1.ToolTip1.SetToolTip(LabelMainShowNextTsk, "Hide" & vbCrLf & "Next Task")
        End If
    End Sub
    ''' <summary>
    ''' Toggles by the label's current caption, which ShowFirstTask and HideFirstTask swap between
    ''' "Show" and "Hide".
    ''' </summary>
    Private Sub LabelMainShowNextTsk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelMainShowNextTsk.Click
        If allcheckedtask.Items.Count > -1 Then
            If LabelMainShowNextTsk.Text = "Show" Then
                ShowFirstTask()
            ElseIf LabelMainShowNextTsk.Text = "Hide" Then
                HideFirstTask()
            End If
        End If
        LabelMainShowNextTsk.BringToFront()
    End Sub
    ''' <summary>
    ''' Switches to countdown mode. SchedShow runs before proxitask, so the labels first use the
    ''' next-show values from the last reload; proxitask then refreshes those fields for the next
    ''' SwitchBetweenNowAndNextTask call. The Finally re-enables switching even if a step throws.
    ''' </summary>
    Private Sub ShowFirstTask()
        stopstartformatchange = False
        Try
            If LabelMainShowNextTsk.Text = "Show" Then
                SchedShow()
                proxitask()
                LabelReminder.Text = "Next task"
                LabelMainShowNextTsk.Text = "Hide"
                LabelInTm.Visible = True : LabelAtTm.Visible = True : LabelOnDate.Visible = True
                show__next_task = True
            End If
        Catch ex As Exception
        Finally
            stopstartformatchange = True
        End Try
    End Sub
    ''' <summary>
    ''' Switches back to clock mode. Clearing show__next_task first stops
    ''' LblMainFormTime_TextChanged from replacing the plain time with zeros.
    ''' </summary>
    Private Sub HideFirstTask()
        stopstartformatchange = False
        Try
            If LabelMainShowNextTsk.Text = "Hide" Then
                show__next_task = False
                ShowDTime()
                LabelReminder.Text = "Reminder"
                LabelMainShowNextTsk.Text = "Show"
                LabelInTm.Visible = False : LabelAtTm.Visible = False : LabelOnDate.Visible = False
            End If
        Catch ex As Exception
        Finally
            stopstartformatchange = True
        End Try
    End Sub
    ''' <summary>
    ''' Marks a task disabled by renaming its file: the part before the first "-" gets
    ''' "-Disabled.txt", so "Call-7" becomes "Call-Disabled.txt". Loaded names then end in
    ''' "Disabled", so the reload still lists the task but keeps it out of when__nextTASK and
    ''' waitingList. An exception on any file leaves the sub at once, skipping the UI update and the
    ''' reload.
    ''' </summary>
    Public Sub DisableSelectedTask(ByVal taskName As String)
        If Not taskName = "" Then
            Dim vfs As String = taskName.Split("-")(0), crs As String = vfs & "-Disabled.txt"
            Dim PackFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(sched)
            For Each vfil As String In PackFiles
                Try
                    ' RenameFile takes a bare new name, so the file stays in the task folder; the
                    ' match ignores the extension.
                    If GetFileNameWithoutExtension(vfil) = taskName Then My.Computer.FileSystem.RenameFile(vfil, crs)
                Catch ex As Exception
                    Exit Sub
                End Try
            Next
            ' Greys out the open task window's announce and repeat controls.
            If Remember.Visible Then
                Remember.LabelAnnounce.Enabled = False
                Remember.LabelRepT.Enabled = False
                Remember.LabelRepT.Enabled = False
                Remember.LabelHrs.Enabled = False
                Remember.ButtonCancelRepeat.Enabled = False
            End If
            vfs = Nothing
            crs = Nothing
            PackFiles = Nothing
            ' Reloads only when the task window's pending label is hidden; the flag makes that
            ' reload dispose the task ListBoxes afterwards.
            If Remember.LabelPending.Visible = False Then
                delay__TskLstClean = True
                rCheckEnabledTask()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes every file in the task folder whose name without extension equals taskName, ignoring
    ''' per-file errors. It then closes the task window and reloads under the same pending-label
    ''' condition as DisableSelectedTask.
    ''' </summary>
    Public Sub DeleteTheTask(ByVal taskName As String)
        If Not taskName = "" Then
            Dim PackFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(sched)
            For Each vfil As String In PackFiles
                Try
                    Dim mpz As String = GetFileNameWithoutExtension(vfil)
                    If mpz = taskName Then My.Computer.FileSystem.DeleteFile(vfil)
                Catch ex As Exception
                End Try
            Next

            PackFiles = Nothing
            Remember.Close()
            If Remember.LabelPending.Visible = False Then
                delay__TskLstClean = True
                rCheckEnabledTask()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns off repetition by rewriting the task's last line to "Repeat*00:00", the value
    ''' RepeatOrNot also returns for a task with no repeat line. Lines of every file with a matching
    ''' name are appended into one list, and the rewrite goes to the last matching path.
    ''' </summary>
    Public Sub CancelRepeat(ByVal taskName As String)
        Dim ksui As New ListBox
        ksui.Items.Clear()

        Dim PackFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(sched), beau As String = ""
        For Each vfil As String In PackFiles
            Try
                If GetFileNameWithoutExtension(vfil) = taskName Then
                    beau = vfil
                    ksui.Items.AddRange(File.ReadAllLines(vfil))
                End If
            Catch ex As Exception
            End Try
        Next
        ' Nothing is written when no file matched or the last line is not a repeat line.
        If ksui.Items.Count > 0 Then
            Dim idx As Integer = ksui.Items.Count - 1
            If ksui.Items.Item(idx).ToString.StartsWith("Repeat*") Then
                ksui.Items.RemoveAt(idx)
                ksui.Update()
                ksui.Refresh()
                Dim norep As String = "Repeat*00:00"
                ksui.Items.Add(norep)
                ' False means overwrite, so the file keeps its old lines with only the last one
                ' replaced.
                Using break As StreamWriter = New StreamWriter(beau, False)
                    For xd As Integer = 0 To ksui.Items.Count - 1 Step 1
                        Dim dxser As String = ksui.Items.Item(xd).ToString
                        break.WriteLine(dxser)
                    Next
                End Using
                Remember.LabelAnnounce.Text = "This task will" & vbCrLf & "not be repeated"
                Remember.LabelRepT.Text = "00 : 00"
                Remember.LabelRepT.Enabled = False
                Remember.LabelHrs.Enabled = False
                Remember.ButtonCancelRepeat.Enabled = False
                If Remember.LabelPending.Visible = False Then
                    delay__TskLstClean = True
                    rCheckEnabledTask()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' While the new-task panel is open, unchecks its repeat box and resets the task window's
    ''' repeat display to the no-repeat state; any error is ignored.
    ''' </summary>
    Public Sub WorkOnTrySchedule()
        Try
            If W8_Main_Info.PanelRemSetNewTsk.Visible Then
                Try
                    W8_Main_Info.CBXSetTskRepeat.CheckState = CheckState.Unchecked
                    Remember.LabelAnnounce.Text = "This task will" & vbCrLf & "not be repeated"
                    Remember.LabelRepT.Text = "00 : 00"
                    Remember.LabelRepT.Enabled = False
                    Remember.LabelHrs.Enabled = False
                    Remember.ButtonCancelRepeat.Enabled = False
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Runs only when clean-up was requested. It clears and disposes each loaded ListBox and
    ''' empties LSTSCHDTSK, and the Finally resets the flag so one request cleans once.
    ''' </summary>
    Public Sub CleanAfterSearchAllTasks()
        If delay__TskLstClean Then
            Try
                Try
                    If LSTSCHDTSK.Count > 0 Then
                        For Each stm As ListBox In LSTSCHDTSK
                            stm.Items.Clear()
                            stm.Dispose()
                        Next
                    End If
                    LSTSCHDTSK.Clear()
                Catch ex As Exception
                End Try
            Finally
                delay__TskLstClean = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sorts the hidden grid with DateTimeRowComparer in ascending order; an empty grid is left
    ''' alone and sort errors are ignored.
    ''' </summary>
    Private Sub mtDGVTasksSortByDate()
        If mTasksDGV.Rows.Count > 0 Then

            Try
                Dim mt As New DateTimeRowComparer(SortOrder.Ascending)
                mTasksDGV.Sort(mt)
            Catch ex As Exception
            End Try
        End If
    End Sub
#Region "other reminder functions"
    ''' <summary>
    ''' Starts the first load on a background thread so the constructor returns at once;
    ''' IsBackground lets the process exit without waiting for it.
    ''' </summary>
    Private Sub rCreateDelayedThread()
        Dim thready As New Thread(AddressOf rStartAfterDelay)
        thready.IsBackground = True
        thready.Start()
    End Sub
    ''' <summary>
    ''' Waits 2.5 seconds, then runs rCheckEnabledTask on the control's UI thread through Invoke,
    ''' because the reload touches grids, labels and timers.
    ''' </summary>
    Private Sub rStartAfterDelay()
        Sleep(2500)
        Try
            If Me.InvokeRequired Then
                Dim setme As MethodInvoker = New MethodInvoker(AddressOf rCheckEnabledTask)
                Me.Invoke(setme)
            Else
                rCheckEnabledTask()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub StopMyTasksTimers()
        WaitTSKTimer.Stop()
        RunningTSKTimer.Stop()
    End Sub
    ''' <summary>
    ''' Full reload of all tasks, in an order that matters. Weekday dates are reset first because
    ''' DAILY and WEEKLY read them, and timers stop so no tick sees half-built lists. Grids and
    ''' lists are emptied so rows are not duplicated. After reading, the grids are sorted and the
    ''' run timer restarts. Same-time tasks are gathered while LSTSCHDTSK still holds its ListBoxes,
    ''' and when__nextTASK is sorted so proxitask takes the earliest; only then are the ListBoxes
    ''' cleaned.
    ''' </summary>
    Public Sub rCheckEnabledTask()
        waitingList.Clear()
        TrySetWeekDaysDifference()
        WaitTSKTimer.Stop()
        RunningTSKTimer.Stop()
        LSTSCHDTSK.Clear()
        when__nextTASK.Clear()
        Try
            If W8_Main_Info.DGVTasks.Rows.Count > 0 Then W8_Main_Info.DGVTasks.Rows.Clear()
        Catch ex As Exception
        End Try
        If mTasksDGV.Rows.Count > 0 Then mTasksDGV.Rows.Clear()
        kfel = ""
        Sleep(100)
        TryReadAllSchedule()
        Sleep(100)
        ' With no task file loaded none of these steps run, and the run timer stays stopped.
        If LSTSCHDTSK.Count > 0 Then
            If W8_Main_Info.Visible Then W8_Main_Info.DGVTasksSortByDate()
            mtDGVTasksSortByDate()
            RunningTSKTimer.Start()
            CheckForSameTimeSchedule()
            when__nextTASK.Sort()
            proxitask()
            CleanAfterSearchAllTasks()
        End If
        ' With no enabled date there is nothing to count down to, so the panel returns to clock
        ' mode and hides the toggle.
        If when__nextTASK.Count > 0 Then
            LabelMainShowNextTsk.Visible = True
        Else
            HideFirstTask()
            show__next_task = False
            LabelMainShowNextTsk.Visible = False
            show__next_task = False
        End If
    End Sub
    ''' <summary>
    ''' DateAdd with "w" adds whole days here. Example on a Wednesday (DayOfWeek 3): Sund is 3 days
    ''' back, Mond 2 back, Wedn is today and Satu 3 ahead, all at the current time of day. datebun
    ''' drops the time, so retus is tomorrow at 00:00. An error leaves the previous values.
    ''' </summary>
    Public Sub TrySetWeekDaysDifference()
        Try
            Sund = DateAdd("w", -(Now.DayOfWeek), Now)
            Mond = DateAdd("w", 1 - (Now.DayOfWeek), Now)
            Tues = DateAdd("w", 2 - (Now.DayOfWeek), Now)
            Wedn = DateAdd("w", 3 - (Now.DayOfWeek), Now)
            Thur = DateAdd("w", 4 - (Now.DayOfWeek), Now)
            Frid = DateAdd("w", 5 - (Now.DayOfWeek), Now)
            Satu = DateAdd("w", 6 - (Now.DayOfWeek), Now)
            datebun = Now.ToString("dd") & "-" & Now.ToString("MMM") & "-" & Now.ToString("yyyy")
            retus = Convert.ToDateTime(datebun).AddDays(1)
        Catch ex As Exception
        End Try
    End Sub
    Private Function StimeToRun(ByVal LISTE As ListBox) As String
        Return LISTE.Items(1).ToString.Split("*")(1)
    End Function
    Private Function WhatToRun(ByVal LISTE As ListBox) As String
        Return LISTE.Items(2).ToString.Split("*")(1)
    End Function
    Private Function WwwToOpen(ByVal LISTE As ListBox) As String
        Return LISTE.Items(3).ToString.Split("*")(1)
    End Function
    Private Function LabelMessage(ByVal LISTE As ListBox) As String
        Return LISTE.Items(4).ToString.Split("*")(1)
    End Function
    Private Function PlayWhat(ByVal LISTE As ListBox) As String
        Return LISTE.Items(5).ToString.Split("*")(1)
    End Function
    ''' <summary>
    ''' Reads the repeat value from the last line when it starts with "repeat*" in any case;
    ''' otherwise returns "00:00".
    ''' </summary>
    Private Function RepeatOrNot(ByVal LISTE As ListBox) As String
        Dim decime As Integer = LISTE.Items.Count - 1, zzpp As String = LISTE.Items(decime).ToString
        If zzpp.ToLower.StartsWith("repeat*") Then
            Return zzpp.Split("*")(1)
        Else
            Return "00:00"
        End If
    End Function
    ''' <summary>
    ''' Pads values below 10 with a leading zero: 7 gives "07", 12 gives "12", and -3 gives "0-3".
    ''' </summary>
    Private Function formnum(ByVal num As Integer) As String
        If num < 10 Then
            Return "0" & num.ToString
        Else
            Return num.ToString
        End If
    End Function
    Private Function CheckForRepeatedTask(ByVal lst As ListBox) As Integer
        Dim evi As Integer = lst.Items.Count - 1
        Dim teve As Integer = lst.Items.Count - 2
        Dim ek As String = lst.Items(evi).ToString
        If ek.ToLower.StartsWith("repeat*") Then
            Return teve
        Else
            Return evi
        End If
    End Function
    ''' <summary>
    ''' Moves a date from an earlier year into the current year, keeping month, day and time; dates
    ''' in the current or a later year are kept. A 29 February moved into a non-leap year makes the
    ''' Date constructor throw, which the MONTHLY loop catches, skipping that line.
    ''' </summary>
    Private Function AdjustDateYear(ByVal oldat As String) As Date
        Dim ndat As Date = Convert.ToDateTime(oldat)
        If ndat.Year < Now.Year Then
            Dim chdt As New Date(Now.Year, ndat.Month, ndat.Day, ndat.Hour, ndat.Minute, ndat.Second)
            Dim toretdt As String = chdt.ToString("dd-MMMM-yyyy HH:mm:ss")
            Return Convert.ToDateTime(toretdt)
        End If
        Return ndat
    End Function
    Private Function addweb(ByVal reg As String) As String
        If Not reg = "" And Not reg.StartsWith("www") And Not reg.StartsWith("http://") And Not reg.StartsWith("https://") And Not reg.StartsWith("ftp://") Then
            Return "http://www." + reg
        ElseIf reg.StartsWith("www") Then
            Return "http://" + reg
        Else
            Return reg
        End If
    End Function
    Private Function splitweb(ByVal web As String) As String
        If web.ToLower.StartsWith("http://") Then
            Dim mysplit As String = web.ToString.Substring(7), yass As String() = mysplit.ToString.Split("/"), ourweb As String = yass(0).ToString.Trim("/")
            Return ourweb
        ElseIf web.ToLower.StartsWith("https://") Then
            Dim mysplit As String = web.ToString.Substring(8), yass As String() = mysplit.ToString.Split("/"), ourweb As String = yass(0).ToString.Trim("/")
            Return ourweb
        ElseIf web.ToLower.StartsWith("ftp://") Then
            Dim mysplit As String = web.ToString.Substring(6), yass As String() = mysplit.ToString.Split("/"), ourweb As String = yass(0).ToString.Trim("/")
            Return ourweb
        Else
            Return web
        End If
    End Function
    ''' <summary>
    ''' Drops the first seven characters when the text starts with "windows" in any case, so
    ''' "Windows Ding" becomes " Ding".
    ''' </summary>
    Private Function splwin(ByVal win As String) As String
        If win.ToLower.StartsWith("windows") Then
            Return win.ToString.Substring(7)
        Else
            Return win
        End If
    End Function
    ''' <summary>
    ''' Compares the date cell of every row with every other row, so both rows of a matching pair
    ''' are visited. Each matching row that is enabled and not yet listed goes into waitingList
    ''' once, as its full cell set.
    ''' </summary>
    Private Sub CheckForSameTimeSchedule()
        If mTasksDGV.Rows.Count > 0 Then
            For fo As Integer = 0 To mTasksDGV.Rows.Count - 1
                For ff As Integer = 0 To mTasksDGV.Rows.Count - 1
                    If Not ff = fo Then
                        Dim kt1 As String = mTasksDGV.Rows.Item(fo).Cells(1).Value.ToString
                        Dim kt2 As String = mTasksDGV.Rows.Item(ff).Cells(1).Value.ToString
                        If kt2 = kt1 Then
                            Dim kt3 As String = mTasksDGV.Rows.Item(ff).Cells(6).Value.ToString
                            If Not kt3.Contains("Disabled") Then
                                If SortDGVDuplicates(kt3, waitingList) Then
                                    Dim zz As String() = GetDGVFullRowCellsCollection(ff)
                                    waitingList.Add(zz)
                                    zz = Nothing
                                End If
                            End If
                            kt3 = Nothing
                        End If
                        kt1 = Nothing : kt2 = Nothing
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no waitingList entry has sr as its file-name element (index 7). The
    ''' "Disabled" branch is reached only with an empty list; an enabled name there leaves ccdgb at
    ''' 0 and gives True.
    ''' </summary>
    Private Function SortDGVDuplicates(ByVal sr As String, ByVal lst As List(Of String())) As Boolean
        ccdgb = 0
        If lst.Count > 0 Then
            For Each mg As String() In lst
                If mg(7) = sr Then ccdgb += 1
            Next
        ElseIf sr.Contains("Disabled") Then
            ccdgb += 1
        Else
            ccdgb = 0
        End If
        If ccdgb = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds the waiting-list record for a row: index 1 date, 2 message, 3 sound, 4 what to run, 5
    ''' web address, 6 time of day, 7 file name, 8 repeat value. The sound, run and web entries come
    ''' raw from the task's ListBox, not from the shortened display text in the grid.
    ''' </summary>
    Private Function GetDGVFullRowCellsCollection(ByVal rw As Integer) As String()
        Dim listb As System.Windows.Forms.ListBox = FindPendingListbox(rw)
        Dim countdown As String = "", frequency As String = "", timeun As String = "", website As String = "", label As String = "", playw As String = "", repeat As String = "", dtz As String = ""
        Dim timot As String = mTasksDGV.Rows.Item(rw).Cells(1).Value.ToString, reptottask As String = mTasksDGV.Rows.Item(rw).Cells(2).Value.ToString
        playw = listb.Items.Item(5).ToString.Split("*")(1)
        timeun = listb.Items.Item(2).ToString.Split("*")(1)
        website = listb.Items.Item(3).ToString.Split("*")(1)
        dtz = mTasksDGV.Rows.Item(rw).Cells(8).Value.ToString
        countdown = mTasksDGV.Rows.Item(rw).Cells(6).Value.ToString
        frequency = mTasksDGV.Rows.Item(rw).Cells(7).Value.ToString
        Return New String() {"", timot, reptottask, playw, timeun, website, dtz, countdown, frequency}
    End Function
    ''' <summary>
    ''' Finds the loaded ListBox whose Name equals the row's file-name cell; with no match a new
    ''' empty ListBox is returned. The function is Shared, so it reaches the panel through
    ''' Form1.reminder__Pan instead of Me.
    ''' </summary>
    Private Shared Function FindPendingListbox(ByVal rw As Integer) As ListBox
        Dim truTsk As New ListBox, sd As String = Form1.reminder__Pan.mTasksDGV.Rows.Item(rw).Cells(6).Value.ToString
        For Each RoF As ListBox In Form1.reminder__Pan.LSTSCHDTSK
            If RoF.Name = sd Then
                truTsk.Name = RoF.Name
                truTsk = RoF
            End If
        Next
        Return truTsk
    End Function
    Private Sub TryReadAllSchedule()
        GetSchedInfos()
        If LSTSCHDTSK.Count > 0 Then ListTasksByFrequency()
    End Sub
    ''' <summary>
    ''' Loads each file in the task folder into a ListBox named after the file. Files of 20 bytes or
    ''' less are deleted instead of loaded, and errors on one file are ignored so the rest still
    ''' load.
    ''' </summary>
    Private Sub GetSchedInfos()
        Dim mapac As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(sched)
        For Each pk As String In mapac
            Try
                Dim psp As FileInfo = My.Computer.FileSystem.GetFileInfo(pk)
                If psp.Length > 20 Then
                    Dim xlb As New ListBox, w As String = pk
                    xlb.Name = System.IO.Path.GetFileNameWithoutExtension(w)
                    xlb.Items.AddRange(File.ReadAllLines(w))
                    LSTSCHDTSK.Add(xlb)
                ElseIf psp.Length <= 20 Then
                    Try
                        My.Computer.FileSystem.DeleteFile(pk)
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Dispatches each loaded task on its exact first line; a task whose first line matches none of
    ''' the four cases gets no row. Each handler sits in its own Try, so a malformed file drops only
    ''' that task.
    ''' </summary>
    Private Sub ListTasksByFrequency()
        ckr = New rCKRepeater
        If LSTSCHDTSK.Count > 0 Then
            For Each pk As ListBox In LSTSCHDTSK
                Try
                    Dim xl As String = pk.Items(0).ToString
                    kfel = xl
                    Select Case kfel
                        Case "Frequency*Once"
                            Try
                                ONCE(pk)
                            Catch ex As Exception
                            End Try
                        Case "Frequency*Every Day"
                            Try
                                DAILY(pk)
                            Catch ex As Exception
                            End Try
                        Case "Frequency*Days of the Week"
                            Try
                                WEEKLY(pk)
                            Catch ex As Exception
                            End Try
                        Case "Frequency*Monthly"
                            Try
                                MONTHLY(pk)
                            Catch ex As Exception
                            End Try
                    End Select
                Catch ex As Exception
                End Try
            Next


        End If
        kfel = ""
        ckr = Nothing
    End Sub
    Private Sub ONCE(ByRef LISTE As ListBox)
        Dim timetorun As String = StimeToRun(LISTE)
        Dim runwhat As String = WhatToRun(LISTE)
        Dim webtoopen As String = WwwToOpen(LISTE)
        Dim labeltext As String = LabelMessage(LISTE)
        Dim playfile As String = PlayWhat(LISTE)
        Dim repeatstate As String = RepeatOrNot(LISTE)
        Dim date__now As String = Convert.ToDateTime(LISTE.Items(6).ToString.Split("*")(1)).ToString("dd-MMM-yyyy")
        Dim killrepeat As String = ckr.RetriveDateWithRepeat(date__now, timetorun, repeatstate)
        Dim goodcheck As Date = Convert.ToDateTime(killrepeat)
        If goodcheck.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
            Try
                Dim countdown As String, timeun As String, website As String, label As String, playw As String, rss As TimeSpan = goodcheck - DateTime.Now
                playw = splwin(System.IO.Path.GetFileNameWithoutExtension(playfile))
                label = splwin(System.IO.Path.GetFileNameWithoutExtension(runwhat))
                website = splitweb(addweb(webtoopen))
                timeun = label + "  " + vbCrLf + website
                ' Countdown text is "02 Days", a line break, then "05:07:09", taken from the span
                ' to the run time.
                countdown = formnum(rss.Days) & " Days" & vbCrLf & formnum(rss.Hours) & ":" & formnum(rss.Minutes) & ":" & formnum(rss.Seconds)
                Dim array() As String = New String() {"", killrepeat, labeltext, countdown, playw, timeun, LISTE.Name, repeatstate, timetorun}
                If W8_Main_Info.Visible Then W8_Main_Info.DGVTasks.Rows.Add(array)
                Form1.reminder__Pan.mTasksDGV.Rows.Add(array)
                ' Disabled tasks keep their grid row but stay out of the next-task list.
                If Not LISTE.Name.EndsWith("Disabled") Then when__nextTASK.Add(goodcheck)
                array = Nothing : countdown = Nothing : timeun = Nothing : website = Nothing : label = Nothing : playw = Nothing : rss = Nothing
            Catch ex As Exception
            End Try
        Else
            Try
                My.Computer.FileSystem.DeleteFile(sched & "\" & LISTE.Name & ".txt")
            Catch ex As Exception

            End Try
        End If
        goodcheck = Nothing : killrepeat = Nothing : date__now = Nothing
    End Sub
    ''' <summary>
    ''' Daily task: today's date and the time of day go through ckr with the repeat value. If that
    ''' is more than 5 seconds ahead it is used; otherwise tomorrow (retus) at the plain time of day
    ''' with seconds 00 is used, without the repeat shift.
    ''' </summary>
    Private Sub DAILY(ByRef LISTE As ListBox)
        Dim timetorun As String = StimeToRun(LISTE)
        Dim runwhat As String = WhatToRun(LISTE)
        Dim webtoopen As String = WwwToOpen(LISTE)
        Dim labeltext As String = LabelMessage(LISTE)
        Dim playfile As String = PlayWhat(LISTE)
        Dim repeatstate As String = RepeatOrNot(LISTE)
        Dim dateNow As String = Now.ToString("dd-MMM-yyyy")
        Dim killrepeat As String = ckr.RetriveDateWithRepeat(dateNow, timetorun, repeatstate)
        Dim goodcheck As Date = Convert.ToDateTime(killrepeat)
        If goodcheck.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
            Try
                Dim neu As String = killrepeat, formatNeu As DateTime = Convert.ToDateTime(neu)
                Dim countdown As String, timeun As String, website As String, label As String, playw As String, rss As TimeSpan = formatNeu - DateTime.Now
                playw = splwin(System.IO.Path.GetFileNameWithoutExtension(playfile))
                label = splwin(System.IO.Path.GetFileNameWithoutExtension(runwhat))
                website = splitweb(addweb(webtoopen))
                timeun = label + "  " + vbCrLf + website
                countdown = formnum(rss.Days) & " Days" & vbCrLf & formnum(rss.Hours) & ":" & formnum(rss.Minutes) & ":" & formnum(rss.Seconds)
                Dim array() As String = New String() {"", neu, labeltext, countdown, playw, timeun, LISTE.Name, repeatstate, timetorun}
                If W8_Main_Info.Visible Then W8_Main_Info.DGVTasks.Rows.Add(array)
                Form1.reminder__Pan.mTasksDGV.Rows.Add(array)
                If Not LISTE.Name.EndsWith("Disabled") Then when__nextTASK.Add(formatNeu)
                array = Nothing : countdown = Nothing : timeun = Nothing : website = Nothing : label = Nothing : playw = Nothing : rss = Nothing : neu = Nothing : formatNeu = Nothing
            Catch ex As Exception
            End Try
        ElseIf goodcheck.CompareTo(DateTime.Now.AddSeconds(5)) <= 0 Then
            Try
                ' Example: time "07:15" gives retus's date followed by " 07:15:00".
                Dim tomXm As String = retus.ToString("dd-MMM-yyyy") + " " + timetorun + ":00", formatNeu As DateTime = Convert.ToDateTime(tomXm)
                Dim countdown As String, timeun As String, website As String, label As String, playw As String, rss As TimeSpan = formatNeu - DateTime.Now
                playw = splwin(System.IO.Path.GetFileNameWithoutExtension(playfile))
                label = splwin(System.IO.Path.GetFileNameWithoutExtension(runwhat))
                website = splitweb(addweb(webtoopen))
                timeun = label + "  " + vbCrLf + website
                countdown = formnum(rss.Days) & " Days" & vbCrLf & formnum(rss.Hours) & ":" & formnum(rss.Minutes) & ":" & formnum(rss.Seconds)
                Dim array() As String = New String() {"", tomXm, labeltext, countdown, playw, timeun, LISTE.Name, repeatstate, timetorun}
                If W8_Main_Info.Visible Then W8_Main_Info.DGVTasks.Rows.Add(array)
                Form1.reminder__Pan.mTasksDGV.Rows.Add(array)
                If Not LISTE.Name.EndsWith("Disabled") Then when__nextTASK.Add(formatNeu)
                array = Nothing : countdown = Nothing : timeun = Nothing : website = Nothing : label = Nothing : playw = Nothing : rss = Nothing : tomXm = Nothing : formatNeu = Nothing
            Catch ex As Exception
            End Try
            timetorun = Nothing : runwhat = Nothing : webtoopen = Nothing : labeltext = Nothing : playfile = Nothing : repeatstate = Nothing : dateNow = Nothing : killrepeat = Nothing : goodcheck = Nothing
        End If
    End Sub
    Private Sub WEEKLY(ByRef LISTE As ListBox)
        Dim timetorun As String = StimeToRun(LISTE)
        Dim runwhat As String = WhatToRun(LISTE)
        Dim webtoopen As String = WwwToOpen(LISTE)
        Dim labeltext As String = LabelMessage(LISTE)
        Dim playfile As String = PlayWhat(LISTE)
        Dim repeatstate As String = RepeatOrNot(LISTE)
        Dim ReThrst As New List(Of Date)
        ReThrst.Clear()
        Dim dateNow As String = Now.ToString("dd-MMM-yyyy")
        Dim killrepeat As String = ckr.RetriveDateWithRepeat(dateNow, timetorun, repeatstate)
        Dim time As String = timetorun
        ' Each weekday gets the task's own time, and the seconds are forced to 00.
        Dim timeshop As String = " " & time & ":00"
        Dim stemp As Date
        If Not LISTE.Items(6).ToString = "Day1*" Then
            Dim svft As String = Mond.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(svft)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(7).ToString = "Day2*" Then
            Dim dvft As String = Tues.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(dvft)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(8).ToString = "Day3*" Then
            Dim tvft As String = Wedn.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(tvft)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(9).ToString = "Day4*" Then
            Dim kvft As String = Thur.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(kvft)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(10).ToString = "Day5*" Then
            Dim fvft As String = Frid.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(fvft)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(11).ToString = "Day6*" Then
            Dim vtss As String = Satu.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(vtss)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        If Not LISTE.Items(12).ToString = "Day7*" Then
            Dim sdz As String = Sund.ToLongDateString + timeshop
            Dim sn As Date = Convert.ToDateTime(sdz)
            If sn.CompareTo(DateTime.Now.AddSeconds(5)) > 0 Then
                ReThrst.Add(sn)
            ElseIf sn.CompareTo(Now) <= 0 Then
                ReThrst.Add(sn.AddDays(7))
            End If
            sn = Nothing
        End If
        ' The repeat-shifted time applies only to today, and only when today is a selected day.
        Dim tdIx As Integer = If(Now.DayOfWeek = DayOfWeek.Sunday, 12, 5 + CInt(Now.DayOfWeek))
        Dim rtDt As Date = Convert.ToDateTime(killrepeat)
        If rtDt > Date.Now.AddSeconds(5) AndAlso LISTE.Items(tdIx).ToString <> "Day" & (tdIx - 5) & "*" Then ReThrst.Add(rtDt)
        ReThrst.Sort()
        Try
            ' After the sort, item 0 is the earliest candidate; with no candidate the list is
            ' empty, Item(0) throws and the Try skips the row.
            stemp = ReThrst.Item(0)
            Dim goodcheck As String = stemp.ToString("dd-MMM-yyyy HH:mm:ss")
            Dim countdown As String, timeun As String, website As String, label As String, playw As String, rss As TimeSpan = stemp - DateTime.Now
            playw = splwin(System.IO.Path.GetFileNameWithoutExtension(playfile))
            label = splwin(System.IO.Path.GetFileNameWithoutExtension(runwhat))
            website = splitweb(addweb(webtoopen))
            timeun = label + "  " + vbCrLf + website
            countdown = formnum(rss.Days) & " Days" & vbCrLf & formnum(rss.Hours) & ":" & formnum(rss.Minutes) & ":" & formnum(rss.Seconds)
            Dim array() As String = New String() {"", goodcheck, labeltext, countdown, playw, timeun, LISTE.Name, repeatstate, timetorun}
            If W8_Main_Info.Visible Then W8_Main_Info.DGVTasks.Rows.Add(array)
            Form1.reminder__Pan.mTasksDGV.Rows.Add(array)
            If Not LISTE.Name.EndsWith("Disabled") Then when__nextTASK.Add(stemp)
            array = Nothing : countdown = Nothing : timeun = Nothing : website = Nothing : label = Nothing : playw = Nothing : rss = Nothing : goodcheck = Nothing : stemp = Nothing
        Catch ex As Exception
        End Try
        timetorun = Nothing : runwhat = Nothing : webtoopen = Nothing : labeltext = Nothing : playfile = Nothing : repeatstate = Nothing
        dateNow = Nothing : killrepeat = Nothing : time = Nothing : timeshop = Nothing
        ReThrst.Clear()
    End Sub
    ''' <summary>
    ''' Monthly task: each date line from 6 up to the last non-repeat line that is longer than 18
    ''' characters is moved into the current year and passed through ckr.RetriveDateWithRepeat and
    ''' ckr.ExtractTimeFromStringDate. A result less than 5 seconds ahead is moved one year on and
    ''' passed through ckr again. The earliest of all candidates becomes the row.
    ''' </summary>
    Private Sub MONTHLY(ByRef LISTE As ListBox)
        Dim timetorun As String = StimeToRun(LISTE)
        Dim runwhat As String = WhatToRun(LISTE)
        Dim webtoopen As String = WwwToOpen(LISTE)
        Dim labeltext As String = LabelMessage(LISTE)
        Dim playfile As String = PlayWhat(LISTE)
        Dim repeatstate As String = RepeatOrNot(LISTE)
        Dim ReThrst As New List(Of Date)
        ReThrst.Clear()
        Dim decime As Integer = CheckForRepeatedTask(LISTE)
        For tz As Integer = 6 To decime
            Try
                Dim moaz As String = LISTE.Items(tz).ToString
                If moaz.Length > 18 Then
                    Dim teb As String = moaz.Split("*")(1), dto As Date = AdjustDateYear(teb)
                    Dim dner As String = dto.ToString("dd-MMM-yyyy"), killrepeat As String = ckr.RetriveDateWithRepeat(dner, timetorun, repeatstate), offred As Date = ckr.ExtractTimeFromStringDate(dner, killrepeat)
                    If offred.CompareTo(Date.Now.AddSeconds(5)) < 0 Then
                        Dim xumm As Date = offred.AddYears(1), toften As String = xumm.ToString("dd-MMM-yyyy")
                        Dim baka As String = ckr.RetriveDateWithRepeat(toften, timetorun, repeatstate)
                        offred = ckr.ExtractTimeFromStringDate(toften, baka)
                    End If
                    ReThrst.Add(offred)
                    offred = Nothing : killrepeat = Nothing : dner = Nothing : dto = Nothing : teb = Nothing
                End If
                moaz = Nothing
            Catch ex As Exception
            End Try
        Next
        ReThrst.Sort()
        Try
            Dim stemp As Date = ReThrst.Item(0)
            Dim goodcheck As String = stemp.ToString("dd-MMM-yyyy HH:mm:ss")
            Dim countdown As String, timeun As String, website As String, label As String, playw As String, rss As TimeSpan = stemp - DateTime.Now
            playw = splwin(System.IO.Path.GetFileNameWithoutExtension(playfile))
            label = splwin(System.IO.Path.GetFileNameWithoutExtension(runwhat))
            website = splitweb(addweb(webtoopen))
            timeun = label + "  " + vbCrLf + website
            countdown = formnum(rss.Days) & " Days" & vbCrLf & formnum(rss.Hours) & ":" & formnum(rss.Minutes) & ":" & formnum(rss.Seconds)
            Dim array() As String = New String() {"", goodcheck, labeltext, countdown, playw, timeun, LISTE.Name, repeatstate, timetorun}
            If W8_Main_Info.Visible Then W8_Main_Info.DGVTasks.Rows.Add(array)
            Form1.reminder__Pan.mTasksDGV.Rows.Add(array)
            If Not LISTE.Name.EndsWith("Disabled") Then when__nextTASK.Add(stemp)
            array = Nothing : countdown = Nothing : timeun = Nothing : website = Nothing : label = Nothing : playw = Nothing : rss = Nothing : goodcheck = Nothing : stemp = Nothing
        Catch ex As Exception
        End Try
        timetorun = Nothing : runwhat = Nothing : webtoopen = Nothing : labeltext = Nothing : playfile = Nothing : repeatstate = Nothing
        ReThrst.Clear()
        decime = 0
    End Sub

#End Region
#Region "run task"
    ''' <summary>
    ''' Marshals each tick onto the UI thread when needed and runs the due-task check; errors are
    ''' ignored so the timer keeps ticking.
    ''' </summary>
    Private Sub RunningTSKTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunningTSKTimer.Tick
        Try
            If Me.InvokeRequired Then
                Dim setme As MethodInvoker = New MethodInvoker(AddressOf RunScheduleTimerCheck)
                Me.Invoke(setme)
            Else
                RunScheduleTimerCheck()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Constructs a ScheduleTimerRunning and drops the reference; no field of this class changes
    ''' here.
    ''' </summary>
    Private Sub RunScheduleTimerCheck()
        Dim schTMRun As New ScheduleTimerRunning
        schTMRun = Nothing
    End Sub
    ''' <summary>
    ''' One-shot reload: sets the clean-up flag so the reload disposes the task ListBoxes, then
    ''' stops the timer, which rCheckEnabledTask has already stopped and does not restart.
    ''' </summary>
    Private Sub WaitTSKTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaitTSKTimer.Tick
        delay__TskLstClean = True
        rCheckEnabledTask()
        WaitTSKTimer.Stop()
    End Sub
#End Region
End Class
End Namespace
