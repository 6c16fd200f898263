' Watches temporary-file, log and cache folders with FileSystemWatcher and keeps Form1.BKKDgv, the
' garbclean list and the byte total in Form1.NumGarbSize in step with the files found there. A
' Created event passes through an FTMonitor handler, a suffix test against filtUP and a row-adder
' that writes a placeholder row, and then starts the single named fill thread. After a three
' second wait, that thread claims the shared ClassInvokerStoper state, fills in dates and sizes,
' drops rows whose path is gone and resets the state. A Deleted event starts the single named
' deletion thread, which claims the state the same way, removes rows and list entries for vanished
' paths and deducts their bytes. Handlers at every layer test the state first, so events arriving
' while either pass runs are dropped rather than queued.
Imports System.Threading
Imports System.IO
Imports System.Security.Permissions
Namespace Gadget1
Public Class FSWOnCreatedOnDeletion
    Private Shared gfl As FileInfo
    Public Shared threStartCecker As Integer
    Public Shared dgvthrd As Thread
    ''' <summary>
    ''' Fill worker started by bkdgvCreateThread.Main. Nothing means none is pending. The worker
    ''' itself or StopCalculatingJunk clears it so a later Created event can start a new one.
    ''' </summary>
    Public Shared myWrittingThread As Thread
    ''' <summary>
    ''' Deletion worker started by ThreadRemoval.Main, cleared in the same way by the worker or by
    ''' TryStopDeletionCountThread.
    ''' </summary>
    Public Shared myDeletionThread As Thread
    ''' <summary>
    ''' Adds up file lengths under folder by walking its files and then recursing into each
    ''' subfolder. A missing folder yields 0. The total is a Single, so byte counts above 16,777,216
    ''' are held only approximately.
    ''' </summary>
    Private Function CalculateFolderSize(ByVal folder As String) As Single
        Dim FolderSize As Single = 0.0
        Try
            ' Check if folder exists
            If Not IO.Directory.Exists(folder) Then
                Return FolderSize
            End If

            ' Enumerate all the files
            Try
                For Each file_name As String In IO.Directory.GetFiles(folder)
                    ' Check if file exists
                    If IO.File.Exists(file_name) Then
                        ' Get file info
                        Dim finfo As New IO.FileInfo(file_name)
                        ' Add file size to total
                        FolderSize += finfo.Length
                    End If
                Next
                ' Enumerate all the sub-directories
                For Each sub_folder As String In IO.Directory.GetDirectories(folder)
                    ' Use recursion to calculate size
                    FolderSize += CalculateFolderSize(sub_folder)
                Next
            Catch nex As NotSupportedException
            End Try
        Catch ex As UnauthorizedAccessException
        End Try
        ' Return the total
        Return FolderSize
    End Function
    ''' <summary>
    ''' Suffixes tested by ExclPth with String.EndsWith, a literal comparison without wildcards, so
    ''' entries such as 0???????.nch or .??$ only match paths ending in those exact characters. The
    ''' test is case-sensitive, which is why .tmp and .TMP both appear.
    ''' </summary>
    Public Shared filtUP() As String = {".tmp", ".bak", ".chk", ".dmp", ".old", ".err", ".errorlog", "thumbs.db", ".MS", ".mch", ".xlk", "0.nch", "0???????.nch", "_istmp.", "~tmp.", ".~", ".bac", ".gid", ".fic", ".shd", ".??$", ".---", ".^", ".db$", ".$db", ".bup", ".TMP"}
    ''' <summary>
    ''' Maps the shared state to a go/no-go flag: True only for 0 (idle), and False for 1 and 2. Any
    ''' other value reaches End Function and returns the Boolean default, False.
    ''' </summary>
    Public Shared Function GetClassInvokerStoperValue() As Boolean
        If ClassInvokerStoper = 0 Then
            Return True
        End If
        If ClassInvokerStoper = 1 Then
            Return False
        End If
        If ClassInvokerStoper = 2 Then
            Return False
        End If

    End Function
    ''' <summary>
    ''' Entry from FTMonitor.PreOnCreated. Every layer repeats the state test because a pass may
    ''' claim the state between the watcher event and this call, and exceptions are swallowed so a
    ''' bad path cannot propagate out of the event handler.
    ''' </summary>
    Public Shared Sub TryPreOnCreated(ByVal pth As String)
        If GetClassInvokerStoperValue() = True Then
            Try
                ePreOnCreated(pth)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same guard as TryPreOnCreated, used by the log and cache watchers and leading to eOnCreated.
    ''' </summary>
    Public Shared Sub OnCrtd(ByVal pth As String)
        If GetClassInvokerStoperValue() = True Then
            Try
                eOnCreated(pth)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deleted-event path that leads through eOnPreDeleted to a request for a removal pass.
    ''' </summary>
    Public Shared Sub delOnPDel(ByVal pth As String)
        If GetClassInvokerStoperValue() = True Then
            Try
                eOnPreDeleted(pth)
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Requests a fill pass. bkdgvCreateThread.Main(0) starts the worker only if none is pending,
    ''' so a burst of Created events yields one pass.
    ''' </summary>
    Public Shared Sub TryCalculateAddedRows()
        bkdgvCreateThread.Main(0)
    End Sub
    ''' <summary>
    ''' Reads the byte count kept as text in column 4. Any failure, such as a Nothing cell, the
    ''' empty string of a folder row or non-numeric text, gives 0, so sums over all rows just skip
    ''' those rows; e.g. cells "2048", "" and "512" sum to 2560.
    ''' </summary>
    Public Shared Function GFSizeFromDGV(ByVal xxz As Integer) As Long
        Dim gfsize As Long
        Try
            gfsize = CLng(Form1.BKKDgv.Rows(xxz).Cells(4).Value.ToString)
            Return gfsize
        Catch ex As Exception
            gfsize = 0
            Return gfsize
        End Try

    End Function


    Private Delegate Sub PreCreatedHandler(ByVal str As String)
    ''' <summary>
    ''' Handles Created events from the temp-pattern watchers. ExclPth returns True when no suffix
    ''' matches, so the early Return keeps only paths ending in a filtUP suffix. The path then goes
    ''' to PreCreatedRowAdder through a delegate invoked synchronously on this thread.
    ''' </summary>
    Public Shared Sub ePreOnCreated(ByRef pth As String)
        If GetClassInvokerStoperValue() = True Then
            Dim performcommand As Boolean = ExclPth(pth)
            If performcommand = True Then
                Return
            End If
            Try
                Dim myclass1 As New PreCreatedRowAdder
                Dim myevent As New PreCreatedHandler(AddressOf myclass1.AddRowAndRequestFill)
                myevent.Invoke(pth)

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns False when th ends with any filtUP entry and True otherwise, stopping at the first
    ''' match; e.g. C:\Users\a\x.tmp gives False and C:\Users\a\x.txt gives True. ePreOnCreated
    ''' proceeds on False, eOnCreated on True.
    ''' </summary>
    Private Shared Function ExclPth(ByVal th As String) As Boolean
        Dim gh As Boolean = True
        For Each thd In filtUP
            If th.EndsWith(thd) = True Then
                gh = False
                Exit For
            End If
        Next
        Return gh
    End Function

    Private Delegate Sub CreatedHandler(ByVal str As String)
    Private Delegate Sub DeletedHandler(ByRef str As String)
    ''' <summary>
    ''' Uses the opposite test to ePreOnCreated. A path ending in a filtUP suffix makes ExclPth
    ''' return False and is dropped here, so only paths outside that list reach CreatedRowAdder.
    ''' </summary>
    Public Shared Sub eOnCreated(ByRef hpth As String)
        If GetClassInvokerStoperValue() = True Then
            Dim performcommand As Boolean = ExclPth(hpth)
            If performcommand = False Then
                Return
            End If
            Try
                Dim myclass2 As New CreatedRowAdder
                Dim myevent As New CreatedHandler(AddressOf myclass2.AddRowAndRequestFill)
                myevent.Invoke(hpth)

            Catch ex As Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Adds a row whose columns are blank, path, date, readable size and byte count. A file gets
    ''' the placeholders "0 B" and "0" that CheckDGVValue treats as awaiting a fill. A folder gets
    ''' empty size cells, which directoryDGVValue recognises. A path that is neither, e.g. already
    ''' deleted again, adds nothing.
    ''' </summary>
    Public Shared Sub AddPlaceholderRow(ByVal fullPath As String)
        Try
            Dim row0() As String
            If File.Exists(fullPath) Then
                row0 = New String() {"", fullPath, "", "0 B", "0"}
                Form1.BKKDgv.Rows.Add(row0)
                row0 = Nothing
            ElseIf Directory.Exists(fullPath) Then
                Dim row1() As String = {"", fullPath, "", "", ""}
                Form1.BKKDgv.Rows.Add(row1)
                row1 = Nothing
            End If

        Catch ex As Exception
        End Try
    End Sub
    'directoryLastWriteDates
    Public Shared Sub AddFolderRowWithDate(ByVal fullPath As String)
        ' Adds a folder row whose date cell is already set from DirectoryInfo.LastWriteTime in the
        ' default culture format. Its size cells stay empty, so the row still counts as a folder
        ' for directoryDGVValue. Any failure before Rows.Add adds no row.
        Dim Lwd As String = ""
        Try
            Dim dirinf As New DirectoryInfo(fullPath)
            Dim getDat As Date = dirinf.LastWriteTime
            Lwd = getDat.ToString
            Dim rstr() As String = {"", fullPath, Lwd, "", ""}
            Form1.BKKDgv.Rows.Add(rstr)
        Catch ex As Exception
        End Try

    End Sub
    Private Delegate Sub PreDeletedHandler(ByVal str As String)
    ''' <summary>
    ''' Hands the path on to RemovalPassRequester. The removal pass itself rescans every row for
    ''' paths that no longer exist, so it does not depend on this particular path.
    ''' </summary>
    Public Shared Sub eOnPreDeleted(ByRef delpth As String)
        If GetClassInvokerStoperValue() = True Then
            Try
                Dim [myclass] As New RemovalPassRequester
                Dim myevent As New PreDeletedHandler(AddressOf [myclass].RequestRemovalPass)
                myevent.Invoke(delpth)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Ignores delpth and asks ThreadRemoval to start the removal worker.
    ''' </summary>
    Public Shared Sub TryCalcPreDelet(ByRef delpth As String)
        StartCheckDelRows(0)
    End Sub
    Public Shared Sub StartCheckDelRows(ByVal zxg As Integer)
        ThreadRemoval.Main(zxg)
    End Sub
    ''' <summary>
    ''' Ends a fill pass: publishes JnkCnt, releases the worker reference and returns the state to 0
    ''' so watcher events are accepted again.
    ''' </summary>
    Public Shared Sub StopCalculatingJunk()

        Form1.NumGarbSize = JunkRowsFiller.JnkCnt
        Try
            ' On the fill worker itself the reference is cleared, so bkdgvCreateThread.Main can
            ' start a new worker for the next event. The worker then finishes by returning up the
            ' call chain rather than by abort.
            If Thread.CurrentThread.Name = "WrittingThread" And Thread.CurrentThread Is myWrittingThread Then
                Try
                    myWrittingThread.Name = Nothing

                Catch exrr As Exception
                End Try
                Try
                    myWrittingThread = Nothing
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try
        Try

            If Thread.CurrentThread Is myWrittingThread Then

                Try
                    myWrittingThread = Nothing

                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            ' Once the reference has been cleared above, reading IsAlive on Nothing throws and the
            ' Catch skips the abort, so the worker never aborts itself here. A live worker is
            ' aborted only when this runs on another thread.
            If myWrittingThread.IsAlive Then
                Try
                    myWrittingThread.Abort()
                Catch ex As Exception
                End Try
                Try

                    myWrittingThread = Nothing

                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Application.DoEvents()
        ' Returning to 0 reopens every handler gate. It is done last so that no event is accepted
        ' while the worker reference is still being released.
        ClassInvokerStoper = 0
    End Sub
    ''' <summary>
    ''' End of a removal pass, reached from StopDelThreadWork while the state is still 2. It
    ''' recounts column 4 over the remaining rows into DelCKK so the published total matches the
    ''' grid, then releases the worker and the state.
    ''' </summary>
    Public Shared Sub delRemoveHandBKDGV()
        Form1.NumGarbSize = DelCKK
        If ClassInvokerStoper = 2 Then
            Dim dellongh As Long = 0
            Try
                For numFile As Integer = 0 To Form1.BKKDgv.Rows.Count - 1

                    Dim dtst As Long = GFSizeFromDGV(numFile)
                    dellongh += dtst
                Next
                Thread.Sleep(10)
                DelCKK = dellongh
            Catch ex As Exception
            End Try
            Form1.BKKDgv.Refresh()
            Form1.NumGarbSize = DelCKK
            Application.DoEvents()

            TryStopDeletionCountThread()
        Else
            TryStopDeletionCountThread()
        End If
    End Sub
    ''' <summary>
    ''' Mirror of StopCalculatingJunk for the deletion worker. Both branches of the final If set the
    ''' state to 0, so the gate reopens whatever the current state is.
    ''' </summary>
    Public Shared Sub TryStopDeletionCountThread()

        Try
            If Thread.CurrentThread.Name = "DeletionThread" And Thread.CurrentThread Is myDeletionThread Then
                Try

                    myDeletionThread = Nothing
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try
        Try


            If Thread.CurrentThread Is myDeletionThread Then
                Try

                    myDeletionThread = Nothing
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            ' As in StopCalculatingJunk, once the reference was cleared on the worker's own
            ' thread, IsAlive on Nothing throws and the abort is skipped.
            If myDeletionThread.IsAlive Then
                Try
                    myDeletionThread.Abort()
                Catch ex As Exception
                End Try
                Try

                    myDeletionThread = Nothing
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try
        If ClassInvokerStoper = 2 Then
            ClassInvokerStoper = 0
        Else
            ClassInvokerStoper = 0
        End If



    End Sub
    ''' <summary>
    ''' Formats a byte count in binary units. Each branch shifts by ten bits fewer than its unit,
    ''' and the shared division by 1024 supplies the last step with up to three decimals. For
    ''' example, 1536 gives 1.5 KB, and 1,500,000 gives 1,500,000 &gt;&gt; 10 = 1464, then
    ''' 1.4296875, shown as 1.43 MB. Counts under 1024 print as whole bytes, such as 512 B.
    ''' </summary>
    Public Shared Function GtSzRdbl(ByVal i As Long) As String
        Dim sign As String = If(i < 0, "-", "")
        Dim readable As Double = If(i < 0, -i, i)
        Dim suffix As String = ""
        If i >= 1152921504606846976L Then
            suffix = "EB"
            readable = (i >> 50)
        ElseIf i >= 1125899906842624L Then
            suffix = "PB"
            readable = (i >> 40)
        ElseIf i >= 1099511627776L Then
            suffix = "TB"
            readable = (i >> 30)
        ElseIf i >= 1073741824L Then
            suffix = "GB"
            readable = (i >> 20)
        ElseIf i >= 1048576L Then
            suffix = "MB"
            readable = (i >> 10)
        ElseIf i >= 1024L Then
            suffix = "KB"
            readable = i
        Else
            Return i.ToString(sign & "0 B")
        End If
        readable = (readable / 1024)
        Return sign & readable.ToString("0.### ") & suffix
    End Function
    ''' <summary>
    ''' Creates and starts every group of watchers.
    ''' </summary>
    Public Class ConstructFSW


        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub CreateAllFSWs()
            ' Resets the state first so the handlers accept events as soon as the first watcher is
            ' enabled. The 100 ms sleeps only pause between the three groups.
            ClassInvokerStoper = 0
            Thread.Sleep(100)
            InitiateAllTempsWatchers()
            Thread.Sleep(100)
            StartWinFrameWorkWatchers()
            Thread.Sleep(100)
            NetFilesWatchersStart()

        End Sub

        ''' <summary>
        ''' Creates one watcher per temp-file pattern, each covering C:\Users and all its
        ''' subfolders, with PreOnCreated for creation and OnPreDeleted for deletion. The patterns
        ''' parallel filtUP, so a created name passes ePreOnCreated's suffix test only when it
        ''' really ends in a listed suffix.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub InitiateAllTempsWatchers()
            Dim fltr As String
            Dim TempIO As FileSystemWatcher
            Try

                For Each fltr In New String() {"*.tmp", "*.bak", "*.chk",
                                            "*.dmp", "*.old", "*.err", "*.errorlog", _
                                           "thumbs.db", "*.MS", "*.mch", "*.xlk", _
                                            "0*.nch", "0???????.nch", _
                                            "_istmp*.*", "*~tmp.*", "*.~*", "*.bac", "*.gid", "*.fic", "*.shd", "*.??$", "*.---", "*.^", _
                                            "*.db$", "*.$db", "*.bup"}
                    TempIO = New FileSystemWatcher
                    TempIO.Filter = fltr
                    TempIO.Path = "C:\Users"
                    TempIO.IncludeSubdirectories = True
                    ' InternalBufferSize is in bytes. At 16 KB it holds more pending notifications
                    ' than the 8 KB default before the watcher overflows and loses events.
                    TempIO.InternalBufferSize = 16384

                    ' Created and Deleted depend on FileName and DirectoryName. Size, LastWrite
                    ' and LastAccess only add Changed notifications, and no handler is attached
                    ' for those.
                    TempIO.NotifyFilter = NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Size Or NotifyFilters.LastWrite Or NotifyFilters.LastAccess

                    AddHandler TempIO.Created, AddressOf FTMonitor.PreOnCreated
                    AddHandler TempIO.Deleted, AddressOf FTMonitor.OnPreDeleted
                    Try
                        ' The watcher joins Form1.watchers before it is enabled, so one that fails
                        ' to enable still stays in the list. A failure skips only that pattern,
                        ' and the loop continues.
                        Form1.watchers.Add(TempIO)
                        TempIO.EnableRaisingEvents = True
                    Catch ex As Exception


                    End Try
                Next
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Watches *.log* files under the .NET, CBS, DPX and inf folders and the user's WebCache
        ''' folder. Form1.maintargetdir is concatenated without a separator, so it must end with one
        ''' for the Local\... paths to be valid. Folders that do not exist get no watcher and are
        ''' not rechecked later.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub StartWinFrameWorkWatchers()
            Dim frmops As String()

            Dim frmwrk As String
            Dim manglog, dpxcbs, frmmerel As String
            Try
                frmmerel = "C:\Windows\Microsoft.NET"
                manglog = "C:\Windows\Logs\CBS"
                dpxcbs = "C:\Windows\Logs\DPX"
                Dim inff As String = "C:\Windows\inf"
                ' WebCache is also covered by NetFilesWatchersStart with *.*, so a log created
                ' there raises a Created event on both watchers.
                Dim webc As String = Form1.maintargetdir & "Local\Microsoft\Windows\WebCache"

                frmops = New String() {frmmerel, manglog, dpxcbs, inff, webc}
                For Each frmwrk In frmops

                    If Directory.Exists(frmwrk) Then
                        Dim frmwrkIO As New FileSystemWatcher
                        frmwrkIO.Path = frmwrk
                        frmwrkIO.Filter = "*.log*"
                        frmwrkIO.IncludeSubdirectories = True
                        frmwrkIO.InternalBufferSize = 16384
                        frmwrkIO.NotifyFilter = NotifyFilters.FileName Or _
                                    NotifyFilters.DirectoryName Or _
                                    NotifyFilters.Size Or _
                                    NotifyFilters.LastWrite Or _
                                    NotifyFilters.LastAccess

                        AddHandler frmwrkIO.Created, AddressOf FTMonitor.OnCreated
                        AddHandler frmwrkIO.Deleted, AddressOf FTMonitor.OnPreDeleted
                        Try
                            ' Enabled before being listed, so only watchers that started raising
                            ' events end up in netfrmworkwatcherlist.
                            frmwrkIO.EnableRaisingEvents = True
                            Form1.netfrmworkwatcherlist.Add(frmwrkIO)
                        Catch ex As Exception

                        End Try
                    End If
                Next
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Watches every file under browser cache, history and cookie folders, temp folders, crash
        ''' and error-report folders and the update download folder. It uses the same handlers as
        ''' the log watchers, so a creation is kept only when the name ends in none of the filtUP
        ''' suffixes.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub NetFilesWatchersStart()
            Dim tmpIEtmpIE, cachieIE, ieactive, ieinternetcookies As String
            Dim PathQuery() As String
            Dim oodrepq, tmpdoc, nethistry, webcache, oodaginet_Temp As String
            Dim mozill, mozillfrfxAndOfCashe As String
            Dim crashrprts As String
            Dim mozillfrfxAndadwrcache As String
            Dim clmWin, clmWerAres, clmBadRpt, clmBadArch As String
            Dim clmP_Av_Warexist, clmUpdates As String
            Try

                tmpIEtmpIE = Form1.maintargetdir & "Local\Microsoft\Windows\Temporary Internet Files\Content.IE5"
                cachieIE = Form1.maintargetdir & "Local\Microsoft\Windows\INetCache\Low\IE"
                ieactive = Form1.maintargetdir & "Local\Microsoft\Internet Explorer\Recovery\Active"
                ieinternetcookies = Form1.maintargetdir & "Local\Microsoft\Windows\INetCookies\Low"

                oodrepq = "C:\Windows\System32\oodag\reports"
                oodaginet_Temp = Form1.maintargetdir & "Local\Temp"
                nethistry = Form1.maintargetdir & "Local\Microsoft\Windows\History"

                webcache = Form1.maintargetdir & "Local\Microsoft\Windows\WebCache"
                tmpdoc = "C:\Temp"

                mozill = Form1.maintargetdir & "Roaming\Mozilla\Firefox\Crash Reports"
                mozillfrfxAndOfCashe = Form1.maintargetdir & "Roaming\Microsoft\Windows\Cookies"
                mozillfrfxAndadwrcache = Form1.maintargetdir & "Local\Mozilla\Firefox\Profiles\8xgy3xem.default\OfflineCache"

                crashrprts = "C:\Windows\System32\LogFiles\SQM"
                clmWin = Form1.maintargetdir & "Local\Microsoft\Windows\WER\ReportArchive"

                clmWerAres = Form1.maintargetdir & "Local\Microsoft\Windows\WER\ReportQueue"

                clmBadRpt = "C:\ProgramData\Microsoft\Windows\WER\ReportArchive"
                clmBadArch = "C:\ProgramData\Microsoft\Windows\WER\ReportQueue"
                clmP_Av_Warexist = "C:\Windows\SoftwareDistribution\Download"
                clmUpdates = "C:\Windows\Temp"

                ' Nineteen folders. Each one that exists gets its own watcher, added to
                ' Form1.FSWList after it is enabled, and a missing one is skipped silently.
                PathQuery = New String() {tmpIEtmpIE, oodrepq, oodaginet_Temp, nethistry, tmpdoc, mozill, mozillfrfxAndOfCashe, _
                    mozillfrfxAndadwrcache, crashrprts, clmWin, clmBadRpt, clmWerAres, clmBadArch, clmP_Av_Warexist, ieactive, _
                    ieinternetcookies, webcache, clmUpdates, cachieIE}

                'filter query
                For Each thdpth In PathQuery

                    If Directory.Exists(thdpth) Then
                        Dim winIO As New FileSystemWatcher
                        winIO.Path = thdpth
                        winIO.Filter = "*.*"
                        winIO.IncludeSubdirectories = True
                        winIO.InternalBufferSize = 16384
                        winIO.NotifyFilter = NotifyFilters.FileName Or _
                                    NotifyFilters.DirectoryName Or _
                                    NotifyFilters.Size Or _
                                    NotifyFilters.LastWrite Or _
                                    NotifyFilters.LastAccess

                        AddHandler winIO.Created, AddressOf FTMonitor.OnCreated
                        AddHandler winIO.Deleted, AddressOf FTMonitor.OnPreDeleted
                        Try
                            winIO.EnableRaisingEvents = True
                            Form1.FSWList.Add(winIO)

                        Catch ex As Exception

                        End Try

                    End If
                Next
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Watcher event handlers. They run on the watcher's callback threads, test the state gate
        ''' and the change type, and forward only the full path.
        ''' </summary>
        Public Class FTMonitor

            ''' <summary>
            ''' Used by the temp-pattern watchers, so its paths go through ePreOnCreated's suffix
            ''' filter.
            ''' </summary>
            Public Shared Sub PreOnCreated(ByVal source As Object, ByVal e As FileSystemEventArgs)
                If GetClassInvokerStoperValue() = True Then
                    If e.ChangeType = IO.WatcherChangeTypes.Created Then

                        Try

                            TryPreOnCreated(e.FullPath)

                        Catch ex As Exception

                        End Try

                    End If
                End If

            End Sub

            ''' <summary>
            ''' Shared by all three watcher groups for deletions.
            ''' </summary>
            Public Shared Sub OnPreDeleted(ByVal source As Object, ByVal e As FileSystemEventArgs)
                If GetClassInvokerStoperValue() = True Then
                    If e.ChangeType = IO.WatcherChangeTypes.Deleted Then

                        Try

                            delOnPDel(e.FullPath)
                        Catch ex As Exception

                        End Try

                    End If
                End If
            End Sub

            ''' <summary>
            ''' Used by the log and cache watchers, and leads to eOnCreated.
            ''' </summary>
            Public Shared Sub OnCreated(ByVal source As Object, ByVal e As FileSystemEventArgs)
                If GetClassInvokerStoperValue() = True Then
                    If e.ChangeType = IO.WatcherChangeTypes.Created Then

                        Try

                            OnCrtd(e.FullPath)
                        Catch ex As Exception

                        End Try

                    End If
                End If
            End Sub


        End Class

    End Class
    ''' <summary>
    ''' Reached from ePreOnCreated. It adds the placeholder row before requesting the fill pass,
    ''' because the pass only fills rows already in the grid.
    ''' </summary>
    Private Class PreCreatedRowAdder
        Public Sub AddRowAndRequestFill(ByVal ptw As String)

            If GetClassInvokerStoperValue() = True Then

                AddPlaceholderRow(ptw)
                TryCalculateAddedRows()
            End If
        End Sub

    End Class
    ''' <summary>
    ''' Same two steps as PreCreatedRowAdder, for paths accepted by eOnCreated.
    ''' </summary>
    Private Class CreatedRowAdder
        Public Sub AddRowAndRequestFill(ByVal sptw As String)
            If GetClassInvokerStoperValue() = True Then

                AddPlaceholderRow(sptw)
                TryCalculateAddedRows()
            End If
        End Sub

    End Class
    Public Class FillAllRetrStr


        ''' <summary>
        ''' Adds s to the garbclean list and rw as a new grid row. If the list add throws, the row
        ''' is not added, and either failure is ignored.
        ''' </summary>
        Public Shared Sub FLallLst(ByVal s As String, ByVal rw() As String, ByVal str As String)
            Try
                Form1.garbclean.Items.Add(s)
                Form1.BKKDgv.Rows.Add(rw)
            Catch ex As Exception
            End Try
        End Sub

    End Class


    ''' <summary>
    ''' Turns a Deleted event into a request for the removal pass, provided no pass is running.
    ''' </summary>
    Private Class RemovalPassRequester
        Public Sub RequestRemovalPass(ByVal sptw As String)

            If GetClassInvokerStoperValue() = True Then
                TryCalcPreDelet(sptw)

            End If
        End Sub

    End Class
    ''' <summary>
    ''' Converts a byte count given as text and deducts it from Form1.NumGarbSize.
    ''' </summary>
    Public Class GetNumerSize
        ''' <summary>
        ''' Long.TryParse accepts any 64-bit value, so a byte count above 2,147,483,647 is
        ''' converted by TryLong too.
        ''' </summary>
        Private Shared Function IsNumeric(ByRef dstr As String) As Boolean
            Dim result As Boolean
            Dim outdt As Long
            result = Long.TryParse(dstr, outdt)
            Return result
        End Function
        ''' <summary>
        ''' Text that parses as a Long, e.g. "2048", lowers NumGarbSize by 2048 and returns 2048.
        ''' Anything else, including Nothing, returns 0 and leaves the total unchanged.
        ''' </summary>
        Public Shared Function TryLong(ByVal sb As String) As Long
            Dim fl As Long = 0

            If IsNumeric(sb) = True Then
                Try
                    fl = CLng(sb)
                    Form1.NumGarbSize -= fl
                Catch ex As Exception
                    fl = 0
                End Try
            Else
                fl = 0
            End If
            Return fl
        End Function
    End Class
    Public Class bkdgvCreateThread
        ''' <summary>
        ''' rkw 0 starts the fill worker unless one is already pending or the caller is that worker;
        ''' rkw 1 aborts it and clears the reference; other values do nothing. Because of the
        ''' worker's three second wait, Created events arriving meanwhile find the reference set and
        ''' only add their rows.
        ''' </summary>
        Public Shared Sub Main(ByVal rkw As Integer)
            If rkw = 0 Then
                If myWrittingThread Is Nothing And Not Thread.CurrentThread.Name = "WrittingThread" Then
                    Dim myThreadDelegate As New ThreadStart( _
                        AddressOf JunkRowsFiller.RunFillPass)
                    myWrittingThread = New Thread(myThreadDelegate)
                    ' The name lets StopCalculatingJunk and this method recognise when they run on
                    ' the worker itself.
                    myWrittingThread.Name = "WrittingThread"

                    myWrittingThread.Start()


                End If

            ElseIf rkw = 1 Then
                Try
                    If Thread.CurrentThread.Name = "WrittingThread" Then
                        Try
                            ' Aborting the current thread raises ThreadAbortException, which is
                            ' raised again at the end of the Catch, so on the worker the lines
                            ' after this never run.
                            Thread.CurrentThread.Abort()
                        Catch ex As Exception
                        End Try

                    End If
                Catch ex As Exception
                End Try
                Try
                    If myWrittingThread.ThreadState = ThreadState.Running Then
                        Try

                            myWrittingThread.Abort()

                        Catch ex As Exception
                        End Try

                    End If
                Catch ex As Exception
                End Try
                Try

                    myWrittingThread = Nothing
                Catch ex As Exception
                End Try
            End If
        End Sub

    End Class
    ''' <summary>
    ''' Fill pass run on the worker thread. It fills dates and sizes into placeholder rows, keeps
    ''' JnkCnt as the running byte total and finishes through BKDGVRemoveHandler.
    ''' </summary>
    Public Class JunkRowsFiller
        ''' <summary>
        ''' Running total for the fill pass, seeded from Form1.NumGarbSize and raised by each newly
        ''' sized file.
        ''' </summary>
        Public Shared JnkCnt As Long = 0

        ''' <summary>
        ''' Waits three seconds so a burst of Created events is collected into one pass, then claims
        ''' the state with CompareExchange from 0 to 1, and only the caller that sees 0 returned
        ''' runs the pass. If a removal pass took the state first, this worker drops its reference
        ''' and ends without filling. An exception resets the state to 0 and starts the whole wait
        ''' again on this thread.
        ''' </summary>
        Public Shared Sub RunFillPass()


            If ClassInvokerStoper = 0 Then
                Thread.Sleep(3000)
                Application.DoEvents()
                Try
                    If Interlocked.CompareExchange(ClassInvokerStoper, 1, 0) = 0 Then
                        MySetBKDGVvalues()
                    Else
                        myWrittingThread = Nothing
                    End If
                Catch ex As Exception
                    ClassInvokerStoper = 0
                    RunFillPass()
                End Try

            Else
                myWrittingThread = Nothing
            End If

        End Sub

        ''' <summary>
        ''' Returns False only for a file row still holding the placeholders AddPlaceholderRow
        ''' writes, where cell 3 is "0 B" and cell 4 is non-empty. That False means the row still
        ''' needs its date and size.
        ''' </summary>
        Public Shared Function CheckDGVValue(ByVal rwd As Integer) As Boolean
            Dim yd As String = ""
            Try
                yd = Form1.BKKDgv.Rows(rwd).Cells(3).Value.ToString
            Catch ex As Exception
            End Try
            If Not Form1.BKKDgv.Rows(rwd).Cells(3).Value.ToString = "" _
            And Not Form1.BKKDgv.Rows(rwd).Cells(4).Value.ToString = "" _
            And yd = "0 B" Then
                Return False
            Else
                Return True
            End If
        End Function
        ''' <summary>
        ''' True for rows whose size cells are both Nothing or both empty, which is how
        ''' AddPlaceholderRow and AddFolderRowWithDate add folders. Such rows get their date filled
        ''' on each pass.
        ''' </summary>
        Public Shared Function directoryDGVValue(ByVal rwd As Integer) As Boolean

            If Form1.BKKDgv.Rows(rwd).Cells(3).Value Is Nothing And _
            Form1.BKKDgv.Rows(rwd).Cells(4).Value Is Nothing Then
                Return True
            ElseIf Form1.BKKDgv.Rows(rwd).Cells(3).Value.ToString = "" And _
            Form1.BKKDgv.Rows(rwd).Cells(4).Value.ToString = "" Then
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' Walks the grid from the last row to the first, so removing a row never shifts an index
        ''' still to be visited. Placeholder file rows get their date, readable size and byte count,
        ''' folders get their date refreshed, and paths that exist as neither are removed. Every
        ''' exit, including an exception, goes through BKDGVRemoveHandler, which returns the state
        ''' to 0.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub MySetBKDGVvalues()
            If ClassInvokerStoper = 1 Then
                JnkCnt = Form1.NumGarbSize
                Try
                    For num As Integer = Form1.BKKDgv.Rows.Count - 1 To 0 Step -1
                        ' Rows without a value in the path cell are left as they are.
                        If Form1.BKKDgv.Rows(num).Cells(1).Value IsNot Nothing Then


                            Dim str As String = Form1.BKKDgv.Rows(num).Cells(1).Value.ToString
                            If File.Exists(str) Then
                                If CheckDGVValue(num) = False Then

                                    Dim fnfo As New FileInfo(str)
                                    Dim lstwrt As Date = fnfo.LastWriteTime
                                    Dim lwrtstr As String = lstwrt.ToString
                                    Dim slng As Long = fnfo.Length
                                    ' A zero-length file keeps its placeholders, so CheckDGVValue
                                    ' still reports it as unfilled and the next pass tries again.
                                    ' For example, a 3000-byte file gets "2.93 KB" and "3000" and
                                    ' adds 3000 to JnkCnt.
                                    If Not slng = 0 Then
                                        Dim Gsize As String = GtSzRdbl(slng)

                                        Dim row0() As String = {"", str, lwrtstr, Gsize, slng.ToString}

                                        Dim sttr0 As String = "," & str & "," & lwrtstr & "," & Gsize & "," & slng.ToString

                                        Form1.garbclean.Items.Add(str)
                                        Form1.garbclean.Update()
                                        ' The existing row's cells are updated in place, and
                                        ' UpdateCellValue after each assignment makes the grid
                                        ' redraw that cell.
                                        Form1.BKKDgv.Rows(num).Cells(2).Value = lwrtstr
                                        Form1.BKKDgv.UpdateCellValue(2, num)
                                        Form1.BKKDgv.Rows(num).Cells(3).Value = Gsize
                                        Form1.BKKDgv.UpdateCellValue(3, num)
                                        Form1.BKKDgv.Rows(num).Cells(4).Value = slng.ToString
                                        Form1.BKKDgv.UpdateCellValue(4, num)

                                        Form1.BKKDgv.Update()
                                        JnkCnt += slng

                                        Gsize = Nothing
                                        row0 = Nothing
                                        sttr0 = Nothing

                                    End If
                                    slng = Nothing
                                    lwrtstr = Nothing
                                    fnfo = Nothing
                                End If
                            ElseIf Directory.Exists(str) Then
                                ' Folder rows are refreshed on every pass and their path is added
                                ' to garbclean each time, so the list can hold the same folder
                                ' more than once. dlGarbC removes every copy.
                                If directoryDGVValue(num) = True Then
                                    Dim dtTrm As String = getLastWriteDate(str)
                                    Dim row0() As String = {"", str, dtTrm, "", ""}
                                    Dim sttr0 As String = "," & str & "," & dtTrm & ",,"
                                    Form1.garbclean.Items.Add(str)
                                    Form1.garbclean.Update()
                                    Form1.BKKDgv.Rows(num).Cells(2).Value = dtTrm
                                    Form1.BKKDgv.UpdateCellValue(2, num)
                                    dtTrm = Nothing
                                    row0 = Nothing
                                    sttr0 = Nothing

                                End If
                            ElseIf Not File.Exists(str) And Not Directory.Exists(str) Then
                                ' The row is removed here without its byte count being subtracted
                                ' from JnkCnt.
                                Try
                                    Form1.BKKDgv.Rows.RemoveAt(num)
                                    Form1.BKKDgv.Update()
                                    Form1.BKKDgv.Refresh()
                                Catch ex As Exception
                                End Try

                            End If
                        End If
                    Next
                    Thread.Sleep(10)
                    Form1.BKKDgv.Refresh()
                    BKDGVRemoveHandler()
                Catch ex As Exception
                    BKDGVRemoveHandler()

                End Try
            Else
                BKDGVRemoveHandler()
            End If
        End Sub
        ''' <summary>
        ''' Returns the folder's last write time as text, or an empty string if reading it throws.
        ''' </summary>
        Public Shared Function getLastWriteDate(ByVal sxm As String) As String
            Dim lwd As String
            Try
                Dim dirinf As New DirectoryInfo(sxm)
                lwd = dirinf.LastWriteTime.ToString
                Return lwd
            Catch ex As Exception
                lwd = ""
                Return lwd
            End Try

        End Function
        ''' <summary>
        ''' Publishes JnkCnt and ends the fill pass. MySetBKDGVvalues calls it while the state is 1,
        ''' so normally the Else branch runs and the running total is published as it stands. The
        ''' recount over column 4 happens only when the state is already 0.
        ''' </summary>
        Public Shared Sub BKDGVRemoveHandler()
            Form1.NumGarbSize = JnkCnt
            If ClassInvokerStoper = 0 Then
                Dim dellongh As Long = 0
                Try
                    For numFile As Integer = 0 To Form1.BKKDgv.Rows.Count - 1
                        Dim dtst As Long = GFSizeFromDGV(numFile)
                        dellongh += dtst
                    Next
                    Thread.Sleep(10)
                    JnkCnt = dellongh
                Catch ex As Exception
                End Try
                Form1.NumGarbSize = JnkCnt
                Application.DoEvents()
                FSWOnCreatedOnDeletion.StopCalculatingJunk()
            Else
                FSWOnCreatedOnDeletion.StopCalculatingJunk()
            End If
        End Sub

    End Class
    Public Shared autoEvent As New AutoResetEvent(False)
    ''' <summary>
    ''' Pass state shared by every handler and worker. 0 means idle and accepting watcher events, 1
    ''' means a fill pass (JunkRowsFiller) is running, and 2 means a removal pass (CheckRunRemThread)
    ''' is running. Each pass starts only from 0, so the two passes never overlap.
    ''' </summary>
    Public Shared ClassInvokerStoper As Integer = 0
    ''' <summary>
    ''' Running total for the removal pass. It is seeded from Form1.NumGarbSize, reduced for each
    ''' removed row and then replaced by the recount in delRemoveHandBKDGV.
    ''' </summary>
    Public Shared DelCKK As Long = 0
    Public Class ThreadRemoval
        ''' <summary>
        ''' Same scheme as bkdgvCreateThread.Main for the deletion worker: 0 starts it only if none
        ''' is pending, and 1 aborts and clears it.
        ''' </summary>
        Public Shared Sub Main(ByVal xds As Integer)
            If xds = 0 Then
                If myDeletionThread Is Nothing And Not Thread.CurrentThread.Name = "DeletionThread" Then
                    Dim myThreadDelegate As New ThreadStart( _
                     AddressOf CheckRunRemThread.VerifyTHRD)
                    myDeletionThread = New Thread(myThreadDelegate)
                    myDeletionThread.Name = "DeletionThread"
                    myDeletionThread.Start()
                End If

            ElseIf xds = 1 Then
                Try
                    If Thread.CurrentThread.Name = "DeletionThread" Then
                        Try
                            myDeletionThread.Abort()
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                End Try

                Try
                    If myDeletionThread.ThreadState = ThreadState.Running Then
                        Try
                            myDeletionThread.Abort()
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                End Try
                Try
                    myDeletionThread = Nothing

                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Reports whether the fill worker is running: True on the worker itself or while it is
        ''' alive, and False once it has stopped. myWrittingThread must be set when this is called
        ''' from another thread, since IsAlive is read without a Nothing check. A state that is
        ''' neither alive nor Stopped reaches End Function and returns False.
        ''' </summary>
        Private Shared Function CheckIfThreadAlive() As Boolean

            If Thread.CurrentThread.Name = "WrittingThread" Then
                Return True
            End If

            If myWrittingThread.IsAlive Then
                Return True
            End If

            If myWrittingThread.ThreadState = ThreadState.Stopped Then
                Return False
            End If


            If Thread.CurrentThread.Name = "WrittingThread" Then
                If myWrittingThread.IsAlive = False Then
                    Return False
                End If
                If myWrittingThread.ThreadState = ThreadState.Aborted Then
                    Return False
                End If
                If myWrittingThread.ThreadState = ThreadState.AbortRequested Then
                    Return False
                End If

            End If
        End Function

    End Class
    ''' <summary>
    ''' Removal pass run on the deletion worker thread.
    ''' </summary>
    Public Class CheckRunRemThread
        Public Shared delJnkCnt As Long = 0
        ''' <summary>
        ''' Same scheme as RunFillPass. The 3 second wait collects a burst of Deleted events into one
        ''' pass, and state 2 keeps the fill pass and the handlers out.
        ''' </summary>
        Public Shared Sub VerifyTHRD()
            If ClassInvokerStoper = 0 Then
                Thread.Sleep(3000)
                Application.DoEvents()
                Try
                    If Interlocked.CompareExchange(ClassInvokerStoper, 2, 0) = 0 Then
                        reDelFromDGV()
                    Else
                        myDeletionThread = Nothing
                    End If
                Catch ex As Exception
                    VerifyTHRD()
                End Try

            Else
                myDeletionThread = Nothing
            End If
        End Sub
        ''' <summary>
        ''' Same parse as GFSizeFromDGV: column 4 as a Long, or 0 on any failure, so folder rows
        ''' deduct nothing.
        ''' </summary>
        Public Shared Function CheckDGVfourValue(ByVal rwd As Integer) As Long

            Dim ydd As Long
            Try
                ydd = CLng(Form1.BKKDgv.Rows(rwd).Cells(4).Value.ToString)
                Return ydd
            Catch ex As Exception
                ydd = 0
                Return ydd
            End Try
        End Function
        ''' <summary>
        ''' True when the path exists neither as a file nor as a folder, meaning the row's target is
        ''' gone and its row should go.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Function CheckIfPathAvailable(ByVal wst As String) As Boolean
            If Not File.Exists(wst) And Not Directory.Exists(wst) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Walks the grid bottom-up. For each row whose path no longer exists, it deducts the byte
        ''' count from DelCKK, removes the row and removes every matching garbclean entry. For
        ''' example, with NumGarbSize at 10,000 and one vanished file row holding "4096", DelCKK
        ''' becomes 5,904 before the recount. Every exit, including an exception, goes through
        ''' StopDelThreadWork.
        ''' </summary>
        <PermissionSet(SecurityAction.Demand, Name:="FullTrust")>
        Public Shared Sub reDelFromDGV()
            If ClassInvokerStoper = 2 Then
                DelCKK = Form1.NumGarbSize
                Try
                    For numu As Integer = Form1.BKKDgv.Rows.Count - 1 To 0 Step -1

                        If Form1.BKKDgv.Rows(numu).Cells(1).Value IsNot Nothing Then

                            Dim str As String = Form1.BKKDgv.Rows(numu).Cells(1).Value.ToString

                            If CheckIfPathAvailable(str) = True Then

                                Try

                                    ' The byte count must be read before dlRowDGV removes the row,
                                    ' because afterwards numu no longer points to it.
                                    Dim y As Long = CheckDGVfourValue(numu)
                                    DelCKK -= y
                                    dlRowDGV(numu)

                                    dlGarbC(str)

                                Catch ex As Exception
                                End Try

                            End If
                            str = Nothing

                        Else
                            Dim k As Object = Form1.BKKDgv.Rows(numu).Cells(1).Value

                        End If
                    Next

                    Form1.BKKDgv.Update()
                    Form1.BKKDgv.Refresh()
                    Thread.Sleep(10)
                    StopDelThreadWork()

                Catch ex As Exception
                    StopDelThreadWork()
                End Try
            Else
                StopDelThreadWork()
            End If

        End Sub
        ''' <summary>
        ''' Removes the row only while the removal pass owns the state, and ignores a failed
        ''' removal.
        ''' </summary>
        Public Shared Sub dlRowDGV(ByVal xz As Integer)
            If ClassInvokerStoper = 2 Then
                Try
                    Form1.BKKDgv.Rows.RemoveAt(xz)
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Removes every garbclean item whose text equals kwb exactly. It scans downward so
        ''' RemoveAt does not skip the item after a removed one.
        ''' </summary>
        Public Shared Sub dlGarbC(ByVal kwb As String)
            If ClassInvokerStoper = 2 Then
                Try
                    For numl As Integer = Form1.garbclean.Items.Count - 1 To 0 Step -1
                        Dim nm As String = Form1.garbclean.Items(numl).ToString
                        If nm = kwb Then
                            Form1.garbclean.Items.RemoveAt(numl)
                        End If
                        nm = Nothing
                    Next
                    Form1.garbclean.Update()
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Publishes the deducted total before delRemoveHandBKDGV replaces it with a full recount
        ''' and releases the worker and the state.
        ''' </summary>
        Public Shared Sub StopDelThreadWork()
            Form1.NumGarbSize = DelCKK
            delRemoveHandBKDGV()
        End Sub

    End Class
End Class
End Namespace
