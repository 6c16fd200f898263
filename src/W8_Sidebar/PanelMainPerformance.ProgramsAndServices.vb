' Fills the single grid DGVmPerformance with one of four lists: startup entries, installed
' software, running processes or Windows services. Each list first changes the grid's headers,
' widths and visible columns to suit it. Startup entries are read on the UI thread from three Run
' registry keys and two Startup folders. The other three lists are gathered on background threads,
' which add each row through Invoke and finish by sorting the grid on the UI thread. Installed
' software reads two Uninstall registry roots, dates each entry by its key's last-write time, and
' after a full scan keeps a copy of the rows in SecondDGV so that later visits refill from memory.
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.ServiceProcess
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32

Namespace W8_Sidebar
Partial Public Class PanelMainPerformance
    Inherits UserControl

    '
    Private Shared idx As Integer
    '
    Private Shared lwtk As String
    ''' <summary>
    ''' Handle of the installed-software scan thread, kept so a new visit can abort a scan still
    ''' running.
    ''' </summary>
    Private Shared InstSoftDGV As Thread
    ''' <summary>
    ''' BaseKey, SubKey and trimlength are scratch values written by GetTimeReg while it splits a
    ''' full registry path; lwtk carries its formatted result back to the caller.
    ''' </summary>
    Private Shared BaseKey As String
    Private Shared SubKey As String
    Private Shared trimlength As Integer
    ''' <summary>
    ''' Handle of the process-listing thread started by ProcessWatch.
    ''' </summary>
    Private Shared ProcRegDGV As Thread

#Region "STARTUP PROGRAMS"

    '_____________________________________________________________________
    '  STARTUP PROGRAMS

    'this DGV detailes start up programs
    Private Function SetDGVColumnsWide() As Boolean
        ' The grid is emptied and pending window messages are processed so the cleared grid
        ' repaints before the new headers are applied.
        DGVmPerformance.Rows.Clear()
        Application.DoEvents()
        Try
            ' Comparing an Integer with Nothing compares it with 0, so the startup layout is
            ' applied only when the clear above left no rows.
            If DGVmPerformance.Rows.Count = Nothing Then
                LabelDisplayWhat.Text = "Start Up Programs :"
                LabelInfoHelp.Text = "Right-click the program name to disable it from Start Up"
                DGVmPerformance.Columns(4).Visible = False 'hide value column
                DGVmPerformance.Columns(5).Visible = False
                DGVmPerformance.Columns(1).Width = 160
                DGVmPerformance.Columns(1).HeaderText = "Program   Name"
                DGVmPerformance.Columns(2).Width = 320
                DGVmPerformance.Columns(2).HeaderText = "Command Line"
                DGVmPerformance.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                DGVmPerformance.Columns(3).Width = 180
                DGVmPerformance.Columns(3).HeaderText = "Location"
                DGVmPerformance.Columns(3).Visible = True
                ' Row numbering restarts for the new list.
                idx = 0

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any failure while reshaping the columns returns False, so SetDGVforStartUp does not
            ' fill the grid.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Entry point for the startup list: closes the tricks panel, reshapes the grid, and reads the
    ''' sources only if reshaping succeeded.
    ''' </summary>
    Public Sub SetDGVforStartUp()
        CloseTricksPanel()
        If SetDGVColumnsWide() Then
            PopulateRegStartup()
        End If
    End Sub

#Region "SHORT CUT TARGET COMPLETE"

    Public Function GetShortcutTarget(ByVal ShortcutPath As String)
        ' WshShell.CreateShortcut on an existing .lnk path loads that shortcut, so TargetPath is
        ' the target already stored in the file.
        Dim shell As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShell()
        Dim shortcut As IWshRuntimeLibrary.WshShortcut = DirectCast(shell.CreateShortcut(ShortcutPath), IWshRuntimeLibrary.WshShortcut)

        ' WSH keeps shortcut arguments in a separate property, but the target still goes through
        ' the same trimming as registry commands, so the result is Nothing when the target holds
        ' no dot.
        Return CheckShortcutPathExtension(shortcut.TargetPath)
    End Function

    'returns: value without any arguments if any on target path
    Private Function CheckShortcutPathExtension(ByVal _w As String) As String
        Dim _extension As String = Nothing
        Dim _rtrn1 As String = Nothing
        Dim _posspace As String = " "
        'is there is any extension on shortcut target ?
        If _w.Contains(".") Then
            'take extension
            Dim lastIndex As Integer = _w.LastIndexOf(".")
            ' The extension is everything after the last dot. For example, "C:\App\run.exe -min"
            ' gives "exe -min", which holds a space, so the text is cut at the first space after
            ' the last dot to "C:\App\run.exe". All text from that space on is dropped, so
            ' "run.exe /a /b" keeps neither argument.
            _extension = _w.Substring(lastIndex + 1)
            'check for any arguments in extension
            'has ectension prob some arguments
            If _extension.Contains(_posspace) Then
                'yes prob arguments   
                Dim lastIndexSpace = _w.IndexOf(_posspace, lastIndex)  'start of extr.arg.
                ' Example: with "C:\App\run.exe -min", the last dot is at index 10 and the first
                ' space after it is at index 14, so Substring(0, 14) gives "C:\App\run.exe".
                _rtrn1 = _w.Substring(0, lastIndexSpace)        'only what is needed
            Else
                'no arguments
                _rtrn1 = _w                                     'value is fine
            End If
        End If
        ' Nothing is returned when the text has no dot at all, so that grid cell is left empty.
        Return _rtrn1
    End Function

#End Region

    Private Sub PopulateRegStartup()
        Try
            ' Each of the five sources below has its own Try, so a missing key or unreadable
            ' folder skips only that source and the others are still listed.
            Dim RunKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
            Dim VarStartUp As String() = RunKey.GetValueNames
            For Each s As String In VarStartUp
                ' Reads the Run key's unnamed default value, using empty text if it is absent; the
                ' next lines replace each double quote in a command with this text before
                ' trimming.
                Dim tes = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "", "")
                ' Values whose data is empty text are not listed.
                If RunKey.GetValue(s).ToString <> "" Then
                    'possible trick value num3 is with the argument
                    Dim row As String() = {"", s, CheckShortcutPathExtension(RunKey.GetValue(s).ToString.Replace("""", tes.ToString)), "HKEY Local Machine\...\Run"}
                    ' Row layout is a blank column 0, the value name, the trimmed command and a
                    ' label for the source.
                    DGVmPerformance.Rows.Add(row)
                End If
            Next
            RunKey.Close()
            VarStartUp = Nothing
        Catch ex As Exception
            'nothing
        End Try

        Try
            ' Same steps as above for the 32-bit view of the machine-wide Run key.
            Dim RunKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", False)
            Dim VarStartUp As String() = RunKey.GetValueNames
            For Each s As String In VarStartUp
                Dim tes = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", "", "")
                If RunKey.GetValue(s).ToString <> "" Then
                    Dim row As String() = {"", s, CheckShortcutPathExtension(RunKey.GetValue(s).ToString.Replace("""", tes.ToString)), "HKEY Local Machine Node\...\Run"}
                    DGVmPerformance.Rows.Add(row)
                End If

            Next
            RunKey.Close()
            VarStartUp = Nothing
        Catch ex As Exception
            'nothing
        End Try
        Try
            ' Same steps for the current user's Run key.
            Dim RunKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
            Dim VarStartUp As String() = RunKey.GetValueNames
            For Each s As String In VarStartUp
                Dim tes = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run", "", "")
                If RunKey.GetValue(s).ToString <> "" Then
                    Dim row As String() = {"", s, CheckShortcutPathExtension(RunKey.GetValue(s).ToString.Replace("""", tes.ToString)), "HKEY Current User\...\Run"}
                    DGVmPerformance.Rows.Add(row)
                End If
            Next
            RunKey.Close()
            VarStartUp = Nothing
        Catch ex As Exception
            'nothing
        End Try

        Try
            ' The current user's Startup folder, with a trailing backslash added before listing
            ' its files.
            Dim tempSplit As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\"
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(tempSplit)
                Dim _Name As String = IO.Path.GetFileNameWithoutExtension(foundFile)
                Dim _Ext As String = IO.Path.GetExtension(foundFile)
                ' "desktop" and ".lnk" are both matched case-insensitively.
                If _Name.ToLower <> "desktop" Then
                    If _Ext.ToLower = ".lnk" Then
                        ' A shortcut that cannot be read is skipped, and the rest of this folder
                        ' is still listed.
                        Try
                            ' For a shortcut, the command column shows its target.
                            Dim rowfile0 As String() = {"", _Name & _Ext, GetShortcutTarget(foundFile), "StartUp Folder"}
                            DGVmPerformance.Rows.Add(rowfile0)
                        Catch ex As Exception
                        End Try
                    End If
                    ' Any other file is listed by name, with the source label in both the command
                    ' column and the location column.
                    If _Ext.ToLower <> ".lnk" Then
                        Dim rowfile1 As String() = {"", _Name & _Ext, "StartUp Folder", "StartUp Folder"}
                        DGVmPerformance.Rows.Add(rowfile1)
                    End If

                End If
            Next
            tempSplit = Nothing
        Catch ex As Exception
        End Try
        'this get files in all users startup folder
        Try
            ' The all-users Startup folder, given as a fixed path. It is handled the same way as
            ' the user's folder and tagged differently.
            Dim tempSplit As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup"
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(tempSplit)
                Dim _Name As String = IO.Path.GetFileNameWithoutExtension(foundFile)
                Dim _Ext As String = IO.Path.GetExtension(foundFile)
                If _Name.ToLower <> "desktop" Then
                    If _Ext.ToLower = ".lnk" Then
                        Try
                            Dim rowfile0 As String() = {"", _Name & _Ext, GetShortcutTarget(foundFile), "StartUp Folder All Users"}
                            DGVmPerformance.Rows.Add(rowfile0)
                        Catch ex As Exception
                        End Try
                    End If
                    If _Ext.ToLower <> ".lnk" Then
                        Dim rowfile1 As String() = {"", _Name & _Ext, "StartUp Folder All Users", "StartUp Folder All Users"}
                        DGVmPerformance.Rows.Add(rowfile1)
                    End If
                End If
            Next
            tempSplit = Nothing
        Catch ex As Exception
        End Try
        '____________________
        LabelDisplayWhat.Text = "Start Up Programs : " & DGVmPerformance.Rows.Count.ToString
        SortDGVsByFirstColumn()
        UnSelectDGVRows()
    End Sub

#End Region

#Region "INSTALLED PROGRAMS"
    '_____________________________________________________________________
    '  INSTALLED PROGRAMS

    'this code lists all installed programs (list in the form of ninidw list of every program)

    Private Sub SetDGVforInstalledPrograms()
        ' A scan still filling the grid is ended before a new one starts.
        If InstSoftDGV IsNot Nothing AndAlso InstSoftDGV.IsAlive Then InstSoftDGV.Abort()
        ' Column 4 becomes Install Date and is shown. Column 5 holds the uninstall string and
        ' stays hidden.
        CloseTricksPanel()
        Try
            DGVmPerformance.Rows.Clear()
            LabelDisplayWhat.Text = "Installed Software :"
            LabelInfoHelp.Text = "Right-click the program name to uninstall that program"

            DGVmPerformance.Columns(5).Visible = False
            DGVmPerformance.Columns(1).Width = 270
            DGVmPerformance.Columns(1).HeaderText = "Program Name"
            DGVmPerformance.Columns(2).Width = 100
            DGVmPerformance.Columns(2).HeaderText = "Version"
            DGVmPerformance.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVmPerformance.Columns(3).Width = 200
            DGVmPerformance.Columns(3).HeaderText = "Publisher"
            DGVmPerformance.Columns(3).Visible = True
            DGVmPerformance.Columns(4).Width = 90
            DGVmPerformance.Columns(4).HeaderText = "Install Date"
            DGVmPerformance.Columns(4).Visible = True
            ' Lets the grid repaint with the new headers and pauses briefly before the rows are
            ' loaded.
            Application.DoEvents()
            Thread.Sleep(100)

            ' Column 4 was made visible just above, so the list is loaded with numbering reset
            ' whenever the layout steps did not throw.
            If DGVmPerformance.Columns(4).Visible = True Then
                idx = 0
                ListAllInstalledSoftware()
            End If
        Catch ex As Exception
        End Try
        '________________
    End Sub

    ''' <summary>
    ''' Called on the UI thread through Invoke. The arguments fill columns 1 to 6 in order: name,
    ''' version, publisher, install date, uninstall string and full registry key name. The count
    ''' label is updated after each row.
    ''' </summary>
    Private Sub DGVInsalledSFT(ByRef aSoft As String, ByRef bSoft As String, ByRef CSoft As String, ByRef DSoft As String, ByRef EGSoft As String, ByRef FHSoft As String)
        Try
            DGVmPerformance.Rows.Add("", aSoft, bSoft, CSoft, DSoft, EGSoft, FHSoft)
            LabelDisplayWhat.Text = "Installed Software : " & DGVmPerformance.Rows.Count.ToString
        Catch ex As Exception
        End Try
    End Sub

    'on second entry FAST data fill (from memory not from registry)
    Private Sub RefillMemDGV()
        DGVmPerformance.Rows.Clear()
        Try
            ' SecondDGV rows already have the grid's column layout, blank column 0 included,
            ' because FillSecondDGVfromMainDGV builds them that way. The rows are added back in
            ' the order they were saved, which is the sorted order.
            For Each _r In SecondDGV
                DGVmPerformance.Rows.Add(_r)
                LabelDisplayWhat.Text = "Installed Software : " & DGVmPerformance.Rows.Count.ToString
            Next
        Catch ex As Exception
        Finally
            ' Runs even if a row fails to add, so the grid is repainted and left with no
            ' selection.
            Try
                DGVmPerformance.Update()
                DGVmPerformance.Refresh()
                UnSelectDGVRows()
            Catch ex As Exception
            End Try
        End Try

    End Sub

    'list all installed software
    Private Sub ListAllInstalledSoftware()
        DGVmPerformance.Rows.Clear()
        LabelDisplayWhat.Text = "Installed Software : " & DGVmPerformance.Rows.Count.ToString
        Try
            ' The cache is used only when it holds more than one row. A cache with zero rows or
            ' one row triggers a fresh registry scan.
            If SecondDGV.Count > 1 Then
                RefillMemDGV()
            Else
                LabelDisplayWhat.Text = "Installed Software : " & DGVmPerformance.Rows.Count.ToString
                ' The scan runs on a background thread so the form stays responsive. Being a
                ' background thread, it does not keep the process alive on exit.
                InstSoftDGV = New Thread(AddressOf LstAllInstSoft)
                InstSoftDGV.IsBackground = True
                InstSoftDGV.Priority = ThreadPriority.Highest
                InstSoftDGV.Start()
            End If

        Catch ex As Exception
        End Try

    End Sub

    'list all installed software AND fills the first data (second time you enter this pages use SecondDGV
    Private Sub LstAllInstSoft()

        Dim BField As String  'version
        Dim CField As String  'company
        Dim DField As String  'uninstall string
        Dim EField As String  'GUID
        Dim GField As String  'install date time converted

        Try
            ' HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall
            Dim regKey As Microsoft.Win32.RegistryKey
            ' Native-view Uninstall root: each subkey is one installed program.
            Dim strBaseKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strBaseKey)
            Dim arrSubKeyNames() As String = regKey.GetSubKeyNames
            Dim regInstalledPrograms As Microsoft.Win32.RegistryKey
            For Each strSubKey As String In arrSubKeyNames
                regInstalledPrograms = regKey.OpenSubKey(strSubKey)
                ' GetTimeReg writes its result to the shared lwtk field, so lwtk must be read
                ' here, before the next subkey calls it again. It is empty when the key's time
                ' could not be read.
                GetTimeReg(regInstalledPrograms.Name)
                If lwtk = "" Then
                    GField = ""
                Else
                    GField = lwtk
                End If
                'now check for null and also, see whether the program-key contains values...
                If regInstalledPrograms.GetValue("DisplayVersion") Is Nothing Then
                    BField = ""
                Else
                    BField = regInstalledPrograms.GetValue("DisplayVersion").ToString
                End If

                If regInstalledPrograms.GetValue("Publisher") Is Nothing Then
                    CField = ""
                Else
                    CField = regInstalledPrograms.GetValue("Publisher").ToString
                End If

                If regInstalledPrograms.GetValue("UninstallString") Is Nothing Then
                    DField = ""
                Else
                    DField = regInstalledPrograms.GetValue("UninstallString").ToString
                End If

                ' Name is the full key path starting with the hive name, for example
                ' HKEY_LOCAL_MACHINE\SOFTWARE\...\Uninstall\ followed by the subkey. That full
                ' path is stored in column 6.
                If regInstalledPrograms.Name = "" Then
                    EField = ""
                Else
                    EField = regInstalledPrograms.Name.ToString
                End If

                Try
                    ' An entry with no DisplayName makes GetValue return Nothing, so ToString
                    ' throws and this inner Try skips that entry without adding a row.
                    DGVmPerformance.Invoke(New InstalledSoftFullClbck(AddressOf DGVInsalledSFT), regInstalledPrograms.GetValue("DisplayName").ToString, BField, CField, GField, DField, EField)
                Catch ex As Exception
                End Try
                regInstalledPrograms.Close()
            Next
            regKey.Close()
        Catch ex As Exception
        End Try
        '___________________________
        Try
            ' HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall
            Dim regKey As Microsoft.Win32.RegistryKey
            ' Repeats the scan for the 32-bit Uninstall root, so programs registered in both roots
            ' can appear twice.
            Dim strBaseKey As String = "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall"
            regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strBaseKey)
            Dim arrSubKeyNames() As String = regKey.GetSubKeyNames
            Dim regInstalledPrograms As Microsoft.Win32.RegistryKey
            For Each strSubKey As String In arrSubKeyNames
                regInstalledPrograms = regKey.OpenSubKey(strSubKey)
                GetTimeReg(regInstalledPrograms.Name)
                If lwtk = "" Then
                    GField = ""
                Else
                    GField = lwtk
                End If
                'now check for null and also, see whether the program-key contains values...
                If regInstalledPrograms.GetValue("DisplayVersion") Is Nothing Then
                    BField = ""
                Else
                    BField = regInstalledPrograms.GetValue("DisplayVersion").ToString
                End If

                If regInstalledPrograms.GetValue("Publisher") Is Nothing Then
                    CField = ""
                Else
                    CField = regInstalledPrograms.GetValue("Publisher").ToString
                End If

                If regInstalledPrograms.GetValue("UninstallString") Is Nothing Then
                    DField = ""
                Else
                    DField = regInstalledPrograms.GetValue("UninstallString").ToString
                End If

                If regInstalledPrograms.Name = "" Then
                    EField = ""
                Else
                    EField = regInstalledPrograms.Name.ToString
                End If

                Try
                    DGVmPerformance.Invoke(New InstalledSoftFullClbck(AddressOf DGVInsalledSFT), regInstalledPrograms.GetValue("DisplayName").ToString, BField, CField, GField, DField, EField)
                Catch ex As Exception
                End Try
                regInstalledPrograms.Close()
            Next
            regKey.Close()
        Catch ex As Exception
        End Try
        '_____________sort the raw data____________
        Try
            ' Sorting happens on the UI thread, and only after both roots are read.
            DGVmPerformance.Invoke(New SetDGVOrderCall(AddressOf SortDGVsByFirstColumn))
        Catch ex As Exception
        End Try
        ' now we want to de-select the first cell... this really should be done in SortDGVsByFirstColumn but the datagrid.clearselection doesn't work there
        'strangely.
        Try
            DGVmPerformance.Invoke(New SetDGVOrderCall(AddressOf UnSelectDGVRows))
        Catch ex As Exception
        End Try
        '____________ fill the second data____________
        Try
            ' On this worker thread InvokeRequired is True, so the cache is filled on the UI
            ' thread. It is filled after sorting, so later refills come back already in order.
            If Me.InvokeRequired Then
                Dim d As New MethodInvoker(AddressOf FillSecondDGVfromMainDGV)
                Me.Invoke(d)
            Else
                FillSecondDGVfromMainDGV()
            End If
        Catch ex As Exception
        End Try
        '_______________

    End Sub

    ''' <summary>
    ''' Dates a registry key by its last-write time. For HKEY_LOCAL_MACHINE\SOFTWARE\X, the text
    ''' before the first backslash selects the hive handle and SOFTWARE\X is opened under it. The
    ''' result goes into lwtk as day, abbreviated month name and four-digit year joined by hyphens.
    ''' </summary>
    Private Sub GetTimeReg(ByRef input As String) 'left should get installed or last used time
        ' lwtk is cleared first so any failure below leaves it empty and the Install Date cell is
        ' blank.
        lwtk = ""
        'first get base key
        Try
            ' A path with no backslash gives IndexOf = -1, Substring throws, and the catch leaves
            ' lwtk empty.
            BaseKey = input.Substring(0, input.IndexOf("\"))
            trimlength = input.IndexOf("\")
            SubKey = input.Substring(trimlength + 1)
            Dim x As Integer = ParseInput(BaseKey)
            Dim hKey As Integer

            If x <> -1 Then 'if it is fine GO get the reg last write time
                hKey = x
            Else
                ' An unsupported hive name returns early with lwtk still empty.
                input = "Input Value Not Supported or" + vbNewLine + "Not in correct format" + vbNewLine + BaseKey
                Return
            End If

            Dim lastWriteTime As ComTypes.FILETIME
            Dim phkResult As Integer
            ' Opens the key through the native API, because RegistryKey does not expose the
            ' last-write time that RegQueryInfoKey returns.
            Dim openResult As Integer = WinAPI.NativeMethods.RegOpenKeyEx(hKey, SubKey, 0, 1, phkResult)
            Dim queryResult As Integer = WinAPI.NativeMethods.RegQueryInfoKey(phkResult, Nothing, 0, 0, 0, 0, 0, 0, 0, 0, 0, lastWriteTime)
            ' The FILETIME is converted to DateTime by the shared WinAPI helper before formatting.
            Dim lastWriteDate As DateTime = WinAPI.FileTimeToDateTime(lastWriteTime)
            lwtk = lastWriteDate.ToString("dd-MMM-yyyy")
            WinAPI.NativeMethods.RegCloseKey(CType(phkResult, IntPtr))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps a hive name, short or long form, to its predefined handle value. Anything else gives
    ''' -1. StartsWith is case-sensitive here, so "hklm" gives -1.
    ''' </summary>
    Private Function ParseInput(ByVal key As String) As Integer

        '-2147483648 = &H80000000 = ClassesRoot
        '-2147483647 = &H80000001 = CurrentUser
        '-2147483646 = &H80000002 = LocalMachine
        '-2147483645 = &H80000003 = Users
        '-2147483644 = &H80000004 = PerformanceData
        '-2147483643 = &H80000005 = CurrentConfig
        '-2147483642 = &H80000006 = DynData

        Dim result As String

        ' The value is stored in a String and turned back into an Integer on return, so callers
        ' receive the numbers listed above.
        If (key.StartsWith("HKLM") OrElse key.StartsWith("HKEY_LOCAL_MACHINE")) Then
            result = -2147483646
        ElseIf (key.StartsWith("HKCU") OrElse key.StartsWith("HKEY_CURRENT_USER")) Then
            result = -2147483647
        ElseIf (key.StartsWith("HKCR") OrElse key.StartsWith("HKEY_CLASSES_ROOT")) Then
            result = -2147483648
        ElseIf (key.StartsWith("HKU") OrElse key.StartsWith("HKEY_USERS")) Then
            result = -2147483645
        Else
            result = -1
        End If

        Return result

    End Function

    Private Sub FillSecondDGVfromMainDGV()
        ' The old cache is emptied and its capacity released before the copy is made from the
        ' sorted grid.
        SecondDGV.Clear()
        SecondDGV.TrimExcess()
        '____________ fill the second data____________
        For _r As Integer = 0 To DGVmPerformance.Rows.Count - 1
            Dim _cella As String = RetriveDGVCellsValue(_r, 1)
            Dim _cellb As String = RetriveDGVCellsValue(_r, 2)
            Dim _cellc As String = RetriveDGVCellsValue(_r, 3)
            Dim _celld As String = RetriveDGVCellsValue(_r, 4)
            Dim _celle As String = RetriveDGVCellsValue(_r, 5)
            Dim _cellf As String = RetriveDGVCellsValue(_r, 6)
            '
            Dim rowfile0 As String() = {"", _cella, _cellb, _cellc, _celld, _celle, _cellf}
            SecondDGV.Add(rowfile0)
        Next
        '_______________
    End Sub

    ''' <summary>
    ''' Returns a cell's text, or empty text when the cell value is Nothing or the row or column
    ''' index does not exist, since either case throws and is caught.
    ''' </summary>
    Private Function RetriveDGVCellsValue(ByVal _x As Integer, ByVal _y As Integer) As String
        Try
            Return DGVmPerformance.Rows(_x).Cells(_y).Value.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "RUNNING PROCESSES"

    Private Sub SetDGVforRunningProcesses()
        CloseTricksPanel()
        Try
            DGVmPerformance.Rows.Clear()
            LabelDisplayWhat.Text = "Running  Processes : 0"
            LabelInfoHelp.Text = "Right-click the process name to close (kill) that process"
            ' Columns 3 to 5 are hidden because a process row fills only the name and description.
            DGVmPerformance.Columns(3).Visible = False 'hide value column
            DGVmPerformance.Columns(4).Visible = False
            DGVmPerformance.Columns(5).Visible = False
            DGVmPerformance.Columns(1).Width = 190
            DGVmPerformance.Columns(1).HeaderText = "Process Name"
            DGVmPerformance.Columns(2).Width = 470
            DGVmPerformance.Columns(2).HeaderText = "Process Description"
            DGVmPerformance.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            Application.DoEvents()
            Thread.Sleep(100)

            ' Column 4 was hidden just above, so the listing starts whenever the layout steps did
            ' not throw.
            If DGVmPerformance.Columns(4).Visible = False Then
                idx = 0
                ProcessWatch()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ProcessWatch()

        ' The grid is cleared again right before the worker starts, so rows are added only to an
        ' empty list.
        DGVmPerformance.Rows.Clear()
        ProcRegDGV = New Thread(AddressOf ProcessBCKGR)
        ProcRegDGV.IsBackground = True
        ProcRegDGV.Priority = ThreadPriority.Highest
        ProcRegDGV.Start()

    End Sub

    ''' <summary>
    ''' Runs on ProcRegDGV. Each process is added through Invoke with its file description, or by
    ''' name alone when its module cannot be read, as for system processes and those of other users.
    ''' </summary>
    Private Sub ProcessBCKGR()
        Try
            For Each proc As Process In Process.GetProcesses()
                Try
                    ' Reading MainModule throws for processes whose module cannot be opened, and
                    ' the catch below then adds the row with only the name.
                    Dim pDesc As String = proc.MainModule.FileVersionInfo.FileDescription
                    DGVmPerformance.Invoke(New ProcessFullClbck(AddressOf DGVProcessFull), proc.ProcessName, pDesc)
                Catch ex As Exception
                    Try
                        DGVmPerformance.Invoke(New ProcessMissingDescClbck(AddressOf DGVProcessMissingDesc), proc.ProcessName)
                    Catch exc As Exception
                    End Try
                End Try
            Next
        Catch ex As Exception
        End Try
        Try
            ' Sorted once, after every process has been added.
            DGVmPerformance.Invoke(New SetDGVOrderCall(AddressOf SortDGVsByFirstColumn))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke. Adds a blank column 0, the process name and the
    ''' description, then shows the new row count.
    ''' </summary>
    Private Sub DGVProcessFull(ByVal aP As String, ByVal bP As String)
        Try
            DGVmPerformance.Rows.Add("", aP, bP)
            LabelDisplayWhat.Text = "Running  Processes : " & DGVmPerformance.Rows.Count.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same row as DGVProcessFull with an empty description, so both paths keep one layout and one
    ''' count update.
    ''' </summary>
    Private Sub DGVProcessMissingDesc(ByVal aP As String)
        DGVProcessFull(aP, "")
    End Sub

#End Region

#Region "RUNNING SERVICES"

    Private Sub SetDGVforServices()
        CloseTricksPanel()
        Try
            DGVmPerformance.Rows.Clear()
            LabelDisplayWhat.Text = "Running  Services : 0"
            LabelInfoHelp.Text = "Right-click the service name to stop or start that service"
            ' All five data columns are shown, because a service row fills columns 1 to 5.
            DGVmPerformance.Columns(3).Visible = True
            DGVmPerformance.Columns(4).Visible = True
            DGVmPerformance.Columns(5).Visible = True
            DGVmPerformance.Columns(1).Width = 150
            DGVmPerformance.Columns(1).HeaderText = "Service Name"
            DGVmPerformance.Columns(2).Width = 230
            DGVmPerformance.Columns(2).HeaderText = "Display Name"
            DGVmPerformance.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGVmPerformance.Columns(3).Width = 120
            DGVmPerformance.Columns(3).HeaderText = "Service Type"
            DGVmPerformance.Columns(4).Width = 80
            DGVmPerformance.Columns(4).HeaderText = "Start Type"
            DGVmPerformance.Columns(5).Width = 80
            DGVmPerformance.Columns(5).HeaderText = "Status"
            idx = 0
            ' The services are read off the UI thread. Each row is added through Invoke in
            ' ServicesBCKGR.
            ServRegDGV = New Thread(AddressOf ServicesBCKGR)
            ServRegDGV.IsBackground = True
            ServRegDGV.Start()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on ServRegDGV. Column 1 is the service name that the stop and start commands use, and
    ''' column 5 the status that the right-click menu and the sort read. The running and total
    ''' counts are kept in the shared counters.
    ''' </summary>
    Private Sub ServicesBCKGR()
        ' Counts are kept locally and written to the shared counters once, after the loop. If
        ' GetServices itself throws, both counters are set to 0.
        Dim sRunning As Integer = 0
        Dim sTotal As Integer = 0
        Try
            For Each serv As ServiceController In ServiceController.GetServices()
                ' A service is counted even when adding its row fails, so the total can be higher
                ' than the number of grid rows.
                sTotal += 1
                If serv.Status = ServiceControllerStatus.Running Then sRunning += 1
                Try
                    ' StartType is late-bound: Mono's ServiceController lacks it, and a direct call
                    ' would keep this whole method from compiling there.
                    DGVmPerformance.Invoke(New ServClbck(AddressOf DGVServicesRow), serv.ServiceName, serv.DisplayName, serv.ServiceType.ToString, CObj(serv).StartType.ToString, serv.Status.ToString)
                Catch ex As Exception
                End Try
                ' Each ServiceController is disposed once its values have been read and passed to
                ' the grid.
                serv.Dispose()
            Next
        Catch ex As Exception
        End Try
        runningServicesCounter = sRunning
        totalServicesCounter = sTotal
        Try
            ' Sorting and deselection run together in one Invoke on the UI thread, after all rows
            ' are in.
            DGVmPerformance.Invoke(New SetDGVOrderCall(Sub()
                                                           DGVmPerformance.Sort(New ServicesRowComparer(SortOrder.Ascending))
                                                           UnSelectDGVRows()
                                                       End Sub))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke. Fills columns 1 to 5 with service name, display name,
    ''' service type, start type and status, then shows the row count.
    ''' </summary>
    Private Sub DGVServicesRow(ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal f As String)
        Try
            DGVmPerformance.Rows.Add("", a, b, c, d, f)
            LabelDisplayWhat.Text = "Running  Services : " & DGVmPerformance.Rows.Count.ToString
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
End Namespace
