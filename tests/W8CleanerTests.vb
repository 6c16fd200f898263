Imports System.Reflection
Imports Microsoft.Win32
Imports W8_Sidebar

''' <summary>
''' The Cleaner tab and the automatic junk detection, on junk that the tests make in the
''' user's Local\Temp under the fresh HOME (under Mono that folder is ApplicationData &amp; "Local\Temp")
''' and on HKCU keys that they make.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8CleanerTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    Private Shared ReadOnly Property UserTemp As String
        Get
            Return GetJunkFilesAndFolders.CurrUsrDirPath & "Local\Temp"
        End Get
    End Property

    Private Shared Function Paths(ByVal g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value).Replace("\", "/")).ToList()
    End Function

    ''' <summary>
    ''' No analysis, registry search or hand-over of results to the sidebar's list is under way.
    ''' </summary>
    Private Shared Function Idle(ByVal pan As PanelMainCleaner) As Boolean
        Return pan.LabelCAnalyzeFiles.Text = "Analyze" AndAlso pan.LabelSearchReg.Text = "Search" AndAlso FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
    End Function

    Private Shared Function State(ByVal pan As PanelMainCleaner) As String
        Return pan.LabelCAnalyzeFiles.Text & " / " & pan.LabelSearchReg.Text & " / " & pan.LabelCCleanFiles.Text & " / stopper " & FSWOnCreatedOnDeletion.ClassInvokerStoper
    End Function

    ''' <summary>The Cleaner tab as the sidebar's menu opens it, idle, with the view asked for.</summary>
    Private Function OpenCleaner(ByVal registryView As Boolean) As PanelMainCleaner
        Dim pan As PanelMainCleaner = Nothing
        Run(Sub()
                app.Main.OpenW8CleanerToolStripMenuItem.PerformClick()
                pan = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info).pan__cleaner
            End Sub)
        ' A new panel starts its first analysis 200 ms after it is made.
        Pump(500)
        Assert.True(WaitFor(Function() Idle(pan), 30000), State(pan))
        Run(Sub() If pan.PanCleanReg.Visible <> registryView Then Raise(If(registryView, pan.LabelCRegistry, pan.LabelCFiles), "OnClick", EventArgs.Empty))
        Assert.True(WaitFor(Function() Idle(pan), 30000), State(pan))
        Return pan
    End Function

    <Fact>
    Public Sub AnalyzeListsTheCheckedCategoryAndCleanRemovesItForGood()
        Directory.CreateDirectory(UserTemp & "\w10\inner")
        File.WriteAllText(UserTemp & "\w10\big.tmp", New String("a"c, 3000))
        File.WriteAllText(UserTemp & "\w10\inner\small.log", "bb")
        File.WriteAllText(UserTemp & "\w10 loose.tmp", "cc")
        Dim pan As PanelMainCleaner = OpenCleaner(False)
        Run(Sub()
                pan.CBCTemporaryFiles.Checked = True
                ' Unchecking "Delete Files to Recycle Bin" chooses deleting for good.
                pan.CBCDeleteFilesForever.Checked = True
                pan.CBCDeleteFilesForever.Checked = False
                Raise(pan.LabelCAnalyzeFiles, "OnClick", EventArgs.Empty)
            End Sub)
        ' The results go on to the sidebar's list, which the cleaning erases.
        Assert.True(WaitFor(Function() Idle(pan) AndAlso Form1.BKKDgv.Rows.Count = pan.DGVmCleaner.Rows.Count, 30000))
        Dim folder As String = (UserTemp & "\w10").Replace("\", "/")
        Run(Sub()
                ' The user's Temp lists its folders, and every file below them with its readable
                ' size and bytes.
                Assert.Equal({folder, folder & " loose.tmp", folder & "/big.tmp", folder & "/inner/small.log"}, Paths(pan.DGVmCleaner).Where(Function(p) p.StartsWith(folder)).OrderBy(Function(p) p, StringComparer.Ordinal).ToArray())
                Dim big As DataGridViewRow = pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(1).Value).EndsWith("w10/big.tmp"))
                Assert.Equal({"2.93 KB", "3000"}, {CStr(big.Cells(3).Value), CStr(big.Cells(4).Value)})
                ' After a press in the size column its header sorts by bytes, largest first, then
                ' smallest first.
                Dim header As New DataGridViewCellMouseEventArgs(3, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                Raise(pan.DGVmCleaner, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(3, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
                Raise(pan.DGVmCleaner, "OnColumnHeaderMouseClick", header)
                Dim sizes = pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells(4).Value)).ToList()
                Assert.Equal(sizes.OrderByDescending(Function(s) s), sizes)
                Raise(pan.DGVmCleaner, "OnColumnHeaderMouseClick", header)
                sizes = pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CLng(r.Cells(4).Value)).ToList()
                Assert.Equal(sizes.OrderBy(Function(s) s), sizes)
                Raise(pan.LabelCCleanFiles, "OnClick", EventArgs.Empty)
            End Sub)
        ' Cleaning ends with a new analysis, which lists what is left. A folder goes for good with
        ' all it holds, and so does a file.
        Assert.True(WaitFor(Function() pan.LabelCCleanFiles.Text = "Clean" AndAlso Idle(pan) AndAlso Form1.BKKDgv.Rows.Count = pan.DGVmCleaner.Rows.Count, 30000))
        Assert.False(Directory.Exists(UserTemp & "\w10"))
        Assert.False(File.Exists(UserTemp & "\w10 loose.tmp"))
        Run(Sub() Assert.DoesNotContain(Paths(pan.DGVmCleaner), Function(p) p.StartsWith(folder)))
        Dim trash As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".local", "share", "Trash", "files", "w10")
        Assert.False(Directory.Exists(trash))
    End Sub

    <Fact>
    Public Sub RegistryScanListsAnInvalidKeyThatBackUpAndRestoreBringBack()
        Const fileExts As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.w8cleantest"
        Registry.CurrentUser.CreateSubKey(fileExts).Close()
        Dim backups As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Registry BackUp")
        Dim before As String() = Directory.GetFiles(backups)
        Dim pan As PanelMainCleaner = OpenCleaner(True)
        ' Listing the registry view again scans again.
        Run(Sub() Raise(pan.LabelCAnalyzeFiles, "OnClick", EventArgs.Empty))
        Assert.True(WaitFor(Function() pan.LabelCAnalyzeFiles.Text = "Analyze", 30000))
        Run(Sub()
                ' An extension with no program under it and no class in HKCR is invalid.
                Assert.Contains({"HKCU: " & fileExts, "Invalid", "Invalid"}, pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Select(Function(r) {CStr(r.Cells(1).Value), CStr(r.Cells(2).Value), CStr(r.Cells(3).Value)}))
                Raise(pan.LabelBackUpReg, "OnClick", EventArgs.Empty)
            End Sub)
        Dim backup As String = Directory.GetFiles(backups).Except(before).Single()
        Assert.Contains(",HKCU: " & fileExts & ",Invalid,Invalid", File.ReadAllLines(backup))
        Registry.CurrentUser.DeleteSubKeyTree(fileExts)
        ' Restore asks for the backup file in an open dialog: the test picks it there.
        Dim picker As New Timer With {.Interval = 300}
        AddHandler picker.Tick, Sub()
                                    picker.Stop()
                                    Dim t As Type = GetType(FileDialog)
                                    CType(t.GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(pan.OpFileDlgRestoreReg), ComboBox).Text = backup
                                    CType(t.GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(pan.OpFileDlgRestoreReg), Button).PerformClick()
                                End Sub
        Run(Sub()
                picker.Start()
                Raise(pan.LabelRestoreReg, "OnClick", EventArgs.Empty)
                Assert.Equal("Restore OK", pan.LabelRestoreReg.Text)
            End Sub)
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(fileExts)
            Assert.NotNull(key)
        End Using
        ' Two seconds later the label returns and the registry is scanned again.
        Assert.True(WaitFor(Function() pan.LabelRestoreReg.Text = "Restore Deleted Registry" AndAlso pan.LabelCAnalyzeFiles.Text = "Analyze", 30000))
        Registry.CurrentUser.DeleteSubKeyTree(fileExts)
    End Sub

    <Fact>
    Public Sub RegistrySearchFindsAValueThatDeleteSelectedValueRemoves()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\W8CleanSearch")
            key.SetValue("w8cleanfindme", "one")
            ' Its data is the empty text that the found row shows: only the name chooses the value.
            key.SetValue("kept", "")
        End Using
        Dim pan As PanelMainCleaner = OpenCleaner(True)
        Run(Sub()
                pan.TextBoxSearchReg.Text = "w8cleanfindme"
                Raise(pan.LabelSearchReg, "OnClick", EventArgs.Empty)
                Assert.Equal("Stop", pan.LabelSearchReg.Text)
            End Sub)
        ' The four hive threads end with the label back at "Search".
        Assert.True(WaitFor(Function() pan.LabelSearchReg.Text = "Search", 60000))
        Run(Sub()
                ' Mono's registry gives key names in lower case.
                Dim found = pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Select(Function(r) {CStr(r.Cells(1).Value).ToLower(), CStr(r.Cells(2).Value), CStr(r.Cells(3).Value)}).ToList()
                Assert.Equal({"hkcu: \software\w8cleansearch", "w8cleanfindme", ""}, found.Single())
                Assert.Equal("1 entries found", pan.LblEntriesFound.Text)
                ' A right click on the row opens the value menu at the cursor, which Windows gives
                ' (GetCursorPos, user32): under Mono that call throws.
                Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() Raise(pan.DGVmCleaner, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))))
                Assert.IsAssignableFrom(Of TypeLoadException)(ex.InnerException)
                ' Past that call the click keeps the row's key and value name for the menu.
                Dim f = Function(n As String) GetType(PanelMainCleaner).GetField(n, BindingFlags.Static Or BindingFlags.NonPublic)
                f("kdel").SetValue(Nothing, "Software\W8CleanSearch")
                f("RightClickRegValToDel").SetValue(Nothing, "w8cleanfindme")
                pan.DeleteSelectedValueToolStripMenuItem.PerformClick()
                Assert.Equal(0, pan.DGVmCleaner.Rows.Count)
            End Sub)
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\W8CleanSearch", True)
            Assert.Equal({"kept"}, key.GetValueNames())
            ' Multi-string data is searched by its lines, not by its type's name.
            key.SetValue("lines", New String() {"one", "w8cleanlines two"})
        End Using
        Run(Sub()
                pan.TextBoxSearchReg.Text = "w8cleanlines"
                Raise(pan.LabelSearchReg, "OnClick", EventArgs.Empty)
            End Sub)
        Assert.True(WaitFor(Function() pan.LabelSearchReg.Text = "Search", 60000))
        Run(Sub() Assert.Equal({"lines", "one w8cleanlines two"}, pan.DGVmCleaner.Rows.Cast(Of DataGridViewRow)().Select(Function(r) {CStr(r.Cells(2).Value), CStr(r.Cells(3).Value)}).Single()))
        Registry.CurrentUser.DeleteSubKeyTree("Software\W8CleanSearch")
    End Sub

    <Fact>
    Public Sub DetectionCountsTheJunkThatTheMenuAnalyzedAndCanBeDisabled()
        Dim f As Form1 = app.Main
        ' The detection watches the folders that the cleaner reads. Mono's watcher finds nothing
        ' under a path written with backslashes, so the test raises its events as the system would.
        Dim watcher As FileSystemWatcher = Form1.FSWList.Single(Function(w) w.Path.Replace("\", "/") = UserTemp.Replace("\", "/"))
        Dim tell = Sub(change As WatcherChangeTypes, name As String) Raise(watcher, "On" & change.ToString(), New FileSystemEventArgs(change, UserTemp.Replace("\", "/"), name))
        Directory.CreateDirectory(UserTemp & "\w11")
        Dim junk As String = (UserTemp & "\w11\").Replace("\", "/")
        File.WriteAllText(junk & "watched.tmp", New String("w"c, 5000))
        ' The menu's analysis runs only while the main window is hidden, and when no other search or
        ' erase is under way.
        Assert.True(WaitFor(Function() FSWOnCreatedOnDeletion.ClassInvokerStoper = 0, 30000))
        Run(Sub()
                Dim info As Form = Application.OpenForms("W8_Main_Info")
                If info IsNot Nothing Then info.Hide()
                f.AnalyzeJunkFilesToolStripMenuItem.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() FSWOnCreatedOnDeletion.ClassInvokerStoper = 0 AndAlso Paths(Form1.BKKDgv).Contains(junk & "watched.tmp"), 30000))
        Dim counted As Long = Form1.NumGarbSize
        Assert.True(counted >= 5000)
        ' A new junk file is counted, a deleted one leaves the count.
        File.WriteAllText(junk & "new.tmp", New String("n"c, 3000))
        Run(Sub() tell(WatcherChangeTypes.Created, "w11/new.tmp"))
        Assert.True(WaitFor(Function() Paths(Form1.BKKDgv).Contains(junk & "new.tmp") AndAlso Form1.NumGarbSize = counted + 3000, 20000))
        File.Delete(junk & "watched.tmp")
        Run(Sub() tell(WatcherChangeTypes.Deleted, "w11/watched.tmp"))
        Assert.True(WaitFor(Function() Not Paths(Form1.BKKDgv).Contains(junk & "watched.tmp") AndAlso Form1.NumGarbSize = counted - 2000, 20000))
        Run(Sub()
                ' The tooltip is set as the pointer enters the icon; what the sidebar does next on
                ' every mouse enter (mouse_event, user32) throws under Mono.
                Assert.ThrowsAny(Of Exception)(Sub() Raise(f.PictureBoxCleaner, "OnMouseEnter", EventArgs.Empty))
                Assert.Equal("Junk Files" & vbNewLine & Form1.GetSizeReadable(counted - 2000), f.ToolTip1.GetToolTip(f.PictureBoxCleaner))
                ' Disabling is saved for the next start, which applies it; the restart is held back
                ' here as during a refresh.
                Form1.refreshcounter = 1
                f.DisableAutomaticJunkDetectionToolStripMenuItem.PerformClick()
                Form1.refreshcounter = 0
            End Sub)
        Dim saved As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar", "Visible Panels.txt")
        Assert.Contains("AutomaticJunkFilesDetection=False", File.ReadAllLines(saved))
        Run(Sub()
                ' What the start reads.
                f.AutomaticJunkFilesDetection = True
                f.GetPanelsVisibilityUseOption()
                Assert.False(f.AutomaticJunkFilesDetection)
                Assert.Equal("Enable Automatic Junk Detection", f.DisableAutomaticJunkDetectionToolStripMenuItem.Text)
                Form1.refreshcounter = 1
                f.DisableAutomaticJunkDetectionToolStripMenuItem.PerformClick()
                Form1.refreshcounter = 0
                f.StartRecyWatchers(True)
            End Sub)
        Assert.Contains("AutomaticJunkFilesDetection=True", File.ReadAllLines(saved))
        Directory.Delete(UserTemp & "\w11", True)
    End Sub

    <Fact>
    Public Sub TheMenusJunkSearchTakesTheUserFolderBeforeRoamingWhateverTheUsersName()
        ' A user name with a capital R, in AppData\Roaming as Windows gives it.
        Dim appData As String = Path.Combine(Path.GetTempPath(), "Rita", "AppData")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(appData, "Roaming"))
        Try
            Run(Sub() Assert.True(JunkFromMain.SetSearcherValuesToZero()))
            Assert.Equal(appData & "/", GetJunkFilesAndFolders.CurrUsrDirPath)
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub SizesReadInBinaryUnits()
        For Each size As Func(Of Long, String) In {New Func(Of Long, String)(AddressOf Form1.GetSizeReadable), New Func(Of Long, String)(AddressOf PanelMainSearcher.SearchAndCreateDataBase.GetSizeReadable)}
            Assert.Equal("512 B", size(512))
            Assert.Equal("1.5 KB", size(1536))
            Assert.Equal("5 MB", size(5242880))
            Assert.Equal("1.5 GB", size(1610612736))
        Next
    End Sub

    <Fact>
    Public Sub JunkRowsKeepCommasInPathsAndDropDuplicates()
        Dim found As New ArrayList From {",C:\a,b.tmp,1/2/2020 3:04:05 PM,1.5 KB,1536", ",C:\c.tmp,1/2/2020 3:04:05 PM,2 B,2", ",C:\c.tmp,1/2/2020 3:04:05 PM,2 B,2", ",C:\dir,1/2/2020 3:04:05 PM,,0"}
        Dim rows As New List(Of String())
        GetJunkFilesAndFolders.FillInPrimDGV(New ListBox, New List(Of ArrayList) From {found}, rows)
        Assert.Equal(3, rows.Count)
        Assert.Equal({"", "C:\a,b.tmp", "1/2/2020 3:04:05 PM", "1.5 KB", "1536"}, rows(0))
        ' Folder rows add nothing to the total.
        Assert.Equal(1538L, GetJunkFilesAndFolders.XSZ)
    End Sub

    <Fact>
    Public Sub TemporaryFilesAreFoundByTheirSuffixesInEveryFolderBelow()
        Dim root As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "w10suffix")
        Directory.CreateDirectory(Path.Combine(root, "a", "b"))
        For Each name As String In {"a/x.tmp", "a/b/y.BAK", "a/b/z.txt", "a/thumbs.db", "a/b/w.temp", "top.tmp"}
            File.WriteAllText(Path.Combine(root, name), "j")
        Next
        Dim found As New ArrayList
        GetJunkFilesAndFolders.GTDRIR(root)
        GetJunkFilesAndFolders.ATFF(found)
        ' Only the folders below the start are read, and the suffix test ignores case.
        Assert.Equal({"a/b/w.temp", "a/b/y.BAK", "a/x.tmp"}, found.Cast(Of String)().Select(Function(r) r.Split(","c)(1).Substring(root.Length + 1)).OrderBy(Function(p) p, StringComparer.Ordinal).ToArray())
    End Sub
End Class
