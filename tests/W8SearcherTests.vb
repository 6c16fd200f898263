Imports System.Reflection
Imports W8_Sidebar

''' <summary>
''' The Searcher tab on files that the test makes under the fresh HOME.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8SearcherTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    ''' <summary>
    ''' Building the database walks every ready drive, which under Mono is "/" with /proc's endless
    ''' links, so the test builds it with the same collector over the folder it makes and writes it
    ''' where the Searcher's settings point, as the build writes it: sorted lines, then the names.
    ''' </summary>
    <Fact>
    Public Sub SearcherLoadsTheDatabaseFindsAMadeFileAndSortsIt()
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Dim root As String = Path.Combine(home, "w13", "docs")
        Directory.CreateDirectory(root)
        File.WriteAllText(Path.Combine(root, "w13report.txt"), New String("r"c, 5000))
        File.WriteAllText(Path.Combine(root, "w13report.bak"), "r")
        ' A database of ten entries or fewer counts as none, and Search would build it instead.
        For i As Integer = 1 To 10
            File.WriteAllText(Path.Combine(root, "other" & i & ".txt"), "o")
        Next
        Dim lines As New ArrayList
        Dim names As New ArrayList
        ' The build sets this from "Include Windows Files" before it collects.
        PanelMainSearcher.SearchAndCreateDataBase.includeWin = False
        PanelMainSearcher.SearchAndCreateDataBase.FastestCollector(Path.Combine(home, "w13"), lines, names)
        lines.Sort()
        names.Sort()
        ' A folder line has its path and date; a file line adds the readable size and the bytes.
        Assert.Contains("""" & root & """" & Directory.GetLastWriteTime(root).ToString(), lines.Cast(Of String))
        Assert.Contains("""" & Path.Combine(root, "w13report.txt") & """" & File.GetLastWriteTime(Path.Combine(root, "w13report.txt")).ToString() & """4.883 KB""5000", lines.Cast(Of String))
        Dim dbFolder As String = Path.Combine(home, "w13", "W8 Searcher DataBase")
        Directory.CreateDirectory(dbFolder)
        File.WriteAllLines(Path.Combine(dbFolder, "W8SearcherDB.db"), lines.Cast(Of String))
        File.WriteAllLines(Path.Combine(dbFolder, "ACN DataBase.db"), names.Cast(Of String))
        File.WriteAllText(Path.Combine(home, "W8 Sidebar", "Searcher", "Searcher.txt"), dbFolder & vbNewLine)
        Dim pan As PanelMainSearcher = Nothing
        Run(Sub()
                ' The tab reads the database when its panel is made, so one made earlier goes.
                Dim info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                If info IsNot Nothing Then info.TabPageSearcher.Controls.OfType(Of PanelMainSearcher)().ToList().ForEach(Sub(p) p.Dispose())
                app.Main.SearcherToolStripMenuItem.PerformClick()
                info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                pan = info.TabPageSearcher.Controls.OfType(Of PanelMainSearcher)().Single()
            End Sub)
        Assert.True(WaitFor(Function() pan.LabelSRCHResultsFrom.Text.StartsWith("DataBase Contains :  " & lines.Count.ToString & "  items"), 20000))
        Run(Sub()
                pan.TextBoxSearchFor.Text = "w13report"
                Raise(pan.LabelDoSearchFilDir, "OnClick", EventArgs.Empty)
            End Sub)
        Assert.True(WaitFor(Function() pan.TextBoxSearchFor.Enabled, 20000))
        Run(Sub()
                Dim found = pan.DGVSearchFilDir.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToList()
                Assert.Equal({Path.Combine(root, "w13report.bak"), Path.Combine(root, "w13report.txt")}, found.OrderBy(Function(p) p, StringComparer.Ordinal).ToArray())
                Assert.StartsWith("2  results  from  " & lines.Count.ToString & "  items", pan.LabelSRCHResultsFrom.Text)
                ' After a press in the size column its header sorts by bytes, largest first.
                Raise(pan.DGVSearchFilDir, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(3, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
                Raise(pan.DGVSearchFilDir, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(3, -1, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
                Assert.Equal({"5000", "1"}, pan.DGVSearchFilDir.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value)).ToArray())
                ' Matching exactly takes the whole name, with or without its extension.
                pan.CheckBoxMatch.Checked = True
                pan.TextBoxSearchFor.Text = "w13report.txt"
                Raise(pan.LabelDoSearchFilDir, "OnClick", EventArgs.Empty)
            End Sub)
        Assert.True(WaitFor(Function() pan.TextBoxSearchFor.Enabled, 20000))
        Run(Sub()
                Assert.Equal({Path.Combine(root, "w13report.txt")}, pan.DGVSearchFilDir.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                pan.CheckBoxMatch.Checked = False
            End Sub)
    End Sub
End Class
