' Backs up, restores and deletes the registry entries listed in the cleaner grid DGVmCleaner,
' whose rows hold a hive-prefixed key location in cell 1, a value name in cell 2 and data in cell
' 3, with "Invalid" or "Empty" standing for no name or no data. A backup turns each row into a
' comma-led line in a timestamped .db file under the user's Documents folder, and a restore reads
' such a file back into the grid and writes each row into the registry with WriteToRegistry.
' Deletion walks the grid and hands each row to DeleteHKCUJunkReg, which removes a single value
' when a name is given and the whole key tree otherwise, gated by the search box text when a
' filter is active. Status labels switch to a confirmation text, and a background thread resets
' them two seconds later by marshalling back to the UI thread. Several fields (wrapkey, vlname,
' secvalu, kkkey, wrkkkey, BACKUPRGLIST, Names, regKeyToDel) are shared by these methods and
' cleared between uses.
Imports System.ServiceProcess
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Management
Imports OpenHardwareMonitor.Hardware
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

#Region " Private: Backup HKDGV List of Rw to DATAGRIDVIEW DGV"
    ''' <summary>
    ''' Builds one backup line per grid row as "," &amp; location &amp; "," &amp; name &amp; ","
    ''' &amp; data, e.g. a row HKCU: Software\X | Foo | 1 gives ",HKCU: Software\X,Foo,1". The
    ''' leading comma makes the restore split produce an empty first piece, so the fields land back
    ''' in cells 1 to 3. Lines accumulate in BACKUPRGLIST, which WriteToRegBKFile writes out and
    ''' then clears.
    ''' </summary>
    Private Sub BackUpRegKeyValNameValue()
        For XReg As Integer = 0 To DGVmCleaner.Rows.Count - 1
            ' A cell whose Value is Nothing makes ToString throw, so every row must have cells 1
            ' to 3 filled.
            wrapkey = DGVmCleaner.Rows(XReg).Cells(1).Value.ToString()
            vlname = DGVmCleaner.Rows(XReg).Cells(2).Value.ToString()
            secvalu = DGVmCleaner.Rows(XReg).Cells(3).Value.ToString()
            combobackstring = "," & wrapkey & "," & vlname & "," & secvalu
            BACKUPRGLIST.Add(combobackstring)
        Next
        wrapkey = ""
        vlname = ""
        secvalu = ""
        combobackstring = ""
        WriteToRegBKFile()
    End Sub

    ''' <summary>
    ''' Writes BACKUPRGLIST to a new file named after the current time, then clears the list so the
    ''' next backup starts empty. The Registry BackUp folder must already exist, because File.Create
    ''' does not create missing directories.
    ''' </summary>
    Private Sub WriteToRegBKFile()
        Dim BKFLPP As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Registry BackUp\"
        ' Minute, second and millisecond are not zero-padded, so 14:05:07.042 gives " @
        ' 14h5'7''42'''" after the day-month-year part. MMM uses the current culture's month
        ' abbreviation.
        Dim NammmmeofBKUP As String = (Now.ToString("dd") & "-" & Now.ToString("MMM") & "-" & Now.ToString("yyyy") & " @ " & Now.ToString("HH") & "h" & Now.Minute.ToString() & "'" & Now.Second.ToString() & "''" & Now.Millisecond & "'''")
        Dim BKFLNMANDPTH As String = BKFLPP + NammmmeofBKUP + ".db"
        ' Create followed by Dispose leaves an empty file and releases its handle so the
        ' StreamWriter can open it, and appending to that empty file has the same effect as
        ' overwriting.
        IO.File.Create(BKFLNMANDPTH).Dispose()
        Dim AccURedtFl As New System.IO.StreamWriter(BKFLNMANDPTH, True)
        For Each TheoryRegList As String In BACKUPRGLIST
            AccURedtFl.WriteLine(TheoryRegList)
        Next
        AccURedtFl.Flush()
        AccURedtFl.Close()
        BACKUPRGLIST.Clear()
        ' The label feedback and its timed reset run only while the panel is shown.
        If Me.Visible = True Then
            RemoveMouseEnterHandlers()
            LabelBackUpReg.ForeColor = Color.Orange
            LabelBackUpReg.Text = "BackUp OK"
            CreateWaitableBackUpThread()
        End If
    End Sub

    ''' <summary>
    ''' The two-second label reset runs on a background thread so the UI thread is not blocked and
    ''' the thread cannot keep the process alive at exit.
    ''' </summary>
    Private Sub CreateWaitableBackUpThread()
        Dim BackUpOk As New Threading.Thread(AddressOf BeginWaitForRegBackUp)
        BackUpOk.IsBackground = True
        BackUpOk.Start()
    End Sub

    ''' <summary>
    ''' Controls may only be touched on the thread that created them, so after the wait the reset
    ''' goes through Invoke. Any exception from it, for example when the control was disposed during
    ''' the two seconds, is dropped.
    ''' </summary>
    Private Sub BeginWaitForRegBackUp()
        System.Threading.Thread.Sleep(2000)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf EndWaitBackUpRegOK))
            Else
                EndWaitBackUpRegOK()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the idle label text that WriteToRegBKFile replaced with "BackUp OK".
    ''' </summary>
    Private Sub EndWaitBackUpRegOK()
        LabelBackUpReg.ForeColor = Color.White
        LabelBackUpReg.Text = "BackUp Listed Registry"
        RemoveMouseEnterHandlers()
    End Sub
#End Region

#Region " Private: Prep Restore and RestoreReg"


    ''' <summary>
    ''' Lets the user pick a backup file, replaces the grid contents with the file's lines, then
    ''' writes each loaded row back to the registry. Cancelling the dialog leaves the grid
    ''' untouched.
    ''' </summary>
    Private Sub PrepRestoreRegFromBackUpToDGV()
        Dim Dirrrr As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Registry BackUp\"
        OpFileDlgRestoreReg.InitialDirectory = Dirrrr
        ' Only the part after the bar, *.db, is the pattern applied. The part before it is display
        ' text.
        OpFileDlgRestoreReg.Filter = "db files (*.exe)|*.db"
        OpFileDlgRestoreReg.FileName = ""
        Dim result As DialogResult = OpFileDlgRestoreReg.ShowDialog()
        If result = DialogResult.OK Then
            ' The grid is cleared before loading so the restore acts only on the file's rows.
            DGVmCleaner.Rows.Clear()

            AddwMouseEnterHandlers()
            Dim FF As String = OpFileDlgRestoreReg.FileName

            Dim Fllnmne As New List(Of String)(IO.File.ReadAllLines(OpFileDlgRestoreReg.FileName))
            Try
                For Each strLine In Fllnmne
                    Dim strSplit As String
                    Dim strSplitChar As String
                    strSplitChar = ","
                    strSplit = strLine
                    ' The split stops at four pieces, so a comma inside the data value stays in
                    ' it. A comma inside a key or name still shifts later parts.
                    Dim words As String() = strSplit.Split(strSplitChar.ToCharArray(), 4)
                    ' For the line ",HKCU: Software\X,Foo,1" the pieces are "", "HKCU:
                    ' Software\X", "Foo" and "1", filling cells 0 to 3, which is the layout
                    ' RestoreRegFromBackUp reads.
                    DGVmCleaner.Rows.Add(words)
                    ' The label is refreshed on every line, so after the loop it shows the number
                    ' of rows loaded.
                    LabelCFoundBytes.Text = DGVmCleaner.Rows.Count.ToString() & " Invalid Registry Keys"
                Next
                ' An exception in the restore ends it here, which skips the remaining rows and the
                ' "Restore OK" label, and its message is shown to the user.
                RestoreRegFromBackUp()
                Fllnmne.Clear()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes each grid row into the registry, creating keys that do not exist. Rows whose location
    ''' has none of the four prefixes are skipped. Each WriteToRegistry result goes to
    ''' RestoreHKDGVkey, and the loop continues either way.
    ''' </summary>
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Private Sub RestoreRegFromBackUp()
        wrapkey = ""
        vlname = ""
        secvalu = ""
        kkkey = ""
        If DGVmCleaner.Rows.Count >= 1 Then
            For XReg As Integer = 0 To DGVmCleaner.Rows.Count - 1
                Dim realhive As String = DGVmCleaner.Rows(XReg).Cells(1).Value.ToString()
                ' Cell 1 starts with a six-character prefix such as "HKCU: ", which may be
                ' followed by a backslash, so "HKCU: \Software\X" and "HKCU: Software\X" both give
                ' "Software\X". A location shorter than six characters makes Substring throw.
                If realhive.Substring(6).StartsWith("\") Then
                    kkkey = realhive.Substring(7)
                Else
                    kkkey = realhive.Substring(6)
                End If
                ' The placeholders become an empty string. For the name, SetValue then targets the
                ' key's default value, and for the data it writes an empty string.
                If DGVmCleaner.Rows(XReg).Cells(2).Value.ToString() = "Invalid" Or
                    DGVmCleaner.Rows(XReg).Cells(2).Value.ToString() = "Empty" Then
                    vlname = ""
                Else
                    vlname = DGVmCleaner.Rows(XReg).Cells(2).Value.ToString()
                End If
                If DGVmCleaner.Rows(XReg).Cells(3).Value.ToString() = "Invalid" Or
                    DGVmCleaner.Rows(XReg).Cells(3).Value.ToString() = "Empty" Then
                    secvalu = ""
                Else
                    secvalu = DGVmCleaner.Rows(XReg).Cells(3).Value.ToString()
                End If

                ' The prefix selects the hive. The data is passed as a String, so restored values
                ' are written as REG_SZ.
                If realhive.StartsWith("HKCU: ") Then
                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.CurrentUser, kkkey, vlname, secvalu)
                ElseIf realhive.StartsWith("HKCR: ") Then
                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.ClassesRoot, kkkey, vlname, secvalu)
                ElseIf realhive.StartsWith("HKUS: ") Then
                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.Users, kkkey, vlname, secvalu)
                ElseIf realhive.StartsWith("HKLM: ") Then
                    RestoreHKDGVkey = WriteToRegistry(RegistryHive.LocalMachine, kkkey, vlname, secvalu)
                End If

                realhive = ""
                vlname = ""
                secvalu = ""
                kkkey = ""

                wrapkey = ""
                vlname = ""
                secvalu = ""
            Next
            wrapkey = ""
            vlname = ""
            secvalu = ""
            ' Reached only when the grid has at least one row, so a file with no lines leaves the
            ' label unchanged.
            LabelRestoreReg.ForeColor = Color.Orange
            LabelRestoreReg.Text = "Restore OK"
            CreateWaitableRestoreThread()
        End If
    End Sub

    Private Sub CreateWaitableRestoreThread()
        Dim BackUpOk As New Threading.Thread(AddressOf BeginWaitForRegRestore)
        BackUpOk.IsBackground = True
        BackUpOk.Start()
    End Sub

    Private Sub BeginWaitForRegRestore()
        System.Threading.Thread.Sleep(2000)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf EndWaitRestoreRegOK))
            Else
                EndWaitRestoreRegOK()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After the label reset, the follow-up call depends only on whether the search box is empty,
    ''' the same split that DeleteJunkRegistryKEY ends with.
    ''' </summary>
    Private Sub EndWaitRestoreRegOK()
        RemoveMouseEnterHandlers()
        LabelRestoreReg.ForeColor = Color.White
        LabelRestoreReg.Text = "Restore Deleted Registry"
        RemoveMouseEnterHandlers()
        If TextBoxSearchReg.Text = "" Then
            REGYCln()
        ElseIf Not TextBoxSearchReg.Text = "" Then
            StartSearchThruReg()
        End If
    End Sub

    ''' <summary>
    ''' Sets ValueName under SubKeyName in the given hive to Value, creating the subkey and any
    ''' missing parent keys when it does not exist. Returns True only when SetValue completes. Any
    ''' exception, such as access being denied, yields False.
    ''' </summary>
    Public Function WriteToRegistry(ByVal ParentKeyHive As RegistryHive, ByVal SubKeyName As String, ByVal ValueName As String, ByVal Value As Object) As Boolean
        Dim WriteOK As Boolean
        Try
            ' The base key is stored in the shared field objParentKey, and DynData is mapped to
            ' PerformanceData as well.
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    objParentKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    objParentKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    objParentKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    objParentKey = Registry.PerformanceData
                Case RegistryHive.LocalMachine
                    objParentKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    objParentKey = Registry.PerformanceData
                Case RegistryHive.Users
                    objParentKey = Registry.Users
            End Select
            Dim objSubKey As Microsoft.Win32.RegistryKey
            objSubKey = objParentKey.OpenSubKey(SubKeyName, True)
            If objSubKey Is Nothing Then
                objSubKey = objParentKey.CreateSubKey(SubKeyName)
            End If
            ' The Finally closes the subkey even when SetValue throws. The exception still reaches
            ' the outer Catch, and the result is False.
            Try
                objSubKey.SetValue(ValueName, Value)
            Finally
                objSubKey.Close()
            End Try
            WriteOK = True
        Catch ex As Exception
            WriteOK = False
        End Try
        Return WriteOK
    End Function
#End Region

#Region " Private: Delete Reg and DeleteHKCUReg & DeleteHKLMReg etc"


    ''' <summary>
    ''' Passes each grid row to DeleteHKCUJunkReg, then runs the follow-up that matches the search
    ''' box. Rows stay in the grid. A row that names a value loses only that value, and a row
    ''' without a name loses its whole key tree.
    ''' </summary>
    Private Sub DeleteJunkRegistryKEY()
        For XReg As Integer = 0 To DGVmCleaner.Rows.Count - 1
            Dim locationOfRegistry As String = DGVmCleaner.Rows(XReg).Cells(1).Value.ToString()
            ' The number of characters dropped depends on the search box: seven when a term is set
            ' and six otherwise. So "HKLM: \SOFTWARE\X" with a term and "HKLM: SOFTWARE\X" without
            ' one both give "SOFTWARE\X".
            If Not TextBoxSearchReg.Text = "" Then
                wrkkkey = locationOfRegistry.Substring(7)
            ElseIf TextBoxSearchReg.Text = "" Then
                wrkkkey = locationOfRegistry.Substring(6)
            End If
            Dim vl11 As String = ""
            Dim secvl22 As String = ""
            Dim vl1 As String = DGVmCleaner.Rows(XReg).Cells(2).Value.ToString()
            Dim secvl2 As String = DGVmCleaner.Rows(XReg).Cells(3).Value.ToString()
            ' As in the restore, the placeholders mean no name or no data. An empty name switches
            ' DeleteHKCUJunkReg to deleting the whole key tree.
            If vl1 = "Invalid" Or vl1 = "Empty" Then
                vl11 = ""
            Else
                vl11 = vl1
            End If
            If secvl2 = "Invalid" Or secvl2 = "Empty" Then
                secvl22 = ""
            Else
                secvl22 = secvl2
            End If

            If locationOfRegistry.StartsWith("HKCU: ") Then
                ' The hive is passed as a four-letter code, and DeleteHKCUJunkReg handles all four
                ' hives.
                DeleteHKCUJunkReg("HKCU", wrkkkey, vl11, secvl22)
            ElseIf locationOfRegistry.StartsWith("HKCR: ") Then
                DeleteHKCUJunkReg("HKCR", wrkkkey, vl11, secvl22)
            ElseIf locationOfRegistry.StartsWith("HKUS: ") Then
                DeleteHKCUJunkReg("HKUS", wrkkkey, vl11, secvl22)
            ElseIf locationOfRegistry.StartsWith("HKLM: ") Then
                DeleteHKCUJunkReg("HKLM", wrkkkey, vl11, secvl22)
            End If

            wrkkkey = ""
            vl11 = Nothing
            secvl22 = Nothing

        Next
        ' The count label is updated only on the unfiltered path.
        RemoveMouseEnterHandlers()
        If TextBoxSearchReg.Text = "" Then
            LabelCFoundBytes.Text = DGVmCleaner.Rows.Count.ToString() & " Invalid Registry Keys"
            REGYCln()
        ElseIf Not TextBoxSearchReg.Text = "" Then
            StartSearchThruReg()
        End If
    End Sub

    ''' <summary>
    ''' Works in two modes, chosen by vval. With a value name it opens the key writable and deletes
    ''' the value whose name equals vval. With an empty name it deletes the whole subkey tree KKK,
    ''' filtered by the search box. The parameters are ByRef and are reset to "" when a branch
    ''' completes, which also clears variables the caller passed, such as wrkkkey. Any exception,
    ''' including a missing key (OpenSubKey then returns Nothing), ends the branch silently, and no
    ''' result is returned.
    ''' </summary>
    Private Sub DeleteHKCUJunkReg(ByRef HHIVR As String, ByRef KKK As String, ByRef vval As String, ByRef truval As String)
        If Not vval = "" Then
            If HHIVR = "HKCU" Then
                Try
                    regKeyToDel = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each nnmmee As String In Names
                        Dim vllaalu As String = regKeyToDel.GetValue(nnmmee).ToString()
                        ' A value is deleted only when its name matches.
                        If nnmmee = vval Then
                            regKeyToDel.DeleteValue(nnmmee)
                        End If
                        vllaalu = Nothing
                    Next
                    regKeyToDel.Close()
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKCR" Then
                Try
                    regKeyToDel = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each nnmmee As String In Names
                        Dim vllaalu As String = regKeyToDel.GetValue(nnmmee).ToString()
                        If nnmmee = vval Then
                            regKeyToDel.DeleteValue(nnmmee)
                        End If
                        vllaalu = Nothing
                    Next
                    regKeyToDel.Close()
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKUS" Then
                Try
                    regKeyToDel = Microsoft.Win32.Registry.Users.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each nnmmee As String In Names
                        Dim vllaalu As String = regKeyToDel.GetValue(nnmmee).ToString()
                        If nnmmee = vval Then
                            ' In HKUS, a key that holds both a lastTryDate and a Port value has
                            ' its whole subkey tree deleted when the name matches. The loop then
                            ' stops because the key no longer exists.
                            If Names.Contains("lastTryDate") AndAlso Names.Contains("Port") Then
                                Microsoft.Win32.Registry.Users.DeleteSubKeyTree(KKK)
                                Exit For
                            Else
                                regKeyToDel.DeleteValue(nnmmee)
                            End If
                        End If
                        vllaalu = Nothing
                    Next
                    regKeyToDel.Close()
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKLM" Then
                Try
                    regKeyToDel = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each nnmmee As String In Names
                        Dim vllaalu As String = regKeyToDel.GetValue(nnmmee).ToString()
                        If nnmmee = vval Then
                            regKeyToDel.DeleteValue(nnmmee)
                        End If
                        vllaalu = Nothing
                    Next
                    regKeyToDel.Close()
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            End If
        ElseIf vval = "" Then
            ' An empty name means the whole subkey tree is removed. With no search term, this
            ' happens for every such row without further checks.
            If HHIVR = "HKCU" Then
                Try
                    If Not TextBoxSearchReg.Text = "" Then
                        ' With a filter, the tree is deleted only if the key path or data contains
                        ' the search text. Both sides are lowercased, as the search term in qwr is.
                        If KKK.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Or truval.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Then
                            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBoxSearchReg.Text = "" Then
                        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKCR" Then
                Try
                    If Not TextBoxSearchReg.Text = "" Then
                        If KKK.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Or truval.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Then
                            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBoxSearchReg.Text = "" Then
                        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKUS" Then
                Try
                    If Not TextBoxSearchReg.Text = "" Then
                        If KKK.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Or truval.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Then
                            Microsoft.Win32.Registry.Users.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBoxSearchReg.Text = "" Then
                        Microsoft.Win32.Registry.Users.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKLM" Then
                Try
                    If Not TextBoxSearchReg.Text = "" Then
                        If KKK.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Or truval.ToLower.Contains(TextBoxSearchReg.Text.ToLower) Then
                            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBoxSearchReg.Text = "" Then
                        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = "" : KKK = "" : vval = "" : truval = ""
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the value that the right click on row ridx chose, RightClickRegValToDel in key kdel,
    ''' in the hive that the row's "HKCU:/HKCR:/HKUS:/HKLM:" prefix names, as Clean does for that
    ''' row, then removes the row.
    ''' </summary>
    Private Sub DeleteSelectedValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedValueToolStripMenuItem.Click
        ' The hive code is the first four characters of cell 1, e.g. "HKLM" from "HKLM:
        ' SOFTWARE\X". If RightClickRegValToDel is empty, the whole tree kdel is deleted instead
        ' of a value. Because the parameters are ByRef, kdel and RightClickRegValToDel come back
        ' as "" when the branch completes.
        DeleteHKCUJunkReg(DGVmCleaner.Rows(ridx).Cells(1).Value.ToString().Substring(0, 4), kdel, RightClickRegValToDel, DGVmCleaner.Rows(ridx).Cells(3).Value.ToString())
        ' The row is removed whether or not the registry change succeeded, since DeleteHKCUJunkReg
        ' returns nothing.
        DGVmCleaner.Rows.RemoveAt(ridx)
    End Sub
#End Region

#Region " Private: JunkRegistryWarning "
    ''' <summary>
    ''' True when there are rows and a non-blank search term, that is, when deletion would apply the
    ''' search filter.
    ''' </summary>
    Private Function WarningCondition() As Boolean
        Return (DGVmCleaner.Rows.Count > 0 AndAlso Not String.IsNullOrWhiteSpace(TextBoxSearchReg.Text))
    End Function

    ''' <summary>
    ''' With a filter active, nothing is deleted here and the warning panel is shown instead.
    ''' Otherwise deletion proceeds at once.
    ''' </summary>
    Private Sub CheckWarningCondition()
        If WarningCondition() Then
            PanelWarningDeletion.Visible = True
            AddwMouseEnterHandlers()
        Else
            NormalJunkRegistryDeletion()
        End If
    End Sub

    Private Sub NormalJunkRegistryDeletion()
        ' The backup checkbox governs only this unfiltered path. ConfirmRegistryDeletion calls
        ' PrepareRegistryBackUp without checking it.
        If CBxBackUpRegistry.CheckState = CheckState.Checked Then PrepareRegistryBackUp()
        RemoveMouseEnterHandlers()
        AddwMouseEnterHandlers()
        DeleteJunkRegistryKEY()
        RemoveMouseEnterHandlers()
    End Sub

    ''' <summary>
    ''' Calls PrepareRegistryBackUp before deleting whatever the checkbox says, hides the warning,
    ''' then deletes. Each 100 ms sleep blocks the calling thread. An exception from the deletion is
    ''' swallowed, and the mouse-enter handlers are removed on every exit path.
    ''' </summary>
    Private Sub ConfirmRegistryDeletion()
        RemoveMouseEnterHandlers()
        System.Threading.Thread.Sleep(100)
        PrepareRegistryBackUp()
        System.Threading.Thread.Sleep(100)
        CloseRegistryWarning()
        Try
            RemoveMouseEnterHandlers()
            System.Threading.Thread.Sleep(100)
            AddwMouseEnterHandlers()
            System.Threading.Thread.Sleep(100)
            DeleteJunkRegistryKEY()
        Catch ex As Exception
            RemoveMouseEnterHandlers()
        Finally
            RemoveMouseEnterHandlers()
        End Try
    End Sub

    Private Sub CloseRegistryWarning()
        PanelWarningDeletion.Visible = False
        RemoveMouseEnterHandlers()
    End Sub
#End Region

#Region " Public: Delete from MainForm"
    ''' <summary>
    ''' Entry point for a deletion started from the main form. The junk list is emptied so entries
    ''' from an earlier run are not backed up again, then the search runs on a background thread.
    ''' </summary>
    Public Sub RegDelFromMainForm()
        ListOfJunkRegForMain.Clear()
        StartBackGroundRegSearch()
    End Sub

    Private Sub StartBackGroundRegSearch()
        Dim StartBackG As New Thread(AddressOf BackGroundRegSearch)
        StartBackG.IsBackground = True
        StartBackG.Start()

    End Sub

    ''' <summary>
    ''' JunkRegFinder runs here, off the UI thread. The backup and finish steps then go through
    ''' Invoke because they update controls. Invoke rethrows their exceptions, which the empty Catch
    ''' drops.
    ''' </summary>
    Private Sub BackGroundRegSearch()
        JunkRegFinder()
        System.Threading.Thread.Sleep(100)
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(AddressOf ContinueDelFromMain))
            Else
                ContinueDelFromMain()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' After Invoke this runs on the UI thread. DoEvents processes pending messages so the "BackUp
    ''' OK" label can paint before the one-second sleep, which blocks the UI, and before the final
    ''' step.
    ''' </summary>
    Private Sub ContinueDelFromMain()
        MainBackUp()
        Application.DoEvents()
        System.Threading.Thread.Sleep(1000)
        SecondContinueDel()
    End Sub

    ''' <summary>
    ''' Backs up ListOfJunkRegForMain rather than the grid. Elements 0, 1 and 2 of each string array
    ''' become the three comma-led fields, e.g. {"a", "b", "c"} gives ",a,b,c". An entry with fewer
    ''' than three elements throws IndexOutOfRangeException. BACKUPRGLIST is cleared first so
    ''' leftover lines are not mixed in.
    ''' </summary>
    Private Sub MainBackUp()
        BACKUPRGLIST.Clear()
        Dim BackUpSiR As Integer = 0
        Dim HiveR, KeyR, ExValuR As String
        Dim itemDeleteR() As String
        For Each itemDeleteR In ListOfJunkRegForMain
            BackUpSiR = itemDeleteR.Count
            HiveR = itemDeleteR(0)
            KeyR = itemDeleteR(1)
            ExValuR = itemDeleteR(2)
            combobackstring = "," & HiveR & "," & KeyR & "," & ExValuR
            BACKUPRGLIST.Add(combobackstring)
            BackUpSiR = 0
            HiveR = Nothing : KeyR = Nothing : ExValuR = Nothing
        Next
        wrapkey = ""
        vlname = ""
        secvalu = ""
        combobackstring = ""

        WriteToRegBKFile()
    End Sub

    Private Sub SecondContinueDel()
        FinishDelFromMain()
    End Sub

#End Region

End Class
End Namespace
