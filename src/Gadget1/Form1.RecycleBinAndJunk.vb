' Tracks the Recycle Bin item count and manages the list of junk paths shown in BKKDgv and
' garbclean. A bin recount pauses the watchers, then Timer22 and BinCheckTimer resample the count
' until two samples match, and only then recompute size, restart the watchers and set the bin
' icon. Saved junk rows are read from fulltobecleaned (or, if that file is missing, from
' tobecleaned), filtered to paths that still exist, totalled into NumGarbSize and written back by
' WriteGarbage. Sterg stops the watchers and erases garbclean on a background thread, ending in
' JunkForeverW on the UI thread. Worker threads hand results back through Invoke and the shared
' fields proviz, ktbh, BqTs and rbchecker.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO
Imports Gadget1.Form1
Imports System.Security.Permissions

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared handler that forwards to the default Form1 instance from My.Forms, so it acts on that
    ''' instance whatever form owns the watcher; any exception from the recount is swallowed.
    ''' </summary>
    <PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")>
    Public Shared Sub Recycle_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        Try
            My.Forms.Form1.RecountRecycleBin()
        Catch ex As Exception
        End Try
        Try

        Catch ex As Exception
        End Try
    End Sub

    Public Sub StopFixedWatchers()
        ' Each watcher gets its own Try so one that fails to disable does not leave the rest
        ' running.
        For Each fsw In ListOfFixedWatchers
            Try
                fsw.EnableRaisingEvents = False
            Catch ex As Exception

            End Try
        Next
    End Sub

    Public Sub ReStartFixedWatchers()
        ' Mirror of StopFixedWatchers; each watcher is re-enabled on its own so one failure does
        ' not skip the others.
        For Each fsw In ListOfFixedWatchers
            Try
                fsw.EnableRaisingEvents = True
            Catch ex As Exception

            End Try
        Next
    End Sub
    ''' <summary>
    ''' Baseline recycle item count taken by Timer22; it is 0 while no settle check is running, and
    ''' CheckRecycle sets it back to 0 when a check finishes.
    ''' </summary>
    Public rbchecker As Long
    ''' <summary>
    ''' Pauses both watcher groups first so that changes made while counting do not trigger more
    ''' recounts, then starts a settle check only if none is running.
    ''' </summary>
    Sub RecountRecycleBin()

        StopFixedWatchers()
        StopRecyWatchers()
        Application.DoEvents()

        If rbchecker = 0 Then
            Timer22.Start()
        End If
        ' While ActivateRecyChecker is empty, the size and count are also computed at once, before
        ' the settle check ends.
        If ActivateRecyChecker = "" Then
            RBSizeAndCount.Main()
        End If
    End Sub
    ''' <summary>
    ''' Takes the baseline count and arms BinCheckTimer to compare against it; if reading the bin
    ''' throws, the baseline stays unchanged and no comparison is armed.
    ''' </summary>
    Private Sub Timer22_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer22.Tick
        Try
            rbchecker = RecycleBin.Items().Count
            BinCheckTimer.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stops Timer22 first so the baseline cannot be overwritten during the comparison. Example:
    ''' baseline 10 and now 12 restarts the check; Timer22 resamples 12, and the next tick sees 12
    ''' and verifies.
    ''' </summary>
    Private Sub BinCheckTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinCheckTimer.Tick
        Timer22.Stop()
        Application.DoEvents()
        Dim ech As Long
        ech = RecycleBin.Items().Count
        If ech = rbchecker Then
            VerifyBinCount()
        ElseIf ech <> rbchecker Then
            RestartBinSettleCheck()
        End If

    End Sub

    ''' <summary>
    ''' Lets Timer22 take a fresh baseline, and idles this timer until Timer22 starts it again.
    ''' </summary>
    Private Sub RestartBinSettleCheck()

        Timer22.Start()
        BinCheckTimer.Stop()

    End Sub


    ''' <summary>
    ''' Runs only after the bin count has stayed the same between two samples. The order is: stop
    ''' both timers, recompute, re-enable the watchers, clear ActivateRecyChecker, then set the
    ''' icon, which also resets rbchecker.
    ''' </summary>
    Private Sub VerifyBinCount()
        Timer22.Stop()
        BinCheckTimer.Stop()
        RBSizeAndCount.Main()
        ReStartFixedWatchers()
        StartRecyWatchers()
        ActivateRecyChecker = ""
        CheckRecycle()

    End Sub
    ''' <summary>
    ''' Keeps the raw byte size s in GOZSZ and a readable form in RecySize, and keeps the item count
    ''' n in GozCount, which CheckRecycle and Sterg read.
    ''' </summary>
    Public Sub GetRecyCountCheck(ByVal s As Long, ByVal n As Long)
        RecySize = GetSizeReadable(s)
        GOZSZ = s
        GozCount = n
    End Sub

    ''' <summary>
    ''' Refreshes the readable junk size from the running total and updates the row-count image.
    ''' </summary>
    Private Sub Timer33_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer33.Tick
        GarbSize = GetSizeReadable(NumGarbSize)
        CleanImageChange()
    End Sub

    ''' <summary>
    ''' The icon depends on GozCount: 150 items gives bin_full and 201 gives bin_red. bin_empty is
    ''' shown only when item 0 cannot be read.
    ''' </summary>
    Sub CheckRecycle()
        If GettingRecycleCount() = True Then
            If GozCount <= 200 Then
                PictureBox14.Image = My.Resources.bin_full
            ElseIf GozCount > 200 Then
                PictureBox14.Image = My.Resources.bin_red
            End If
        ElseIf GettingRecycleCount() = False Then
            PictureBox14.Image = My.Resources.bin_empty
        End If
        CleanImageChange()
        rbchecker = 0
    End Sub
    ''' <summary>
    ''' Returns True when the name of the first bin item can be read; any exception, including an
    ''' empty bin, gives False.
    ''' </summary>
    Private Function GettingRecycleCount() As Boolean
        Dim newname As String = ""
        Try
            newname = RecycleBin.Items().Item(0).Name
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Sub GetDistinct(ByRef ListBoxSource As ListBox)
        Try
            ' ToArray runs the query before Clear, so if a DirectCast to String fails, the catch
            ' leaves the list as it was.
            Dim step1 = From i1 In ListBoxSource.Items Distinct Select DirectCast(i1, String)
            Dim arrA() = step1.ToArray
            ListBoxSource.Items.Clear()
            ListBoxSource.Items.AddRange(arrA)
            ' Only the local array is blanked; the items already added to the list keep their
            ' values.
            Array.Clear(arrA, 0, arrA.Length)
        Catch ex As Exception

        End Try
    End Sub

    Private GetValidPaths As Threading.Thread
    ''' <summary>
    ''' Counts finished refill passes; FinishRefillIfDone acts only when it equals 1, and
    ''' ShowGarbJunk and EndCountJunk reset it to 0.
    ''' </summary>
    Private ktbh As Integer
    ''' <summary>
    ''' Does nothing when proviz is empty. Otherwise it clears the total, the grid and the list
    ''' before the background refill adds rows again from proviz.
    ''' </summary>
    Public Sub ShowGarbJunk()
        If proviz.Count > 0 Then
            NumGarbSize = 0
            BKKDgv.Rows.Clear()
            garbclean.Items.Clear()
            ktbh = 0
            Application.DoEvents()
            GetValidPaths = New Threading.Thread(AddressOf StartRefillAll)
            GetValidPaths.IsBackground = True
            GetValidPaths.Priority = ThreadPriority.Highest
            GetValidPaths.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the GetValidPaths thread; completion is queued on the thread pool, which then
    ''' marshals the final step to the UI thread.
    ''' </summary>
    Private Sub StartRefillAll()
        RefillProgLists.Main(proviz, garbclean, BKKDgv)
        ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf CountRefillDone))
    End Sub
    Public Sub CountRefillDone()
        ktbh = ktbh + 1
        FinishRefillIfDone()
    End Sub
    ''' <summary>
    ''' On the pool thread InvokeRequired is True, so CompleteRefill is sent to the UI thread with
    ''' Invoke; a ktbh value other than 1 does nothing.
    ''' </summary>
    Public Sub FinishRefillIfDone()
        If ktbh = 1 Then
            Try
                If Me.InvokeRequired Then
                    Dim d As New ENDofCBK(AddressOf CompleteRefill)
                    Me.Invoke(d)
                Else
                    CompleteRefill()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Called on the UI thread from FinishRefillIfDone, so InvokeRequired is normally False here and
    ''' EndCountJunk runs directly.
    ''' </summary>
    Private Sub CompleteRefill()
        Try
            If Me.InvokeRequired Then
                Dim d As New ENDofCBK(AddressOf EndCountJunk)
                Me.Invoke(d)
            Else
                EndCountJunk()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows PrevSleep only above 300 grid rows: 301 rows shows it, 300 clears it.
    ''' </summary>
    Public Sub CleanImageChange()
        BKKDGVCOUNT = BKKDgv.Rows.Count
        If BKKDGVCOUNT > 300 Then
            PictureBox32.Image = My.Resources.PrevSleep
        ElseIf BKKDGVCOUNT <= 300 Then
            PictureBox32.Image = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Final step of a refill: proviz is cleared because its rows are now in the grid, and ktbh is
    ''' reset so the next refill can finish again.
    ''' </summary>
    Public Sub EndCountJunk()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
        CleanImageChange()
        CheckRecycle()
        proviz.Clear()
        ktbh = 0
        StartRecyWatchers()
        GettingFilesAndFolders.didarray.Clear()
        GC.Collect()
    End Sub


    ''' <summary>
    ''' Writes both files off the UI thread.
    ''' </summary>
    Public Sub WriteGarbage()
        Dim vwr As New Thread(AddressOf DoWriteGarbage)
        vwr.IsBackground = True
        vwr.Start()
    End Sub

    ''' <summary>
    ''' Overwrites tobecleaned with one garbclean item per line, and fulltobecleaned with one
    ''' comma-joined grid row per line; an empty list or grid leaves its file unchanged.
    ''' </summary>
    Public Sub DoWriteGarbage()
        Try
            If garbclean.Items.Count > 0 Then
                Using fsarg As New StreamWriter(tobecleaned, False)
                Dim osb As String
                For x = 0 To garbclean.Items.Count - 1
                    osb = garbclean.Items(x).ToString
                    fsarg.WriteLine(osb.ToString)
                Next
                fsarg.Flush()
                fsarg.Close()
                End Using
            End If
            If BKKDgv.Rows.Count > 0 Then
                Using fsarg2 As New StreamWriter(fulltobecleaned, False)
                Dim row As String
                For k = 0 To BKKDgv.Rows.Count - 1
                    ' A row whose cells cannot be read comes back as an empty string, not Nothing,
                    ' so it is written as an empty line.
                    row = FullBKDGVRowToString(k)
                    If row IsNot Nothing Then
                        fsarg2.WriteLine(row)
                    End If
                Next

                fsarg2.Flush()
                fsarg2.Close()
                End Using
            End If
            Application.DoEvents()
        Catch exzz As Exception
        End Try
    End Sub
    Private Function GetBKDGVCellValueString(rz As Int32, xw As Int32) As String
        ' Throws when the cell value is Nothing; FullBKDGVRowToString catches this.
        Return BKKDgv.Rows(rz).Cells(xw).Value.ToString
    End Function

    ''' <summary>
    ''' The leading comma leaves field 0 empty so FillInToBeWrited reads the path as field 1 and the
    ''' size as field 4. Example: cells C:\a, 3, x, 120 give ",C:\a,3,x,120".
    ''' </summary>
    Private Function FullBKDGVRowToString(rk As Int32) As String
        Dim StringRes, jadd, cnt, dir, plca As String
        Try
            jadd = GetBKDGVCellValueString(rk, 1)
            cnt = GetBKDGVCellValueString(rk, 2)
            dir = GetBKDGVCellValueString(rk, 3)
            plca = GetBKDGVCellValueString(rk, 4)
            StringRes = "," & jadd & "," & cnt & "," & dir & "," & plca
        Catch exp As Exception
            StringRes = ""
        End Try
        Return StringRes
    End Function

    ''' <summary>
    ''' Reads fulltobecleaned on a background thread only if it is larger than 5 bytes and not in
    ''' use. If it is in use, the method sleeps 500 ms on the calling thread and calls itself again,
    ''' giving up on the fifth attempt. A missing file falls back to ReReadJunk.
    ''' </summary>
    <PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")>
    Public Sub ReadRecJunk()
        proviz.Clear()
        garbclean.Items.Clear()
        Try
            If File.Exists(fulltobecleaned) Then
                Dim filerw As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fulltobecleaned)
                If filerw.Length > 5 Then
                    If JFileErraser.FilIsInUse(fulltobecleaned) = False Then
                        filerw = Nothing
                        Dim thr As New Threading.Thread(AddressOf ReadFileToLIST)
                        thr.IsBackground = True
                        thr.Priority = Threading.ThreadPriority.Highest
                        thr.Start()
                    ElseIf JFileErraser.FilIsInUse(fulltobecleaned) = True Then
                        ' Trace: the counter goes 1, 2, 3, 4 with a 500 ms wait each time, and at
                        ' 5 it is reset and the read is dropped.
                        tryreadcounter = 1 + tryreadcounter
                        If tryreadcounter < 5 Then
                            Try
                                System.Threading.Thread.Sleep(500)
                                ReadRecJunk()
                            Catch ex As Exception
                            End Try
                        ElseIf tryreadcounter >= 5 Then
                            tryreadcounter = 0
                            Exit Sub
                        End If

                    End If
                Else
                    filerw = Nothing
                End If

            ElseIf Not File.Exists(fulltobecleaned) Then
                ReReadJunk()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills proviz with every line of fulltobecleaned; only a non-empty result goes on to
    ''' TransferToDGV on the thread pool.
    ''' </summary>
    Public Sub ReadFileToLIST()
        Dim stroyr As New IO.StreamReader(fulltobecleaned)
        Do While stroyr.Peek <> -1
            Dim stroygk As String
            stroygk = stroyr.ReadLine()
            proviz.Add(stroygk)
        Loop
        stroyr.DiscardBufferedData()
        stroyr.Close()
        If proviz.Count > 0 Then
            System.Threading.Thread.Sleep(100)
            ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf TransferToDGV))
        End If
    End Sub

    Public Sub TransferToDGV()
        ' Calls itself again on the UI thread so the controls are cleared there, then hands
        ' parsing to a new background thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf TransferToDGV))
            Return
        End If
        BKKDgv.Rows.Clear()
        garbclean.Items.Clear()
        NumGarbSize = 0
        Application.DoEvents()
        Dim thr As New Threading.Thread(AddressOf FillInToBeWrited)
        thr.IsBackground = True
        thr.Priority = ThreadPriority.Highest
        thr.Start()
    End Sub

    ''' <summary>
    ''' Adds each saved row to the grid and garbclean only if its path still exists, totals column 4
    ''' as the size, then clears proviz and saves the filtered lists again.
    ''' </summary>
    Private Sub FillInToBeWrited()
        Dim destsph() As String = {}
        Dim dsz As Long
        Dim regulesh As String
        Dim sepx() As String
        Dim separ As String
        Try
            For Each regulesh In proviz
                Try
                    separ = ","
                    sepx = regulesh.Split(separ)
                    ' Saved rows have 5 fields. A sixth means the path held one comma, so fields 1
                    ' and 2 are joined again: ",C:\a,b,3,x,120" becomes {"", "C:\a,b", "3", "x",
                    ' "120"}.
                    If sepx.Count > 5 Then
                        destsph = {"", sepx(1) & "," & sepx(2), sepx(3), sepx(4), sepx(5)}
                    ElseIf sepx.Count <= 5 Then
                        destsph = sepx
                    End If
                    If GetFilOrFolOK(destsph(1)) = True Then
                        Me.Invoke(New MethodInvoker(Sub()
                                                        BKKDgv.Rows.Add(destsph)
                                                        garbclean.Items.Add(destsph(1))
                                                    End Sub))
                        ' ReReadJunk rows end with an empty field 4, so they add no size. A row
                        ' with fewer than 5 fields throws here after it has been added, so its
                        ' size is skipped.
                        If destsph(4) <> "" Then
                            dsz = CLng(destsph(4))
                            Me.Invoke(New CALCULJunk(AddressOf CalculateJunkSize), dsz)
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
            proviz.Clear()
            Application.DoEvents()
            Me.Invoke(New StartThrB(AddressOf WriteGarbage))

        Catch exmx As Exception
        End Try
    End Sub
    ''' <summary>
    ''' True for an existing file or directory; anything else, including an empty path, gives False.
    ''' </summary>
    Private Function GetFilOrFolOK(ByVal sx As String) As Boolean
        If File.Exists(sx) Then
            Return True
        ElseIf Directory.Exists(sx) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Called through Invoke, so the running total and its readable text are only changed on the UI
    ''' thread.
    ''' </summary>
    Private Sub CalculateJunkSize(ByRef zw As Long)
        Try
            NumGarbSize = NumGarbSize + zw
            GarbSize = GetSizeReadable(NumGarbSize)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fallback that loads plain paths from tobecleaned when the full file is missing. Each path is
    ''' also added to proviz as a row with empty cells, then ShowGarbJunk refills the grid.
    ''' </summary>
    Private Sub ReReadJunk()
        Try
            If File.Exists(tobecleaned) Then
                Dim filerw As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tobecleaned)
                If filerw.Length > 5 Then
                    Using stroyr As New IO.StreamReader(tobecleaned)
                    Do While stroyr.Peek <> -1
                        Dim stroygk As String
                        stroygk = stroyr.ReadLine()
                        garbclean.Items.Add(stroygk)
                        ' As a saved row with empty cells, for ShowGarbJunk's refill.
                        proviz.Add("," & stroygk & ",,,")
                    Loop
                    stroyr.DiscardBufferedData()
                    stroyr.Close()
                    End Using
                    ' Only garbclean has duplicates removed; proviz keeps every line read.
                    GetDistinct(garbclean)
                    FIwFSWTCH = 0
                    ShowGarbJunk()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Public Sub InCEPraX()
        ' Loads the cleaner settings through TRSMain before Timer36 starts.
        Dim goxz As Boolean = TReadCleanerSettingsFromFile.TRSMain
        Timer36.Start()
    End Sub

    ''' <summary>
    ''' Aborts the previous erase thread if it is still running; when no erase has run yet, the
    ''' exception from the unset thread is swallowed.
    ''' </summary>
    Private Sub AllBackAliveThreadForceAbort()
        Try
            If CleanList.IsAlive = True Then
                CleanList.Abort()
            End If
        Catch exrwe As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Sets ClassInvokerStoper to 3, detaches FileSystemWatcher1's handlers and disables every
    ''' watcher in the five lists, each in its own Try. It then stops the junk calculation and
    ''' deletion count threads in FSWOnCreatedOnDeletion.
    ''' </summary>
    Public Sub StopRecyWatchers()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
        Try
            FileSystemWatcher1.EnableRaisingEvents = False
            RemoveHandler FileSystemWatcher1.Created, AddressOf FileSystemWatcher1_Changed
            RemoveHandler FileSystemWatcher1.Deleted, AddressOf FileSystemWatcher1_Changed
            RemoveHandler FileSystemWatcher1.Changed, AddressOf FileSystemWatcher1_Changed

        Catch ex As Exception
        End Try
        If SafeRemoveList.Count > 0 Then
            Try
                For Each ax In SafeRemoveList
                    Try

                        ax.EnableRaisingEvents = False

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If RecyWatchers.Count > 0 Then
            Try
                For Each ux In RecyWatchers
                    Try

                        ux.EnableRaisingEvents = False

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If FSWList.Count > 0 Then
            Try
                For Each vxs In FSWList
                    Try

                        vxs.EnableRaisingEvents = False

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If netfrmworkwatcherlist.Count > 0 Then
            Try
                For Each d In netfrmworkwatcherlist
                    Try
                        d.EnableRaisingEvents = False

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If watchers.Count > 0 Then
            Try
                For Each e In watchers
                    Try
                        e.EnableRaisingEvents = False

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If

        FSWOnCreatedOnDeletion.StopCalculatingJunk()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
        FSWOnCreatedOnDeletion.TryStopDeletionCountThread()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
    End Sub

    ''' <summary>
    ''' Re-adds FileSystemWatcher1's handlers. AddHandler adds again on every call, so calls must
    ''' alternate with StopRecyWatchers to keep one handler per event.
    ''' </summary>
    Public Sub StartRecyWatchers()
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
        Try
            AddHandler FileSystemWatcher1.Created, AddressOf FileSystemWatcher1_Changed
            AddHandler FileSystemWatcher1.Deleted, AddressOf FileSystemWatcher1_Changed
            AddHandler FileSystemWatcher1.Changed, AddressOf FileSystemWatcher1_Changed
            FileSystemWatcher1.EnableRaisingEvents = True
        Catch ex As Exception
        End Try
        If SafeRemoveList.Count > 0 Then
            Try
                For Each ax In SafeRemoveList
                    Try
                        ax.EnableRaisingEvents = True
                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If RecyWatchers.Count > 0 Then
            Try
                For Each ux In RecyWatchers
                    Try
                        ux.EnableRaisingEvents = True
                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If FSWList.Count > 0 Then
            Try
                For Each vxs In FSWList
                    Try

                        vxs.EnableRaisingEvents = True

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If netfrmworkwatcherlist.Count > 0 Then
            Try
                For Each d In netfrmworkwatcherlist
                    Try
                        d.EnableRaisingEvents = True

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        If watchers.Count > 0 Then
            Try
                For Each e In watchers
                    Try
                        e.EnableRaisingEvents = True

                    Catch exy As Exception
                    End Try
                Next
            Catch ex As Exception
            End Try
        End If
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
    End Sub
    ''' <summary>
    ''' Sets Sterg's erase mode: "ErasserToRecycle" or "DeleteForever". Any other value makes Sterg
    ''' start no erase thread.
    ''' </summary>
    Public EraseToRecy As String
    Sub CheckForCHK12()
        clnforevtorec.Text = "OKGO"
        EraseToRecy = "ErasserToRecycle"

    End Sub
    Sub UnCheckCHK12()
        clnforevtorec.Text = ""
        EraseToRecy = "DeleteForever"
    End Sub
    ''' <summary>
    ''' The current erase thread; Sterg aborts the previous one before assigning a new one.
    ''' </summary>
    Public CleanList As Threading.Thread

    ''' <summary>
    ''' Runs only when garbclean has items. It resets the progress state, aborts any earlier erase,
    ''' stops every watcher so the erase does not trigger recounts, and starts the thread for the
    ''' current mode. On an exception it restores the watchers.
    ''' </summary>
    Public Sub Sterg()
        If garbclean.Items.Count > 0 Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
            Try


                StergelaGoz.Text = ""
                BqTs = 0
                AllBackAliveThreadForceAbort()
                If Searcher.Visible Then
                    Searcher.TRAddCom()
                    Try
                        ' Example: 40 junk items and 10 bin items give ErrasserCounter 51 and
                        ' PrimPGB 50.
                        Searcher.ErrasserCounter = garbclean.Items.Count + GozCount + 1
                        Searcher.PrimPGB = garbclean.Items.Count + GozCount
                    Catch ex As Exception

                    End Try
                End If
                StopRecyWatchers()
                Application.DoEvents()
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
                If EraseToRecy = "ErasserToRecycle" Then
                    CleanList = New Threading.Thread(AddressOf StartErasserToRecycle)
                    CleanList.IsBackground = True
                    ConditionalStartErasserTimer()
                    CleanList.Start()
                ElseIf EraseToRecy = "DeleteForever" Then
                    CleanList = New Threading.Thread(AddressOf StartErasserToDeleteForever)
                    CleanList.IsBackground = True
                    CleanList.Priority = ThreadPriority.Highest
                    ConditionalStartErasserTimer()
                    CleanList.Start()
                End If
            Catch ex As Exception
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
                StartRecyWatchers()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The Searcher eraser timer starts only when TRANSFERKK shows "ARBEIT", and before the erase
    ''' thread starts.
    ''' </summary>
    Private Sub ConditionalStartErasserTimer()
        If TRANSFERKK.Text = "ARBEIT" Then
            Searcher.StartEraserTimerWork()
        End If
    End Sub

    ''' <summary>
    ''' Recycle mode erases garbclean through JFileErraser.Main, then queues ONETry on the thread
    ''' pool.
    ''' </summary>
    Public Sub StartErasserToRecycle()
        JFileErraser.Main(garbclean)
        ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf ONETry))
    End Sub

    ''' <summary>
    ''' Permanent-delete mode uses JFileErraser.ReMain and finishes through ONETryFOrEv.
    ''' </summary>
    Public Sub StartErasserToDeleteForever()
        JFileErraser.ReMain(garbclean)
        ThreadPool.QueueUserWorkItem(New Threading.WaitCallback(AddressOf ONETryFOrEv))
    End Sub
    ''' <summary>
    ''' BqTs was reset to 0 by Sterg, so this raises it to 1 before the finish is marshalled to the
    ''' UI thread.
    ''' </summary>
    Public Sub ONETry()
        BqTs = BqTs + 1
        Try
            If Me.InvokeRequired Then
                Dim d As New ENDofCBK(AddressOf ALLONETOSIXTry)
                Me.Invoke(d)
            Else
                ALLONETOSIXTry()
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Already on the UI thread when reached through ONETry, so JunkForeverW runs directly once
    ''' BqTs is at least 1.
    ''' </summary>
    Private Sub ALLONETOSIXTry()
        If BqTs >= 1 Then
            Try
                If Me.InvokeRequired Then
                    Dim d As New ENDofCBK(AddressOf JunkForeverW)
                    Me.Invoke(d)
                Else
                    JunkForeverW()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
End Namespace
