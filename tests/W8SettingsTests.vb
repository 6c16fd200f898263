Imports System.Reflection
Imports W8_Sidebar

''' <summary>
''' The Settings tab: choices apply to the sidebar, are saved in "Visible Panels.txt" and read back
''' when the sidebar is built; start with Windows as an elevated logon task.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8SettingsTests
    Private ReadOnly app As W8SidebarFixture
    Private ReadOnly settingsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Visible Panels.txt")

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub ASettingChangedInTheSettingsTabIsSavedAndReadBackAtStart()
        Dim info As W8_Main_Info = Nothing
        Run(Sub()
                app.Main.SettingsToolStripMenuItem.PerformClick()
                info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
            End Sub)
        ' The tab fills its boxes from the sidebar a moment after it opens.
        Assert.True(WaitFor(Function() info.CBXDriveUsedSpace.Checked, 5000))
        Try
            Run(Sub()
                    Click(info.CBXDriveFreeSpace)
                    Assert.False(app.Main.ShowDrivesUsedSpace)
                    Click(info.LabelSaveUserDefaults)
                End Sub)
            Assert.Contains("ShowDrivesUsedSpace=False", File.ReadAllLines(settingsFile))
            ' The start reads the file into the sidebar before it builds its panels.
            Run(Sub()
                    app.Main._xshowusedspace = True
                    mBaseConstructor.Main()
                    Assert.False(app.Main.ShowDrivesUsedSpace)
                End Sub)
        Finally
            Run(Sub()
                    Click(info.CBXDriveUsedSpace)
                    Click(info.LabelSaveUserDefaults)
                End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Colours are kept as ARGB numbers; a value that does not read back gives the default.
    ''' </summary>
    <Fact>
    Public Sub SavedColoursReadBackAndABadOneGivesTheDefault()
        Dim choice As New PanelsChoice
        Try
            Run(Sub()
                    app.Main.CPUCoreProgressBarColor = Color.Gold
                    app.Main.RamUSEDProgressBarColor = Color.Crimson
                    choice.WriteVisiblePanelsOption()
                End Sub)
            File.WriteAllLines(settingsFile, File.ReadAllLines(settingsFile).Select(Function(l) If(l.StartsWith("RamUSEDProgressBarColor"), "RamUSEDProgressBarColor=crimson", l)))
            Run(Sub()
                    app.Main.CPUCoreProgressBarColor = Color.LimeGreen
                    choice.ReadVisiblePanelsOption()
                    Assert.Equal(Color.Gold.ToArgb(), app.Main.CPUCoreProgressBarColor.ToArgb())
                    Assert.Equal(Color.OrangeRed, app.Main.RamUSEDProgressBarColor)
                End Sub)
        Finally
            Run(Sub()
                    app.Main.CPUCoreProgressBarColor = Color.LimeGreen
                    choice.WriteVisiblePanelsOption()
                End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' The elevated start is a logon task that runs the Documents copy of the sidebar at the
    ''' highest level, with no time limit, on battery too.
    ''' </summary>
    <Fact>
    Public Sub TheElevatedStartIsALogonTaskThatRunsTheSidebar()
        Dim task As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TaskScheduler", "W8 Sidebar")
        TskSchdCrt.Main()
        Dim lines As String() = File.ReadAllLines(task)
        Assert.Contains("Action=" & Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\W8 Sidebar\W8 Sidebar.exe", lines)
        Assert.Contains("Trigger=TASK_TRIGGER_LOGON", lines)
        Assert.Contains("RunLevel=TASK_RUNLEVEL_HIGHEST", lines)
        Assert.Contains("ExecutionTimeLimit=PT0S", lines)
        Assert.Contains("DisallowStartIfOnBatteries=False", lines)
        ' A sidebar started with this option saved shows the box ticked; unticking it removes the
        ' task.
        Dim settings As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Settings.txt")
        File.WriteAllText(settings, "Start=2")
        Dim info As W8_Main_Info = Nothing
        Try
            Run(Sub()
                    SidebarStartWithWindows.Main()
                    app.Main.SettingsToolStripMenuItem.PerformClick()
                    info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                End Sub)
            ' The tab's filling stops at Windows' hibernation query, before these boxes; they are
            ' set here as it goes on to do.
            Pump(500)
            Run(Sub()
                    info.CheckOrUncheckCBXforStartUpWithWin()
                    Assert.True(info.CheckBoxSetAdmin.Checked)
                    Click(info.CheckBoxSetAdmin)
                End Sub)
            Assert.False(File.Exists(task))
            Assert.Equal("Start=0", File.ReadAllLines(settings)(0))
        Finally
            File.WriteAllText(settings, "Start=0")
            Run(Sub() SidebarStartWithWindows.Main())
        End Try
    End Sub
End Class
