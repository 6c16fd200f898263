Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The media control interface; "set cdaudio door open" and "set cdaudio door closed" move the
    ''' default CD drive's tray.
    ''' </summary>
    <DllImport("winmm.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function mciSendString(ByVal lpstrCommand As String, ByVal lpstrReturnString As StringBuilder, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
    End Function

    Private Sub OpenCDDriveDoorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenCDDriveDoorToolStripMenuItem.Click
        mciSendString("set cdaudio door open", Nothing, 0, IntPtr.Zero)
    End Sub

    Private Sub CloseCDDriveDoorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseCDDriveDoorToolStripMenuItem.Click
        mciSendString("set cdaudio door closed", Nothing, 0, IntPtr.Zero)
    End Sub

    ''' <summary>
    ''' PictureBox1 to 10 show the drives at ListBox1 index 0 to 9, PictureBox23 to 27 index 10 to 14.
    ''' </summary>
    Private Function DriveIconIndex(ByVal pctbox As PictureBox) As Integer
        Dim n As Integer = CInt(pctbox.Name.Substring(10))
        If n <= 10 Then Return n - 1
        Return n - 13
    End Function

    ''' <summary>
    ''' Lights the icon and names its drive and volume; MouseLeave takes the light away.
    ''' </summary>
    Private Sub DriveIcon_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter, PictureBox2.MouseEnter, PictureBox3.MouseEnter, PictureBox4.MouseEnter, PictureBox5.MouseEnter, PictureBox6.MouseEnter, PictureBox7.MouseEnter, PictureBox8.MouseEnter, PictureBox9.MouseEnter, PictureBox10.MouseEnter, PictureBox23.MouseEnter, PictureBox24.MouseEnter, PictureBox25.MouseEnter, PictureBox26.MouseEnter, PictureBox27.MouseEnter
        Dim pctbox As PictureBox = CType(sender, PictureBox)
        Dim indx As Integer = DriveIconIndex(pctbox)
        Activate()
        pctbox.BackColor = Color.DimGray
        If indx < ListBox2.Items.Count Then ToolTip1.SetToolTip(pctbox, GetDriveFromListB(indx) & vbNewLine & ListBox2.Items(indx).ToString)
    End Sub

    Private Sub DriveIcon_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave, PictureBox2.MouseLeave, PictureBox3.MouseLeave, PictureBox4.MouseLeave, PictureBox5.MouseLeave, PictureBox6.MouseLeave, PictureBox7.MouseLeave, PictureBox8.MouseLeave, PictureBox9.MouseLeave, PictureBox10.MouseLeave, PictureBox23.MouseLeave, PictureBox24.MouseLeave, PictureBox25.MouseLeave, PictureBox26.MouseLeave, PictureBox27.MouseLeave
        CType(sender, PictureBox).BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' A right click offers the door commands for a CD drive and the eject preparation for a
    ''' removable one; other drives have no menu. The Click handlers leave right clicks to this.
    ''' </summary>
    Private Sub DriveIcon_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp, PictureBox2.MouseUp, PictureBox3.MouseUp, PictureBox4.MouseUp, PictureBox5.MouseUp, PictureBox6.MouseUp, PictureBox7.MouseUp, PictureBox8.MouseUp, PictureBox9.MouseUp, PictureBox10.MouseUp, PictureBox23.MouseUp, PictureBox24.MouseUp, PictureBox25.MouseUp, PictureBox26.MouseUp, PictureBox27.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then Return
        Dim pctbox As PictureBox = CType(sender, PictureBox)
        Dim sDrive As String = GetDriveFromListB(DriveIconIndex(pctbox))
        If sDrive = "" Then Return
        Select Case My.Computer.FileSystem.GetDriveInfo(sDrive & "\").DriveType
            Case DriveType.CDRom
                ContextMenuStrip2.Show(pctbox, e.Location)
            Case DriveType.Removable
                ContextMenuStrip3.Show(pctbox, e.Location)
        End Select
    End Sub

    ''' <summary>
    ''' "Prepare USB for Eject (15s)": the removable drives' watchers let go of them for one
    ''' TimerStopMonitor interval (15 s), long enough for Windows to eject one.
    ''' </summary>
    Private Sub StopMonitoringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopMonitoringToolStripMenuItem.Click
        For Each fsw As FileSystemWatcher In SafeRemoveList
            fsw.EnableRaisingEvents = False
        Next
        TimerStopMonitor.Start()
    End Sub

    ''' <summary>
    ''' A drive pulled out meanwhile has gone through DriveIdentification, which stops this timer.
    ''' </summary>
    Private Sub TimerStopMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStopMonitor.Tick
        TimerStopMonitor.Stop()
        For Each fsw As FileSystemWatcher In SafeRemoveList
            Try
                fsw.EnableRaisingEvents = True
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs every 100 ms while removable drives are listed: one that is gone starts a new drive
    ''' identification, which stops this timer and starts it again if any are left.
    ''' </summary>
    Private Sub TimerEject_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEject.Tick
        For Each drv As String In CDDVDList.Items
            If Not Directory.Exists(drv) Then
                DriveIdentification()
                Exit For
            End If
        Next
    End Sub

    Private Sub PictureBox14_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseEnter
        Activate()
        ToolTip1.SetToolTip(PictureBox14, "Recycle Bin" & vbNewLine & RecySize & "  ( " & GozCount.ToString & " items )")
    End Sub

    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        SearcherShowAlone()
    End Sub

    Private Sub PictureBox29_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.MouseEnter
        Activate()
        ToolTip1.SetToolTip(PictureBox29, "W8 Cleaner")
    End Sub

    Private Sub PictureBox29_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then ContextMenuStrip1.Show(PictureBox29, e.Location)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        SearcherVSCleaner()
    End Sub

    Private Sub RunW8CleanerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunW8CleanerToolStripMenuItem1.Click
        Sterg()
    End Sub

    Private Sub Label51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label51.Click
        If Scheduler.Visible = False Then Scheduler.ShowDialog()
    End Sub

    ''' <summary>
    ''' One second after the tasks load, and every second after: runs the due tasks and refreshes
    ''' their countdowns.
    ''' </summary>
    Private Sub Timer15_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer15.Tick
        ScheduleTimerRun.Main()
    End Sub

    ''' <summary>
    ''' Five seconds after a task ran, the task list is read again once.
    ''' </summary>
    Private Sub Timer16_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer16.Tick
        CheckEnabledTask()
        Timer16.Stop()
    End Sub

    ''' <summary>
    ''' "Show" puts the next task in the clock's place: the time left, its time and its date, which
    ''' Timer26 refreshes each second while the clock's Timer12 waits; "Hide" brings the clock back.
    ''' </summary>
    Private Sub Label74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label74.Click
        If Label74.Text = "Show" Then
            Timer12.Stop()
            proxitask()
            SchedShow()
            Label51.Text = "Next task"
            Label74.Text = "Hide"
            Label75.Visible = True : Label76.Visible = True : Label77.Visible = True
            Timer26.Start()
        ElseIf Label74.Text = "Hide" Then
            HideFirstTask()
        End If
    End Sub

    Private Sub Timer26_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer26.Tick
        If Label74.Text = "Hide" Then
            SchedShow()
        Else
            Timer26.Stop()
            Timer12.Start()
        End If
    End Sub

    ''' <summary>
    ''' A passed task shows "00:00:00" until the next one is found; more than a day left shows as
    ''' "2 days+05:10:00".
    ''' </summary>
    Private Sub SchedShow()
        nextshowresult = nextshowtime - Now()
        If nextshowresult < TimeSpan.Zero Then nextshowresult = TimeSpan.Zero
        Label52.Text = If(nextshowresult.Days > 0, nextshowresult.Days.ToString & " days+", "") & formnum(nextshowresult.Hours) & ":" & formnum(nextshowresult.Minutes) & ":" & formnum(nextshowresult.Seconds)
        Label53.Text = nextshowhour.ToString("HH:mm")
        Label54.Text = nextshowdate.ToString("dd, MMMM, yyyy")
    End Sub

End Class
End Namespace
