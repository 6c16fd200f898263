Imports System.Reflection
Imports W8_Sidebar

''' <summary>
''' The Reminder: tasks made in the Reminder tab of W8_Main_Info, kept as files in the Reminder
''' folder, read by the sidebar's PanelScheduler and fired by ScheduleTimerRunning through the
''' Remember popup.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8ReminderTests
    Private ReadOnly app As W8SidebarFixture
    Private ReadOnly reminderDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Reminder")

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    ''' <summary>The sidebar's Reminder menu entry opens the main window on the Reminder tab.</summary>
    Private Function OpenReminderTab() As W8_Main_Info
        Dim info As W8_Main_Info = Nothing
        Run(Sub()
                app.Main.ReminderToolStripMenuItem.PerformClick()
                info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
            End Sub)
        Return info
    End Function

    <Fact>
    Public Sub ATaskMadeInTheReminderTabFiresItsPopupAtItsTime()
        Dim info As W8_Main_Info = OpenReminderTab()
        ' A task keeps hours and minutes: it is set for the first whole minute 10 s or more ahead.
        Dim due As Date = Date.Now.AddSeconds(70)
        due = New Date(due.Year, due.Month, due.Day, due.Hour, due.Minute, 0)
        Try
            Run(Sub()
                    Click(info.LblRemAddNewTsk)
                    info.CheckBoxRemOnce.Checked = True
                    info.DTPremDate.Value = due
                    info.DTPremTime.Value = due
                    info.RichTextBoxTaskLab.Text = "Water the plants"
                    Click(info.LBLSetNewOrEditedTsk)
                End Sub)
            Dim task As String = Directory.GetFiles(reminderDir).Single()
            Assert.Equal("Task1-Enabled.txt", Path.GetFileName(task))
            Assert.Contains(File.ReadAllLines(task), Function(l) l.StartsWith("Label*Water the plants"))
            Run(Sub()
                    Assert.Equal(1, info.DGVTasks.Rows.Count)
                    Assert.Equal(due, app.Main.reminder__Pan.GetProxiTask())
                End Sub)

            ' The popup comes on the tick in the task's last second; at the 1 s pace a tick that the
            ' busy test thread delays can step over it, so here the timer ticks four times a second.
            Dim popup As Remember = Nothing
            Run(Sub() app.Main.reminder__Pan.RunningTSKTimer.Interval = 250)
            Try
                Assert.True(WaitFor(Function()
                                        popup = Application.OpenForms.OfType(Of Remember)().FirstOrDefault(Function(r) r.Visible)
                                        Return popup IsNot Nothing
                                    End Function, 90000))
            Finally
                Run(Sub() app.Main.reminder__Pan.RunningTSKTimer.Interval = 1000)
            End Try
            Assert.InRange(Date.Now, due.AddSeconds(-3), due.AddSeconds(3))
            Run(Sub()
                    Assert.Contains("Water the plants", popup.RichTextBox1.Text)
                    popup.ButtonDelete.PerformClick()
                    Assert.False(popup.Visible)
                End Sub)
            Assert.Empty(Directory.GetFiles(reminderDir))
        Finally
            For Each f In Directory.GetFiles(reminderDir)
                File.Delete(f)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Task files as the Reminder tab writes them: a once task that has passed is deleted; a daily
    ''' task whose time has passed is due tomorrow, or at its next repeat today; a weekly or monthly
    ''' one at the same time next week or next year.
    ''' </summary>
    <Fact>
    Public Sub DueTimesFollowTheFrequencyAndTheRepeat()
        ' The rows below are worked out from the minute; keep clear of its last seconds.
        If Date.Now.Second >= 50 Then Threading.Thread.Sleep((61 - Date.Now.Second) * 1000)
        Dim passed As Date = Date.Now.AddMinutes(-2)
        passed = New Date(passed.Year, passed.Month, passed.Day, passed.Hour, passed.Minute, 0)
        Dim hm As String = passed.ToString("HH:mm")
        Dim head As String() = {"Time*" & hm, "Run*", "Web*", "Label*Stretch", "Play*"}
        Dim days As String() = {"Day1*", "Day2*", "Day3*", "Day4*", "Day5*", "Day6*", "Day7*"}
        Dim today As Integer = (CInt(passed.DayOfWeek) + 6) Mod 7
        days(today) = "z" & days(today) & passed.DayOfWeek.ToString()
        Dim months As String() = Enumerable.Range(1, 12).Select(Function(m) "Month" & m & "*").ToArray()
        months(passed.Month - 1) &= passed.ToString("dd-MMMM-yyyy HH:mm:ss")
        Dim write = Sub(name As String, frequency As String, rest As String())
                        File.WriteAllLines(Path.Combine(reminderDir, name & ".txt"), {"Frequency*" & frequency}.Concat(head).Concat(rest))
                    End Sub
        write("Task91-Enabled", "Once", {"Date*" & passed.AddDays(-1).ToString("dd/MMMM/yyyy"), "Repeat*00:00"})
        write("Task92-Enabled", "Every Day", {"Repeat*00:00"})
        write("Task93-Enabled", "Every Day", {"Repeat*00:01"})
        write("Task94-Enabled", "Days of the Week", days.Concat({"Repeat*00:00"}).ToArray())
        write("Task95-Enabled", "Monthly", months.Concat({"Repeat*00:00"}).ToArray())
        Dim due As New Dictionary(Of String, Date)
        Try
            Run(Sub()
                    app.Main.reminder__Pan.rCheckEnabledTask()
                    For Each r As DataGridViewRow In app.Main.reminder__Pan.mTasksDGV.Rows
                        due(r.Cells(6).Value.ToString()) = Convert.ToDateTime(r.Cells(1).Value)
                    Next
                End Sub)
            Assert.False(File.Exists(Path.Combine(reminderDir, "Task91-Enabled.txt")))
            Assert.False(due.ContainsKey("Task91-Enabled"))
            Assert.Equal(passed.AddDays(1), due("Task92-Enabled"))
            Assert.Equal(passed.AddMinutes(3), due("Task93-Enabled"))
            Assert.Equal(passed.AddDays(7), due("Task94-Enabled"))
            Assert.Equal(passed.AddYears(1), due("Task95-Enabled"))
        Finally
            For Each f In Directory.GetFiles(reminderDir)
                File.Delete(f)
            Next
            Run(Sub() app.Main.reminder__Pan.rCheckEnabledTask())
        End Try
    End Sub

    ''' <summary>
    ''' The task list's menu acts on the row right-clicked last; the right-click itself ends in the
    ''' Windows cursor call, which Mono lacks, after the row is taken.
    ''' </summary>
    <Fact>
    Public Sub TheTaskListMenuDisablesEnablesAndDeletesATask()
        Dim tomorrow As Date = Date.Today.AddDays(1).AddHours(9)
        File.WriteAllLines(Path.Combine(reminderDir, "Task7-Enabled.txt"), {"Frequency*Once", "Time*09:00", "Run*", "Web*", "Label*Dentist", "Play*", "Date*" & tomorrow.ToString("dd/MMMM/yyyy"), "Repeat*00:00"})
        Dim info As W8_Main_Info = OpenReminderTab()
        Dim rightClick = Sub()
                             Run(Sub()
                                     Dim e As New DataGridViewCellMouseEventArgs(2, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
                                     Dim onUp As MethodInfo = GetType(DataGridView).GetMethod("OnCellMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic)
                                     Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() onUp.Invoke(info.DGVTasks, {e}))
                                     Assert.IsType(Of EntryPointNotFoundException)(ex.InnerException)
                                 End Sub)
                         End Sub
        Try
            Run(Sub() app.Main.reminder__Pan.rCheckEnabledTask())
            rightClick()
            Run(Sub() info.DisableTaskToolStripMenuItem.PerformClick())
            Assert.True(File.Exists(Path.Combine(reminderDir, "Task7-Disabled.txt")))
            Run(Sub() Assert.Empty(app.Main.reminder__Pan.when__nextTASK))
            rightClick()
            Run(Sub() info.EnableTaskToolStripMenuItem.PerformClick())
            Assert.True(File.Exists(Path.Combine(reminderDir, "Task7-Enabled.txt")))
            Run(Sub() Assert.Equal(tomorrow, app.Main.reminder__Pan.GetProxiTask()))
            rightClick()
            Run(Sub() info.DeleteTaskToolStripMenuItem.PerformClick())
            Assert.Empty(Directory.GetFiles(reminderDir))
        Finally
            For Each f In Directory.GetFiles(reminderDir)
                File.Delete(f)
            Next
        End Try
    End Sub
End Class
