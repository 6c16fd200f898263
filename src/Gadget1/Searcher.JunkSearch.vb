' Runs a junk-file scan and an invalid-registry-key view on one form, with Button5 choosing
' between them by whether Panel2 is visible. The file scan first resets shared lists, counters and
' grids on the UI thread. It then chains threads: one walks C:\Users, then one thread per enabled
' category fills its own ArrayList. Each category reports to QitAllTrd when it finishes or is
' skipped, and the eighth report starts a sorting thread whose result is marshalled back to fill,
' sort and total DataGridView1. During the scan, mouse handlers on most controls send focus to
' Panel1, and ProgBarTimer drives the progress bar and the elapsed-time label.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.Threading

Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the whole row on a cell click; header cells report RowIndex -1 and are skipped, and
    ''' any exception is swallowed.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If e.RowIndex > -1 Then
                DataGridView1.Rows(e.RowIndex).Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Expands a grid entry's six-character prefix (such as "HKLM: ") into the full hive name. If a
    ''' backslash follows the prefix, Substring(7) drops it as well, so exactly one separator
    ''' remains. For example, "HKCU: \Software\A" becomes "HKEY_CURRENT_USER\Software\A", and "HKLM:
    ''' Software\A" becomes "HKEY_LOCAL_MACHINE\Software\A". Prefixes not in the list are returned
    ''' unchanged. Input shorter than six characters makes Substring throw.
    ''' </summary>
    Private Function GetRealRegKey(ByVal rgk As String) As String
        If rgk.Substring(6).StartsWith("\") Then
            If rgk.StartsWith("HKCU: ") Then
                rgk = "HKEY_CURRENT_USER\" + rgk.Substring(7)
            ElseIf rgk.StartsWith("HKUS: ") Then
                rgk = "HKEY_USERS\" + rgk.Substring(7)
            ElseIf rgk.StartsWith("HKLM: ") Then
                rgk = "HKEY_LOCAL_MACHINE\" + rgk.Substring(7)
            ElseIf rgk.StartsWith("HKCR: ") Then
                rgk = "HKEY_CLASSES_ROOT\" + rgk.Substring(7)
            End If
        Else
            If rgk.StartsWith("HKCU: ") Then
                rgk = "HKEY_CURRENT_USER\" + rgk.Substring(6)
            ElseIf rgk.StartsWith("HKUS: ") Then
                rgk = "HKEY_USERS\" + rgk.Substring(6)
            ElseIf rgk.StartsWith("HKLM: ") Then
                rgk = "HKEY_LOCAL_MACHINE\" + rgk.Substring(6)
            ElseIf rgk.StartsWith("HKCR: ") Then
                rgk = "HKEY_CLASSES_ROOT\" + rgk.Substring(6)
            End If
        End If
        Return rgk
    End Function

    ''' <summary>
    ''' In the file view, column 1 holds a file path. In the registry view, it holds a prefixed key,
    ''' which is expanded and stored as Regedit's LastKey so that regedit opens at that key.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        If Panel2.Visible = False Then
            Try
                If DataGridView1.SelectedRows.Count > 0 Then
                    Dim SelectedAddedFile As String = DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString
                    ' The quotes keep paths with spaces whole, and "/select," makes Explorer open
                    ' the folder with the file highlighted.
                    Shell("explorer /select,""" + SelectedAddedFile + """", vbNormalFocus)
                End If
            Catch ex As Exception

            End Try
        ElseIf Panel2.Visible = True Then
            Dim Reg As Boolean
            Dim regstr As String = GetRealRegKey(DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString)
            ' The key is written before regedit is started, because regedit reads LastKey when it
            ' launches.
            Reg = WriteToRegistry(RegistryHive.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit\", "LastKey", regstr)
            Try
                Process.Start("regedit")
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Picks a unit by thresholds and shifts i right by ten bits fewer than that unit needs. The
    ''' final Double division by 1024 keeps the fraction. For example, 1,572,864 reaches the MB
    ''' branch: 1,572,864 &gt;&gt; 10 = 1536, and 1536 / 1024 = 1.5, giving "1.5 MB". In the KB
    ''' branch no shift is applied, so 1536 / 1024 gives "1.5 KB".
    ''' </summary>
    Public Function GetSizeReadable(ByVal i As Long) As String
        Dim readable As Double
        Dim sign As String = (If(i < 0, "-", ""))
        readable = (If(i < 0, -i, i))
        Dim suffix As String
        If (i >= 1152921504606846976) Then
            suffix = "EB"
            readable = (i >> 50)
        Else
            If (i >= 1125899906842624) Then
                suffix = "PB"
                readable = (i >> 40)
            Else
                If (i >= 1099511627776) Then
                    suffix = "TB"
                    readable = (i >> 30)
                Else
                    If (i >= 1073741824) Then
                        suffix = "GB"
                        readable = (i >> 20)
                    Else
                        If (i >= 1048576) Then
                            suffix = "MB"
                            readable = (i >> 10)
                        Else
                            If (i >= 1024) Then
                                suffix = "KB"
                                readable = i
                            Else
                                ' Below 1024 the value is formatted directly with the custom
                                ' pattern "0 B", so 512 gives "512 B".
                                Return i.ToString(sign + Convert.ToString("0 B"))
                            End If
                        End If
                    End If
                End If
            End If
        End If
        readable = (readable / 1024)
        ' "0.### " keeps up to three decimals without trailing zeros, and its trailing space
        ' separates the number from the unit.
        Return Convert.ToString(sign + readable.ToString("0.### ")) + suffix
    End Function

    ''' <summary>
    ''' Handles both CheckedChanged and CheckStateChanged so the caption follows either event; the
    ''' Indeterminate state leaves the text unchanged.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox1.CheckStateChanged
        If CheckBox1.CheckState = CheckState.Checked Then
            CheckBox1.Text = "Matching exactly"
        ElseIf CheckBox1.CheckState = CheckState.Unchecked Then
            CheckBox1.Text = " Containing"
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' With Panel2 hidden, the button starts the file scan; with Panel2 visible, it restarts the
    ''' registry check.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Panel2.Visible = False Then
            StartSearchForJunkThread()

        ElseIf Panel2.Visible = True Then
            ' Resets the counter, label, text box, grid and both key lists before REGYCln, so the
            ' new run starts from empty lists.
            checkerwho = 0
            Label9.Visible = False
            TextBox2.Text = ""
            Label6.Text = "  Invalid Registry Keys"
            DataGridView1.Rows.Clear()
            ReservedRegistryList.Clear()
            ListOfJunkRegForMain.Clear()
            REGYCln()
        End If
    End Sub

    ''' <summary>
    ''' Clears each list in its own Try so that one failure does not skip the others. DoEvents lets
    ''' the emptied grid and labels repaint before StartSchAllTmp does its heavier setup.
    ''' </summary>
    Public Sub StartSearchForJunkThread()
        Try
            JunkList.Items.Clear()

        Catch ex As Exception

        End Try
        Try

            lbb.Items.Clear()
        Catch ex As Exception

        End Try
        Try

            aLLlbb.Items.Clear()
        Catch ex As Exception

        End Try
        Label6.Text = "0 Bytes in 0 items"
        AnounceTmp.Text = ""
        djk = 0
        fqr = 0
        DataGridView1.Rows.Clear()
        Application.DoEvents()
        StartSchAllTmp()


    End Sub

    ''' <summary>
    ''' GetNextControl with forward=True walks every control on the form in tab order, including
    ''' controls inside containers. The same handler is attached to three mouse events on all
    ''' controls except the grid, Button2 and Button3, and Button5's caption then shows "Wait...".
    ''' SrchRemoveMuseEnterHandlers must use the same exclusions and events, because RemoveHandler
    ''' only detaches delegates that were added. Calling this method twice without a removal in
    ''' between attaches the handler twice.
    ''' </summary>
    Private Sub SrchAddwMuseEnterHandlers()
        Dim searchctrl As Control = Me.GetNextControl(Me, True)
        Do Until searchctrl Is Nothing
            If searchctrl.Name <> "DataGridView1" And searchctrl.Name <> "Button2" And searchctrl.Name <> "Button3" Then
                AddHandler searchctrl.MouseDown, AddressOf SrchCtrl_MouseClick
                AddHandler searchctrl.MouseDoubleClick, AddressOf SrchCtrl_MouseClick
                AddHandler searchctrl.MouseClick, AddressOf SrchCtrl_MouseClick
            End If
            searchctrl = Me.GetNextControl(searchctrl, True)
        Loop
        Button5.Text = "Wait..."
        Button5.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Mirrors SrchAddwMuseEnterHandlers event for event and restores Button5's "Analyze" caption.
    ''' It is called from AlRstFinJobb when the scan ends.
    ''' </summary>
    Private Sub SrchRemoveMuseEnterHandlers()
        Dim searchctrl As Control = Me.GetNextControl(Me, True)
        Do Until searchctrl Is Nothing
            If searchctrl.Name <> "DataGridView1" And searchctrl.Name <> "Button2" And searchctrl.Name <> "Button3" Then
                RemoveHandler searchctrl.MouseDown, AddressOf SrchCtrl_MouseClick
                RemoveHandler searchctrl.MouseDoubleClick, AddressOf SrchCtrl_MouseClick
                RemoveHandler searchctrl.MouseClick, AddressOf SrchCtrl_MouseClick
            End If
            searchctrl = Me.GetNextControl(searchctrl, True)
        Loop
        Button5.Text = "Analyze"
        Button5.ForeColor = Color.MediumSeaGreen
    End Sub


    ''' <summary>
    ''' Every mouse press or click on a covered control moves focus to Panel1.
    ''' </summary>
    Private Sub SrchCtrl_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cw As Control = CType(sender, Control)
        Panel1.Select()
    End Sub

    ''' <summary>
    ''' The registry work's own pair, like SrchAddwMuseEnterHandlers but with its own target, so
    ''' removing one pair never detaches the other's handlers. Captions are left as they are.
    ''' </summary>
    Private Sub AddwMouseEnterHandlers()
        ' Unlike the search pair, this pair attaches no MouseClick handler, only MouseDown and
        ' MouseDoubleClick.
        Dim regctrl As Control = Me.GetNextControl(Me, True)
        Do Until regctrl Is Nothing
            If regctrl.Name <> "DataGridView1" And regctrl.Name <> "Button2" And regctrl.Name <> "Button3" Then
                AddHandler regctrl.MouseDown, AddressOf RegCtrl_MouseClick
                AddHandler regctrl.MouseDoubleClick, AddressOf RegCtrl_MouseClick
            End If
            regctrl = Me.GetNextControl(regctrl, True)
        Loop
    End Sub

    ''' <summary>
    ''' Must detach exactly the two events that AddwMouseEnterHandlers attached, with the same
    ''' exclusions.
    ''' </summary>
    Private Sub RemoveMouseEnterHandlers()
        Dim regctrl As Control = Me.GetNextControl(Me, True)
        Do Until regctrl Is Nothing
            If regctrl.Name <> "DataGridView1" And regctrl.Name <> "Button2" And regctrl.Name <> "Button3" Then
                RemoveHandler regctrl.MouseDown, AddressOf RegCtrl_MouseClick
                RemoveHandler regctrl.MouseDoubleClick, AddressOf RegCtrl_MouseClick
            End If
            regctrl = Me.GetNextControl(regctrl, True)
        Loop
    End Sub

    ''' <summary>
    ''' A separate method from SrchCtrl_MouseClick, so AddressOf yields a different delegate and
    ''' each Add/Remove pair only touches its own handlers.
    ''' </summary>
    Private Sub RegCtrl_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Select()
    End Sub

    ''' <summary>
    ''' Resets all shared scan state on the UI thread before the worker chain starts, because the
    ''' workers add to these lists and counters. stopfp = "zero" tells ProgBarTimer to show scaled
    ''' progress until EndSortingJunk sets "100%". ClassInvokerStoper is set to 3 here and back to 0
    ''' in AlRstFinJobb.
    ''' </summary>
    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Public Sub StartSchAllTmp()
        Label12.Visible = True
        SPBar1.Value = 0
        Label12.Text = "00' : 00'''"
        Dim Calm As Boolean = CloseAllThreads.TryClosingThreads
        Try
            FilesReservedList.Clear()
        Catch ex As Exception

        End Try
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
        djk = 0
        fqr = 0
        Try

            DataGridView1.Rows.Clear()
        Catch ex As Exception

        End Try
        AnounceTmp.Text = ""
        FallAll = 0
        Me.DirAList.Clear()
        Me.DirCList.Clear()
        Label6.Text = "0 Bytes in 0 items"
        Timer4.Stop()
        stopfp = "zero"
        Try
            FirstFileListBackUp.Rows.Clear()
        Catch ex As Exception

        End Try
        Try

            Form1.BKKDgv.Rows.Clear()
        Catch ex As Exception

        End Try
        Try
        Catch ex As Exception

        End Try
        XTIM = Now
        Try

            Form1.garbclean.Items.Clear()
        Catch ex As Exception

        End Try
        Try

            JunkList.Items.Clear()
        Catch ex As Exception

        End Try
        Try

            lbb.Items.Clear()
        Catch ex As Exception

        End Try
        Try

            aLLlbb.Items.Clear()
        Catch ex As Exception

        End Try
        RBSizeAndCount.Main()
        ' Handlers are attached before the thread starts, so clicks are redirected for the whole
        ' scan.
        SrchAddwMuseEnterHandlers()
        Try
            ' Each category list is emptied before the outer list is cleared, because
            ' ConditionalRun adds the same ArrayList objects to it again.
            For Each iList As ArrayList In ListOfTempList
                Try
                    iList.Clear()
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        ListOfTempList.Clear()
        CNTER = 0
        ' Reset here and Start at the end, so the elapsed time shown counts from zero for this
        ' run.
        JunkSearchStopwatch.Reset()
        ' FallAll must be zero, because QitAllTrd starts sorting only when its count reaches
        ' exactly 8 in this run.
        FallAll = 0
        FirstPGB = 0
        SecondPGB = 0
        ThirdPGB = 0
        arrTempIntFiles.Clear()
        arrHistoryFiles.Clear()
        arrCookiFiles.Clear()
        arrErrorFiles.Clear()
        arrWinlogFiles.Clear()
        arrDownWinUpdateFiles.Clear()
        arrAllTemporaryFiles.Clear()
        arrTemporaryJFiles.Clear()
        Try
            DataGridView1.Rows.Clear()
        Catch ex As Exception

        End Try
        SPBar1.ProgressBarColor = Color.PaleGreen
        Form1.ActivateRecyChecker = ""
        Application.DoEvents()
        ADFG = New Thread(AddressOf StartSearchingForJunk)
        ADFG.IsBackground = True
        ADFG.Priority = ThreadPriority.Highest
        PGBmax = 100
        ' The timer starts before the worker so the first ticks can already show progress.
        ProgBarTimer.Start()
        JunkSearchStopwatch.Start()
        ADFG.Start()
    End Sub
    ''' <summary>
    ''' Runs on ADFG. GTDRIR finishes its walk of C:\Users first, and only then is ConditionalRun
    ''' queued, so no category thread starts before the walk is done.
    ''' </summary>
    Private Sub StartSearchingForJunk()
        GettingFilesAndFolders.GTDRIR("C:\Users")
        ThreadPool.QueueUserWorkItem(AddressOf ConditionalRun)
    End Sub
    ''' <summary>
    ''' The all-temporary-files thread always runs. Each checked category gets its own thread, and
    ''' its list is added to ListOfTempList before the thread starts. Each unchecked category calls
    ''' QitAllTrd directly, so the count still reaches 8: one for the always-run thread plus one for
    ''' each of the seven checkboxes. A checkbox in the Indeterminate state takes neither branch and
    ''' adds nothing to FallAll.
    ''' </summary>
    Private Sub ConditionalRun()

        '****************ALL TEMP FILES*******************'
        AllTemporaryFiles = New Thread(AddressOf AllTempoFiles)
        AllTemporaryFiles.IsBackground = True
        AllTemporaryFiles.Priority = ThreadPriority.Highest
        ListOfTempList.Add(arrAllTemporaryFiles)
        AllTemporaryFiles.Start()
        '****************ALL TEMP FILES*******************'

        If CheckBox3.CheckState = CheckState.Checked Then
            TempIntFilesTH = New Thread(AddressOf TempInternetFiles)
            TempIntFilesTH.IsBackground = True
            TempIntFilesTH.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrTempIntFiles)
            TempIntFilesTH.Start()
        ElseIf CheckBox3.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox4.CheckState = CheckState.Checked Then
            HistoryFiles = New Thread(AddressOf HistoFiles)
            HistoryFiles.IsBackground = True
            HistoryFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrHistoryFiles)
            HistoryFiles.Start()
        ElseIf CheckBox4.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox5.CheckState = CheckState.Checked Then
            CookiFiles = New Thread(AddressOf CokiesFiles)
            CookiFiles.IsBackground = True
            CookiFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrCookiFiles)
            CookiFiles.Start()
        ElseIf CheckBox5.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox6.CheckState = CheckState.Checked Then
            ErrorFiles = New Thread(AddressOf ErrFiles)
            ErrorFiles.IsBackground = True
            ErrorFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrErrorFiles)
            ErrorFiles.Start()
        ElseIf CheckBox6.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox7.CheckState = CheckState.Checked Then
            WinlogFiles = New Thread(AddressOf WindowslogFiles)
            WinlogFiles.IsBackground = True
            WinlogFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrWinlogFiles)
            WinlogFiles.Start()
        ElseIf CheckBox7.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox8.CheckState = CheckState.Checked Then
            DownWinUpdateFiles = New Thread(AddressOf DownloadedWinUpdateFiles)
            DownWinUpdateFiles.IsBackground = True
            DownWinUpdateFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrDownWinUpdateFiles)
            DownWinUpdateFiles.Start()
        ElseIf CheckBox8.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
        If CheckBox9.CheckState = CheckState.Checked Then
            TemporaryJFiles = New Thread(AddressOf TempJFiles)
            TemporaryJFiles.IsBackground = True
            TemporaryJFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrTemporaryJFiles)
            TemporaryJFiles.Start()
        ElseIf CheckBox9.CheckState = CheckState.Unchecked Then
            QitAllTrd()
        End If
    End Sub

    ''' <summary>
    ''' Each category worker fills its own ArrayList through GettingFilesAndFolders and then queues
    ''' its report, which ends in QitAllTrd, on the thread pool.
    ''' </summary>
    Private Sub AllTempoFiles()
        GettingFilesAndFolders.ATFF(arrAllTemporaryFiles)
        ThreadPool.QueueUserWorkItem(AddressOf AllTempQit)
    End Sub
    Private Sub TempInternetFiles()
        GettingFilesAndFolders.InterFF(arrTempIntFiles)
        ThreadPool.QueueUserWorkItem(AddressOf TempIntQit)
    End Sub
    Private Sub HistoFiles()
        GettingFilesAndFolders.AllHist(arrHistoryFiles)
        ThreadPool.QueueUserWorkItem(AddressOf HistoQit)
    End Sub
    Private Sub CokiesFiles()
        GettingFilesAndFolders.AllCoooky(arrCookiFiles)
        ThreadPool.QueueUserWorkItem(AddressOf CokieQit)
    End Sub
    Private Sub ErrFiles()
        GettingFilesAndFolders.AllErrFils(arrErrorFiles)
        ThreadPool.QueueUserWorkItem(AddressOf ErrQit)
    End Sub
    Private Sub WindowslogFiles()
        GettingFilesAndFolders.AllWinPlusLogs(arrWinlogFiles)
        ThreadPool.QueueUserWorkItem(AddressOf WindowslogQit)
    End Sub
    Private Sub DownloadedWinUpdateFiles()
        GettingFilesAndFolders.AllDownWinUpdateFiles(arrDownWinUpdateFiles)
        ThreadPool.QueueUserWorkItem(AddressOf DownWinUpdatQit)
    End Sub
    Private Sub TempJFiles()
        GettingFilesAndFolders.AllFiAndFo(arrTemporaryJFiles)
        ThreadPool.QueueUserWorkItem(AddressOf TempJFilQit)
    End Sub

    ''' <summary>
    ''' All eight report methods do the same thing: they call QitAllTrd.
    ''' </summary>
    Private Sub AllTempQit()
        QitAllTrd()
    End Sub
    Private Sub TempIntQit()
        QitAllTrd()
    End Sub
    Private Sub HistoQit()
        QitAllTrd()
    End Sub
    Private Sub CokieQit()
        QitAllTrd()
    End Sub
    Private Sub ErrQit()
        QitAllTrd()
    End Sub
    Private Sub WindowslogQit()
        QitAllTrd()
    End Sub
    Private Sub TempJFilQit()
        QitAllTrd()
    End Sub
    Private Sub DownWinUpdatQit()
        QitAllTrd()
    End Sub


    Private Sub QitAllTrd()
        ' Only the call that brings the count to exactly 8 starts the sorting thread. The count
        ' goes up atomically, as the category threads and this thread add to it at once.
        If Interlocked.Increment(FallAll) = 8 Then
            ' Sorting runs on its own thread, so the pool thread that made the eighth call returns
            ' at once.
            SortingJunkLST = New Thread(AddressOf SortingJunk)
            SortingJunkLST.IsBackground = True
            SortingJunkLST.Priority = ThreadPriority.Highest
            SortingJunkLST.Start()
        End If
    End Sub
    ''' <summary>
    ''' Hands JunkList, every category list and both backup grids to FillInPrimDGV, then queues
    ''' EndSortingJunk to finish on a pool thread.
    ''' </summary>
    Private Sub SortingJunk()
        GettingFilesAndFolders.FillInPrimDGV(JunkList, ListOfTempList, FirstFileListBackUp, Form1.BKKDgv, Form1.garbclean)
        ThreadPool.QueueUserWorkItem(AddressOf EndSortingJunk)
    End Sub

    ''' <summary>
    ''' Sets stopfp to "100%" so that ProgBarTimer switches to its final display. The result is
    ''' shown only while the form is visible. Invoke marshals ShowingJResult to the UI thread that
    ''' owns the grid, and exceptions from Invoke are swallowed.
    ''' </summary>
    Private Sub EndSortingJunk()
        stopfp = "100%"
        If Me.Visible = True Then
            Try

                DataGridView1.Invoke(New FILLBACKFLNN(AddressOf ShowingJResult))
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub SetSMPRBar()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It stops the stopwatch, loads DataGridView1 from the backup grid,
    ''' shows the total from fqr, sorts, stops the progress timer and then runs AlRstFinJobb.
    ''' </summary>
    Private Sub ShowingJResult()
        JunkSearchStopwatch.Stop()
        stopfp = "100%"
        SPBar1.Value = SPBar1.Maximum
        FirstLoadDGVFilesBackUp.Main(FirstFileListBackUp, DataGridView1)
        Label6.Text = GetSizeReadable(fqr).ToString + " in " + DataGridView1.Rows.Count.ToString + " items"
        ' Called from the UI thread, Invoke runs DRVSorting directly before returning.
        Invoke(New DGVSORT(AddressOf DRVSorting), DataGridView1)
        ProgBarTimer.Stop()
        DataGridView1.Invoke(New AllSchDoneClbck(AddressOf AlRstFinJobb))
    End Sub
    ''' <summary>
    ''' When CheckBox11 is checked, the final label adds Form1's GOZSZ size and GozCount to this
    ''' grid's totals. The method then empties the category lists and resets FallAll to zero, so the
    ''' next run's count to 8 starts fresh. Finally it sets ClassInvokerStoper back to 0.
    ''' </summary>
    Public Sub AlRstFinJobb()
        SPBar1.Value = SPBar1.Maximum
        Label12.Text = "100%" + counterstop
        Label6.Text = GetSizeReadable(fqr) + " in " + DataGridView1.Rows.Count.ToString + " items"
        Timer5.Stop()
        Timer7.Stop()
        Form1.NumGarbSize = fqr
        ClearRowSelection()
        Form1.CleanImageChange()
        Application.DoEvents()
        SrchRemoveMuseEnterHandlers()
        RemMEntHandl()
        sTARTcL.Text = ""
        jnkdat.Text = ""
        AnounceTmp.Text = ""
        If CheckBox11.CheckState = CheckState.Checked Then
            ' For example, fqr = 1,048,576 plus GOZSZ = 524,288 gives 1,572,864, shown as "1.5
            ' MB".
            Label6.Text = GetSizeReadable((fqr + Form1.GOZSZ)).ToString + " in " + (DataGridView1.Rows.Count + Form1.GozCount).ToString + " items"
        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString + " in " + DataGridView1.Rows.Count.ToString + " items"
        End If
        For Each iList As ArrayList In ListOfTempList
            iList.Clear()
        Next
        ListOfTempList.Clear()
        Dim Cln As Boolean = CloseAllThreads.TryClosingThreads
        Form1.WriteGarbage()
        FallAll = 0
        GettingFilesAndFolders.didarray.Clear()
        GettingFilesAndFolders.R = {}
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
        GC.Collect()
    End Sub
    Private Sub DRVSorting(ByRef dgv As DataGridView)
        ' Sorts the rows ascending with RowComparer; the ByRef parameter does not change which
        ' grid is sorted.
        dgv.Sort(New RowComparer(SortOrder.Ascending))
    End Sub
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        StopShowLasted()

    End Sub
    ''' <summary>
    ''' Hides the progress label and stops both stopwatches and every timer, including Timer4
    ''' itself.
    ''' </summary>
    Private Sub StopShowLasted()
        Label12.Visible = False
        JunkSearchStopwatch.Stop()
        ProgBarTimer.Stop()
        ErasserStopwatch.Stop()
        ErasserTimer.Stop()
        Timer4.Stop()
    End Sub

    ''' <summary>
    ''' While stopfp is "zero", each tick rescales the bar and shows the percentage plus the elapsed
    ''' time, which is also kept in counterstop for AlRstFinJobb. Once stopfp is "100%", the tick
    ''' shows 100% and fills the bar. For any other value, only the color is updated.
    ''' </summary>
    Private Sub ProgBarTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgBarTimer.Tick
        Dim ts As System.TimeSpan = JunkSearchStopwatch.Elapsed
        Dim elapsedts As String = SetLBLElapsed(ts)
        If stopfp = "zero" Then
            ProgBarScale()
            ' FormatPercent with zero decimals, so Value 37 of Maximum 100 gives "37%".
            Dim perc As String = FormatPercent(SPBar1.Value / SPBar1.Maximum, 0)
            Dim lblp As String = perc + elapsedts
            counterstop = elapsedts
            Label12.Text = lblp
        ElseIf stopfp = "100%" Then
            Dim lblf As String = "100%" + elapsedts
            Label12.Text = lblf
            SPBar1.Value = SPBar1.Maximum
            Application.DoEvents()
        End If
        ProgBarColor()
        ts = Nothing
        elapsedts = Nothing

    End Sub
    ''' <summary>
    ''' Uses the Seconds and Milliseconds components rather than totals, so 65.2 seconds shows as "
    ''' -  5s + 200ms".
    ''' </summary>
    Private Function SetLBLElapsed(ByVal elps As TimeSpan) As String
        Dim Elapsed As String
        Try
            Elapsed = "  -  " + elps.Seconds.ToString + "s + " + elps.Milliseconds.ToString + "ms"
            Return Elapsed
        Catch e As Exception
            Elapsed = ""
            Return Elapsed
        End Try


    End Function

    ''' <summary>
    ''' Thresholds on CNTER: up to 100 gives PaleGreen, 101–300 NavajoWhite, 301–600 Orange, and
    ''' above 600 Red.
    ''' </summary>
    Private Sub ProgBarColor()
        If CNTER <= 100 Then
            SPBar1.ProgressBarColor = Color.PaleGreen
        ElseIf CNTER > 100 And CNTER <= 300 Then
            SPBar1.ProgressBarColor = Color.NavajoWhite
        ElseIf CNTER > 300 And CNTER <= 600 Then
            SPBar1.ProgressBarColor = Color.Orange
        ElseIf CNTER > 600 Then
            SPBar1.ProgressBarColor = Color.Red
        End If

    End Sub
    ''' <summary>
    ''' Chooses one of three counters to drive the bar. Maximum only ever grows during a run. If the
    ''' new Value exceeds Maximum, the setter throws, the exception is swallowed and the bar stays
    ''' as it was. For example, FirstPGB = 600, SecondPGB = 40 and ThirdPGB = 0 give firstnum = 60.
    ''' Since 60 &gt;= 40 and 0 &lt;= 40, Maximum is raised to 1200 if it is lower, and Value
    ''' becomes 200.
    ''' </summary>
    Private Sub ProgBarScale()
        Dim firstnum As Integer = CInt(FirstPGB / 10)
        Dim secondnum As Integer = CInt(SecondPGB / 10)
        Dim thirdnum As Integer = CInt(ThirdPGB / 10)
        If firstnum >= SecondPGB And ThirdPGB <= SecondPGB Then
            Try
                If SPBar1.Maximum < (20 * firstnum) Then
                    SPBar1.Maximum = 20 * firstnum
                End If
                SPBar1.Value = CInt(FirstPGB / 3)
            Catch ex As Exception

            End Try

        ElseIf (FirstPGB < SecondPGB And ThirdPGB = 0) Then
            Try
                If SPBar1.Maximum < (11 * secondnum) Then
                    SPBar1.Maximum = 11 * secondnum
                End If
                SPBar1.Value = CInt(SecondPGB / 1.5)
            Catch ex As Exception

            End Try
        ElseIf ThirdPGB > SecondPGB Then
            Try
                If SPBar1.Maximum < (11 * thirdnum) Then
                    SPBar1.Maximum = 11 * thirdnum
                End If
                SPBar1.Value = ThirdPGB - 1
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sets the label from errassCounterStop both before and after stopping the timer and
    ''' stopwatch.
    ''' </summary>
    Public Sub StopEraserTimer()
        Label12.Text = "100%" + errassCounterStop
        ErasserStopwatch.Stop()
        errassStop = "100%"
        ErasserTimer.Stop()
        Label12.Text = "100%" + errassCounterStop
    End Sub
    ''' <summary>
    ''' Sizes the eraser run from Form1's garbclean item count plus GozCount. ErrasserCounter starts
    ''' one higher than PrimPGB.
    ''' </summary>
    Public Sub StartEraserTimerWork()
        Label12.Visible = True
        SPBar1.Value = 0
        Label12.Text = "00' : 00'''"

        PrimPGB = 0
        errassStop = "zero"
        ErrasserCounter = Form1.garbclean.Items.Count + Form1.GozCount + 1
        PrimPGB = Form1.garbclean.Items.Count + Form1.GozCount
        ErasserStopwatch.Reset()
        SPBar1.ProgressBarColor = Color.PaleGreen
        PGBmax = 100
        ErasserTimer.Start()
        ErasserStopwatch.Start()
    End Sub
    ''' <summary>
    ''' Shows the share still left: vl = 25 and mx = 100 give 1 - 0.25 = 0.75, shown as "75%". Any
    ''' exception returns "0%".
    ''' </summary>
    Private Function GetErraserSBarValue(ByVal vl As Integer, ByVal mx As Integer) As String
        Try
            Dim PerVal As Double = Math.Round(1 - (vl / mx), 2)
            Return FormatPercent(PerVal, 0)
        Catch ex As Exception
            Return "0%"
        End Try

    End Function

End Class
End Namespace
