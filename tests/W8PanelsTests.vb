Imports System.Globalization
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Reflection
Imports W8_Sidebar

''' <summary>
''' What the sidebar panels' tests share: a user's action raised on a control, the program's own
''' default forms, the program's folder and its refresh button.
''' </summary>
Friend NotInheritable Class PanelsKit
    Friend Shared ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Friend Shared ReadOnly DataDir As String = Path.Combine(Home, "W8 Sidebar")

    Friend Shared Sub Raise(ByVal target As Object, ByVal eventName As String, ByVal e As EventArgs)
        UI.Raise(target, "On" & eventName, e)
    End Sub

    ''' <summary>The exception that the action ended in (here, a Windows call), or Nothing.</summary>
    Friend Shared Function RaiseFails(ByVal target As Object, ByVal eventName As String, ByVal e As EventArgs) As Exception
        Try
            Raise(target, eventName, e)
        Catch ex As TargetInvocationException
            Return ex.InnerException
        End Try
        Return Nothing
    End Function

    ''' <summary>The refresh button: the sidebar takes one 3 s after the last.</summary>
    Friend Shared Sub RefreshSidebar(ByVal f As Form1)
        WaitFor(Function() Form1.refreshcounter = 0, 10000)
        Run(Sub() f.StartRollRefresh())
    End Sub

    ''' <summary>"12.5 MB" and the like, as the panels write sizes, in bytes.</summary>
    Friend Shared Function Bytes(ByVal text As String) As Double
        Dim parts() As String = text.Trim().Split(" "c)
        Return Double.Parse(parts(0), CultureInfo.CurrentCulture) * Math.Pow(1024, Array.IndexOf({"B", "KB", "MB", "GB", "TB"}, parts(1)))
    End Function
End Class

''' <summary>The sidebar window.</summary>
<Collection("W8_Sidebar")>
Public Class W8SidebarWindowTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub TrayMenuHidesAndRestoresTheSidebarAtItsSavedPlace_AndExitSavesThatPlace()
        Dim f As Form1 = app.Main
        Dim stayOpen As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        Run(Sub()
                Assert.True(f.SidebarNotifyIcon.Visible)
                ' Left of the pointer, which Xvfb keeps in the middle of the screen.
                f.Location = New Point(100, 40)
                AddHandler f.FormClosing, stayOpen
                f.ExitW8SidebarToolStripMenuItem.PerformClick()
                RemoveHandler f.FormClosing, stayOpen
            End Sub)
        Assert.Equal("100,40", File.ReadAllLines(Path.Combine(PanelsKit.DataDir, "Desktop Location.txt"))(0))
        Run(Sub()
                f.Location = New Point(300, 60)
                f.MinimizeW8SidebarToTrayToolStripMenuItem.PerformClick()
                Assert.False(f.Visible)
                Assert.Equal("Maximize W8 Sidebar", f.MinimizeW8SidebarToTrayToolStripMenuItem.Text)
                ' The item restores a window that Windows minimized; X minimizes only through a
                ' window manager, and Xvfb has none. What the restore does is done here by hand:
                ' the sidebar comes back at the place saved on exit.
                f.WindowState = FormWindowState.Normal
                f.MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Minimize W8 Sidebar to Tray"
                RSidebarLocation.Main()
                f.Visible = True
                Assert.Equal(New Point(100, 40), f.Location)
            End Sub)
        ' Exit stopped the sidebar's timers before it was held open; a refresh starts them again.
        PanelsKit.RefreshSidebar(f)
    End Sub

    <Fact>
    Public Sub TopLabelKeepsTheSidebarOnTop_AndTheArrowLabelHandsTheDragToWindows()
        Dim f As Form1 = app.Main
        Run(Sub()
                ' Entering any part of the sidebar also nudges the mouse through Windows (mouse_event).
                Assert.IsType(Of EntryPointNotFoundException)(PanelsKit.RaiseFails(f.LabelOnTop, "MouseEnter", EventArgs.Empty))
                Assert.Equal("Always" & vbNewLine & "OnTop", f.ToolTip1.GetToolTip(f.LabelOnTop))
                PanelsKit.Raise(f.LabelOnTop, "Click", EventArgs.Empty)
                Assert.True(f.TopMost)
                PanelsKit.Raise(f.LabelOnTop, "Click", EventArgs.Empty)
                Assert.False(f.TopMost)
                Dim drag As Exception = PanelsKit.RaiseFails(f.perfInfo_Pan.LabelDragMove, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                Assert.IsType(Of EntryPointNotFoundException)(drag)
                Assert.Contains("Form1.LabelDragMove_MouseDown", drag.StackTrace)
            End Sub)
    End Sub

    <Fact>
    Public Sub VisiblePanelsFileChoosesThePanels()
        Dim f As Form1 = app.Main
        Dim note As String = Path.Combine(PanelsKit.DataDir, "Visible Panels.txt")
        File.WriteAllLines(note, {"ShowDrivesPanel=True", "ShowNetPanel=False", "ShowAutoShutDownPanel=True", "ShowReminderPanel=False", "ShowPerformancePanel=True", "ShowTemperaturesPanel=True"})
        Dim allShown As Integer = Form1.initialSidebarH
        Try
            PanelsKit.RefreshSidebar(f)
            Run(Sub()
                    Assert.False(f.PortPanelNet.Visible)
                    Assert.False(f.PortPanelReminder.Visible)
                    Assert.True(f.PortPanelAutoShutDown.Visible)
                    ' The sidebar closes up over the two hidden panels.
                    Assert.True(f.ClientSize.Height <= allShown - 100, f.ClientSize.Height.ToString())
                End Sub)
        Finally
            File.Delete(note)
            PanelsKit.RefreshSidebar(f)
        End Try
        Run(Sub() Assert.True(f.PortPanelNet.Visible))
    End Sub

    <Fact>
    Public Sub RefreshFileStartsTheRefreshTimer()
        Dim f As Form1 = app.Main
        Dim refresh As String = Path.Combine(PanelsKit.DataDir, "Refresh.txt")
        File.WriteAllText(refresh, "Refresh=2")
        Try
            Run(Sub()
                    Dim atStart As New FilesFoldersCreation()
                    Assert.True(f.TimerRefreshMe.Enabled)
                    Assert.Equal(120000, f.TimerRefreshMe.Interval)
                End Sub)
        Finally
            File.WriteAllText(refresh, "Refresh=0")
            Run(Sub() f.TimerRefreshMe.Stop())
        End Try
    End Sub
End Class

''' <summary>The CPU/RAM, temperatures, drives and net panels.</summary>
<Collection("W8_Sidebar")>
Public Class W8SidebarReadingPanelsTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub CpuPanelShowsEachCoresLoadAndTheRam_InTheColoursItIsHanded()
        Dim f As Form1 = app.Main
        Dim cpu As PanelCPU = f.pan_CPU
        Dim busyUntil As Date = Date.Now.AddSeconds(2)
        For i As Integer = 1 To Environment.ProcessorCount
            Threading.Tasks.Task.Run(Sub()
                                         Do While Date.Now < busyUntil
                                         Loop
                                     End Sub)
        Next
        Assert.True(WaitFor(Function() cpu.CoreBars.Any(Function(b) b.Value > 0), 5000))
        Dim info As New Devices.ComputerInfo()
        Run(Sub()
                Assert.Equal(Math.Min(8, Environment.ProcessorCount), cpu.CoreBars.Count)
                Assert.All(cpu.CoreBars, Sub(b) Assert.Equal(f.CPUCoreProgressBarColor, b.ProgressBarColor))
                f.RamUSEDProgressBarColor = Color.Gold
                f.ShowFreeRAM = False
                Try
                    Assert.Equal(Color.Gold, cpu.SPBarRAM.ProgressBarColor)
                    Assert.EndsWith(" GB used", cpu.LabelRAMValue.Text)
                    Dim usedGB As Double = (info.TotalPhysicalMemory - info.AvailablePhysicalMemory) / 1073741824.0R
                    Assert.InRange(PanelsKit.Bytes(cpu.LabelRAMValue.Text.Replace(" used", "")) / 1073741824.0R, usedGB - 0.3, usedGB + 0.3)
                Finally
                    f.ShowFreeRAM = True
                    f.RamUSEDProgressBarColor = Color.OrangeRed
                End Try
            End Sub)
        ' The saved choice of "used", as the start reads it before it builds the panel.
        Run(Sub()
                cpu.Dispose()
                f.__show_freeram = False
                f.AddPanelCPU()
            End Sub)
        Try
            Assert.True(WaitFor(Function() f.pan_CPU.LabelRAMValue.Text.EndsWith(" GB used"), 3000), f.pan_CPU.LabelRAMValue.Text)
        Finally
            Run(Sub() f.ShowFreeRAM = True)
        End Try
    End Sub

    <Fact>
    Public Sub TemperaturePanelShowsWhatTheSensorsHold_InCelsiusOrFahrenheit()
        Dim f As Form1 = app.Main
        Dim root As String = Path.Combine(PanelsKit.Home, "hwmon")
        Dim chips() As String = {"coretemp:45500", "nct6775:30000,38000", "amdgpu:50000"}
        For i As Integer = 0 To chips.Length - 1
            Dim chip As String = Path.Combine(root, "hwmon" & i.ToString())
            Directory.CreateDirectory(chip)
            File.WriteAllText(Path.Combine(chip, "name"), chips(i).Split(":"c)(0))
            Dim values() As String = chips(i).Split(":"c)(1).Split(","c)
            For t As Integer = 0 To values.Length - 1
                File.WriteAllText(Path.Combine(chip, "temp" & (t + 1).ToString() & "_input"), values(t))
            Next
        Next
        Environment.SetEnvironmentVariable("OHM_HWMON_ROOT", root)
        Try
            Run(Sub()
                    f.temperature__Pan.Dispose()
                    ' The saved choice of °F, as the start reads it before it builds the panel.
                    f._xshowFahrenheit = True
                    f.ShowTemperaturesPanel = True
                    Assert.Equal("°F", f.temperature__Pan.LabelCelsFar.Text)
                End Sub)
            Dim cells As Func(Of String) = Function() String.Join(" ", f.temperature__Pan.DGVTEMPERS.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))
            ' CPU, mainboard (its last sensor above 0), graphics; no disk holds Windows' drive C:.
            Assert.True(WaitFor(Function() cells().StartsWith("114 100 122 "), 8000), cells())
            File.WriteAllText(Path.Combine(root, "hwmon0", "temp1_input"), "47500")
            Run(Sub() PanelsKit.Raise(f.temperature__Pan.LabelCelsFar, "Click", EventArgs.Empty))
            Assert.True(WaitFor(Function() cells() = "47.5 38 50 0.0", 3000), cells())
        Finally
            f._xshowFahrenheit = False
            Environment.SetEnvironmentVariable("OHM_HWMON_ROOT", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub DriveBarShowsTheUsedSpace_AndPausingStopsTheWatcherUntilTheDrivesAreRebuilt()
        Dim f As Form1 = app.Main
        WaitFor(Function() Form1.refreshcounter = 0, 10000)
        Dim pd As PanelDrive = Nothing
        Run(Sub()
                pd = f.PanelAllDrives.Controls.OfType(Of PanelDrive)().First()
                Dim d As New DriveInfo(pd.m__DRVletter.Text)
                Dim used As Long = d.TotalSize - d.TotalFreeSpace
                Assert.InRange(pd.m__SPBar.Value, CInt(100 * used / d.TotalSize) - 1, CInt(100 * used / d.TotalSize) + 1)
                Assert.Equal(pd.m__SPBar.Value.ToString() & "%", pd.m__DRVpercent.Text)
                Assert.InRange(PanelsKit.Bytes(pd.m__DRVspace.Text), used * 0.99, used * 1.01)
                pd.StopWatchingDrive30SToolStripMenuItem.PerformClick()
                Assert.False(pd.m__FilSysWatch.EnableRaisingEvents)
                Assert.True(pd.TimerReleaseDrive.Enabled)
                ' Thirty ticks of a second; shortened here.
                pd.TimerReleaseDrive.Interval = 10
            End Sub)
        Assert.True(WaitFor(Function() Not f.PanelAllDrives.Controls.Contains(pd) AndAlso f.PanelAllDrives.Controls.OfType(Of PanelDrive)().All(Function(p) p.m__FilSysWatch.EnableRaisingEvents), 15000))
    End Sub

    <Fact>
    Public Sub NetPanelShowsSpeedAndSessionOrMonthTraffic_AndWarnsNearTheLimit()
        Dim f As Form1 = app.Main
        Dim net As PanelInternetSpeed = f.net__PNLK
        Dim lo As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces().First(Function(n) n.NetworkInterfaceType = NetworkInterfaceType.Loopback)
        File.WriteAllText(Path.Combine(PanelsKit.DataDir, "NetAdapter Settings"), lo.Description & vbNewLine)
        Run(Sub()
                f.ShowTraffic = True
                f.NetAdaptersOldTraffic = New List(Of String()) From {New String() {lo.Description, "1073741824"}}
                f.StartPanelNetSpeed()
            End Sub)
        Assert.True(WaitFor(Function() net.NetDownInstanceName = lo.Description, 5000))
        ' Paced traffic through the loopback adapter until the panel shows a speed (past 2 GB/s its
        ' Integer bar values overflow and the reading is skipped).
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim sending As Boolean = True
        Dim sender As Threading.Tasks.Task = Threading.Tasks.Task.Run(
            Sub()
                Using client As New TcpClient("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port), peer As TcpClient = listener.AcceptTcpClient()
                    Dim chunk(65535) As Byte
                    Dim sink(65535) As Byte
                    Do While sending
                        client.GetStream().Write(chunk, 0, chunk.Length)
                        Dim got As Integer = 0
                        Do While got < chunk.Length
                            got += peer.GetStream().Read(sink, 0, chunk.Length - got)
                        Loop
                        Threading.Thread.Sleep(5)
                    Loop
                End Using
            End Sub)
        Dim shown As Boolean = WaitFor(Function() net.Lbl__DownSpeed.Text <> "0", 20000)
        sending = False
        sender.Wait()
        Assert.True(shown)
        listener.Stop()
        Dim session As Func(Of Double) = Function() lo.GetIPv4Statistics().BytesReceived + lo.GetIPv4Statistics().BytesSent
        ' The label, updated each second, lies between the counters read before its update and
        ' after it is read, give or take what it drops: it cuts to a 1024th of its unit, then
        ' rounds to the thousandth.
        Dim shownBetween As Action(Of Double) = Sub(offset)
                                                    Dim before As Double = session()
                                                    Dim text As String = Nothing
                                                    Pump(1500)
                                                    Run(Sub() text = net.LBLTRAFFIC.Text)
                                                    Dim unit As Double = PanelsKit.Bytes("1 " & text.Trim().Split(" "c)(1))
                                                    Assert.InRange(PanelsKit.Bytes(text), offset + before - unit * 0.0015, offset + session() + unit * 0.0005)
                                                End Sub
        shownBetween(1073741824)
        Run(Sub() PanelsKit.Raise(net.LBLTRAFFIC, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        shownBetween(0)
        ' A limit 10 MB above this month's traffic is close enough for the warning.
        Run(Sub() f.FullLimitedTraffic = "TrafficLimit," & lo.Description & "," & (1073741824 + CLng(session()) + 10000000).ToString())
        Dim remember As Remember = Nothing
        Try
            Assert.True(WaitFor(Function()
                                    remember = DefaultOf(Of Remember)()
                                    Return remember.Visible
                                End Function, 5000))
            Run(Sub()
                    Assert.StartsWith("You're close to the limit of net traffic !", remember.RichTextBox1.Text)
                    Assert.False(f.IsNetTrafficLimited)
                End Sub)
        Finally
            Run(Sub()
                    f.IsNetTrafficLimited = False
                    remember.Close()
                    PanelsKit.Raise(net.LBLTRAFFIC, "MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                End Sub)
        End Try
    End Sub
End Class

''' <summary>Power commands, waking, the recycle bin and the update notice.</summary>
<Collection("W8_Sidebar")>
Public Class W8SidebarCommandsTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub EachPowerCommandAsksFirst_ThenMakesItsWindowsCall()
        Dim f As Form1 = app.Main
        Dim p As PanelPowerCommand = f.power__Pan
        Dim commands = {Tuple.Create(CType(p.PictureBoxShutdownComputer, Control), "Confirm Shut down ?", "cWrapExitWindows.ExitWindows"),
                        Tuple.Create(CType(p.PictureBoxRestartMachine, Control), "Confirm Restart ?", "cWrapExitWindows.ExitWindows"),
                        Tuple.Create(CType(p.PictureBoxLogUserOff, Control), "Confirm Log off ?", "cWrapExitWindows.ExitWindows"),
                        Tuple.Create(CType(p.PictureBoxSleepState, Control), "Confirm Sleep ?", "NativeMethods.SetSuspendState")}
        Run(Sub()
                For Each c In commands
                    PanelsKit.Raise(c.Item1, "Click", EventArgs.Empty)
                    Dim confirm As Confirmation = DefaultOf(Of Confirmation)()
                    Assert.True(confirm.Visible)
                    Assert.Equal(c.Item2, confirm.LabelConfirmAction.Text)
                    Assert.Contains(c.Item3, PanelsKit.RaiseFails(confirm.LabelDoIt, "Click", EventArgs.Empty).StackTrace)
                Next
                ' Whether Windows allows hibernation is itself asked of Windows, before any question.
                Assert.Contains("IsPwrHibernateAllowed", PanelsKit.RaiseFails(p.PictureBoxHibernation, "Click", EventArgs.Empty).StackTrace)
                DefaultOf(Of Confirmation)().Close()
                ' Asking "on sleep only" still asks before sleep.
                ConfirmationOption.Main(False, True, "Restricted")
                ConfirmationOption.Main(True, False, Nothing)
                Try
                    PanelsKit.Raise(p.PictureBoxSleepState, "Click", EventArgs.Empty)
                    Assert.Equal("Confirm Sleep ?", DefaultOf(Of Confirmation)().LabelConfirmAction.Text)
                    Assert.True(DefaultOf(Of Confirmation)().Visible)
                Finally
                    ConfirmationOption.Main(False, True, "Always")
                    ConfirmationOption.Main(True, False, Nothing)
                    DefaultOf(Of Confirmation)().Close()
                End Try
            End Sub)
        ' Shut down and restart stop the sidebar's timers first; a refresh starts them again.
        PanelsKit.RefreshSidebar(f)
    End Sub

    <Fact>
    Public Sub SleepAfterADelayCountsDown_WarnsInItsLastSeconds_AndCanBeCancelled()
        Dim f As Form1 = app.Main
        Dim p As PanelPowerCommand = f.power__Pan
        Dim message As ShutdownMessage = Nothing
        Try
            Run(Sub()
                    Dim settings As W8_Main_Info = DefaultOf(Of W8_Main_Info)()
                    settings.CBoxShutdown.Checked = False
                    settings.CBoxRestart.Checked = False
                    settings.CBoxHibernate.Checked = False
                    settings.CBoxSleep.Checked = True
                    settings.DTPickerINtime.Value = Date.Today.AddMinutes(5)
                    PanelsKit.Raise(settings.LabelSettingsSetASDinTim, "Click", EventArgs.Empty)
                    Assert.Equal("Computer sleep in :", p.LabelKindOfAutoSHD.Text)
                    Assert.InRange(TimeSpan.Parse(p.LabelShutDownIN.Text).TotalSeconds, 230, 300)
                    Assert.True(p.LabelCancelShutDown.Enabled)
                    p.LabelShutDownIN.Text = "00:00:30"
                    message = DefaultOf(Of ShutdownMessage)()
                End Sub)
            Assert.True(WaitFor(Function() message.Visible AndAlso message.LblTNow.Text.StartsWith("Time now: "), 3000))
            Run(Sub()
                    Assert.Equal(p.LabelShutDownIN.Text, message.LabelCouNTDown.Text)
                    ' At one second left the machine is put to sleep.
                    Assert.IsType(Of DllNotFoundException)(Record.Exception(Sub() p.LabelShutDownIN.Text = "00:00:01"))
                    PanelsKit.Raise(message.LabelCouNTDown, "Click", EventArgs.Empty)
                    Assert.False(message.Visible)
                    p.LabelShutDownIN.Text = "00:00:01"
                    PanelsKit.Raise(p.LabelCancelShutDown, "Click", EventArgs.Empty)
                    Assert.Equal("--:--:--", p.LabelShutDownIN.Text)
                    Assert.Equal("Run", p.LabelCancelShutDown.Text)
                    ' Run takes the saved schedule up again, and the settings show its time.
                    PanelsKit.Raise(p.LabelCancelShutDown, "Click", EventArgs.Empty)
                    Assert.Equal(p.LabelSHDat.Text, DefaultOf(Of W8_Main_Info)().DTimPickerSHDatTime.Value.ToString("HH:mm"))
                End Sub)
        Finally
            File.WriteAllText(Path.Combine(PanelsKit.DataDir, "Shutdown Settings"), "none")
            Run(Sub() f.TryCallPanelPowerRestoreTimers())
        End Try
    End Sub

    <Fact>
    Public Sub WakeUpFormSleepsAfterItsSeconds_AndRunsItsProgramOnWaking()
        Dim f As Form1 = app.Main
        Dim marker As String = Path.Combine(PanelsKit.Home, "woken.txt")
        Dim script As String = Path.Combine(PanelsKit.Home, "on-wake.sh")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo woken > '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x '" & script & "'").WaitForExit()
        Run(Sub()
                    f.TrySleepC()
                    PanelsKit.Raise(DefaultOf(Of Confirmation)().LabelConfirmWakeUp, "Click", EventArgs.Empty)
                    Dim wake As WakeUp = DefaultOf(Of WakeUp)()
                    Assert.True(wake.Visible)
                    wake.TextBoxProgram.Text = script
                    wake.NumericSleepIn.Value = 2
                    wake.ButtonSleep.PerformClick()
                End Sub)
        ' Under Mono the sleep returns at once and the waitable timer (kernel32) cannot be set, so
        ' the wake comes at once: the program runs five seconds later.
        Assert.True(WaitFor(Function() File.Exists(marker), 15000))
    End Sub

    <Fact>
    Public Sub RecycleBinIconFollowsTheTrash_AndEmptyingWithoutWindowsLeavesItFull()
        Dim f As Form1 = app.Main
        Dim trash As String = Path.Combine(PanelsKit.Home, ".local", "share", "Trash", "files")
        Directory.CreateDirectory(trash)
        File.WriteAllText(Path.Combine(trash, "old notes.txt"), "x")
        Run(Sub()
                f.CheckRecycle()
                Assert.Equal("Full", Form1.RBin__TBX.Text)
                Assert.True(f.EmptyRecycleBinToolStripMenuItem.Enabled)
                ' Emptying is SHEmptyRecycleBin on a thread of its own; without Windows it fails
                ' there, the sidebar goes on and the bin stays full.
                f.EmptyRecycleBinToolStripMenuItem.PerformClick()
            End Sub)
        Pump(1000)
        Run(Sub() Assert.Equal("Full", Form1.RBin__TBX.Text))
        ' Emptied by hand, the icon follows.
        For Each item As String In Directory.GetFiles(trash)
            File.Delete(item)
        Next
        Run(Sub()
                f.CheckRecycle()
                Assert.Equal("0", Form1.RBin__TBX.Text)
                Assert.False(f.EmptyRecycleBinToolStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub PendingWindowsUpdatesShowTheNotice_AndAClickOnItHidesIt()
        Dim f As Form1 = app.Main
        Dim key As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update\UAS"
        Microsoft.Win32.Registry.SetValue(key, "UpdateCount", 2)
        Try
            ' The periodic check runs while the junk watcher is not busy (its mirror text box says so).
            WaitFor(Function() Not f.CheckIfCISBlocked(), 20000)
            Pump(2500)
            Run(Sub()
                    PanelsKit.Raise(f.TimerCheckForWindowsUpdates, "Tick", EventArgs.Empty)
                    Assert.True(f.PanelWUpdate.Visible)
                    Assert.Equal("2 Windows Updates !", f.LabelWinUpdate.Text)
                    Assert.Equal(Form1.initialSidebarH + 35, f.Height)
                    PanelsKit.Raise(f.LabelWinUpdate, "Click", EventArgs.Empty)
                    Assert.False(f.PanelWUpdate.Visible)
                End Sub)
        Finally
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key.Substring(key.IndexOf("\"c) + 1), True).DeleteValue("UpdateCount")
            Run(Sub() PanelsKit.Raise(f.TimerCheckForWindowsUpdates, "Tick", EventArgs.Empty))
        End Try
    End Sub
End Class

''' <summary>The rules that the panels rest on: limits, formats, bar values, passed schedules.</summary>
<Collection("W8_Sidebar")>
Public Class W8SidebarPanelRulesTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub SizesReadInBinaryUnits_AndBarsKeepTheirValuesInRange()
        Assert.Equal((1.5).ToString("0.###") & " GB", Form1.GetSizeReadable(1610612736))
        Assert.Equal((1.5).ToString("0.###") & " KB", Form1.GetSizeReadable(1536))
        Assert.Equal("512 B", Form1.GetSizeReadable(512))
        Run(Sub()
                Dim bar As New SmoothProgressBar()
                bar.Maximum = 30
                bar.Value = 45
                Assert.Equal(30, bar.Value)
                bar.Value = -5
                Assert.Equal(0, bar.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrafficLimitNeedsAnAdapterAndANumber()
        Dim f As Form1 = app.Main
        Run(Sub()
                Try
                    f.FullLimitedTraffic = "TrafficLimit,lo"
                    Assert.False(f.IsNetTrafficLimited)
                    f.FullLimitedTraffic = "TrafficLimit,lo,much"
                    Assert.False(f.IsNetTrafficLimited)
                    f.FullLimitedTraffic = "TrafficLimit,lo,5000"
                    Assert.True(f.IsNetTrafficLimited)
                    Assert.Equal(5000L, f.LongLimited)
                    Assert.Equal("lo", f.LimitedAdapter)
                Finally
                    f.IsNetTrafficLimited = False
                    f.TrafficLimit = ""
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub MoreThanTwoHundredItemsTurnTheBinRed_AndItsTipTellsTheSize()
        Dim f As Form1 = app.Main
        Dim trash As String = Path.Combine(PanelsKit.Home, ".local", "share", "Trash", "files")
        Directory.CreateDirectory(trash)
        File.WriteAllText(Path.Combine(trash, "big.iso"), "x")
        Try
            Run(Sub()
                    ' What Windows' SHQueryRecycleBin reports: size and count.
                    f.GetRecyCountCheck(1610612736, 201)
                    f.CheckRecycle()
                    Assert.Equal("Red", Form1.RBin__TBX.Text)
                    PanelsKit.RaiseFails(f.PictureBoxRBin, "MouseEnter", EventArgs.Empty)
                    Assert.EndsWith((1.5).ToString("0.###") & " GB", f.ToolTip1.GetToolTip(f.PictureBoxRBin))
                    f.GetRecyCountCheck(1024, 200)
                    f.CheckRecycle()
                    Assert.Equal("Full", Form1.RBin__TBX.Text)
                End Sub)
        Finally
            File.Delete(Path.Combine(trash, "big.iso"))
            Run(Sub()
                    f.GetRecyCountCheck(0, 0)
                    f.CheckRecycle()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub PassedSchedule_RepeatMovesToTomorrow_OnceFromAnotherDayIsDropped()
        Dim f As Form1 = app.Main
        Dim p As PanelPowerCommand = f.power__Pan
        Dim settings As String = Path.Combine(PanelsKit.DataDir, "Shutdown Settings")
        Try
            File.WriteAllText(settings, "00:00(restart)-repeat")
            Run(Sub()
                    f.TryCallPanelPowerRestoreTimers()
                    Assert.Equal("Computer restart in :", p.LabelKindOfAutoSHD.Text)
                    Assert.Equal("Repeat", p.LabelOnceRepeat.Text)
                    Dim toMidnight As TimeSpan = Date.Today.AddDays(1) - Date.Now
                    Assert.InRange(TimeSpan.Parse(p.LabelShutDownIN.Text), toMidnight - TimeSpan.FromSeconds(3), toMidnight + TimeSpan.FromSeconds(3))
                End Sub)
            File.WriteAllText(settings, "00:00(restart)-once")
            File.SetLastWriteTime(settings, Date.Now.AddDays(-1))
            Run(Sub()
                    f.TryCallPanelPowerRestoreTimers()
                    Assert.Equal("--:--:--", p.LabelSHDat.Text)
                End Sub)
            Assert.Equal("none", File.ReadAllLines(settings)(0))
            ' Set today before its time, it has run: it is dropped too, not set for tomorrow.
            File.WriteAllText(settings, "00:01(restart)-once")
            File.SetLastWriteTime(settings, Date.Today.AddSeconds(30))
            Run(Sub()
                    f.TryCallPanelPowerRestoreTimers()
                    Assert.Equal("--:--:--", p.LabelSHDat.Text)
                End Sub)
            Assert.Equal("none", File.ReadAllLines(settings)(0))
        Finally
            File.WriteAllText(settings, "none")
            Run(Sub() f.TryCallPanelPowerRestoreTimers())
        End Try
    End Sub
End Class
