' Watches temporary, cache, log and report folders with FileSystemWatcher and collects the files
' created there into Form1.BKKDgv, a grid of junk files with a running byte total.
' ConstructFSW.CreateAllFSWs builds three watcher groups in Form1's lists, attaches FTMonitor
' handlers and starts a one-second timer. Watcher events queue paths, or a marker for deletions,
' in a locked list. The timer waits for a tick in which that list has not grown, then hands the
' batch to a BackgroundWorker that turns existing files into rows. When the worker completes, the
' rows are added to the grid, duplicates and rows for vanished files are removed and the total is
' recomputed, all gated by the shared ClassInvokerStoper value.
Namespace W8_Sidebar
Public Class FSWOnCreatedOnDeletion

    ''' <summary>
    ''' Comparer for DataGridView.Sort that orders junk rows by the path in cell 1, then by cell 0,
    ''' and marks duplicate paths while it sorts.
    ''' </summary>
    Private Class fswDelRowComparer
        Inherits Object
        Implements IComparer

        ''' <summary>
        ''' Multiplier applied to every comparison result: -1 for descending, 1 for ascending;
        ''' SortOrder.None leaves the initial 1, so it sorts ascending.
        ''' </summary>
        Dim sortOrderModifier As Integer = 1

        Public Sub New(ByVal sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements IComparer.Compare
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)
            Dim CompareResult As Integer
            ' String.Compare here is culture-sensitive and case-sensitive, so two paths that
            ' differ only in letter case are not treated as duplicates. A cell whose Value is
            ' Nothing makes ToString throw, which ends the Sort call inside the Try in
            ' mRemoveDataGridViewDuplicates.
            CompareResult = System.String.Compare(
                DataGridViewRow1.Cells(1).Value.ToString(),
                DataGridViewRow2.Cells(1).Value.ToString())
            If CompareResult = 0 Then
                CompareResult = System.String.Compare( _
                    DataGridViewRow1.Cells(0).Value.ToString(),
                    DataGridViewRow2.Cells(0).Value.ToString())
                DataGridViewRow1.Selected = True
            End If
            Return CompareResult * sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Timer whose ticks, one second apart once CreateAllFSWs sets the interval, decide when queued
    ''' watcher paths are handed to the worker.
    ''' </summary>
    Public Shared WithEvents allTempsTimer As New Timer
    ''' <summary>
    ''' Worker that turns a captured batch of paths into pending grid rows; MoveAndFreeLB starts it
    ''' only when it is not busy, so one batch is processed at a time.
    ''' </summary>
    Public Shared bgrStartFSW As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Tick counter for a two-tick cycle: 1 takes a snapshot of the queue size, 2 compares and
    ''' resets it to 0; RunWorkerCompleted and errors in the timer job also reset it.
    ''' </summary>
    Public Shared _partCounter As Integer
    ''' <summary>
    ''' Shared state value: FTMonitor.CheckBlockDetect treats 5 or 7 as a block, while the code here
    ''' writes 3 when ExcedentOrWinUpdates is True and 0 otherwise.
    ''' </summary>
    Public Shared ClassInvokerStoper As Integer = 0

    ''' <summary>
    ''' Same patterns as the watcher filters in InitiateAllTempsWatchers, mostly written without the
    ''' leading wildcard.
    ''' </summary>
    Public Shared filtUP As String() = {".tmp", ".bak", ".chk", ".dmp", ".old",
            ".err", ".errorlog", "thumbs.db", ".MS", ".mch", _
            ".xlk", "0.nch", "0???????.nch", _
            "_istmp.", "~tmp.", ".~", ".bac", _
            ".gid", ".fic", _
            ".shd", ".??$", ".---", ".^", ".db$", _
            ".$db", ".bup", ".TMP"}

    ''' <summary>
    ''' Private constructor, so the class is not instantiated; its public members are all Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    Private Delegate Sub PreDeletedHandler(ByVal str As String)
    Private Delegate Sub CreatedHandler(ByVal str As String)
    Private Delegate Sub PreCreatedHandler(ByVal str As String)

    ''' <summary>
    ''' Adds up the byte lengths of all files under a folder recursively and returns 0 for a missing
    ''' folder. Each recursive call has its own Try, so an UnauthorizedAccessException in one
    ''' subfolder loses only the rest of that subfolder while its siblings are still summed. The
    ''' total is a Single, so sums above 16,777,216 bytes are no longer exact to the byte.
    ''' </summary>
    Private Function CalculateFolderSize(ByVal folder As String) As Single

        Dim folderSize As Single = 0.0
        Try
            If Not (System.IO.Directory.Exists(folder)) Then
                Return folderSize
            End If
            Try
                For Each file__ As String In System.IO.Directory.GetFiles(folder)
                    ' FileInfo.Length throws for a file removed after GetFiles listed it, and that
                    ' exception would escape both Catch clauses, so existence is checked first.
                    If System.IO.File.Exists(file__) Then
                        Dim finfo As New System.IO.FileInfo(file__)
                        folderSize += finfo.Length
                    End If
                Next

                For Each dir As String In System.IO.Directory.GetDirectories(folder)
                    folderSize += CalculateFolderSize(dir)
                Next

            Catch nex As NotSupportedException
            End Try

        Catch ex As UnauthorizedAccessException
        End Try

        Return folderSize
    End Function


    ''' <summary>
    ''' False only when the grid holds at most 600 rows and Form1.WindUpdatesAvailable is not above
    ''' 0. Example: 600 rows with 0 updates gives False; 601 rows, or any row count with 1 update
    ''' pending, gives True.
    ''' </summary>
    Public Shared Function ExcedentOrWinUpdates() As Boolean

        Select Case Form1.BKKDgv.Rows.Count <= 600 AndAlso Form1.WindUpdatesAvailable <= 0
            Case True
                Return False
            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' When the limit check is True, only the state value changes, to 3. Otherwise it is set to 0
    ''' and Created handlers are attached again on all three watcher lists. AddHandler on a watcher
    ''' that still has the handler adds a second subscription, so each creation is then queued twice
    ''' until Distinct in bgrStartFSW_DoWork collapses the repeat.
    ''' </summary>
    Public Shared Sub StopCalculatingJunk()

        Select Case ExcedentOrWinUpdates()
            Case True
                ClassInvokerStoper = 3
            Case Else
                ClassInvokerStoper = 0
                ConstructFSW.StopCreationFilesWatchersStart(True)
        End Select

    End Sub

    ''' <summary>
    ''' Builds the three watcher groups kept in Form1.watchers, Form1.netfrmworkwatcherlist and
    ''' Form1.FSWList and switches their handlers on and off group by group; the nested FTMonitor
    ''' receives the events and does the batching.
    ''' </summary>
    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust"), _
    Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust"), _
    Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust")> _
    Public Class ConstructFSW
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Start-up sequence: the watcher groups enable themselves as they are built, so paths can
        ''' queue before the timer runs and wait in GENLBLST for the first quiet tick. Each call
        ''' adds one more Tick, DoWork and RunWorkerCompleted subscription and a new set of
        ''' watchers, so a second call makes every tick and every batch run twice.
        ''' </summary>
        Public Shared Sub CreateAllFSWs()

            ' Starts the tick cycle fresh so the first tick takes the queue snapshot.
            _partCounter = 0

            allTempsTimer.Interval = 1000
            AddHandler allTempsTimer.Tick, AddressOf FTMonitor.allTempsTimer_Tick

            InitiateAllTempsWatchers()
            StartWinFrameWorkWatchers()
            NetFilesWatchersStart()
            ' Refreshes the same state value the builders set and flags on Form1 that the watchers
            ' exist.
            FSWControlerStart()

            ' Worker handlers have to be attached before the timer starts, because the first quiet
            ' tick may already call RunWorkerAsync.
            AddHandler bgrStartFSW.DoWork, AddressOf FTMonitor.bgrStartFSW_DoWork
            AddHandler bgrStartFSW.RunWorkerCompleted, AddressOf FTMonitor.bgrStartFSW_RunWorkerCompleted
            ' CancelAsync, called throughout FTMonitor, throws InvalidOperationException unless
            ' this is True.
            bgrStartFSW.WorkerSupportsCancellation = True

            ' Seeds the running total with the saved size. Every read of JunkSize copies
            ' _junkCount back into Form1.NumGarbSize, so starting from 0 would overwrite the saved
            ' value on the first tick.
            FTMonitor._junkCount = Form1.NumGarbSize

            allTempsTimer.Start()

        End Sub

        ''' <summary>
        ''' Creates one watcher per filter pattern, each covering C:\Users with all subdirectories,
        ''' and attaches handlers only after the whole list is built. A single Try covers
        ''' everything, so a failure on any watcher stops the remaining ones and skips the handler
        ''' attachment. An example is a missing C:\Users, which makes the Path assignment throw.
        ''' </summary>
        <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust")> _
        Private Shared Sub InitiateAllTempsWatchers()
            Try
                Dim filterStringArray As String() = {"*.tmp", "*.bak", "*.chk", "*.dmp", "*.old", _
                "*.err", "*.errorlog", "thumbs.db", "*.MS", "*.mch", _
                "*.xlk", "0*.nch", "0???????.nch", _
                "_istmp*.*", "*~tmp.*", "*.~*", "*.bac", "*.gid", "*.fic", _
                "*.shd", "*.??$", "*.---", "*.^", "*.db$", _
                "*.$db", "*.bup", ".TMP"}

                ' Filter takes a single pattern, which is why each pattern gets its own watcher.
                Dim fSW As System.IO.FileSystemWatcher

                For Each filtrstr As String In filterStringArray
                    fSW = New System.IO.FileSystemWatcher
                    fSW.Filter = filtrstr
                    fSW.Path = "C:\Users"
                    fSW.IncludeSubdirectories = True
                    fSW.NotifyFilter = (System.IO.NotifyFilters.FileName _
                            Or System.IO.NotifyFilters.DirectoryName _
                            Or System.IO.NotifyFilters.LastWrite _
                            Or System.IO.NotifyFilters.Size _
                            Or System.IO.NotifyFilters.LastAccess)
                    Form1.watchers.Add(fSW)

                Next
                AddRemoveHandlersToTMP(True)

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' True attaches Created to PreOnCreated and Deleted to OnPreDeleted and enables raising;
        ''' False disables the watchers and detaches both handlers. An empty list does nothing, not
        ''' even the state update. In the True branch one Try covers the loop, so a failing watcher
        ''' leaves the later ones unattached; the False branch wraps each watcher separately so
        ''' every one is attempted.
        ''' </summary>
        Private Shared Sub AddRemoveHandlersToTMP(ByVal cond As Boolean)

            If Form1.watchers.Count > 0 Then
                If cond = True Then

                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.watchers

                            AddHandler fsw.Created, AddressOf FTMonitor.PreOnCreated
                            AddHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                            fsw.EnableRaisingEvents = True
                        Next

                        ' A 3 here does not stop the pipeline, since CheckBlockDetect reacts only
                        ' to 5 and 7.
                        Select Case ExcedentOrWinUpdates()
                            Case True
                                ClassInvokerStoper = 3
                            Case Else
                                ClassInvokerStoper = 0
                        End Select

                    Catch ex As Exception

                    End Try
                ElseIf cond = False Then

                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.watchers
                            Try
                                fsw.EnableRaisingEvents = False
                                RemoveHandler fsw.Created, AddressOf FTMonitor.PreOnCreated
                                RemoveHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                                fsw.EnableRaisingEvents = False
                            Catch ex As Exception
                            End Try
                        Next

                    Catch ex As Exception
                    End Try
                End If
            End If

        End Sub


        ''' <summary>
        ''' Watches "*.log*" files in the .NET, CBS, DPX, DISM and inf folders and the WebCache
        ''' folder, plus every file in two Google Earth cache folders, all kept in
        ''' Form1.netfrmworkwatcherlist. Form1.maintargetdir is joined directly to "Local\..." and
        ''' "LocalLow\...", so it must end with a path separator and point at the folder that holds
        ''' Local, LocalLow and Roaming.
        ''' </summary>
        <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
        Private Shared Sub StartWinFrameWorkWatchers()
            Try

                Dim lpth As String
                Dim nfdp As String
                nfdp = "C:\Windows\Microsoft.NET"
                Dim winlogCBS As String
                winlogCBS = "C:\Windows\Logs\CBS"
                Dim winlogDPX As String
                winlogDPX = "C:\Windows\Logs\DPX"
                Dim winlogDISM As String
                winlogDISM = "C:\Windows\Logs\DISM"
                Dim infDir As String
                infDir = "C:\Windows\inf"
                Dim webcachedir As String
                webcachedir = Form1.maintargetdir & "Local\Microsoft\Windows\WebCache"


                Dim winlogslst As String() = {nfdp, winlogCBS, winlogDPX, _
                                              winlogDISM, infDir, webcachedir}
                For Each wnfdp As String In winlogslst

                    ' Missing folders are skipped, since a watcher's Path must name an existing
                    ' directory.
                    If System.IO.Directory.Exists(wnfdp) = True Then
                        Try
                            Dim fsw__ As New System.IO.FileSystemWatcher
                            fsw__.Path = wnfdp
                            ' The trailing wildcard also catches names such as CBS.log.1 or
                            ' x.logs, besides plain .log files.
                            fsw__.Filter = "*.log*"
                            fsw__.IncludeSubdirectories = True
                            fsw__.NotifyFilter = _
                                (System.IO.NotifyFilters.FileName _
                                Or System.IO.NotifyFilters.DirectoryName _
                                Or System.IO.NotifyFilters.LastWrite _
                                Or System.IO.NotifyFilters.Size _
                                Or System.IO.NotifyFilters.LastAccess)
                            Form1.netfrmworkwatcherlist.Add(fsw__)
                        Catch ex As Exception
                        End Try
                    End If
                Next

                ' This existence test only gates the Google Earth block; the two watched folders
                ' are found by GetGoogleEarthUnifiedCacheAndWebDataFolder inside the same
                ' directory.
                lpth = Form1.maintargetdir & "LocalLow\Google\GoogleEarth"
                If IO.Directory.Exists(lpth) = True Then
                    Dim geUnified As String = GetGoogleEarthUnifiedCacheAndWebDataFolder("unified_cache")
                    Dim geWEbData As String = GetGoogleEarthUnifiedCacheAndWebDataFolder("webdata")
                    ' Both watchers are added to the list only after both are configured, so a
                    ' failure on either leaves neither in the list.
                    Try
                        Dim fswa As New System.IO.FileSystemWatcher
                        Dim fswb As New System.IO.FileSystemWatcher
                        fswa.Path = geUnified
                        fswb.Path = geWEbData
                        fswa.Filter = "*.*"
                        fswb.Filter = "*.*"
                        fswa.IncludeSubdirectories = True
                        fswb.IncludeSubdirectories = True
                        fswa.NotifyFilter = _
                            (System.IO.NotifyFilters.FileName _
                            Or System.IO.NotifyFilters.DirectoryName _
                            Or System.IO.NotifyFilters.LastWrite _
                            Or System.IO.NotifyFilters.Size _
                            Or System.IO.NotifyFilters.LastAccess)
                        fswb.NotifyFilter = _
                            (System.IO.NotifyFilters.FileName _
                            Or System.IO.NotifyFilters.DirectoryName _
                            Or System.IO.NotifyFilters.LastWrite _
                            Or System.IO.NotifyFilters.Size _
                            Or System.IO.NotifyFilters.LastAccess)
                        Form1.netfrmworkwatcherlist.Add(fswa)
                        Form1.netfrmworkwatcherlist.Add(fswb)
                    Catch ex As Exception
                    End Try

                End If

                AddRemoveHandlersToWinFrameWorkWatchers(True)

            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Returns the full path of a subdirectory of the Google Earth folder whose lower-cased
        ''' name starts with _subdir, or Nothing when none matches or listing fails. There is no
        ''' Exit For, so with several matches the last one enumerated wins. Example: "webdata"
        ''' matches a folder named WebData_x because the name is lower-cased before the test.
        ''' </summary>
        Private Shared Function GetGoogleEarthUnifiedCacheAndWebDataFolder(_subdir As String) As String

            Dim _folder As String = Form1.maintargetdir & "LocalLow\Google\GoogleEarth"
            Dim _tCache As String = Nothing

            If System.IO.Directory.Exists(_folder) Then
                Try
                    For Each str As String In System.IO.Directory.GetDirectories(_folder)
                        Dim dir As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(str)
                        If dir.Name.ToLower().StartsWith(_subdir) Then
                            _tCache = dir.FullName
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If

            Return _tCache
        End Function

        ''' <summary>
        ''' Same on/off pattern as AddRemoveHandlersToTMP, but Created goes to OnCreated. The True
        ''' loop has no Try of its own, so an exception there reaches the caller: the Try in
        ''' StartWinFrameWorkWatchers, or whoever called StopAndStartAllMyFSW.
        ''' </summary>
        Private Shared Sub AddRemoveHandlersToWinFrameWorkWatchers(ByVal cond As Boolean)
            If Form1.netfrmworkwatcherlist.Count > 0 Then
                If cond = True Then
                    For Each fsw As System.IO.FileSystemWatcher In Form1.netfrmworkwatcherlist
                        AddHandler fsw.Created, AddressOf FTMonitor.OnCreated
                        AddHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                        fsw.EnableRaisingEvents = True
                    Next
                    Select Case ExcedentOrWinUpdates()
                        Case True
                            ClassInvokerStoper = 3
                        Case Else
                            ClassInvokerStoper = 0
                    End Select
                ElseIf cond = False Then
                    For Each fsw As System.IO.FileSystemWatcher In Form1.netfrmworkwatcherlist
                        Try
                            fsw.EnableRaisingEvents = False
                            RemoveHandler fsw.Created, AddressOf FTMonitor.OnCreated
                            RemoveHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                            fsw.EnableRaisingEvents = False
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If
        End Sub


        ''' <summary>
        ''' Watches every file, with subdirectories, in cache, temp, history, cookie, crash-report,
        ''' error-report and update-download folders, kept in Form1.FSWList. The Firefox folders are
        ''' found at run time and come back as "" when absent, and Directory.Exists("") is False, so
        ''' those entries are skipped instead of failing.
        ''' </summary>
        <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust"), _
        Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust")> _
        Private Shared Sub NetFilesWatchersStart()

            Try                               'CREATING WATCHERS FOR Tempsfiles
                Dim ie5_Temp_Inet As String
                ie5_Temp_Inet = Form1.maintargetdir & "Local\Microsoft\Windows\Temporary Internet Files\Content.IE5"
                Dim inetIE As String         'inetIE + cache
                inetIE = Form1.maintargetdir & "Local\Microsoft\Windows\INetCache\Low\IE"
                Dim actv_Recovery As String
                actv_Recovery = Form1.maintargetdir & "Local\Microsoft\Internet Explorer\Recovery\Active"
                Dim cookLow As String
                cookLow = Form1.maintargetdir & "Local\Microsoft\Windows\INetCookies\Low"
                Dim oodReports As String
                oodReports = "C:\Windows\System32\oodag\reports"
                Dim userTemp As String
                userTemp = Form1.maintargetdir & "Local\Temp"
                Dim histF As String
                histF = Form1.maintargetdir & "Local\Microsoft\Windows\History"
                Dim webcachedir As String
                webcachedir = Form1.maintargetdir & "Local\Microsoft\Windows\WebCache"
                Dim windZtemp As String
                windZtemp = "C:\Temp"
                Dim firefoxcrashrprts As String
                firefoxcrashrprts = Form1.maintargetdir & "Roaming\Mozilla\Firefox\Crash Reports"
                Dim firefoxcookies2 As String
                firefoxcookies2 = Form1.maintargetdir & "Roaming\Microsoft\Windows\Cookies"

                Dim offC As String
                offC = ReturnFirefoxOfflineCacheFolder()
                Dim saffF As String
                saffF = ReturnFirefoxSafeBrowsingFolder()
                Dim windowsSQM As String
                windowsSQM = "C:\Windows\System32\LogFiles\SQM"
                Dim werKDServ As String
                werKDServ = Form1.maintargetdir & "Local\Microsoft\Windows\WER\ReportArchive"
                Dim werK_DServ_Queue As String
                werK_DServ_Queue = Form1.maintargetdir & "Local\Microsoft\Windows\WER\ReportQueue"
                Dim wER_SPD As String
                wER_SPD = "C:\ProgramData\Microsoft\Windows\WER\ReportArchive"
                Dim wER_SPD_Queue As String
                wER_SPD_Queue = "C:\ProgramData\Microsoft\Windows\WER\ReportQueue"
                Dim wuDownload As String
                wuDownload = "C:\Windows\SoftwareDistribution\Download"
                Dim windtemp As String
                windtemp = "C:\Windows\Temp"


                ' webcachedir is also watched for "*.log*" in StartWinFrameWorkWatchers, so a log
                ' created there is reported by both groups and queued twice until Distinct removes
                ' the repeat.
                Dim fPaths() As String = {ie5_Temp_Inet, oodReports, userTemp, histF,
                                          windZtemp, firefoxcrashrprts, firefoxcookies2,
                                          offC, saffF, windowsSQM, werKDServ,
                                          wER_SPD, werK_DServ_Queue, wER_SPD_Queue,
                                          wuDownload, actv_Recovery, cookLow, webcachedir,
                                          inetIE}

                For Each strArr As String In fPaths
                    If System.IO.Directory.Exists(strArr) = True Then

                        Try
                            Dim fsw As New System.IO.FileSystemWatcher
                            fsw.Path = strArr
                            fsw.Filter = "*.*"
                            fsw.IncludeSubdirectories = True
                            fsw.NotifyFilter = (System.IO.NotifyFilters.FileName _
                                                Or System.IO.NotifyFilters.DirectoryName _
                                                Or System.IO.NotifyFilters.Size _
                                                Or System.IO.NotifyFilters.LastWrite _
                                                Or System.IO.NotifyFilters.LastAccess)

                            Form1.FSWList.Add(fsw)

                        Catch ex As Exception
                        End Try
                    End If
                Next

                AddRemoveHandlersToNetFilesWatchersStart(True)

            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Two-step lookup: first a profile folder under Local\Mozilla\Firefox\Profiles whose path
        ''' ends in ".default", then a subfolder of it ending in "OfflineCache". When no profile
        ''' matches, the second call lists "", which throws inside GetFirefoxOfflineCache and yields
        ''' "".
        ''' </summary>
        Private Shared Function ReturnFirefoxOfflineCacheFolder() As String
            Try
                Dim profile As String = Form1.maintargetdir & "Local\Mozilla\Firefox\Profiles"
                Dim profevaultFox As String = GetFirefoxOfflineCache(profile, ".default")
                Return GetFirefoxOfflineCache(profevaultFox, "OfflineCache")
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Same two-step lookup ending in "safebrowsing"; the Catch returns "" so the caller always
        ''' gets a string.
        ''' </summary>
        Private Shared Function ReturnFirefoxSafeBrowsingFolder() As String
            Try
                Dim profile As String = Form1.maintargetdir & "Local\Mozilla\Firefox\Profiles"
                Dim profevaultFox As String = GetFirefoxOfflineCache(profile, ".default")
                Return GetFirefoxOfflineCache(profevaultFox, "safebrowsing")
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Returns the first subdirectory whose full path ends with drname, or "" when none matches
        ''' or the folder cannot be listed. EndsWith is case-sensitive, so ".default" matches
        ''' neither x.DEFAULT nor x.default-release. Here the first match wins, while the Google
        ''' Earth lookup keeps the last one.
        ''' </summary>
        Private Shared Function GetFirefoxOfflineCache(ByVal ffoxArray As String, _
                                                       ByVal drname As String) As String
            Dim strrec As String = ""
            Try
                For Each _dr As String In System.IO.Directory.GetDirectories(ffoxArray)
                    If _dr.EndsWith(drname) Then
                        strrec = _dr
                        Exit For
                    End If
                Next
            Catch ex As Exception
            End Try
            Return strrec
        End Function


        ''' <summary>
        ''' Same on/off pattern for Form1.FSWList, with Created going to OnCreated.
        ''' </summary>
        Private Shared Sub AddRemoveHandlersToNetFilesWatchersStart(ByVal cond As Boolean)
            If Form1.FSWList.Count > 0 Then
                If cond = True Then

                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.FSWList
                            AddHandler fsw.Created, AddressOf FTMonitor.OnCreated
                            AddHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                            fsw.EnableRaisingEvents = True
                        Next

                        Select Case ExcedentOrWinUpdates()
                            Case True
                                ClassInvokerStoper = 3
                            Case Else
                                ClassInvokerStoper = 0
                        End Select

                    Catch ex As Exception
                    End Try
                ElseIf cond = False Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.FSWList
                            Try
                                fsw.EnableRaisingEvents = False
                                RemoveHandler fsw.Created, AddressOf FTMonitor.OnCreated
                                RemoveHandler fsw.Deleted, AddressOf FTMonitor.OnPreDeleted
                                fsw.EnableRaisingEvents = False
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If
        End Sub

        ''''ESTO QUEDA PARA EL FINAL PRA INTENTAR IMPEDIR QUE SE CARGUEN OBSTINADAMENTE
        Public Shared Sub StopCreationFilesWatchersStart(ByVal cond As Boolean)

            ' Touches only Created handlers, across all three lists; Deleted handlers stay
            ' attached. With False, each watcher is disabled, loses its Created handler and is
            ' enabled again, so deletions keep reaching OnPreDeleted while creations are no longer
            ' queued. With True, the Created handler is added without first removing one that may
            ' still be attached.
            If Form1.watchers.Count > 0 Then
                If cond = True Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.watchers
                            AddHandler fsw.Created, AddressOf FTMonitor.PreOnCreated
                            fsw.EnableRaisingEvents = True
                        Next
                    Catch ex As Exception
                    End Try
                ElseIf cond = False Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.watchers
                            fsw.EnableRaisingEvents = False
                            RemoveHandler fsw.Created, AddressOf FTMonitor.PreOnCreated
                            ' Raising is switched back on so the remaining Deleted subscription
                            ' keeps working.
                            fsw.EnableRaisingEvents = True
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If

            If Form1.FSWList.Count > 0 Then
                If cond = True Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.FSWList
                            Try
                                AddHandler fsw.Created, AddressOf FTMonitor.OnCreated
                                fsw.EnableRaisingEvents = True
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                ElseIf cond = False Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.FSWList
                            Try
                                fsw.EnableRaisingEvents = False
                                RemoveHandler fsw.Created, AddressOf FTMonitor.OnCreated
                                fsw.EnableRaisingEvents = True
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If

            If Form1.netfrmworkwatcherlist.Count > 0 Then
                If cond = True Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.netfrmworkwatcherlist
                            Try
                                AddHandler fsw.Created, AddressOf FTMonitor.OnCreated
                                fsw.EnableRaisingEvents = True
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                ElseIf cond = False Then
                    Try
                        For Each fsw As System.IO.FileSystemWatcher In Form1.netfrmworkwatcherlist
                            Try
                                fsw.EnableRaisingEvents = False
                                RemoveHandler fsw.Created, AddressOf FTMonitor.OnCreated
                                fsw.EnableRaisingEvents = True
                            Catch ex As Exception
                            End Try
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If

        End Sub

        ''' <summary>
        ''' Refreshes the state value from the limit check, shows it in Form1.TXTBXsearch and marks
        ''' on Form1 that the watchers exist. Example: with 700 grid rows the text box shows "3".
        ''' </summary>
        Public Shared Sub FSWControlerStart()
            Select Case ExcedentOrWinUpdates()
                Case True
                    ClassInvokerStoper = 3
                Case Else
                    ClassInvokerStoper = 0
            End Select
            Form1.TXTBXsearch.Text = ClassInvokerStoper.ToString
            Form1.fsw__created = True
        End Sub

        ''' <summary>
        ''' Switches all three groups, both Created and Deleted handlers, in one call and records
        ''' the result in Form1.fswWorkingChecker. Calling it with True while handlers are still
        ''' attached adds second subscriptions.
        ''' </summary>
        Public Shared Sub StopAndStartAllMyFSW(ByVal Mcondition As Boolean)

            AddRemoveHandlersToTMP(Mcondition)
            AddRemoveHandlersToWinFrameWorkWatchers(Mcondition)
            AddRemoveHandlersToNetFilesWatchersStart(Mcondition)

            Form1.fswWorkingChecker = Mcondition

        End Sub


        ''' <summary>
        ''' Receives watcher events, which FileSystemWatcher raises on thread-pool threads when no
        ''' SynchronizingObject is set, and queues them in GENLBLST under SyncLock. Paths then pass
        ''' through CAPtureLST and reserveLST into pendingRows, which reach the grid only in
        ''' RunWorkerCompleted, not on the worker thread.
        ''' </summary>
        Public Class FTMonitor
            ''' <summary>
            ''' Scratch FileInfo reused by the worker to read each path's length.
            ''' </summary>
            Private Shared _fsinf As IO.FileInfo
            Private Shared _srStr As String
            ''' <summary>
            ''' Queue size taken on tick 1 of the cycle, compared on tick 2.
            ''' </summary>
            Private Shared _LBPart As Integer
            ''' <summary>
            ''' Receives the formatted JunkSize; the read itself matters for its side effect on
            ''' Form1.NumGarbSize.
            ''' </summary>
            Private Shared _toCheck As String

            ''' <summary>
            ''' Total bytes of the files listed in the grid. A value of -1 is never overwritten by
            ''' CalculateLongJunkSize and makes the timer job skip the JunkSize read.
            ''' </summary>
            Public Shared _junkCount As Long

            ''' <summary>
            ''' Inbound queue written from watcher threads; additions and the move into CAPtureLST
            ''' both lock on this list.
            ''' </summary>
            Shared GENLBLST As New Generic.List(Of String)
            ''' <summary>
            ''' Distinct copy of a batch that DoWork walks; RunWorkerCompleted clears it again in
            ''' case DoWork exited early.
            ''' </summary>
            Shared reserveLST As New Generic.List(Of String)

            ''' <summary>
            ''' Batch moved out of GENLBLST while the worker is idle; DoWork empties it.
            ''' </summary>
            Shared CAPtureLST As New Generic.List(Of String)

            ''' <summary>
            ''' Rows built on the worker thread as {"", path, "", "", length}, so cell 1 holds the
            ''' path and cell 4 the byte size, which the comparer and CalculateLongJunkSize read.
            ''' </summary>
            Shared pendingRows As New Generic.List(Of Object())

            Private Sub New()
            End Sub

            ''' <summary>
            ''' Queues the full path; the lock is needed because several watchers can raise events
            ''' at the same moment.
            ''' </summary>
            Public Shared Sub PreOnCreated(source As Object, e As System.IO.FileSystemEventArgs)
                Try
                    SyncLock GENLBLST
                        GENLBLST.Add(e.FullPath)
                    End SyncLock
                Catch ex As Exception
                End Try
            End Sub

            ''' <summary>
            ''' A deletion queues a fixed marker string instead of the path. The marker changes the
            ''' queue count, so the quiet-tick check sees activity, and makes the queue non-empty,
            ''' so a batch runs. DoWork skips it, and the completion step then rechecks every grid
            ''' row and drops those whose files are gone.
            ''' </summary>
            Public Shared Sub OnPreDeleted(source As Object, e As System.IO.FileSystemEventArgs)
                Try
                    SyncLock GENLBLST
                        GENLBLST.Add("Y:\______X_____.WXPzF")
                    End SyncLock
                Catch ex As Exception
                End Try
            End Sub

            Public Shared Sub OnCreated(source As Object, e As System.IO.FileSystemEventArgs)
                Try
                    SyncLock GENLBLST
                        GENLBLST.Add(e.FullPath)
                    End SyncLock

                Catch ex As Exception
                End Try
            End Sub

            ''' <summary>
            ''' Read without the lock; the value only feeds the comparison between two ticks.
            ''' </summary>
            Private Shared ReadOnly Property LBGENLBLSTCount As Integer
                Get
                    Return GENLBLST.Count
                End Get
            End Property


            ''' <summary>
            ''' Formats _junkCount for display and, unless blocked, copies it into Form1.NumGarbSize
            ''' on each read.
            ''' </summary>
            Public Shared ReadOnly Property JunkSize As String
                Get
                    If Not CheckBlockDetect Then
                        Form1.NumGarbSize = _junkCount
                    End If
                    Return GtSzRdbl(_junkCount)
                End Get
            End Property

            ''' <summary>
            ''' True for state 5 or 7. The timer job, batch move, worker and size recalculation
            ''' check it and stop or cancel.
            ''' </summary>
            Private Shared ReadOnly Property CheckBlockDetect As Boolean
                Get
                    Return ClassInvokerStoper = 7 Or ClassInvokerStoper = 5
                End Get
            End Property

            Public Shared Sub allTempsTimer_Tick(sender As Object, e As EventArgs)
                Do__allTempsTimerJob()
            End Sub

            Private Shared Sub Do__allTempsTimerJob()

                ' A blocked state skips the whole job and leaves _partCounter unchanged.
                If CheckBlockDetect Then Exit Sub
                _partCounter += 1
                Try

                    If _junkCount <> -1 Then
                        _toCheck = JunkSize
                    End If
                    '<> -1 VALUES in case Safetymechanism have set security blocks for too high values

                    If _partCounter = 1 Then
                        _LBPart = LBGENLBLSTCount

                    ElseIf _partCounter >= 2 Then
                        ' A batch moves only when no event arrived since the snapshot. Example:
                        ' tick 1 sees 5 queued paths and stores 5; tick 2 still sees 5, so the
                        ' batch moves. Had tick 2 seen 8, nothing would move, the counter would
                        ' return to 0 and tick 3 would store 8. Under constant activity the queue
                        ' keeps growing until a quiet second.
                        If LBGENLBLSTCount = _LBPart Then
                            MoveAndFreeLB()
                        End If
                        _partCounter = 0
                    End If

                Catch ex As Exception
                    ' Any error restarts the two-tick cycle.
                    _partCounter = 0
                End Try

            End Sub

            Private Shared Sub MoveAndFreeLB()
                If CheckBlockDetect Then Exit Sub

                ' An empty queue starts no worker run.
                If LBGENLBLSTCount > 0 Then
                    Try

                        ' While a batch is still being processed the queue is left alone; its
                        ' paths wait for a later quiet tick.
                        If Not (FSWOnCreatedOnDeletion.bgrStartFSW.IsBusy) Then
                            SyncLock GENLBLST
                                ' Copy and Clear happen under the writers' lock, so no path added
                                ' between them is lost.
                                CAPtureLST.AddRange(GENLBLST)
                                GENLBLST.Clear()
                                GENLBLST.TrimExcess()
                            End SyncLock
                            FSWOnCreatedOnDeletion.bgrStartFSW.RunWorkerAsync()
                        End If
                    Catch ex As Exception
                    End Try

                End If

            End Sub

            Public Shared Sub bgrStartFSW_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
                ' Distinct drops repeats from duplicate subscriptions or overlapping watchers and
                ' collapses all deletion markers into one.
                reserveLST.AddRange(CAPtureLST.Distinct.ToList)
                CAPtureLST.Clear()
                Try
                    For Each lbl In reserveLST
                        Select Case CheckBlockDetect
                            Case True
                                ' CancelAsync only raises CancellationPending. Leaving here skips
                                ' the clearing below, which is why RunWorkerCompleted clears
                                ' reserveLST as well.
                                FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                                Exit Sub ' in order to exit right away... next ifs will not be considered
                        End Select
                        Select Case lbl <> "Y:\______X_____.WXPzF"
                            Case True
                                ' Files already gone by the time the batch runs get no row; the
                                ' size is the length at batch time.
                                If IO.File.Exists(lbl) Then
                                    _fsinf = New IO.FileInfo(lbl)
                                    pendingRows.Add(New Object() {"", lbl, "", "", _fsinf.Length.ToString})
                                End If
                            Case Else
                        End Select
                        Select Case CheckBlockDetect
                            Case True
                                FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                                Exit For
                        End Select
                    Next
                    reserveLST.Clear()
                    reserveLST.TrimExcess()
                    CAPtureLST.TrimExcess()
                Catch ex As Exception
                End Try
                Select Case CheckBlockDetect
                    Case True
                        FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                    Case Else
                End Select

            End Sub
            ''' <summary>
            ''' Runs once DoWork has finished. It adds the pending rows to the grid, recomputes the
            ''' total unless blocked, and resets the tick cycle so the next snapshot starts fresh.
            ''' </summary>
            Public Shared Sub bgrStartFSW_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

                Try
                    For Each pRow As Object() In pendingRows
                        Form1.BKKDgv.Rows.Add(pRow)
                    Next
                    pendingRows.Clear()
                    If Not CheckBlockDetect Then CalculateLongJunkSize()
                Catch ex As Exception
                    pendingRows.Clear()
                End Try
                reserveLST.Clear()
                _partCounter = 0
                _LBPart = 0

            End Sub

            ''' <summary>
            ''' Removes duplicates first so a file listed twice is not counted twice, then sums cell
            ''' 4 for rows whose file still exists and selects the others for removal. Example: rows
            ''' for a.tmp (100) and a deleted b.tmp (50) give sizz = 100, b.tmp is selected and then
            ''' removed, and _junkCount becomes 100. A block found mid-loop leaves _junkCount
            ''' unchanged.
            ''' </summary>
            Private Shared Sub CalculateLongJunkSize()
                If CheckBlockDetect Then
                    FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                End If
                mRemoveDataGridViewDuplicates()
                Dim sizz As Long = 0L

                For t As Integer = 0 To Form1.BKKDgv.Rows.Count - 1
                    Try

                        '' selectedRemove cheap, foolish deletion of selected but It happens...
                        If IO.File.Exists(Form1.BKKDgv.Rows(t).Cells(1).Value.ToString) Then
                            ' A cell holding Nothing, or a size that CLng cannot convert, throws;
                            ' the row is then skipped by the per-row Catch.
                            sizz += CLng(Form1.BKKDgv.Rows(t).Cells(4).Value)
                        Else
                            Form1.BKKDgv.Rows(t).Selected = True
                        End If

                    Catch ex As Exception
                    End Try

                    If CheckBlockDetect Then
                        FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                        Exit Sub
                    End If
                Next
                ' -1 is kept as it is, so the timer job keeps skipping JunkSize.
                If Not (_junkCount = -1) Then _junkCount = sizz

                ' Removes the rows selected above for missing files.
                mRemoveDGVSelectedDuplicates()
            End Sub

            Private Shared Sub mRemoveDataGridViewDuplicates()

                If CheckBlockDetect Then
                    FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                End If
                ' A single row cannot have a duplicate, so sorting is skipped.
                If Form1.BKKDgv.Rows.Count > 1 Then
                    Try
                        Form1.BKKDgv.Sort(New fswDelRowComparer(SortOrder.Ascending))
                    Catch ex As Exception
                    End Try
                    '' but the sort rutine take a little time to be completed...
                    Threading.Thread.Sleep(10)

                    mRemoveDGVSelectedDuplicates()
                End If

            End Sub

            Private Shared Sub mRemoveDGVSelectedDuplicates()
                If CheckBlockDetect Then
                    FSWOnCreatedOnDeletion.bgrStartFSW.CancelAsync()
                End If
                If Form1.BKKDgv.SelectedRows.Count > 0 Then
                    Try
                        For Each dgrow As DataGridViewRow In Form1.BKKDgv.SelectedRows
                            ' The grid's placeholder row for new entries cannot be removed, so it
                            ' is left out.
                            If dgrow.IsNewRow = False Then
                                Form1.BKKDgv.Rows.Remove(dgrow)
                            End If
                        Next
                    Catch ex As Exception

                    Finally

                        Form1.BKKDgv.Refresh()

                    End Try
                    ' Rows still selected after the removal pass, for example after a removal
                    ' threw, are deselected so a later pass does not remove them.
                    If Form1.BKKDgv.SelectedRows.Count > 0 Then
                        Try
                            For i As Integer = 0 To Form1.BKKDgv.Rows.Count - 1
                                If Form1.BKKDgv.Rows(i).Selected = True Then
                                    Form1.BKKDgv.Rows(i).Selected = False
                                End If
                            Next
                        Catch ex As Exception
                        Finally
                            Form1.BKKDgv.Refresh()
                        End Try
                    End If
                End If
            End Sub

            ''' <summary>
            ''' Turns a byte count into text using 1024-based units. Each threshold is a power of
            ''' 1024, from KB at 2^10 up to EB at 2^60. The value is shifted right by ten bits fewer
            ''' than the unit needs and then divided once by 1024, keeping up to three decimals.
            ''' </summary>
            Private Shared Function GtSzRdbl(ByVal i As Long) As String

                Dim sign As String = (If(i < 0, "-", ""))
                Dim readable As Double = (If(i < 0, -i, i))
                Dim suffix As String = Nothing

                Select Case True
                    Case i >= &H1000000000000000
                        suffix = "EB"
                        readable = CType(i >> 50, Double)
                        Exit Select
                    Case i >= &H4000000000000
                        suffix = "PB"
                        readable = i >> 40
                        Exit Select
                    Case i >= &H10000000000
                        suffix = "TB"
                        readable = i >> 30
                        Exit Select
                    Case i >= &H40000000
                        suffix = "GB"
                        readable = i >> 20
                        Exit Select
                    Case i >= &H100000
                        suffix = "MB"
                        readable = i >> 10
                        Exit Select
                    ' KB keeps the full value, so its single division gives the fraction directly.
                    Case i >= &H400
                        suffix = "KB"
                        readable = i
                        Exit Select
                    Case Else
                        ' Anything under 1024 is written in bytes, e.g. 512 becomes "512 B". The
                        ' thresholds test i itself, so every negative value also lands here, e.g.
                        ' -2048 is formatted in bytes rather than KB.
                        Return i.ToString(sign & Convert.ToString("0 B"))
                End Select

                ' Example: 1,572,864 bytes is at least 2^20, so readable = 1,572,864 >> 10 = 1536,
                ' and 1536 / 1024 = 1.5, giving "1.5 MB". The format string ends in a space, which
                ' separates the number from the suffix.
                readable = readable / 1024
                Return (sign & readable.ToString("0.### ")) & suffix
            End Function

        End Class

    End Class


End Class
End Namespace
