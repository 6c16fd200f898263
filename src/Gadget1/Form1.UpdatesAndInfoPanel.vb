' Runs the side panel's update and info features: relaunching a newer copy of the program,
' checking a remote change log, blinking a Windows Update notice, preventing sleep, toggling info
' windows and dragging the borderless form. The change-log check hops between threads:
' ReFinalizeUpdate starts a background thread, the thread pool marshals EndAvailable onto the UI
' thread, a second background thread fills ChangeLogText, and TransferLogs marshals
' ShowChangeLogVS back to the UI to read it. The marker file firstuse is created after a
' successful relaunch and deleted by the version checks. The notice panel blinks by having Timer29
' and Timer34 hand control to each other.
Imports System.IO
Imports System.Threading
Imports System.Diagnostics.Process

Namespace Gadget1
    Partial Public Class Form1
        Inherits System.Windows.Forms.Form

        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

        ''' <summary>
        ''' Starts at 0. LabelWinUpdate_Click sets it to 1, and then CheckForWinUpdates keeps the
        ''' notice hidden; nothing in this file sets it back to 0.
        ''' </summary>
        Dim winUpdatesChecker As Integer
        ''' <summary>
        ''' Is 0 until Timer29 first ticks, which sets it to 1. CheckForWinUpdates returns it to 0
        ''' when the update count reaches zero, so a fresh blink can start.
        ''' </summary>
        Dim timUpdRun As Integer

        ''' <summary>
        ''' When this message is sent with HTCAPTION, Windows treats a press on any control as a
        ''' press on the title bar, so the borderless form can be dragged.
        ''' </summary>
        Public Const WM_NCLBUTTONDOWN As Integer = &HA1

        ''' <summary>
        ''' Relaunch only runs when myece exists and is a different path from mypath. Version.Parse
        ''' throws if either file has no version resource, and the catch below then skips the
        ''' relaunch entirely.
        ''' </summary>
        Private Sub StartCheckVersion()
            Try
                ' A failure to delete is ignored so the version check still runs.
                If File.Exists(mytempor) Then File.Delete(mytempor)
            Catch ex As Exception
            End Try

            Try
                If File.Exists(myece) Then
                    If mypath <> myece Then
                        Dim ThEfileInf1, ThEfileInf2 As FileInfo
                        Dim myece1, mypath1 As String
                        myece1 = Version.Parse(FileVersionInfo.GetVersionInfo(myece).FileVersion).ToString
                        mypath1 = Version.Parse(FileVersionInfo.GetVersionInfo(mypath).FileVersion).ToString
                        ThEfileInf1 = My.Computer.FileSystem.GetFileInfo(myece)
                        ThEfileInf2 = My.Computer.FileSystem.GetFileInfo(mypath)
                        ' Blocks the calling thread for 3 seconds before handing off to the UI
                        ' thread. Exceptions raised by SuccessChangeFile come back through
                        ' Me.Invoke and end in this method's catch.
                        System.Threading.Thread.Sleep(3000)
                        Me.Invoke(New FSyWClbck(AddressOf SuccessChangeFile))
                    End If
                Else
                    If File.Exists(myece) = False Then
                        'don't do anything
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Reached when CheckFileChange returns False. The form closes right after the message.
        ''' </summary>
        Private Sub ChangeFileError()
            MsgBox("Another instance of W8 Sidebar is running." & vbCrLf & "             Please close it and try again.")
            Me.Close()
        End Sub

        Private Function CheckFileChange() As Boolean
            Try
                ' Overwrites myece with the running file. Any failure, such as a locked target,
                ' returns False instead of throwing.
                My.Computer.FileSystem.CopyFile(mypath, myece, True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub SuccessChangeFile()
            ' If the copy fails, the error is shown and nothing is launched.
            If Me.CheckFileChange Then
                ' The FileStream is disposed at once so the marker can later be deleted by
                ' ShowChangeLogVS or ValidateNewVersion.
                If Not File.Exists(firstuse) Then File.Create(firstuse).Dispose()
                Dim mysw1 As StreamReader
                Dim ErLine As String
                ' There is no Try here, so a missing setth throws back through Me.Invoke into
                ' StartCheckVersion's catch, and the form stays open.
                mysw1 = New StreamReader(setth)
                ErLine = mysw1.ReadLine
                mysw1.DiscardBufferedData()
                mysw1.Close()
                Dim MyScriptpr As New ProcessStartInfo(myece)
                ' Only the first line of setth is read. An empty file leaves ErLine as Nothing,
                ' and this comparison then treats it as an empty line.
                If (ErLine = "Start=2") Then
                    ' The "runas" verb asks Windows to start the copy elevated. If the start
                    ' fails, for example when the prompt is declined, the error is swallowed and
                    ' the form still closes below.
                    MyScriptpr.Verb = "runas"
                    Try
                        Start(MyScriptpr)
                    Catch ex As Exception
                    End Try
                ElseIf Not (ErLine = "Start=2") Then
                    Start(myece).Dispose()
                End If
                ' Lets pending window messages run before the form closes.
                Application.DoEvents()
                Me.Close()
            Else
                ' This already runs on the UI thread, so Invoke runs ChangeFileError
                ' synchronously.
                Me.Invoke(New FSyWClbck(AddressOf ChangeFileError))
            End If
        End Sub

        ''' <summary>
        ''' Clears ConnectionStatus, then starts the check chain on a background thread so the UI
        ''' never waits. The thread does not keep the process alive on exit. It returns at once,
        ''' before any log is read.
        ''' </summary>
        Public Sub ReFinalizeUpdate()
            ConnectionStatus = ""
            Dim thepath1 As New ThreadStart(AddressOf CheckBingAndReadLog)
            Dim theth1 As New Thread(thepath1)
            theth1.IsBackground = True
            theth1.Priority = ThreadPriority.Highest
            theth1.Start()
        End Sub

        Private Sub CheckBingAndReadLog()
            ' The network-availability call finishes before the next stage is queued, so the log
            ' read always follows it.
            Dim myurl4 As String = Version_Changes.TryNetAvailability.SearchForBing()
            ThreadPool.QueueUserWorkItem(AddressOf EndAvailable)
        End Sub

        Private Sub EndAvailable()
            Try
                ' A pool thread always needs Invoke to reach the form. Errors, such as the form
                ' having been disposed, are swallowed and end the chain quietly.
                If Me.InvokeRequired Then
                    Me.Invoke(New VERSCH(AddressOf BackGrndLogs))
                Else
                    BackGrndLogs()
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub BackGrndLogs()
            ' The log read gets its own thread so the UI thread that called this is not blocked by
            ' it.
            Dim thepath As New ThreadStart(AddressOf FInReadLOGS)
            Dim theth As New Thread(thepath)
            theth.IsBackground = True
            theth.Priority = ThreadPriority.Highest
            theth.Start()
        End Sub

        Private Sub FInReadLOGS()
            ' Written on a background thread and read only by ShowChangeLogVS. That reader runs on
            ' the UI thread after TransferLogs is queued, which is after this assignment.
            ChangeLogText = Version_Changes.TrySearchReadLog.TryReadLog()
            ThreadPool.QueueUserWorkItem(AddressOf TransferLogs)
        End Sub

        Private Sub TransferLogs()
            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New VERSCH(AddressOf ShowChangeLogVS))
                Else
                    ShowChangeLogVS()
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub ShowChangeLogVS()
            Dim MyNewVersion As String
            Dim myfolderpath As String
            Dim PresntVersion As String
            Try
                If ChangeLogText <> "" Then
                    MyNewVersion = ChangeLogText.Substring(23, 30).Replace("_", "").Trim(Chr(34)).Trim
                    myfolderpath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
                    ' Compares against the copy kept in the user's Documents folder, not against
                    ' the running file.
                    PresntVersion = Version.Parse(FileVersionInfo.GetVersionInfo(myfolderpath).FileVersion).ToString
                    Version_Changes.Label2.Text = "W8 Sidebar version on this computer : v." & PresntVersion
                    ' This is a string comparison, not a Version comparison, so any textual
                    ' difference shows the window, whether the remote version is newer or older.
                    If MyNewVersion <> PresntVersion Then
                        Version_Changes.Show()
                    End If
                ElseIf ChangeLogText = "" Then
                End If
                ' Removes the relaunch marker once the check has finished.
                If File.Exists(firstuse) Then File.Delete(firstuse)
                Timer20.Stop()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Timer20_Tick(sender As Object, e As EventArgs) Handles Timer20.Tick
            ValidateNewVersion()
        End Sub

        ''' <summary>
        ''' Opens a web page through the shell only when the relaunch marker exists, then starts the
        ''' change-log check. Stopping Timer20 at the end makes this run once per timer start.
        ''' </summary>
        Private Sub ValidateNewVersion()
            Try
                If File.Exists(firstuse) Then
                    Start("https://sidebar-updates.example/home/updatesuccess").Dispose()
                    File.Delete(firstuse)
                End If
            Catch ex As Exception
            End Try
            ' ReFinalizeUpdate returns immediately, so the delete and Stop below run before the
            ' log check finishes.
            ReFinalizeUpdate()
            Try
                If File.Exists(firstuse) Then File.Delete(firstuse)
            Catch ex As Exception
            End Try
            Timer20.Stop()
        End Sub


        Private Sub Timer21_Tick(sender As Object, e As EventArgs) Handles Timer21.Tick
            ' Each tick starts a new check chain, separate from any chain still running.
            ReFinalizeUpdate()
        End Sub

        Private Sub Timer32_Tick(sender As Object, e As EventArgs) Handles Timer32.Tick
            ' Polls the update count on every tick, then forces a garbage collection.
            CheckForWinUpdates()
            GC.Collect()
        End Sub

        Private Sub CheckForWinUpdates()
            Dim UpdRes As Integer
            ' With a result of 3, and before any dismissal or blink, the label reads "3 Windows
            ' Updates !", the panel appears and Timer29 begins blinking. While blinking, timUpdRun
            ' is 1, so later polls only refresh the text. A negative result matches neither branch
            ' and changes nothing.
            UpdRes = WinUpdateWatch.Main()
            If UpdRes > 0 Then
                LabelWinUpdate.Text = FormatingUpdatesString(UpdRes)
                If winUpdatesChecker = 0 Then
                    ' timUpdRun becomes 1 on the first blink. A drop to zero updates resets it,
                    ' so a later positive count restarts the blinking.
                    If timUpdRun = 0 Then
                        PanelWUpdate.Visible = True
                        Timer29.Start()
                    End If
                ElseIf winUpdatesChecker = 1 Then
                    Timer29.Stop()
                    Timer34.Stop()
                    PanelWUpdate.Visible = False
                End If
            ElseIf UpdRes = 0 Then
                Timer29.Stop()
                Timer34.Stop()
                PanelWUpdate.Visible = False
                timUpdRun = 0
            End If
            UpdRes = 0
        End Sub

        Private Function FormatingUpdatesString(ByVal xw As Integer) As String
            ' Only 1 takes the singular form; any other value, 0 included, gets "Updates".
            If xw = 1 Then
                Return xw.ToString & " Windows Update !"
            End If
            Return xw.ToString & " Windows Updates !"
        End Function

        ''' <summary>
        ''' Handles clicks on both the label and the panel. The dismissal lasts for the session
        ''' because winUpdatesChecker is never reset.
        ''' </summary>
        Private Sub LabelWinUpdate_Click(sender As Object, e As EventArgs) Handles LabelWinUpdate.Click, PanelWUpdate.Click
            winUpdatesChecker = 1
            PanelWUpdate.Visible = False
            Timer29.Stop()
            Timer34.Stop()
        End Sub

        ''' <summary>
        ''' Timer29 runs the visible phase of the blink and Timer34 the hidden phase. Each tick
        ''' flips the panel's visibility and hands off to the other timer.
        ''' </summary>
        Private Sub Timer29_Tick(sender As Object, e As EventArgs) Handles Timer29.Tick
            timUpdRun = 1
            labUpdShowVisible()
        End Sub

        Private Sub labUpdShowVisible()
            ' If the panel is already hidden, nothing happens and Timer29 keeps ticking.
            If PanelWUpdate.Visible = True Then
                PanelWUpdate.Visible = False
                Timer34.Start()
                Timer29.Stop()
                Exit Sub
            End If
        End Sub

        Private Sub Timer34_Tick(sender As Object, e As EventArgs) Handles Timer34.Tick
            hideLabUpd()
        End Sub

        Private Sub hideLabUpd()
            ' If the panel is already visible, nothing happens and Timer34 keeps ticking.
            If PanelWUpdate.Visible = False Then
                PanelWUpdate.Visible = True
                Timer29.Start()
                Timer34.Stop()
                Exit Sub
            End If
        End Sub

        ''' <summary>
        ''' Toggles the standby icon on each tick as a visible sign that sleep prevention is active.
        ''' </summary>
        Private Sub PreventSleepTimer_Tick(sender As Object, e As EventArgs) Handles PreventSleepTimer.Tick
            If PictureBoxStandBy.Visible = False Then
                PictureBoxStandBy.Visible = True
            ElseIf PictureBoxStandBy.Visible = True Then
                PictureBoxStandBy.Visible = False
            End If
        End Sub

        Private Sub LabelComPerformance_Click(sender As Object, e As EventArgs) Handles LabelComPerformance.Click
            ' Each click flips the RestartTimes window between open and closed.
            If RestartTimes.Visible = False Then
                RestartTimes.Show()
            ElseIf RestartTimes.Visible = True Then
                RestartTimes.Close()
            End If
        End Sub

        Private Sub LabelPrevStandBy_Click(sender As Object, e As EventArgs) Handles LabelPrevStandBy.Click
            StartStopSleepPrevent()
        End Sub


        Private Sub StartStopSleepPrevent()
            ' The label text is the only record of this state. Text other than these two values is
            ' ignored.
            If LabelPrevStandBy.Text = "Prevent Sleep" Then
                LabelPrevStandBy.Text = "Allow Sleep"
                TimerKeepAlive.Start()
                PreventSleepTimer.Start()
            ElseIf LabelPrevStandBy.Text = "Allow Sleep" Then
                LabelPrevStandBy.Text = "Prevent Sleep"
                TimerKeepAlive.Stop()
                PreventSleepTimer.Stop()
                ' Hides the icon because the toggling may have stopped while it was showing.
                PictureBoxStandBy.Visible = False
                GC.Collect()
            End If
        End Sub

        Private Sub TimerKeepAlive_Tick(sender As Object, e As EventArgs) Handles TimerKeepAlive.Tick
            ' Called with (0, 0) on each tick while sleep prevention is on.
            MoveM(0, 0)
        End Sub

        Private Sub LabelPrevStandBy_MouseEnter(sender As Object, e As EventArgs) Handles LabelPrevStandBy.MouseEnter
            ' Activates the form before the tooltip is chosen from the label's current state.
            Activate()
            If LabelPrevStandBy.Text = "Prevent Sleep" Then
                ToolTip1.SetToolTip(LabelPrevStandBy, " Prevent computer and" & vbCrLf & "monitor to enter in sleep")
            ElseIf LabelPrevStandBy.Text = "Allow Sleep" Then
                ToolTip1.SetToolTip(LabelPrevStandBy, "  Allow computer and" & vbCrLf & "monitor to enter in sleep")
            End If
        End Sub

        Private Sub Label6_MouseDown(sender As Object, e As MouseEventArgs)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Releases the mouse capture the control took on the press, so the window-move
                ' message below can take over the drag.
                ReleaseCapture()
                SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
            End If
        End Sub

        Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs)
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ReleaseCapture()
                SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
            End If
        End Sub

        Private Sub SpinLabelDragMove()
            ' The boot time is refreshed on the same tick that advances the arrow. The arrow
            ' cycles < ^ > v, and any other text stops the cycle.
            LabelTimeBootUp.Text = ShowSinceLastBootTime()
            If LabelDragMove.Text = "<" Then
                LabelDragMove.TextAlign = ContentAlignment.TopCenter
                LabelDragMove.Text = "^"
            ElseIf LabelDragMove.Text = "^" Then
                LabelDragMove.TextAlign = ContentAlignment.TopRight
                LabelDragMove.Text = ">"
            ElseIf LabelDragMove.Text = ">" Then
                LabelDragMove.TextAlign = ContentAlignment.BottomCenter
                LabelDragMove.Text = "v"
            ElseIf LabelDragMove.Text = "v" Then
                LabelDragMove.TextAlign = ContentAlignment.TopLeft
                LabelDragMove.Text = "<"
            End If
        End Sub

        Private Function ShowSinceLastBootTime() As String
            Try
                ' NextValue is truncated to whole seconds. For example, 93784 seconds formats as
                ' "1.02:03:04". A counter failure, or a value too large for Integer, gives
                ' "00:00:00".
                Return Convert.ToString(TimeSpan.FromSeconds(CInt(Fix(BootTimeCounter.NextValue))))
            Catch ex As Exception
                Return "00:00:00"
            End Try
        End Function

        Private Sub LabelDragMove_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelDragMove.MouseDown
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ReleaseCapture()
                SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
            End If
        End Sub

        Private Sub TimerBootAndMove_Tick(sender As Object, e As EventArgs) Handles TimerBootAndMove.Tick
            ' One timer drives both the boot-time display and the arrow animation.
            SpinLabelDragMove()
        End Sub

        Private Sub LabelComPerformance_MouseEnter(sender As Object, e As EventArgs) Handles LabelComPerformance.MouseEnter
            ' The tooltip states what the next click will do, based on whether RestartTimes is
            ' open.
            If RestartTimes.Visible = False Then
                ToolTip1.SetToolTip(LabelComPerformance, "        Click to open " & vbCrLf & "Computer Performance")
            ElseIf RestartTimes.Visible = True Then
                ToolTip1.SetToolTip(LabelComPerformance, "        Click to close " & vbCrLf & "Computer Performance")
            End If
        End Sub

        Private Sub LabelSysInf_Click(sender As Object, e As EventArgs) Handles LabelSysInf.Click
            LaunchSystemInfos()
        End Sub

        Private Sub LaunchSystemInfos()
            If MySysInfos.Visible = False Then
                ' The window opens only if CheckWMIProvider.Main reports True; otherwise the user
                ' is told to start the service.
                If CheckWMIProvider.Main = True Then
                    MySysInfos.Show()
                Else
                    MsgBox("         In order to use this feature you need to start" & vbCrLf & "    'Windows Management Instrumentation Service'.")
                End If
            ElseIf MySysInfos.Visible = True Then
                ' MYClosing runs before Close on every close made from this label.
                MySysInfos.MYClosing()
                MySysInfos.Close()

            End If
        End Sub

        Private Sub LabelSysInf_MouseEnter(sender As Object, e As EventArgs) Handles LabelSysInf.MouseEnter
            If MySysInfos.Visible = False Then
                ToolTip1.SetToolTip(LabelSysInf, "     Click to open " & vbCrLf & "System Information")
            ElseIf MySysInfos.Visible = True Then
                ToolTip1.SetToolTip(LabelSysInf, "     Click to close " & vbCrLf & "System Information")
            End If
        End Sub

        Private Sub PictureBox1_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox1.Click
            ' The cast throws InvalidCastException if the click arrives without MouseEventArgs.
            ' The relays below follow the same rule.
            PictureBox1_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox10_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox10.Click
            PictureBox10_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox9_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox9.Click
            PictureBox9_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox8_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox8.Click
            PictureBox8_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox7_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox7.Click
            PictureBox7_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox6_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox6.Click
            PictureBox6_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox5_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox5.Click
            PictureBox5_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox4_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox4.Click
            PictureBox4_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox3_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox3.Click
            PictureBox3_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox2_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox2.Click
            PictureBox2_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox27_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox27.Click
            PictureBox27_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox26_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox26.Click
            PictureBox26_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox25_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox25.Click
            PictureBox25_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox24_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox24.Click
            PictureBox24_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox23_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox23.Click
            PictureBox23_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox29_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox29.Click
            PictureBox29_Click(sender, CType(e, MouseEventArgs))
        End Sub

        Private Sub PictureBox32_ClickRelay(sender As Object, e As EventArgs) Handles PictureBox32.Click
            ' PictureBox32 runs the same handler as PictureBox29.
            PictureBox29_Click(sender, CType(e, MouseEventArgs))
        End Sub

        ''' <summary>
        ''' Opens the orb at startup only when the first line of the StartMenu settings file is
        ''' exactly "StartWith". "Zero", any other text, a missing file or a read error leave it
        ''' closed.
        ''' </summary>
        Public Class ORBThreadVerify
            Public Shared Sub Main()
                CheckSMtoStart()
            End Sub

            Public Shared Sub CheckSMtoStart()
                Dim myfilargs As String = Form1.thePath & "\StartMenu\StartMenu StartUp.txt"
                Dim MyOpenSM As Boolean
                MyOpenSM = False
                Try
                    If File.Exists(myfilargs) Then
                        Dim myread As String = ""
                        Using myfileargs1 As New StreamReader(myfilargs)
                            myread = myfileargs1.ReadLine
                        End Using
                        ' Comparisons are case-sensitive, so "startwith" does not open the orb.
                        If myread = "Zero" Then
                            MyOpenSM = False
                        ElseIf myread = "StartWith" Then
                            MyOpenSM = True
                        End If
                    End If
                Catch ex As Exception

                End Try
                If MyOpenSM = True Then W8_Orb.THROrbLoad()
            End Sub
        End Class

        Public Class GetCompInfos

            Public Shared Function RetriveProcessorName() As String
                Dim compName As String = ""
                Try
                    Dim RetrString As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\DESCRIPTION\System\CentralProcessor\0",
                               "ProcessorNameString", "").ToString
                    ' Cuts the name at its last space, so "Model 1234 @ 3.40GHz" becomes "Model
                    ' 1234 @". A name with no space, or a missing key or value, throws here and
                    ' yields "".
                    compName = RetrString.Substring(0, RetrString.LastIndexOf(" "))
                Catch ex As Exception
                    compName = ""
                End Try
                Return compName
            End Function

            Public Shared Function RetriveFrequency() As Integer
                Dim myfre As Integer = 0
                Dim mythz As String
                Try
                    mythz = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Hardware\DESCRIPTION\System\CentralProcessor\0",
                               "~MHz", "").ToString
                    ' The string is converted to Integer on assignment. Text that is not a number
                    ' throws, and the function returns 0.
                    myfre = mythz
                Catch ex As Exception
                End Try
                Return myfre
            End Function

            Public Shared Function RetriveMemoryCapacity() As Integer
                Dim Gv As Integer = 0
                Dim byt As ULong
                Try
                    byt = My.Computer.Info.TotalPhysicalMemory
                    ' Converts to decimal megabytes, not binary ones. For example, 8,589,934,592
                    ' bytes divides to 8589.93, which rounds to 8590.
                    Gv = Math.Round(byt / (1000 * 1000), 0)
                Catch ex As Exception
                End Try
                Return Gv
            End Function

        End Class

        Private Class SettLocat

            ''' <summary>
            ''' Reads the first line of sidebarpos as "x,y", so "1200,5" gives Point(1200, 5). A
            ''' missing file, a line without a comma, or non-numeric parts throw and fall back to
            ''' the default location.
            ''' </summary>
            Shared Function SReadOldLocation() As Point
                Dim myreadstr As String
                Dim smyreader As StreamReader
                Dim cxsx, cysy As Integer
                Dim LocArray() As String
                Try
                    smyreader = New StreamReader(sidebarpos)
                    myreadstr = smyreader.ReadLine
                    smyreader.DiscardBufferedData()
                    smyreader.Close()
                    ' An empty or missing first line skips the Return below, so the function
                    ' yields the default location.
                    If Not myreadstr = "" Then
                        LocArray = myreadstr.Split(",")
                        cxsx = LocArray(0)
                        cysy = LocArray(1)
                        Dim myp As New Point(cxsx, cysy)
                        Return myp
                    End If
                Catch ex As Exception
                    Return SDefaultDesktopLocation()
                End Try
                Return SDefaultDesktopLocation()
            End Function

            ''' <summary>
            ''' Places the form 7 pixels from the right screen edge and 5 pixels from the top. With
            ''' screenWidth 1920 and a form width of 150, x is 1920 - 157 = 1763.
            ''' </summary>
            Shared Function SDefaultDesktopLocation() As Point
                Dim xcr3 As Integer
                Dim ycr3 As Integer
                xcr3 = Form1.Width + 7
                xcr3 = screenWidth - xcr3
                ycr3 = 5
                Dim myp As New Point(xcr3, ycr3)
                Return myp
            End Function

        End Class

        Partial Public Class GetDrivesInfos
            Dim Shared lstct As Integer = 0
            ''' <summary>
            ''' Returns RetriveDrivesLetter's result unchanged.
            ''' </summary>
            Shared Function Main() As Integer
                Return RetriveDrivesLetter()
            End Function

        End Class

    End Class
End Namespace
