' Builds the table of upcoming reminders. Each task file in Form1.sched is loaded into a named
' ListBox of "Key*Value" lines, and its next run time is worked out from its first (frequency)
' line. One row per task is then added to Scheduler.DataGridView1. Main runs GetSchedInfos and
' then ReadT, and TrySetWeekDaysDifference needs to have run first so the weekday fields and retus
' hold this week's days and tomorrow. CKRepeater moves a start time that has passed forward by the
' task's repeat interval. The remaining public members work on the files in the Reminder folder
' (disable by renaming, delete, clear the repeat) and reset controls on the Remember form, while
' CheckForSameTimeSchedule and GetProxiTask read the grid once it is filled.
Imports System.Collections.ObjectModel
Imports System.IO

Namespace Gadget1
Public Class SearchSched

    ''' <summary>
    ''' Today's date as a dd-MMM-yyyy string; TrySetWeekDaysDifference sets it and parses it back to
    ''' build retus.
    ''' </summary>
    Public Shared datebun As String = ""
    ''' <summary>
    ''' Midnight at the start of tomorrow once TrySetWeekDaysDifference has run; DAILY puts the
    ''' task's start time on this date when today's run has already passed.
    ''' </summary>
    Public Shared retus As New DateTime
    ''' <summary>
    ''' Each holds the current time moved onto that weekday of the current Sunday-to-Saturday week;
    ''' WEEKLY uses only their date parts, and until TrySetWeekDaysDifference runs they stay the
    ''' default DateTime.
    ''' </summary>
    Private Shared Sund, Mond, Tues, Wedn, Thur, Frid, Satu As DateTime
    ''' <summary>
    ''' Folder used by the disable, delete and cancel-repeat actions; loading reads Form1.sched
    ''' instead.
    ''' </summary>
    Private Shared schedDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Reminder"

    ''' <summary>
    ''' Match counter used by SortDGVDuplicates; it is reset at the start of each call, so only its
    ''' value within one call matters.
    ''' </summary>
    Private Shared ccdgb As Integer

    ''' <summary>
    ''' Returns the result of TryReadAllSchedule: True only when files were loaded and ReadT reports
    ''' success.
    ''' </summary>
    Public Shared Function Main() As Boolean

        Dim tskOK As Boolean = TryReadAllSchedule()

        If tskOK Then Return True
        Return False

    End Function
    ''' <summary>
    ''' Compares every ordered pair of distinct grid rows by their next-run text in cell 1, so n
    ''' rows give n*(n-1) comparisons. On a match the second row of the pair is queued in
    ''' Form1.waitingList as a full row array, unless its task name in cell 6 contains "Disabled" or
    ''' a row with that name is already queued. Because both orders are visited, rows A and B
    ''' sharing a time queue B on (A,B) and A on (B,A), each name at most once.
    ''' </summary>
    Public Shared Sub CheckForSameTimeSchedule()

        If (Scheduler.DataGridView1.Rows.Count > 0) Then

            For rwc As Integer = 0 To (Scheduler.DataGridView1.Rows.Count - 1)

                For rdg As Integer = 0 To (Scheduler.DataGridView1.Rows.Count - 1)

                    If rdg <> rwc Then
                        Dim keyCellTime As String = Scheduler.DataGridView1.Rows(rwc).Cells(1).Value.ToString
                        Dim otherCellTime As String = Scheduler.DataGridView1.Rows(rdg).Cells(1).Value.ToString
                        If otherCellTime = keyCellTime Then
                            Dim otherCellName As String = Scheduler.DataGridView1.Rows(rdg).Cells(6).Value.ToString
                            If Not otherCellName.Contains("Disabled") Then
                                ' The check matches against element 7 of each queued array, which
                                ' GetDGVFullRowCellsCollection fills from cell 6, so duplicates
                                ' are recognised by task name.
                                If SortDGVDuplicates(otherCellName, Form1.waitingList) Then
                                    Dim someRowString() As String = GetDGVFullRowCellsCollection(rdg)
                                    Form1.waitingList.Add(someRowString)
                                    someRowString = Nothing
                                End If
                            End If
                        End If
                    End If

                Next
            Next

        End If

    End Sub
    ''' <summary>
    ''' Returns True when sr may be queued. With a non-empty list that means no entry's element 7
    ''' equals sr; with an empty list it means sr does not contain "Disabled". The count is kept in
    ''' the shared ccdgb field.
    ''' </summary>
    Private Shared Function SortDGVDuplicates(sr As String, ByVal lst As List(Of String())) As Boolean

        ccdgb = 0

        If lst.Count > 0 Then

            Dim pvar As String()

            For Each pvar In lst

                If pvar(7) = sr Then
                    ccdgb += 1
                End If

            Next

        Else

            If sr.Contains("Disabled") Then
                ccdgb += 1
            Else
                ccdgb = 0
            End If

        End If

        If ccdgb = 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    Private Shared Function GetDGVFullRowCellsCollection(rw As Integer) As String()

        Dim fuldgn As String = ""
        Dim minrt As String = ""
        Dim namshit As String = ""

        Dim pendL As ListBox = FindPendingListbox(rw)

        Dim namedgv As String = Scheduler.DataGridView1.Rows(rw).Cells(1).Value.ToString
        Dim timedgv As String = Scheduler.DataGridView1.Rows(rw).Cells(2).Value.ToString

        Dim whatroot As String = pendL.Items(5).ToString
        ' Split on '*' keeps only the text between the first and second '*'; a line with no '*'
        ' raises an exception at index 1.
        fuldgn = whatroot.Split(("*"))(1)

        Dim wwwroot As String = pendL.Items(2).ToString
        Dim rief As String = wwwroot.Split(("*"))(1)

        Dim meslb As String = pendL.Items(3).ToString
        minrt = meslb.Split(("*"))(1)

        namshit = Scheduler.DataGridView1.Rows(rw).Cells(8).Value.ToString

        Dim bm As String = Scheduler.DataGridView1.Rows(rw).Cells(6).Value.ToString
        Dim bm1 As String = Scheduler.DataGridView1.Rows(rw).Cells(7).Value.ToString

        Dim blaks As String() = {"", namedgv, timedgv, fuldgn, rief, minrt, namshit, bm, bm1}
        Return blaks

    End Function
    ''' <summary>
    ''' Finds the loaded task ListBox whose Name equals the row's task name in cell 6. If several
    ''' match, the last one wins; with no match a new empty ListBox is returned, so callers need the
    ''' row's task to be present in Form1.LSTSCHDTSK.
    ''' </summary>
    Private Shared Function FindPendingListbox(rw As Integer) As ListBox

        Dim pLst As New ListBox
        Dim wpst As String = Scheduler.DataGridView1.Rows(rw).Cells(6).Value.ToString

        Dim l As ListBox
        For Each l In Form1.LSTSCHDTSK
            Dim taskNam As String = l.Name
            If taskNam = wpst Then
                pLst.Name = l.Name
                pLst = l
            End If
        Next
        Return pLst

    End Function
    ''' <summary>
    ''' Disables a task by renaming its file in schedDir to the text before the first '-' plus
    ''' "-Disabled.txt", so Gym.txt becomes Gym-Disabled.txt. Only files whose name without
    ''' extension equals taskName exactly are renamed, and a failed rename is ignored. The Remember
    ''' form's repeat and disable controls are then greyed out and Form1.CheckEnabledTask runs.
    ''' </summary>
    Public Shared Sub DisableSelectedTask(ByVal taskName As String)

        If taskName <> "" Then

            Dim userTName As String = taskName.Split(CChar("-"))(0)
            ' The "Disabled" in this name is what GetDGVCellValueTS and CheckForSameTimeSchedule
            ' look for in the task name to skip a task.
            Dim dskName As String = userTName + "-Disabled.txt"
            Dim filList As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(schedDir)

            For Each pth As String In filList
                Try
                    Dim lname As String = Path.GetFileNameWithoutExtension(pth)
                    If lname = taskName Then
                        My.Computer.FileSystem.RenameFile(pth, dskName)
                    End If
                Catch ex As Exception

                End Try
            Next

            Remember.LabelAnnounce.Enabled = False
            Remember.LabelRepT.Enabled = False
            Remember.LabelRepT.Enabled = False
            Remember.LabelHrs.Enabled = False
            Remember.ButtonCancelRepeat.Enabled = False
            Remember.ButtonDisable.Enabled = False

            Form1.CheckEnabledTask()

        End If

    End Sub
    ''' <summary>
    ''' Deletes every file in schedDir whose name before the first '-' equals the part of taskName
    ''' before its first '-', so either "Gym" or "Gym-Disabled" removes both Gym.txt and
    ''' Gym-Disabled.txt. Errors on single files are ignored; afterwards the Remember form is closed
    ''' and Form1.CheckEnabledTask runs.
    ''' </summary>
    Public Shared Sub DeleteTheTask(ByVal taskName As String)

        If taskName <> "" Then

            Dim filList As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(schedDir)

            For Each pth As String In filList
                Try
                    Dim userTName As String = Path.GetFileNameWithoutExtension(pth).Split(CChar("-"))(0)
                    If userTName = taskName.Split(CChar("-"))(0) Then
                        My.Computer.FileSystem.DeleteFile(pth)
                    End If
                Catch ex As Exception

                End Try
            Next

            Remember.Close()
            Form1.CheckEnabledTask()

        End If

    End Sub
    ''' <summary>
    ''' Turns off repetition for the task file whose name without extension equals taskName. Its
    ''' lines are read into a ListBox used as a line buffer, and if the last line starts with
    ''' "Repeat*" it is replaced by "Repeat*00:00" and the whole file is rewritten. A file without a
    ''' trailing repeat line is left as it is, and the form is not touched.
    ''' </summary>
    Public Shared Sub CancelRepeat(ByVal taskName As String)

        Dim myL As New ListBox
        myL.Items.Clear()
        Dim filL As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(schedDir)
        Dim oldPath As String = ""

        For Each pth As String In filL
            Try
                If Path.GetFileNameWithoutExtension(pth) = taskName Then
                    oldPath = pth
                    myL.Items.AddRange(File.ReadAllLines(pth))
                End If
            Catch ex As Exception

            End Try
        Next

        If myL.Items.Count > 0 Then
            Dim nbIndex As Integer = myL.Items.Count - 1
            If myL.Items(nbIndex).ToString.StartsWith("Repeat*") Then

                myL.Items.RemoveAt(nbIndex)
                myL.Update()
                myL.Refresh()

                ' "00:00" is the value RepeatOrNot returns for no repeat and the one
                ' RetriveDateWithRepeat treats as having no interval.
                Dim NorepeatL As String = "Repeat*00:00"
                myL.Items.Add(NorepeatL)

                ' False overwrites the file instead of appending, so it ends up holding exactly
                ' the buffered lines.
                Using WOT As New StreamWriter(oldPath, False)

                    For lvx As Integer = 0 To (myL.Items.Count - 1)
                        Dim linv As String = myL.Items(lvx).ToString
                        WOT.WriteLine(linv)
                    Next

                End Using

                ' Same Remember reset as WorkOnTrySchedule, done here only after the file has been
                ' written.
                Remember.LabelAnnounce.Text = "This task will" & vbCrLf & "not be repeated"
                Remember.LabelRepT.Text = "00 : 00"
                Remember.LabelRepT.Enabled = False
                Remember.LabelHrs.Enabled = False
                Remember.ButtonCancelRepeat.Enabled = False

                Form1.CheckEnabledTask()

            End If
        End If

    End Sub
    ''' <summary>
    ''' When the ScheduleSettings form is shown, unticks its repeat box and puts the Remember form
    ''' into its no-repeat state. It writes no file, and any exception is swallowed.
    ''' </summary>
    Public Shared Sub WorkOnTrySchedule()

        Try

            If ScheduleSettings.Visible Then

                Try
                    ScheduleSettings.CheckBoxRepeat.CheckState = CheckState.Unchecked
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
    ''' Fills the weekday fields and retus from the current clock; returns False if parsing the date
    ''' string throws, in which case only the weekday fields have been updated.
    ''' </summary>
    Public Shared Function TrySetWeekDaysDifference() As Boolean

        Try

            ' With DateInterval.Weekday, DateAdd moves by whole days, and DayOfWeek counts Sunday
            ' as 0. On a Wednesday (3), Mond gets Now minus 2 days and Satu gets Now plus 3 days,
            ' each keeping the current time of day.
            Sund = DateAdd(DateInterval.Weekday, (0 - Now.DayOfWeek), Now)
            Mond = DateAdd(DateInterval.Weekday, (1 - Now.DayOfWeek), Now)
            Tues = DateAdd(DateInterval.Weekday, (2 - Now.DayOfWeek), Now)
            Wedn = DateAdd(DateInterval.Weekday, (3 - Now.DayOfWeek), Now)
            Thur = DateAdd(DateInterval.Weekday, (4 - Now.DayOfWeek), Now)
            Frid = DateAdd(DateInterval.Weekday, (5 - Now.DayOfWeek), Now)
            Satu = DateAdd(DateInterval.Weekday, (6 - Now.DayOfWeek), Now)

            ' Formatting as dd-MMM-yyyy and parsing back drops the time of day, so after
            ' AddDays(1) retus is tomorrow at 00:00; the parse uses the current culture's month
            ' names.
            datebun = Now.ToString("dd") + "-" + Now.ToString("MMM") + "-" + Now.ToString("yyyy")
            retus = Convert.ToDateTime(datebun)
            retus = retus.AddDays(1)
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the earliest next-run time in cell 1 that lies after now, ignoring rows whose cell 6
    ''' contains "Disabled". With no usable row it returns Now; if rows exist but none is later than
    ''' now, it returns the default DateTime.
    ''' </summary>
    Public Shared Function GetProxiTask() As DateTime

        Dim enTT As New DateTime

        Dim lsDTm As New List(Of DateTime)
        lsDTm.Clear()

        For vxt As Integer = 0 To (Scheduler.DataGridView1.Rows.Count - 1)

            If GetDGVCellValueTS(vxt) Then
                Dim rtdt As DateTime = ConvertDGVCellValToDate(vxt)
                lsDTm.Add(rtdt)
            End If

        Next

        ' The ascending sort lets the loop stop at the first future time, which is the nearest
        ' one.
        lsDTm.Sort()

        If lsDTm.Count > 0 Then

            For Each adte As DateTime In lsDTm
                If adte > Date.Now Then
                    enTT = adte
                    Exit For
                End If
            Next

        Else
            enTT = Date.Now
        End If

        Return enTT

    End Function
    ''' <summary>
    ''' True when the row's task name in cell 6 does not contain "Disabled".
    ''' </summary>
    Private Shared Function GetDGVCellValueTS(xv As Integer) As Boolean

        Dim scHNM As String = Scheduler.DataGridView1.Rows(xv).Cells(6).Value.ToString

        If Not scHNM.Contains("Disabled") Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Parses cell 1 with the current culture; an unparseable value throws out of GetProxiTask.
    ''' </summary>
    Private Shared Function ConvertDGVCellValToDate(zx As Integer) As DateTime

        Dim xL As String = Scheduler.DataGridView1.Rows(zx).Cells(1).Value.ToString
        Return Convert.ToDateTime(xL)

    End Function
    ''' <summary>
    ''' Returns False without calling ReadT when GetSchedInfos yields an empty list.
    ''' </summary>
    Private Shared Function TryReadAllSchedule() As Boolean

        Dim scCollec As List(Of ListBox) = GetSchedInfos()

        If scCollec.Count > 0 Then
            Dim rsch As Boolean = ReadT()
            If rsch Then
                Return True
            Else
                Return False
            End If
        End If

        Return False

    End Function
    ''' <summary>
    ''' Loads each file in Form1.sched as a ListBox named after the file without extension, one item
    ''' per line, and appends it to Form1.LSTSCHDTSK, which is not cleared first. Files of 20 bytes
    ''' or less are deleted instead of loaded, and an error on one file only skips that file. The
    ''' list returned is the shared Form1.LSTSCHDTSK itself.
    ''' </summary>
    Public Shared Function GetSchedInfos() As List(Of ListBox)

        Dim filesL As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Form1.sched)

        For Each pth As String In filesL
            Try

                Dim myFinf As FileInfo = My.Computer.FileSystem.GetFileInfo(pth)
                If myFinf.Length > 20 Then
                    Dim mL As New ListBox
                    mL.Name = Path.GetFileNameWithoutExtension(pth)
                    mL.Items.AddRange(File.ReadAllLines(pth))
                    Form1.LSTSCHDTSK.Add(mL)

                ElseIf myFinf.Length <= 20 Then

                    Try
                        My.Computer.FileSystem.DeleteFile(pth)
                    Catch ex As Exception

                    End Try

                End If

            Catch ex As Exception

            End Try
        Next

        Return Form1.LSTSCHDTSK

    End Function
    ''' <summary>
    ''' Sends each loaded task to ONCE, DAILY, WEEKLY or MONTHLY by its first line, which must equal
    ''' one of the four "Frequency*..." strings exactly; any other first line skips the task. The
    ''' return value is the outcome of the last task that matched a frequency, so an earlier failure
    ''' is hidden by a later success, and False comes back when nothing matched.
    ''' </summary>
    Private Shared Function ReadT() As Boolean

        Dim exx As Boolean = False

        If Form1.LSTSCHDTSK.Count > 0 Then

            Dim AllListBox As ListBox

            For Each AllListBox In Form1.LSTSCHDTSK

                Try
                    ' Every pass reads item 0, so Form1.kfel ends up holding the first line; for a
                    ' ListBox with no items it keeps its previous value.
                    For barex As Integer = 0 To (AllListBox.Items.Count - 1)
                        Dim jokerstring As String = AllListBox.Items(0).ToString
                        Form1.kfel = jokerstring
                    Next

                    If Form1.kfel = "Frequency*Once" Then
                        Try
                            ONCE(AllListBox)
                            exx = True
                        Catch ex As Exception
                            exx = False
                        End Try
                    End If
                    If Form1.kfel = "Frequency*Every Day" Then
                        Try
                            DAILY(AllListBox)
                            exx = True
                        Catch ex As Exception
                            exx = False
                        End Try
                    End If
                    If Form1.kfel = "Frequency*Days of the Week" Then
                        Try
                            WEEKLY(AllListBox)
                            exx = True
                        Catch ex As Exception
                            exx = False
                        End Try
                    End If
                    If Form1.kfel = "Frequency*Monthly" Then
                        Try
                            MONTHLY(AllListBox)
                            exx = True
                        Catch ex As Exception
                            exx = False
                        End Try
                    End If
                Catch ex As Exception

                End Try
            Next

        End If

        ' Cleared so the last task's frequency does not remain in the shared field after the scan.
        Form1.kfel = ""
        Return exx

    End Function
    Private Shared Function StimeToRun(ByVal LISTE As ListBox) As String
        Return LISTE.Items(1).ToString.Split("*"c)(1)
    End Function
    Private Shared Function WhatToRun(ByVal LISTE As ListBox) As String
        Return LISTE.Items(2).ToString.Split("*"c)(1)
    End Function
    Private Shared Function WwwToOpen(ByVal LISTE As ListBox) As String
        Return LISTE.Items(3).ToString.Split("*"c)(1)
    End Function
    Private Shared Function LabelMessage(ByVal LISTE As ListBox) As String
        Return LISTE.Items(4).ToString.Split("*"c)(1)
    End Function
    Private Shared Function PlayWhat(ByVal LISTE As ListBox) As String
        Return LISTE.Items(5).ToString.Split("*"c)(1)
    End Function
    ''' <summary>
    ''' Reads the last line. If it starts with "repeat*" in any letter case, the text after '*' is
    ''' the hours:minutes repeat interval; otherwise "00:00" is returned, meaning no repeat.
    ''' </summary>
    Public Shared Function RepeatOrNot(ByVal LISTE As ListBox) As String

        Dim retv As String

        Dim ithe As Integer = LISTE.Items.Count - 1

        Dim isRep As String = LISTE.Items(ithe).ToString

        If isRep.ToLower.StartsWith("repeat*") Then
            retv = isRep.Split("*"c)(1)
            Return retv
        Else
            Return "00:00"
        End If

    End Function

#Region ":::::: [ ONCE ] ::::::"
    Private Shared Sub ONCE(ByRef LISTE As ListBox)

        Dim datestring As String
        Dim timstrin As String
        Dim label_value As String
        Dim myTS As TimeSpan
        Dim ckBx As String
        Dim messlabel As String
        Dim rien As String

        Dim stringRun As String = StimeToRun(LISTE)
        Dim whatRun As String = WhatToRun(LISTE)
        Dim wwwOp As String = WwwToOpen(LISTE)
        Dim lbValue As String = LabelMessage(LISTE)
        Dim playFile As String = PlayWhat(LISTE)

        Dim lister As String = LISTE.Items(6).ToString

        ckBx = RepeatOrNot(LISTE)

        ' Parsing and reformatting puts the stored date into dd-MMM-yyyy form before
        ' RetriveDateWithRepeat joins it with the time.
        datestring = Convert.ToDateTime(lister.Split("*"c)(1)).ToString("dd-MMM-yyyy")
        timstrin = CKRepeater.RetriveDateWithRepeat(datestring, stringRun, ckBx)

        Dim aDate As New DateTime
        aDate = Convert.ToDateTime(timstrin)

        ' The 5-second margin matches CKRepeater's checks, so a run due within the next 5 seconds
        ' counts as past.
        If aDate > DateTime.Now.AddSeconds(5) Then
            Try

                myTS = aDate - Date.Now

                Dim whatis = splwin(Path.GetFileNameWithoutExtension(playFile))
                Dim rie As String = splwin(Path.GetFileNameWithoutExtension(whatRun))
                Dim wwwo As String = splitweb(addweb(wwwOp))
                rien = rie & "  " & vbCrLf & wwwo

                ' Countdown text is days, a line break, then hours:minutes:seconds, all two-digit;
                ' 1 day 3 h 5 min 9 s reads "01 Days" then "03:05:09".
                label_value = formnum(myTS.Days) & " Days" & vbCrLf & formnum(myTS.Hours) & ":" & formnum(myTS.Minutes) & ":" & formnum(myTS.Seconds)
                ' Row layout shared by all four frequency handlers: blank, next run, message,
                ' countdown, sound name, program name plus web host, task name, repeat interval,
                ' start time. CheckForSameTimeSchedule, GetProxiTask and
                ' GetDGVFullRowCellsCollection read cells 1, 2, 6, 7 and 8 by these positions.
                Dim row = New String() {"", timstrin, lbValue, label_value, whatis, rien, LISTE.Name, ckBx, stringRun}
                Scheduler.DataGridView1.Rows.Add(row)

            Catch ex As Exception

            End Try
        Else
            Try
                My.Computer.FileSystem.DeleteFile(Form1.sched & "\" & LISTE.Name & ".txt")
            Catch ex As Exception

            End Try
        End If

    End Sub
#End Region

#Region ":::::: [ DAILY ] ::::::"
    ''' <summary>
    ''' Handles an every-day task. Today's date with the start time is used, shifted by the repeat
    ''' interval if it has passed. If the result is still not more than 5 seconds ahead, the row
    ''' uses tomorrow (retus) at the plain start time, without the repeat shift.
    ''' </summary>
    Private Shared Sub DAILY(ByRef LISTE As ListBox)

        Dim datestring As String
        Dim finaldateTime As String
        Dim DTime As DateTime
        Dim timstrin As String
        Dim label_value As String
        Dim label_Rep As String
        Dim myTS As TimeSpan
        Dim ckBx As String
        Dim messlabel As String
        Dim rien As String

        Dim stringRun As String = StimeToRun(LISTE)
        Dim whatRun As String = WhatToRun(LISTE)
        Dim wwwOp As String = WwwToOpen(LISTE)
        Dim lbValue As String = LabelMessage(LISTE)
        Dim playFile As String = PlayWhat(LISTE)

        ckBx = RepeatOrNot(LISTE)

        datestring = Date.Now.ToString("dd-MMM-yyyy")
        ' Example: start 07:30, repeat 02:00, now 10:00. Since 07:30 has passed, CKRepeater steps
        ' to 09:30 and then 11:30 and returns today at 11:30, which takes the first branch.
        timstrin = CKRepeater.RetriveDateWithRepeat(datestring, stringRun, ckBx)

        DTime = Convert.ToDateTime(timstrin)

        If DTime > DateTime.Now.AddSeconds(5) Then

            Try

                finaldateTime = timstrin
                Dim aDate As New DateTime

                aDate = Convert.ToDateTime(finaldateTime)
                myTS = aDate - Date.Now

                label_value = formnum(myTS.Days) & " Days" & vbCrLf & formnum(myTS.Hours) & ":" & formnum(myTS.Minutes) & ":" & formnum(myTS.Seconds)

                Dim podd = New String() {"", finaldateTime, lbValue, label_value, splwin(Path.GetFileNameWithoutExtension(playFile)), splwin(Path.GetFileNameWithoutExtension(whatRun)) & vbCrLf & splitweb(addweb(wwwOp)), LISTE.Name, ckBx, stringRun}
                Scheduler.DataGridView1.Rows.Add(podd)

            Catch ex As Exception

            End Try

        ElseIf DTime <= DateTime.Now.AddSeconds(5) Then

            Try

                ' With start 07:30, no repeat and now 09:00, today's 07:30 is past, so this gives
                ' tomorrow at 07:30:00; retus must have been set by TrySetWeekDaysDifference
                ' beforehand.
                finaldateTime = retus.ToString("dd-MMM-yyyy") & " " & stringRun & ":00"

                Dim aDate As New DateTime

                aDate = Convert.ToDateTime(finaldateTime)
                myTS = aDate - Date.Now

                label_Rep = splwin(Path.GetFileNameWithoutExtension(playFile))
                messlabel = splwin(Path.GetFileNameWithoutExtension(whatRun))
                rien = splitweb(addweb(wwwOp))
                label_value = messlabel & "  " & vbCrLf & rien

                Dim sra = New String() {"", finaldateTime, lbValue, formnum(myTS.Days) & " Days" & vbCrLf & formnum(myTS.Hours) & ":" & formnum(myTS.Minutes) & ":" & formnum(myTS.Seconds), label_Rep, label_value, LISTE.Name, ckBx, stringRun}
                Scheduler.DataGridView1.Rows.Add(sra)

            Catch ex As Exception

            End Try

        End If

    End Sub
#End Region

#Region ":::::: [ WEEKLY ] ::::::"
    Private Shared Sub WEEKLY(ByRef LISTE As ListBox)

        Dim datestring As String
        Dim timstrin As String
        Dim label_value As String
        Dim label_Rep As String
        Dim myTS As TimeSpan
        Dim ckBx As String
        Dim messlabel As String
        Dim rien As String

        Dim stringRun As String = StimeToRun(LISTE)
        Dim whatRun As String = WhatToRun(LISTE)
        Dim wwwOp As String = WwwToOpen(LISTE)
        Dim lbValue As String = LabelMessage(LISTE)
        Dim playFile As String = PlayWhat(LISTE)

        ckBx = RepeatOrNot(LISTE)

        Dim lssl As New List(Of DateTime)
        lssl.Clear()

        Dim ldate As String = Date.Now.ToString("dd-MMM-yyyy")
        ' Today's start time after the repeat shift; it joins the candidates further down only
        ' when it passes the checks there.
        Dim nTim As String = CKRepeater.RetriveDateWithRepeat(ldate, stringRun, ckBx)
        Dim rtDt As DateTime = Convert.ToDateTime(nTim)

        Dim emy As String = stringRun
        Dim nVTime As String = " " & emy & ":00"


        If LISTE.Items(6).ToString <> "Day1*" Then

            Dim PoneTime As DateTime = Convert.ToDateTime(Mond.ToLongDateString & nVTime)

            ' A time between now and 5 seconds from now fits neither branch and is left out.
            If PoneTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PoneTime)
            ElseIf PoneTime <= DateTime.Now Then
                lssl.Add(PoneTime.AddDays(7))
            End If

        End If

        If LISTE.Items(7).ToString <> "Day2*" Then

            Dim PtwoTime As DateTime = Convert.ToDateTime(Tues.ToLongDateString & nVTime)

            If PtwoTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PtwoTime)
            ElseIf PtwoTime <= DateTime.Now Then
                lssl.Add(PtwoTime.AddDays(7))
            End If

        End If

        If LISTE.Items(8).ToString <> "Day3*" Then

            Dim PthreeTime As DateTime = Convert.ToDateTime(Wedn.ToLongDateString & nVTime)

            If PthreeTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PthreeTime)
            ElseIf PthreeTime <= DateTime.Now Then
                lssl.Add(PthreeTime.AddDays(7))
            End If

        End If

        If LISTE.Items(9).ToString <> "Day4*" Then

            Dim PfourTime As DateTime = Convert.ToDateTime(Thur.ToLongDateString & nVTime)

            If PfourTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PfourTime)
            ElseIf PfourTime <= DateTime.Now Then
                lssl.Add(PfourTime.AddDays(7))
            End If

        End If

        If LISTE.Items(10).ToString <> "Day5*" Then

            Dim PfiveTime As DateTime = Convert.ToDateTime(Frid.ToLongDateString & nVTime)

            If PfiveTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PfiveTime)
            ElseIf PfiveTime <= DateTime.Now Then
                lssl.Add(PfiveTime.AddDays(7))
            End If

        End If

        If LISTE.Items(11).ToString <> "Day6*" Then

            Dim PsixTime As DateTime = Convert.ToDateTime(Satu.ToLongDateString & nVTime)

            If PsixTime > Date.Now.AddSeconds(5) Then
                lssl.Add(PsixTime)
            ElseIf PsixTime <= Date.Now Then
                lssl.Add(PsixTime.AddDays(7))
            End If

        End If

        If LISTE.Items(12).ToString <> "Day7*" Then

            Dim PsevenTime As DateTime = Convert.ToDateTime(Sund.ToLongDateString & nVTime)

            If PsevenTime > DateTime.Now.AddSeconds(5) Then
                lssl.Add(PsevenTime)
            ElseIf PsevenTime <= DateTime.Now Then
                lssl.Add(PsevenTime.AddDays(7))
            End If

        End If

        ' The repeat-shifted time applies only to today, and only when today is a selected day.
        Dim tdIx As Integer = If(Now.DayOfWeek = DayOfWeek.Sunday, 12, 5 + CInt(Now.DayOfWeek))
        If rtDt > Date.Now.AddSeconds(5) AndAlso LISTE.Items(tdIx).ToString <> "Day" & (tdIx - 5) & "*" Then
            lssl.Add(rtDt)
        End If

        ' The ascending sort puts the nearest run first; an empty list makes lssl(0) throw, which
        ' the Catch below turns into no row.
        lssl.Sort()

        Try
            Dim aDate As DateTime = lssl(0)
            datestring = aDate.ToString("dd-MMM-yyyy HH:mm:ss")
            myTS = (aDate - Date.Now)

            Dim whatis = splwin(Path.GetFileNameWithoutExtension(playFile))
            Dim rie As String = splwin(Path.GetFileNameWithoutExtension(whatRun))
            Dim wwwo As String = splitweb(addweb(wwwOp))
            Dim cf As String = rie & "  " & vbCrLf & wwwo

            label_value = formnum(myTS.Days) & " Days" & vbCrLf & formnum(myTS.Hours) & ":" & formnum(myTS.Minutes) & ":" & formnum(myTS.Seconds)
            Dim row = New String() {"", datestring, lbValue, label_value, whatis, cf, LISTE.Name, ckBx, stringRun}
            Scheduler.DataGridView1.Rows.Add(row)

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region ":::::: [ MONTHLY ] ::::::"
    ''' <summary>
    ''' Handles a task listed by dates. Every line from 6 up to the last non-repeat line that is
    ''' longer than 18 characters holds a date after '*'. Each date is moved into the current year
    ''' if older, given the start time and repeat shift, and pushed one year on if not more than 5
    ''' seconds ahead. The earliest result becomes the grid row, so each listed date recurs yearly
    ''' here.
    ''' </summary>
    Private Shared Sub MONTHLY(ByRef LISTE As ListBox)

        Dim datestring As String
        Dim timstrin As String
        Dim label_value As String
        Dim label_Rep As String
        Dim myTS As TimeSpan
        Dim ckBx As String
        Dim messlabel As String
        Dim rien As String

        Dim stringRun As String = StimeToRun(LISTE)
        Dim whatRun As String = WhatToRun(LISTE)
        Dim wwwOp As String = WwwToOpen(LISTE)
        Dim lbValue As String = LabelMessage(LISTE)
        Dim playFile As String = PlayWhat(LISTE)

        ckBx = RepeatOrNot(LISTE)

        Dim diList As New List(Of DateTime)
        diList.Clear()
        ' Index of the last line to scan, which leaves out a trailing Repeat* line.
        Dim duh As Integer = CheckForRepeatedTask(LISTE)

        For eIte As Integer = 6 To duh

            Try
                Dim item As String = LISTE.Items(eIte).ToString
                ' Shorter lines are skipped, and a bad date skips only its own line through the
                ' per-line Try.
                If item.Length > 18 Then

                    Dim aTime As DateTime = AdjustDateYear(item.Split(CChar("*"))(1))

                    Dim bdatestring As String = aTime.ToString("dd-MMM-yyyy")
                    Dim ctimstrin As String = CKRepeater.RetriveDateWithRepeat(bdatestring, stringRun, ckBx)

                    ' Only the time of day is kept from the repeat result and put back on the
                    ' listed date, because for a past date CalculateRepeatTime can return a slot
                    ' on today's date rather than on bdatestring.
                    Dim retDTime As DateTime = CKRepeater.ExtractTimeFromStringDate(bdatestring, ctimstrin)

                    ' Example: a listed date whose time was 3 hours ago becomes the same date and
                    ' time next year.
                    If retDTime.CompareTo(DateTime.Now.AddSeconds(5)) < 0 Then
                        retDTime = retDTime.AddYears(1)
                    End If

                    diList.Add(retDTime)

                End If
            Catch ex As Exception

            End Try

        Next

        diList.Sort()

        Try
            Dim aDate As DateTime = diList(0)
            datestring = aDate.ToString("dd-MMM-yyyy HH:mm:ss")
            myTS = (aDate - Date.Now)

            Dim whatis = splwin(Path.GetFileNameWithoutExtension(playFile))
            Dim rie As String = splwin(Path.GetFileNameWithoutExtension(whatRun))
            Dim wwwo As String = splitweb(addweb(wwwOp))
            Dim cf As String = rie & "  " & vbCrLf & wwwo

            label_value = formnum(myTS.Days) & " Days" & vbCrLf & formnum(myTS.Hours) & ":" & formnum(myTS.Minutes) & ":" & formnum(myTS.Seconds)
            Dim row = New String() {"", datestring, lbValue, label_value, whatis, cf, LISTE.Name, ckBx, stringRun}
            Scheduler.DataGridView1.Rows.Add(row)

        Catch ex As Exception

        End Try

    End Sub
    Private Shared Function CheckForRepeatedTask(ByVal lst As ListBox) As Integer

        Dim bit As Integer = lst.Items.Count - 1
        Dim bat As Integer = lst.Items.Count - 2

        Dim repstring As String = lst.Items(bit).ToString

        If repstring.ToLower.StartsWith("repeat*") Then
            Return bat
        Else
            Return bit
        End If

    End Function
    ''' <summary>
    ''' Parses the date and, if its year is before the current one, keeps month, day and time but
    ''' sets the current year; dates in this or later years come back unchanged. A 29 February moved
    ''' into a non-leap year makes the constructor throw, which MONTHLY's per-line Try absorbs.
    ''' </summary>
    Private Shared Function AdjustDateYear(ByVal oldat As String) As DateTime

        Dim dat As DateTime = Convert.ToDateTime(oldat)

        If dat.Year < Date.Now.Year Then

            Dim newDt As New DateTime(Date.Now.Year, dat.Month, dat.Day, dat.Hour, dat.Minute, dat.Second)
            Dim nstrDt As String = newDt.ToString("dd-MMMM-yyyy HH:mm:ss")
            Return Convert.ToDateTime(nstrDt)

        Else
            Return dat
        End If

    End Function
#End Region

    Private Shared Function addweb(ByVal reg As String) As String
        Dim weboAdres As String
        If reg <> "" And Not reg.StartsWith("www") And Not reg.StartsWith("http://") And Not reg.StartsWith("https://") And Not reg.StartsWith("ftp://") Then
            weboAdres = "http://" & "www." & reg
            Return weboAdres
        ElseIf reg.StartsWith("www") Then
            weboAdres = "http://" & reg
            Return weboAdres
        Else
            Return reg
        End If
    End Function
    ''' <summary>
    ''' Returns only the host part of an http, https or ftp address, matching the scheme in any
    ''' letter case. The scheme is cut off and the text up to the first '/' is kept; other text
    ''' comes back unchanged.
    ''' </summary>
    Private Shared Function splitweb(ByVal web As String) As String
        Dim rra As String
        If web.ToLower.StartsWith("http://") Then
            Dim htwww As String = web.ToString.Substring(7)
            Dim pray() As String = htwww.ToString.Split("/"c)
            rra = pray(0).ToString.Trim("/"c)
            Return rra
        ElseIf web.ToLower.StartsWith("https://") Then
            Dim htwww As String = web.ToString.Substring(8)
            Dim pray() As String = htwww.ToString.Split("/"c)
            rra = pray(0).ToString.Trim("/"c)
            Return rra
        ElseIf web.ToLower.StartsWith("ftp://") Then
            Dim htwww As String = web.ToString.Substring(6)
            Dim pray() As String = htwww.ToString.Split("/"c)
            rra = pray(0).ToString.Trim("/"c)
            Return rra
        Else
            Return web
        End If
    End Function
    ''' <summary>
    ''' Drops a leading "windows" in any letter case from a file name for display, so "WindowsAlarm"
    ''' becomes "Alarm"; other names are unchanged.
    ''' </summary>
    Private Shared Function splwin(ByVal win As String) As String
        If win.ToLower.StartsWith("windows") Then
            Return win.ToString.Substring(7)
        Else
            Return win
        End If
    End Function
    ''' <summary>
    ''' Pads values below 10 to two digits, so 7 becomes "07" and 12 stays "12".
    ''' </summary>
    Private Shared Function formnum(num As Integer) As String

        Dim eturn As String
        If num < 10 Then
            eturn = "0" & num
            Return eturn
        Else
            Return CStr(num)
        End If

    End Function

    ''' <summary>
    ''' Works out a task's run time as a date-time string from a date string, an hours:minutes start
    ''' time and an hours:minutes repeat interval. Every comparison here is against the clock plus 5
    ''' seconds.
    ''' </summary>
    Public Class CKRepeater

#Region "::::::: [ 01-WORKIN TIME SPAN ]   :::::::"
        ''' <summary>
        ''' Whole hours before the first ':'; returns 0 when that part is not a number, for example
        ''' in an empty string.
        ''' </summary>
        Private Shared Function HourSplitRepeat(ByVal rep As String) As Integer
            Dim retV As Integer
            Try
                Dim miki As String = rep.Split(CChar(":"))(0)
                retV = CInt(miki)
                Return retV
            Catch ex As Exception
                retV = 0
                Return retV
            End Try
        End Function
        ''' <summary>
        ''' Minutes after the first ':'; returns 0 when there is no ':' or no number after it.
        ''' </summary>
        Private Shared Function MinuteSplitRepeat(ByVal rep As String) As Integer
            Dim retV As Integer
            Try
                Dim miki As String = rep.Split(CChar(":"))(1)
                retV = CInt(miki)
                Return retV
            Catch ex As Exception
                retV = 0
                Return retV
            End Try
        End Function
        ''' <summary>
        ''' Joins the date and an hours:minutes time with seconds of 00, so "07:30" becomes
        ''' "&lt;date&gt; 07:30:00".
        ''' </summary>
        Private Shared Function ComposeDateString(ByVal datk As String, ByVal timk As String) As String
            Return datk & " " & timk & ":00"
        End Function
        ''' <summary>
        ''' True when the start time on that date is more than 5 seconds ahead.
        ''' </summary>
        Private Shared Function CompareNormalDate(ByVal dat As String, ByVal tim As String) As Boolean
            Dim dt As String = ComposeDateString(dat, tim)
            Dim eDt As DateTime = Convert.ToDateTime(dt)
            If eDt > DateTime.Now.AddSeconds(5) Then
                Return True
            Else
                Return False
            End If
        End Function
        Private Shared Function AddRepeatInterval(ByVal dat As DateTime, ByVal a As Integer, ByVal b As Integer) As DateTime
            Return dat.AddHours(a).AddMinutes(b)
        End Function
        ''' <summary>
        ''' Walks forward from the base time in steps of hPlus hours and minPlus minutes until the
        ''' first slot at least 5 seconds ahead, and adds only that one slot to sLst. The step must
        ''' be a positive span, or nothing is added. Example: base 08:00, step
        ''' 01:30, now 11:10 gives 09:30, 11:00, then 12:30.
        ''' </summary>
        Private Shared Sub RecursiveCalculateDate(ByVal dat As String, ByVal hNor As Integer, ByVal minNor As Integer, ByVal hPlus As Integer, ByVal minPlus As Integer, ByVal sLst As List(Of DateTime))

            Try
                ' The base time is rebuilt from the split hour and minute, so a time part that
                ' fails to parse becomes 0 here.
                Dim ck As String = dat & " " & formnum(hNor) & ":" & formnum(minNor) & ":" & "00"
                Dim cDat As DateTime = Convert.ToDateTime(ck)
                Dim nDat As DateTime = Nothing

                ' A base time up to 5 seconds ahead counts as past and is stepped forward.
                If cDat < (DateTime.Now.AddSeconds(5)) Then

                    If AddRepeatInterval(cDat, hPlus, minPlus) <= cDat Then Exit Sub
                    Do
                        nDat = AddRepeatInterval(cDat, hPlus, minPlus)
                        cDat = nDat
                    Loop Until cDat >= (DateTime.Now.AddSeconds(5))

                    sLst.Add(cDat)

                ElseIf cDat >= DateTime.Now.AddSeconds(5) Then
                    ' Reached when the rebuilt base time is already far enough ahead.
                    sLst.Add(cDat)
                End If
            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Returns the first repeat slot after now when it falls on today's calendar date. If
        ''' stepping crosses midnight, or no slot is found, the plain start time comes back, which
        ''' callers then treat as past. Example: start 22:00, repeat 03:00, now 23:30; the next slot
        ''' is 01:00 tomorrow, so the 22:00 string is returned.
        ''' </summary>
        Private Shared Function CalculateRepeatTime(ByVal dat As String, ByVal tim As String, ByVal rep As String) As String
            Dim hNorm As Integer = HourSplitRepeat(tim)
            Dim minNorm As Integer = MinuteSplitRepeat(tim)
            Dim hPlus As Integer = HourSplitRepeat(rep)
            Dim minPlus As Integer = MinuteSplitRepeat(rep)
            Dim copyLst As New List(Of DateTime)
            copyLst.Clear()
            RecursiveCalculateDate(dat, hNorm, minNorm, hPlus, minPlus, copyLst)

            If copyLst.Count > 0 Then

                Dim eDate As DateTime = copyLst(0)

                If eDate.Year = Now.Year _
                And eDate.Month = Now.Month _
                And eDate.Day = Now.Day Then
                    Return eDate.ToString("dd-MMM-yyyy HH:mm:ss")
                Else
                    Return ComposeDateString(dat, tim)
                End If

            Else
                Return ComposeDateString(dat, tim)
            End If

        End Function
        ''' <summary>
        ''' Parses dat only for its time of day and joins that time with the date string kshDt; a
        ''' time of 11:30:00 in dat ends up on kshDt's date.
        ''' </summary>
        Public Shared Function ExtractTimeFromStringDate(ByVal kshDt As String, ByVal dat As String) As DateTime
            Dim rDate As DateTime = Convert.ToDateTime(dat)
            Dim hour As String = rDate.ToString("HH:mm:ss")
            Dim gJpm As String = kshDt & " " & hour
            Return Convert.ToDateTime(gJpm)
        End Function
        ''' <summary>
        ''' Entry point for the frequency handlers. A start time more than 5 seconds ahead is
        ''' returned as composed. Otherwise a repeat interval other than "00:00" moves it forward
        ''' through CalculateRepeatTime, and with no repeat the past start time is returned for the
        ''' caller to handle.
        ''' </summary>
        Public Shared Function RetriveDateWithRepeat(ByVal dat As String, ByVal tim As String, ByVal rep As String) As String
            Dim flg As Boolean = CompareNormalDate(dat, tim)
            If flg Then
                Return ComposeDateString(dat, tim)
            Else
                ' Only the exact text "00:00" means no repeat; a zero interval written another way
                ' goes to CalculateRepeatTime, where the zero step adds nothing and the start time
                ' comes back.
                If rep <> "00:00" Then
                    Return CalculateRepeatTime(dat, tim, rep)
                Else
                    Return ComposeDateString(dat, tim)
                End If
            End If
        End Function
#End Region

    End Class


End Class
End Namespace
