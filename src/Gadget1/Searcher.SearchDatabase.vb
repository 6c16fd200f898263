' Builds, loads and searches a database of file entries that the form keeps in DATABASELIST and
' AutoComp. A refresh clears the shared lists, starts one background thread per ready drive, and
' when the shared ThreadsCount reaches DrvCount it merges and sorts the per-drive lists, writes
' them to the files named by cdb and cdbauto, and then reads those files back into memory. At
' startup, Timer10 ticks are counted in KOUNT until VerifyDataBase reads the folder stored on the
' first line of settdbpath, then either loads the two files on a worker thread or shows a message.
' The searches and the load hand their rows and summaries to the UI thread through Invoke.
' DisaCtrl and CtrlEna bracket the long operations, with the matching CtrlEna usually reached only
' at the end of a chain of calls.
Imports System.IO
Imports System.IO.Path
Imports System.Management
Imports System.ServiceProcess
Imports System.Security.Permissions
Imports System.Threading
Imports System.IO.Stream

Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Exact-name search. An entry must first contain the lowered query in element 1, and then its
    ''' file name, with or without extension, must equal the query. For example, with the query
    ''' "notes.txt" and element 1 "C:\docs\Notes.txt", filnam lowers to "notes.txt" and the row is
    ''' added; "notes" also matches through witFiso; "note" passes Contains but fails all three
    ''' equalities.
    ''' </summary>
    Private Sub Srchall()
        ' The query is lowered once, and each entry is lowered as it is compared, so every test
        ' ignores case.
        Dim TXB As String = TextBox1.Text.ToString.ToLower

        Try
            For Each es As String() In DATABASELIST

                If es(1).ToLower.Contains(TXB) Then
                    Try
                        Dim ext As String
                        Dim withou As String
                        Dim filnam As String
                        ' If element 1 has no backslash, LastIndexOf gives -1 and the whole string
                        ' is used as the name.
                        filnam = es(1).Substring(es(1).LastIndexOf("\") + 1)

                        ' On the .NET Framework these Path calls throw on invalid path characters,
                        ' which sends the entry to the fallback in the Catch block.
                        withou = Path.GetFileNameWithoutExtension(es(1))
                        ext = Path.GetExtension(es(1))
                        Dim witFiso As String
                        ' GetFileNameWithoutExtension has already dropped the directory, so
                        ' LastIndexOf normally gives -1 and witFiso equals withou.
                        witFiso = withou.Substring(withou.LastIndexOf("\") + 1)

                        If witFiso.ToLower = TXB Or witFiso.ToLower & ext = TXB Or filnam.ToLower = TXB Then
                            ' The array is wrapped in an Object array so it reaches AddResultRow
                            ' as one argument. Invoke runs the call on the grid's thread and waits
                            ' for it to finish.
                            DataGridView1.Invoke(New AddResultRowCallback(AddressOf AddResultRow), New Object() {es})
                        End If

                    Catch ex As Exception

                        ' Fallback for entries the Path methods reject: only the text after the
                        ' last backslash is compared with the query.
                        Try
                            Dim ext As String
                            ext = es(1).Substring(es(1).LastIndexOf("\") + 1)
                            If ext.ToLower = TXB Then
                                DataGridView1.Invoke(New AddResultRowCallback(AddressOf AddResultRow), New Object() {es})
                                Exit Try
                            End If
                        Catch ex1 As Exception

                        End Try
                    End Try
                End If

            Next
            ' FinishSearch is invoked both after the loop and from the outer Catch, so the summary
            ' is shown and the controls are re-enabled even when the loop fails.
            Me.Invoke(New FinishSearchCallback(AddressOf FinishSearch))

        Catch ex As Exception
            Me.Invoke(New FinishSearchCallback(AddressOf FinishSearch))
        End Try

    End Sub

    ''' <summary>
    ''' Substring search: every entry whose element 1 contains the lowered query is added. An empty
    ''' query is contained in every string, so it adds the whole database.
    ''' </summary>
    Private Sub SearchDB()
        Dim ABCD As String
        ABCD = TextBox1.Text.ToLower
        Try
            For Each ds As String() In DATABASELIST
                If ds(1).ToLower.Contains(ABCD) Then
                    DataGridView1.Invoke(New AddResultRowCallback(AddressOf AddResultRow), New Object() {ds})
                End If
            Next
            Me.Invoke(New FinishSearchCallback(AddressOf FinishSearch))
        Catch ex As Exception
            Me.Invoke(New FinishSearchCallback(AddressOf FinishSearch))
        End Try
    End Sub

    ''' <summary>
    ''' Rows.Add takes a parameter array, so the String array fills the new row's cells in order.
    ''' </summary>
    Private Sub AddResultRow(ByRef pds As String())
        DataGridView1.Rows.Add(pds)
    End Sub


    ''' <summary>
    ''' Calls FinishSearch directly on the UI thread or marshals it there, and swallows any
    ''' exception.
    ''' </summary>
    Private Sub FinishSearchOnUIThread()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New FinishSearchCallback(AddressOf FinishSearch))
                Exit Sub
            End If
            FinishSearch()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Stops the search timers and writes "N results from M items". lblstopwatch is not updated
    ''' here, so the time shown is whatever text that label last held.
    ''' </summary>
    Private Sub FinishSearch()
        Timer1.Stop()
        StopWatch.Stop()


        Label1.Text = DataGridView1.Rows.Count.ToString + "  results  from  " + DBSearchCounts.ToString + "  items  " + lblstopwatch.Text
        ClearRowSelection()
        CtrlEna()
        GC.Collect()
    End Sub


    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick


    End Sub


    ''' <summary>
    ''' Column 0 is refilled with the 1-based row index on every paint, so the numbers follow the
    ''' current sort order. A number already right is left alone: setting a cell repaints it, and
    ''' under Mono that repaint would come back here without end.
    ''' </summary>
    Private Sub DataGridView1_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DataGridView1.RowPrePaint

        ' Equals compares the boxed cell value with the Integer, so a cell holding the same number
        ' as text counts as different and is overwritten once.
        If e.RowIndex >= 0 AndAlso Not Equals(DataGridView1.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then
            DataGridView1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        End If

    End Sub

    ''' <summary>
    ''' The elapsed time uses floored TotalHours, so runs longer than a day keep counting. For
    ''' example, 26 h 3 min 4 s 50 ms gives "26:03:04:50". Milliseconds use at least two digits, so
    ''' 5 ms shows as "05" and 250 ms as "250".
    ''' </summary>
    Private Sub AutoNumberRowsForGridView()
        Dim ts As TimeSpan = StopWatch.Elapsed
        lblstopwatch.Text = "( " & [String].Format("{0:00}:{1:00}:{2:00}:{3:00}", Math.Floor(ts.TotalHours), ts.Minutes, ts.Seconds, ts.Milliseconds) & " )"
        Label1.Text = targetrestore.Items.Count.ToString + "  results  from  " + UXZ.ToString + "  items  " + lblstopwatch.Text.ToString
        Me.Text = "W8 Sidebar Searcher"
        Timer1.Stop()
        Timer2.Stop()
        StopWatch.Stop()
        DBStopWatchCON.Stop()
        Me.Text = "W8 Sidebar Searcher"

        ' RowComparer sets the new row order. The RowPrePaint handler then renumbers column 0 to
        ' match it.
        DataGridView1.Sort(New RowComparer(System.Windows.Forms.SortOrder.Ascending))
        ClearRowSelection()
        CtrlEna()
        djend.Text = ""
        targetrestore.Items.Clear()
        infoReader = Nothing
        dirinfReader = Nothing
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Decides where a rebuild goes, based on the first line of the settings file. A folder holding
    ''' both files is rebuilt in place. A non-empty line whose files are missing goes to
    ''' TryOldFolder. A file of at most 3 bytes, or a missing one, leads to choosing a folder.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If IO.File.Exists(settdbpath) Then
            secinfRead = My.Computer.FileSystem.GetFileInfo(settdbpath)

            If secinfRead.Length > 3 Then

                Dim xdy As String
                Dim tgf As New IO.StreamReader(settdbpath)
                xdy = tgf.ReadLine
                tgf.DiscardBufferedData()
                tgf.Close()

                If xdy = "" And Not GetDBFilesExist(xdy) Then
                    ChooseDataBaseFolder()
                ElseIf xdy <> "" And Not GetDBFilesExist(xdy) Then
                    TryOldFolder(xdy)
                ElseIf xdy <> "" And GetDBFilesExist(xdy) Then
                    ' These assign the form fields, which RefreshDataBase and WriteDataBaseFiles
                    ' later write to.
                    cdb = xdy + "\W8SearcherDB.db"
                    cdbauto = xdy + "\ACN DataBase.db"
                    RefreshDataBase()
                End If
            ElseIf secinfRead.Length <= 3 Then
                ChooseDataBaseFolder()
            End If

        ElseIf Not IO.File.Exists(settdbpath) Then
            ' File.Create returns an open stream; disposing it closes the new empty file so later
            ' writers can open it.
            IO.File.Create(settdbpath).Dispose()
            ChooseDataBaseFolder()
        End If
        Timer2.Interval = 100
        basedat.Text = ""
        djend.Text = ""
    End Sub

    ''' <summary>
    ''' Recovers a stored path whose database files are missing. If the path is an existing file,
    ''' its directory is reused; otherwise the path itself is treated as the folder. In both cases
    ''' the last folder name must be "W8 Searcher DataBase" before the empty files are created and
    ''' rebuilt. Any exception, including File.Create on a folder that does not exist, falls back to
    ''' ChooseDataBaseFolder.
    ''' </summary>
    Private Sub TryOldFolder(ByRef fr As String)
        Try

            If File.Exists(fr) Then
                Dim owow As String
                ' For example, "D:\x\W8 Searcher DataBase\W8SearcherDB.db" gives "D:\x\W8 Searcher
                ' DataBase\", with the trailing backslash that EndsWith on the next line needs.
                owow = Path.GetDirectoryName(fr) + "\"
                If IO.Directory.Exists(owow) And owow.EndsWith("W8 Searcher DataBase\") Then
                    Dim writ As New IO.StreamWriter(settdbpath, False)
                    ' The folder is stored with a trailing backslash, so later appends of
                    ' "\W8SearcherDB.db" produce a doubled separator, which Windows path handling
                    ' accepts.
                    writ.WriteLine(owow)
                    writ.Flush()
                    writ.Close()
                    cdb = owow + "W8SearcherDB.db"
                    cdbauto = owow + "ACN DataBase.db"

                    ' Creating the files truncates both to empty before RefreshDataBase writes
                    ' them again.
                    IO.File.Create(cdb).Dispose()
                    IO.File.Create(cdbauto).Dispose()
                    Application.DoEvents()
                    Thread.Sleep(100)
                    If GetDBFilesExist(owow) Then
                        RefreshDataBase()
                    End If

                Else
                    ChooseDataBaseFolder()
                End If
                Exit Sub
            ElseIf Not File.Exists(fr) Then

                ' Only the parent folder is checked here, so File.Create throws if fr itself does
                ' not exist, and the Catch block then asks for a folder.
                If IO.Directory.Exists(Path.GetDirectoryName(fr)) And fr.EndsWith("W8 Searcher DataBase") Then
                    cdb = fr + "\W8SearcherDB.db"
                    cdbauto = fr + "\ACN DataBase.db"

                    IO.File.Create(cdb).Dispose()
                    IO.File.Create(cdbauto).Dispose()
                    Application.DoEvents()
                    Thread.Sleep(100)
                    If GetDBFilesExist(fr) Then
                        RefreshDataBase()
                    End If

                Else
                    ChooseDataBaseFolder()
                End If

                Exit Sub

            End If
        Catch ex As Exception
            ChooseDataBaseFolder()

        End Try

    End Sub
    Private Sub MissingDBFiles(ByRef srp As String)

    End Sub
    ''' <summary>
    ''' True only when both database files exist under sr. And evaluates both tests every time.
    ''' </summary>
    Private Function GetDBFilesExist(ByRef sr As String) As Boolean

        If IO.File.Exists(sr + "\W8SearcherDB.db") And IO.File.Exists(sr + "\ACN DataBase.db") Then

            Return True

        End If
        Return False
    End Function

    ''' <summary>
    ''' Each tick disables the controls and adds one to KOUNT. VerifyDataBase runs when KOUNT
    ''' reaches exactly 3, and it stops this timer.
    ''' </summary>
    Private Sub Timer10_Tick(sender As Object, e As EventArgs) Handles Timer10.Tick
        DisaCtrl()
        CollectCounts(1)
    End Sub

    Private Sub CollectCounts(ByRef XX As Integer)
        KOUNT += XX
        If KOUNT = 3 Then
            VerifyDataBase()
        End If
    End Sub

    ''' <summary>
    ''' Startup check. A missing or empty settings file calls FirstTimeUseDB, and one of 1 to 3
    ''' bytes calls DBGetsWrong. Otherwise the first line is taken as the folder: the folder with
    ''' both files goes to PathToDBok, and the folder with a file missing goes to DBGetsWrong. A
    ''' path that is a file rather than a folder goes to ErrorDBNotExist, and anything else goes to
    ''' DBGetsWrong.
    ''' </summary>
    Private Sub VerifyDataBase()
        Timer10.Stop()
        If File.Exists(settdbpath) Then

            firstinfRead = My.Computer.FileSystem.GetFileInfo(settdbpath.ToString)
            Dim rw As Long
            rw = firstinfRead.Length   ' file length in bytes
            If rw > 3 Then


                ' These locals hide the form fields of the same names, so this method leaves the
                ' fields unchanged and passes the paths on as arguments.
                Dim cdb As String
                Dim cdbauto As String

                Dim reader As New IO.StreamReader(settdbpath)

                ' With more than 3 bytes in the file, ReadLine returns a line, possibly empty,
                ' rather than Nothing, so ToString does not see Nothing.
                Dim fir4 As String = reader.ReadLine.ToString
                reader.DiscardBufferedData()
                reader.Close()

                cdb = fir4 + "\W8SearcherDB.db"
                cdbauto = fir4 + "\ACN DataBase.db"


                If IO.Directory.Exists(fir4) Then

                    ' When either of the two files is missing, the database is reported as wrong.
                    If IO.File.Exists(cdb) And IO.File.Exists(cdbauto) Then

                        PathToDBok(cdb, cdbauto, fir4)

                    Else
                        DBGetsWrong()

                    End If

                ElseIf Not IO.Directory.Exists(fir4) Then

                    If IO.File.Exists(fir4) Then
                        ErrorDBNotExist()
                    Else
                        DBGetsWrong()
                    End If

                End If
            ElseIf IO.File.Exists(settdbpath) And rw <= 3 Then
                If rw < 1 Then
                    FirstTimeUseDB()
                ElseIf rw >= 1 Then
                    DBGetsWrong()
                End If
            End If
        ElseIf Not File.Exists(settdbpath) Then
            FirstTimeUseDB()
        End If

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Starts the load on its own background thread and returns at once, then deletes "Searcher4
    ''' DataBase.db" from the folder while the load runs.
    ''' </summary>
    Private Sub PathToDBok(ByVal ccf As String, ByVal bmf As String, ByVal oldfip As String)

        DBSearchCounts = 0

        Dim e1 As String

        Dim xc As New Thread(Sub() setcheck(oldfip, ccf, bmf))

        xc.IsBackground = True
        xc.Priority = ThreadPriority.Highest
        xc.Start()


        e1 = oldfip + "\Searcher4 DataBase.db"
        If File.Exists(e1) Then
            File.Delete(e1)
        End If


    End Sub

    Private Sub setcheck(ByVal oldfip As String, ByVal ccf As String, ByVal bmf As String)
        PathToDBokStart(ccf, bmf, oldfip)
    End Sub

    ''' <summary>
    ''' Runs on the background thread. It hands each database file and its target list to
    ''' ReadingDataBaseFiles, and queues the UI refill only after both calls return.
    ''' </summary>
    Private Sub PathToDBokStart(ByVal ccf As String, ByVal bmf As String, ByVal oldfip As String)
        ReadingDataBaseFiles.rdatbsebas(ccf, DATABASELIST)

        ReadingDataBaseFiles.rdatautofil(bmf, autoreserve)

        ThreadPool.QueueUserWorkItem(AddressOf READSLCHDB)

    End Sub

    Private Sub READSLCHDB(ByVal state As Object)
        PathToDBokEnding()
    End Sub

    ''' <summary>
    ''' Moves AutoCompRefill onto the UI thread and swallows any exception.
    ''' </summary>
    Private Sub PathToDBokEnding()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New AutoCompRefillCallback(AddressOf AutoCompRefill))
                Exit Sub
            End If
            AutoCompRefill()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the staged autoreserve entries into AutoComp, then clears autoreserve so the next
    ''' load starts empty. The item count comes from DATABASELIST as it stands now.
    ''' </summary>
    Private Sub AutoCompRefill()
        Dim es As String

        For Each es In autoreserve

            AutoComp.Add(es)

        Next
        DBSearchCounts = DATABASELIST.Count

        Label1.Text = "DataBase Contains :  " + DBSearchCounts.ToString + "  items  "
        CtrlEna()
        ' RefreshDataBase unchecks CheckBox2 at its start, and each completed load checks it again
        ' here or in CleanAfterDB.
        CheckBox2.CheckState = CheckState.Checked
        autoreserve.Clear()
    End Sub


    ''' <summary>
    ''' Fills a shared message template: the first six lines of RichTextBox3 must exist, or indexing
    ''' throws. Replace only acts where a "*" is still present, so a line already filled stays as it
    ''' is on later calls unless the template is reset.
    ''' </summary>
    Private Sub ErrorDBNotExist()
        Dim data() As String = W8SidebarMessage.RichTextBox3.Lines
        data(0) = data(0).Replace("*", " ")
        data(1) = data(1).Replace("*", "Starting with this release, search engine mechanism has been changed.")
        data(2) = data(2).Replace("*", "Now it is much faster, uses less CPU and offers the advantage of using")
        data(3) = data(3).Replace("*", "the autocomplete function. ")
        data(4) = data(4).Replace("*", "To use the new search engine, please refresh the database by clicking")
        data(5) = data(5).Replace("*", "the ""Refresh Data Base"" button.")

        W8SidebarMessage.RichTextBox3.Lines = data
        W8SidebarMessage.RichTextBox3.SelectAll()
        W8SidebarMessage.RichTextBox3.SelectionAlignment = HorizontalAlignment.Center
        W8SidebarMessage.RichTextBox2.Visible = False
        W8SidebarMessage.RichTextBox1.Visible = False
        W8SidebarMessage.RichTextBox3.Visible = True

        ' Pending messages are pumped and the controls re-enabled before the modal dialog blocks
        ' this thread.
        Application.DoEvents()
        CtrlEna()
        W8SidebarMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same template pattern as ErrorDBNotExist, with text asking for a refresh after a bad or
    ''' incomplete database.
    ''' </summary>
    Private Sub DBGetsWrong()

        Dim data() As String = W8SidebarMessage.RichTextBox3.Lines
        data(0) = data(0).Replace("*", " ")
        data(1) = data(1).Replace("*", "It seems that something was wrong with the W8 Searcher database.")
        data(2) = data(2).Replace("*", " ")
        data(3) = data(3).Replace("*", "Please refresh the database by clicking")
        data(4) = data(4).Replace("*", " ")
        data(5) = data(5).Replace("*", "the ""Refresh Data Base"" button.")

        W8SidebarMessage.RichTextBox3.Lines = data
        W8SidebarMessage.RichTextBox3.SelectAll()
        W8SidebarMessage.RichTextBox3.SelectionAlignment = HorizontalAlignment.Center
        W8SidebarMessage.RichTextBox2.Visible = False
        W8SidebarMessage.RichTextBox1.Visible = False
        W8SidebarMessage.RichTextBox3.Visible = True

        Application.DoEvents()
        CtrlEna()
        W8SidebarMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same template pattern, shown when the settings file is missing or empty.
    ''' </summary>
    Private Sub FirstTimeUseDB()

        Dim data() As String = W8SidebarMessage.RichTextBox3.Lines
        data(0) = data(0).Replace("*", " ")
        data(1) = data(1).Replace("*", "It seems like this is the first time you use the W8 Searcher.")
        data(2) = data(2).Replace("*", " ")
        data(3) = data(3).Replace("*", "To use the new search engine, please create the database by clicking")
        data(4) = data(4).Replace("*", " ")
        data(5) = data(5).Replace("*", "the ""Refresh Data Base"" button.")

        W8SidebarMessage.RichTextBox3.Lines = data
        W8SidebarMessage.RichTextBox3.SelectAll()
        W8SidebarMessage.RichTextBox3.SelectionAlignment = HorizontalAlignment.Center
        W8SidebarMessage.RichTextBox2.Visible = False
        W8SidebarMessage.RichTextBox1.Visible = False
        W8SidebarMessage.RichTextBox3.Visible = True

        Application.DoEvents()
        CtrlEna()
        W8SidebarMessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' On OK, creates "W8 Searcher DataBase" under the chosen folder, stores that path (without a
    ''' trailing backslash) as the first line of the settings file, and creates both files empty. It
    ''' then rebuilds and deletes any "Searcher4 DataBase.db" there. Cancel only re-enables the
    ''' controls; other dialog results do nothing.
    ''' </summary>
    Private Sub ChooseDataBaseFolder()
        FolderBrowserDialog1.Description = Space(32) & "" & """Create Data Base""" & vbCrLf & Space(10) & "Select a directory where you want to keep" & vbCrLf & Space(30) & "W8 Searcher DataBase"
        Dim dlgres As Windows.Forms.DialogResult = FolderBrowserDialog1.ShowDialog()
        If dlgres = Windows.Forms.DialogResult.OK Then
            DisaCtrl()
            Dim writer As IO.StreamWriter
            Dim par As String

            ' The new paths are kept in the prov fields and copied to cdb and cdbauto only after
            ' both files are confirmed to exist.
            cdbprov = FolderBrowserDialog1.SelectedPath + "\W8 Searcher DataBase\" + "W8SearcherDB.db"
            cdbautoprov = FolderBrowserDialog1.SelectedPath + "\W8 Searcher DataBase\" + "ACN DataBase.db"

            DBFolder = FolderBrowserDialog1.SelectedPath + "\W8 Searcher DataBase"

            Try

                If Not IO.Directory.Exists(FolderBrowserDialog1.SelectedPath + "\W8 Searcher DataBase") Then
                    My.Computer.FileSystem.CreateDirectory(FolderBrowserDialog1.SelectedPath.ToString + "\W8 Searcher DataBase")
                End If
                writer = New IO.StreamWriter(settdbpath, False)
                writer.WriteLine(DBFolder)
                writer.Flush()
                writer.Close()

                IO.File.Create(cdbprov).Dispose()
                IO.File.Create(cdbautoprov).Dispose()

                Application.DoEvents()
                If (IO.File.Exists(cdbprov) And IO.File.Exists(cdbautoprov)) Then

                    cdb = cdbprov
                    cdbauto = cdbautoprov

                    RefreshDataBase()

                End If
                par = DBFolder + "\Searcher4 DataBase.db"
                If File.Exists(par) Then
                    File.Delete(par)
                End If
                ' The controls are disabled again after RefreshDataBase returns with its threads
                ' running; CleanAfterDB re-enables them when the load finishes.
                DisaCtrl()
            Catch ex As Exception
                CtrlEna()
                MessageBox.Show(ex.Message)
            End Try
        ElseIf dlgres = Windows.Forms.DialogResult.Cancel Then
            CtrlEna()
            TextBox1.Select()

        End If

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1.PerformClick()
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged


        ' Emptying the box clears the result grid. RefreshDataBase also triggers this by setting
        ' the text to "".
        If TextBox1.TextLength = 0 Then
            DataGridView1.Rows.Clear()

        End If
    End Sub

    Private Sub TextBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.DoubleClick
        If TextBox1.TextLength <> 0 Then
            TextBox1.SelectAll()
        End If
    End Sub

    Private Sub TextBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.MouseEnter
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' Resets every shared list, counter and label, then starts one background scan per ready
    ''' drive. Each thread gets its own pair of ArrayLists, which are also registered in DGVStrings
    ''' and DirFilNames so ENDCOUNTDRIV can merge them once all threads report. Timer2 shows the
    ''' progress meanwhile.
    ''' </summary>
    Private Sub RefreshDataBase()

        dlist.Items.Clear()
        dblist.Clear()
        temptarg.Items.Clear()
        targetrestore.Items.Clear()
        DataGridView1.Rows.Clear()
        Timer2.Interval = 100
        basedat.Text = ""
        TextBox1.Text = ""
        DBStopWatchCON.Reset()
        Me.Text = "00:00:00:000"
        CNTFINTHR = 0

        CheckBox2.CheckState = CheckState.Unchecked
        ThreadList.Clear()

        ProvizFullList.Clear()
        ProvNamesList.Clear()
        DGVStrings.Clear()
        DirFilNames.Clear()


        DATABASELIST.Clear()
        AutoComp.Clear()
        DBItemsCount = 0

        DrivesList.Clear()

        DrvCount = 0
        ThreadsCount = 0

        Application.DoEvents()
        ' This sleep blocks the UI thread for half a second after pumping pending messages.
        Thread.Sleep(500)

        DisaCtrl()

        For Each di As IO.DriveInfo In trdrives
            If di.IsReady Then
                Dim inf As IO.DriveInfo
                inf = My.Computer.FileSystem.GetDriveInfo(di.ToString)
                Dim ec As String
                ec = di.ToString
                Dim hvhv() As String
                ' For example, "C:\" splits into "C:" and "", which gives chardrive "C:\".
                hvhv = ec.Split("\")
                Dim chardrive As String
                chardrive = hvhv(0).Trim("\") + "\"
                DrivesList.Add(chardrive)
            End If
        Next

        ' DrvCount is fixed before any thread starts, so the finish test in ENDCOUNTDRIV compares
        ' against the full number of drives.
        DrvCount = DrivesList.Count

        Dim trt As Thread
        For Each esq As String In DrivesList
            Dim DGVstr As ArrayList
            Dim FilNamesList As ArrayList
            DGVstr = New ArrayList()
            DGVstr.Clear()


            FilNamesList = New ArrayList()
            FilNamesList.Clear()
            DirFilNames.Add(FilNamesList)
            DGVStrings.Add(DGVstr)

            trt = New Thread(Sub() ScanDriveToDataBase(esq, DGVstr, FilNamesList))
            trt.IsBackground = True

            trt.Priority = ThreadPriority.Highest
            ThreadList.Add(trt)
            trt.Start()

        Next

        Timer2.Start()
        DBStopWatchCON.Start()

    End Sub

    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    Private Sub ScanDriveToDataBase(ByRef GH As String, ByRef VYL As ArrayList, ByRef TZ As ArrayList)
        ' After SCRDB returns for this drive, the completion is counted on a thread-pool thread.
        SearchAndCreateDataBase.SCRDB(GH, VYL, TZ)
        ThreadPool.QueueUserWorkItem(AddressOf FILDBFILES)

    End Sub

    ''' <summary>
    ''' One drive's scan has finished; COUNTDRIV merges the lists once every drive has reported.
    ''' </summary>
    Private Sub FILDBFILES(ByVal state As Object)
        COUNTDRIV()
    End Sub

    Private Sub COUNTDRIV()
        ' ENDCOUNTDRIV compares the field ThreadsCount, not its argument, with DrvCount.
        ThreadsCount += 1
        ENDCOUNTDRIV(ThreadsCount)
    End Sub


    Private Sub ENDCOUNTDRIV(ByRef SE As Integer)


        ' Only the report that brings the count to DrvCount merges the lists. With three ready
        ' drives, that is the third completion.
        If ThreadsCount = DrvCount Then


            For Each elm As ArrayList In DGVStrings
                ProvizFullList.AddRange(elm)
            Next
            For Each elm As ArrayList In DirFilNames
                ProvNamesList.AddRange(elm)
            Next

            Try
                ' ArrayList.Sort uses the default comparer and throws if the elements cannot be
                ' compared. The exception is swallowed, and the list keeps its merge order.
                ProvizFullList.Sort()
            Catch ex As Exception

            End Try
            Try
                ProvNamesList.Sort()
            Catch ex As Exception

            End Try

            ' The files are written and reloaded on the UI thread.
            If Me.InvokeRequired Then
                Me.Invoke(New WRITEDB(AddressOf WriteDataBaseFiles))
                Exit Sub
            Else
                WriteDataBaseFiles()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Overwrites both files with one line per element of the merged lists. Because this runs on
    ''' the UI thread, InvokeRequired is False and CLLISTFIL runs directly.
    ''' </summary>
    Private Sub WriteDataBaseFiles()

        Dim d As String
        Dim dWriter As New IO.StreamWriter(cdb, False)

        For Each d In ProvizFullList

            dWriter.WriteLine(d)
        Next
        dWriter.Flush()
        dWriter.Close()


        Dim f As String
        Dim fWriter As New IO.StreamWriter(cdbauto, False)

        For Each f In ProvNamesList
            fWriter.WriteLine(f)
        Next

        fWriter.Flush()
        fWriter.Close()

        If Me.InvokeRequired Then
            Me.Invoke(New WRITEDB(AddressOf CLLISTFIL))
        Else
            CLLISTFIL()

        End If


    End Sub

    ''' <summary>
    ''' Ends the rebuild: aborts any scan thread still alive, stops the progress display, and
    ''' empties the per-drive and merged lists. From here the data exists only in the two files,
    ''' which RefillDataBaseAC reads back.
    ''' </summary>
    Private Sub CLLISTFIL()

        ThreadsStoping()
        Timer2.Stop()
        DBStopWatchCON.Stop()

        For Each ffrr As ArrayList In DGVStrings
            ffrr.Clear()
        Next
        For Each nnrr As ArrayList In DirFilNames
            nnrr.Clear()
        Next

        DGVStrings.Clear()
        DirFilNames.Clear()

        ProvizFullList.Clear()
        ProvNamesList.Clear()
        Application.DoEvents()

        If Me.InvokeRequired Then
            Me.Invoke(New WRITEDB(AddressOf RefillDataBaseAC))
            Exit Sub
        Else
            RefillDataBaseAC()

        End If

    End Sub

    Private Sub RefillDataBaseAC()
        ' If either file is missing, nothing is loaded and CleanAfterDB is not called.
        If IO.File.Exists(cdb) And IO.File.Exists(cdbauto) Then

            Dim fs As String
            Dim readf As New IO.StreamReader(cdb)
            Do While readf.Peek <> -1
                fs = readf.ReadLine
                ' Each line becomes one entry split on commas. For example, "a,b,c" becomes
                ' {"a","b","c"}, and the searches compare element 1, "b".
                Dim x() As String = fs.Split(",")

                DATABASELIST.Add(x)

            Loop
            readf.DiscardBufferedData()
            readf.Close()
            Dim f1 As String
            Dim readf1 As New IO.StreamReader(cdbauto)
            Do While readf1.Peek <> -1
                f1 = readf1.ReadLine
                AutoComp.Add(f1)
            Loop
            readf1.DiscardBufferedData()
            readf1.Close()
            If Me.InvokeRequired Then
                Me.Invoke(New WRITEDB(AddressOf CleanAfterDB))
                Exit Sub
            Else
                CleanAfterDB()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Aborts each scan thread that is still alive. An exception ends the loop silently.
    ''' </summary>
    Private Sub ThreadsStoping()
        Try
            For Each threadkill As Thread In ThreadList
                If threadkill.IsAlive Then
                    threadkill.Abort()
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Shows the loaded count, re-enables the controls and forces a full garbage collection.
    ''' </summary>
    Private Sub CleanAfterDB()
        DBSearchCounts = DATABASELIST.Count
        Label1.Text = "DataBase Contains :  " + DBSearchCounts.ToString + "  items  "

        CtrlEna()
        CheckBox2.CheckState = CheckState.Checked

        Application.DoEvents()

        GC.Collect()
    End Sub
    ''' <summary>
    ''' Timer is used as a counter for user's understand
    ''' </summary>

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Runs every Timer2.Interval milliseconds (100, as set before each rebuild) and shows
        ' DBItemsCount with the rebuild's elapsed time.
        Dim ts As TimeSpan = DBStopWatchCON.Elapsed

        Label1.Text = ReturnDBCountAndTimeSpan(ts)

        Me.Text = "W8 Searcher"

    End Sub

    Private Function ReturnDBCountAndTimeSpan(ByVal elapsed As TimeSpan) As String
        Try
            ' For example, 1 h 2 min 3 s 45 ms gives "01:02:03:45". Any formatting failure returns
            ' an empty label text.
            Return DBItemsCount.ToString + "  items  ( " & [String].Format("{0:00}:{1:00}:{2:00}:{3:00}", Math.Floor(elapsed.TotalHours), elapsed.Minutes, elapsed.Seconds, elapsed.Milliseconds) & " )"
        Catch ex As Exception
            Return ""

        End Try

    End Function

End Class

End Namespace
