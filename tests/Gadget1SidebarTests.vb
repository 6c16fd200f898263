Imports System.Reflection

Public Module SidebarDriving
    Public Sub Tick(ByVal timer As Timer)
        Raise(timer, "OnTick", EventArgs.Empty)
    End Sub

    Public Function Shown(ByVal name As String) As Form
        Dim frm As Form = Application.OpenForms(name)
        If frm IsNot Nothing AndAlso frm.Visible Then Return frm
        Return Nothing
    End Function

    ''' <summary>Hands the form to act once it shows, e.g. inside a modal ShowDialog.</summary>
    Public Sub WhenShown(ByVal name As String, ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim frm As Form = Shown(name)
                               If frm Is Nothing Then Return
                               t.Stop()
                               act(frm)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Holds the recycle bin's count where the test set it: with ActivateRecyChecker at "STOP"
    ''' later counts skip the size query (SHQueryRecycleBin, which gives 0 here), and the counting
    ''' timers, which end in that query, are stopped before they tick.
    ''' </summary>
    Public Sub QuietBin(ByVal f As Gadget1.Form1)
        Gadget1.Form1.ActivateRecyChecker = "STOP"
        f.Timer22.Stop()
        f.BinCheckTimer.Stop()
    End Sub

    ''' <summary>
    ''' Opens or closes Settings, through its icon or a menu item; SettingsSetShowHide then asks
    ''' IsPwrHibernateAllowed (powrprof), which Mono lacks.
    ''' </summary>
    Public Sub ToggleSettings(ByVal click As Action)
        Dim hibernate As Exception = Assert.ThrowsAny(Of Exception)(click)
        Assert.IsType(Of DllNotFoundException)(hibernate.GetBaseException())
    End Sub

    ''' <summary>
    ''' Closes the Searcher window. Opened as the cleaner, it loads the saved junk on a worker
    ''' (RemDupl) that waits 300 ms for the window and then fills it through Invoke, which ends the
    ''' program if the window is gone; so that load is awaited first.
    ''' </summary>
    Public Sub CloseSearcher()
        Dim loader As FieldInfo = GetType(Gadget1.Searcher).GetField("RemDupl", BindingFlags.Static Or BindingFlags.NonPublic)
        Assert.True(WaitFor(Function()
                                Dim t As Threading.Thread = CType(loader.GetValue(Nothing), Threading.Thread)
                                Return t Is Nothing OrElse Not t.IsAlive
                            End Function, 10000))
        Dim s As Form = Application.OpenForms("Searcher")
        If s IsNot Nothing Then s.Close()
    End Sub

    Public Function Home(ByVal ParamArray parts As String()) As String
        Return Path.Combine({Environment.GetFolderPath(Environment.SpecialFolder.Personal)}.Concat(parts).ToArray())
    End Function

    ''' <summary>
    ''' Moves the pointer to the screen's corner, off the windows a test opens: under Mono a window
    ''' that activates itself on MouseEnter upsets the labels of the W8_Sidebar program in this
    ''' process (GDI+ InvalidParameter from its spinning label).
    ''' </summary>
    Public Sub KeepPointerOff()
        Cursor.Position = New Point(0, 0)
    End Sub
End Module

<Collection("Gadget1")>
Public Class Gadget1SidebarTests
    Private ReadOnly f As Gadget1.Form1

    Public Sub New(ByVal fixture As Gadget1Fixture)
        f = fixture.Main
    End Sub

    <Fact>
    Public Sub TheSidebarGoesOnTopDragsRefreshesAndKeepsItsPosition()
        Dim saved As String = Home("W8 Sidebar", "Desktop Location.txt")
        Run(Sub()
                f.Button1.PerformClick()
                Assert.True(f.TopMost)
                Assert.Equal("Back", f.Button1.Text)
                f.Button1.PerformClick()
                Assert.False(f.TopMost)
                Assert.Equal("Top", f.Button1.Text)
                ' A left press on the drag label hands the window to Windows' move loop; one on the
                ' second drive's label or icon does not.
                Dim press As New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0)
                Dim drag As Exception = Assert.ThrowsAny(Of Exception)(Sub() Raise(f.LabelDragMove, "OnMouseDown", press))
                Assert.IsType(Of EntryPointNotFoundException)(drag.GetBaseException())
                Raise(f.Label6, "OnMouseDown", press)
                Raise(f.PictureBox2, "OnMouseDown", press)

                ' Minimizing to the tray saves the position for the next start. Mono reports a
                ' hidden window as Normal, so the second click can't take the way back here.
                f.Location = New Point(300, 20)
                Raise(f.Label79, "OnClick", EventArgs.Empty)
                Assert.False(f.Visible)
                Assert.Equal("300,20", File.ReadAllLines(saved)(0))
                Assert.Equal("Maximize W8 Sidebar", DefaultOf(Of Gadget1.FWIN)().MinimizeW8SidebarToTrayToolStripMenuItem.Text)
                f.Visible = True
                DefaultOf(Of Gadget1.FWIN)().MaximizeChange()

                ' Refresh puts it back in its corner and reads the drives again.
                Raise(f.PictureBox12, "OnClick", EventArgs.Empty)
                Assert.Equal(New Point(Screen.PrimaryScreen.Bounds.Width - f.Width - 7, 5), f.Location)
                Assert.Equal(Gadget1.Form1.ListBox1.Items(0).ToString, f.Label2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheTrayMenuAndTheIconsOpenEachWindowTheyName()
        Run(Sub()
                Dim tray As Gadget1.FWIN = DefaultOf(Of Gadget1.FWIN)()
                ToggleSettings(AddressOf tray.SettingsToolStripMenuItem.PerformClick)
                Assert.NotNull(Shown("Settings"))
                ToggleSettings(AddressOf tray.SettingsToolStripMenuItem.PerformClick)
                Assert.Null(Shown("Settings"))
                tray.PerformanceToolStripMenuItem.PerformClick()
                Assert.Equal("Computer Performance", Shown("RestartTimes").Text)
                tray.PerformanceToolStripMenuItem.PerformClick()
                Assert.Null(Shown("RestartTimes"))
                tray.CleanerToolStripMenuItem.PerformClick()
                Assert.Equal("W8 Cleaner", Shown("Searcher").Text)
                CloseSearcher()
                tray.SearcherToolStripMenuItem.PerformClick()
                Assert.Equal("W8 Searcher", Shown("Searcher").Text)
                CloseSearcher()
                Dim reminder As Integer = 0
                For Each click As Action In {AddressOf tray.ReminderToolStripMenuItem.PerformClick, Sub() Raise(f.Label51, "OnClick", EventArgs.Empty)}
                    WhenShown("Scheduler", Sub(frm)
                                               reminder += 1
                                               frm.Close()
                                           End Sub)
                    click()
                Next
                Assert.Equal(2, reminder)
                ' The sidebar's own icons: the Searcher, and the Cleaner from its icon's menu.
                Raise(f.PictureBox28, "OnClick", EventArgs.Empty)
                Assert.Equal("W8 Searcher", Shown("Searcher").Text)
                CloseSearcher()
                Raise(f.PictureBox29, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 3, 3, 0))
                Assert.True(f.ContextMenuStrip1.Visible)
                f.ToolStripMenuItem1.PerformClick()
                f.ContextMenuStrip1.Close()
                Assert.Equal("W8 Cleaner", Shown("Searcher").Text)
                CloseSearcher()
            End Sub)
    End Sub

    <Fact>
    Public Sub EachCoreHasABarAndTheLoadRamAndClockAreShown()
        Run(Sub()
                For i As Integer = 1 To 8
                    Assert.Equal(i <= Environment.ProcessorCount, f.Controls.Find("SmoothProgressBarCPU" & i, True)(0).Visible)
                Next
                Assert.Matches("^\d+%$", f.Label34.Text)
                Assert.Matches("^RAM: \d+ MB$", f.Label35.Text)
                ' Used memory: 101 less the free share, rounded.
                Dim info As New Devices.ComputerInfo()
                Dim used As Double = 101 - Math.Round(CDbl(info.AvailablePhysicalMemory) * 100 / info.TotalPhysicalMemory, 1)
                Assert.InRange(CDbl(f.Label36.Text.TrimEnd("%"c)), used - 3, used + 3)
                Assert.Equal(Gadget1.Form1.GetCompInfos.RetriveProcessorName().Split(" "c)(0), f.Label3.Text)
                Assert.Matches("^\d+  MHz$", f.Label73.Text)
                Assert.Matches("^(\d+\.)?\d\d:\d\d:\d\d$", f.LabelTimeBootUp.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachDriveHasAPanelAndItsIconAnswersTheMouse()
        Dim ready As String() = DriveInfo.GetDrives().Where(Function(d) d.IsReady).Select(Function(d) d.Name.Split("\"c)(0)).ToArray()
        Run(Sub()
                Assert.Equal(ready, Gadget1.Form1.ListBox1.Items.Cast(Of String)().ToArray())
                For i As Integer = 0 To 14
                    Assert.Equal(i < ready.Length, f.Controls.Find("DRVPanel" & i, True)(0).Visible)
                Next
                Raise(f.PictureBox1, "OnMouseEnter", EventArgs.Empty)
                Assert.Equal(Color.DimGray, f.PictureBox1.BackColor)
                Assert.StartsWith(ready(0) & vbNewLine, f.ToolTip1.GetToolTip(f.PictureBox1))
                Raise(f.PictureBox1, "OnMouseLeave", EventArgs.Empty)
                Assert.Equal(Color.Transparent, f.PictureBox1.BackColor)
                ' A fixed drive has neither the CD door nor the eject menu.
                Raise(f.PictureBox1, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 3, 3, 0))
                Assert.False(f.ContextMenuStrip2.Visible)
                Assert.False(f.ContextMenuStrip3.Visible)
                ' A left click refreshes the slot before opening the drive.
                f.Label2.Text = ""
                Raise(f.PictureBox1, "OnClick", New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0))
                Assert.Equal(ready(0), f.Label2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PreparingAUsbDriveForEjectLetsItGoFor15Seconds()
        Run(Sub()
                Using usb As New FileSystemWatcher(Home()) With {.EnableRaisingEvents = True}
                    Gadget1.Form1.SafeRemoveList.Add(usb)
                    f.StopMonitoringToolStripMenuItem.PerformClick()
                    Assert.False(usb.EnableRaisingEvents)
                    Assert.True(f.TimerStopMonitor.Enabled)
                    Assert.Equal(15000, f.TimerStopMonitor.Interval)
                    Tick(f.TimerStopMonitor)
                    Assert.True(usb.EnableRaisingEvents)
                    Assert.False(f.TimerStopMonitor.Enabled)
                    Gadget1.Form1.SafeRemoveList.Remove(usb)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ARemovableDriveThatIsGoneStartsANewDriveIdentification()
        Run(Sub()
                Gadget1.Form1.CDDVDList.Items.Add(Home("pulled-out-usb"))
                ' The gone drive's panel: the one past the drives that stay.
                Dim gonePanel As Control = f.Controls.Find("DRVPanel" & Gadget1.Form1.ListBox1.Items.Count, True)(0)
                gonePanel.Visible = True
                f.TimerEject.Start()
                Tick(f.TimerEject)
                Assert.Empty(Gadget1.Form1.CDDVDList.Items)
                Assert.False(f.TimerEject.Enabled)
                Assert.NotEmpty(Gadget1.Form1.ListBox1.Items)
                Assert.False(gonePanel.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheCdDoorCommandsReachTheMediaControlInterface()
        Run(Sub()
                For Each item As ToolStripMenuItem In {f.OpenCDDriveDoorToolStripMenuItem, f.CloseCDDriveDoorToolStripMenuItem}
                    Dim mci As Exception = Assert.ThrowsAny(Of Exception)(Sub() item.PerformClick())
                    Assert.IsType(Of DllNotFoundException)(mci.GetBaseException())
                    Assert.Contains("winmm", mci.GetBaseException().Message)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TheChosenAdapterIsMeasuredAndReported()
        Dim chosen As String = Nothing
        Run(Sub() ToggleSettings(Sub() Raise(f.Label37, "OnClick", EventArgs.Empty)))
        Run(Sub()
                Dim settings As Gadget1.Settings = CType(Shown("Settings"), Gadget1.Settings)
                settings.ComboBox1.SelectedIndex = settings.ComboBox1.Items.Count - 1
                chosen = settings.Label4.Text
                ToggleSettings(Sub() Raise(f.Label37, "OnClick", EventArgs.Empty))
            End Sub)
        Assert.True(WaitFor(Function() f.NetSpeedDown.InstanceName = chosen AndAlso f.NetSpeedUp.InstanceName = chosen AndAlso f.Timer10.Enabled))
        Assert.Equal(chosen, File.ReadAllLines(Gadget1.Form1.networkadap)(0))
        Run(Sub()
                ' Under Mono a counter keeps its last sample when its InstanceName changes, so the
                ' first reading after the switch compares with the old adapter; the running timer
                ' takes that one, and the test asserts on the next.
                Tick(f.Timer10)
                Tick(f.Timer10)
                Assert.Matches("^\d+(\.\d)?$", f.Label42.Text)
                Assert.Contains(f.Label40.Text, {"KB/s", "MB/s"})
                Assert.True(f.Label49.Text = "IPv4  : " & Gadget1.Form1.TryGetDNS.GetPersIP() OrElse f.Label49.Text.StartsWith("IP : "))
                Raise(f.Label78, "OnClick", EventArgs.Empty)
                Dim report As Gadget1.Net_Status = CType(Shown("Net_Status"), Gadget1.Net_Status)
                Assert.Equal(chosen, report.Label6.Text)
                Assert.Equal(Environment.MachineName & "  Computer  report :", report.Label2.Text)
                report.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TheBinIsCountedInTheTrashAndEmptiedAfterConfirmation()
        Dim data As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Dim trash As String = If(String.IsNullOrEmpty(data), Home(".local", "share", "Trash", "files"), Path.Combine(data, "Trash", "files"))
        Directory.CreateDirectory(trash)
        File.WriteAllText(Path.Combine(trash, "old.txt"), "x")
        Run(Sub()
                ' The size and count come from SHQueryRecycleBin, which fails here and leaves them at
                ' 0, an empty bin, so nothing is asked; the icon's check counts the Trash.
                Gadget1.Form1.ActivateRecyChecker = ""
                f.rbchecker = 0
                Raise(f.PictureBox14, "OnClick", EventArgs.Empty)
                Assert.Equal("STOP", Gadget1.Form1.ActivateRecyChecker)
                Assert.Equal(0L, Gadget1.Form1.GozCount)
                Assert.Null(Shown("Confirmation"))
                Assert.True(f.Timer22.Enabled)
                Tick(f.Timer22)
                Assert.Equal(1, f.rbchecker)
                QuietBin(f)

                ' With the count SHQueryRecycleBin would give, a click asks before emptying.
                Gadget1.Form1.GozCount = 1
                Dim asked As String = Nothing
                WhenShown("Confirmation", Sub(frm)
                                              Dim c As Gadget1.Confirmation = CType(frm, Gadget1.Confirmation)
                                              asked = c.Button1.Text & c.Button2.Text
                                              c.RoundButton3.PerformClick()
                                          End Sub)
                Raise(f.PictureBox14, "OnClick", EventArgs.Empty)
                Gadget1.Form1.GozCount = 0
                Assert.Equal(" Empty Recycle Bin ?( 1 items )", asked)
                Assert.Null(Shown("Confirmation"))
                Raise(f.PictureBox14, "OnMouseEnter", EventArgs.Empty)
                Assert.StartsWith("Recycle Bin" & vbNewLine, f.ToolTip1.GetToolTip(f.PictureBox14))
            End Sub)
        File.Delete(Path.Combine(trash, "old.txt"))
        ' The count, started again, settles and turns the watchers that it stopped back on.
        Run(Sub() f.Timer22.Start())
        Assert.True(WaitFor(Function() f.rbchecker = 0 AndAlso Not f.Timer22.Enabled AndAlso Not f.BinCheckTimer.Enabled AndAlso Gadget1.Form1.ActivateRecyChecker = "", 5000))
    End Sub

    <Fact>
    Public Sub ShutdownIsConfirmedThenAskedOfWindows()
        Dim restart As String = Home("W8 Sidebar", "Restart.txt")
        Run(Sub()
                Dim asked As String = Nothing
                Dim exitWindows As Exception = Nothing
                WhenShown("Confirmation", Sub(frm)
                                              Dim c As Gadget1.Confirmation = CType(frm, Gadget1.Confirmation)
                                              asked = c.Button2.Text
                                              Try
                                                  c.RoundButton3.PerformClick()
                                              Catch ex As Exception
                                                  exitWindows = ex
                                              End Try
                                          End Sub)
                Raise(f.PictureBox19, "OnClick", EventArgs.Empty)
                Assert.Equal(" Shutdown ?", asked)
                Assert.IsAssignableFrom(Of TypeLoadException)(exitWindows.GetBaseException())
            End Sub)
        ' The shutdown time is kept for the boot times list.
        Assert.InRange(Date.ParseExact(File.ReadAllLines(restart)(0), "dd-MMMM-yyyy HH:mm:ss", Nothing), Now.AddMinutes(-1), Now)
    End Sub

    <Fact>
    Public Sub TheWakeUpTimerIsSetBeforeSleepAndHandledOnWaking()
        Run(Sub()
                Raise(f.PictureBox21, "OnClick", EventArgs.Empty)
                Dim c As Gadget1.Confirmation = CType(Shown("Confirmation"), Gadget1.Confirmation)
                Assert.Equal("WakeUp Timer ?", c.Button2.Text)
                WhenShown("WakeUp", Sub(frm)
                                        Dim w As Gadget1.WakeUp = CType(frm, Gadget1.WakeUp)
                                        w.Button6.PerformClick()
                                        Assert.True(w.Label16.Visible)
                                    End Sub)
                c.RoundButton3.PerformClick()
            End Sub)
        ' The worker has run into the waitable timer and, done, raised Woken.
        Assert.True(WaitFor(Function() f.WokenAccomplished.Enabled, 5000))
        Run(Sub()
                f.WakeMeUpTimer.Stop()
                f.WokenAccomplished.Stop()
                Assert.Equal(5000, f.WokenAccomplished.Interval)
                Assert.Equal(f.DateTimePicker1.Value.ToString, DefaultOf(Of Gadget1.WakeUp)().Label17.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Sets the action in Settings as the user does; the countdown starts. Each save's restore
    ''' reads the file after 2.5 s, so those still due (this one's last) are let pass.
    ''' </summary>
    Private Sub ArmAutoShutdown()
        Run(Sub() ToggleSettings(Sub() Raise(f.Label44, "OnClick", EventArgs.Empty)))
        Run(Sub()
                Dim settings As Gadget1.Settings = CType(Shown("Settings"), Gadget1.Settings)
                settings.CheckBox1.Checked = True
                settings.CheckBox5.Checked = True
                settings.DateTimePicker1.Value = Now.AddMinutes(10)
                ToggleSettings(Sub() Raise(f.PictureBox13, "OnClick", EventArgs.Empty))
            End Sub)
        Pump(3000)
        Assert.True(WaitFor(Function() f.Timer13.Enabled AndAlso f.Label46.Text <> "--:--:--"))
    End Sub

    Private Sub DisarmAutoShutdown()
        Run(Sub()
                Raise(f.Label57, "OnClick", EventArgs.Empty)
                Assert.False(f.Timer13.Enabled)
                Assert.Equal("--:--:--", f.Label47.Text)
                Assert.Equal("Run", f.Label57.Text)
                File.WriteAllText(Gadget1.Form1.note, "none")
                f.Timer27.Stop()
                If Shown("ShutdownMessage") IsNot Nothing Then Shown("ShutdownMessage").Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub TheAutoShutdownCountsDownWarnsAndShutsDown()
        ArmAutoShutdown()
        Dim refresh As String = Home("W8 Sidebar", "Refresh.txt")
        Try
            ' A restart reads the saved timer and refresh interval back while the sidebar is being
            ' made, when Mono's InvokeRequired is False (its window has no creator thread yet).
            File.WriteAllText(refresh, "Refresh=5")
            Dim creator As FieldInfo = GetType(Control).GetField("creator_thread", BindingFlags.Instance Or BindingFlags.NonPublic)
            Run(Sub()
                    f.Timer13.Stop()
                    f.Timer35.Stop()
                    f.Label47.Text = "--:--:--"
                    creator.SetValue(f, Nothing)
                    f.RestoreTimers()
                    f.ThreadCreateFileAndDirs()
                    Threading.Thread.Sleep(500)
                    creator.SetValue(f, Threading.Thread.CurrentThread)
                End Sub)
            Assert.True(WaitFor(Function() f.Timer13.Enabled AndAlso f.Timer35.Enabled AndAlso f.Label47.Text <> "--:--:--", 5000))
            Run(Sub()
                    Assert.Equal("Computer shutdown in :", f.Label45.Text)
                    Assert.Matches("^\d\d:\d\d$", f.Label47.Text)
                    Assert.Equal(f.Label47.Text & "(shutdown)-repeat", File.ReadAllLines(Gadget1.Form1.note)(0))
                    Assert.InRange(TimeSpan.Parse(f.Label46.Text), TimeSpan.FromMinutes(9), TimeSpan.FromMinutes(10))
                    ' Ten minutes on: the last half minute brings the warning with the countdown.
                    Gadget1.Form1.FutureDate = Now.AddSeconds(31.5)
                End Sub)
            Assert.True(WaitFor(Function() Shown("ShutdownMessage") IsNot Nothing, 5000))
            Assert.True(WaitFor(Function() Shown("ShutdownMessage").Controls(0).Text = f.Label46.Text AndAlso f.Label46.Text.StartsWith("00:00:2"), 3000))
            Dim due As Date = Now.AddSeconds(2.5)
            Run(Sub() Gadget1.Form1.FutureDate = due)
            ' At "00:00:01" the shutdown notes its time for the boot list, then asks Windows.
            Dim restart As String = Home("W8 Sidebar", "Restart.txt")
            Assert.True(WaitFor(Function() File.Exists(restart) AndAlso File.GetLastWriteTime(restart) > due.AddSeconds(-2.5), 4000))
            Assert.InRange(Date.ParseExact(File.ReadAllLines(restart)(0), "dd-MMMM-yyyy HH:mm:ss", Nothing), due.AddSeconds(-3), due)
        Finally
            DisarmAutoShutdown()
            File.WriteAllText(refresh, "Refresh=0")
            Run(Sub() f.Timer35.Stop())
        End Try
    End Sub

    <Fact>
    Public Sub TheWarningCancelsTheActionAndCancelStopsTheCountdown()
        ArmAutoShutdown()
        Try
            Run(Sub() Gadget1.Form1.FutureDate = Now.AddSeconds(31.5))
            Assert.True(WaitFor(Function() Shown("ShutdownMessage") IsNot Nothing, 5000))
            Run(Sub()
                    Assert.False(f.Label57.Enabled)
                    Raise(Shown("ShutdownMessage").Controls(0), "OnClick", EventArgs.Empty)
                    Assert.Null(Shown("ShutdownMessage"))
                    Assert.Equal(Color.SlateGray, f.Label46.ForeColor)
                    Gadget1.Form1.FutureDate = Now.AddSeconds(2.5)
                End Sub)
            ' Disarmed, the countdown passes its end without shutting down, then stops.
            Assert.True(WaitFor(Function() f.Label46.Text = "00:00:00" AndAlso Not f.Timer13.Enabled, 5000))
        Finally
            DisarmAutoShutdown()
        End Try
    End Sub

    <Fact>
    Public Sub PreventSleepNudgesTheMouseUntilAllowedAgain()
        Run(Sub()
                Raise(f.LabelPrevStandBy, "OnClick", EventArgs.Empty)
                Assert.Equal("Allow Sleep", f.LabelPrevStandBy.Text)
                Assert.True(f.TimerKeepAlive.Enabled)
                Dim nudge As Exception = Assert.ThrowsAny(Of Exception)(Sub() Tick(f.TimerKeepAlive))
                Assert.IsType(Of EntryPointNotFoundException)(nudge.GetBaseException())
                Dim lit As Boolean = f.PictureBoxStandBy.Visible
                Tick(f.PreventSleepTimer)
                Assert.NotEqual(lit, f.PictureBoxStandBy.Visible)
                Raise(f.LabelPrevStandBy, "OnClick", EventArgs.Empty)
                Assert.Equal("Prevent Sleep", f.LabelPrevStandBy.Text)
                Assert.False(f.TimerKeepAlive.Enabled)
                Assert.False(f.PreventSleepTimer.Enabled)
                Assert.False(f.PictureBoxStandBy.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheWindowsUpdateIconBlinksUntilClicked()
        Run(Sub()
                ' No update count here, so the check leaves the icon hidden.
                Tick(f.Timer32)
                Assert.False(f.PanelWUpdate.Visible)
                ' With a count the check shows it and starts Timer29; the two timers take turns.
                f.PanelWUpdate.Visible = True
                f.Timer29.Start()
                Tick(f.Timer29)
                Assert.False(f.PanelWUpdate.Visible)
                Assert.True(f.Timer34.Enabled)
                Assert.False(f.Timer29.Enabled)
                Tick(f.Timer34)
                Assert.True(f.PanelWUpdate.Visible)
                Assert.True(f.Timer29.Enabled)
                Raise(f.LabelWinUpdate, "OnClick", EventArgs.Empty)
                Assert.False(f.PanelWUpdate.Visible)
                Assert.False(f.Timer29.Enabled)
                Assert.False(f.Timer34.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub NextTaskShowsItsCountdownInTheClocksPlaceUntilHidden()
        Dim due As Date = Now.AddMinutes(10)
        Run(Sub()
                Dim reminder As Gadget1.Scheduler = DefaultOf(Of Gadget1.Scheduler)()
                Dim row As Integer = reminder.DataGridView1.Rows.Add("", due.ToString(), "Call", "", "", "", "Call-Enabled", "", "")
                Try
                    f.proxitask()
                    Assert.True(f.Label74.Visible)
                    Raise(f.Label74, "OnClick", EventArgs.Empty)
                    Assert.Equal("Next task", f.Label51.Text)
                    Assert.InRange(TimeSpan.Parse(f.Label52.Text), TimeSpan.FromMinutes(9), TimeSpan.FromMinutes(10))
                    Assert.Equal(due.ToString("HH:mm"), f.Label53.Text)
                    Assert.Equal(due.ToString("dd, MMMM, yyyy"), f.Label54.Text)
                    Assert.True(f.Timer26.Enabled)
                    Assert.False(f.Timer12.Enabled)
                    Raise(f.Label74, "OnClick", EventArgs.Empty)
                    Tick(f.Timer26)
                    Assert.Equal("Reminder", f.Label51.Text)
                    Assert.Equal(Now.ToString("dddd"), f.Label53.Text)
                    Assert.False(f.Timer26.Enabled)
                    Assert.True(f.Timer12.Enabled)
                Finally
                    reminder.DataGridView1.Rows.RemoveAt(row)
                    f.Label74.Visible = False
                End Try
            End Sub)
    End Sub
End Class
