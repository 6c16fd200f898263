Namespace W8_Sidebar
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TimerAllVolumes = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LabelClosePanWU = New System.Windows.Forms.Label()
        Me.LabelOpenWUp = New System.Windows.Forms.Label()
        Me.PictureBoxRefresh = New System.Windows.Forms.PictureBox()
        Me.PictureBoxTools = New System.Windows.Forms.PictureBox()
        Me.PictureBoxSearcher = New System.Windows.Forms.PictureBox()
        Me.LabelAllClose = New System.Windows.Forms.Label()
        Me.PCFreq = New System.Diagnostics.PerformanceCounter()
        Me.TimerOneSecond = New System.Windows.Forms.Timer(Me.components)
        Me.BootTimeCounter = New System.Diagnostics.PerformanceCounter()
        Me.BinCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BinStartChekerTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCheckNewVersion = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRefreshMe = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHourlyUpdateCheck = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStripJunk = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenW8CleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnalyzeJunkFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunW8FileCleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RunW8RegistryCleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.DisableAutomaticJunkDetectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TimerCheckForWindowsUpdates = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowLblWU = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHideLblWU = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDelayAutoShutDown = New System.Windows.Forms.Timer(Me.components)
        Me.SidebarNotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStripSideBar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.W8ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearcherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NetworkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistryEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GoToHomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MinimizeW8SidebarToTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitW8SidebarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaitTSKTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStripRBin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EmptyRecycleBinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelWUpdate = New System.Windows.Forms.Panel()
        Me.PanelWU = New System.Windows.Forms.Panel()
        Me.LabelWinUpdate = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PortPanelCPU = New System.Windows.Forms.Panel()
        Me.PortPanelDrives = New System.Windows.Forms.Panel()
        Me.PanelAllDrives = New System.Windows.Forms.Panel()
        Me.PictureBoxTransThru1 = New System.Windows.Forms.PictureBox()
        Me.PortPanelNet = New System.Windows.Forms.Panel()
        Me.PictureBoxTransThruDrives = New System.Windows.Forms.PictureBox()
        Me.PortPanelSettings = New System.Windows.Forms.Panel()
        Me.PanelSettings = New System.Windows.Forms.Panel()
        Me.PictureBoxExcesJunk = New System.Windows.Forms.PictureBox()
        Me.PictureBoxRBin = New System.Windows.Forms.PictureBox()
        Me.PictureBoxCleaner = New System.Windows.Forms.PictureBox()
        Me.PictureBoxTransThruNet = New System.Windows.Forms.PictureBox()
        Me.PortPanelAutoShutDown = New System.Windows.Forms.Panel()
        Me.PictureBoxTransThruSett = New System.Windows.Forms.PictureBox()
        Me.PortPanelReminder = New System.Windows.Forms.Panel()
        Me.PictureBoxTransThruAutoShDown = New System.Windows.Forms.PictureBox()
        Me.PortPanelPerformance = New System.Windows.Forms.Panel()
        Me.PictureBoxTransThruReminder = New System.Windows.Forms.PictureBox()
        Me.LabelPlatformName = New System.Windows.Forms.Label()
        Me.LabelOnTop = New System.Windows.Forms.Label()
        Me.PortPanelTemperatures = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TimerFirstWStart = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSecondSWait = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUpdateFound = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBoxRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSearcher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCFreq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BootTimeCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripJunk.SuspendLayout()
        Me.ContextMenuStripSideBar.SuspendLayout()
        Me.ContextMenuStripRBin.SuspendLayout()
        Me.PanelWUpdate.SuspendLayout()
        Me.PanelWU.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelDrives.SuspendLayout()
        CType(Me.PictureBoxTransThru1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelNet.SuspendLayout()
        CType(Me.PictureBoxTransThruDrives, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelSettings.SuspendLayout()
        Me.PanelSettings.SuspendLayout()
        CType(Me.PictureBoxExcesJunk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxRBin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxCleaner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxTransThruNet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelAutoShutDown.SuspendLayout()
        CType(Me.PictureBoxTransThruSett, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelReminder.SuspendLayout()
        CType(Me.PictureBoxTransThruAutoShDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelPerformance.SuspendLayout()
        CType(Me.PictureBoxTransThruReminder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PortPanelTemperatures.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerAllVolumes
        '
        Me.TimerAllVolumes.Interval = 500
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'LabelClosePanWU
        '
        Me.LabelClosePanWU.AutoSize = True
        Me.LabelClosePanWU.Font = New System.Drawing.Font("Lucida Handwriting", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClosePanWU.ForeColor = System.Drawing.Color.Red
        Me.LabelClosePanWU.Location = New System.Drawing.Point(132, 0)
        Me.LabelClosePanWU.Name = "LabelClosePanWU"
        Me.LabelClosePanWU.Size = New System.Drawing.Size(17, 17)
        Me.LabelClosePanWU.TabIndex = 2
        Me.LabelClosePanWU.Text = "X"
        Me.ToolTip1.SetToolTip(Me.LabelClosePanWU, "Close Windows Updates Panel")
        '
        'LabelOpenWUp
        '
        Me.LabelOpenWUp.AutoSize = True
        Me.LabelOpenWUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelOpenWUp.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelOpenWUp.Location = New System.Drawing.Point(11, 14)
        Me.LabelOpenWUp.Name = "LabelOpenWUp"
        Me.LabelOpenWUp.Size = New System.Drawing.Size(129, 13)
        Me.LabelOpenWUp.TabIndex = 1
        Me.LabelOpenWUp.Text = "Open Windows Update"
        Me.ToolTip1.SetToolTip(Me.LabelOpenWUp, "Open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Control Panel -> Windows Update")
        '
        'PictureBoxRefresh
        '
        Me.PictureBoxRefresh.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxRefresh.Image = My.Resources.Resources.refreshb
        Me.PictureBoxRefresh.Location = New System.Drawing.Point(124, 2)
        Me.PictureBoxRefresh.Name = "PictureBoxRefresh"
        Me.PictureBoxRefresh.Size = New System.Drawing.Size(23, 23)
        Me.PictureBoxRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxRefresh.TabIndex = 4
        Me.PictureBoxRefresh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxRefresh, "LeftClick to Refresh W8 Sidebar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "RightClick to Restart W8 Sidebar")
        '
        'PictureBoxTools
        '
        Me.PictureBoxTools.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxTools.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxTools.Image = My.Resources.Resources.Tools
        Me.PictureBoxTools.Location = New System.Drawing.Point(34, 2)
        Me.PictureBoxTools.Name = "PictureBoxTools"
        Me.PictureBoxTools.Size = New System.Drawing.Size(23, 23)
        Me.PictureBoxTools.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxTools.TabIndex = 1
        Me.PictureBoxTools.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxTools, "W8 Sidebar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Settings")
        '
        'PictureBoxSearcher
        '
        Me.PictureBoxSearcher.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSearcher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSearcher.Image = My.Resources.Resources.zoom
        Me.PictureBoxSearcher.Location = New System.Drawing.Point(4, 2)
        Me.PictureBoxSearcher.Name = "PictureBoxSearcher"
        Me.PictureBoxSearcher.Size = New System.Drawing.Size(23, 23)
        Me.PictureBoxSearcher.TabIndex = 0
        Me.PictureBoxSearcher.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxSearcher, "Searcher")
        '
        'LabelAllClose
        '
        Me.LabelAllClose.AutoSize = True
        Me.LabelAllClose.BackColor = System.Drawing.Color.Transparent
        Me.LabelAllClose.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAllClose.ForeColor = System.Drawing.Color.Red
        Me.LabelAllClose.Location = New System.Drawing.Point(1, 1)
        Me.LabelAllClose.Name = "LabelAllClose"
        Me.LabelAllClose.Size = New System.Drawing.Size(22, 21)
        Me.LabelAllClose.TabIndex = 26
        Me.LabelAllClose.Text = "X"
        Me.ToolTip1.SetToolTip(Me.LabelAllClose, "Close")
        '
        'PCFreq
        '
        Me.PCFreq.CategoryName = "Processor Information"
        Me.PCFreq.CounterName = "Processor Frequency"
        Me.PCFreq.InstanceName = "0,0"
        '
        'TimerOneSecond
        '
        Me.TimerOneSecond.Interval = 1000
        '
        'BootTimeCounter
        '
        Me.BootTimeCounter.CategoryName = "System"
        Me.BootTimeCounter.CounterName = "System Up Time"
        '
        'BinCheckTimer
        '
        Me.BinCheckTimer.Interval = 500
        '
        'BinStartChekerTimer
        '
        Me.BinStartChekerTimer.Interval = 500
        '
        'TimerCheckNewVersion
        '
        Me.TimerCheckNewVersion.Interval = 15000
        '
        'TimerHourlyUpdateCheck
        '
        Me.TimerHourlyUpdateCheck.Interval = 3600000
        '
        'ContextMenuStripJunk
        '
        Me.ContextMenuStripJunk.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenW8CleanerToolStripMenuItem, Me.ToolStripSeparator8, Me.AnalyzeJunkFilesToolStripMenuItem, Me.ToolStripSeparator7, Me.RunW8FileCleanerToolStripMenuItem, Me.ToolStripSeparator6, Me.RunW8RegistryCleanerToolStripMenuItem, Me.ToolStripSeparator9, Me.DisableAutomaticJunkDetectionToolStripMenuItem, Me.ToolStripSeparator10})
        Me.ContextMenuStripJunk.Name = "ContextMenuStripJunk"
        Me.ContextMenuStripJunk.Size = New System.Drawing.Size(253, 144)
        '
        'OpenW8CleanerToolStripMenuItem
        '
        Me.OpenW8CleanerToolStripMenuItem.Name = "OpenW8CleanerToolStripMenuItem"
        Me.OpenW8CleanerToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.OpenW8CleanerToolStripMenuItem.Text = "Open W8 Cleaner"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(249, 6)
        '
        'AnalyzeJunkFilesToolStripMenuItem
        '
        Me.AnalyzeJunkFilesToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.AnalyzeJunkFilesToolStripMenuItem.Image = My.Resources.Resources.zoom
        Me.AnalyzeJunkFilesToolStripMenuItem.Name = "AnalyzeJunkFilesToolStripMenuItem"
        Me.AnalyzeJunkFilesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.AnalyzeJunkFilesToolStripMenuItem.Text = "Analyze Junk Files"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(249, 6)
        '
        'RunW8FileCleanerToolStripMenuItem
        '
        Me.RunW8FileCleanerToolStripMenuItem.BackColor = System.Drawing.Color.MistyRose
        Me.RunW8FileCleanerToolStripMenuItem.Image = My.Resources.Resources.clear
        Me.RunW8FileCleanerToolStripMenuItem.Name = "RunW8FileCleanerToolStripMenuItem"
        Me.RunW8FileCleanerToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.RunW8FileCleanerToolStripMenuItem.Text = "Run W8 File Cleaner"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(249, 6)
        '
        'RunW8RegistryCleanerToolStripMenuItem
        '
        Me.RunW8RegistryCleanerToolStripMenuItem.BackColor = System.Drawing.Color.LightCyan
        Me.RunW8RegistryCleanerToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.RunW8RegistryCleanerToolStripMenuItem.Name = "RunW8RegistryCleanerToolStripMenuItem"
        Me.RunW8RegistryCleanerToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.RunW8RegistryCleanerToolStripMenuItem.Text = "Run W8 Registry Cleaner"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(249, 6)
        '
        'DisableAutomaticJunkDetectionToolStripMenuItem
        '
        Me.DisableAutomaticJunkDetectionToolStripMenuItem.Image = My.Resources.Resources.StopWatch
        Me.DisableAutomaticJunkDetectionToolStripMenuItem.Name = "DisableAutomaticJunkDetectionToolStripMenuItem"
        Me.DisableAutomaticJunkDetectionToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.DisableAutomaticJunkDetectionToolStripMenuItem.Text = "Disable Automatic Junk Detection"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(249, 6)
        '
        'TimerCheckForWindowsUpdates
        '
        Me.TimerCheckForWindowsUpdates.Interval = 10000
        '
        'TimerShowLblWU
        '
        Me.TimerShowLblWU.Interval = 3000
        '
        'TimerHideLblWU
        '
        Me.TimerHideLblWU.Interval = 500
        '
        'TimerDelayAutoShutDown
        '
        Me.TimerDelayAutoShutDown.Interval = 1000
        '
        'SidebarNotifyIcon
        '
        Me.SidebarNotifyIcon.ContextMenuStrip = Me.ContextMenuStripSideBar
        Me.SidebarNotifyIcon.Icon = CType(resources.GetObject("SidebarNotifyIcon.Icon"), System.Drawing.Icon)
        Me.SidebarNotifyIcon.Text = "W8 Sidebar"
        '
        'ContextMenuStripSideBar
        '
        Me.ContextMenuStripSideBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.W8ToolsToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator2, Me.RegistryEditorToolStripMenuItem, Me.ToolStripSeparator3, Me.GoToHomepageToolStripMenuItem, Me.AboutToolStripMenuItem, Me.ToolStripSeparator4, Me.MinimizeW8SidebarToTrayToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitW8SidebarToolStripMenuItem})
        Me.ContextMenuStripSideBar.Name = "ContextMenuStripSideBar"
        Me.ContextMenuStripSideBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenuStripSideBar.Size = New System.Drawing.Size(226, 188)
        '
        'W8ToolsToolStripMenuItem
        '
        Me.W8ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CleanerToolStripMenuItem, Me.SearcherToolStripMenuItem, Me.NetworkToolStripMenuItem, Me.PerformanceToolStripMenuItem, Me.SystemInfoToolStripMenuItem, Me.ReminderToolStripMenuItem})
        Me.W8ToolsToolStripMenuItem.Image = My.Resources.Resources.Tools
        Me.W8ToolsToolStripMenuItem.Name = "W8ToolsToolStripMenuItem"
        Me.W8ToolsToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.W8ToolsToolStripMenuItem.Text = "W8 Tools"
        '
        'CleanerToolStripMenuItem
        '
        Me.CleanerToolStripMenuItem.Image = My.Resources.Resources.clear
        Me.CleanerToolStripMenuItem.Name = "CleanerToolStripMenuItem"
        Me.CleanerToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.CleanerToolStripMenuItem.Text = "Cleaner"
        '
        'SearcherToolStripMenuItem
        '
        Me.SearcherToolStripMenuItem.Image = My.Resources.Resources.zoom
        Me.SearcherToolStripMenuItem.Name = "SearcherToolStripMenuItem"
        Me.SearcherToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SearcherToolStripMenuItem.Text = "Searcher"
        '
        'NetworkToolStripMenuItem
        '
        Me.NetworkToolStripMenuItem.Image = My.Resources.Resources.net
        Me.NetworkToolStripMenuItem.Name = "NetworkToolStripMenuItem"
        Me.NetworkToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.NetworkToolStripMenuItem.Text = "Network"
        '
        'PerformanceToolStripMenuItem
        '
        Me.PerformanceToolStripMenuItem.Image = My.Resources.Resources.Actions
        Me.PerformanceToolStripMenuItem.Name = "PerformanceToolStripMenuItem"
        Me.PerformanceToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.PerformanceToolStripMenuItem.Text = "Performance"
        '
        'SystemInfoToolStripMenuItem
        '
        Me.SystemInfoToolStripMenuItem.Image = My.Resources.Resources.SxInfos
        Me.SystemInfoToolStripMenuItem.Name = "SystemInfoToolStripMenuItem"
        Me.SystemInfoToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SystemInfoToolStripMenuItem.Text = "System Info"
        '
        'ReminderToolStripMenuItem
        '
        Me.ReminderToolStripMenuItem.Image = My.Resources.Resources.chronometer
        Me.ReminderToolStripMenuItem.Name = "ReminderToolStripMenuItem"
        Me.ReminderToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ReminderToolStripMenuItem.Text = "Reminder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(222, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.setm
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(222, 6)
        '
        'RegistryEditorToolStripMenuItem
        '
        Me.RegistryEditorToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.RegistryEditorToolStripMenuItem.Name = "RegistryEditorToolStripMenuItem"
        Me.RegistryEditorToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.RegistryEditorToolStripMenuItem.Text = "Registry Editor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(222, 6)
        '
        'GoToHomepageToolStripMenuItem
        '
        Me.GoToHomepageToolStripMenuItem.Name = "GoToHomepageToolStripMenuItem"
        Me.GoToHomepageToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.GoToHomepageToolStripMenuItem.Text = "Go to Homepage"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(222, 6)
        '
        'MinimizeW8SidebarToTrayToolStripMenuItem
        '
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Name = "MinimizeW8SidebarToTrayToolStripMenuItem"
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Minimize W8 Sidebar to Tray"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(222, 6)
        '
        'ExitW8SidebarToolStripMenuItem
        '
        Me.ExitW8SidebarToolStripMenuItem.Name = "ExitW8SidebarToolStripMenuItem"
        Me.ExitW8SidebarToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExitW8SidebarToolStripMenuItem.Text = "Exit W8 Sidebar"
        '
        'WaitTSKTimer
        '
        Me.WaitTSKTimer.Interval = 5000
        '
        'ContextMenuStripRBin
        '
        Me.ContextMenuStripRBin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmptyRecycleBinToolStripMenuItem})
        Me.ContextMenuStripRBin.Name = "ContextMenuStripRBin"
        Me.ContextMenuStripRBin.Size = New System.Drawing.Size(172, 26)
        '
        'EmptyRecycleBinToolStripMenuItem
        '
        Me.EmptyRecycleBinToolStripMenuItem.Name = "EmptyRecycleBinToolStripMenuItem"
        Me.EmptyRecycleBinToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.EmptyRecycleBinToolStripMenuItem.Text = "Empty Recycle Bin"
        '
        'PanelWUpdate
        '
        Me.PanelWUpdate.Controls.Add(Me.PanelWU)
        Me.PanelWUpdate.Controls.Add(Me.PictureBox1)
        Me.PanelWUpdate.Location = New System.Drawing.Point(4, 1029)
        Me.PanelWUpdate.Name = "PanelWUpdate"
        Me.PanelWUpdate.Size = New System.Drawing.Size(150, 35)
        Me.PanelWUpdate.TabIndex = 33
        '
        'PanelWU
        '
        Me.PanelWU.Controls.Add(Me.LabelClosePanWU)
        Me.PanelWU.Controls.Add(Me.LabelOpenWUp)
        Me.PanelWU.Controls.Add(Me.LabelWinUpdate)
        Me.PanelWU.Location = New System.Drawing.Point(4, 4)
        Me.PanelWU.Name = "PanelWU"
        Me.PanelWU.Size = New System.Drawing.Size(150, 28)
        Me.PanelWU.TabIndex = 13
        '
        'LabelWinUpdate
        '
        Me.LabelWinUpdate.AutoSize = True
        Me.LabelWinUpdate.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWinUpdate.Location = New System.Drawing.Point(1, 1)
        Me.LabelWinUpdate.MaximumSize = New System.Drawing.Size(148, 12)
        Me.LabelWinUpdate.MinimumSize = New System.Drawing.Size(148, 12)
        Me.LabelWinUpdate.Name = "LabelWinUpdate"
        Me.LabelWinUpdate.Size = New System.Drawing.Size(148, 12)
        Me.LabelWinUpdate.TabIndex = 0
        Me.LabelWinUpdate.Text = "Label1"
        Me.LabelWinUpdate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(158, 1)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'PortPanelCPU
        '
        Me.PortPanelCPU.BackColor = System.Drawing.Color.Transparent
        Me.PortPanelCPU.Location = New System.Drawing.Point(4, 20)
        Me.PortPanelCPU.Name = "PortPanelCPU"
        Me.PortPanelCPU.Size = New System.Drawing.Size(150, 105)
        Me.PortPanelCPU.TabIndex = 25
        '
        'PortPanelDrives
        '
        Me.PortPanelDrives.Controls.Add(Me.PanelAllDrives)
        Me.PortPanelDrives.Controls.Add(Me.PictureBoxTransThru1)
        Me.PortPanelDrives.Location = New System.Drawing.Point(4, 187)
        Me.PortPanelDrives.Name = "PortPanelDrives"
        Me.PortPanelDrives.Size = New System.Drawing.Size(150, 32)
        Me.PortPanelDrives.TabIndex = 27
        '
        'PanelAllDrives
        '
        Me.PanelAllDrives.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelAllDrives.Location = New System.Drawing.Point(0, 3)
        Me.PanelAllDrives.Name = "PanelAllDrives"
        Me.PanelAllDrives.Size = New System.Drawing.Size(150, 25)
        Me.PanelAllDrives.TabIndex = 6
        '
        'PictureBoxTransThru1
        '
        Me.PictureBoxTransThru1.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThru1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThru1.Name = "PictureBoxTransThru1"
        Me.PictureBoxTransThru1.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThru1.TabIndex = 5
        Me.PictureBoxTransThru1.TabStop = False
        '
        'PortPanelNet
        '
        Me.PortPanelNet.Controls.Add(Me.PictureBoxTransThruDrives)
        Me.PortPanelNet.Location = New System.Drawing.Point(4, 550)
        Me.PortPanelNet.Name = "PortPanelNet"
        Me.PortPanelNet.Size = New System.Drawing.Size(150, 68)
        Me.PortPanelNet.TabIndex = 28
        '
        'PictureBoxTransThruDrives
        '
        Me.PictureBoxTransThruDrives.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThruDrives.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThruDrives.Name = "PictureBoxTransThruDrives"
        Me.PictureBoxTransThruDrives.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThruDrives.TabIndex = 7
        Me.PictureBoxTransThruDrives.TabStop = False
        '
        'PortPanelSettings
        '
        Me.PortPanelSettings.Controls.Add(Me.PanelSettings)
        Me.PortPanelSettings.Controls.Add(Me.PictureBoxTransThruNet)
        Me.PortPanelSettings.Location = New System.Drawing.Point(4, 624)
        Me.PortPanelSettings.Name = "PortPanelSettings"
        Me.PortPanelSettings.Size = New System.Drawing.Size(150, 33)
        Me.PortPanelSettings.TabIndex = 29
        '
        'PanelSettings
        '
        Me.PanelSettings.Controls.Add(Me.PictureBoxExcesJunk)
        Me.PanelSettings.Controls.Add(Me.PictureBoxRefresh)
        Me.PanelSettings.Controls.Add(Me.PictureBoxRBin)
        Me.PanelSettings.Controls.Add(Me.PictureBoxCleaner)
        Me.PanelSettings.Controls.Add(Me.PictureBoxTools)
        Me.PanelSettings.Controls.Add(Me.PictureBoxSearcher)
        Me.PanelSettings.Location = New System.Drawing.Point(0, 3)
        Me.PanelSettings.Name = "PanelSettings"
        Me.PanelSettings.Size = New System.Drawing.Size(150, 28)
        Me.PanelSettings.TabIndex = 10
        '
        'PictureBoxExcesJunk
        '
        Me.PictureBoxExcesJunk.Location = New System.Drawing.Point(67, 2)
        Me.PictureBoxExcesJunk.MaximumSize = New System.Drawing.Size(8, 8)
        Me.PictureBoxExcesJunk.MinimumSize = New System.Drawing.Size(8, 8)
        Me.PictureBoxExcesJunk.Name = "PictureBoxExcesJunk"
        Me.PictureBoxExcesJunk.Size = New System.Drawing.Size(8, 8)
        Me.PictureBoxExcesJunk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxExcesJunk.TabIndex = 5
        Me.PictureBoxExcesJunk.TabStop = False
        '
        'PictureBoxRBin
        '
        Me.PictureBoxRBin.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxRBin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxRBin.Location = New System.Drawing.Point(94, 2)
        Me.PictureBoxRBin.Name = "PictureBoxRBin"
        Me.PictureBoxRBin.Size = New System.Drawing.Size(23, 23)
        Me.PictureBoxRBin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxRBin.TabIndex = 3
        Me.PictureBoxRBin.TabStop = False
        '
        'PictureBoxCleaner
        '
        Me.PictureBoxCleaner.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxCleaner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxCleaner.Location = New System.Drawing.Point(64, 2)
        Me.PictureBoxCleaner.Name = "PictureBoxCleaner"
        Me.PictureBoxCleaner.Size = New System.Drawing.Size(23, 23)
        Me.PictureBoxCleaner.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxCleaner.TabIndex = 2
        Me.PictureBoxCleaner.TabStop = False
        '
        'PictureBoxTransThruNet
        '
        Me.PictureBoxTransThruNet.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThruNet.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThruNet.Name = "PictureBoxTransThruNet"
        Me.PictureBoxTransThruNet.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThruNet.TabIndex = 9
        Me.PictureBoxTransThruNet.TabStop = False
        '
        'PortPanelAutoShutDown
        '
        Me.PortPanelAutoShutDown.Controls.Add(Me.PictureBoxTransThruSett)
        Me.PortPanelAutoShutDown.Location = New System.Drawing.Point(4, 662)
        Me.PortPanelAutoShutDown.Name = "PortPanelAutoShutDown"
        Me.PortPanelAutoShutDown.Size = New System.Drawing.Size(150, 95)
        Me.PortPanelAutoShutDown.TabIndex = 30
        '
        'PictureBoxTransThruSett
        '
        Me.PictureBoxTransThruSett.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThruSett.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThruSett.Name = "PictureBoxTransThruSett"
        Me.PictureBoxTransThruSett.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThruSett.TabIndex = 8
        Me.PictureBoxTransThruSett.TabStop = False
        '
        'PortPanelReminder
        '
        Me.PortPanelReminder.Controls.Add(Me.PictureBoxTransThruAutoShDown)
        Me.PortPanelReminder.Location = New System.Drawing.Point(4, 762)
        Me.PortPanelReminder.Name = "PortPanelReminder"
        Me.PortPanelReminder.Size = New System.Drawing.Size(150, 65)
        Me.PortPanelReminder.TabIndex = 31
        '
        'PictureBoxTransThruAutoShDown
        '
        Me.PictureBoxTransThruAutoShDown.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThruAutoShDown.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThruAutoShDown.Name = "PictureBoxTransThruAutoShDown"
        Me.PictureBoxTransThruAutoShDown.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThruAutoShDown.TabIndex = 10
        Me.PictureBoxTransThruAutoShDown.TabStop = False
        '
        'PortPanelPerformance
        '
        Me.PortPanelPerformance.Controls.Add(Me.PictureBoxTransThruReminder)
        Me.PortPanelPerformance.Location = New System.Drawing.Point(4, 832)
        Me.PortPanelPerformance.Name = "PortPanelPerformance"
        Me.PortPanelPerformance.Size = New System.Drawing.Size(150, 88)
        Me.PortPanelPerformance.TabIndex = 32
        '
        'PictureBoxTransThruReminder
        '
        Me.PictureBoxTransThruReminder.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxTransThruReminder.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTransThruReminder.Name = "PictureBoxTransThruReminder"
        Me.PictureBoxTransThruReminder.Size = New System.Drawing.Size(158, 1)
        Me.PictureBoxTransThruReminder.TabIndex = 11
        Me.PictureBoxTransThruReminder.TabStop = False
        '
        'LabelPlatformName
        '
        Me.LabelPlatformName.AutoSize = True
        Me.LabelPlatformName.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPlatformName.Location = New System.Drawing.Point(44, 6)
        Me.LabelPlatformName.MaximumSize = New System.Drawing.Size(70, 13)
        Me.LabelPlatformName.MinimumSize = New System.Drawing.Size(70, 13)
        Me.LabelPlatformName.Name = "LabelPlatformName"
        Me.LabelPlatformName.Size = New System.Drawing.Size(70, 13)
        Me.LabelPlatformName.TabIndex = 24
        Me.LabelPlatformName.Text = "Info"
        Me.LabelPlatformName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelOnTop
        '
        Me.LabelOnTop.AutoSize = True
        Me.LabelOnTop.ForeColor = System.Drawing.Color.Red
        Me.LabelOnTop.Location = New System.Drawing.Point(122, 3)
        Me.LabelOnTop.MaximumSize = New System.Drawing.Size(33, 22)
        Me.LabelOnTop.MinimumSize = New System.Drawing.Size(33, 22)
        Me.LabelOnTop.Name = "LabelOnTop"
        Me.LabelOnTop.Size = New System.Drawing.Size(33, 22)
        Me.LabelOnTop.TabIndex = 23
        Me.LabelOnTop.Text = "Top"
        Me.LabelOnTop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PortPanelTemperatures
        '
        Me.PortPanelTemperatures.Controls.Add(Me.PictureBox2)
        Me.PortPanelTemperatures.Location = New System.Drawing.Point(4, 125)
        Me.PortPanelTemperatures.Name = "PortPanelTemperatures"
        Me.PortPanelTemperatures.Size = New System.Drawing.Size(150, 61)
        Me.PortPanelTemperatures.TabIndex = 34
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(158, 1)
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'TimerFirstWStart
        '
        '
        'TimerSecondSWait
        '
        '
        'TimerUpdateFound
        '
        Me.TimerUpdateFound.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(158, 1080)
        Me.ControlBox = False
        Me.Controls.Add(Me.PortPanelTemperatures)
        Me.Controls.Add(Me.PortPanelCPU)
        Me.Controls.Add(Me.PanelWUpdate)
        Me.Controls.Add(Me.PortPanelDrives)
        Me.Controls.Add(Me.PortPanelNet)
        Me.Controls.Add(Me.PortPanelSettings)
        Me.Controls.Add(Me.PortPanelAutoShutDown)
        Me.Controls.Add(Me.PortPanelReminder)
        Me.Controls.Add(Me.PortPanelPerformance)
        Me.Controls.Add(Me.LabelAllClose)
        Me.Controls.Add(Me.LabelPlatformName)
        Me.Controls.Add(Me.LabelOnTop)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "W8 Sidebar"
        Me.TransparencyKey = System.Drawing.Color.MediumVioletRed
        CType(Me.PictureBoxRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSearcher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BootTimeCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripJunk.ResumeLayout(False)
        Me.ContextMenuStripSideBar.ResumeLayout(False)
        Me.ContextMenuStripRBin.ResumeLayout(False)
        Me.PanelWUpdate.ResumeLayout(False)
        Me.PanelWU.ResumeLayout(False)
        Me.PanelWU.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelDrives.ResumeLayout(False)
        CType(Me.PictureBoxTransThru1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelNet.ResumeLayout(False)
        CType(Me.PictureBoxTransThruDrives, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelSettings.ResumeLayout(False)
        Me.PanelSettings.ResumeLayout(False)
        CType(Me.PictureBoxExcesJunk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxRBin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxCleaner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxTransThruNet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelAutoShutDown.ResumeLayout(False)
        CType(Me.PictureBoxTransThruSett, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelReminder.ResumeLayout(False)
        CType(Me.PictureBoxTransThruAutoShDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelPerformance.ResumeLayout(False)
        CType(Me.PictureBoxTransThruReminder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PortPanelTemperatures.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
