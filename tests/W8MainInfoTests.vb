Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports W8_Sidebar

''' <summary>
''' The main window (W8_Main_Info) as the sidebar opens it, the side performance panel, the Sys
''' Info tab and the Network tab.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8MainInfoTests
    Private ReadOnly app As W8SidebarFixture
    Private Shared ReadOnly LeftClick As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    ''' <summary>Opens the main window through a sidebar entry; returns the window the program shows.</summary>
    Private Function Open(ByVal entry As Action) As W8_Main_Info
        Dim info As W8_Main_Info = Nothing
        Run(Sub()
                entry()
                info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
            End Sub)
        Pump(500)
        Return info
    End Function

    Private Function PerfPanel() As PanelSideInfoPerform
        Dim p As PanelSideInfoPerform = Nothing
        ' The panel choice the sidebar applies from its settings; it adds the panel once.
        Run(Sub()
                app.Main.ShowPerformancePanel = True
                p = app.Main.perfInfo_Pan
            End Sub)
        Return p
    End Function

    <Fact>
    Public Sub EachSidebarEntryOpensTheMainWindowOnItsTab()
        Dim m As Form1 = app.Main
        Dim p As PanelSideInfoPerform = PerfPanel()
        Dim failures As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(e.Exception)
        Dim entries As New List(Of KeyValuePair(Of String, Action)) From {
            New KeyValuePair(Of String, Action)("TabPageCleaner", Sub() m.CleanerToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageSearcher", Sub() m.SearcherToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageNetwork", Sub() m.NetworkToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageSysInfos", Sub() m.SystemInfoToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageReminder", Sub() m.ReminderToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageSettings", Sub() m.SettingsToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageAbout", Sub() m.AboutToolStripMenuItem.PerformClick()),
            New KeyValuePair(Of String, Action)("TabPageSysInfos", Sub() Raise(p.LabelSysInf, "OnMouseClick", LeftClick))}
        Run(Sub() AddHandler Application.ThreadException, onError)
        Try
            For Each entry In entries
                Dim info As W8_Main_Info = Open(entry.Value)
                Run(Sub()
                        Assert.True(info.Visible)
                        Assert.Equal(entry.Key, info.TabMainInfo.SelectedTab.Name)
                        Assert.NotEmpty(info.TabMainInfo.SelectedTab.Controls)
                    End Sub)
            Next
            ' The Performance tab is left before any paint (its grids have a known pumping problem).
            Run(Sub()
                    Dim info As W8_Main_Info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                    For Each perfEntry As Action In {Sub() m.PerformanceToolStripMenuItem.PerformClick(), Sub() Raise(p.LabelComPerformance, "OnMouseClick", LeftClick)}
                        perfEntry()
                        Assert.Equal("TabPagePerformance", info.TabMainInfo.SelectedTab.Name)
                        Assert.NotEmpty(info.TabPagePerformance.Controls.OfType(Of PanelMainPerformance)())
                    Next
                    m.AboutToolStripMenuItem.PerformClick()
                End Sub)
            Pump(1000)
        Finally
            Run(Sub() RemoveHandler Application.ThreadException, onError)
        End Try
        Assert.Empty(failures)
    End Sub

    <Fact>
    Public Sub TheSidePerformancePanelCountsUptimeAndPreventsSleep()
        Dim p As PanelSideInfoPerform = PerfPanel()
        Dim first As String = Nothing
        ' The boot time is read 2.5 s after the panel is made; the uptime then moves every second.
        Run(Sub() first = p.LabelTimeBootUp.Text)
        Assert.True(WaitFor(Function() p.LabelTimeBootUp.Text <> first, 6000))
        Assert.True(WaitFor(Function() p.LabelTimeBootUp.Text <> "00:00:00", 3000))
        Run(Sub() Assert.Matches("^\d+:\d\d:\d\d$", p.LabelTimeBootUp.Text))

        Run(Sub() Raise(p.LabelPrevStandBy, "OnMouseClick", LeftClick))
        ' The stand-by icon blinks while sleep is prevented.
        Assert.True(WaitFor(Function() p.PictureBoxStandBy.Visible, 2000))
        Run(Sub()
                Assert.Equal("Allow Sleep", p.LabelPrevStandBy.Text)
                Assert.True(p.TimerKeepAlive.Enabled)
                ' Each keep-alive tick moves the mouse through user32, which Mono lacks.
                Dim tick = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Raise(p.TimerKeepAlive, "OnTick", EventArgs.Empty))
                Assert.IsType(Of EntryPointNotFoundException)(tick.InnerException)
                Raise(p.LabelPrevStandBy, "OnMouseClick", LeftClick)
                Assert.Equal("Prevent Sleep", p.LabelPrevStandBy.Text)
                Assert.False(p.TimerKeepAlive.Enabled OrElse p.PreventSleepTimer.Enabled OrElse p.PictureBoxStandBy.Visible)
            End Sub)
    End Sub

    ''' <summary>Reaches the uptime display's protected members.</summary>
    Private Class UptimeProbe
        Inherits PanelSideInfoPerform
        Public Function Since(ByVal boot As Date) As String
            mMachineBootTime = boot
            Return GetReadableBootTimeSpan
        End Function
    End Class

    <Fact>
    Public Sub TheUptimeFoldsWholeDaysIntoHours()
        Dim shown As String = Nothing
        Run(Sub()
                Using probe As New UptimeProbe()
                    ' With its handle, as the sidebar makes it, the panel's start 2.5 s on finds it
                    ' gone; without one it would start the uptime timer of the disposed panel.
                    probe.CreateControl()
                    Dim n As Date = Date.Now
                    shown = probe.Since(New Date(n.Year, n.Month, n.Day, n.Hour, n.Minute, n.Second) - New TimeSpan(2, 3, 15, 42))
                End Using
            End Sub)
        Assert.Matches("^51:15:4[23]$", shown)
    End Sub

    <Fact>
    Public Sub ASysInfoCategoryRunsItsWmiQueryAndShowsWhatItCatches()
        Dim info As W8_Main_Info = Open(Sub() app.Main.SystemInfoToolStripMenuItem.PerformClick())
        Dim shown As New Concurrent.ConcurrentQueue(Of String())
        ' Shown from the query's own thread, while its searcher still stands.
        Dim onShown As EventHandler = Sub()
                                          Dim searcher As Object = GetType(TryGetWMIdata).GetField("wmisearcher").GetValue(Nothing)
                                          shown.Enqueue({info.errLbl.Text, If(searcher Is Nothing, "", CStr(searcher.Query.QueryString))})
                                      End Sub
        Run(Sub()
                AddHandler info.errLbl.TextChanged, onShown
                info.cmbxHardware.SelectedItem = "Processor"
            End Sub)
        Try
            Assert.True(WaitFor(Function() shown.Any(Function(s) s(0) <> ""), 5000))
            Assert.True(WaitFor(Function() info.LabelWait.Text = "OK" AndAlso info.btnStorage.Enabled, 5000))
        Finally
            Run(Sub() RemoveHandler info.errLbl.TextChanged, onShown)
        End Try
        ' Under Mono WMI's Get throws NotImplementedException; its message is what the tab shows.
        Assert.Contains(shown, Function(s) s(0) = New NotImplementedException().Message AndAlso s(1) = "select * from Win32_Processor")
        Run(Sub()
                Assert.Equal("Processor", info.btnHardware.Text)
                Assert.Empty(info.lstDisplayHardware.Items)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheWindowsClosingStepAndTheSysInfoTabEndTheWmiProviderHost()
        Dim info As W8_Main_Info = Open(Sub() app.Main.SystemInfoToolStripMenuItem.PerformClick())
        Dim provider As Process = StartWmiProviderHost()
        ' As the window's closing makes it.
        Dim closing As New W8_Main_Info.TCloseWMIProvider
        Assert.True(provider.WaitForExit(5000))
        provider = StartWmiProviderHost()
        Run(Sub() info.TryKillMySysInfosWMIProvider())
        Assert.True(provider.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub TheNullValueBoxDropsRowsWithNoInformation()
        Dim info As W8_Main_Info = Open(Sub() app.Main.SystemInfoToolStripMenuItem.PerformClick())
        Run(Sub() info.chkHardware.Checked = False)
        Assert.True(WaitFor(Function() info.LabelWait.Text = "OK" AndAlso info.btnStorage.Enabled, 5000))
        Run(Sub()
                info.lstDisplayHardware.Items.Add("Name").SubItems.Add("CPU0")
                info.lstDisplayHardware.Items.Add("Caption").SubItems.Add("No Information available")
                info.chkHardware.Checked = True
                Assert.Equal({"Name"}, info.lstDisplayHardware.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub TheNetworkTabListsAdaptersAndTrafficAndSetsATrafficLimit()
        Dim m As Form1 = app.Main
        Dim info As W8_Main_Info = Open(Sub() m.NetworkToolStripMenuItem.PerformClick())
        Dim note As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Visible Panels.txt")
        Run(Sub()
                Dim props = info.NetworkAdaptersPropsList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToList()
                For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                    Assert.Contains("Network Interface: " & nic.Name, props)
                Next
                Dim traffic = info.NetworkAdaptersTrafficListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text.Trim()).ToList()
                Dim at As Integer = traffic.IndexOf(m.selected__NtwAdapter & ":")
                Assert.True(at >= 0)
                Assert.StartsWith("Received:", traffic(at + 1))
                Assert.EndsWith("B", info.LabelAllTrafficValue.Text)

                ' A limit of 100000 GB is above any month's traffic: it is kept and written.
                info.TbxTrafficValue.Text = "100000"
                Raise(info.LblSetLimitTrafffic, "OnClick", EventArgs.Empty)
                Assert.True(m.IsNetTrafficLimited)
                Assert.Equal(100000L * 1073741824L, m.LongLimited)
                Assert.Contains("TrafficLimit," & m.selected__NtwAdapter & "," & (100000L * 1073741824L).ToString(), File.ReadAllLines(note))
                ' The same label now deletes it.
                Assert.Equal("Delete Limit", info.LblSetLimitTrafffic.Text)
                Raise(info.LblSetLimitTrafffic, "OnClick", EventArgs.Empty)
                Assert.False(m.IsNetTrafficLimited)
                Assert.Contains("TrafficLimit," & m.selected__NtwAdapter & ",", File.ReadAllLines(note))
                Assert.Equal("Set Limit", info.LblSetLimitTrafffic.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ATrafficLimitBelowThisMonthsTrafficIsRefused()
        Dim m As Form1 = app.Main
        Dim info As W8_Main_Info = Open(Sub() m.NetworkToolStripMenuItem.PerformClick())
        Run(Sub()
                info.TbxTrafficValue.Text = "0"
                Raise(info.LblSetLimitTrafffic, "OnClick", EventArgs.Empty)
                Assert.False(m.IsNetTrafficLimited)
                Assert.True(String.IsNullOrEmpty(m.TrafficLimit))
                Assert.Equal("Set Limit", info.LblSetLimitTrafffic.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePublicIPComesThroughTheSystemProxyAndAFailedReadShowsNoAccess()
        ' Nothing listens on a port just freed: the download fails.
        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim closedPort As Integer = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()
        ' A proxy on this machine answers every request as the IP page does.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim requests As New Concurrent.ConcurrentQueue(Of String)
        Threading.Tasks.Task.Run(
            Sub()
                Try
                    Do
                        Using client As TcpClient = proxy.AcceptTcpClient()
                            Dim stream As NetworkStream = client.GetStream()
                            Dim buffer(8191) As Byte
                            requests.Enqueue(Text.Encoding.ASCII.GetString(buffer, 0, stream.Read(buffer, 0, buffer.Length)))
                            Dim body As String = "<html><head><title>Current IP Check</title></head><body>Current IP Address: 203.0.113.7</body></html>"
                            Dim reply As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & body)
                            stream.Write(reply, 0, reply.Length)
                        End Using
                    Loop
                Catch ex As SocketException
                End Try
            End Sub)
        ' Each main window reads the address once, when its Network tab is first shown.
        Dim lookUp = Function(proxyPort As Integer) As String
                         Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & proxyPort & "/")
                         Dim info As W8_Main_Info = Nothing
                         Run(Sub()
                                 info = New W8_Main_Info()
                                 info.mStartGIP()
                             End Sub)
                         WaitFor(Function() info.LabelPublicIPvalue.Text <> "0", 10000)
                         Dim shown As String = Nothing
                         Run(Sub()
                                 shown = info.LabelPublicIPvalue.Text
                                 info.Dispose()
                             End Sub)
                         Return shown
                     End Function
        Try
            Assert.Equal("No Internet Access", lookUp(closedPort))
            Assert.Equal("203.0.113.7", lookUp(CType(proxy.LocalEndpoint, IPEndPoint).Port).Trim())
            Assert.Contains(requests, Function(r) r.StartsWith("GET http://"))
        Finally
            Environment.SetEnvironmentVariable("http_proxy", Nothing)
            proxy.Stop()
        End Try
    End Sub
End Class
