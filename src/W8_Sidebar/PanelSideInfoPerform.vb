' Shows how long the machine has been running, refreshed once a second alongside a spinning arrow
' glyph, and offers a toggle that keeps the computer awake. Startup is deferred: the constructor
' styles the labels, then a background thread waits 2.5 seconds and hands control back to the UI
' thread. There the boot time is read through WMI, or estimated from the tick count, and stored in
' mMachineBootTime before TimerSpin starts. The uptime properties chain from that stored value.
' While the toggle is on, one timer sends zero-distance mouse moves and another blinks a standby
' picture.
Imports W8_Sidebar.NativeMethods
Imports OpenHardwareMonitor.Hardware

Namespace W8_Sidebar
Public Class PanelSideInfoPerform

    ''' ======================================================
    '   VARIABLES AND CONSTANTS
    ''' ======================================================
    Private Const MOUSEEVENTF_MOVE As Integer = &H1
    Private Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Private Const MOUSEEVENTF_LEFTUP As Integer = &H4
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HTCAPTION makes the window manager treat a press as a click on
    ''' the title bar, so it begins moving the window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2
    ''' ======================================================
    '   END VARIABLES AND CONSTANTS
    ''' ======================================================


    ''' ======================================================
    '   WINDOWS API
    ''' ======================================================
    Public Sub New()
        InitializeComponent()
        SetMyColors()
        ' The thread is started last, so the labels are already styled when the deferred work
        ' runs.
        prCreateDelayedThread()
    End Sub

    ''' <summary>
    ''' Reads the boot time, then starts the one-second uptime display. Without WMI the boot time is
    ''' taken from the milliseconds the system has been running.
    ''' </summary>
    Private Sub prCheckEnabledTask()
        Try
            GetMachineLastBootTime()
        Catch ex As Exception
            ' TickCount holds the milliseconds since the system started, so subtracting it from
            ' now gives an approximate boot moment.
            mMachineBootTime = GetDateAsLongDate(Date.Now.AddMilliseconds(-Environment.TickCount))
        End Try
        ' The timer starts only after mMachineBootTime is set, so the first tick never measures
        ' uptime from the default Date.
        TimerSpin.Start()
    End Sub
    Private Sub prCreateDelayedThread()
        Dim stater As New System.Threading.ThreadStart(
            Sub()
                prStartAfterDelay()
            End Sub)
        Dim thr As New System.Threading.Thread(stater)
        ' As a background thread it does not keep the process alive if the panel closes during the
        ' delay.
        thr.IsBackground = True
        thr.Start()
    End Sub
    Private Sub prStartAfterDelay()
        ' The sleep runs on the worker thread, so the UI stays responsive during the 2.5 second
        ' wait.
        System.Threading.Thread.Sleep(2500)
        Try
            ' Timers and controls belong to the UI thread, so the work is marshalled there with
            ' Invoke. Invoke blocks until it finishes. Any exception, such as the form having been
            ' disposed, is ignored and leaves the timer stopped.
            If Me.InvokeRequired Then
                Dim act As New MethodInvoker(Sub() prCheckEnabledTask())
                Me.Invoke(act)
                Return
            Else
                prCheckEnabledTask()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetMyColors()
        Me.BackColor = Color.Transparent

        ' Only direct child labels are restyled. Labels nested inside other containers keep their
        ' own font.
        For Each singleControl As Control In Me.Controls
            If TypeOf singleControl Is Label Then
                Dim txtIn As Label = DirectCast(singleControl, Label)
                txtIn.BackColor = Color.Transparent
                txtIn.Font = New Font("Segoe UI", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
    End Sub

    Private Function GetDateAsLongDate(ByVal dt As Date) As Date
        ' Formatting to seconds and parsing back drops the fraction. For example, 10:15:30.734
        ' becomes 10:15:30, which keeps later subtractions to whole seconds.
        Return Convert.ToDateTime(Convert.ToDateTime(dt).ToString("dd-MMM-yyyy HH:mm:ss"))
    End Function

    Private Sub GetMachineLastBootTime()
        Dim dt As Date

        ' Primary='true' limits the query to the primary operating system. If several rows came
        ' back, the last one would win.
        Dim winQuery As New System.Management.SelectQuery("SELECT LastBootUpTime FROM Win32_OperatingSystem WHERE Primary='true'")
        Dim searcher As New System.Management.ManagementObjectSearcher(winQuery)

        For Each item As System.Management.ManagementObject In searcher.Get()
            ' LastBootUpTime arrives as a WMI DMTF datetime string, which the converter parses
            ' into a local Date.
            dt = System.Management.ManagementDateTimeConverter.ToDateTime(item.Properties("LastBootUpTime").Value.ToString)
            mMachineBootTime = GetDateAsLongDate(dt)
            dt = Nothing
            item.Dispose()
        Next
        searcher.Dispose()
    End Sub
    ''' ======================================================
    '   END WINDOWS API
    ''' ======================================================

    ''' ======================================================
    '   PROPERTIES
    ''' ======================================================
    Protected _xmBootTime As Date
    Protected Property mMachineBootTime As Date
        Get
            Return _xmBootTime
        End Get
        Set(ByVal value As Date)
            _xmBootTime = value
        End Set
    End Property
    Protected zTnow As Date
    ''' <summary>
    ''' Truncated to whole seconds in the same way as the boot time, so the difference between them
    ''' carries no fraction.
    ''' </summary>
    Protected ReadOnly Property GetCurrDT As Date
        Get
            Return Convert.ToDateTime(Convert.ToDateTime(DateTime.Now).ToString("dd-MMM-yyyy HH:mm:ss"))
        End Get
    End Property
    Protected ReadOnly Property GetCurrentTimeSpan As TimeSpan
        Get
            Return (GetCurrDT - mMachineBootTime)
        End Get
    End Property
    Protected ReadOnly Property GetStringBootTimeSpan As String
        Get
            ' TimeSpan.ToString produces "[d.]hh:mm:ss". The day part appears only once uptime
            ' reaches one day, and with whole seconds no ".fffffff" suffix is added.
            Return GetCurrentTimeSpan.ToString
        End Get
    End Property

    Protected __xBootTS As String
    Protected ReadOnly Property GetReadableBootTimeSpan As String
        Get
            __xBootTS = GetStringBootTimeSpan
            ' A dot therefore marks a day count, which is folded into the hours. For example,
            ' "2.05:30:12" splits into "2" and "05:30:12", and the hours become 5 + 48 = 53,
            ' giving "53:30:12". A value under one day, such as "05:30:12", is returned unchanged.
            If __xBootTS.Contains(".") Then
                Dim singleDotStr() As String = __xBootTS.Split("."c)
                Dim d_str As String = singleDotStr(0)
                Dim mDayOrNot As Integer = CInt(d_str.Trim("."c))
                Dim rest As String = singleDotStr(1).Trim
                Dim hour As Integer = CInt(rest.Substring(0, 2))
                Dim minutesECO As String = rest.Substring(2)
                Dim tot_hours As String = (hour + (24 * mDayOrNot)).ToString
                Return tot_hours & minutesECO
            Else
                Return __xBootTS
            End If
        End Get
    End Property
    ''' ======================================================
    '   END PROPERTIES
    ''' ======================================================

    ''' ======================================================
    '   WINDOWS FORM SUBS
    ''' ======================================================
    Private Sub ToolTip1_Draw(sender As Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        ' The tooltip is owner-drawn: a white box with a border and black, centred, unwrapped
        ' text. The Finally block releases the brushes and the formatter even if drawing fails.
        Dim backColorBrush As New SolidBrush(Color.White)
        Dim foreColorBrush As New SolidBrush(Color.Black)

        e.Graphics.FillRectangle(backColorBrush, e.Bounds)
        e.DrawBorder()

        Dim stringFormatter As New StringFormat()
        Try
            stringFormatter.Alignment = StringAlignment.Center
            stringFormatter.LineAlignment = StringAlignment.Center
            stringFormatter.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
            stringFormatter.FormatFlags = StringFormatFlags.NoWrap

            Using toolTipFont As Font = New Font("Tahoma", 8.25!)
                e.Graphics.DrawString(e.ToolTipText, toolTipFont, foreColorBrush, e.Bounds, stringFormatter)
            End Using
        Catch ex As Exception

        Finally
            stringFormatter.Dispose()
            backColorBrush.Dispose()
            foreColorBrush.Dispose()
        End Try
    End Sub
    Private Sub TimerKeepAlive_Tick(sender As System.Object, e As System.EventArgs) Handles TimerKeepAlive.Tick
        ' A relative move of zero pixels leaves the cursor in place but still registers as mouse
        ' input, which is what the keep-alive relies on.
        FakeMouseMove(0, 0)
    End Sub
    Private Sub PreventSleepTimer_Tick(sender As System.Object, e As System.EventArgs) Handles PreventSleepTimer.Tick
        ' Blinks the standby picture on every tick as a sign that sleep prevention is active.
        ChangePictureBoxStandByVisibility()
    End Sub
    Private Sub TimerSpin_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSpin.Tick
        LabelTimeBootUp.Text = GetReadableBootTimeSpan
        ' The uptime text and the arrow glyph advance together, once per tick.
        SpinLabelDragMove()
    End Sub

    ''' <summary>
    ''' Cycles the glyph through "&lt;", "^", "&gt;", "v" and shifts its alignment to match. Any
    ''' other text is left as it is, so the label must start on one of the four.
    ''' </summary>
    Private Sub SpinLabelDragMove()
        With LabelDragMove
            If .Text = "<" Then
                .TextAlign = ContentAlignment.TopCenter
                .Text = "^"
            ElseIf .Text = "^" Then
                .TextAlign = ContentAlignment.TopRight
                .Text = ">"
            ElseIf .Text = ">" Then
                .TextAlign = ContentAlignment.BottomCenter
                .Text = "v"
            ElseIf .Text = "v" Then
                .TextAlign = ContentAlignment.TopLeft
                .Text = "<"
            End If
        End With
    End Sub
    ''' <summary>
    ''' The label text doubles as the state: "Prevent Sleep" means prevention is currently off.
    ''' Turning it off also hides the picture, because the blink could have left it visible.
    ''' </summary>
    Private Sub StartStopSleepPrevent()
        If LabelPrevStandBy.Text = "Prevent Sleep" Then
            LabelPrevStandBy.Text = "Allow Sleep"
            TimerKeepAlive.Start()
            PreventSleepTimer.Start()
        ElseIf LabelPrevStandBy.Text = "Allow Sleep" Then
            LabelPrevStandBy.Text = "Prevent Sleep"
            TimerKeepAlive.Stop()
            PreventSleepTimer.Stop()
            PictureBoxStandBy.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Flips visibility on each call, so successive timer ticks make the picture blink.
    ''' </summary>
    Private Sub ChangePictureBoxStandByVisibility()
        If Me.PictureBoxStandBy.Visible = False Then
            Me.PictureBoxStandBy.Visible = True
        ElseIf Me.PictureBoxStandBy.Visible Then
            Me.PictureBoxStandBy.Visible = False
        End If
    End Sub
    Private Sub FakeMouseMove(ByVal xDelta As Integer, ByVal yDelta As Integer)
        mouse_event(MOUSEEVENTF_MOVE, xDelta, yDelta, 0, CType(0, IntPtr))
    End Sub

    Private Sub LabelComPerformance_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LabelComPerformance.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click opens the performance tab on the W8_Main_Info window. Other buttons are
            ' ignored.
            W8_Main_Info.MeShowTabPageSysInfos("TabPagePerformance")
        End If
    End Sub
    Private Sub LabelSysInf_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LabelSysInf.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            W8_Main_Info.MeShowTabPageSysInfos("TabPageSysInfos")
        End If
    End Sub
    Private Sub LabelPrevStandBy_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LabelPrevStandBy.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            StartStopSleepPrevent()
        End If
    End Sub
    Private Sub LabelPrevStandBy_MouseEnter(sender As Object, e As System.EventArgs) Handles LabelPrevStandBy.MouseEnter
        If LabelPrevStandBy.Text = "Prevent Sleep" Then
            ' The CR LF pair splits the tip into two lines. The Draw handler's NoWrap flag keeps
            ' each line whole.
            ToolTip1.SetToolTip(LabelPrevStandBy, "Prevent computer and" & Chr(13) & Chr(10) & "monitor to enter in ""Sleep""")
        ElseIf LabelPrevStandBy.Text = "Allow Sleep" Then
            ToolTip1.SetToolTip(LabelPrevStandBy, "Allow computer and" & Chr(13) & Chr(10) & "monitor to enter in ""Sleep""")
        End If
    End Sub
    Private Sub LabelDragMove_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Releasing the capture the label took on mouse-down lets the simulated caption click hand
        ' the drag to the window manager.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, CType(HTCAPTION, IntPtr), CType(0, IntPtr))
    End Sub

    ''' ======================================================
    '   END WINDOWS FORM SUBS
    ''' ======================================================

End Class
End Namespace
