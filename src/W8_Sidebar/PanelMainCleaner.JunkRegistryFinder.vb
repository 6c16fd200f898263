' Scans a fixed series of registry locations for entries whose stored paths fail the class's path
' checks, or that look empty, and records each hit in ListOfJunkRegForMain. Each hit is a
' three-string row: the hive-prefixed key path, a value name or marker, and the value data. Each
' location runs in its own Try block with an empty Catch, so an exception, including the one
' thrown after a missing key opens as Nothing, abandons only that location and the scan moves on
' to the next. When checkerwho is 0, each hit is also pushed to the DGVmCleaner grid through
' Invoke as it is found, and GTRegFill is invoked once at the end. The _regStoper field is polled
' inside the loops, and when it equals 1 the method closes its open keys and returns at once,
' skipping the final grid call. Existence is judged by the class's CheckPathFunction,
' CheckDirPathFunction, GetRealStringFunction and CompareFileExt helpers, and some locations are
' handed to CheckSoftReg.
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.IO
Imports System.Management
Imports System.Security.AccessControl
Imports System.Security.Cryptography
Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

#Region "LoadingScripts"
    ''' <summary>
    ''' Runs every registry pass in a fixed order and returns after the last one, or earlier once
    ''' _regStoper is 1. The attribute demands full trust from callers under code access security.
    ''' </summary>
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Public Sub JunkRegFinder()
        ' Runs before any pass. Several later blocks prefix usrkk to HKEY_USERS paths, and this
        ' method reads that field but never assigns it.
        FindUserSids()
        Try
            'Split .key to different names (Optional)
            'HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\.aac
#Region "HKCU Explorer FileExts"
            ' CountA and CountB are reset for every extension inside the loop, so their starting
            ' values here only matter if the key has no subkeys.
            Dim CountA As Integer = 0   'Initializing counter
            Dim CountB As Integer = 0   'Initializing counter (missed key name)
            Dim keytoexfileexts = "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts" 'String for explorer status file
            ' Opened read-only. If the key is absent, OpenSubKey returns Nothing, the next line
            ' throws, and the empty Catch skips the whole FileExts pass.
            Dim RegExFileExts As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keytoexfileexts, False)  'Defining registry key for explorer status file

            Dim FileExtsValues = RegExFileExts.GetSubKeyNames
            For Each _FilteExtSubKeyName In FileExtsValues
                Dim StringWithFileExt As String = _FilteExtSubKeyName
                Dim RegKeyOfFileExts As Microsoft.Win32.RegistryKey = RegExFileExts.OpenSubKey(StringWithFileExt) 'Opening first subkey (SearchName)
                Dim RegKeyOfFileExtsSubKeys As String() = RegKeyOfFileExts.GetSubKeyNames    'Getting all subkay names in folder
                ' CountA is the number of subkeys under this extension; for example, it is 2 when
                ' the key holds two child keys.
                CountA = RegKeyOfFileExtsSubKeys.Count 'Counting stringts in folder
                CountB = 0
                For Each _openWShub In RegKeyOfFileExts.GetSubKeyNames
                    Dim StringWithAppName As String = _openWShub
                    Dim CuNewAppName As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(keytoexfileexts + "\" + StringWithFileExt + "\" + StringWithAppName, False)
                    ' Each pass overwrites CountB with the current subkey's value count and then
                    ' doubles it. After the loop, CountB is therefore twice the value count of the
                    ' last subkey enumerated, not a running total.
                    CountB = CuNewAppName.ValueCount
                    CountB = CountB + CountB
                    CuNewAppName.Close()
                Next _openWShub
                ' Doubling again gives four times the last subkey's value count. Example: with two
                ' subkeys and the last holding 1 value, CountB = 4 and CountA = 2, so 4 <= 2 fails
                ' and nothing is reported. An extension with no subkeys gives 0 <= 0 and goes on
                ' to the next checks.
                CountB = CountB + CountB
                If CountB <= CountA Then
                    ' A candidate is reported only when CompareFileExt returns False for the
                    ' extension name and that name begins with a dot.
                    If Not CompareFileExt(StringWithFileExt) Then
                        If StringWithFileExt.StartsWith(".") Then
                            ' Both trailing columns hold Invalid, because the row names the whole
                            ' extension key rather than a single value.
                            ListOfJunkRegForMain.Add(New String() {"HKCU: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" + StringWithFileExt, "Invalid", "Invalid"})
                            ' With checkerwho = 0 the same row is shown at once: Invoke runs
                            ' DGVFillRegistry on the grid's owning thread and waits for it to
                            ' finish.
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCU: Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts\" + StringWithFileExt, "Invalid", "Invalid")
                        End If
                    End If
                End If
                RegKeyOfFileExts.Close()
                ' Checked after each extension. A stop request closes the parent key, since the
                ' child was closed just above, and leaves the method, skipping every later pass
                ' and the final GTRegFill call.
                If _regStoper = 1 Then
                    RegExFileExts.Close()
                    Exit Sub
                End If
            Next _FilteExtSubKeyName
            RegExFileExts.Close()
#End Region
        Catch
        End Try

        Try
            'HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\MountPoints2
#Region "HKCU Explorer MountPoints"
            Dim keytoexMountPoints2 = "Software\Microsoft\Windows\CurrentVersion\Explorer\MountPoints2" 'String for explorer status file
            ' Same read-only pattern: a missing MountPoints2 key makes GetSubKeyNames throw and
            ' this pass is skipped.
            Dim RegExMountPoints2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(keytoexMountPoints2, False)  'Defining registry key for explorer status file

            Dim MountPoints2Values = RegExMountPoints2.GetSubKeyNames
            For Each _MountPoints2SubKeyName In MountPoints2Values
                Dim StringWithMountPoints2Name As String = _MountPoints2SubKeyName
                ' Only single-character subkey names are examined; longer names are passed over
                ' without being opened.
                If StringWithMountPoints2Name.Length = 1 Then
                    Dim RegKeyOfMountPoints2 As Microsoft.Win32.RegistryKey = RegExMountPoints2.OpenSubKey(StringWithMountPoints2Name, False) 'Opening first subkey (SearchName)
                    ' The autorun values are read only when the key has more than one subkey; a
                    ' key with zero or one subkey is just closed.
                    If RegKeyOfMountPoints2.SubKeyCount > 1 Then
                        ' Registry.GetValue returns Nothing when the key path does not exist, and
                        ' the supplied fallback when the default value is missing.
                        ' Convert.ToString turns Nothing into an empty string, so both cases fail
                        ' the backslash test below.
                        Dim MountPointsDefaultIcon = Convert.ToString(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\_Autorun\DefaultIcon", "", ""))
                        Dim MountPointsutoRunCommand = Convert.ToString(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\shell\AutoRun\command", "", ""))
                        ' Only text containing a backslash is treated as a path and passed to
                        ' CheckPathFunction.
                        If MountPointsDefaultIcon.Contains("\") Then
                            If Not CheckPathFunction(MountPointsDefaultIcon) Then
                                ' The row points at the key itself, with a trailing backslash,
                                ' carries Empty in the value-name column and keeps the raw value
                                ' as data.
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\_Autorun\DefaultIcon\", "Empty", MountPointsDefaultIcon.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCU: " + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\_Autorun\DefaultIcon\", "Empty", MountPointsDefaultIcon.ToString)
                            End If
                        End If
                        If MountPointsutoRunCommand.Contains("\") Then
                            If Not CheckPathFunction(MountPointsutoRunCommand) Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\shell\AutoRun\command\", "Empty", MountPointsutoRunCommand.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCU: " + keytoexMountPoints2 + "\" + StringWithMountPoints2Name + "\shell\AutoRun\command\", "Empty", MountPointsutoRunCommand.ToString)
                            End If
                        End If
                    End If
                    RegKeyOfMountPoints2.Close()
                    ' The stop flag is polled only for single-character names, so a run of longer
                    ' names is walked without checking it.
                    If _regStoper = 1 Then
                        RegExMountPoints2.Close()
                        Exit Sub
                    End If
                End If
            Next _MountPoints2SubKeyName
            RegExMountPoints2.Close()
#End Region
        Catch
        End Try

        'HKEY_CURRENT_USER\Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache
        Try
            ' Hands the HKCU MuiCache key to CheckSoftReg with selector 1. It has its own Try, so
            ' a failure there cannot stop the passes that follow.
            CheckSoftReg(1, "Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        Catch

        End Try


        'HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Compatibility Assistant\Persisted
        Try
            ' Same helper with selector 1, here for the Compatibility Assistant store under HKCU.
            CheckSoftReg(1, "Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Compatibility Assistant\Persisted")
        Catch

        End Try
        Try
            'Check HKEY_CLASSES_ROOT with dot (Optional)
#Region "Check HKEY_CLASSES_ROOT with dot (Optional)"
            ' Lists every top-level HKCR key name. Only names starting with a dot, the
            ' file-extension keys, are opened.
            Dim SearchValue_ClassRootDOTS = Microsoft.Win32.Registry.ClassesRoot.GetSubKeyNames()
            For Each _SearchValue As String In SearchValue_ClassRootDOTS
                If _SearchValue.StartsWith(".") Then
                    Dim RegValue_ClassRootDOTS As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(_SearchValue, False)    'Open foldes
                    Dim StrToDefault As String = "HKEY_CLASSES_ROOT\" + _SearchValue
                    ' The -1 fallback is returned when the default value is absent, so such keys
                    ' give "-1" and are never reported. Only an existing default value set to an
                    ' empty string yields an empty DefaultValue.
                    Dim DefaultValue As String = Registry.GetValue(StrToDefault, "", -1).ToString
                    ' Despite the names, SubKeys holds the number of values and ValuesInFolder the
                    ' number of subkeys.
                    Dim SubKeys As Integer = RegValue_ClassRootDOTS.ValueCount
                    Dim ValuesInFolder As Integer = RegValue_ClassRootDOTS.SubKeyCount
                    ' A key is reported only when all three hold: no subkeys, at most one value,
                    ' and an empty default. Example: a dotted key whose sole content is an empty
                    ' default value has 0 subkeys and 1 value and is listed; adding a subkey or a
                    ' second value keeps it out.
                    If ValuesInFolder = 0 Then
                        If SubKeys <= 1 Then
                            If DefaultValue = "" Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + _SearchValue, "Invalid", "Invalid"})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCR: " + _SearchValue, "Invalid", "Invalid")
                            End If
                        End If
                    End If
                    RegValue_ClassRootDOTS.Close()
                End If
                ' Polled for every top-level HKCR key, dotted or not. The extension key is already
                ' closed here, so the method can return directly.
                If _regStoper = 1 Then
                    Exit Sub
                End If
            Next
#End Region
        Catch
        End Try

        Try
            'Checks HKEY_CLASSES_ROOT DefaultIcon (Optional)
#Region "Checks HKEY_CLASSES_ROOT DefaultIcon"
            ' Second full walk of HKCR: every top-level key is opened and its direct children are
            ' searched for DefaultIcon and shell.
            Dim RegValue_ClassRootNODOTS = Microsoft.Win32.Registry.ClassesRoot.GetSubKeyNames()
            For Each _SubKey As String In RegValue_ClassRootNODOTS
                ' A failure to open or enumerate a key happens outside the inner Try, so the empty
                ' outer Catch ends the whole HKCR pass.
                Dim NeedKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(_SubKey, False)
                For Each _StringIn As String In NeedKey.GetSubKeyNames
                    If _StringIn = "DefaultIcon" Then
                        ' The DefaultIcon key was just enumerated, so GetValue finds it. A missing
                        ' default value returns the empty fallback, which fails the c:\ test
                        ' below.
                        Dim StrToDefaultICO_CR As String = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + _SubKey + "\" + _StringIn, "", "").ToString
                        Dim NewString As String = StrToDefaultICO_CR
                        ' Reduces an icon reference to a bare path. It cuts at the first comma
                        ' (the icon index), drops a leading quote, then strips trailing quotes.
                        ' Example: "C:\Tools\app.exe",0 becomes "C:\Tools\app.exe" after the cut,
                        ' then C:\Tools\app.exe" after the leading quote goes, then
                        ' C:\Tools\app.exe.
                        If NewString.Contains(",") Then NewString = StrToDefaultICO_CR.Substring(0, StrToDefaultICO_CR.IndexOf(","))
                        If NewString.StartsWith("""") Then NewString = NewString.Substring(1)
                        If NewString.EndsWith("""") Then NewString = NewString.TrimEnd(NewString(NewString.Length - 1))
                        ' Only paths on drive C are tested, compared through ToLower. Paths on
                        ' other drives and environment-variable forms are never reported by this
                        ' check.
                        If (NewString.ToLower.StartsWith("c:\")) AndAlso (Not CheckPathFunction(NewString)) Then
                            ' The value-name column is empty, and the data column keeps the
                            ' original, untrimmed string.
                            ListOfJunkRegForMain.Add(New String() {"HKCR: " + _SubKey + "\" + _StringIn, "", StrToDefaultICO_CR})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCR: " + _SubKey + "\" + _StringIn, "", StrToDefaultICO_CR)
                        End If
                    End If
                    If _StringIn = "shell" Then
                        Try
                            ' When Open\Command is missing, GetValue returns Nothing and ToString
                            ' throws. The inner Try swallows this, so only this command check is
                            ' skipped and the walk continues.
                            Dim StrToDefault2_CR As String = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + _SubKey + "\" + _StringIn + "\Open\Command", "", "").ToString
                            Dim NewString As String = StrToDefault2_CR
                            ' The steps below cut a command line down to its executable: stop at a
                            ' comma, drop a leading quote and everything from the next quote on,
                            ' then cut before a slash or percent sign.
                            If NewString.Contains(",") Then NewString = StrToDefault2_CR.Substring(0, StrToDefault2_CR.IndexOf(","))
                            If NewString.StartsWith("""") Then NewString = NewString.Substring(1)
                            If NewString.Contains("""") Then NewString = NewString.Substring(0, NewString.IndexOf(""""))
                            ' Subtracting 1 also drops the character before the slash, normally
                            ' the separating space, so C:\app.exe /s becomes C:\app.exe. A slash
                            ' or percent at index 0 gives a length of -1, Substring throws, and
                            ' the inner Catch skips the entry.
                            If NewString.Contains("/") Then NewString = NewString.Substring(0, NewString.IndexOf("/") - 1)
                            If NewString.Contains("%") Then NewString = NewString.Substring(0, NewString.IndexOf("%") - 1)
                            ' A second c:\ found past index 1 cuts the string one character before
                            ' it. Example: in C:\a.exe C:\doc.txt it is found at 9, so
                            ' Substring(0, 8) leaves C:\a.exe.
                            If (NewString.ToLower.LastIndexOf("c:\") > 1) Then NewString = NewString.Substring(0, NewString.ToLower.LastIndexOf("c:\") - 1)
                            ' A space after the last backslash means arguments follow the file
                            ' name, so the string is cut at the first space after that backslash.
                            ' Example: C:\Tools\app.exe -run has its last backslash at 8, and the
                            ' space sits at offset 8 in \app.exe -run, so Substring(0, 16) leaves
                            ' C:\Tools\app.exe.
                            If (NewString.LastIndexOf(" ") > NewString.LastIndexOf("\")) Then
                                Dim NewNewString As String = NewString.Substring(NewString.LastIndexOf("\"))
                                Dim SpaceIndex As Integer = NewNewString.IndexOf(" ")
                                NewString = NewString.Substring(0, NewString.LastIndexOf("\") + SpaceIndex)
                            End If
                            ' Reported only when the path is on drive C and both CheckPathFunction
                            ' and GetRealStringFunction return False for it. The row keeps the raw
                            ' command text.
                            If NewString.ToLower.StartsWith("c:\") AndAlso (Not CheckPathFunction(NewString)) AndAlso (Not GetRealStringFunction(NewString)) Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + _SubKey + "\" + _StringIn + "\Open\Command", "", StrToDefault2_CR})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCR: " + _SubKey + "\" + _StringIn + "\Open\Command", "", StrToDefault2_CR)
                            End If
                        Catch
                        End Try
                    End If
                    ' Polled after every child key; on stop, the open parent key is closed before
                    ' returning.
                    If _regStoper = 1 Then
                        NeedKey.Close()
                        Exit Sub
                    End If
                Next _StringIn
                NeedKey.Close()
                If _regStoper = 1 Then
                    Exit Sub
                End If
            Next _SubKey
#End Region
        Catch
        End Try

        Try
            'Checks Applications (Optional)
#Region "Checks Applications"
            Dim Applications As String = "Applications"
            ' Each subkey of HKCR\Applications is checked with the same DefaultIcon and
            ' shell\Open\Command rules as the general HKCR pass. A missing Applications key throws
            ' on the next line and skips the pass.
            Dim RegValue_Applications As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Applications, False)
            Dim RegValue_Applications_SubKeys = RegValue_Applications.GetSubKeyNames()
            For Each _SubKey_App As String In RegValue_Applications_SubKeys
                Dim ReadingOfAppSubKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Applications + "\" + _SubKey_App, False)
                For Each _App_in_sub_key As String In ReadingOfAppSubKey.GetSubKeyNames
                    If _App_in_sub_key = "DefaultIcon" Then
                        ' Here the fallback is -1, so a missing default value becomes "-1", which
                        ' never starts with c:\ and is never reported.
                        Dim StringToDefaultICO As String = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key, "", -1).ToString
                        Dim NewAppString As String = StringToDefaultICO
                        If NewAppString.Contains(",") Then NewAppString = StringToDefaultICO.Substring(0, StringToDefaultICO.IndexOf(","))
                        If NewAppString.StartsWith("""") Then NewAppString = NewAppString.Substring(1)
                        If NewAppString.EndsWith("""") Then NewAppString = NewAppString.TrimEnd(NewAppString(NewAppString.Length - 1))
                        If (NewAppString.ToLower.StartsWith("c:\")) AndAlso (Not CheckPathFunction(NewAppString)) Then
                            ListOfJunkRegForMain.Add(New String() {"HKCR: " + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key, "", StringToDefaultICO})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCR: " + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key, "", StringToDefaultICO)
                        End If
                    End If
                    If _App_in_sub_key = "shell" Then
                        Try
                            ' Same command-line trimming as the general HKCR pass. A missing
                            ' Open\Command key throws on ToString and is skipped by the inner
                            ' Catch.
                            Dim StringToDefault2Open As String = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\" + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key + "\Open\Command", "", -1).ToString
                            Dim NewAppString As String = StringToDefault2Open
                            If NewAppString.Contains(",") Then NewAppString = StringToDefault2Open.Substring(0, StringToDefault2Open.IndexOf(","))
                            If NewAppString.StartsWith("""") Then NewAppString = NewAppString.Substring(1)
                            If NewAppString.Contains("""") Then NewAppString = NewAppString.Substring(0, NewAppString.IndexOf(""""))
                            If NewAppString.Contains("/") Then NewAppString = NewAppString.Substring(0, NewAppString.IndexOf("/") - 1)
                            If NewAppString.Contains("%") Then NewAppString = NewAppString.Substring(0, NewAppString.IndexOf("%") - 1)
                            If (NewAppString.ToLower.LastIndexOf("c:\") > 1) Then NewAppString = NewAppString.Substring(0, NewAppString.ToLower.LastIndexOf("c:\") - 1)
                            If (NewAppString.LastIndexOf(" ") > NewAppString.LastIndexOf("\")) Then
                                Dim NewNewAppString As String = NewAppString.Substring(NewAppString.LastIndexOf("\"))
                                Dim SpaceAppIndex As Integer = NewNewAppString.IndexOf(" ")
                                NewAppString = NewAppString.Substring(0, NewAppString.LastIndexOf("\") + SpaceAppIndex)
                            End If
                            If NewAppString.ToLower.StartsWith("c:\") AndAlso (Not CheckPathFunction(NewAppString)) AndAlso (Not GetRealStringFunction(NewAppString)) Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key + "\Open\Command", "", StringToDefault2Open})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKCR: " + Applications + "\" + _SubKey_App + "\" + _App_in_sub_key + "\Open\Command", "", StringToDefault2Open)
                            End If
                        Catch
                        End Try
                    End If
                    ' The stop check sits inside the child-key loop only, so an application key
                    ' with no children is passed without polling the flag.
                    If _regStoper = 1 Then
                        ReadingOfAppSubKey.Close()
                        RegValue_Applications.Close()
                        RegValue_Applications.Close()
                        Exit Sub
                    End If
                Next
                ReadingOfAppSubKey.Close()
            Next
            RegValue_Applications.Close()
#End Region
        Catch
        End Try
        'HKEY_CLASSES_ROOT\Local Settings\Software\Microsoft\Windows\Shell\MuiCache
        Try
            ' HKCR MuiCache entries go to CheckSoftReg with selector 2.
            CheckSoftReg(2, "Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        Catch

        End Try
        'HKEY_CLASSES_ROOT\Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache
        Try
            ' Selector 3 is used here and in the next call; the two differ only in the relative
            ' path string passed.
            CheckSoftReg(3, "Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        Catch

        End Try
        '            XXXXXXXXXXX_Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache
        Try
            ' This path starts with _Classes, and this method adds no prefix before passing it on.
            CheckSoftReg(3, "_Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        Catch

        End Try

        'HKEY_USERS\.DEFAULT\Software\Microsoft\Windows\Windows Error Reporting\Debug
#Region "HKEY_USERS\.DEFAULT\Software\Microsoft\Windows\Windows Error Reporting\Debug"
        Try
            ' Three near-identical blocks follow, for HKEY_USERS\.DEFAULT, the usrkk hive and
            ' S-1-5-18. Each looks for a StoreLocation value under Windows Error Reporting\Debug.
            Dim RegWindowsErrorReportingString = ".DEFAULT\Software\Microsoft\Windows\Windows Error Reporting\Debug\"
            Dim RegWindowsErrorReportingRegKey = Microsoft.Win32.Registry.Users.OpenSubKey(RegWindowsErrorReportingString, False)
            ' A missing key makes this line throw and skips the block. A key without StoreLocation
            ' produces no row.
            Dim RegWindowsErrorReporting = RegWindowsErrorReportingRegKey.GetValueNames
            For Each _WERValueName As String In RegWindowsErrorReporting
                If _WERValueName = "StoreLocation" Then
                    Dim WERValueNameGetValue = RegWindowsErrorReportingRegKey.GetValue(_WERValueName)
                    ' The value is tested as a path only if it contains a backslash. Rows carry
                    ' the value name in the middle column.
                    If WERValueNameGetValue.ToString.Contains("\") Then
                        If Not CheckPathFunction(WERValueNameGetValue.ToString) Then
                            ListOfJunkRegForMain.Add(New String() {"HKUS: " + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString)
                        End If
                    End If
                End If
                ' Polled per value name. On stop the key is closed, and later blocks, including
                ' the final grid update, are skipped.
                If _regStoper = 1 Then
                    RegWindowsErrorReportingRegKey.Close()
                    Exit Sub
                End If
            Next _WERValueName
            RegWindowsErrorReportingRegKey.Close()
        Catch
        End Try
        Try
            'HKEY_USERS\<user SID>\Software\Microsoft\Windows\Windows Error Reporting\Debug
            Dim RegWindowsErrorReportingString = "Software\Microsoft\Windows\Windows Error Reporting\Debug\"
            ' usrkk is prefixed with no separator, so the path is valid only when usrkk ends with
            ' a backslash. The row text uses the same concatenation.
            Dim RegWindowsErrorReportingRegKey = Microsoft.Win32.Registry.Users.OpenSubKey(usrkk + RegWindowsErrorReportingString, False)
            Dim RegWindowsErrorReporting = RegWindowsErrorReportingRegKey.GetValueNames
            For Each _WERValueName As String In RegWindowsErrorReporting
                If _WERValueName = "StoreLocation" Then
                    Dim WERValueNameGetValue = RegWindowsErrorReportingRegKey.GetValue(_WERValueName)
                    If WERValueNameGetValue.ToString.Contains("\") Then
                        If Not CheckPathFunction(WERValueNameGetValue.ToString) Then
                            ListOfJunkRegForMain.Add(New String() {"HKUS: " + usrkk + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + usrkk + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString)
                        End If
                    End If
                End If
                If _regStoper = 1 Then
                    RegWindowsErrorReportingRegKey.Close()
                    Exit Sub
                End If
            Next _WERValueName
            RegWindowsErrorReportingRegKey.Close()
        Catch
        End Try
        Try
            'HKEY_USERS\S-1-5-18\Software\Microsoft\Windows\Windows Error Reporting\Debug
            Dim RegWindowsErrorReportingString = "S-1-5-18\Software\Microsoft\Windows\Windows Error Reporting\Debug\"
            ' S-1-5-18 is the well-known SID of the LocalSystem account.
            Dim RegWindowsErrorReportingRegKey = Microsoft.Win32.Registry.Users.OpenSubKey(RegWindowsErrorReportingString, False)
            Dim RegWindowsErrorReporting = RegWindowsErrorReportingRegKey.GetValueNames
            For Each _WERValueName As String In RegWindowsErrorReporting
                If _WERValueName = "StoreLocation" Then
                    Dim WERValueNameGetValue = RegWindowsErrorReportingRegKey.GetValue(_WERValueName)
                    If WERValueNameGetValue.ToString.Contains("\") Then
                        If Not CheckPathFunction(WERValueNameGetValue.ToString) Then
                            ListOfJunkRegForMain.Add(New String() {"HKUS: " + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + RegWindowsErrorReportingString, _WERValueName, WERValueNameGetValue.ToString)
                        End If
                    End If
                End If
                If _regStoper = 1 Then
                    RegWindowsErrorReportingRegKey.Close()
                    Exit Sub
                End If
            Next _WERValueName
            RegWindowsErrorReportingRegKey.Close()
        Catch
        End Try
#End Region

        'Bad file into autoRun in mountpoints2 (Only optional)
#Region "Checks 2 autorun folders"
        Try
            ' Repeats the HKCU MountPoints2 check through HKEY_USERS with the usrkk prefix. If
            ' usrkk names the current user's hive, the same data can be reported under both an
            ' HKCU and an HKUS path.
            Dim keytoUserMountPoints2 = usrkk + "Software\Microsoft\Windows\CurrentVersion\Explorer\MountPoints2" 'String for explorer status file
            Dim RegUserMountPoints2 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.Users.OpenSubKey(keytoUserMountPoints2, False)  'Defining registry key for explorer status file

            Dim MountPoints2User = RegUserMountPoints2.GetSubKeyNames
            For Each _MountPoints2User In MountPoints2User
                Dim StringWithMountPoints2UserName As String = _MountPoints2User
                If StringWithMountPoints2UserName.Length = 1 Then
                    Dim RegKeyOfMountPoints2 As Microsoft.Win32.RegistryKey = RegUserMountPoints2.OpenSubKey(StringWithMountPoints2UserName, False) 'Opening first subkey (SearchName)
                    If RegKeyOfMountPoints2.SubKeyCount > 1 Then
                        ' Convert.ToString is used here instead of ToString. Only values containing a
                        ' backslash are path-checked.
                        Dim MountPointsDefaultIcon = Convert.ToString(My.Computer.Registry.GetValue("HKEY_USERS\" + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\_Autorun\DefaultIcon", "", ""))
                        Dim MountPointsutoRunCommand = Convert.ToString(My.Computer.Registry.GetValue("HKEY_USERS\" + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\shell\AutoRun\command", "", ""))
                        If MountPointsDefaultIcon.Contains("\") Then
                            If Not CheckPathFunction(MountPointsDefaultIcon) Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\_Autorun\DefaultIcon\", "Empty", MountPointsDefaultIcon.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\_Autorun\DefaultIcon\", "Empty", MountPointsDefaultIcon.ToString)
                            End If
                        End If
                        If MountPointsutoRunCommand.Contains("\") Then
                            If Not CheckPathFunction(MountPointsutoRunCommand) Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\shell\AutoRun\command\", "Empty", MountPointsutoRunCommand.ToString})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + keytoUserMountPoints2 + "\" + StringWithMountPoints2UserName + "\shell\AutoRun\command\", "Empty", MountPointsutoRunCommand.ToString)
                            End If
                        End If
                    End If
                    RegKeyOfMountPoints2.Close()
                End If
                ' Unlike the HKCU version, the stop flag is polled for every subkey, including
                ' names longer than one character.
                If _regStoper = 1 Then
                    RegUserMountPoints2.Close()
                    Exit Sub
                End If
            Next _MountPoints2User
            RegUserMountPoints2.Close()
        Catch
        End Try
#End Region
        'Bad paths in user software settings
        Try
            ' Walks usrkk\Software two levels deep and inspects only the values stored directly on
            ' each second-level key. Values on first-level keys and on deeper keys are not read.
            Dim UserSoftwareString = usrkk + "Software\"
            Dim UserSoftwareKey = Registry.Users.OpenSubKey(UserSoftwareString, False)
            Dim UserSoftwareSubKeys = UserSoftwareKey.GetSubKeyNames()
            For Each _UserSoftwareSubKey In UserSoftwareSubKeys
                ' Everything sits in one Try, so a single key that cannot be opened or enumerated
                ' aborts the rest of this walk.
                Dim UserVendorKey = Registry.Users.OpenSubKey(UserSoftwareString + _UserSoftwareSubKey, False)
                Dim UserVendorSubKeys = UserVendorKey.GetSubKeyNames()
                For Each _UserVendorSubKey In UserVendorSubKeys
                    Dim UserAppKey = Registry.Users.OpenSubKey(UserSoftwareString + _UserSoftwareSubKey + "\" + _UserVendorSubKey, False)
                    Dim UserAppValueNames = UserAppKey.GetValueNames()
                    For Each _UserAppValueName In UserAppValueNames
                        ' ToString on non-string data gives text such as an array's type name or a
                        ' number's digits. That text lacks :\ and is filtered out below.
                        Dim UserAppValue As String = UserAppKey.GetValue(_UserAppValueName).ToString()
                        ' Only strings with a drive-style :\ and no | or % are treated as paths.
                        ' This excludes pipe-separated lists and unexpanded environment variables.
                        If UserAppValue.Contains(":\") AndAlso (Not UserAppValue.Contains("|")) AndAlso (Not UserAppValue.Contains("%")) Then
                            ' One trailing backslash is removed, so D:\Games\Old\ is tested as
                            ' D:\Games\Old. The :\ test above guarantees at least two characters,
                            ' so Substring cannot fail.
                            If UserAppValue.Substring(UserAppValue.Length - 1) = "\" Then UserAppValue = UserAppValue.Remove(UserAppValue.Length - 1)
                            ' Reported only when the string is neither a file nor a directory
                            ' according to the two helpers. The row names the key, the value name
                            ' and the trimmed path.
                            If (Not CheckPathFunction(UserAppValue)) AndAlso (Not CheckDirPathFunction(UserAppValue)) Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + UserSoftwareString + _UserSoftwareSubKey + "\" + _UserVendorSubKey, _UserAppValueName, UserAppValue})
                                If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKUS: " + UserSoftwareString + _UserSoftwareSubKey + "\" + _UserVendorSubKey, _UserAppValueName, UserAppValue)
                            End If
                        End If
                        ' The flag is polled after every value, again after each second-level key
                        ' and after each first-level key, closing whichever keys are still open.
                        If _regStoper = 1 Then
                            UserAppKey.Close()
                            UserVendorKey.Close()
                            UserSoftwareKey.Close()
                            Exit Sub
                        End If
                    Next
                    UserAppKey.Close()
                    If _regStoper = 1 Then
                        UserVendorKey.Close()
                        UserSoftwareKey.Close()
                        Exit Sub
                    End If
                Next
                UserVendorKey.Close()
                If _regStoper = 1 Then
                    UserSoftwareKey.Close()
                    Exit Sub
                End If
            Next
            UserSoftwareKey.Close()
        Catch

        End Try
        'Bad directories in some places in registry
        Try
            ' Under Installer\Folders the value names themselves are directory paths, so the name
            ' is checked and the value data is only copied into the row.
            Dim CheckPlaceHKLM1 = "SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\Folders"
            Dim OpenKeyHKLM1 = Registry.LocalMachine.OpenSubKey(CheckPlaceHKLM1, False)
            Dim CheckPlaceHKLM1ValueNames = OpenKeyHKLM1.GetValueNames()
            For Each _CheckPlaceHKLM1 In CheckPlaceHKLM1ValueNames
                If Not CheckDirPathFunction(_CheckPlaceHKLM1) Then
                    ListOfJunkRegForMain.Add(New String() {"HKLM: " + CheckPlaceHKLM1, _CheckPlaceHKLM1.ToString, OpenKeyHKLM1.GetValue(_CheckPlaceHKLM1).ToString})
                    If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKLM: " + CheckPlaceHKLM1, _CheckPlaceHKLM1.ToString, OpenKeyHKLM1.GetValue(_CheckPlaceHKLM1).ToString)
                End If
                If _regStoper = 1 Then
                    OpenKeyHKLM1.Close()
                    Exit Sub
                End If
            Next
            OpenKeyHKLM1.Close()
        Catch

        End Try
        'Bad uninstall path
        Try
            ' Each uninstall entry is opened and its value names are scanned for InstallSource.
            Dim CheckHKLMUninstall = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
            Dim OpenKeyHKLMUnstall = Registry.LocalMachine.OpenSubKey(CheckHKLMUninstall, False)
            Dim CheckHKLMUnstallSubKeys = OpenKeyHKLMUnstall.GetSubKeyNames()
            For Each _CheckHKLMUninstall In CheckHKLMUnstallSubKeys   'x64 Windows
                Dim UnstOpenCurrentKey = Registry.LocalMachine.OpenSubKey(CheckHKLMUninstall + "\" + _CheckHKLMUninstall, False)
                Dim UnstOpenCurrentKeyvaluenames = UnstOpenCurrentKey.GetValueNames()
                Dim UnstOpenCurrentKeyvaluecount = UnstOpenCurrentKey.ValueCount
                For Each _UnstOpenCurrentKeyvaluenames In UnstOpenCurrentKeyvaluenames
                    If _UnstOpenCurrentKeyvaluenames.ToString = "InstallSource" Then
                        Dim StrToUnstOpenCurrentKey = UnstOpenCurrentKey.GetValue(_UnstOpenCurrentKeyvaluenames).ToString()
                        ' An InstallSource that CheckDirPathFunction rejects is reported with the
                        ' entry's full key path and the value name.
                        If Not CheckDirPathFunction(StrToUnstOpenCurrentKey) Then
                            ListOfJunkRegForMain.Add(New String() {"HKLM: " + CheckHKLMUninstall + "\" + _CheckHKLMUninstall, _UnstOpenCurrentKeyvaluenames.ToString, StrToUnstOpenCurrentKey})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKLM: " + CheckHKLMUninstall + "\" + _CheckHKLMUninstall, _UnstOpenCurrentKeyvaluenames.ToString, StrToUnstOpenCurrentKey)
                        End If
                    End If
                    If _regStoper = 1 Then
                        UnstOpenCurrentKey.Close()
                        OpenKeyHKLMUnstall.Close()
                        Exit Sub
                    End If
                Next
                UnstOpenCurrentKey.Close()
                If _regStoper = 1 Then
                    OpenKeyHKLMUnstall.Close()
                    Exit Sub
                End If
            Next
            OpenKeyHKLMUnstall.Close()
        Catch

        End Try
        Try
            ' Same InstallSource scan over the Wow6432Node copy of the uninstall list, where
            ' 32-bit programs register on 64-bit Windows.
            Dim CheckHKLMWow6432Node = "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall"
            Dim OpenKeyHKLMWow6432Node = Registry.LocalMachine.OpenSubKey(CheckHKLMWow6432Node, False)
            Dim CheckHKLMWow6432NodeSubKeys = OpenKeyHKLMWow6432Node.GetSubKeyNames()
            For Each _CheckHKLMWow6432Node In CheckHKLMWow6432NodeSubKeys
                Dim UnstOpenCurrentKey = Registry.LocalMachine.OpenSubKey(CheckHKLMWow6432Node + "\" + _CheckHKLMWow6432Node, False)
                Dim UnstOpenCurrentKeyvaluenames = UnstOpenCurrentKey.GetValueNames()
                Dim UnstOpenCurrentKeyvaluecount = UnstOpenCurrentKey.ValueCount
                For Each _UnstOpenCurrentKeyvaluenames In UnstOpenCurrentKeyvaluenames
                    If _UnstOpenCurrentKeyvaluenames.ToString = ("InstallSource") Then
                        Dim StrToUnstOpenCurrentKey = UnstOpenCurrentKey.GetValue(_UnstOpenCurrentKeyvaluenames).ToString()
                        If Not CheckDirPathFunction(StrToUnstOpenCurrentKey) Then
                            ListOfJunkRegForMain.Add(New String() {"HKLM: " + CheckHKLMWow6432Node + "\" + _CheckHKLMWow6432Node, _UnstOpenCurrentKeyvaluenames.ToString, StrToUnstOpenCurrentKey})
                            If checkerwho = 0 Then DGVmCleaner.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), "HKLM: " + CheckHKLMWow6432Node + "\" + _CheckHKLMWow6432Node, _UnstOpenCurrentKeyvaluenames.ToString, StrToUnstOpenCurrentKey)
                        End If
                    End If
                    If _regStoper = 1 Then
                        UnstOpenCurrentKey.Close()
                        OpenKeyHKLMWow6432Node.Close()
                        Exit Sub
                    End If
                Next
                UnstOpenCurrentKey.Close()
                If _regStoper = 1 Then
                    UnstOpenCurrentKey.Close()
                    OpenKeyHKLMWow6432Node.Close()
                    Exit Sub
                End If
            Next
            OpenKeyHKLMWow6432Node.Close()
        Catch

        End Try
        ' Reached only when no stop request ended the scan. With checkerwho = 0, GTRegFill is
        ' invoked once on the grid's thread and any exception from that call is swallowed. With
        ' checkerwho = 1 nothing more happens, and the results stay only in ListOfJunkRegForMain.
        If checkerwho = 0 Then
            Try
                DGVmCleaner.Invoke(New EndFillWithREG(AddressOf GTRegFill))
            Catch ex As Exception

            End Try
        ElseIf checkerwho = 1 Then
        End If
        ' Forces a full garbage collection after a completed scan; every early exit skips it.
        GC.Collect()
    End Sub
#End Region
End Class
End Namespace
