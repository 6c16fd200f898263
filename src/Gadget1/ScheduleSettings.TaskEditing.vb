' Edits one scheduled task on a form and writes it to disk. The frequency boxes CheckBox1 to
' CheckBox4 map to once, every day, days of the week and monthly, and CheckBox3 and CheckBox4 each
' clear the other frequency boxes. FinishBtnEnabledChanged re-checks after every relevant change
' whether Button2 may save. Button2 leads to WriteTask, which gathers the entries into SchedList
' as "key*value" lines, writes a task file under fol, has Form1 reload the tasks and closes the
' form through Button3. The label box is held to three lines by key, mouse and MaxLength rules
' that measure pixel width, and FormatingRTBText flattens it into one line. Button6's caption
' doubles as the play state of the looping sound test, which Button3 and Button4 read to stop
' playback.
Namespace Gadget1
Partial Public Class ScheduleSettings
    Inherits Form

    ''' <summary>
    ''' Handles Click, CheckedChanged and CheckStateChanged, so one click can run this more than
    ''' once; each run only sets states, so repeats change nothing further.
    ''' </summary>
    Private Sub CheckBox3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox3.Click, CheckBox3.CheckedChanged, CheckBox3.CheckStateChanged
        If CheckBox3.CheckState = CheckState.Checked Then
            ' Clears every checkbox in Panel4, the panel that CheckBox4 enables, so no month
            ' choice outlives the switch to days of the week.
            For Each obj As Object In Panel4.Controls
                If TypeOf obj Is CheckBox Then
                    obj.CheckState = CheckState.Unchecked
                End If
            Next

            ' Unchecking these raises their CheckStateChanged, so FinishBtnEnabledChanged
            ' re-evaluates Button2 on each change.
            If CheckBox1.CheckState = CheckState.Checked Or CheckBox2.CheckState = CheckState.Checked Or CheckBox4.CheckState = CheckState.Checked Then
                CheckBox1.CheckState = CheckState.Unchecked
                CheckBox2.CheckState = CheckState.Unchecked
                CheckBox4.CheckState = CheckState.Unchecked
            End If

            ' Only the weekday panel stays usable; both date pickers and their labels are hidden
            ' because this mode uses neither a day of month nor a single date.
            Panel3.Enabled = True
            Panel4.Enabled = False
            DateTimePicker2.Visible = False
            DateTimePicker3.Visible = False
            Label2.Visible = False
            Label5.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Mirror of CheckBox3_Click for monthly mode, also wired to three events and equally harmless
    ''' when it repeats.
    ''' </summary>
    Private Sub CheckBox4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox4.Click, CheckBox4.CheckedChanged, CheckBox4.CheckStateChanged

        If CheckBox4.CheckState = CheckState.Checked Then
            ' Month mode drops every weekday choice held in Panel3.
            For Each obj As Object In Panel3.Controls
                If TypeOf obj Is CheckBox Then
                    obj.CheckState = CheckState.Unchecked
                End If
            Next

            If CheckBox1.CheckState = CheckState.Checked Or CheckBox2.CheckState = CheckState.Checked Or CheckBox3.CheckState = CheckState.Checked Then
                CheckBox1.CheckState = CheckState.Unchecked
                CheckBox2.CheckState = CheckState.Unchecked
                CheckBox3.CheckState = CheckState.Unchecked
            End If

            ' DateTimePicker2 stays visible here because WriteTask takes the day of month for each
            ' checked month from it.
            Panel3.Enabled = False
            Panel4.Enabled = True
            DateTimePicker2.Visible = True
            DateTimePicker3.Visible = False
            Label2.Visible = True
            Label5.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Recomputes Button2.Enabled from the current frequency, day, month and date choices. It is
    ''' wired to Button2.EnabledChanged as well, but setting Enabled raises that event only when the
    ''' value actually changes, so the second pass ends the recursion.
    ''' </summary>
    Public Sub FinishBtnEnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckStateChanged, CheckBox2.CheckStateChanged, CheckBox3.CheckStateChanged,
        CheckBox4.CheckStateChanged, CheckBox5.CheckStateChanged, CheckBox6.CheckStateChanged, CheckBox7.CheckStateChanged,
        CheckBox8.CheckStateChanged, CheckBox9.CheckStateChanged, CheckBox10.CheckStateChanged, CheckBox11.CheckStateChanged,
        DateTimePicker1.ValueChanged, DateTimePicker3.ValueChanged, CheckBox12.CheckStateChanged, CheckBox13.CheckStateChanged,
        CheckBox14.CheckStateChanged, CheckBox15.CheckStateChanged, CheckBox16.CheckStateChanged, CheckBox17.CheckStateChanged,
        CheckBox18.CheckStateChanged, CheckBox19.CheckStateChanged, CheckBox20.CheckStateChanged, CheckBox21.CheckStateChanged,
        CheckBox22.CheckStateChanged, CheckBox23.CheckStateChanged, Button2.EnabledChanged

        ' Days-of-week mode needs at least one of the seven day boxes before saving is allowed.
        If CheckBox3.CheckState = CheckState.Checked And CheckBox4.CheckState = CheckState.Unchecked And CheckBox1.CheckState = CheckState.Unchecked And CheckBox2.CheckState = CheckState.Unchecked Then

            If CheckBox5.CheckState = CheckState.Checked Or CheckBox6.CheckState = CheckState.Checked Or CheckBox7.CheckState = CheckState.Checked Or CheckBox8.CheckState = CheckState.Checked Or
                CheckBox9.CheckState = CheckState.Checked Or CheckBox10.CheckState = CheckState.Checked Or CheckBox11.CheckState = CheckState.Checked Then
                Button2.Enabled = True
            Else
                Button2.Enabled = False
            End If
        End If

        If CheckBox5.CheckState = CheckState.Checked Or CheckBox6.CheckState = CheckState.Checked Or CheckBox7.CheckState = CheckState.Checked Or CheckBox8.CheckState = CheckState.Checked Or
            CheckBox9.CheckState = CheckState.Checked Or CheckBox10.CheckState = CheckState.Checked Or CheckBox11.CheckState = CheckState.Checked And CheckBox3.CheckState = CheckState.Checked Then
            CheckBox3.CheckState = CheckState.Checked
        End If

        ' Monthly mode needs at least one of the twelve month boxes before saving is allowed.
        If CheckBox4.CheckState = CheckState.Checked And CheckBox3.CheckState = CheckState.Unchecked And CheckBox1.CheckState = CheckState.Unchecked And CheckBox2.CheckState = CheckState.Unchecked Then

            If CheckBox12.CheckState = CheckState.Checked Or CheckBox13.CheckState = CheckState.Checked Or CheckBox14.CheckState = CheckState.Checked Or CheckBox15.CheckState = CheckState.Checked Or
                CheckBox16.CheckState = CheckState.Checked Or CheckBox17.CheckState = CheckState.Checked Or CheckBox18.CheckState = CheckState.Checked Or CheckBox19.CheckState = CheckState.Checked Or
                CheckBox20.CheckState = CheckState.Checked Or CheckBox21.CheckState = CheckState.Checked Or CheckBox22.CheckState = CheckState.Checked Or CheckBox23.CheckState = CheckState.Checked Then
                Button2.Enabled = True
                CheckBox4.CheckState = CheckState.Checked

            Else
                Button2.Enabled = False
            End If
        End If

        ' Checking any month box switches the form into monthly mode. That runs CheckBox4_Click,
        ' which clears the other frequency boxes and the weekday boxes.
        If CheckBox12.CheckState = CheckState.Checked Or CheckBox13.CheckState = CheckState.Checked Or CheckBox14.CheckState = CheckState.Checked Or CheckBox15.CheckState = CheckState.Checked Or
            CheckBox16.CheckState = CheckState.Checked Or CheckBox17.CheckState = CheckState.Checked Or CheckBox18.CheckState = CheckState.Checked Or CheckBox19.CheckState = CheckState.Checked Or
            CheckBox20.CheckState = CheckState.Checked Or CheckBox21.CheckState = CheckState.Checked Or CheckBox22.CheckState = CheckState.Checked Or CheckBox23.CheckState = CheckState.Checked Then
            CheckBox4.CheckState = CheckState.Checked
        End If

        ' Once mode compares dates from DateTimePicker3 and full timestamps from DateTimePicker1.
        ' A date before today leaves Button2 as it was.
        If CheckBox1.CheckState = CheckState.Checked And CheckBox2.CheckState = CheckState.Unchecked And CheckBox3.CheckState = CheckState.Unchecked And CheckBox4.CheckState = CheckState.Unchecked Then
            If CheckBox1.CheckState = CheckState.Checked AndAlso DateTimePicker3.Value = Date.Today Then

                ' A task for today must lie more than one minute ahead. At 14:00:30 a value of
                ' 14:01:20 keeps Button2 off, while 14:02:00 is later than 14:01:30 and turns it
                ' on.
                If DateTimePicker1.Value <= Date.Now.AddMinutes(1) Then
                    Button2.Enabled = False
                ElseIf DateTimePicker1.Value > Date.Now().AddMinutes(1) Then
                    Button2.Enabled = True
                End If


            ElseIf CheckBox1.CheckState = CheckState.Checked AndAlso DateTimePicker3.Value > Date.Today Then
                Button2.Enabled = True
            End If
        End If

        ' With no frequency chosen there is nothing to write, so saving is blocked whatever the
        ' earlier branches set.
        If CheckBox1.CheckState = CheckState.Unchecked AndAlso CheckBox2.CheckState = CheckState.Unchecked AndAlso CheckBox3.CheckState = CheckState.Unchecked AndAlso CheckBox4.CheckState = CheckState.Unchecked Then
            Button2.Enabled = False
        End If

    End Sub


    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' The "Stop" caption means the test sound is looping, so it is stopped before the form
        ' closes.
        If Button6.Text = "Stop" Then
            Button6.Text = "Test"
            My.Computer.Audio.Stop()
        End If

        Me.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        ' The chosen program path goes to TextBox1, which WriteTask stores as the "Run*" line.
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Filter = "exe files (*.exe)|*.exe|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                TextBox1.Text = OpenFileDialog1.FileName
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click

        ' Any test playback is stopped and the button reset before a new sound is picked, so a
        ' loop never keeps playing a file that is no longer selected.
        My.Computer.Audio.Stop()
        Button6.Text = "Test"
        Button6.ForeColor = Color.Green

        OpenFileDialog2.InitialDirectory = "C:\Windows\Media"
        OpenFileDialog2.Filter = "wav files (*.wav)|*.wav"
        OpenFileDialog2.FileName = ""

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' TextBox4 becomes the "Play*" line. Changing it runs TextBox4_TextChanged, which
                ' enables Test only for an existing file.
                TextBox4.Text = OpenFileDialog2.FileName
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Test plays the chosen sound in a loop and turns into Stop, which ends it.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        If Button6.Text = "Test" Then
            Try
                ' BackgroundLoop returns at once and repeats until Audio.Stop. If Play throws, for
                ' example on an unreadable wav, the caption stays "Test" and no stop is needed.
                My.Computer.Audio.Play(TextBox4.Text, AudioPlayMode.BackgroundLoop)
                Button6.Text = "Stop"
                Button6.ForeColor = Color.Red
            Catch ex As Exception
            End Try
        Else
            My.Computer.Audio.Stop()
            Button6.Text = "Test"
            Button6.ForeColor = Color.Green
        End If
    End Sub

    Private Sub Button6_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.EnabledChanged
        ' Green marks Test as available and gray as unavailable; Button6_Click itself switches the
        ' color to red while playing.
        Button6.ForeColor = If(Button6.Enabled, Color.Green, Color.Gray)
    End Sub

    ''' <summary>
    ''' Test is offered only while the sound box names an existing file.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox4.TextChanged
        Button6.Enabled = IO.File.Exists(TextBox4.Text)
    End Sub

    ''' <summary>
    ''' Each X button empties the box beside it.
    ''' </summary>
    Private Sub ClearBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click, Button7.Click, Button8.Click
        If sender Is Button5 Then TextBox1.Clear()
        If sender Is Button7 Then TextBox2.Clear()
        If sender Is Button8 Then TextBox4.Clear()
    End Sub

    ''' <summary>
    ''' The hour and minute boxes that GetRepeater reads are usable only while Repeat is checked.
    ''' </summary>
    Private Sub CheckBoxRepeat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxRepeat.CheckedChanged, CheckBoxRepeat.Click
        Panel8.Enabled = CheckBoxRepeat.Checked
        CheckBoxRepeat.ForeColor = If(CheckBoxRepeat.Checked, Color.DeepSkyBlue, Color.Gray)
    End Sub

    ''' <summary>
    ''' An interval of 00 h 00 min is no repeat ("Repeat*00:00"), so picking it clears Repeat and any
    ''' other interval sets it. Load's SelectedIndex = 0 thus starts a new task without repeat.
    ''' </summary>
    Private Sub ComboBoxHour_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxHour.SelectedIndexChanged, ComboBoxMinute.SelectedIndexChanged
        ' Example: hour index 0 and minute index 2 give True, so Repeat is checked and Panel8 is
        ' enabled through CheckBoxRepeat_CheckedChanged.
        CheckBoxRepeat.Checked = ComboBoxHour.SelectedIndex > 0 OrElse ComboBoxMinute.SelectedIndex > 0
    End Sub

    Private Sub LabelHour_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelHour.Click, LabelMinute.Click
        ' Clicking either label opens the drop-down list of its matching combo box.
        If sender Is LabelHour Then ComboBoxHour.DroppedDown = True Else ComboBoxMinute.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Hides the warning two seconds after it was shown.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Label9.Visible = False
        Timer2.Stop()
    End Sub

    ''' <summary>
    ''' Pads values below ten to two digits, so 7 gives "07" and 14 gives "14". WriteTask uses it
    ''' for the "HH:MM" time and for the day of month.
    ''' </summary>
    Public Shared Function formathm(ByVal num As Integer) As String

        If num < 10 Then
            Return "0" & num
        Else
            ' The Integer is converted to its decimal string by the implicit conversion on return.
            Return num
        End If

    End Function

    'fresh sheduler
    Public Sub SchedulerDefault()

        ' Resets every input to its blank state. Each CheckState change raises
        ' FinishBtnEnabledChanged, which ends with Button2 disabled because no frequency remains
        ' checked.
        TextBox1.Text = ""
        TextBox2.Text = ""
        RichTextBoxTaskLab.Clear()

        CheckBox1.CheckState = CheckState.Unchecked
        CheckBox2.CheckState = CheckState.Unchecked
        CheckBox3.CheckState = CheckState.Unchecked
        CheckBox4.CheckState = CheckState.Unchecked

        CheckBox5.CheckState = CheckState.Unchecked
        CheckBox6.CheckState = CheckState.Unchecked
        CheckBox7.CheckState = CheckState.Unchecked
        CheckBox8.CheckState = CheckState.Unchecked
        CheckBox9.CheckState = CheckState.Unchecked
        CheckBox10.CheckState = CheckState.Unchecked
        CheckBox11.CheckState = CheckState.Unchecked

        CheckBox12.CheckState = CheckState.Unchecked
        CheckBox13.CheckState = CheckState.Unchecked
        CheckBox14.CheckState = CheckState.Unchecked
        CheckBox15.CheckState = CheckState.Unchecked
        CheckBox16.CheckState = CheckState.Unchecked
        CheckBox17.CheckState = CheckState.Unchecked
        CheckBox18.CheckState = CheckState.Unchecked
        CheckBox19.CheckState = CheckState.Unchecked
        CheckBox20.CheckState = CheckState.Unchecked
        CheckBox21.CheckState = CheckState.Unchecked
        CheckBox22.CheckState = CheckState.Unchecked
        CheckBox23.CheckState = CheckState.Unchecked

        ' The time is set to the current moment, so a new once-task stays unsaveable until the
        ' time is moved more than a minute ahead.
        DateTimePicker1.Value = Date.Now
        DateTimePicker2.Value = Date.Today
        DateTimePicker3.Value = Date.Today
        SchedList.Items.Clear()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click

        ' Saving always goes through the empty-label check first.
        Call CheckForEmptyLabelAndWriteTask()

    End Sub

    Private Sub ReserveProcedure()

        If Scheduler.ovrwrite = 1 Then

            If RichTextBoxWrap.WrapString.CheckEmptyString(RichTextBoxTaskLab.Text) = True Then
                Label9.Text = "Label It !"
                Label9.Visible = True
                Timer2.Start()
                Exit Sub

            Else
                If RichTextBoxWrap.WrapString.CheckEmptyString(RichTextBoxTaskLab.Text) = False Then
                    For Each obj As ListBox In Form1.LstSchdTsk
                        If obj.Name.ToLower.Contains(RichTextBoxTaskLab.Text.ToLower) Then
                            Label9.Text = "Name already exist"
                            Label9.Visible = True
                            Exit Sub
                        Else
                            Label9.Text = ""
                            Label9.Visible = False
                        End If
                    Next
                End If


            End If
            Call WriteTask()

        ElseIf Scheduler.ovrwrite = 0 Then
            Call WriteTask()
        End If

    End Sub

    Private Sub CheckForEmptyLabelAndWriteTask()

        ' CheckEmptyString decides whether the label holds real text; an empty label shows the
        ' "Label It !" warning and writes nothing.
        Dim Result As Boolean = RichTextBoxWrap.WrapString.CheckEmptyString(RichTextBoxTaskLab.Text)
        If Result = True Then
            Label9.Text = "Label It !"
            Label9.Visible = True
            ' Timer2_Tick hides the warning and stops the timer, so each failed attempt shows the
            ' warning once for one timer interval.
            Timer2.Start()
            Exit Sub
        Else
            If Result = False Then
                Call WriteTask()
            End If

        End If

    End Sub


    ''' <summary>
    ''' Writes the task file that SearchSched reads back, one "key*value" line each: Frequency,
    ''' Time, Run, Web, Label, Play, then Date (once), Day1-7 (weekly, "zDay1*Monday" when checked)
    ''' or Month1-12 (monthly, "Month3*05-March-2024 14:30:00" when checked), and the Repeat line
    ''' last. A new task (Scheduler.ovrwrite 1) gets the next free number, as "Task4-Enabled.txt";
    ''' an edited one rewrites the file of EditedTask.
    ''' </summary>
    Private Sub WriteTask()
        ' The time uses only hour and minute of DateTimePicker1, for example "09:05".
        Dim rtime As String = formathm(DateTimePicker1.Value.Hour) & ":" & formathm(DateTimePicker1.Value.Minute)
        ' The first checked box in the order 1, 2, 3, 4 sets the frequency. With none checked,
        ' nothing is written and the form stays open.
        Dim frq As String = If(CheckBox1.Checked, "Once", If(CheckBox2.Checked, "Every Day", If(CheckBox3.Checked, "Days of the Week", If(CheckBox4.Checked, "Monthly", ""))))
        If frq = "" Then Exit Sub
        ' SchedList is only a staging list; it is cleared so lines from an earlier save cannot
        ' leak into this file.
        SchedList.Items.Clear()
        SchedList.Items.AddRange({"Frequency*" & frq, "Time*" & rtime, "Run*" & TextBox1.Text, "Web*" & TextBox2.Text, "Label*" & FormatingRTBText(), "Play*" & TextBox4.Text})
        ' Once tasks carry their date as, for example, "05-March-2024". Every Day tasks get no
        ' date, day or month lines at all.
        If CheckBox1.Checked Then SchedList.Items.Add("Date*" & DateTimePicker3.Value.ToString("dd-MMMM-yyyy"))
        If CheckBox3.Checked Then
            Dim days() As CheckBox = {CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11}
            For d As Integer = 0 To 6
                ' All seven weekday lines are written whether checked or not; unchecked days
                ' appear as an empty value such as "Day3*".
                SchedList.Items.Add(If(days(d).Checked, "zDay" & (d + 1) & "*" & days(d).Text, "Day" & (d + 1) & "*"))
            Next
        ElseIf CheckBox4.Checked Then
            Dim months() As CheckBox = {CheckBox12, CheckBox13, CheckBox14, CheckBox15, CheckBox16, CheckBox17, CheckBox18, CheckBox19, CheckBox20, CheckBox21, CheckBox22, CheckBox23}
            For m As Integer = 0 To 11
                ' Every checked month is stamped with the current year and the day taken from
                ' DateTimePicker2, so all months share one day of month and one time.
                SchedList.Items.Add(If(months(m).Checked, "Month" & (m + 1) & "*" & formathm(DateTimePicker2.Value.Day) & "-" & months(m).Text & "-" & Now.ToString("yyyy") & " " & rtime & ":00", "Month" & (m + 1) & "*"))
            Next
        End If
        ' The Repeat line comes from the hour and minute boxes only while Repeat is checked,
        ' otherwise it reads "Repeat*00:00".
        SchedList.Items.Add(If(CheckBoxRepeat.Checked, GetRepeater(), "Repeat*00:00"))

        ' By default the file of the task being edited is overwritten, keeping its name and
        ' therefore its number and state suffix.
        Dim writeto As String = fol & "\" & EditedTask & ".txt"
        If Scheduler.ovrwrite = 1 Or EditedTask = "" Then
            ' The new number follows the highest one in use, so with Task3-Enabled and
            ' Task7-Disabled present the new file is Task8-Enabled.txt.
            NWLBL.Items.Clear()
            ' awr collects the numbers of every "TaskN-..." file in fol. Names whose text after
            ' "Task" and before the first "-" is not numeric are skipped, so unrelated files in
            ' the folder do not disturb the count.
            awr.Clear()
            For Each pth As String In My.Computer.FileSystem.GetFiles(fol)
                NWLBL.Items.Add(IO.Path.GetFileNameWithoutExtension(pth))
            Next
            For Each nm As String In NWLBL.Items
                ' "Task12-Disabled" splits at "-" into "Task12", and Substring(4) leaves "12".
                If nm.StartsWith("Task") AndAlso IsNumeric(nm.Split("-"c)(0).Substring(4)) Then awr.Add(CInt(nm.Split("-"c)(0).Substring(4)))
            Next
            awr.Sort()
            ' An empty folder, or one with no numbered tasks, gives Task1-Enabled.txt.
            writeto = fol & "\Task" & If(awr.Count > 0, awr(awr.Count - 1) + 1, 1) & "-Enabled.txt"
        End If
        ' Append is False, so an existing file at this path is replaced rather than extended.
        Using writer As New IO.StreamWriter(writeto, False)
            For Each lne As String In SchedList.Items
                writer.WriteLine(lne)
            Next
        End Using
        ' EditedTask is cleared so the next save from this form counts as a new task unless an
        ' edit sets it again.
        EditedTask = ""
        ' The tasks are read back at once, which refills the Scheduler grid and its timers.
        Form1.CheckEnabledTask()
        ' Closing goes through Button3 so any looping test sound is stopped as well.
        Button3.PerformClick()
    End Sub

    Public Function MeasureRTBTextWidth(ByVal sr As String) As Boolean

        ' A line counts as full at 240 pixels or more, measured in Verdana 8.25 pt, for example at
        ' 240 but not at 239.
        Dim PixelMesR As Integer = PixelMeasureRTBTextWidth(sr)
        If PixelMesR >= 240 Then
            Return True
        Else
            Return False
        End If

    End Function

    'problem pixel to: X is correct, Y is not.
    Public Function PixelMeasureRTBTextWidth(ByVal sr As String) As Integer

        Dim graphicssize As SizeF
        ' A 1x1 bitmap supplies a Graphics object for measuring without a visible surface; the
        ' Using block disposes it.
        Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            graphicssize = g.MeasureString(sr, New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point))
        End Using
        Return CInt(graphicssize.Width)

    End Function

    Public Function MeasureRTBTextHight(ByVal sr As String) As Boolean

        Dim graphicssize As SizeF
        Using g As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            graphicssize = g.MeasureString(sr, New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point))
        End Using

        ' More than 30 pixels of measured height means the text already spans more lines than the
        ' label may hold.
        If graphicssize.Height > 30 Then
            Return True
        Else : Return False
        End If

    End Function

    Public Function GetTCursY() As Integer
        Dim tp As New Point(Me.RichTextBoxTaskLab.Width, Me.RichTextBoxTaskLab.Height)
        Dim tx As Integer = Me.RichTextBoxTaskLab.GetCharIndexFromPosition(tp)
        ' Returns the zero-based line of the caret. RTBLineIdent is refreshed from it by the key,
        ' click, mouse and text handlers.
        Return Me.RichTextBoxTaskLab.GetLineFromCharIndex(Me.RichTextBoxTaskLab.SelectionStart)
    End Function

    Private Sub RichTextBoxTaskLab_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles RichTextBoxTaskLab.KeyPress

        ' More than three lines can arrive despite the other checks; then Enter drops the last
        ' line whenever the text is also too tall.
        If RichTextBoxTaskLab.Lines.Length > 3 Then
            If e.KeyChar = ChrW(Keys.Enter) Then

                If MeasureRTBTextHight(RichTextBoxTaskLab.Text) = True Then
                    e.KeyChar = String.Empty

                    Dim Zeilen As List(Of String) = RichTextBoxTaskLab.Lines.ToList

                    If Zeilen.Count > 3 Then
                        Zeilen.RemoveAt(Zeilen.Count - 1)
                        RichTextBoxTaskLab.Lines = Zeilen.ToArray
                        RichTextBoxTaskLab.Refresh()
                        ' A position past the end is clamped to the text length, so the caret
                        ' lands at the end of the text.
                        RichTextBoxTaskLab.SelectionStart = RichTextBoxTaskLab.Text.Length + 1

                    End If

                End If

            End If

        ElseIf RichTextBoxTaskLab.Lines.Length <= 3 Then

            ' Automatic wrapping runs only on the first two lines once they reach the 240-pixel
            ' width. Backspace, period and Enter are left to act normally.
            If RichTextBoxTaskLab.Lines.Length = 1 Then
                If MeasureRTBTextWidth(RichTextBoxTaskLab.Lines(0)) = True Then
                    If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "."c And e.KeyChar <> ChrW(Keys.Enter) Then
                        Call CheckIfNecessaryWrap(0)
                    End If
                End If


            ElseIf RichTextBoxTaskLab.Lines.Length = 2 Then
                If MeasureRTBTextWidth(RichTextBoxTaskLab.Lines(1)) = True Then
                    If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "."c And e.KeyChar <> ChrW(Keys.Enter) Then
                        Call CheckIfNecessaryWrap(1)
                    End If
                End If

            ElseIf RichTextBoxTaskLab.Lines.Length = 3 Then
                ' On a third line Enter is not marked handled here; RichTextBoxTaskLab_KeyDown has
                ' already suppressed it.
                If e.KeyChar = ChrW(Keys.Enter) Then
                    e.Handled = False

                End If


            End If
        End If

    End Sub

    Private Sub CheckIfNecessaryWrap(ByVal rb As Integer)
        ' The last word of the full line decides the wrap. With no word to move, a newline is
        ' appended and a Backspace keystroke is queued to the focused control.
        Dim rtx As String = CheckLastRTBLineString(rb)
        If rtx = "" Then
            RichTextBoxTaskLab.AppendText(Environment.NewLine)
            SendKeys.Send("{BACKSPACE}")
        ElseIf rtx <> "" Then
            Call WrapRTB(rb, rtx)
        End If
    End Sub

    Private Sub WrapRTB(ByVal sx As Integer, ByVal rtx As String)
        Try
            Dim cnt As Integer = rtx.Length
            Dim Zeilen As List(Of String) = RichTextBoxTaskLab.Lines.ToList

            ' The cut removes exactly as many characters as the last word has, which works because
            ' rtx was taken from the end of this same line.
            Zeilen(sx) = Zeilen(sx).Substring(0, Zeilen(sx).Length - cnt)
            Application.DoEvents()
            Zeilen.Add(rtx)
            RichTextBoxTaskLab.Lines = Zeilen.ToArray
            RichTextBoxTaskLab.Refresh()
            RichTextBoxTaskLab.SelectionStart = RichTextBoxTaskLab.Text.Length + 1

        Catch ex As Exception
            ' If the cut fails, for example when the line index is out of range, only a plain line
            ' break is added.
            RichTextBoxTaskLab.AppendText(Environment.NewLine)
        End Try

    End Sub

    Private Function CheckLastRTBLineString(ByVal sx As Integer) As String
        Try
            ' Last throws on an empty line, which the Catch turns into "", the same result as a
            ' line ending in a space.
            Dim teb As String = RichTextBoxTaskLab.Lines(sx).Last      'Checking if the last char is " " whitespace

            If teb <> " " Then
                Dim str As String = RichTextBoxTaskLab.Lines(sx)
                If str.Contains(" ") = True Then
                    ' Everything after the last space, so "call the bank" yields "bank"; a line
                    ' without a space yields "".
                    Dim showmethelaststring As String = str.Substring(str.LastIndexOf(" ") + 1)    'Return the last word
                    Return showmethelaststring

                Else : Return ""

                End If

            Else : Return ""

            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub RichTextBoxTaskLab_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RichTextBoxTaskLab.KeyDown
        ' KeyDown runs before KeyPress, so the caret line is current when the later handlers read
        ' it.
        RTBLineIdent = GetTCursY()
        ' Enter on a three-line label is swallowed here, which keeps the label from ever gaining a
        ' fourth line by typing.
        If RichTextBoxTaskLab.Lines.Length = 3 And e.KeyValue = 13 Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If

        ' Ctrl+V (key value 86) is suppressed, so keyboard paste cannot bypass the width and line
        ' rules; mouse edits are caught in MouseUp instead.
        If e.Control AndAlso e.KeyValue = 86 Then
            e.Handled = True
            e.SuppressKeyPress = True

        End If

        ' Backspace on a blank line below the first removes that whole line rather than one
        ' character, and the caret then moves to the end of the text.
        If RichTextBoxTaskLab.Lines.Length > 1 And RTBLineIdent <> 0 And CheckRTBString(RTBLineIdent) = True And e.KeyValue = 8 Then
            RichTextBoxTaskLab.Lines = DeleteRTBLine(RTBLineIdent)
            RichTextBoxTaskLab.Refresh()
            RichTextBoxTaskLab.SelectionStart = RichTextBoxTaskLab.Text.Length + 1

        End If

        ' Re-evaluates MaxLength before the key changes the text.
        Call RTBTextChanging()

    End Sub

    Private Function CheckRTBString(ByVal wx As Integer) As Boolean
        If RichTextBoxTaskLab.Lines.Length > 1 Then
            Try
                ' Blank means empty, one space or two spaces; a line index that does not exist
                ' counts as not blank.
                If RichTextBoxTaskLab.Lines(wx) = "" Then
                    Return True
                ElseIf RichTextBoxTaskLab.Lines(wx) = " " Then
                    Return True
                ElseIf RichTextBoxTaskLab.Lines(wx) = "  " Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        Else : Return False
        End If
    End Function

    Private Function DeleteRTBLine(ByVal xz As Integer) As String()

        Dim Zeilen As List(Of String) = RichTextBoxTaskLab.Lines.ToList

        If xz > 0 Then

            If RichTextBoxTaskLab.Lines(xz) = "" Then
            End If

            Zeilen.RemoveAt(xz)

        End If

        Return Zeilen.ToArray

    End Function

    Private Sub RichTextBoxTaskLab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBoxTaskLab.Click, RichTextBoxTaskLab.GotFocus
        ' Label8 is the placeholder shown over an empty label box; it hides as soon as the box is
        ' entered.
        If Label8.Visible = True Then
            Label8.Visible = False
        End If

        RTBLineIdent = GetTCursY()

    End Sub

    Private Sub RichTextBoxTaskLab_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBoxTaskLab.TextChanged
        Call RTBTextChanging()
    End Sub

    Private Sub RTBTextChanging()
        RTBLineIdent = GetTCursY()
        ' MaxLength is only adjusted while the box holds one to three lines, and only for the
        ' caret's line.
        If RichTextBoxTaskLab.Lines.Length >= 1 And RichTextBoxTaskLab.Lines.Length <= 3 Then

            If RTBLineIdent = 2 Then
                If RetriveRTBMaxLgnt(2) = True Then
                    ' When the caret's line has reached 240 pixels, MaxLength is pinned to the
                    ' current length so no further character fits. For example, a 60-character
                    ' text freezes at 60 until text is deleted.
                    RichTextBoxTaskLab.MaxLength = RichTextBoxTaskLab.Text.Length
                Else
                    RichTextBoxTaskLab.MaxLength = 500
                End If

            ElseIf RTBLineIdent = 0 Then
                ' Resetting to 500 first undoes a freeze left by another line before the current
                ' line is measured.
                RichTextBoxTaskLab.MaxLength = 500
                RichTextBoxTaskLab.Refresh()

                If RetriveRTBMaxLgnt(0) = True Then
                    RichTextBoxTaskLab.MaxLength = RichTextBoxTaskLab.Text.Length
                Else
                    RichTextBoxTaskLab.MaxLength = 500
                End If

            ElseIf RTBLineIdent = 1 Then
                RichTextBoxTaskLab.MaxLength = 500
                RichTextBoxTaskLab.Refresh()

                If RetriveRTBMaxLgnt(RTBLineIdent) = True Then
                    RichTextBoxTaskLab.MaxLength = RichTextBoxTaskLab.Text.Length
                Else
                    RichTextBoxTaskLab.MaxLength = 500
                End If

            End If

        End If
    End Sub

    Private Function RetriveRTBMaxLgnt(ByVal ind As Integer) As Boolean
        Try
            ' A line index beyond the text, such as after deletions, counts as not full.
            If MeasureRTBTextWidth(RichTextBoxTaskLab.Lines(ind)) = True Then
                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub RichTextBoxTaskLab_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RichTextBoxTaskLab.MouseUp
        RTBLineIdent = GetTCursY()

        ' A mouse action, such as a drag-drop, that leaves more than three lines is undone. The
        ' undo history is then cleared so the undone edit cannot be redone.
        If RichTextBoxTaskLab.Lines.Length > 3 Then
            RichTextBoxTaskLab.Undo()
            RichTextBoxTaskLab.ClearUndo()
            MsgBox("Only " + 3.ToString + " lines are allowed.")
        End If
    End Sub

    'play with visibility
    Private Sub RichTextBoxTaskLab_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBoxTaskLab.LostFocus
        ' The placeholder returns only when the box is left empty by the CheckEmptyString test.
        If RichTextBoxWrap.WrapString.CheckEmptyString(RichTextBoxTaskLab.Text) = True Then
            Label8.Visible = True
            Label8.BringToFront()
        Else : Label8.Visible = False
        End If
    End Sub

    Private Sub Label8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label8.Click
        If Label8.Visible = True Then
            Label8.Visible = False
        End If

        ' Clicking the placeholder hides it and moves focus into the box beneath it.
        RichTextBoxTaskLab.Select()

    End Sub

    '------------------------------------------------------------------------------*FormatingText On Time*-----------------------------------------------------------------------------------------

    Private Function GetFirstLine(ByVal rtb As RichTextBox) As String
        Try
            Return rtb.Lines(0)

        Catch ex As Exception
            ' A missing line reads as a single space, which FormatingRTBText treats as blank.
            Return " "
        End Try
    End Function

    Private Function GetSecondLine(ByVal rtb As RichTextBox) As String
        Try
            Return rtb.Lines(1)
        Catch ex As Exception
            Return " "
        End Try
    End Function

    Private Function GetThirdLine(ByVal rtb As RichTextBox) As String
        Try
            Return rtb.Lines(2)
        Catch ex As Exception
            Return " "
        End Try
    End Function

    ''' <summary>
    ''' Joins the label's lines into the single "Label*" value. Blank lines are skipped, and each
    ''' kept line is followed by a space.
    ''' </summary>
    Private Function FormatingRTBText() As String

        Dim First As String = GetFirstLine(RichTextBoxTaskLab)
        Dim Second As String = GetSecondLine(RichTextBoxTaskLab)
        Dim Third As String = GetThirdLine(RichTextBoxTaskLab)
        Dim Task As String = ""

        If First IsNot Nothing And First <> "" And First <> " " Then
            First = First & " "
            If Second IsNot Nothing And Second <> "" And Second <> " " Then
                Second = Second & " "
                If Third IsNot Nothing And Third <> "" And Third <> " " Then
                    Third = Third & " "
                    ' Example: "Call" and "home" with no third line give "Call home  ", and the
                    ' replacement below trims that to "Call home ".
                    Task = First & Second & Third
                Else
                    Task = First & Second & " "
                End If
            Else
                Task = First & "  "
            End If
        ElseIf Second IsNot Nothing And Second <> "" And Second <> " " Then
            Second = Second & " "
            If Third IsNot Nothing And Third <> "" And Third <> " " Then
                Third = Third & " "
                Task = Second & Third & " "
            Else
                Task = Second & "  "
            End If
        Else : Task = Third & "  "
        End If

        ' One pass of Replace turns each pair of spaces into one, and this also applies to double
        ' spaces typed inside a line.
        If Task.Contains("  ") Then
            Task = Task.Replace("  ", " ")
        End If

        Return Task

    End Function

    Private Function GetRepeater() As String
        Try
            ' SelectedItem is Nothing when no item is chosen, so ToString throws and the Catch
            ' returns the no-repeat line.
            Dim YourHour As String = ComboBoxHour.SelectedItem.ToString.TrimStart.TrimEnd
            Dim YourMinute As String = ComboBoxMinute.SelectedItem.ToString.TrimStart.TrimEnd
            ' With items such as "01" and "30" selected the result is "Repeat*01:30"; the
            ' surrounding spaces are trimmed.
            Dim DAY As String = "Repeat*" + YourHour + ":" + YourMinute
            Return DAY


        Catch ex As Exception
            Return "Repeat*" + "00" + ":" + "00"
        End Try


    End Function

End Class
End Namespace
