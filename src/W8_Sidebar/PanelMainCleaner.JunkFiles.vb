' Runs the junk-file search for the cleaner panel, shows its results, hands them to the main form,
' and deletes single items on request. StartSchAllTmp resets shared state through CleanArrays and
' CleanAllToZero, starts the stopwatch and timer, and launches a background thread that walks the
' users folder before dispatching one scan thread per enabled category. Each finished or skipped
' category raises a shared count in QitAllTrd, and the eighth call starts FillInPrimDGV. Its
' results in ResDGV are shown on the UI thread, sorted, written back to ResDGV in grid order, and
' copied to Form1.BKKDgv by a further background thread.
Imports System.ComponentModel
Imports System.IO
Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports W8_Sidebar.FSWOnCreatedOnDeletion

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits UserControl

    'Search and Clean temp Stuf
    Private Sub SrchRemoveMuseEnterHandlers()
        ' DGVmCleaner and LabelCFoundBytes are skipped here and in the two loops below, so the
        ' grid and the size label never get the focus-stealing handler.
        For Each pPicW As Control In PanFilDirCleaner.Controls
            If pPicW.Name <> "DGVmCleaner" And pPicW.Name <> "LabelCFoundBytes" Then
                ' Removing a handler that is not attached does nothing, so this is harmless when
                ' the handlers were never added.
                RemoveHandler pPicW.MouseDown, AddressOf SrchCtrl_MouseClick
                RemoveHandler pPicW.MouseDoubleClick, AddressOf SrchCtrl_MouseClick
            End If
        Next
        LabelCAnalyzeFiles.Text = "Analyze"
        LabelCAnalyzeFiles.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' Sets the Clean label to a red "Wait..." and hooks SrchCtrl_MouseClick onto the panel's
    ''' controls while files are erased; CleanRemoveEnterHandlers undoes both.
    ''' </summary>
    Private Sub CleanAddEnterHandlers()
        LabelCCleanFiles.Text = "Wait..."
        LabelCCleanFiles.ForeColor = Color.Red
        For Each pPicW As Control In PanFilDirCleaner.Controls
            If pPicW.Name <> "DGVmCleaner" And pPicW.Name <> "LabelCFoundBytes" Then
                AddHandler pPicW.MouseDown, AddressOf SrchCtrl_MouseClick
                AddHandler pPicW.MouseDoubleClick, AddressOf SrchCtrl_MouseClick
            End If
        Next
    End Sub
    Private Sub CleanRemoveEnterHandlers()

        For Each pPicW As Control In PanFilDirCleaner.Controls
            If pPicW.Name <> "DGVmCleaner" And pPicW.Name <> "LabelCFoundBytes" Then
                RemoveHandler pPicW.MouseDown, AddressOf SrchCtrl_MouseClick
                RemoveHandler pPicW.MouseDoubleClick, AddressOf SrchCtrl_MouseClick
            End If
        Next
        LabelCCleanFiles.Text = "Clean"
        LabelCCleanFiles.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' While hooked, a mouse down or double click on a panel control only moves focus to
    ''' PanFilDirCleaner.
    ''' </summary>
    Private Sub SrchCtrl_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim pc As Control = CType(sender, Control)
        PanFilDirCleaner.Select()
    End Sub
    ''' <summary>
    ''' Clears every result list and counter before a new search, but only if
    ''' CloseAllThreads.TryClosingThreads reports success; otherwise, or on any exception, it
    ''' returns False and nothing after the failing step is reset.
    ''' </summary>
    Private Function CleanArrays() As Boolean
        Try
            If CloseAllThreads.TryClosingThreads Then
                lbx.Items.Clear()
                CNTER = 0
                JunkSearchStopwatch.Reset()
                ' FallAll is the completion count that QitAllTrd compares with 8, so it must start
                ' from zero for each search.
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

                ' The lists in ListOfTempList are the same arr* objects added in ConditionalRun,
                ' so trimming them here releases the capacity of the lists that were just cleared.
                For Each lst As ArrayList In ListOfTempList
                    lst.TrimToSize()
                Next
                ListOfTempList.Clear()

                ListOfTempList.TrimExcess()
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets the display and the size and progress fields for a fresh search; XTIM records the
    ''' start time and stopfp is set to "zero" until EndSortingJunk sets "100%".
    ''' </summary>
    Private Function CleanAllToZero() As Boolean
        Try
            __cleanMemAfterJorR = Nothing
            LabelCLNstopwatch.Visible = True
            JunkSearchStopwatch.Stop()
            ProgBarTimer.Stop()
            JunkSearchStopwatch.Reset()
            GetJunkFilesAndFolders.CurrUsrDirPath = fpcurusdat
            lbx.Items.Clear()
            GetJunkFilesAndFolders.XX = 0
            GetJunkFilesAndFolders.XSZ = 0
            fqr = 0
            nErasedFlSiz = 0
            FallAll = 0
            LabelCFoundBytes.Text = "0 Bytes in 0 items"
            stopfp = "zero"
            DGVmCleaner.Rows.Clear()
            XTIM = Now

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' OrElse short-circuits, so CleanAllToZero is skipped when CleanArrays fails; the 1 or 0 is
    ''' converted to True or False on return.
    ''' </summary>
    Private Function CheckIfAllClean() As Boolean
        Dim allClean As New Integer()
        If CleanArrays() = False OrElse CleanAllToZero() = False Then
            allClean = 0
        Else
            allClean = 1
        End If
        Return allClean
    End Function
    <PermissionSet(SecurityAction.InheritanceDemand, Name:="FullTrust")>
    <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
    <PermissionSet(SecurityAction.LinkDemand, Name:="FullTrust")>
    Public Sub StartSchAllTmp()

        ' Nothing starts unless both resets succeed, so a search still shutting down its threads
        ' is not overlapped by a new one.
        If CheckIfAllClean() Then
            ClassInvokerStoper = 7
            Form1.TXTBXsearch.Text = ClassInvokerStoper.ToString

            GetJunkFilesAndFolders.IsMVisible = True
            ResDGV.Clear()
            ResDGV.TrimExcess()
            SrchAddwMuseEnterHandlers()

            SPBar1.ProgressBarColor = Color.PaleGreen
            ' ADFG only walks the user folders and then queues ConditionalRun, so the category
            ' scans begin after that walk has returned.
            ADFG = New Thread(New ThreadStart(AddressOf StartSearchingForJunkEntry))
            ADFG.IsBackground = True
            ADFG.Priority = ThreadPriority.Highest


            ' The search thread is started only if the stopwatch and progress timer started; if
            ' they did not, ADFG is created but never run.
            If TryStartStopWatchAndTimer() Then
                ADFG.Start()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets PGBmax to 100 and starts both timing sources; on an exception it stops and resets them
    ''' again so no half-started timer is left running.
    ''' </summary>
    Private Function TryStartStopWatchAndTimer() As Boolean

        Try
            PGBmax = 100
            JunkSearchStopwatch.Start()
            ProgBarTimer.Start()
            Return True
        Catch ex As Exception
            JunkSearchStopwatch.Stop()
            ProgBarTimer.Stop()
            JunkSearchStopwatch.Reset()
            Return False
        End Try

    End Function
    Private Sub StartSearchingForJunk()

        ' This call runs synchronously on the ADFG thread, and ConditionalRun is queued to the
        ' thread pool only after it returns.
        GetJunkFilesAndFolders.GTDRIR("C:\Users")
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf ConditionalRunEntry))
    End Sub
    Private Sub ConditionalRun()
        'AllTemporaryFiles
        AllTemporaryFiles = New Thread(New ThreadStart(AddressOf AllTempoFiles))
        AllTemporaryFiles.IsBackground = True
        AllTemporaryFiles.Priority = ThreadPriority.Highest
        ' The all-temporary scan has no switch and always runs. The other seven only add their
        ' list to ListOfTempList when enabled, so FillInPrimDGV sees only the categories that were
        ' scanned. It starts last, once the skipped ones are counted, so that its end is never
        ' checked against a count they have not reached yet.
        ListOfTempList.Add(arrAllTemporaryFiles)

        'CleanTempInternet
        If CleanTempInternet Then
            ' Each category thread follows the same pattern: it scans into its own arr* list, then
            ' queues its Qit entry, which reports completion to QitAllTrd.
            TempIntFilesTH = New Thread(New ThreadStart(AddressOf TempInternetFiles))
            TempIntFilesTH.IsBackground = True
            TempIntFilesTH.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrTempIntFiles)
            TempIntFilesTH.Start()
        Else
            QitAllTrd()

        End If

        'CleanHistory
        If CleanHistory Then
            HistoryFiles = New Thread(New ThreadStart(AddressOf HistoFiles))
            HistoryFiles.IsBackground = True
            HistoryFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrHistoryFiles)
            HistoryFiles.Start()
        Else
            QitAllTrd()
        End If

        'CleanCookies
        If CleanCookies Then
            CookiFiles = New Thread(New ThreadStart(AddressOf CokiesFiles))
            CookiFiles.IsBackground = True
            CookiFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrCookiFiles)
            CookiFiles.Start()
        Else
            QitAllTrd()
        End If

        'CleanErrorReports
        If CleanErrorReports Then
            ErrorFiles = New Thread(New ThreadStart(AddressOf ErrFiles))
            ErrorFiles.IsBackground = True
            ErrorFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrErrorFiles)
            ErrorFiles.Start()
        Else
            QitAllTrd()
        End If

        'CleanWindowsLogs
        If CleanWindowsLogs Then
            WinlogFiles = New Thread(New ThreadStart(AddressOf WindowslogFiles))
            WinlogFiles.IsBackground = True
            WinlogFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrWinlogFiles)
            WinlogFiles.Start()
        Else
            QitAllTrd()
        End If

        'CleanWindowsUpdates
        If CleanWindowsUpdates Then
            DownWinUpdateFiles = New Thread(New ThreadStart(AddressOf DownloadedWinUpdateFiles))
            DownWinUpdateFiles.IsBackground = True
            DownWinUpdateFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrDownWinUpdateFiles)
            DownWinUpdateFiles.Start()
        Else
            QitAllTrd()
        End If

        'CleanAllTemporary
        If CleanAllTemporary Then
            TemporaryJFiles = New Thread(New ThreadStart(AddressOf TempJFiles))
            TemporaryJFiles.IsBackground = True
            TemporaryJFiles.Priority = ThreadPriority.Highest
            ListOfTempList.Add(arrTemporaryJFiles)
            TemporaryJFiles.Start()
        Else
            QitAllTrd()
        End If
        AllTemporaryFiles.Start()
    End Sub
    'Psedo temp functions for each type of temp/
    'If the user does not want to clean some type, for instance TemporaryInternetFiles
    Private Sub AllTempoFiles()
        ' Fills arrAllTemporaryFiles and then reports through the thread pool, so the scan thread
        ' ends without waiting for the sort to start.
        GetJunkFilesAndFolders.ATFF(arrAllTemporaryFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf AllTempQitEntry))
    End Sub
    Private Sub TempInternetFiles()
        ' The same fill-then-report pattern as AllTempoFiles, for the list owned by this category;
        ' the seven methods below differ only in the scan called and the list passed.
        GetJunkFilesAndFolders.InterFF(arrTempIntFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf TempIntQitEntry))
    End Sub
    Private Sub HistoFiles()
        GetJunkFilesAndFolders.AllHist(arrHistoryFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf HistoQitEntry))
    End Sub
    Private Sub CokiesFiles()
        GetJunkFilesAndFolders.AllCoooky(arrCookiFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf CokieQitEntry))

    End Sub
    Private Sub ErrFiles()
        GetJunkFilesAndFolders.AllErrFils(arrErrorFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf ErrQitEntry))

    End Sub
    Private Sub WindowslogFiles()
        GetJunkFilesAndFolders.AllWinPlusLogs(arrWinlogFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf WindowslogQitEntry))

    End Sub
    Private Sub DownloadedWinUpdateFiles()
        GetJunkFilesAndFolders.AllDownWinUpdateFiles(arrDownWinUpdateFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf DownWinUpdatQitEntry))

    End Sub
    Private Sub TempJFiles()
        GetJunkFilesAndFolders.AllFiAndFo(arrTemporaryJFiles)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf TempJFilQitEntry))

    End Sub
    'For each type of temp after finishing searching for junk
    'Increment by 1 and update class invoker
    Private Sub AllTempQit()
        ' The eight Qit methods are interchangeable; each only adds one completion to FallAll.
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
    'After searching for junk has finished for all types of temp, fire the next proccess
    Private Sub QitAllTrd()

        ' The sort starts only when this count is exactly 8, one for each of the eight categories.
        ' A category adds 1 either up front in ConditionalRun when it is switched off, or in its
        ' Qit method after its scan ends. For example, with three categories off, three are
        ' counted at once and five finished scans are needed. The count goes up atomically, as
        ' the scans end on several threads at once; only the call that makes it 8 sorts.
        If Interlocked.Increment(FallAll) = 8 Then

            ' Sorting runs on its own thread, so the pool thread that made the count reach 8
            ' returns at once.
            SortingJunkLST = New Thread(New ThreadStart(AddressOf SortingJunkEntry))
            SortingJunkLST.IsBackground = True
            SortingJunkLST.Priority = ThreadPriority.Highest
            SortingJunkLST.Start()
        End If

    End Sub
    Private Sub SortingJunk()
        ' FillInPrimDGV reads every list registered in ListOfTempList and leaves the results in
        ' ResDGV, which FillDGVRowsFromList later shows.
        GetJunkFilesAndFolders.FillInPrimDGV(lbx, ListOfTempList, ResDGV)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf EndSortingJunkEntry))
    End Sub
    ''' <summary>
    ''' Runs on a pool thread, so the result display is marshalled to the UI thread; Invoke blocks
    ''' until ShowingJResult returns, and any exception from it is discarded.
    ''' </summary>
    Private Sub EndSortingJunk()
        stopfp = "100%"
        If Me.InvokeRequired Then
            Try
                Dim d As New MethodInvoker(AddressOf ShowingJResultEntry)
                Me.Invoke(d)
            Catch ex As Exception
            End Try
        Else
            Try

                ShowingJResult()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' FillDGVRowsFromList must run before AlRstFinJobb, because it rebuilds ResDGV in sorted grid
    ''' order and the transfer copies that order to the main form.
    ''' </summary>
    Private Sub ShowingJResult()
        JunkSearchStopwatch.Stop()
        stopfp = "100%"


        ' Forces the bar to full, since the timer-driven progress may not have reached the end
        ' when the search completes.
        SPBar1.Value = SPBar1.Maximum


        LabelCLNstopwatch.Text = "100%" & counterstop

        FillDGVRowsFromList()

        ProgBarTimer.Stop()
        Application.DoEvents()
        RBSizeAndCount.Main()
        AlRstFinJobb()
    End Sub
    ''' <summary>
    ''' Refreshes the clipboard figures first so the size label includes them, then loads ResDGV
    ''' into the grid; when ResDGV is empty the grid is only cleared.
    ''' </summary>
    Private Sub FillDGVRowsFromList()
        GetClipBoardSizeAndCount()

        DGVmCleaner.Rows.Clear()
        DGVmCleaner.Refresh()

        If ResDGV.Count > 0 Then
            For Each r As String() In ResDGV
                DGVmCleaner.Rows.Add(r)
            Next
            JunkSize = fqr
            LabelCFoundBytes.Text = SetLabelCFoundBytesText()

            ' After sorting, the grid order no longer matches ResDGV, which is why
            ' ReOrderListOfJunk rebuilds it from the grid.
            DGVmCleaner.Sort(New RowComparer(System.Windows.Forms.SortOrder.Ascending))

            UnSelectDGVRows()

            ReOrderListOfJunk()

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds ResDGV from the sorted grid, taking cells 1 to 4 of each row and leaving the first
    ''' element empty. For example, a grid of 12 rows yields 12 five-element arrays in display
    ''' order.
    ''' </summary>
    Private Sub ReOrderListOfJunk()
        ResDGV.Clear()
        ResDGV.TrimExcess()
        For n As Integer = 0 To DGVmCleaner.Rows.Count - 1

            Dim str1 As String = RetriveDGVCellsValue(n, 1)
            Dim str2 As String = RetriveDGVCellsValue(n, 2)
            Dim str3 As String = RetriveDGVCellsValue(n, 3)
            Dim str4 As String = RetriveDGVCellsValue(n, 4)

            Dim Arr As String() = {"", str1, str2, str3, str4}

            ResDGV.Add(Arr)
        Next
    End Sub
    ''' <summary>
    ''' Returns an empty string for any failure, such as a cell whose value is Nothing, so one bad
    ''' cell never stops the rebuild.
    ''' </summary>
    Private Function RetriveDGVCellsValue(ByVal _x As Integer, ByVal _y As Integer) As String
        Try

            Return DGVmCleaner.Rows(_x).Cells(_y).Value.ToString()

        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Redisplays the existing ResDGV without searching again; the rows are added on a
    ''' BackgroundWorker when there are any.
    ''' </summary>
    Private Sub ReFillDGVRowsFromList()
        DGVmCleaner.Rows.Clear()
        DGVmCleaner.Refresh()
        LabelCFoundBytes.Text = SetLabelCFoundBytesText() 'New 03/26/2014
        ConditionalRefill() 'New 03/26/2014
    End Sub
    Private Sub ConditionalRefill()
        If ResDGV.Count > 0 Then
            StartRefill()
        Else
            'No Found 03/26/2014
        End If
    End Sub

    Private Sub StartRefill()
        If SetBlockingHandlers() Then
            mBackRefill()
        Else
            EndOfRefill()
        End If
    End Sub
    ''' <summary>
    ''' The two removals take off up to two earlier subscriptions before the add, so repeated
    ''' refills do not stack handlers. SrchRemoveMuseEnterHandlers also resets the Analyze label.
    ''' </summary>
    Private Function SetBlockingHandlers() As Boolean

        Try
            SrchRemoveMuseEnterHandlers()
            SrchRemoveMuseEnterHandlers()
            SrchAddwMuseEnterHandlers()
            Return True
        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' A new BackgroundWorker is created on each refill, so the IsBusy check is always false for
    ''' this fresh instance.
    ''' </summary>
    Private Sub mBackRefill()

        _bgwk = New BackgroundWorker()

        AddHandler _bgwk.DoWork, AddressOf bgwk_DoWork
        AddHandler _bgwk.RunWorkerCompleted, AddressOf bgwk_RunWorkerCompleted

        _bgwk.WorkerSupportsCancellation = True

        If _bgwk.IsBusy <> True Then
            _bgwk.RunWorkerAsync()
        End If
    End Sub
    Private Sub bgwk_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)

        For Each rufl As String() In ResDGV
            ' Each row is added through Invoke on the grid's thread, because the worker thread
            ' must not touch the control directly.
            DGVmCleaner.Invoke(New MethodInvoker(Sub() DGVmCleaner.Rows.Add(rufl)))
        Next
    End Sub
    ''' <summary>
    ''' Makes sure EndOfRefill runs on the UI thread, whichever thread raised the completion.
    ''' </summary>
    Private Sub bgwk_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If Me.InvokeRequired Then
            Dim rc2 As New MethodInvoker(AddressOf EndOfRefillEntry)
            Me.Invoke(rc2)
        Else
            EndOfRefill()
        End If
    End Sub
    ''' <summary>
    ''' Drops the blocking handlers, refreshes the clipboard figures and restores the labels once
    ''' all rows are in.
    ''' </summary>
    Private Sub EndOfRefill()

        DGVmCleaner.Refresh()
        SrchRemoveMuseEnterHandlers()

        GetClipBoardSizeAndCount()

        LabelCAnalyzeFiles.Text = "Analyze"
        LabelCAnalyzeFiles.ForeColor = Color.White
        LabelCFoundBytes.Text = SetLabelCFoundBytesText() 'Last edited 03/26/2014
    End Sub
    ''' <summary>
    ''' When fqr is 0 the stored total is used; otherwise the clipboard size is added. For example,
    ''' fqr 2048 with ClipboardSize 100 gives 2148.
    ''' </summary>
    Private Function GetJunkSize() As Long
        If fqr = 0 Then
            Return TotalJunkSize
        Else
            Return fqr + ClipboardSize
        End If
    End Function
    ''' <summary>
    ''' When recycle-bin cleaning is on, its size and count are added. For example, 3 junk items
    ''' plus 2 in the bin show "… in 5 items".
    ''' </summary>
    Private Function SetLabelCFoundBytesText() As String
        Dim gjs As Long = TotalJunkSize
        If CleanTheRecycleBin Then
            Return GetSizeReadable(gjs + Form1.GOZSZ) & " in " & (TotalJunkCount + Form1.GozCount).ToString() & " items"
        Else
            Return GetSizeReadable(gjs) & " in " & TotalJunkCount.ToString() & " items"
        End If


    End Function
    ''' <summary>
    ''' Runs on the UI thread at the end of ShowingJResult. It starts the transfer thread first,
    ''' which reads ResDGV; CleanArrays clears the category lists but not ResDGV.
    ''' </summary>
    Public Sub AlRstFinJobb()

        TransferResultsToMainForm()
        Dim Empr As Boolean = CleanArrays()


        ' The found size is published to the main form and the file monitor, and the main form's
        ' readable total includes the recycle bin size GOZSZ.
        Form1.NumGarbSize = fqr
        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = fqr ' last edited 03/09/2014
        Form1.GarbSize = GetSizeReadable(Form1.NumGarbSize + Form1.GOZSZ)
        Application.DoEvents()

        SrchRemoveMuseEnterHandlers()
        LabelCFoundBytes.Text = SetLabelCFoundBytesText()

        ' Reset again here because CleanArrays leaves FallAll untouched when TryClosingThreads
        ' fails.
        FallAll = 0
        nErasedFlSiz = fqr
        Application.DoEvents()
        GetJunkFilesAndFolders.didarray.Clear()
        GetJunkFilesAndFolders.R = New String() {}

        StopShowLasted()

        CleanJNKMemory()

    End Sub
    ''' <summary>
    ''' Sets ClassInvokerStoper to 7, waits 200 ms on the calling thread, and turns the recycle
    ''' watchers off before copying. They are turned back on only in EndTransfer.
    ''' </summary>
    Public Sub TransferResultsToMainForm()
        ClassInvokerStoper = 7
        Thread.Sleep(200)
        Form1.StartRecyWatchers(False)
        Dim TransferBGfrom As New Thread(New ThreadStart(AddressOf ExecuteBackgroundTransferEntry))
        TransferBGfrom.IsBackground = True
        TransferBGfrom.Start()
    End Sub

    ''' <summary>
    ''' The 500 ms delay runs on the transfer thread before the copy. Any exception in the copy is
    ''' discarded, and the Finally block still runs EndTransfer on the UI thread.
    ''' </summary>
    Public Sub ExecuteBackgroundTransfer()

        System.Threading.Thread.Sleep(500)
        Try
            ' The copy runs only when the main grid ended up empty and there is something to copy.
            If ClearMainBKDGVRows() = True Then
                For Each rufl As String() In ResDGV
                    Form1.BKKDgv.Rows.Add(rufl)
                Next
            End If
        Catch ex As Exception

        Finally
            Try
                If Me.InvokeRequired Then

                    Dim d As New MethodInvoker(AddressOf EndTransferEntry)

                    Me.Invoke(d)
                Else
                    EndTransfer()
                End If
            Catch ex As Exception

            End Try


        End Try

    End Sub
    ''' <summary>
    ''' When WriteJunk fails, the recycle watchers stopped in TransferResultsToMainForm stay off.
    ''' </summary>
    Private Sub EndTransfer()
        If WriteJunk() Then
            Form1.StartRecyWatchers(True)
        End If
    End Sub

    Private Function WriteJunk() As Boolean

        Try
            ' NumGarbSize is set again from fqr before the main form writes its garbage data.
            Form1.NumGarbSize = fqr
            JunkFromMain.DoWriteGarbage()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Errors while clearing are ignored; the result depends only on the grid actually being empty
    ''' and ResDGV having rows.
    ''' </summary>
    Public Function ClearMainBKDGVRows() As Boolean
        Try
            Form1.BKKDgv.Rows.Clear()
            Form1.BKKDgv.Refresh()

        Catch ex As Exception
            'NOP

        End Try
        Return Form1.BKKDgv.Rows.Count = 0 AndAlso ResDGV.Count > 0

    End Function
    ''' <summary>
    ''' Does nothing when the main grid holds no rows; otherwise it marks the erase as started from
    ''' this panel and blocks panel clicks.
    ''' </summary>
    Private Sub StartCleaningFoundedJunkFiles()
        If Form1.mBKKDgvRowsCount > 0 Then
            Form1.TRANSFERKK = "ARBEIT"
            JFileErraser.CheckIfPanCleaner = True
            ClassInvokerStoper = 7
            Form1.TXTBXsearch.Text = ClassInvokerStoper.ToString
            CleanAddEnterHandlers()
            fqr = 0

            Try
                ' The erase counter is one more than the items to erase. For example, 10 grid rows
                ' and 3 recycle-bin items give 14 for ErrasserCounter and 13 for PrimPGB.
                ErrasserCounter = Form1.mBKKDgvRowsCount + Form1.GozCount + 1
                PrimPGB = Form1.mBKKDgvRowsCount + Form1.GozCount


            Catch ex As Exception
                ' If setting the counters fails, the flags and handlers set above are undone.
                CleanRemoveEnterHandlers()
                Form1.SetFSWCDClassInvoker()
                Form1.TRANSFERKK = ""
                JFileErraser.CheckIfPanCleaner = False
            Finally
                ' Being in Finally, EraseJunkFiles is called in both cases.
                Form1.EraseJunkFiles()

            End Try

        End If

    End Sub
    ''' <summary>
    ''' After an erase, it clears the panel state and starts a new search, so the results shown
    ''' reflect what is left on disk.
    ''' </summary>
    Public Sub EndOfCleaningJFiles()
        JFileErraser.CheckIfPanCleaner = False
        CleanRemoveEnterHandlers()
        DGVmCleaner.Rows.Clear()
        Application.DoEvents()
        StartSchAllTmp() 'Try to apply automatic scan (activate)
    End Sub
    ''' <summary>
    ''' Forces a collection, then creates a clearJMemory and drops the reference at once, so the
    ''' field is always Nothing afterwards; an exception from creating it is discarded.
    ''' </summary>
    Private Sub CleanJNKMemory()

        GC.Collect()
        Try

            __cleanMemAfterJorR = New clearJMemory()

        Catch ex As Exception

        Finally
            __cleanMemAfterJorR = Nothing
        End Try
    End Sub 'Clean Memory Usage after the end of searching
    ''' <summary>
    ''' Acts only while the registry panel is hidden; ridx is the grid row the menu was opened on.
    ''' Cell 1 holds the path and cell 4 the size.
    ''' </summary>
    Private Sub DeleteSelectedItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal _
    e As System.EventArgs) Handles DeleteSelectedItemToolStripMenuItem.Click

        If Not PanCleanReg.Visible Then

            Dim delstr As String = DGVmCleaner.Rows(ridx).Cells(1).Value.ToString()
            Dim xtps As String = DGVmCleaner.Rows(ridx).Cells(4).Value.ToString()

            Try
                ' The row is removed only after the file or folder is deleted from disk.
                If DelFFRightClick(delstr) Then
                    DGVmCleaner.Rows.RemoveAt(ridx)

                    DGVmCleaner.Update()
                    DGVmCleaner.Refresh()
                    If xtps <> "" Then
                        Dim istr As Integer
                        ' The size is subtracted from both totals. For example, "4096" with fqr
                        ' 10000 leaves 5904; a size CInt cannot convert is caught after the row is
                        ' already gone, so the totals keep it.
                        istr = CInt(xtps)

                        fqr = fqr - istr
                        JunkSize = JunkSize - istr
                    End If
                    LabelCFoundBytes.Text = SetLabelCFoundBytesText()

                End If
            Catch ex As Exception

            End Try


        End If
    End Sub
    ''' <summary>
    ''' Turns the menu item red with a warning when the path cannot be opened exclusively, and
    ''' restores the normal caption and colors otherwise.
    ''' </summary>
    Private Sub CannotDelete(ByVal s As String)
        If FilIsInUse(s) Then
            DeleteSelectedItemToolStripMenuItem.BackColor = Color.Red
            DeleteSelectedItemToolStripMenuItem.ForeColor = Color.White
            DeleteSelectedItemToolStripMenuItem.Text = "Can't delete. File is in use !"
        Else
            DeleteSelectedItemToolStripMenuItem.BackColor = Color.White
            DeleteSelectedItemToolStripMenuItem.ForeColor = Color.Black
            DeleteSelectedItemToolStripMenuItem.Text = "Delete Selected Item"

        End If
    End Sub
    ''' <summary>
    ''' Directory.Delete without the recursive flag throws for a non-empty folder, so such folders
    ''' return False here; a path that exists as neither file nor folder also gives False.
    ''' </summary>
    Private Function DelFFRightClick(ByVal yk As String) As Boolean
        Try
            If Directory.Exists(yk) Then
                Directory.Delete(yk)
                Return True
            Else
                If File.Exists(yk) Then
                    File.Delete(yk)
                    Return True
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Tries to open the file with FileShare.None; any failure counts as in use, including a
    ''' missing file or denied access.
    ''' </summary>
    Public Shared Function FilIsInUse(ByRef delstr As String) As Boolean
        Dim FileInUse As Boolean = True
        Try
            Dim fs As FileStream = File.Open(delstr, FileMode.Open, FileAccess.Read, FileShare.None)
            FileInUse = False
            fs.Close()
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function
    ''' <summary>
    ''' The registry backup box shows only with the registry panel, while the stopwatch label and
    ''' progress bar show only without it.
    ''' </summary>
    Private Sub PanCleanReg_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanCleanReg.VisibleChanged

        CBxBackUpRegistry.Visible = PanCleanReg.Visible

        LabelCLNstopwatch.Visible = Not PanCleanReg.Visible
        SPBar1.Visible = Not PanCleanReg.Visible
    End Sub
    'Thread and callback entry points that hand on to the search, sort and transfer steps above
    Private Sub StartSearchingForJunkEntry()
        StartSearchingForJunk()
    End Sub
    ''' <summary>
    ''' Thread-pool callbacks need the Object parameter that WaitCallback requires; the state value
    ''' is unused by all of them.
    ''' </summary>
    Private Sub ConditionalRunEntry(ByVal state As Object)
        ConditionalRun()
    End Sub
    Private Sub AllTempQitEntry(ByVal state As Object)
        AllTempQit()
    End Sub
    Private Sub TempIntQitEntry(ByVal state As Object)
        TempIntQit()
    End Sub
    Private Sub HistoQitEntry(ByVal state As Object)
        HistoQit()
    End Sub
    Private Sub CokieQitEntry(ByVal state As Object)
        CokieQit()
    End Sub
    Private Sub ErrQitEntry(ByVal state As Object)
        ErrQit()
    End Sub
    Private Sub WindowslogQitEntry(ByVal state As Object)
        WindowslogQit()
    End Sub
    Private Sub DownWinUpdatQitEntry(ByVal state As Object)
        DownWinUpdatQit()
    End Sub
    Private Sub TempJFilQitEntry(ByVal state As Object)
        TempJFilQit()
    End Sub
    ''' <summary>
    ''' ThreadStart and MethodInvoker targets take no parameters, so these wrappers just forward the
    ''' call.
    ''' </summary>
    Private Sub SortingJunkEntry()
        SortingJunk()
    End Sub
    Private Sub EndSortingJunkEntry(ByVal state As Object)
        EndSortingJunk()
    End Sub
    Private Sub ShowingJResultEntry()
        ShowingJResult()
    End Sub
    Private Sub EndOfRefillEntry()
        EndOfRefill()
    End Sub
    Private Sub ExecuteBackgroundTransferEntry()
        ExecuteBackgroundTransfer()
    End Sub
    Private Sub EndTransferEntry()
        EndTransfer()
    End Sub

End Class
End Namespace
