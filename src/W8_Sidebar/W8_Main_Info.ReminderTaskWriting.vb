' Loads a stored reminder task into the editor controls, lets the user change it, and writes it
' back as a text file of "Key*value" lines. LoadTaskIntoEditor reads the task's lines by position
' and by prefix, sets the frequency checkbox and pickers, then ShowSchedSett puts the editor in
' edit mode (edit__over = 0). Saving runs CheckForEmptyLabelAndWriteTask, then
' CollectDataToWriteTask. That method rebuilds the shared mScheduleList through one Fill*Schedule
' method, and LabelNewTask chooses the file that WriteEditTaskToFile writes before asking Form1 to
' reload. TryTSK runs a task's actions at once as a test, and the remaining handlers manage sound
' preview, file browsing, grid hover selection and search.
Imports W8_Sidebar.RichTextBoxWrap
Imports W8_Sidebar.ScheduleTimerRunning

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form


#Region "Methods_Main"
    'Edit schedule

    Private Sub LoadTaskIntoEditor(ByRef jk As ListBox)
        ' Item 0 holds the line the Fill methods write first ("Frequency*..."), and its full text
        ' selects the branch below. Items 2 to 5 match the Run, Web, Label and Play lines in the
        ' order the Fill methods write them.
        Dim sched As String = jk.Items.Item(0).ToString
        TBXTskRunPRG.Text = GetListBoxItemToString(jk, 2, 1)
        TBXTskOpenWEB.Text = GetListBoxItemToString(jk, 3, 1)
        Dim textlines As String = GetListBoxItemToString(jk, 4, 1)
        'Wrap Label lines to fit to the RichTextBox
        WrapString.Main(textlines, RichTextBoxTaskLab, 240)
        TBXTskPlaySound.Text = GetListBoxItemToString(jk, 5, 1)

        ' Each branch sets exactly one of the three edit flags. A frequency text matching none of
        ' the four strings leaves every checkbox and date picker untouched, and only the repeat
        ' picker and edit mode are updated.
        If sched = "Frequency*Once" Then
            onceordaily__edit = True
            weekly__edit = False
            monthly__edit = False
            CheckBoxRemOnce.CheckState = CheckState.Checked
            DTPremDate.Enabled = True
            ' tsk__indx is the same row index used for DGVTasks further down. Both pickers are
            ' filled from it, with the time in every branch and the date only for Once and
            ' Monthly.
            DTPremTime.Value = GetDateForDTP(tsk__indx, 8)
            DTPremDate.Value = GetDateForDTP(tsk__indx, 1)
        ElseIf sched = "Frequency*Every Day" Then
            onceordaily__edit = True
            weekly__edit = False
            monthly__edit = False
            DTPremTime.Value = GetDateForDTP(tsk__indx, 8)
            CheckBoxRemDaily.CheckState = CheckState.Checked
            ' Daily tasks have no date or day of month, so both of those pickers are hidden and
            ' only the time picker stays in use.
            DTPremDate.Visible = False
            DTPremDay.Visible = False
        ElseIf sched = "Frequency*Days of the Week" Then
            onceordaily__edit = False
            weekly__edit = True
            monthly__edit = False
            CheckBoxRemWeekly.CheckState = CheckState.Checked
            DTPremTime.Value = GetDateForDTP(tsk__indx, 8)
            Dim indx As Integer = 0
            ' Each control in the weekly panel is cast to CheckBox, so the panel must hold only
            ' checkboxes or the loop throws. A box is checked when any line starts with "zDay" and
            ' contains its text. For example, "zDay3*Wednesday" checks the box whose Text is
            ' "Wednesday". Unchecked days were saved as a bare "Day3*" and never match.
            For Each c As CheckBox In PanelSetTskWeekky.Controls
                Dim ckb As String = c.Text
                For indx = 0 To jk.Items.Count - 1
                    If jk.Items(indx).ToString.StartsWith("zDay") AndAlso jk.Items(indx).ToString.Contains(ckb) Then
                        If c.Text = ckb Then c.CheckState = CheckState.Checked
                    End If
                Next
            Next
        ElseIf sched = "Frequency*Monthly" Then
            onceordaily__edit = False
            weekly__edit = False
            monthly__edit = True
            CheckBoxRemMonthly.CheckState = CheckState.Checked
            DTPremTime.Value = GetDateForDTP(tsk__indx, 8)
            DTPremDay.Value = GetDateForDTP(tsk__indx, 1)
            Dim indx As Integer = 0
            ' Checked months were saved as, for example, "Month3*" followed by the day, "-March-"
            ' and the time, so the month name marks them. Unchecked months are a bare "Month3*"
            ' and contain no name.
            For Each c As CheckBox In PanelSetTskMonthly.Controls
                Dim ckb As String = c.Text
                For indx = 0 To jk.Items.Count - 1
                    If jk.Items(indx).ToString.StartsWith("Month") AndAlso jk.Items(indx).ToString.Contains(ckb) Then
                        If c.Text = ckb Then c.CheckState = CheckState.Checked
                    End If
                Next
            Next
        End If

        ' Column 7 holds the repeat interval as hours and minutes. It is joined to today's date
        ' and ":00" so that it forms a full date and time, for example "01:30" becomes today at
        ' 01:30:00. Only the hour and minute matter. When the value changes,
        ' DTPickerTskRepeater_ValueChanged updates the repeat checkbox to match.
        Dim repeat As String = DGVTasks.Rows(tsk__indx).Cells.Item(7).Value.ToString
        DTPickerTskRepeater.Value = GetDateFromThreeStrings(Now.ToString("dd-MMMM-yyyy") + " " + repeat + ":00")
        ShowSchedSett()
    End Sub

    Private Sub ShowSchedSett()
        LabRemTitleSetNew.Text = "Edit Task Mode"
        ' EditedTask is the file name without extension that LabelNewTask overwrites when
        ' edit__over is 0. WriteEditTaskToFile clears it again after saving.
        EditedTask = DGVTasks.Rows(tsk__indx).Cells(6).Value.ToString
        edit__over = 0
        ' Pending window messages are processed before the editor is launched, so the control
        ' updates made by LoadTaskIntoEditor are handled first.
        System.Windows.Forms.Application.DoEvents()
        Launch__TaskEditor__NewTsk(0)
    End Sub

    Private Sub DTPickerTskRepeater_ValueChanged(sender As Object, e As EventArgs) _
    Handles DTPickerTskRepeater.ValueChanged

        ' A repeat of 00:00 means no repetition, so the checkbox follows the picker. Either way an
        ' unchecked box makes CollectDataToWriteTask store "Repeat*00:00".
        If DTPickerTskRepeater.Value.Hour = 0 AndAlso DTPickerTskRepeater.Value.Minute = 0 Then
            CBXSetTskRepeat.CheckState = CheckState.Unchecked
        Else : CBXSetTskRepeat.CheckState = CheckState.Checked
        End If
    End Sub

    ''' <summary>
    ''' e.RowIndex is -1 for the header row, which the check skips. Hover selection happens only
    ''' while the search box is empty; otherwise the selection is left unchanged.
    ''' </summary>
    Private Sub DGVTasks_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVTasks.CellMouseEnter
        Activate()
        DGVTasks.Focus()
        'Make the entire row blue
        If TxtBxTskSrc.Text = "" Then If e.RowIndex >= 0 Then DGVTasks.Rows(e.RowIndex).Selected = True
    End Sub

    Private Sub DGVTasks_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVTasks.CellMouseLeave
        If TxtBxTskSrc.Text = "" Then If e.RowIndex >= 0 Then DGVTasks.Rows(e.RowIndex).Selected = False
    End Sub

    Private Sub LblTestSOUND_MouseEnter(sender As Object, e As EventArgs) Handles LblTestSOUND.MouseEnter
        ' While a preview plays, the label stays red with the text "Stop", and hover colours are
        ' not applied.
        If LblTestSOUND.Text = "Stop" Then Exit Sub
        LblTestSOUND.ForeColor = Color.Orange
    End Sub

    Private Sub LblTestSOUND_MouseLeave(sender As Object, e As EventArgs) Handles LblTestSOUND.MouseLeave
        If LblTestSOUND.Text = "Stop" Then Exit Sub
        LblTestSOUND.ForeColor = Color.Silver
    End Sub

    Private Shadows Sub TBXTskRunPRG_DoubleClick(sender As Object, e As EventArgs) Handles TBXTskRunPRG.DoubleClick
        ' Double-clicking clears the field. A cleared field is saved as a bare "Run*" line.
        TBXTskRunPRG.Text = ""
    End Sub

    Private Shadows Sub TBXTskPlaySound_DoubleClick(sender As Object, e As EventArgs) Handles TBXTskPlaySound.DoubleClick
        TBXTskPlaySound.Text = ""
    End Sub

    Private Shadows Sub TBXTskOpenWEB_DoubleClick(sender As Object, e As EventArgs) Handles TBXTskOpenWEB.DoubleClick
        TBXTskOpenWEB.Text = ""
    End Sub

    Private Sub LblSetTskBrwsPRG_Click(sender As Object, e As EventArgs) Handles LblSetTskBrwsPRG.Click
        OFDialogPrograms.InitialDirectory = "C:\"
        OFDialogPrograms.Filter = "exe files (*.exe)|*.exe|All files (*.*)|*.*"
        OFDialogPrograms.FileName = ""
        OFDialogPrograms.Title = "Select a program to run"

        If OFDialogPrograms.ShowDialog() = DialogResult.OK Then
            ' The chosen path is copied only when the dialog returns OK, so cancelling keeps the
            ' previous value.
            Try : TBXTskRunPRG.Text = OFDialogPrograms.FileName
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub LblSetTskBrwsSound_Click(sender As Object, e As EventArgs) Handles LblSetTskBrwsSound.Click
        ' Any running preview is stopped and the label reset before the new sound is chosen, so
        ' the label and the playback state stay in step.
        My.Computer.Audio.Stop()
        LblTestSOUND.Text = "Test"
        LblTestSOUND.ForeColor = Color.Silver

        OFDialogSound.InitialDirectory = "C:\Windows\Media"
        OFDialogSound.Filter = "wav files (*.wav)|*.wav"
        OFDialogSound.FileName = ""
        OFDialogSound.Title = "Select a sound to play (.wav only)"

        If OFDialogSound.ShowDialog() = DialogResult.OK Then
            Try : TBXTskPlaySound.Text = OFDialogSound.FileName
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The label toggles between "Test" and "Stop". Test loops the sound in the background until
    ''' Stop is clicked. If playback throws, the error is swallowed, but the label still reads
    ''' "Stop".
    ''' </summary>
    Private Sub LblTestSOUND_Click(sender As Object, e As EventArgs) Handles LblTestSOUND.Click
        If Not String.IsNullOrWhiteSpace(TBXTskPlaySound.Text) Then
            If LblTestSOUND.Text = "Test" Then
                LblTestSOUND.Text = "Stop"
                LblTestSOUND.ForeColor = Color.Red
                Try
                    My.Computer.Audio.Play(TBXTskPlaySound.Text, AudioPlayMode.BackgroundLoop)
                Catch ex As Exception
                End Try
            ElseIf LblTestSOUND.Text = "Stop" Then
                LblTestSOUND.Text = "Test"
                LblTestSOUND.ForeColor = Color.Silver
                My.Computer.Audio.Stop()
            End If
        End If
    End Sub

    Private Sub LabelPoweredbyVelvaNo_Click(sender As Object, e As EventArgs) Handles LabelPoweredbyVelvaNo.Click
        LaunchMyWebSite.WebMain("https://gadget-home.example/home/?ref=W8_MainInfo_VelvaNo")
    End Sub

    Private Sub LBLSetNewOrEditedTsk_Click(sender As Object, e As EventArgs) Handles LBLSetNewOrEditedTsk.Click
        CheckForEmptyLabelAndWriteTask()
    End Sub

    Private Sub CheckForEmptyLabelAndWriteTask()
        ' A True result means the label text counts as empty. The warning is shown, and TimerWarn
        ' clears it on its first tick.
        Dim _check As Boolean = WrapString.CheckEmptyString(RichTextBoxTaskLab.Text)
        If _check = True Then
            LabelSchWarn.Text = "Label the task !"
            LabelSchWarn.Visible = True
            TimerWarn.Start()
        ElseIf Not _check = True Then
            CollectDataToWriteTask()
        End If
    End Sub

    Private Sub TimerWarn_Tick(sender As Object, e As EventArgs) Handles TimerWarn.Tick
        StopNotFinishTaskWarn()
    End Sub

    Private Sub StopNotFinishTaskWarn()
        ' Only the text is cleared and the timer stopped. LabelSchWarn keeps its Visible setting,
        ' so it shows as empty.
        LabelSchWarn.Text = ""
        TimerWarn.Stop()
    End Sub

    Private Function GetRepeater() As String

        Try
            ' The hour and minute of the repeat picker are formatted by formathm and joined with
            ' ":", with the "Repeat*" key in front. If anything throws, the method falls back to
            ' the no-repeat value.
            Dim frpr As String = formathm(DTPickerTskRepeater.Value.Hour)
            Dim mnpr As String = formathm(DTPickerTskRepeater.Value.Minute)
            Dim repeat As String
            repeat = "Repeat*" + frpr + ":" + mnpr
            Return repeat
        Catch ex As Exception
            Return "Repeat*00:00"
        End Try

    End Function

    Private Function addweb(ByVal reg As String) As String
        If reg.StartsWith(".") Then reg = reg.Substring(1)
        If reg.EndsWith(".") Then reg = reg.Substring(0, reg.Length - 1)
        If reg.StartsWith("http://") AndAlso Not reg.Contains("www") AndAlso
            reg.IndexOf(".") = 7 Then reg = reg.Substring(0, 7) +
            "www." + reg.Substring(8)
        If reg.StartsWith("http://www") AndAlso reg.IndexOf(".") <> 10 Then _
            reg = reg.Substring(0, 10) + "." + reg.Substring(10)
        Dim lab As String = Nothing
        If Not String.IsNullOrWhiteSpace(reg) And Not reg.StartsWith("www") _
            And Not reg.StartsWith("http://") And Not reg.StartsWith _
            ("https://") And Not reg.StartsWith("ftp://") Then
            lab = "http://www." + reg
        ElseIf reg.StartsWith("www") Then
            lab = "http://" + reg
        Else
            lab = reg
        End If
        Dim hostEnd As Integer = If(lab.Length > 4, lab.IndexOf("/", lab.IndexOf("://") + 3), -1)
        If hostEnd < 0 Then hostEnd = lab.Length
        Dim host As String = lab.Substring(0, hostEnd)
        If lab.Length > 4 AndAlso host.IndexOf(".") = host.LastIndexOf(".") _
            AndAlso host.LastIndexOf(".") < host.Length - 4 Then
            lab = lab.Insert(hostEnd, ".com")

        End If
        If lab.Length > 4 Then Return lab Else Return ""

    End Function

    ''' <summary>
    ''' Reads every editor field into mScheduleList and saves it. The frequency checkboxes are
    ''' tested in the order Once, Daily, Weekly, Monthly, and the first checked one decides which
    ''' layout is written.
    ''' </summary>
    Private Sub CollectDataToWriteTask()
        'Fill mScheduleList
        Dim rtime As String = formathm(DTPremTime.Value.Hour) + ":" +
            formathm(DTPremTime.Value.Minute)
        Dim prog As String = TBXTskRunPRG.Text
        Dim wsite As String = addweb(TBXTskOpenWEB.Text)
        Dim song As String = TBXTskPlaySound.Text
        Dim rep As String
        If CBXSetTskRepeat.Checked Then rep = GetRepeater() Else rep = _
            "Repeat*00:00"
        ' RTBTextArrange turns the RichTextBox content into the label string stored on the
        ' "Label*" line.
        Dim a As New RTBTextArrange(RichTextBoxTaskLab)
        complines = a._newSr
        a = Nothing

        ' Each Fill method only appends, so without Clear the lines of an earlier save would stay
        ' in the list and be written again.
        mScheduleList.Clear()

        'stop the music if playing
        If LblTestSOUND.Text = "Stop" Then
            LblTestSOUND.Text = "Test"
            LblTestSOUND.ForeColor = Color.Silver
            My.Computer.Audio.Stop()
        End If

        'Once
        If CheckBoxRemOnce.CheckState = CheckState.Checked Then
            ' The date is written with the full month name, for example day 5 of March becomes
            ' "05/March/" followed by the year. The month name follows the current culture.
            Dim ddd As String = DTPremDate.Value.Date.ToString("dd/MMMM/yyyy")
            FillOnceSchedule(rtime, prog, wsite, complines, song, ddd, rep)
            'Daily
        ElseIf CheckBoxRemDaily.CheckState = CheckState.Checked Then
            FillDailySchedule(rtime, prog, wsite, complines, song, rep)
            'Weekly
        ElseIf CheckBoxRemWeekly.CheckState = CheckState.Checked Then
            FillWeeklySchedule(rtime, prog, wsite, complines, song, rep)
            'Monthly
        ElseIf CheckBoxRemMonthly.CheckState = CheckState.Checked Then
            ' For Monthly, mtime is the day of month and smonth is the current year followed by
            ' the time with ":00" seconds. FillMontlySchedule joins these into each checked
            ' month's line.
            Dim mtime As String = formathm(DTPremDay.Value.Day)
            Dim smonth As String = Now.ToString("yyyy") + " " +
                formathm(DTPremTime.Value.Hour) + ":" +
                formathm(DTPremTime.Value.Minute) + ":" + "00"
            FillMontlySchedule(rtime, prog, wsite, complines, song, mtime,
                        smonth, rep)

        End If
        LabelNewTask()
    End Sub

    Private Sub FillOnceSchedule(_stime As String, _srun As String, _
        _sweb As String, _stitle As String, _splay As String, _sdate _
        As String, _srep As String)

        ' The first six lines keep the fixed order that LoadTaskIntoEditor reads by position, and the repeat
        ' line is always last.
        mScheduleList.Add("Frequency*" + "Once")
        mScheduleList.Add("Time*" + _stime)
        mScheduleList.Add("Run*" + _srun)
        mScheduleList.Add("Web*" + _sweb)
        mScheduleList.Add("Label*" + _stitle)
        mScheduleList.Add("Play*" + _splay)
        mScheduleList.Add("Date*" + _sdate)
        mScheduleList.Add(_srep)

    End Sub

    ''' <summary>
    ''' The daily layout has seven lines and no date line, with the repeat line last.
    ''' </summary>
    Private Sub FillDailySchedule(_stime As String, _srun As String, _
            _sweb As String, _stitle As String, _splay As String, _srep As String)

        mScheduleList.Add("Frequency*" + "Every Day")
        mScheduleList.Add("Time*" + _stime)
        mScheduleList.Add("Run*" + _srun)
        mScheduleList.Add("Web*" + _sweb)
        mScheduleList.Add("Label*" + _stitle)
        mScheduleList.Add("Play*" + _splay)
        mScheduleList.Add(_srep)

    End Sub

    Private Sub FillWeeklySchedule(_stime As String, _srun As String, _
        _sweb As String, _stitle As String, _splay As String, _srep As String)

        ' Seven day lines are always written after Play. Only checked days carry the day name,
        ' which LoadTaskIntoEditor searches for when editing.
        mScheduleList.Add("Frequency*" + "Days of the Week")
        mScheduleList.Add("Time*" + _stime)
        mScheduleList.Add("Run*" + _srun)
        mScheduleList.Add("Web*" + _sweb)
        mScheduleList.Add("Label*" + _stitle)
        mScheduleList.Add("Play*" + _splay)

        'Day1-7
        If CkBxMonday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay1*" + "Monday")
        Else : mScheduleList.Add("Day1*")

        End If
        If CkBxTuesday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay2*" + "Tuesday")
        Else : mScheduleList.Add("Day2*")

        End If
        If CkBxWednesday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay3*" + "Wednesday")
        Else : mScheduleList.Add("Day3*")

        End If
        If CkBxThursday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay4*" + "Thursday")
        Else : mScheduleList.Add("Day4*")

        End If
        If CkBxFriday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay5*" + "Friday")
        Else : mScheduleList.Add("Day5*")

        End If
        If CkBxSaturday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay6*" + "Saturday")
        Else : mScheduleList.Add("Day6*")

        End If
        If CkBxSunday.CheckState = CheckState.Checked Then
            mScheduleList.Add("zDay7*" + "Sunday")
        Else : mScheduleList.Add("Day7*")

        End If
        mScheduleList.Add(_srep)
    End Sub

    Private Sub FillMontlySchedule(_stime As String, _srun As String, _
        _sweb As String, _stitle As String, _splay As String, _sdate As String, _
        _stmonth As String, _srep As String)

        mScheduleList.Add("Frequency*" + "Monthly")
        mScheduleList.Add("Time*" + _stime)
        mScheduleList.Add("Run*" + _srun)
        mScheduleList.Add("Web*" + _sweb)
        mScheduleList.Add("Label*" + _stitle)
        mScheduleList.Add("Play*" + _splay)

        'Month1-12
        If CkBxJanuary.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month1*" + _sdate + "-January-" + _stmonth)
        Else : mScheduleList.Add("Month1*")

        End If
        If CkBxFebruary.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month2*" + _sdate + "-February-" + _stmonth)
        Else : mScheduleList.Add("Month2*")

        End If
        If CkBxMarch.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month3*" + _sdate + "-March-" + _stmonth)
        Else : mScheduleList.Add("Month3*")

        End If
        If CkBxApril.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month4*" + _sdate + "-April-" + _stmonth)
        Else : mScheduleList.Add("Month4*")

        End If
        If CkBxMay.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month5*" + _sdate + "-May-" + _stmonth)
        Else : mScheduleList.Add("Month5*")

        End If
        If CkBxJune.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month6*" + _sdate + "-June-" + _stmonth)
        Else : mScheduleList.Add("Month6*")

        End If
        If CkBxJuly.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month7*" + _sdate + "-July-" + _stmonth)
        Else : mScheduleList.Add("Month7*")

        End If
        If CkBxAugust.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month8*" + _sdate + "-August-" + _stmonth)
        Else : mScheduleList.Add("Month8*")

        End If
        If CkBxSeptember.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month9*" + _sdate + "-September-" + _stmonth)
        Else : mScheduleList.Add("Month9*")

        End If
        If CkBxOctober.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month10*" + _sdate + "-October-" + _stmonth)
        Else : mScheduleList.Add("Month10*")

        End If
        If CkBxNovember.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month11*" + _sdate + "-November-" + _stmonth)
        Else : mScheduleList.Add("Month11*")

        End If
        If CkBxDecember.CheckState = CheckState.Checked Then
            mScheduleList.Add("Month12*" + _sdate + "-December-" + _stmonth)
        Else : mScheduleList.Add("Month12*")

        End If
        mScheduleList.Add(_srep)
    End Sub

    Private Sub LabelNewTask()
        ' When edit__over is 1, a new file is created. Names containing "-Enabled" or "-Disabled"
        ' are cut at the first "-" and their first four characters are dropped, leaving the
        ' number. For example, Task1-Enabled and Task4-Disabled give 1 and 4, so the new file is
        ' Task5-Enabled.txt. CInt throws if such a name does not have a number at that position.
        If edit__over = 1 Then
            Dim files = My.Computer.FileSystem.GetFiles(schedule__txt)
            Dim indx As New List(Of Integer)
            Dim bo As New List(Of String)
            indx.Clear()
            bo.Clear()

            For Each o In files
                bo.Add(System.IO.Path.GetFileNameWithoutExtension(o))
            Next

            For Each p In bo
                If p.Contains("-Enabled") Or p.Contains("-Disabled") Then
                    Dim psp As String = p.Split("-"c)(0).Trim("-"c)
                    Dim nosize As String = psp.Substring(4)
                    indx.Add(CInt(nosize))
                End If
            Next

            indx.Sort()

            If indx.Count > 0 Then
                Dim indxlast As Integer = indx.Item(indx.Count - 1) + 1
                Dim numb As String = indxlast.ToString
                Dim writeto As String = schedule__txt + "\Task" + numb +
                    "-Enabled.txt"
                WriteEditTaskToFile(writeto)
            Else : Dim writeto As String = schedule__txt + "\Task1-Enabled.txt"
                WriteEditTaskToFile(writeto)

            End If

        ElseIf edit__over = 0 Then
            Dim writeto As String = schedule__txt + "\" + EditedTask + ".txt"
            WriteEditTaskToFile(writeto)

        End If

    End Sub

    Private Sub WriteEditTaskToFile(_wrt As String)
        ' The scheduler timer is stopped before the file is replaced, and ReCheckAllScheduledTasks
        ' runs only after the writer is closed.
        Form1.StopTaskSchedulerTimer()
        ' The FileStream returned by File.Create is disposed at once. Without that, its open
        ' handle would block the StreamWriter from opening the same file.
        If Not IO.File.Exists(_wrt) Then IO.File.Create(_wrt).Dispose()
        ' Passing False overwrites the file, so the file ends up holding exactly the lines of
        ' mScheduleList.
        Using writer As New IO.StreamWriter(_wrt, False)
            For Each r In mScheduleList
                writer.WriteLine(r)
            Next
        End Using
        Threading.Thread.Sleep(500)
        EditedTask = ""
        Form1.ReCheckAllScheduledTasks()
        Threading.Thread.Sleep(100)
        ' The editor panel is reset and hidden only when TskListDimmer(False) returns True.
        If TskListDimmer(False) Then
            CleanUpSetTskPanAndCbx()
            PanelRemSetNewTsk.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Returns the same hours and minutes as GetRepeater but without the "Repeat*" key, because
    ''' TryTSK passes the bare value to ScheduleTimerRunning.
    ''' </summary>
    Private Function ReGetRepeater() As String
        Try
            Dim frpr As String = formathm(DTPickerTskRepeater.Value.Hour)
            Dim mnpr As String = formathm(DTPickerTskRepeater.Value.Minute)
            Return frpr + ":" + mnpr
        Catch ex As Exception
            Return "00:00"
        End Try
    End Function
    'Run Test
    Private Sub LblTryTSK_Click(sender As Object, e As EventArgs) Handles LblTryTSK.Click
        TryTSK()
    End Sub

    ''' <summary>
    ''' Runs the task as it stands in the editor, without saving. It fills the Remember window with
    ''' the wrapped label, the current time, and the announce text and button state derived from the
    ''' repeat value, then shows that window.
    ''' </summary>
    Private Sub TryTSK()
        Dim bgd As String = formathm(DTPremTime.Value.Hour) + ":" +
            formathm(DTPremTime.Value.Minute)
        Dim bgp As String = TBXTskRunPRG.Text
        Dim bgw As String = addweb(TBXTskOpenWEB.Text)
        Dim bgs As String = TBXTskPlaySound.Text
        Dim bgr As String

        If CBXSetTskRepeat.Checked Then bgr = ReGetRepeater() Else bgr = _
            "00:00"
        WrapString.Main(RichTextBoxTaskLab.Text, Remember.RichTextBox1, 240)
        Remember.Button5.Text = Date.Now.ToString("dd/MMMM/yyyy HH:mm.ss")
        Remember.LabelPending.Text = ""
        Remember.LabelPending.Visible = False
        Remember.ButtonMessages.Visible = False
        Remember.LabelAnnounce.Text = ScheduleTimerRunning.TrySetLabelAnounce _
            (bgr)
        ScheduleTimerRunning.EnOrDisButton(bgr)
        Remember.Show()

        ' Each action has its own Try, so a failed program start does not stop the web page or the
        ' sound. An empty path makes Process.Start throw, and that error is swallowed.
        Try
            Process.Start(bgp).Dispose()
        Catch ex As Exception
        Finally
            bgp = ""
        End Try

        Try
            LaunchMyWebSite.WebMain(bgw)
        Catch ex As Exception
        Finally
            bgw = ""
        End Try

        Try
            ' The sound loops in the background. The Stop handling on LblTestSOUND in this form
            ' does not apply here, because that label's text is not changed.
            My.Computer.Audio.Play(bgs, AudioPlayMode.BackgroundLoop)
        Catch ex As Exception
        Finally
            bgs = ""
        End Try
    End Sub

    'Search for Specific Schedule
    Private ReadOnly Property SpecificSearch As String
        Get
            ' The search text is returned lowercased.
            Return TxtBxTskSrc.Text.ToLower
        End Get
    End Property

    Private Sub TxtBxTskSrc_TextChanged(sender As Object, e As EventArgs) Handles _
        TxtBxTskSrc.TextChanged
        ' Every change to the search box, cleared text included, reruns the search.
        SearchForSpecificSchedule()
    End Sub

#End Region
End Class
End Namespace
