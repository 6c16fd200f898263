Imports System.Reflection

''' <summary>
''' The Reminder: tasks made in ScheduleSettings, saved under "$HOME/W8 Sidebar/Reminder",
''' listed in the Scheduler by SearchSched and run by Form1's Timer15 through ScheduleTimerRun.
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1ReminderTests
    Implements IDisposable

    Private ReadOnly app As Gadget1Fixture
    Private ReadOnly folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Reminder")

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
        For Each f As String In Directory.GetFiles(folder)
            File.Delete(f)
        Next
        Run(Sub() app.Main.CheckEnabledTask())
    End Sub

    ''' <summary>
    ''' The tasks made here go and the windows opened here close. The Scheduler, shown here without
    ''' its dialog, closes for good; the program's next one is listed afresh.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As String In Directory.GetFiles(folder)
            File.Delete(f)
        Next
        Run(Sub()
                If Application.OpenForms("ScheduleSettings") IsNot Nothing Then Application.OpenForms("ScheduleSettings").Close()
                If Application.OpenForms("Remember") IsNot Nothing Then CType(Application.OpenForms("Remember"), Gadget1.Remember).Button2.PerformClick()
                If Application.OpenForms("Scheduler") IsNot Nothing Then Application.OpenForms("Scheduler").Close()
                app.Main.CheckEnabledTask()
            End Sub)
    End Sub

    Private Function Grid() As DataGridView
        Return DefaultOf(Of Gadget1.Scheduler)().DataGridView1
    End Function

    ''' <summary>Next run (column 1) of each listed task, by task name (column 6).</summary>
    Private Function NextRuns() As Dictionary(Of String, Date)
        Dim runs As New Dictionary(Of String, Date)
        Run(Sub()
                For Each r As DataGridViewRow In Grid().Rows
                    runs(r.Cells(6).Value.ToString) = Convert.ToDateTime(r.Cells(1).Value.ToString)
                Next
            End Sub)
        Return runs
    End Function

    ''' <summary>Opens ScheduleSettings with the Scheduler's New Task button, as a user does.</summary>
    Private Function NewTask() As Gadget1.ScheduleSettings
        Dim settings As Gadget1.ScheduleSettings = Nothing
        Run(Sub()
                Dim sched As Gadget1.Scheduler = DefaultOf(Of Gadget1.Scheduler)()
                sched.Show()
                sched.Button1.PerformClick()
                settings = DefaultOf(Of Gadget1.ScheduleSettings)()
            End Sub)
        Pump(500)
        Return settings
    End Function

    Private Sub WriteTaskFile(ByVal name As String, ByVal frequency As String, ByVal time As String, ByVal lines As String(), Optional ByVal repeat As String = "00:00")
        File.WriteAllLines(Path.Combine(folder, name & ".txt"), {"Frequency*" & frequency, "Time*" & time, "Run*", "Web*", "Label*" & name, "Play*"}.Concat(lines).Concat({"Repeat*" & repeat}))
    End Sub

    <Fact>
    Public Sub ATaskMadeInScheduleSettingsIsSavedListedAndFiresWhenDue()
        Dim due As Date = Date.Today.AddHours(Date.Now.Hour).AddMinutes(Date.Now.Minute + 1)
        If due < Date.Now.AddSeconds(15) Then due = due.AddMinutes(1)
        Dim settings As Gadget1.ScheduleSettings = NewTask()
        Run(Sub()
                settings.CheckBox2.CheckState = CheckState.Checked
                settings.DateTimePicker1.Value = due
                settings.RichTextBoxTaskLab.Text = "Water the plants"
                settings.Button2.PerformClick()
            End Sub)

        Dim saved As String() = File.ReadAllLines(Path.Combine(folder, "Task1-Enabled.txt"))
        Assert.Equal({"Frequency*Every Day", "Time*" & due.ToString("HH:mm"), "Run*", "Web*", "Label*Water the plants  ", "Play*", "Repeat*00:00"}, saved)
        Assert.Equal(due, NextRuns()("Task1-Enabled"))

        ' Timer15 counts the row down and ScheduleTimerRun shows the popup in the task's last second.
        ' A tick must land in that very second; at the 1 s pace a tick that the busy test thread
        ' delays can step over it, so here the timer ticks four times a second.
        Dim popup As Gadget1.Remember = Nothing
        Run(Sub() app.Main.Timer15.Interval = 250)
        Try
            Assert.True(WaitFor(Function()
                                    popup = Application.OpenForms.OfType(Of Gadget1.Remember)().FirstOrDefault()
                                    Return popup IsNot Nothing AndAlso popup.Visible
                                End Function, CInt((due - Date.Now).TotalMilliseconds) + 10000), "no popup")
        Finally
            Run(Sub() app.Main.Timer15.Interval = 1000)
        End Try
        Run(Sub()
                Assert.Contains("Water the plants", popup.RichTextBox1.Text)
                Assert.Equal("Task1-Enabled", Gadget1.Remember.theTaskName)
            End Sub)
        ' Timer16 reads the tasks again: the daily task moves on to tomorrow.
        Assert.True(WaitFor(Function() Grid().Rows.Count = 1 AndAlso Convert.ToDateTime(Grid().Rows(0).Cells(1).Value) = due.AddDays(1), 8000), "not moved on")
        Run(Sub()
                popup.ButtonDelete.PerformClick()
                Assert.Equal(0, Grid().Rows.Count)
            End Sub)
        Assert.Empty(Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub EachKindOfTaskGetsItsNextRun()
        Dim today As Date = Date.Today
        ' Sunday is Day7, Monday Day1.
        Dim todayNr As Integer = If(today.DayOfWeek = DayOfWeek.Sunday, 7, CInt(today.DayOfWeek))
        WriteTaskFile("Task1-Enabled", "Once", "08:00", {"Date*" & today.AddDays(1).ToString("dd-MMMM-yyyy")})
        WriteTaskFile("Task2-Enabled", "Once", "08:00", {"Date*" & today.AddDays(-1).ToString("dd-MMMM-yyyy")})
        WriteTaskFile("Task3-Enabled", "Every Day", "00:00", {})
        WriteTaskFile("Task4-Enabled", "Days of the Week", "00:00", Enumerable.Range(1, 7).Select(Function(d) If(d = todayNr, "zDay" & d & "*" & today.DayOfWeek.ToString, "Day" & d & "*")).ToArray)
        WriteTaskFile("Task5-Enabled", "Monthly", "00:00", Enumerable.Range(1, 12).Select(Function(m) If(m = today.Month, "Month" & m & "*01-" & today.ToString("MMMM") & "-" & today.Year & " 00:00:00", "Month" & m & "*")).ToArray)
        Run(Sub() app.Main.CheckEnabledTask())

        Dim runs As Dictionary(Of String, Date) = NextRuns()
        Assert.Equal(today.AddDays(1).AddHours(8), runs("Task1-Enabled"))
        ' A Once task whose time has passed is deleted, not listed.
        Assert.False(runs.ContainsKey("Task2-Enabled"))
        Assert.False(File.Exists(Path.Combine(folder, "Task2-Enabled.txt")))
        ' Passed today: tomorrow, the same weekday next week, the same day next year.
        Assert.Equal(today.AddDays(1), runs("Task3-Enabled"))
        Assert.Equal(today.AddDays(7), runs("Task4-Enabled"))
        Assert.Equal(New Date(today.Year + 1, today.Month, 1), runs("Task5-Enabled"))
        ' Repeated every 5 minutes from 00:00: the next 5-minute slot.
        Dim repeated As Date = Convert.ToDateTime(Gadget1.SearchSched.CKRepeater.RetriveDateWithRepeat(today.ToString("dd-MMM-yyyy"), "00:00", "00:05"))
        Assert.InRange(repeated, Date.Now, Date.Now.AddMinutes(5).AddSeconds(6))
        Assert.Equal(0, repeated.Minute Mod 5)
        Assert.Equal(0, repeated.Second)

        ' Label74 shows the soonest of them instead of the clock, and hides it again.
        Dim soonest As Date = runs.Values.Min()
        Dim main As Gadget1.Form1 = app.Main
        Dim click As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Run(Sub()
                Assert.True(main.Label74.Visible)
                click.Invoke(main.Label74, {EventArgs.Empty})
            End Sub)
        Pump(1500)
        Run(Sub()
                Assert.Equal("Hide", main.Label74.Text)
                Assert.Equal("Next task", main.Label51.Text)
                Assert.Equal(soonest.ToString("HH:mm"), main.Label53.Text)
                Assert.Equal(soonest.ToString("dd, MMMM, yyyy"), main.Label54.Text)
                click.Invoke(main.Label74, {EventArgs.Empty})
                Assert.Equal("Show", main.Label74.Text)
                Assert.Equal("Reminder", main.Label51.Text)
                Assert.Equal(Date.Now.ToString("dddd"), main.Label53.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AWeeklyTaskWithRepeatIsSavedAndEditedIntoAMonthlyOne()
        ' The new task takes the number after the highest in use.
        WriteTaskFile("Task7-Disabled", "Every Day", "08:00", {})
        Dim settings As Gadget1.ScheduleSettings = NewTask()
        Run(Sub()
                settings.CheckBox3.CheckState = CheckState.Checked
                settings.CheckBox7.CheckState = CheckState.Checked
                settings.DateTimePicker1.Value = Date.Today.AddHours(14).AddMinutes(30)
                settings.RichTextBoxTaskLab.Text = "Gym"
                settings.CheckBoxRepeat.Checked = True
                settings.ComboBoxHour.SelectedItem = "01"
                settings.ComboBoxMinute.SelectedItem = "30"
                Assert.True(settings.Button2.Enabled)
                settings.Button2.PerformClick()
            End Sub)
        Dim saved As String = Path.Combine(folder, "Task8-Enabled.txt")
        Assert.Equal({"Frequency*Days of the Week", "Time*14:30", "Run*", "Web*", "Label*Gym  ", "Play*",
                      "Day1*", "Day2*", "zDay3*Wednesday", "Day4*", "Day5*", "Day6*", "Day7*", "Repeat*01:30"}, File.ReadAllLines(saved))

        ' Edit fills ScheduleSettings from the file; Finish rewrites that same file.
        Run(Sub()
                Dim sched As Gadget1.Scheduler = DefaultOf(Of Gadget1.Scheduler)()
                Dim row As DataGridViewRow = Grid().Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(6).Value.ToString = "Task8-Enabled")
                Grid().CurrentCell = row.Cells(1)
                sched.Button2.PerformClick()
                settings = DefaultOf(Of Gadget1.ScheduleSettings)()
            End Sub)
        Pump(500)
        Run(Sub()
                Assert.True(settings.CheckBox7.Checked)
                Assert.Equal("01", settings.ComboBoxHour.SelectedItem)
                Assert.Equal("Gym", settings.RichTextBoxTaskLab.Text.Trim())
                settings.CheckBox4.CheckState = CheckState.Checked
                settings.CheckBox14.CheckState = CheckState.Checked
                settings.DateTimePicker2.Value = New Date(Date.Today.Year, 1, 5)
                ' Both boxes at 00 means no repeat.
                settings.ComboBoxHour.SelectedItem = "00"
                settings.ComboBoxMinute.SelectedItem = "00"
                Assert.False(settings.CheckBoxRepeat.Checked)
                settings.Button2.PerformClick()
            End Sub)
        Dim months As String() = Enumerable.Range(1, 12).Select(Function(m) If(m = 3, "Month3*05-March-" & Date.Today.Year & " 14:30:00", "Month" & m & "*")).ToArray
        Assert.Equal({"Frequency*Monthly", "Time*14:30", "Run*", "Web*", "Label*Gym  ", "Play*"}.Concat(months).Concat({"Repeat*00:00"}), File.ReadAllLines(saved))
        Assert.Equal({"Task7-Disabled.txt", "Task8-Enabled.txt"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub ThePopupsButtonsCancelTheRepeatAndDisableTheTask()
        WriteTaskFile("Task1-Enabled", "Every Day", "08:00", {}, "02:00")
        Run(Sub() app.Main.CheckEnabledTask())
        Run(Sub()
                Gadget1.Remember.theTaskName = "Task1-Enabled"
                Dim popup As Gadget1.Remember = DefaultOf(Of Gadget1.Remember)()
                popup.Show()
                popup.ButtonCancelRepeat.PerformClick()
                Assert.Equal("Repeat*00:00", File.ReadAllLines(Path.Combine(folder, "Task1-Enabled.txt")).Last())
                Assert.Equal("00:00", Grid().Rows(0).Cells(7).Value)
                popup.ButtonDisable.PerformClick()
                Assert.Equal("Task1-Disabled", Grid().Rows(0).Cells(6).Value)
                popup.Button2.PerformClick()
            End Sub)
        ' A disabled task is not counted down.
        Assert.True(WaitFor(Function() Grid().Rows(0).Cells(3).Value.ToString = "Disabled", 3000))
        Assert.True(File.Exists(Path.Combine(folder, "Task1-Disabled.txt")))
    End Sub
End Class
