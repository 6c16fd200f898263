' Scans the Windows registry for entries that point at programs, files or folders that no longer
' exist, and records each finding as a key, value name and data triple. JunkRegFinder and
' CheckSoftReg walk the hives and test each referenced path with File.Exists or Directory.Exists.
' Every hit goes to ListOfJunkRegForMain, and also to DataGridView1 through Invoke when checkerwho
' is 0. The hive is carried as a six-character label prefix such as "HKCU: ", which the restore
' and delete code cuts off again to choose the hive. Backups are comma-separated lines that start
' with a comma, so that splitting puts key, name and data into grid columns 1 to 3, the layout
' that every later step reads.
Imports Microsoft.Win32
Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

    Private Shared kypth As String
    ''' <summary>
    ''' Shared key handle for CheckSoftReg: each call reopens it for its own hive and closes it
    ''' before returning.
    ''' </summary>
    Private Shared regkey As RegistryKey
    ''' <summary>
    ''' SID key name plus a trailing backslash, set by FindUserSids and put in front of every
    ''' HKEY_USERS path built here; until FindUserSids runs it is Nothing, which concatenates as an
    ''' empty string.
    ''' </summary>
    Private Shared usrkk As String
    ''' <summary>
    ''' SID part of the matching "_Classes" key under HKEY_USERS, with the suffix removed.
    ''' </summary>
    Private Shared usrkkclass As String
    Public Shared kkkey As String
    ''' <summary>
    ''' Opened and closed inside WriteToRegBKFile only.
    ''' </summary>
    Public Shared regbkwriter As System.IO.StreamWriter
    ''' <summary>
    ''' Holds one backup line while it is built; it is reset to "" after each backup is written.
    ''' </summary>
    Public Shared combobackstring As String
    Public Shared wrapkey As String
    Private Shared vlname As String
    Private Shared secvalu As String
    ''' <summary>
    ''' Receives the result of each WriteToRegistry call and is overwritten on every row.
    ''' </summary>
    Private Shared RestoreHKDGVkey As Boolean
    ''' <summary>
    ''' Key path left after DeleteJunkRegistryKEY strips the hive label.
    ''' </summary>
    Private Shared wrkkkey As String

    ''' <summary>
    ''' Declared WithEvents so that Button10_Click can attach to it with a Handles clause.
    ''' </summary>
    Friend WithEvents Button10 As System.Windows.Forms.Button

    ''' <summary>
    ''' ByRef has no effect here, because the argument is only read and appended to ValueList.
    ''' </summary>
    Private Sub FillValTODelete(ByRef valstr As String)
        ValueList.Add(valstr)
    End Sub
    ''' <summary>
    ''' True for an existing file or folder. Or evaluates both tests even when the first one already
    ''' succeeds.
    ''' </summary>
    Private Function GetValidPath(ByVal str As String) As Boolean
        If System.IO.File.Exists(str) Or System.IO.Directory.Exists(str) Then
            Return True

        Else

            Return False

        End If

    End Function
    ''' <summary>
    ''' dest selects the hive: 1 is HKEY_CURRENT_USER, 2 is HKEY_CLASSES_ROOT and 3 is HKEY_USERS
    ''' under the SID found by FindUserSids. Any failure, including a missing key, ends the scan of this key
    ''' without a message.
    ''' </summary>
    Private Sub CheckSoftReg(ByRef dest As Integer, ByRef subkey As String)
        Try
            Dim stringList As String()
            ' FindUserSids runs for every hive so that usrkk is current, although only dest 3
            ' reads it.
            If dest = 1 Then

                FindUserSids()
                regkey = Registry.CurrentUser.OpenSubKey(subkey, False)
                kypth = "HKEY_CURRENT_USER\" + subkey + "\"

            End If
            If dest = 2 Then

                FindUserSids()
                regkey = Registry.ClassesRoot.OpenSubKey(subkey, False)
                kypth = "HKEY_CLASSES_ROOT\" + subkey + "\"

            End If
            If dest = 3 Then
                FindUserSids()
                regkey = Registry.Users.OpenSubKey(usrkk + subkey, False)
                kypth = "HKEY_USERS\" + usrkk + subkey + "\"

            End If
            ' Only value names that contain a backslash are treated as paths. Names without one
            ' are skipped, whatever their data.
            stringList = regkey.GetValueNames
            Dim seek As String
            Dim objval As Object
            Dim str17 As String
            Dim wohoo17 As String
            For Each seek In stringList

                If seek.Contains("\") Then
                    Dim hor17, horr17 As Object

                    ' A name such as C:\Tools\app.exe.ApplicationCompany is cut to
                    ' C:\Tools\app.exe, and that file is tested. When it is missing, the whole
                    ' value name and its data are reported under the hive label.
                    If seek.Contains(".ApplicationCompany") Then
                        objval = regkey.GetValue(seek)
                        wohoo17 = seek.Substring(0, seek.IndexOf(".ApplicationCompany"))

                        If CheckPathFunction(wohoo17) = False Then
                            If dest = 1 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " + subkey, seek, objval.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " + subkey, seek, objval.ToString})
                                End If

                            ElseIf dest = 2 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + subkey, seek, objval.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " + subkey, seek, objval.ToString})
                                End If

                            ElseIf dest = 3 Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + usrkk + subkey, seek, objval.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " + usrkk + subkey, seek, objval.ToString})
                                End If
                            End If
                        End If

                    End If

                    ' Same test for the .FriendlyAppName suffix. A name that carried both suffixes
                    ' would be tested twice and could be reported twice.
                    If seek.Contains(".FriendlyAppName") Then
                        horr17 = regkey.GetValue(seek)
                        str17 = seek.Substring(0, seek.IndexOf(".FriendlyAppName"))

                        If CheckPathFunction(str17) = False Then

                            If dest = 1 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCU: " + subkey, seek, horr17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " + subkey, seek, horr17.ToString})
                                End If

                            ElseIf dest = 2 Then
                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + subkey, seek, horr17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " + subkey, seek, horr17.ToString})
                                End If

                            ElseIf dest = 3 Then
                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + usrkk + subkey, seek, horr17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " + usrkk + subkey, seek, horr17.ToString})
                                End If

                            End If

                        End If

                    End If

                    ' Names without either suffix, such as the plain program paths under
                    ' Compatibility Assistant\Persisted, are tested whole with File.Exists, so a
                    ' name that is a folder counts as missing.
                    If seek.Contains(".ApplicationCompany") = False And seek.Contains(".FriendlyAppName") = False Then

                        hor17 = regkey.GetValue(seek)

                        If CheckPathFunction(seek) = False Then

                            If dest = 1 Then

                                ListOfJunkRegForMain.Add(New String() {"HKCU: " + subkey, seek, hor17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCU: " + subkey, seek, hor17.ToString})
                                End If

                            ElseIf dest = 2 Then

                                ListOfJunkRegForMain.Add(New String() {"HKCR: " + subkey, seek, hor17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKCR: " + subkey, seek, hor17.ToString})
                                End If

                            ElseIf dest = 3 Then

                                ListOfJunkRegForMain.Add(New String() {"HKUS: " + usrkk + subkey, seek, hor17.ToString})
                                If (checkerwho = 0) Then
                                    DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {"HKUS: " + usrkk + subkey, seek, hor17.ToString})
                                End If
                            End If

                        End If

                    End If

                End If

            Next

        Catch ex As Exception

        End Try

        ' Runs outside the Try, so the key is closed even when the loop throws partway through.
        If regkey IsNot Nothing Then
            regkey.Close()
        End If

    End Sub
    ''' <summary>
    ''' Looks where removed programs leave registry entries behind. Each section has its own Try, so
    ''' a missing key or denied access skips only that section. The grid is filled, and GTRegFill
    ''' closes the search, only when it runs with the form shown (checkerwho 0).
    ''' </summary>
    Private Sub JunkRegFinder()
        ' Sets usrkk before the HKEY_USERS Software section below builds its path.
        FindUserSids()
        ' File extensions Explorer remembers whose programs left no values behind and which no
        ' class in HKEY_CLASSES_ROOT serves any more.
        Try
            Dim fileexts As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\FileExts"
            Dim extkey As RegistryKey = Registry.CurrentUser.OpenSubKey(fileexts, False)
            For Each ext As String In extkey.GetSubKeyNames
                Dim extsub As RegistryKey = extkey.OpenSubKey(ext, False)
                ' counta counts the extension's subkeys, for example OpenWithList, OpenWithProgids
                ' and UserChoice, which makes 3.
                Dim counta As Integer = extsub.SubKeyCount
                Dim countb As Integer = 0
                For Each app As String In extsub.GetSubKeyNames
                    Dim appkey As RegistryKey = extsub.OpenSubKey(app, False)
                    ' The value is overwritten for each app key, so only the last subkey's value
                    ' count survives the loop.
                    countb = appkey.ValueCount * 2
                    appkey.Close()
                Next
                ' countb ends as four times that last value count. With 0 values it is 0, which is
                ' <= any counta. With 1 value it is 4, so it needs at least 4 subkeys to qualify.
                countb = countb * 2
                ' The extension is also reported only when it starts with a dot and
                ' HKEY_CLASSES_ROOT has no key for it in its own, lower or upper case.
                If countb <= counta AndAlso Not CompareFileExt(ext) AndAlso ext.StartsWith(".") Then
                    JunkRegHit("HKCU: " + fileexts + "\" + ext, "Invalid", "Invalid")
                End If
                extsub.Close()
            Next
            extkey.Close()
        Catch ex As Exception
        End Try

        CheckSoftReg(1, "Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        CheckSoftReg(1, "Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Compatibility Assistant\Persisted")
        CheckSoftReg(2, "Local Settings\Software\Microsoft\Windows\Shell\MuiCache")
        CheckSoftReg(3, "Software\Classes\Local Settings\Software\Microsoft\Windows\Shell\MuiCache")

        ' Extension keys with no subkeys, at most one value and an empty default. The -1 default
        ' keeps a missing default value from counting as empty.
        Try
            For Each dotkey As String In Registry.ClassesRoot.GetSubKeyNames
                If dotkey.StartsWith(".") Then
                    Dim dotreg As RegistryKey = Registry.ClassesRoot.OpenSubKey(dotkey, False)
                    If dotreg.SubKeyCount = 0 AndAlso dotreg.ValueCount <= 1 AndAlso Registry.GetValue("HKEY_CLASSES_ROOT\" + dotkey, "", -1).ToString = "" Then
                        JunkRegHit("HKCR: " + dotkey, "Invalid", "Invalid")
                    End If
                    dotreg.Close()
                End If
            Next
        Catch ex As Exception
        End Try

        ' Classes whose icon or open command points at a program on C:\ that is gone.
        Try
            ' Each subkey of each class gets its own Try, so one unreadable or missing entry skips
            ' only that subkey.
            For Each clskey As String In Registry.ClassesRoot.GetSubKeyNames
                Dim clsreg As RegistryKey = Registry.ClassesRoot.OpenSubKey(clskey, False)
                For Each clssub As String In clsreg.GetSubKeyNames
                    Try
                        If clssub = "DefaultIcon" Then
                            ' The data reads "path",index: it is cut at the comma and unquoted.
                            Dim icostr As String = Registry.GetValue("HKEY_CLASSES_ROOT\" + clskey + "\DefaultIcon", "", "").ToString
                            Dim icopath As String = icostr
                            ' For example, "C:\App\a.exe",0 is cut at the comma to "C:\App\a.exe",
                            ' and the quotes are then trimmed to C:\App\a.exe. The test is
                            ' case-insensitive on the drive but limited to C:.
                            If icopath.Contains(",") Then icopath = icopath.Substring(0, icopath.IndexOf(","))
                            icopath = icopath.Trim(""""c)
                            If icopath.ToLower.StartsWith("c:\") AndAlso Not CheckPathFunction(icopath) Then
                                JunkRegHit("HKCR: " + clskey + "\DefaultIcon", "", icostr)
                            End If
                        ElseIf clssub = "shell" Then
                            ' Only the program is kept: a quoted path ends at its closing quote, an
                            ' unquoted one before a second c:\ or at the first space after its last
                            ' backslash. A path without its extension is tried with .exe, .msc, .dll.
                            Dim cmdstr As String = Registry.GetValue("HKEY_CLASSES_ROOT\" + clskey + "\shell\Open\Command", "", "").ToString
                            Dim cmdpath As String = cmdstr
                            ' For example, "C:\P\x.exe" "%1" loses its first quote, and is then
                            ' cut at the next quote to C:\P\x.exe.
                            If cmdpath.StartsWith("""") Then
                                cmdpath = cmdpath.Substring(1)
                                If cmdpath.Contains("""") Then cmdpath = cmdpath.Substring(0, cmdpath.IndexOf(""""))
                            Else
                                ' For example, C:\Prog\run.exe C:\data\f.txt has its last c:\ at
                                ' index 16 and is cut to the first 15 characters, C:\Prog\run.exe.
                                ' A single c:\ at index 0 fails the > 1 test and leaves the string
                                ' as it was.
                                If cmdpath.ToLower.LastIndexOf("c:\") > 1 Then cmdpath = cmdpath.Substring(0, cmdpath.ToLower.LastIndexOf("c:\") - 1)
                                ' For example, C:\Windows\notepad.exe %1 is cut at the first space
                                ' after its last backslash, which leaves C:\Windows\notepad.exe.
                                If cmdpath.IndexOf(" ", cmdpath.LastIndexOf("\") + 1) > 0 Then cmdpath = cmdpath.Substring(0, cmdpath.IndexOf(" ", cmdpath.LastIndexOf("\") + 1))
                            End If
                            ' AndAlso tries the extensions only when the path itself is no file.
                            ' GetRealStringFunction takes cmdpath ByRef and rewrites it, so the
                            ' original cmdstr is the one reported.
                            If cmdpath.ToLower.StartsWith("c:\") AndAlso Not CheckPathFunction(cmdpath) AndAlso Not GetRealStringFunction(cmdpath) Then
                                JunkRegHit("HKCR: " + clskey + "\shell\Open\Command", "", cmdstr)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
                clsreg.Close()
            Next
        Catch ex As Exception
        End Try

        ' Paths kept by programs under the user's Software\vendor\program keys that exist neither
        ' as a file nor as a folder.
        Try
            ' One Try covers all vendors, so any failure in a vendor or program key ends this
            ' whole section.
            Dim softstr As String = usrkk + "Software\"
            Dim softkey As RegistryKey = Registry.Users.OpenSubKey(softstr, False)
            For Each vendor As String In softkey.GetSubKeyNames
                Dim vendorkey As RegistryKey = softkey.OpenSubKey(vendor, False)
                For Each prog As String In vendorkey.GetSubKeyNames
                    Dim progkey As RegistryKey = vendorkey.OpenSubKey(prog, False)
                    For Each valnm As String In progkey.GetValueNames
                        ' Values that are not strings turn into type names here and contain no
                        ' ":\", so they are never tested.
                        Dim valstr As String = progkey.GetValue(valnm).ToString
                        ' Data with "|" or "%" is left alone, because it cannot be tested as a
                        ' literal path. Only the text containing a drive separator is considered.
                        If valstr.Contains(":\") AndAlso Not valstr.Contains("|") AndAlso Not valstr.Contains("%") Then
                            ' For example, D:\Games\ is tested as D:\Games. It is reported only
                            ' when it is neither a file nor a folder.
                            valstr = valstr.TrimEnd("\"c)
                            If Not CheckPathFunction(valstr) AndAlso Not CheckDirPathFunction(valstr) Then
                                JunkRegHit("HKUS: " + softstr + vendor + "\" + prog, valnm, valstr)
                            End If
                        End If
                    Next
                    progkey.Close()
                Next
                vendorkey.Close()
            Next
            softkey.Close()
        Catch ex As Exception
        End Try

        ' Installer folders (the value names are the folders) and install sources that are gone.
        Try
            Dim instfold As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\Folders"
            Dim instkey As RegistryKey = Registry.LocalMachine.OpenSubKey(instfold, False)
            ' Each value name is itself a folder path, and the value's data is only carried into
            ' the report.
            For Each fold As String In instkey.GetValueNames
                If Not CheckDirPathFunction(fold) Then JunkRegHit("HKLM: " + instfold, fold, instkey.GetValue(fold).ToString)
            Next
            instkey.Close()
        Catch ex As Exception
        End Try
        ' The native and the Wow6432Node uninstall keys each have their own Try, so a missing view
        ' does not stop the other.
        For Each unst As String In New String() {"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}
            Try
                Dim unstkey As RegistryKey = Registry.LocalMachine.OpenSubKey(unst, False)
                For Each prog As String In unstkey.GetSubKeyNames
                    Dim progkey As RegistryKey = unstkey.OpenSubKey(prog, False)
                    Dim src As Object = progkey.GetValue("InstallSource")
                    ' Directory.Exists is false for an empty string, so an empty InstallSource is
                    ' reported as missing.
                    If src IsNot Nothing AndAlso Not CheckDirPathFunction(src.ToString) Then
                        JunkRegHit("HKLM: " + unst + "\" + prog, "InstallSource", src.ToString)
                    End If
                    progkey.Close()
                Next
                unstkey.Close()
            Catch ex As Exception
            End Try
        Next

        If checkerwho = 0 Then
            Try
                ' Control.Invoke runs GTRegFill on the grid's thread, which lets the scan itself
                ' run off that thread.
                DataGridView1.Invoke(New EndFillWithREG(AddressOf GTRegFill))
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every finding goes into ListOfJunkRegForMain; it reaches the grid only when checkerwho is 0.
    ''' </summary>
    Private Sub JunkRegHit(ByVal key As String, ByVal name As String, ByVal data As String)
        ListOfJunkRegForMain.Add(New String() {key, name, data})
        If checkerwho = 0 Then
            DataGridView1.Invoke(New JunkRegClbck(AddressOf DGVFillRegistry), New Object() {key, name, data})
        End If
    End Sub

    ''' <summary>
    ''' Walks all keys under HKEY_USERS. When several match, the last one listed sets usrkk. A pass
    ''' with no match leaves both fields at their earlier values.
    ''' </summary>
    Private Sub FindUserSids()

        Dim stringList As String() = Registry.Users.GetSubKeyNames

        For Each rr As String In stringList

            ' Takes only SIDs with the S-1-5-21- prefix, which local and domain user accounts
            ' carry.
            If rr.Contains("S-1-5-21-") Then

                If rr.Contains("_Classes") = False Then
                    usrkk = rr + "\"
                End If

                If rr.Contains("_Classes") Then
                    usrkkclass = rr.Substring(0, rr.IndexOf("_Classes"))

                End If

            End If
        Next

    End Sub
    ''' <summary>
    ''' Looks for an exact, lowercased or uppercased match among the HKEY_CLASSES_ROOT key names.
    ''' For example, .Txt is tried as .Txt, .txt and .TXT, so a stored .tXt is not found. The full
    ''' key list is read again on every call.
    ''' </summary>
    Private Function CompareFileExt(ByVal sknmk As String) As Boolean
        Dim stringList As String() = Registry.ClassesRoot.GetSubKeyNames

        If stringList.Contains(sknmk) = False And stringList.Contains(sknmk.ToLower) = False Then
            If stringList.Contains(sknmk.ToUpper) = False Then

                Return False

            End If
        End If
        Return True

    End Function
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Private Function CheckPathFunction(ByRef path As String) As Boolean

        If System.IO.File.Exists(path) = True Then

            Return True

        End If

        Return False

    End Function
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Private Function GetRealStringFunction(ByRef apath As String) As Boolean
        Dim theexts() As String = {".exe", ".msc", ".dll"}
        Dim basepath As String = apath

        For Each avariable As String In theexts
            apath = basepath + avariable
            If System.IO.File.Exists(apath) = True Then
                Exit For
            End If
        Next
        ' Tests apath again, so the result is True only when the loop stopped on an existing file.
        Return System.IO.File.Exists(apath)

    End Function
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Private Function CheckDirPathFunction(ByRef path As String) As Boolean

        If System.IO.Directory.Exists(path) = True Then

            Return True

        End If

        Return False

    End Function
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        BTNzeceEXEC()

    End Sub
    ''' <summary>
    ''' Backs up what the grid shows, and does nothing when it has no rows. The mouse-enter handlers
    ''' added here are removed in WriteToRegBKFile, when the form is visible.
    ''' </summary>
    Private Sub BTNzeceEXEC()
        If DataGridView1.Rows.Count >= 1 Then
            AddwMouseEnterHandlers()
            BACKUPRGLIST.Clear()
            BackUpRegKeyValNameValue()

        End If

    End Sub
    ''' <summary>
    ''' Backs up the collected findings rather than the grid. The leading comma makes a later split
    ''' yield an empty first field, so the key lands in grid column 1.
    ''' </summary>
    Private Sub MainBackUp()
        BACKUPRGLIST.Clear()
        For Each linecur As String() In ListOfJunkRegForMain
            Dim count As Integer = linecur.Count
            Dim mystring As String = linecur(0)
            Dim mystring1 As String = linecur(1)
            Dim mystring2 As String = linecur(2)

            combobackstring = ("," & mystring & "," & mystring1 & "," & mystring2)
            BACKUPRGLIST.Add(combobackstring)

        Next

        wrapkey = ""
        vlname = ""
        secvalu = ""
        combobackstring = ""
        WriteToRegBKFile()

    End Sub
    Private Sub BackUpRegKeyValNameValue()

        ' Columns 1 to 3 hold key, name and data. Column 0 is not saved.
        For i = 0 To DataGridView1.Rows.Count - 1

            wrapkey = DataGridView1.Rows(i).Cells(1).Value.ToString
            vlname = DataGridView1.Rows(i).Cells(2).Value.ToString
            secvalu = DataGridView1.Rows(i).Cells(3).Value.ToString

            combobackstring = ("," & wrapkey & "," & vlname & "," & secvalu)
            BACKUPRGLIST.Add(combobackstring)

        Next

        wrapkey = ""
        vlname = ""
        secvalu = ""
        combobackstring = ""
        WriteToRegBKFile()
    End Sub
    Private Sub WriteToRegBKFile()

        Dim dbexten, filnm As String
        ' The name is the day, abbreviated month and year, then " @ ", the hour, h, minute, ',
        ' second, '', millisecond and '''. The month depends on the current culture, and minutes,
        ' seconds and milliseconds are not zero-padded.
        Dim strvar As String() = {Now.ToString("dd"), "-", Now.ToString("MMM"), "-", Now.ToString("yyyy"), " @ ", Now.ToString("HH"), "h", Now.Minute.ToString(), "'", Now.Second.ToString(), "''", Now.Millisecond, "'''"}
        dbexten = String.Concat(strvar)
        filnm = rgkybckup + dbexten + ".db"

        ' Creates the file, or empties an existing one, and releases the handle at once, so the
        ' appending writer starts from an empty file.
        System.IO.File.Create(filnm).Dispose()
        regbkwriter = New System.IO.StreamWriter(filnm, True)

        For Each Line As String In BACKUPRGLIST
            regbkwriter.WriteLine(Line)
        Next

        regbkwriter.Close()
        BACKUPRGLIST.Clear()
        ' The "BackUp OK" label is shown only when the form is on screen. Timer8 is started with a
        ' 2000 ms interval.
        If Visible Then
            RemoveMouseEnterHandlers()
            Button10.ForeColor = Color.Orange
            Button10.Text = "BackUp OK"
            Timer8.Interval = 2000
            Timer8.Start()

        End If
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        PrepRestoreRegFromBackUpToDGV()
    End Sub
    Private Sub PrepRestoreRegFromBackUpToDGV()

        OpenFileDialog1.InitialDirectory = rgkybckup
        ' The dialog lists only .db files, in the backup folder.
        OpenFileDialog1.Filter = "db files (*.exe)|*.db"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            DataGridView1.Rows.Clear()
            AddwMouseEnterHandlers()
            Dim readtuum As String = OpenFileDialog1.FileName
            Dim list As New List(Of String)(System.IO.File.ReadAllLines(OpenFileDialog1.FileName))
            ' A failure on any line stops loading the rest and skips the restore, and the error is shown.
            Try
                For Each Line As String In list
                    Dim strSeparator = ","
                    ' The split stops at 4 parts, so commas in the data stay inside it. For
                    ' example, ,HKCU: Software\X,name,C:\a,b gives "", "HKCU: Software\X", "name"
                    ' and "C:\a,b".
                    Dim cols() As String = Line.Split(New Char() {","c}, 4)
                    DataGridView1.Rows.Add(cols)
                    Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"
                Next
                ' Runs only after every line has reached the grid, because the restore reads its
                ' rows from the grid.
                RestoreRegFromBackUp()
                list.Clear()

            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message)
            End Try
        Else

            Exit Sub

        End If
    End Sub
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Private Sub RestoreRegFromBackUp()

        wrapkey = ""
        vlname = ""
        secvalu = ""
        kkkey = ""

        If DataGridView1.Rows.Count >= 1 Then

            For i = 0 To DataGridView1.Rows.Count - 1

                Dim rgfullkey As String = DataGridView1.Rows(i).Cells(1).Value.ToString

                ' Every hive label is six characters long, for example "HKCU: ". One further
                ' leading backslash is dropped as well, so HKCU: \Software\X and HKCU: Software\X
                ' both give Software\X.
                If rgfullkey.Substring(6).StartsWith("\") Then

                    kkkey = rgfullkey.Substring(7)

                Else

                    kkkey = rgfullkey.Substring(6)

                End If

                ' The markers "Invalid" and "Empty" become empty strings before they are passed
                ' on, so such rows refer to the key's default value.
                If DataGridView1.Rows(i).Cells(2).Value.ToString = "Invalid" Or DataGridView1.Rows(i).Cells(2).Value.ToString = "Empty" Then

                    vlname = ""

                Else
                    vlname = DataGridView1.Rows(i).Cells(2).Value.ToString

                End If

                If DataGridView1.Rows(i).Cells(3).Value.ToString = "Invalid" Or DataGridView1.Rows(i).Cells(3).Value.ToString = "Empty" Then

                    secvalu = ""

                Else
                    secvalu = DataGridView1.Rows(i).Cells(3).Value.ToString

                End If

                ' The hive comes from the label. A row with any other prefix is skipped without a
                ' write.
                If rgfullkey.StartsWith("HKCU: ") Then

                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.CurrentUser, kkkey, vlname, secvalu)

                ElseIf rgfullkey.StartsWith("HKCR: ") Then

                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.ClassesRoot, kkkey, vlname, secvalu)

                ElseIf rgfullkey.StartsWith("HKUS: ") Then

                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.Users, kkkey, vlname, secvalu)

                ElseIf rgfullkey.StartsWith("HKLM: ") Then

                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.LocalMachine, kkkey, vlname, secvalu)

                End If

                rgfullkey = ""
                vlname = ""
                secvalu = ""
                kkkey = ""


            Next

            wrapkey = ""
            vlname = ""
            secvalu = ""
            RemoveMouseEnterHandlers()
            ' Refreshes the grid by the same route that filled it: the cleanup scan when TextBox2
            ' is empty, otherwise the text search.
            If TextBox2.Text = "" Then
                REGYCln()

            ElseIf TextBox2.Text <> "" Then

                StartSearchThruReg()

            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every grid row's entry from the registry, then rescans the same way
    ''' RestoreRegFromBackUp does.
    ''' </summary>
    Private Sub DeleteJunkRegistryKEY()

        For j As Integer = 0 To DataGridView1.Rows.Count - 1

            Dim wrkgfullkey As String = DataGridView1.Rows(j).Cells(1).Value.ToString

            ' While TextBox2 holds text, seven characters are cut instead of six. Rows are taken
            ' to carry one more character after the hive label in that mode.
            If TextBox2.Text <> "" Then

                wrkkkey = wrkgfullkey.Substring(7)

            ElseIf TextBox2.Text = "" Then

                wrkkkey = wrkgfullkey.Substring(6)

            End If

            Dim wrapvn, sVar As String
            Dim delvalname, delsecval As String
            wrapvn = DataGridView1.Rows(j).Cells(2).Value.ToString
            sVar = DataGridView1.Rows(j).Cells(3).Value.ToString
            If wrapvn = "Invalid" Or wrapvn = "Empty" Then

                delvalname = ""

            Else

                delvalname = wrapvn

            End If

            If sVar = "Invalid" Or sVar = "Empty" Then

                delsecval = ""

            Else

                delsecval = sVar

            End If

            ' DeleteHKCUJunkReg serves all four hives and gets a four-letter tag to choose one. A
            ' row with any other label is skipped.
            If wrkgfullkey.StartsWith("HKCU: ") Then
                DeleteHKCUJunkReg("HKCU", wrkkkey, delvalname, delsecval)
            ElseIf wrkgfullkey.StartsWith("HKCR: ") Then
                DeleteHKCUJunkReg("HKCR", wrkkkey, delvalname, delsecval)
            ElseIf wrkgfullkey.StartsWith("HKUS: ") Then
                DeleteHKCUJunkReg("HKUS", wrkkkey, delvalname, delsecval)

            ElseIf wrkgfullkey.StartsWith("HKLM: ") Then
                DeleteHKCUJunkReg("HKLM", wrkkkey, delvalname, delsecval)

            End If

        Next

        RemoveMouseEnterHandlers()
        ' The count label is updated only in cleanup mode, before the rescan.
        If TextBox2.Text = "" Then
            Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"
            REGYCln()

        ElseIf TextBox2.Text <> "" Then

            StartSearchThruReg()

        End If

    End Sub

End Class
End Namespace
