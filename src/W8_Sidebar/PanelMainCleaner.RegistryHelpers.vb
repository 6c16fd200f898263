' Scans registry keys for values whose names point to files that no longer exist, and runs a
' free-text search over up to four hives on background threads, showing results in the DGVmCleaner
' grid. CheckSoftReg opens a key in one of three hives and records each missing-path value as a
' row of short hive label, value name and value data, which GetRealRegKey can turn back into a
' full key path. Rows found off the UI thread reach the grid through Invoke and DGVFillRegistry.
' The search threads share the lowercased query qwr, and their start and stop are driven by the
' text of LabelSearchReg. GTRegFill and StopSearchingThruRegistry reset the shared stopwatch,
' timer and flags when a run ends.
Imports Microsoft.Win32
Imports System.Threading
Imports System.IO

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    'Checkes registry regarding to it destination .CurrentUser, .Users, .ClassesRoot
    Private Sub CheckSoftReg(ByRef dest As Integer, ByRef subkey As String)
        ' dest selects the hive: 1 is HKCU, 2 is HKCR, 3 is HKU under the SID held in usrkk.
        ' FindUserSids runs first so usrkk is current. If the subkey is missing, regkey is
        ' Nothing, and GetValueNames throws into the empty Catch, so the scan just ends.
        Try
            If dest = 1 Then
                FindUserSids()
                regkey = Registry.CurrentUser.OpenSubKey(subkey, False)
                kypth = "HKEY_CURRENT_USER\" & subkey & "\"
            ElseIf dest = 2 Then
                FindUserSids()
                regkey = Registry.ClassesRoot.OpenSubKey(subkey, False)
                kypth = "HKEY_CLASSES_ROOT\" & subkey & "\"
            ElseIf dest = 3 Then
                FindUserSids()
                regkey = Registry.Users.OpenSubKey(usrkk & subkey, False)
                kypth = "HKEY_USERS\" & usrkk & subkey & "\"
            End If
            Dim names() As String = regkey.GetValueNames
            For Each name As String In names
                ' Only value names holding a backslash are treated as file paths. A name ending in
                ' ".ApplicationCompany" or ".FriendlyAppName" is cut back to its path before the
                ' check. For example, "C:\Apps\tool.exe.FriendlyAppName" is checked as
                ' "C:\Apps\tool.exe".
                If name.Contains("\") Then
                    If name.Contains(".ApplicationCompany") Then
                        Dim kpth As Object
                        Dim strPath As String
                        kpth = regkey.GetValue(name)
                        strPath = name.Substring(0, name.IndexOf(".ApplicationCompany"))
                        ' A path that File.Exists rejects goes to ListOfJunkRegForMain. When
                        ' checkerwho is 0 it is also shown in the grid, through Invoke, because
                        ' this method can run off the UI thread.
                        If CheckPathFunction(strPath) = False Then
                            If dest = 1 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " & subkey, name, kpth.ToString})
                            ElseIf dest = 2 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " & subkey, name, kpth.ToString})
                            ElseIf dest = 3 Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                            End If
                            ' When _regStoper is 1, the scan ends after the first entry it
                            ' records. The flag is tested only after a hit, so keys with no hits
                            ' are scanned in full.
                            If _regStoper = 1 Then
                                regkey.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                    If name.Contains(".FriendlyAppName") Then
                        Dim kpth As Object
                        Dim strPath As String
                        kpth = regkey.GetValue(name)
                        strPath = name.Substring(0, name.IndexOf(".FriendlyAppName"))
                        If CheckPathFunction(strPath) = False Then
                            If dest = 1 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " & subkey, name, kpth.ToString})
                            ElseIf dest = 2 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " & subkey, name, kpth.ToString})
                            ElseIf dest = 3 Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                            End If
                            If _regStoper = 1 Then
                                regkey.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Any other backslash name is checked as a path just as it is. File.Exists is
                    ' false for a folder, so a name that names an existing folder is recorded too.
                    If (name.Contains(".ApplicationCompany") = False AndAlso name.Contains(".FriendlyAppName") = False) = True Then
                        Dim kpth As Object
                        kpth = regkey.GetValue(name)
                        If CheckPathFunction(name) = False Then
                            If dest = 1 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " & subkey, name, kpth.ToString})
                            ElseIf dest = 2 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " & subkey, name, kpth.ToString})
                            ElseIf dest = 3 Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " & usrkk & subkey, name, kpth.ToString})
                            End If
                            If _regStoper = 1 Then
                                regkey.Close()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
        End Try
        ' The key is closed on every path out of the Try, including after a swallowed exception.
        If regkey IsNot Nothing Then regkey.Close()
    End Sub
    ''' <summary>
    ''' Turns a stored label back into a full key path. For example, "HKCU: \Software\Foo\" has a
    ''' backslash at index 6, so it skips 7 characters and becomes "HKEY_CURRENT_USER\Software\Foo".
    ''' "HKCU: Software\Foo" skips 6 and gives the same result. A string with an unknown prefix
    ''' comes back unchanged except for a trailing backslash. A string shorter than 6 characters
    ''' makes Substring throw.
    ''' </summary>
    Private Function GetRealRegKey(rgk As String) As String
        If rgk.Substring(6).StartsWith("\") Then
            If rgk.StartsWith("HKCU: ") Then rgk = "HKEY_CURRENT_USER\" & rgk.Substring(7)
            If rgk.StartsWith("HKUS: ") Then rgk = "HKEY_USERS\" & rgk.Substring(7)
            If rgk.StartsWith("HKLM: ") Then rgk = "HKEY_LOCAL_MACHINE\" & rgk.Substring(7)
            If rgk.StartsWith("HKCR: ") Then rgk = "HKEY_CLASSES_ROOT\" & rgk.Substring(7)
        Else
            If rgk.StartsWith("HKCU: ") Then rgk = "HKEY_CURRENT_USER\" & rgk.Substring(6)
            If rgk.StartsWith("HKUS: ") Then rgk = "HKEY_USERS\" & rgk.Substring(6)
            If rgk.StartsWith("HKLM: ") Then rgk = "HKEY_LOCAL_MACHINE\" & rgk.Substring(6)
            If rgk.StartsWith("HKCR: ") Then rgk = "HKEY_CLASSES_ROOT\" & rgk.Substring(6)
        End If
        If rgk.EndsWith("\") Then rgk = rgk.Substring(0, rgk.Length - 1)
        Return rgk
    End Function
    ''' <summary>
    ''' Walks the HKEY_USERS subkeys and keeps the SIDs that contain "S-1-5-21-". usrkk gets the
    ''' plain SID plus a trailing backslash, ready to be joined to a subkey. usrkkclass gets the SID
    ''' taken from the "_Classes" key. When several match, the last in enumeration order wins. When
    ''' none match, both fields keep their earlier values.
    ''' </summary>
    Private Sub FindUserSids()
        Dim skm() As String = Registry.Users.GetSubKeyNames()
        For Each us As String In skm
            If us.Contains("S-1-5-21-") = True AndAlso us.Contains("_Classes") = False Then usrkk = us & "\"
            If us.Contains("S-1-5-21-") = True AndAlso us.Contains("_Classes") = True Then usrkkclass = us.Substring(0, us.IndexOf("_Classes"))
        Next
    End Sub
    ''' <summary>
    ''' Runs on the UI thread, called through Invoke from CheckSoftReg. Rows are added only while
    ''' PanCleanReg is visible. The leading empty cell fills the grid's first column, and the same
    ''' array is kept in ReservedRegistryList.
    ''' </summary>
    Private Sub DGVFillRegistry(ByRef a As String, ByRef b As String, ByRef c As String)
        If PanCleanReg.Visible = True Then
            Dim ereg As String() = New String() {"", a, b, c}
            ReservedRegistryList.Add(ereg)
            DGVmCleaner.Rows.Add(ereg)
            LabelCFoundBytes.Text = DGVmCleaner.Rows.Count.ToString & " Invalid Registry Keys"
            ereg = New String() {""}
        End If
    End Sub
    ''' <summary>
    ''' Array.Contains here is an exact, case-sensitive match, so only three spellings are tried.
    ''' For example, ".Txt" matches a key named ".Txt", ".txt" or ".TXT", but not ".tXt". All HKCR
    ''' subkey names are read again on every call.
    ''' </summary>
    Private Function CompareFileExt(ByVal sknmk As String) As Boolean
        Dim usksk As String() = Registry.ClassesRoot.GetSubKeyNames
        If usksk.Contains(sknmk) = False And usksk.Contains(sknmk.ToLower) = False And usksk.Contains(sknmk.ToUpper) = False Then
            Return False
        Else
            Return True
        End If
    End Function
    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Private Function GetRealStringFunction(ByRef apath As String) As Boolean
        ' Extensions are tried in this order, and the first existing file wins. The ByRef apath is
        ' then given that extension; for example, "C:\Windows\notepad" becomes
        ' "C:\Windows\notepad.exe". On False, apath is left as it was.
        Dim strarr As String() = New String() {".exe", ".msc", ".dll"}
        For Each strv As String In strarr
            If File.Exists(apath & strv) = True Then
                apath = apath & strv
                Return True
            End If
        Next
        Return False
    End Function
    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Private Function CheckPathFunction(ByRef path As String) As Boolean
        ' File.Exists returns False rather than throwing for empty, malformed or folder paths, so
        ' callers treat all of these as missing.
        Return File.Exists(path)
    End Function
    <Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Private Function CheckDirPathFunction(ByRef path As String) As Boolean
        Return Directory.Exists(path)
    End Function
    ''' <summary>
    ''' Ends an analysis run: stops both timers, shows the final row count, turns the button back to
    ''' "Analyze" and rewinds the stopwatch. It also clears _regStoper, so the next CheckSoftReg
    ''' call scans fully again.
    ''' </summary>
    Private Sub GTRegFill()
        Try
            RemoveMouseEnterHandlers()
            RegSearchTime.Stop()
            TimerCheckThruRegistry.Stop()
            If PanCleanReg.Visible = True Then
                LabelCFoundBytes.Text = DGVmCleaner.Rows.Count.ToString & " Invalid Registry Keys"
            End If
            If PanCleanReg.Visible = True Then DGVmCleaner.Update()
            LabelCAnalyzeFiles.Text = "Analyze"
            LabelCAnalyzeFiles.ForeColor = Color.White
            RegSearchTime.Reset()
            _regStoper = 0
        Catch exc As Exception
        End Try
    End Sub
    Private Sub TimerCheckThruRegistry_Tick(sender As Object, e As EventArgs) Handles TimerCheckThruRegistry.Tick
        Try
            Dim ts As TimeSpan = RegSearchTime.Elapsed
            ' Math.Floor of TotalHours keeps the hours growing past 24 instead of wrapping. The
            ' "00" format gives at least two digits, so 1h 2m 3s 45ms shows "01:02:03:45" and 456
            ' ms shows three digits.
            LblTimRegSrc.Text = String.Format("{0:00}:{1:00}:{2:00}:{3:00}", New Object() {Math.Floor(ts.TotalHours), ts.Minutes, ts.Seconds, ts.Milliseconds})
        Catch exc As Exception
        End Try
    End Sub
    ''' <summary>
    ''' These four helpers map a full hive root name to the short label used in grid rows, the
    ''' reverse of the prefixes GetRealRegKey reads. Any other string is returned unchanged.
    ''' </summary>
    Public Shared Function CurReturnShortHiveCurr(ByVal HVcur As String) As String
        If HVcur = "HKEY_CURRENT_USER" Then HVcur = "HKCU: "
        Return HVcur
    End Function
    Public Shared Function RotReturnShortHiveRot(ByVal HVrot As String) As String
        If HVrot = "HKEY_CLASSES_ROOT" Then HVrot = "HKCR: "
        Return HVrot
    End Function
    Public Shared Function UsReturnShortHiveUs(ByVal HVusr As String) As String
        If HVusr = "HKEY_USERS" Then HVusr = "HKUS: "
        Return HVusr
    End Function
    Public Shared Function LMReturnShortHiveLM(ByVal HVLM As String) As String
        If HVLM = "HKEY_LOCAL_MACHINE" Then HVLM = "HKLM: "
        Return HVLM
    End Function
    ''' <summary>
    ''' Adds a row whose first cell is empty and refreshes the "entries found" count from the grid's
    ''' row count. Any exception from the grid is swallowed.
    ''' </summary>
    Private Sub AddRegistryRow(a As String, b As String, c As String)
        Try
            DGVmCleaner.Rows.Add(New Object() {"", a, b, c})
            DGVmCleaner.Update()
            LblEntriesFound.Text = DGVmCleaner.Rows.Count.ToString & " entries found"
        Catch exc As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each thread gets its own Try, so a failure on one, such as a NullReferenceException from a
    ''' field that is already Nothing, does not skip the rest. A thread that is still set is
    ''' interrupted and aborted, then its field is set to Nothing.
    ''' </summary>
    Private Sub AliveThreadForceAbort()
        Try
            If SearchJRegCurentUser.IsAlive = True Or SearchJRegCurentUser.ThreadState = Threading.ThreadState.Running Then
                SearchJRegCurentUser.Interrupt() : SearchJRegCurentUser.Abort()
            End If
            If Not SearchJRegCurentUser Is Nothing Then SearchJRegCurentUser.Interrupt() : SearchJRegCurentUser.Abort()
            SearchJRegCurentUser = Nothing
        Catch exc As Exception
        End Try
        Try
            If SearchJRegUsers.IsAlive = True Or SearchJRegUsers.ThreadState = Threading.ThreadState.Running Then
                SearchJRegUsers.Interrupt() : SearchJRegUsers.Abort()
            End If
            If Not SearchJRegUsers Is Nothing Then SearchJRegUsers.Interrupt() : SearchJRegUsers.Abort()
            SearchJRegUsers = Nothing
        Catch exc As Exception
        End Try
        Try
            If SearchJRegRoot.IsAlive = True Or SearchJRegRoot.ThreadState = Threading.ThreadState.Running Then
                SearchJRegRoot.Interrupt() : SearchJRegRoot.Abort()
            End If
            If Not SearchJRegRoot Is Nothing Then SearchJRegRoot.Interrupt() : SearchJRegRoot.Abort()
            SearchJRegRoot = Nothing
        Catch exc As Exception
        End Try
        Try
            If SearchJRegLocalMachine.IsAlive = True Or SearchJRegLocalMachine.ThreadState = Threading.ThreadState.Running Then
                SearchJRegLocalMachine.Interrupt() : SearchJRegLocalMachine.Abort()
            End If
            If Not SearchJRegLocalMachine Is Nothing Then SearchJRegLocalMachine.Interrupt() : SearchJRegLocalMachine.Abort()
            SearchJRegLocalMachine = Nothing
        Catch exc As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The label text acts as the state: a search may start only while the button reads "Search",
    ''' the query has at least 2 characters, and an analysis is not showing "Wait...".
    ''' </summary>
    Private Function PrepareSearchStartConditions() As Boolean
        If LabelSearchReg.Text = "Search" AndAlso TextBoxSearchReg.Text.Length >= 2 AndAlso LabelCAnalyzeFiles.Text <> "Wait..." Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The same button starts and stops a search. If the start conditions fail while the label
    ''' reads "Stop", the running search is stopped. Any other failure, such as a one-character
    ''' query, does nothing.
    ''' </summary>
    Private Sub StartSearchThruReg()
        If PrepareSearchStartConditions() = True Then
            DGVmCleaner.Rows.Clear()
            ' qwr is set before any thread starts, because each thread reads it when it begins.
            qwr = TextBoxSearchReg.Text.ToLower
            ' FIXFIN starts at 0 and goes up by one for each unchecked hive. With two hives
            ' checked, it is 2 once the four checks below have run.
            FIXFIN = 0
            ' All four threads are created, but only those for checked hives are started.
            ' IsBackground means a running search does not keep the process alive at exit.
            SearchJRegCurentUser = New Thread(AddressOf cc) : SearchJRegCurentUser.IsBackground = True : SearchJRegCurentUser.Priority = ThreadPriority.Highest
            SearchJRegUsers = New Thread(AddressOf cd) : SearchJRegUsers.IsBackground = True : SearchJRegUsers.Priority = ThreadPriority.Highest
            SearchJRegRoot = New Thread(AddressOf ce) : SearchJRegRoot.IsBackground = True : SearchJRegRoot.Priority = ThreadPriority.Highest
            SearchJRegLocalMachine = New Thread(AddressOf cf) : SearchJRegLocalMachine.IsBackground = True : SearchJRegLocalMachine.Priority = ThreadPriority.Highest

            If CBxHKCU.CheckState = CheckState.Checked Then
                SearchJRegCurentUser.Start()
            Else
                FIXFIN = FIXFIN + 1
            End If
            If CBxHKUS.CheckState = CheckState.Checked Then
                SearchJRegUsers.Start()
            Else
                FIXFIN = FIXFIN + 1
            End If
            If CBxHKCR.CheckState = CheckState.Checked Then
                SearchJRegRoot.Start()
            Else
                FIXFIN = FIXFIN + 1
            End If
            If CBxHKLM.CheckState = CheckState.Checked Then
                SearchJRegLocalMachine.Start()
            Else
                FIXFIN = FIXFIN + 1
            End If

            ' If no hive is checked, the grid is already cleared and FIXFIN is 4, but no thread
            ' starts and the clock and button stay as they were.
            If CBxHKCU.CheckState = CheckState.Checked Or CBxHKUS.CheckState = CheckState.Checked Or CBxHKCR.CheckState = CheckState.Checked Or CBxHKLM.CheckState = CheckState.Checked Then
                RegSearchTime.Reset()
                LblTimRegSrc.Text = "00:00:00:000"
                LblTimRegSrc.Visible = True
                RegSearchTime.Start()
                TimerCheckThruRegistry.Start()
                LabelSearchReg.Text = "Stop"
                LabelSearchReg.ForeColor = Color.Red
                LblEntriesFound.Visible = True
                LblEntriesFound.Text = "0 entries found"
                AddwMouseEnterHandlers()
            Else
                Exit Sub
            End If
        Else
            If LabelSearchReg.Text = "Stop" Then StopSearchingThruRegistry()
        End If
    End Sub
    ''' <summary>
    ''' Threads are aborted before the timers stop, so the displayed time freezes at the stop.
    ''' Resetting the label to "Search" is what lets PrepareSearchStartConditions allow the next
    ''' start.
    ''' </summary>
    Private Sub StopSearchingThruRegistry()
        AliveThreadForceAbort()
        TimerCheckThruRegistry.Stop()
        RegSearchTime.Stop()
        LabelSearchReg.Text = "Search"
        LabelSearchReg.ForeColor = Color.White
        RemoveMouseEnterHandlers()
    End Sub
    'One search thread per hive, each walking its hive for the shared query qwr
    Private Sub cc()
        ' Each entry point passes its hive's root key and qwr to the matching search routine.
        SeaRegCUR(Registry.CurrentUser, qwr)
    End Sub
    Private Sub cd()
        SeaRegUS(Registry.Users, qwr)
    End Sub
    Private Sub ce()
        SeaRegROOT(Registry.ClassesRoot, qwr)
    End Sub
    Private Sub cf()
        SeaRegLMCH(Registry.LocalMachine, qwr)
    End Sub
End Class
End Namespace
