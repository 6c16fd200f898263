Namespace W8_Sidebar
    Partial Class Form1
        Inherits System.Windows.Forms.Form

        Friend WithEvents TimerAllVolumes As System.Windows.Forms.Timer
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents PCFreq As System.Diagnostics.PerformanceCounter
        Friend WithEvents TimerOneSecond As System.Windows.Forms.Timer
        Friend WithEvents BootTimeCounter As System.Diagnostics.PerformanceCounter
        Friend WithEvents BinCheckTimer As System.Windows.Forms.Timer
        Friend WithEvents BinStartChekerTimer As System.Windows.Forms.Timer
        Friend WithEvents TimerCheckNewVersion As System.Windows.Forms.Timer
        Friend WithEvents TimerRefreshMe As System.Windows.Forms.Timer
        Friend WithEvents TimerHourlyUpdateCheck As System.Windows.Forms.Timer
        Friend WithEvents ContextMenuStripJunk As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents OpenW8CleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents AnalyzeJunkFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents RunW8FileCleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents RunW8RegistryCleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents TimerCheckForWindowsUpdates As System.Windows.Forms.Timer
        Friend WithEvents TimerShowLblWU As System.Windows.Forms.Timer
        Friend WithEvents TimerHideLblWU As System.Windows.Forms.Timer
        Friend WithEvents TimerDelayAutoShutDown As System.Windows.Forms.Timer
        Friend WithEvents SidebarNotifyIcon As System.Windows.Forms.NotifyIcon
        Friend WithEvents ContextMenuStripSideBar As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents W8ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents CleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents SearcherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents NetworkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PerformanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents SystemInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ReminderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents RegistryEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents GoToHomepageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents MinimizeW8SidebarToTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ExitW8SidebarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents WaitTSKTimer As System.Windows.Forms.Timer
        Friend WithEvents ContextMenuStripRBin As System.Windows.Forms.ContextMenuStrip
        Friend WithEvents EmptyRecycleBinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
        Friend WithEvents PanelWUpdate As System.Windows.Forms.Panel
        Friend WithEvents PanelWU As System.Windows.Forms.Panel
        Friend WithEvents LabelClosePanWU As System.Windows.Forms.Label
        Friend WithEvents LabelOpenWUp As System.Windows.Forms.Label
        Friend WithEvents LabelWinUpdate As System.Windows.Forms.Label
        Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    End Class
End Namespace
