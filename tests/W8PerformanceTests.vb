Imports System.Diagnostics
Imports System.Reflection
Imports Microsoft.Win32
Imports W8_Sidebar

''' <summary>
''' The Performance tab: PanelMainPerformance as the main window holds it, opened from the
''' sidebar's menu (W8 Tools, Performance). Start-up items, processes and services are this
''' machine's; the registry values and files that the tests list are made under the fresh HOME,
''' the installed programs in HKLM (the only place the program reads them) and removed again.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8PerformanceTests
    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Private Const UninstallKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"
    ' The program's all-users StartUp folder, "C:\ProgramData\...\Startup": under Mono a folder
    ' relative to the current one.
    Private Const AllUsersStartUp As String = "C:/ProgramData/Microsoft/Windows/Start Menu/Programs/Startup"
    Private ReadOnly app As W8SidebarFixture
    Private ReadOnly home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub ThePerformanceTabListsThisMachinesStartUpItemsAndProcessesAndEndsOne()
        Using run As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            run.SetValue("W8PerfJobItem", "/opt/w8perf/job.exe")
        End Using
        Dim own As Process = StartOwnProcess("w8perfjob")
        Try
            Dim pan As PanelMainPerformance = OpenPerformance()
            Run(Sub() Click(pan.LabelCmdStartUp))
            Assert.True(WaitFor(Function() RowOf(pan, "W8PerfJobItem") IsNot Nothing, 10000))
            Run(Sub() Assert.Equal("HKEY Current User\...\Run", RowOf(pan, "W8PerfJobItem").Cells(3).Value))

            Run(Sub() Click(pan.LabelCMDProcess))
            Assert.True(WaitFor(Function() Sorted(pan) AndAlso RowOf(pan, "w8perfjob") IsNot Nothing, 30000))
            Run(Sub()
                    RightClickRow(pan, "w8perfjob")
                    pan.StopProcessKillToolStripMenuItem.PerformClick()
                End Sub)
            Assert.True(own.WaitForExit(5000))
            Assert.True(WaitFor(Function() Sorted(pan) AndAlso RowOf(pan, "w8perfjob") Is Nothing, 30000))
        Finally
            If Not own.HasExited Then own.Kill()
            Using run As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
                run.DeleteValue("W8PerfJobItem", False)
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' A shortcut added through the AddStartUp dialog and a made Run value are listed, the registry
    ''' editor opens at the Run key, and disabling deletes the value and the shortcut file.
    ''' </summary>
    <Fact>
    Public Sub AddedAndDisabledStartUpItemsComeAndGoFromTheirRunKeyOrFolder()
        Dim oldDir As String = Environment.CurrentDirectory
        Dim oldPath As String = FakeRegedit()
        Environment.CurrentDirectory = home
        Directory.CreateDirectory(AllUsersStartUp)
        Using run As RegistryKey = Registry.CurrentUser.CreateSubKey(RunKey)
            run.SetValue("W8PerfRunItem", "/opt/w8perf/run.exe")
        End Using
        Try
            Dim pan As PanelMainPerformance = OpenPerformance()
            Dim fill As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler fill.Tick, Sub()
                                      Dim dlg As AddStartUp = Application.OpenForms.OfType(Of AddStartUp)().FirstOrDefault()
                                      If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                      fill.Stop()
                                      dlg.TextBox1.Text = "W8PerfLink"
                                      dlg.TextBox2.Text = "/opt/w8perf/link.exe"
                                      dlg.ComboBox1.SelectedItem = "StartUp Folder All Users"
                                      dlg.Button1.PerformClick()
                                  End Sub
            ' The dialog is modal: the timer fills it in and adds the item from inside its loop.
            Run(Sub()
                    fill.Start()
                    Click(pan.LabelCmdAddStartUp)
                End Sub)
            Assert.True(File.Exists(Path.Combine(AllUsersStartUp, "W8PerfLink.lnk")))
            Assert.True(WaitFor(Function() RowOf(pan, "W8PerfLink.lnk") IsNot Nothing AndAlso RowOf(pan, "W8PerfRunItem") IsNot Nothing, 10000))
            Run(Sub()
                    Assert.Equal("/opt/w8perf/link.exe", RowOf(pan, "W8PerfLink.lnk").Cells(2).Value)
                    RightClickRow(pan, "W8PerfRunItem")
                    pan.OpenRegistryEditorToolStripMenuItem.PerformClick()
                End Sub)
            Assert.Equal("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", "LastKey", ""))
            Assert.True(WaitFor(Function() File.Exists(Path.Combine(home, "regedit-started")), 5000))

            Run(Sub()
                    RightClickRow(pan, "W8PerfRunItem")
                    pan.DisableItemToolStripMenuItem.PerformClick()
                    RightClickRow(pan, "W8PerfLink.lnk")
                    pan.DisableItemToolStripMenuItem.PerformClick()
                    Assert.Null(RowOf(pan, "W8PerfRunItem"))
                    Assert.Null(RowOf(pan, "W8PerfLink.lnk"))
                End Sub)
            Assert.Null(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("W8PerfRunItem"))
            Assert.False(File.Exists(Path.Combine(AllUsersStartUp, "W8PerfLink.lnk")))
        Finally
            Environment.CurrentDirectory = oldDir
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    ''' <summary>
    ''' Uninstall runs the selected row's uninstall string, no other, then reads the list again
    ''' from the registry; the registry editor opens at the row's key.
    ''' </summary>
    <Fact>
    Public Sub UninstallRunsTheSelectedProgramsStringAndListsAfresh()
        Dim oldPath As String = FakeRegedit()
        MakeProgram("W8PerfSoftA")
        MakeProgram("W8PerfSoftB")
        Try
            Dim pan As PanelMainPerformance = OpenPerformance()
            Run(Sub() Click(pan.LabelCmdPrograms))
            Assert.True(WaitFor(Function() RowOf(pan, "W8PerfSoftA Program") IsNot Nothing AndAlso RowOf(pan, "W8PerfSoftB Program") IsNot Nothing, 30000))
            ' A program that appears after the list was first read shows only if it is read again.
            MakeProgram("W8PerfSoftC")
            Run(Sub()
                    RightClickRow(pan, "W8PerfSoftB Program")
                    pan.UninstallProgramToolStripMenuItem.PerformClick()
                End Sub)
            Assert.True(File.Exists(Path.Combine(home, "W8PerfSoftB-uninstalled")))
            Assert.False(File.Exists(Path.Combine(home, "W8PerfSoftA-uninstalled")))
            Assert.True(WaitFor(Function() RowOf(pan, "W8PerfSoftC Program") IsNot Nothing, 30000))

            Run(Sub()
                    RightClickRow(pan, "W8PerfSoftA Program")
                    pan.LaunchRegEditToolStripMenuItem.PerformClick()
                End Sub)
            Assert.Equal(Registry.LocalMachine.OpenSubKey(UninstallKey & "W8PerfSoftA").Name, Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", "LastKey", ""))
            Assert.True(WaitFor(Function() File.Exists(Path.Combine(home, "regedit-started")), 5000))
            ' The list's thread ends with a sort and a copy made through the UI thread.
            Pump(1000)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
            For Each soft As String In {"W8PerfSoftA", "W8PerfSoftB", "W8PerfSoftC"}
                Registry.LocalMachine.DeleteSubKeyTree(UninstallKey & soft, False)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Filling the services list sets the shared counters from what it found (under Mono
    ''' ServiceController lists none), and TimerProcServ shows them with the running processes.
    ''' </summary>
    <Fact>
    Public Sub TheCountersShowRunningProcessesAndTheServicesFound()
        Dim pan As PanelMainPerformance = OpenPerformance()
        PanelMainPerformance.runningServicesCounter = -1
        PanelMainPerformance.totalServicesCounter = -1
        Run(Sub() Click(pan.LabelCMDServices))
        Assert.True(WaitFor(Function() PanelMainPerformance.totalServicesCounter >= 0, 10000))
        Dim running As Integer = 0
        Run(Sub()
                Assert.Equal(pan.DGVmPerformance.Rows.Count, PanelMainPerformance.totalServicesCounter)
                running = pan.DGVmPerformance.Rows.Cast(Of DataGridViewRow)().Count(Function(r) CStr(r.Cells(5).Value) = "Running")
            End Sub)
        Assert.Equal(running, PanelMainPerformance.runningServicesCounter)
        Dim expected As String = running.ToString & " / " & PanelMainPerformance.totalServicesCounter.ToString
        Assert.True(WaitFor(Function() pan.LblRunnService.Text = expected AndAlso pan.LblRunnProcess.Text = Process.GetProcesses().Length.ToString, 5000))
    End Sub

    ''' <summary>The tab as the sidebar's menu entry opens it.</summary>
    Private Function OpenPerformance() As PanelMainPerformance
        Dim pan As PanelMainPerformance = Nothing
        Run(Sub()
                app.Main.PerformanceToolStripMenuItem.PerformClick()
                Dim info As W8_Main_Info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                Assert.True(info.Visible)
                pan = info.TabPagePerformance.Controls.OfType(Of PanelMainPerformance)().Single()
            End Sub)
        ' The delayed start fills the start-up list and starts TimerProcServ.
        Assert.True(WaitFor(Function() pan.TimerProcServ.Enabled, 10000))
        Return pan
    End Function

    Private Shared Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    Private Shared Function RowOf(ByVal pan As PanelMainPerformance, ByVal name As String) As DataGridViewRow
        Return pan.DGVmPerformance.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells(1).Value) = name)
    End Function

    ''' <summary>
    ''' The list of processes is filled once its thread has sorted it: while it fills, the rows
    ''' come in process id order, which more than a few never match by name.
    ''' </summary>
    Private Shared Function Sorted(ByVal pan As PanelMainPerformance) As Boolean
        Dim names As List(Of String) = pan.DGVmPerformance.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToList()
        Return names.Count > 10 AndAlso names.Zip(names.Skip(1), Function(a, b) String.Compare(a, b) <= 0).All(Function(x) x)
    End Function

    ''' <summary>
    ''' A right-click on the row picks it for the context menu. Under Mono the menu's screen
    ''' position (GetCursorPos, user32) is out of reach, after the row is picked.
    ''' </summary>
    Private Shared Sub RightClickRow(ByVal pan As PanelMainPerformance, ByVal name As String)
        Dim args As New DataGridViewCellMouseEventArgs(1, RowOf(pan, name).Index, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))
        Try
            GetType(DataGridView).GetMethod("OnCellMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pan.DGVmPerformance, {args})
        Catch ex As TargetInvocationException When TypeOf ex.InnerException Is EntryPointNotFoundException
        End Try
    End Sub

    ''' <summary>A copy of sleep under its own name, so that ending it by name ends no other process.</summary>
    Private Function StartOwnProcess(ByVal name As String) As Process
        Dim exe As String = Path.Combine(home, name)
        File.Copy("/bin/sleep", exe, True)
        Process.Start("chmod", "+x " & exe).WaitForExit()
        Return Process.Start(exe, "60")
    End Function

    ''' <summary>A "regedit" first on the PATH that notes its start; returns the PATH before.</summary>
    Private Function FakeRegedit() As String
        Dim bin As String = Path.Combine(home, "bin")
        Directory.CreateDirectory(bin)
        File.Delete(Path.Combine(home, "regedit-started"))
        File.WriteAllText(Path.Combine(bin, "regedit"), "#!/bin/sh" & vbLf & "touch '" & Path.Combine(home, "regedit-started") & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "regedit")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Return oldPath
    End Function

    ''' <summary>An installed program whose uninstall string notes that it ran.</summary>
    Private Sub MakeProgram(ByVal soft As String)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(UninstallKey & soft)
            key.SetValue("DisplayName", soft & " Program")
            key.SetValue("UninstallString", "touch " & Path.Combine(home, soft & "-uninstalled"))
        End Using
    End Sub
End Class
