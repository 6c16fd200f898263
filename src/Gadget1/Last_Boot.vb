' Shows a small window docked directly below Form1. It displays a counter value as a time span,
' refreshed by Timer3 alongside a rotating arrow in Label7. The whole window can be dragged by any
' point, and 300 ms after loading its Move events start pulling Form1 along, one pixel above it.
' Label4 switches a mode in which Timer2 sends zero-distance mouse input and PreventSleep_Timer
' blinks PictureBox1, while Label3 opens or closes the RestartTimes form.
Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices

Namespace Gadget1
Public Class Last_Boot

    <DllImport("user32.dll")> _
    Private Shared Sub mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, _
        ByVal dy As Integer, ByVal dwData As Integer, ByVal dwExtraInfo As Integer)
    End Sub

    Private Shared LastBoTime As DateTime = Nothing
    ''' <summary>
    ''' Window message and hit-test codes used by WndProc so that the whole client area behaves like
    ''' a title bar.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCLIENT As Integer = &H1
    Private Const HTCAPTION As Integer = &H2
    Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    ''' <summary>
    ''' Non-client double-clicks are dropped before base handling, so double-clicking the now
    ''' caption-like area does not maximize or restore the window. The hit-test rewrite must come
    ''' after MyBase.WndProc, which computes the original result; a client hit becomes a caption
    ''' hit, letting Windows drag the form from anywhere.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_NCLBUTTONDBLCLK Then
            Return
        End If

        MyBase.WndProc(m)

        Select Case m.Msg
            Case WM_NCHITTEST
                If m.Result = HTCLIENT Then
                    m.Result = HTCAPTION
                End If
        End Select
    End Sub

    Private Sub Last_Boot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim npnt As Point = GetLBLoc()
        Me.Location = npnt

        ' The Move handler is attached only when Timer1 fires, so setting Location during Load
        ' does not move Form1.
        Timer1.Interval = 300
        Timer1.Start()

        Timer3.Start()

    End Sub

    Shared btim As DateTime = Nothing

    ''' <summary>
    ''' Aligns with Form1's left edge and starts one pixel below its bottom, e.g. Form1 at (100, 50)
    ''' with height 200 gives (100, 251).
    ''' </summary>
    Public Function GetLBLoc() As Point
        Return New Point(Form1.Bounds.Location.X, Form1.Bounds.Location.Y + Form1.Height + 1)
    End Function

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        If Not RestartTimes.Visible Then
            RestartTimes.Show()
        ElseIf RestartTimes.Visible Then
            RestartTimes.Close()
        End If
    End Sub

    ''' <summary>
    ''' Also handles MouseMove and MouseHover, so this runs repeatedly while the pointer is over the
    ''' form, not only on entry.
    ''' </summary>
    Private Sub Last_Boot_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Me.MouseMove, Me.MouseHover, Label2.MouseEnter, Label1.MouseEnter, Label4.MouseEnter, Label7.MouseEnter, Label3.MouseEnter
        Me.Activate()
        Form1.Focus()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Stopping the timer in its own tick makes the Move handler attachment happen once.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        AddHandler Me.Move, AddressOf LBMVE
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Inverse of GetLBLoc: this form at (100, 251) with Form1 height 200 places Form1 at (100,
    ''' 50), so the pair stays stacked while dragging.
    ''' </summary>
    Private Sub LBMVE()
        Dim Monits As Screen() = Screen.AllScreens
        Dim ActualMonit As System.Windows.Forms.Screen = Nothing
        Form1.Location = New Point((Me.Bounds.Location.X), (Me.Bounds.Location.Y - Form1.Height) - 1)
    End Sub

    Private Sub Last_Boot_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        Me.Activate()
        If Not RestartTimes.Visible Then
            ToolTip1.SetToolTip(Label3, "        Click to open " & vbNewLine & "Computer Performance")
        ElseIf RestartTimes.Visible Then
            ToolTip1.SetToolTip(Label3, "        Click to close " & vbNewLine & "Computer Performance")
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        StartStopSleepPrevent()
    End Sub

    ''' <summary>
    ''' The label text is the mode state; any text other than the two expected values makes this do
    ''' nothing. Turning off hides PictureBox1 because blinking may have left it visible.
    ''' </summary>
    Public Sub StartStopSleepPrevent()
        If Label4.Text = "Prevent Sleep" Then
            Label4.Text = "Allow Sleep"
            Timer2.Start()
            PreventSleep_Timer.Start()

        ElseIf Label4.Text = "Allow Sleep" Then
            Label4.Text = "Prevent Sleep"
            Timer2.Stop()
            PreventSleep_Timer.Stop()
            PictureBox1.Visible = False
            GC.Collect()

        End If
    End Sub

    ''' <summary>
    ''' Toggles PictureBox1 on every tick, giving a blinking indicator while the mode is on.
    ''' </summary>
    Private Sub PreventSleep_Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreventSleep_Timer.Tick
        If Not PictureBox1.Visible Then
            PictureBox1.Visible = True
        ElseIf PictureBox1.Visible Then
            PictureBox1.Visible = False
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        MoveM(0, 0)
    End Sub

    Private Const MOUSEEVENTF_MOVE As Integer = &H1 ' movement occurred
    Private Const MOUSEEVENTF_LEFTDOWN As Integer = &H2 ' left button down
    Private Const MOUSEEVENTF_LEFTUP As Integer = &H4 ' left button up

    Public Shared Sub LeftClick(ByVal x As Integer, ByVal y As Integer)
        mouse_event(MOUSEEVENTF_LEFTDOWN, x, y, 0, 0)
        mouse_event(MOUSEEVENTF_LEFTUP, x, y, 0, 0)
    End Sub

    ''' <summary>
    ''' Without an absolute flag the deltas are relative, so MoveM(0, 0) sends a move event that
    ''' leaves the cursor where it is.
    ''' </summary>
    Public Shared Sub MoveM(ByVal xDelta As Integer, ByVal yDelta As Integer)
        mouse_event(MOUSEEVENTF_MOVE, xDelta, yDelta, 0, 0)
    End Sub

    Private Sub Label4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.MouseEnter
        Me.Activate()
        If Label4.Text = "Prevent Sleep" Then
            ToolTip1.SetToolTip(Label4, " Prevent computer and" & vbNewLine & "monitor to enter in sleep")
        ElseIf Label4.Text = "Allow Sleep" Then
            ToolTip1.SetToolTip(Label4, "  Allow computer and" & vbNewLine & "monitor to enter in sleep")
        End If
    End Sub

    Public Const WM_NCLBUTTONDOWN As Integer = &HA1

    ''' <summary>
    ''' Releasing capture and then sending a non-client button-down with HTCAPTION makes Windows
    ''' start a title-bar drag of the form.
    ''' </summary>
    Private Sub Label6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean

    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Shared tslbt As TimeSpan
    ''' <summary>
    ''' Public so other code can read the latest value set by Timer3.
    ''' </summary>
    Public Shared TSBootTME As TimeSpan
    ''' <summary>
    ''' Advances the arrow through &lt;, ^, &gt;, v and back to &lt;, moving its alignment to match;
    ''' any other text leaves Label7 unchanged.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If Label7.Text = "<" Then
            Label7.TextAlign = ContentAlignment.TopCenter
            Label7.Text = "^"
        ElseIf Label7.Text = "^" Then
            Label7.TextAlign = ContentAlignment.TopRight
            Label7.Text = ">"
        ElseIf Label7.Text = ">" Then
            Label7.TextAlign = ContentAlignment.BottomCenter
            Label7.Text = "v"
        ElseIf Label7.Text = "v" Then
            Label7.TextAlign = ContentAlignment.TopLeft
            Label7.Text = "<"
        End If
        ' The counter value is truncated to whole seconds and shown as a TimeSpan, e.g. 93784.7
        ' becomes 93784 and displays as 1.02:03:04.
        TSBootTME = TimeSpan.FromSeconds(CInt(Fix(BootTimeCounter.NextValue)))
        Label2.Text = TSBootTME.ToString
    End Sub

    Public Sub SidebarDirections()
    End Sub

    Private Sub Label7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label7.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub


End Class
End Namespace
