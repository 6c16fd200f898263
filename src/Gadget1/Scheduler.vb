Imports System.Collections.ObjectModel

Namespace Gadget1
''' <summary>
''' The reminder list. SearchSched fills DataGridView1 with one row per task file, in the columns
''' blank, next run, message, time left, sound, program and web host, task name, repeat and run
''' time; ScheduleTimerRun refreshes the time left. The buttons open ScheduleSettings for a new
''' or the selected task, and enable, disable or delete the selected task's file.
''' </summary>
Public Class Scheduler

    ''' <summary>
    ''' 1 while ScheduleSettings makes a new task, 0 while it rewrites the edited one.
    ''' </summary>
    Public Shared ovrwrite As Integer

    Private Function SelectedTaskName() As String
        If DataGridView1.CurrentRow Is Nothing Then Return ""
        Return DataGridView1.CurrentRow.Cells(6).Value.ToString
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ovrwrite = 1
        ScheduleSettings.EditedTask = ""
        ScheduleSettings.SchedulerDefault()
        ScheduleSettings.Show()
    End Sub

    ''' <summary>
    ''' Fills ScheduleSettings from the lines of the selected task's file, in the order WriteTask
    ''' writes them, so Finish rewrites that same file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim tsk As String = SelectedTaskName()
        Dim lst As ListBox = Form1.LSTSCHDTSK.Find(Function(l) l.Name = tsk)
        If lst Is Nothing Then Exit Sub
        Dim lines As List(Of String) = lst.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList
        ovrwrite = 0
        ScheduleSettings.EditedTask = tsk
        With ScheduleSettings
            Select Case lines(0)
                Case "Frequency*Once" : .CheckBox1.Checked = True
                    .DateTimePicker3.Value = Convert.ToDateTime(lines(6).Split("*"c)(1))
                Case "Frequency*Every Day" : .CheckBox2.Checked = True
                Case "Frequency*Days of the Week" : .CheckBox3.Checked = True
                Case "Frequency*Monthly" : .CheckBox4.Checked = True
            End Select
            ' Checked days are written as "zDay1*Monday", checked months as
            ' "Month3*05-March-2024 14:30:00"; the day of the month comes from the first of these.
            For Each ckb As CheckBox In .Panel3.Controls
                ckb.Checked = lines.Exists(Function(l) l.StartsWith("zDay") AndAlso l.EndsWith("*" & ckb.Text))
            Next
            For Each ckb As CheckBox In .Panel4.Controls
                ckb.Checked = lines.Exists(Function(l) l.StartsWith("Month") AndAlso l.Contains("-" & ckb.Text & "-"))
            Next
            Dim mday As String = lines.Find(Function(l) l.StartsWith("Month") AndAlso l.Length > 18)
            If mday IsNot Nothing Then .DateTimePicker2.Value = New Date(Date.Today.Year, 1, CInt(mday.Split("*"c)(1).Split("-"c)(0)))
            .TextBox1.Text = lines(2).Split("*"c)(1)
            .TextBox2.Text = lines(3).Split("*"c)(1)
            ' The saved label ends in the spaces FormatingRTBText adds; trimmed, a rewrite adds no more.
            RichTextBoxWrap.WrapString.Main(lines(4).Split("*"c)(1).TrimEnd(), .RichTextBoxTaskLab, 240)
            .TextBox4.Text = lines(5).Split("*"c)(1)
            ' Checking Once sets the time to now, so the saved time is put back afterwards.
            .DateTimePicker1.Value = Date.Today.Add(TimeSpan.Parse(lines(1).Split("*"c)(1)))
            Dim rep As String = SearchSched.RepeatOrNot(lst)
            .CheckBoxRepeat.Checked = rep <> "00:00"
            If .CheckBoxRepeat.Checked Then
                .ComboBoxHour.SelectedItem = rep.Split(":"c)(0)
                .ComboBoxMinute.SelectedItem = rep.Split(":"c)(1)
            End If
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' A disabled task's file is renamed back from "Task3-Disabled.txt" to "Task3-Enabled.txt";
    ''' an enabled one goes through SearchSched.DisableSelectedTask.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim tsk As String = SelectedTaskName()
        If tsk.EndsWith("-Enabled") Then
            SearchSched.DisableSelectedTask(tsk)
        ElseIf tsk.EndsWith("-Disabled") Then
            Dim files As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(Form1.sched)
            For Each pth As String In files
                If IO.Path.GetFileNameWithoutExtension(pth) = tsk Then
                    My.Computer.FileSystem.RenameFile(pth, tsk.Split("-"c)(0) & "-Enabled.txt")
                End If
            Next
            Form1.CheckEnabledTask()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim tsk As String = SelectedTaskName()
        SearchSched.DeleteTheTask(SelectedTaskName())
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

End Class
End Namespace
