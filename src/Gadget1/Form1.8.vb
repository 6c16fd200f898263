Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ticks every second once CheckEnabledTask has loaded tasks: ScheduleTimerRun counts each row
    ''' of the Scheduler down and shows the Remember popup for the task that is due.
    ''' </summary>
    Private Sub Timer15_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer15.Tick
        ScheduleTimerRun.Main()
    End Sub

    ''' <summary>
    ''' ScheduleTimerRun starts it as it shows the popup. Five seconds later the tasks are read again,
    ''' so the one that ran moves on to its next time (a Once task goes), and it waits for the next
    ''' popup.
    ''' </summary>
    Private Sub Timer16_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer16.Tick
        CheckEnabledTask()
        Timer16.Stop()
    End Sub

    ''' <summary>
    ''' "Show" turns the clock into the next task's countdown, hour and date, which Timer12 then
    ''' refreshes; "Hide" brings the clock back.
    ''' </summary>
    Private Sub Label74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label74.Click
        If Label74.Text = "Show" Then
            proxitask()
            SchedShow()
            Label51.Text = "Next task"
            Label74.Text = "Hide"
            Label75.Visible = True : Label76.Visible = True : Label77.Visible = True
        Else
            HideFirstTask()
        End If
        Label74.BringToFront()
    End Sub

    ''' <summary>
    ''' The time left to the next task, as "02:03:04" or "1 day+02:03:04", and "00:00:00" once it
    ''' has passed.
    ''' </summary>
    Private Sub SchedShow()
        nextshowresult = nextshowtime - Now()
        If nextshowresult.Ticks < 0 Then
            Label52.Text = "00:00:00"
        Else
            Label52.Text = If(nextshowresult.Days = 0, "", nextshowresult.Days & If(nextshowresult.Days = 1, " day+", " days+")) & formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        End If
        Label53.Text = nextshowhour.ToString("HH:mm")
        Label54.Text = nextshowdate.ToString("dd, MMM, yyyy")
    End Sub

End Class
End Namespace
