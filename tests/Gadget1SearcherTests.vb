Imports Microsoft.Win32
Imports Gadget1

''' <summary>
''' Gadget1's Searcher window: the W8 Cleaner and the file search.
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1SearcherTests
    Implements IDisposable

    Private ReadOnly app As Gadget1Fixture

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
    End Sub

    ''' <summary>Each test opens the Searcher afresh, as the program's menus do.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(AddressOf CloseSearcher)
    End Sub

    Private Shared ReadOnly Property Home As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        End Get
    End Property

    ''' <summary>The user's folder as the cleaner names it: AppData without Roaming.</summary>
    Private Shared ReadOnly Property UserDir As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Split(New String() {"Roaming"}, StringSplitOptions.None)(0)
        End Get
    End Property

    ''' <summary>Opens the window as the sidebar's cleaner icon (True) or searcher icon does.</summary>
    Private Function OpenSearcher(ByVal cleaner As Boolean) As Searcher
        Dim s As Searcher = Nothing
        Run(Sub()
                If cleaner Then app.Main.SearcherVSCleaner() Else app.Main.SearcherShowAlone()
                s = CType(Application.OpenForms("Searcher"), Searcher)
            End Sub)
        Return s
    End Function

    ''' <summary>A path as the file system reads it, whichever separators it was built with.</summary>
    Private Shared Function Slashed(ByVal p As String) As String
        Return p.Replace("\"c, "/"c)
    End Function

    Private Shared Function Cells(ByVal s As Searcher, ByVal col As Integer) As List(Of String)
        Dim found As List(Of String) = Nothing
        Dim read As Action = Sub() found = s.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToList
        If s.InvokeRequired Then Run(read) Else read()
        Return found
    End Function

    <Fact>
    Public Sub TheCleanerAnalyzesListsTheJunkFoundAndCleansIt()
        Dim temp As String = UserDir & "Local\Temp"
        Dim junkDir As String = Path.Combine(temp, "made junk folder")
        Dim junk As String = Path.Combine(temp, "made junk.tmp")
        Directory.CreateDirectory(junkDir)
        File.WriteAllText(junk, New String("x"c, 3000))
        Dim s As Searcher = OpenSearcher(True)
        ' The analysis runs on its threads while ProgBarTimer shows its progress; its end lists
        ' what the checked categories found.
        Run(Sub()
                s.CheckBox9.CheckState = CheckState.Checked
                s.Button5.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Not s.ProgBarTimer.Enabled AndAlso s.DataGridView1.Rows.Count = 2, 20000))
        Assert.Equal({junkDir, junk}.Select(AddressOf Slashed).OrderBy(Function(p) p), Cells(s, 1).Select(AddressOf Slashed).OrderBy(Function(p) p))
        Run(Sub()
                s.CheckBox12.CheckState = CheckState.Checked
                s.Button6.PerformClick()
            End Sub)
        ' The clean erases on a thread, then analyzes again (ReanalyzeAfterClean clears TRANSFERKK
        ' as it starts).
        Assert.True(WaitFor(Function() Form1.TRANSFERKK.Text = "" AndAlso Not s.ProgBarTimer.Enabled, 20000))
        Assert.False(File.Exists(junk))
        Assert.False(Directory.Exists(junkDir))
    End Sub

    <Fact>
    Public Sub TheJunkWatcherSizesEachNewJunkFileAndTakesTheNext()
        ' The watchers watch C:\Users, which is not here: the test hands their Created event to
        ' their handler as the system would, for a junk suffix other than the first and then for
        ' the next file.
        Dim dir As String = Path.Combine(Home, "G9 watched")
        Directory.CreateDirectory(dir)
        Dim counted As Long = Form1.NumGarbSize
        Try
            For Each name As String In {"a.bak", "b.tmp"}
                File.WriteAllText(Path.Combine(dir, name), New String("j"c, 3072))
                Assert.True(WaitFor(Function() FSWOnCreatedOnDeletion.ClassInvokerStoper = 0, 30000))
                FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor.PreOnCreated(Nothing, New FileSystemEventArgs(WatcherChangeTypes.Created, dir, name))
                Assert.True(WaitFor(Function() Form1.BKKDgv.Rows.Cast(Of DataGridViewRow).Any(Function(r) Slashed(CStr(r.Cells(1).Value)) = Slashed(Path.Combine(dir, name)) AndAlso CStr(r.Cells(4).Value) = "3072"), 20000))
            Next
            Assert.True(WaitFor(Function() FSWOnCreatedOnDeletion.ClassInvokerStoper = 0, 20000))
        Finally
            ' The cleaner would load these rows as it opens, so they go with the files.
            Run(Sub()
                    For Each r As DataGridViewRow In Form1.BKKDgv.Rows.Cast(Of DataGridViewRow).Where(Function(x) Slashed(CStr(x.Cells(1).Value)).StartsWith(Slashed(dir))).ToList()
                        Form1.garbclean.Items.Remove(r.Cells(1).Value)
                        Form1.BKKDgv.Rows.Remove(r)
                    Next
                    Form1.NumGarbSize = counted
                End Sub)
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub TheCleanersChoicesAreSavedByCaptionForTheSidebarAndTheNextOpening()
        Dim s As Searcher = OpenSearcher(True)
        Run(Sub()
                For Each c As CheckBox In s.Panel1.Controls.OfType(Of CheckBox)()
                    c.CheckState = CheckState.Unchecked
                Next
                s.CheckBox9.CheckState = CheckState.Checked
                s.CheckBox12.CheckState = CheckState.Checked
                s.Close()
                Assert.True(TReadCleanerSettingsFromFile.TRSMain())
                Assert.Equal({"OKGO", "", ""}, {Form1.clntmp.Text, Form1.clnhist.Text, Form1.clnrecbin.Text})
                Assert.Equal("ErasserToRecycle", app.Main.EraseToRecy)
            End Sub)
        s = OpenSearcher(True)
        Run(Sub() Assert.Equal({"CheckBox12", "CheckBox9"}, s.Panel1.Controls.OfType(Of CheckBox)().Where(Function(c) c.Checked).Select(Function(c) c.Name).OrderBy(Function(n) n)))
    End Sub

    <Fact>
    Public Sub SavedJunkComesBackOnlyForPathsThatStillExist()
        Dim dir As String = Path.Combine(Home, "saved junk")
        Dim comma As String = Path.Combine(dir, "a,b.log")
        Directory.CreateDirectory(dir)
        File.WriteAllText(comma, New String("x"c, 1536))
        Dim saved As New List(Of String) From {"," & comma & ",d,1.5 KB,1536", "," & Path.Combine(dir, "gone.log") & ",d,1 KB,1024", "," & dir & ",d,,"}
        Dim listed As New ListBox, grid As New DataGridView With {.ColumnCount = 5, .AllowUserToAddRows = False}
        Assert.True(RefillProgLists.Main(saved, listed, grid))
        Assert.Equal({comma, dir}, listed.Items.Cast(Of String))
        Assert.Equal("1536", grid.Rows(0).Cells(4).Value)
        Assert.Equal({1536L, "1.5 KB"}, {CObj(Form1.NumGarbSize), Form1.GarbSize})
    End Sub

    <Fact>
    Public Sub WithoutTheFullListSavedJunkComesBackFromThePlainList()
        Dim kept As String = Path.Combine(Home, "plain junk.log")
        File.WriteAllText(kept, New String("p"c, 2048))
        Dim fullWas As Byte() = If(File.Exists(Form1.fulltobecleaned), File.ReadAllBytes(Form1.fulltobecleaned), {})
        File.Delete(Form1.fulltobecleaned)
        File.WriteAllLines(Form1.tobecleaned, {kept})
        Try
            Run(Sub() app.Main.ReadRecJunk())
            Assert.True(WaitFor(Function() Form1.BKKDgv.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(1).Value) = kept AndAlso CStr(r.Cells(4).Value) = "2048"), 10000))
        Finally
            ' The cleaner would load these rows as it opens, so they go with the file.
            Run(Sub()
                    For Each r As DataGridViewRow In Form1.BKKDgv.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells(1).Value) = kept).ToList()
                        Form1.garbclean.Items.Remove(r.Cells(1).Value)
                        Form1.BKKDgv.Rows.Remove(r)
                    Next
                End Sub)
            File.WriteAllBytes(Form1.fulltobecleaned, fullWas)
            File.Delete(kept)
        End Try
    End Sub

    <Fact>
    Public Sub TheTempCategoryHandsOnEachFileAndFolderOnceWithItsBytes()
        Dim temp As String = Path.Combine(Home, "cat", "Local", "Temp")
        Directory.CreateDirectory(Path.Combine(temp, "sub"))
        File.WriteAllText(Path.Combine(temp, "sub", "a,b.tmp"), New String("x"c, 1536))
        File.WriteAllText(Path.Combine(temp, "c.tmp"), New String("x"c, 512))
        Dim listed As New ListBox, garb As New ListBox, first As New DataGridView, bk As New DataGridView
        For Each g As DataGridView In {first, bk}
            g.ColumnCount = 5
            g.AllowUserToAddRows = False
        Next
        Searcher.fpcurusdat = Path.Combine(Home, "cat") & "/"
        Dim found As New ArrayList
        GettingFilesAndFolders.AllFiAndFo(found)
        ' The same rows again, as a second category may find them: each path is taken once.
        GettingFilesAndFolders.FillInPrimDGV(listed, New List(Of ArrayList) From {found, found}, first, bk, garb)
        Assert.Equal({"a,b.tmp", "c.tmp", "sub"}, garb.Items.Cast(Of String).Select(Function(p) Path.GetFileName(Slashed(p))).OrderBy(Function(p) p))
        Assert.Equal(3, bk.Rows.Count)
        Assert.Equal(2048, Searcher.fqr)
        Dim commaRow As DataGridViewRow = first.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value).EndsWith("a,b.tmp"))
        Assert.Equal({"1.5 KB", "1536"}, {commaRow.Cells(3).Value, commaRow.Cells(4).Value})
    End Sub

    <Fact>
    Public Sub TheRegistryCleanerFindsJunkBacksItUpDeletesAndRestoresIt()
        Dim muiCache As String = "Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache"
        Dim gone As String = "C:\Gone App\app.exe.FriendlyAppName"
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(muiCache)
            k.SetValue(gone, "Gone App")
        End Using
        ' Both programs keep their backups in this folder.
        Dim backups As String = Path.Combine(Home, "W8 Sidebar", "Registry BackUp")
        Dim before As String() = Directory.GetFiles(backups, "*.db")
        Dim s As Searcher = OpenSearcher(True)
        Run(Sub()
                s.Button9.PerformClick()
                s.Button5.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() s.Button5.Text = "Analyze" AndAlso s.DataGridView1.Rows.Count > 0, 20000))
        Assert.Contains(gone, Cells(s, 2))
        Run(Sub() s.Button10.PerformClick())
        Dim backup As String = Directory.GetFiles(backups, "*.db").Except(before).Single()
        Assert.Contains(",HKCU: " & muiCache & "," & gone & ",Gone App", File.ReadAllLines(backup))
        Assert.True(WaitFor(Function() s.Button10.Text = "BackUp", 5000))
        Run(Sub() s.Button6.PerformClick())
        Assert.True(WaitFor(Function() s.Button5.Text = "Analyze" AndAlso Not Cells(s, 2).Contains(gone), 20000))
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(muiCache)
            Assert.Null(k.GetValue(gone))
        End Using
        ' The backup brings it back, chosen in the Open dialog.
        Run(Sub()
                Dim t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Open")
                                       If dlg Is Nothing Then Return
                                       t.Stop()
                                       Dim inside As New List(Of Control)
                                       Dim add As Action(Of Control) = Sub(c)
                                                                           inside.Add(c)
                                                                           For Each cc As Control In c.Controls
                                                                               add(cc)
                                                                           Next
                                                                       End Sub
                                       add(dlg)
                                       inside.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = backup
                                       inside.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                   End Sub
                t.Start()
                s.Button11.PerformClick()
            End Sub)
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(muiCache)
            Assert.Equal("Gone App", k.GetValue(gone))
        End Using
        ' The restore ends in a new scan, which lists it again.
        Assert.True(WaitFor(Function() s.Button5.Text = "Analyze" AndAlso Cells(s, 2).Contains(gone), 20000))
    End Sub

    <Fact>
    Public Sub TheRegistrySearchFindsAMadeKeyAndItsValueIsDeletedFromTheRowMenu()
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\G1 Made\Zeta")
            k.SetValue("g1findme", "data")
            k.SetValue("kept", "data")
        End Using
        Registry.CurrentUser.CreateSubKey("Software\G1 Made\Alpha g1findme").Close()
        Dim s As Searcher = OpenSearcher(True)
        Run(Sub()
                s.Button9.PerformClick()
                s.CheckBox15.Checked = False
                s.CheckBox16.Checked = False
                s.CheckBox17.Checked = False
                s.TextBox2.Text = "G1FindMe"
                s.Button12.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() s.Button12.Text = "Search" AndAlso s.DataGridView1.Rows.Count = 2, 20000))
        ' The hits come sorted by their key.
        Assert.Equal({"HKCU: \Software\G1 Made\Alpha g1findme", "HKCU: \Software\G1 Made\Zeta"}, Cells(s, 1), StringComparer.OrdinalIgnoreCase)
        Assert.Equal("g1findme", Cells(s, 2)(1))
        Run(Sub()
                Dim rightUp As New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)
                GetType(DataGridView).GetMethod("OnCellMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(s.DataGridView1, {New DataGridViewCellMouseEventArgs(1, 1, 5, 5, rightUp)})
                Assert.True(s.ContextMenuStrip2.Visible)
                s.DeleteSelectedValueToolStripMenuItem.PerformClick()
                Assert.Equal(1, s.DataGridView1.Rows.Count)
            End Sub)
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\G1 Made\Zeta")
            Assert.Equal({"kept"}, k.GetValueNames())
        End Using
        ' Emptying the keyword box brings its hint back over it and clears the hits.
        Run(Sub()
                Assert.False(s.Label10.Visible)
                s.TextBox2.Text = ""
                Assert.True(s.Label10.Visible)
                Assert.Equal(0, s.DataGridView1.Rows.Count)
            End Sub)
        ' Multi-string data is searched by its lines, not by its type's name.
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\G1 Made\Zeta", True)
            k.SetValue("lines", New String() {"one", "g1lines two"})
        End Using
        Run(Sub()
                s.TextBox2.Text = "G1Lines"
                s.Button12.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() s.Button12.Text = "Search" AndAlso s.DataGridView1.Rows.Count = 1, 20000))
        Assert.Equal({"lines", "one g1lines two"}, {Cells(s, 2)(0), Cells(s, 3)(0)})
        Registry.CurrentUser.OpenSubKey("Software\G1 Made\Zeta", True).DeleteValue("lines")
    End Sub

    <Fact>
    Public Sub TheSearcherLoadsItsDatabaseAndFindsAMadeFile()
        Dim made As String = Path.Combine(Home, "made folder")
        Directory.CreateDirectory(made)
        For i As Integer = 1 To 12
            File.WriteAllText(Path.Combine(made, "other" & i & ".txt"), "x")
        Next
        Dim target As String = Path.Combine(made, "findme g10.txt")
        File.WriteAllText(target, "x")
        File.WriteAllText(Path.Combine(made, "findme g10 too.txt"), "x")
        ' One drive's part of the database as the Refresh Data Base button's threads collect it and
        ' write it, sorted, to the folder that Searcher.txt names.
        Dim records As New ArrayList, names As New ArrayList
        SearchAndCreateDataBase.SCRDB(made, records, names)
        records.Sort()
        names.Sort()
        Dim db As String = Path.Combine(Home, "db", "W8 Searcher DataBase")
        Directory.CreateDirectory(db)
        File.WriteAllLines(Path.Combine(db, "W8SearcherDB.db"), records.Cast(Of String))
        File.WriteAllLines(Path.Combine(db, "ACN DataBase.db"), names.Cast(Of String))
        Dim settings As String = Path.Combine(Home, "W8 Sidebar", "Searcher", "Searcher.txt")
        ' First use, with no database named: the Searcher's message shows, and its OK closes it.
        File.Delete(settings)
        Dim greeted As Boolean = False
        Run(Sub() WhenShown("W8SidebarMessage", Sub(m)
                                                    greeted = True
                                                    CType(m, W8SidebarMessage).Button1.PerformClick()
                                                End Sub))
        OpenSearcher(False)
        Assert.True(WaitFor(Function() greeted AndAlso Shown("W8SidebarMessage") Is Nothing, 10000))
        Run(AddressOf CloseSearcher)
        File.WriteAllText(settings, db & vbCrLf)
        Try
            FindTheMadeFile(target)
        Finally
            ' W8_Sidebar reads the same settings, and would rebuild a database of this older
            ' format over every drive.
            File.Delete(settings)
        End Try
    End Sub

    Private Sub FindTheMadeFile(ByVal target As String)
        Dim s As Searcher = OpenSearcher(False)
        Assert.True(WaitFor(Function() s.Label1.Text.StartsWith("DataBase Contains :  14  items"), 10000))
        Run(Sub()
                Assert.True(s.CheckBox2.Checked)
                Assert.Contains("findme g10.txt", s.TextBox1.AutoCompleteCustomSource.Cast(Of String))
                s.TextBox1.Text = "FINDME G10"
                s.Button1.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() s.Button1.Enabled AndAlso s.DataGridView1.Rows.Count = 2, 10000))
        ' Matching exactly keeps only the file whose name is the text.
        Run(Sub()
                s.CheckBox1.Checked = True
                s.TextBox1.Text = "findme g10.txt"
                s.Button1.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() s.Button1.Enabled AndAlso s.DataGridView1.Rows.Count = 1, 10000))
        Assert.Equal(target, Cells(s, 1).Single())
    End Sub
End Class
