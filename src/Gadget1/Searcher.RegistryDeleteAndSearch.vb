' Searches the Windows registry for a lowercased query, one background thread per selected hive,
' lists hits in DataGridView1, and deletes listed or right-clicked entries. A search starts from
' Button12, which sets the shared qwr and FIXFIN fields and then starts a thread for each checked
' hive that calls SeaRegCUR. HiveSearchDone counts finished hives on the interface thread and
' closes the search once all four are counted. Deletion from the main form runs in a fixed order:
' clear ListOfJunkRegForMain, call JunkRegFinder, call MainBackUp, then route each entry by its
' 6-character hive prefix to DeleteHKCUJunkReg. Rows in the grid carry key path, value name and
' value data in columns 1 to 3, as wd adds them.
Imports System
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports System.Security.AccessControl
Imports System.Threading
Imports Microsoft.Win32

Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Value names of the key currently open in DeleteHKCUJunkReg; every call overwrites it, so it
    ''' only holds meaning during that call.
    ''' </summary>
    Private Shared Names() As String
    ''' <summary>
    ''' Writable handle opened by DeleteHKCUJunkReg and closed once its value loop completes.
    ''' </summary>
    Private Shared regKeyToDel As RegistryKey
    ''' <summary>
    ''' Kept as fields so the Stop path can find and abort whichever hive threads are still running.
    ''' </summary>
    Private Shared SearchJRegCurentUser, SearchJRegUsers, SearchJRegRoot, SearchJRegLocalMachine As Thread
    ''' <summary>
    ''' Lowercased search term, set before any hive thread starts and only read by those threads.
    ''' </summary>
    Public Shared qwr As String
    ''' <summary>
    ''' Count of hives that are done or were skipped. For example, with two hives checked it starts
    ''' at 2, and the two completions bring it to 4.
    ''' </summary>
    Public Shared FIXFIN As Integer

#Region "Mini functions"

    ''' <summary>
    ''' Handles all four hive codes. With a value name, it removes that value from key KKK. With no
    ''' value name, it deletes KKK's whole subtree. OpenSubKey returns Nothing for a missing key, so
    ''' the following call throws and the Catch ends that attempt with the arguments unchanged. An
    ''' unknown hive code does nothing.
    ''' </summary>
    Private Sub DeleteHKCUJunkReg(ByRef HHIVR As String, ByRef KKK As String, ByRef vval As String, ByRef truval As String)
        If vval <> "" Then
            If HHIVR = "HKCU" Then
                Try
                    regKeyToDel = Registry.CurrentUser.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each ValueNameI In Names
                        Dim HremKKK As String = regKeyToDel.GetValue(ValueNameI).ToString()
                        ' A value is removed only when its name matches vval.
                        If ValueNameI = vval Then
                            regKeyToDel.DeleteValue(ValueNameI)
                        End If
                    Next
                    ' Closing is reached only when no exception occurred during the value loop.
                    regKeyToDel.Close()
                    ' The parameters are ByRef, so a caller that passes its own variables (such as
                    ' kkkey, vlname and secvalu) finds them emptied after a successful deletion.
                    ' Literal arguments such as "HKUS" only change a temporary copy.
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKCR" Then
                Try
                    regKeyToDel = Registry.ClassesRoot.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each ValueNameI In Names
                        Dim HremKKK As String = regKeyToDel.GetValue(ValueNameI).ToString()
                        If ValueNameI = vval Then
                            regKeyToDel.DeleteValue(ValueNameI)
                        End If
                    Next
                    regKeyToDel.Close()
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKUS" Then
                Try
                    regKeyToDel = Registry.Users.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each ValueNameI In Names
                        Dim HremKKK As String = regKeyToDel.GetValue(ValueNameI).ToString()
                        If ValueNameI = vval Then
                            If Names.Contains("lastTryDate") AndAlso Names.Contains("Port") Then 'Remove entire key if it is a stored FTP account entry (Opera)
                                ' The whole key is removed instead of the single value, and Exit
                                ' For stops the loop because its values are already gone.
                                Registry.Users.DeleteSubKeyTree(KKK)
                                Exit For
                            Else
                                regKeyToDel.DeleteValue(ValueNameI)
                            End If
                        End If
                    Next
                    regKeyToDel.Close()
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKLM" Then
                Try
                    regKeyToDel = Registry.LocalMachine.OpenSubKey(KKK, True)
                    Names = regKeyToDel.GetValueNames()
                    For Each ValueNameI In Names
                        Dim HremKKK As String = regKeyToDel.GetValue(ValueNameI).ToString()
                        If ValueNameI = vval Then
                            regKeyToDel.DeleteValue(ValueNameI)
                        End If
                    Next
                    regKeyToDel.Close()
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            End If
        ElseIf vval = "" Then
            ' Whole-key branch. Example: search text "Foo" and KKK "Software\FooApp" lowercase to
            ' "foo" and "software\fooapp", so the tree is deleted. DeleteSubKeyTree throws on a
            ' missing key, which the Catch absorbs.
            If HHIVR = "HKCU" Then
                Try
                    ' Both sides are lowercased before String.Contains, as the search term in qwr
                    ' is. With an empty search box, the key tree is deleted without this
                    ' check.
                    If TextBox2.Text <> "" Then
                        If KKK.ToLower.Contains(TextBox2.Text.ToLower) Or truval.ToLower.Contains(TextBox2.Text.ToLower) Then
                            Registry.CurrentUser.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBox2.Text = "" Then
                        Registry.CurrentUser.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKCR" Then
                Try
                    If TextBox2.Text <> "" Then
                        If KKK.ToLower.Contains(TextBox2.Text.ToLower) Or truval.ToLower.Contains(TextBox2.Text.ToLower) Then
                            Registry.ClassesRoot.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBox2.Text = "" Then
                        Registry.ClassesRoot.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKUS" Then
                Try
                    If TextBox2.Text <> "" Then
                        If KKK.ToLower.Contains(TextBox2.Text.ToLower) Or truval.ToLower.Contains(TextBox2.Text.ToLower) Then
                            Registry.Users.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBox2.Text = "" Then
                        Registry.Users.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            ElseIf HHIVR = "HKLM" Then
                Try
                    If TextBox2.Text <> "" Then
                        If KKK.ToLower.Contains(TextBox2.Text.ToLower) Or truval.ToLower.Contains(TextBox2.Text.ToLower) Then
                            Registry.LocalMachine.DeleteSubKeyTree(KKK)
                        End If
                    ElseIf TextBox2.Text = "" Then
                        Registry.LocalMachine.DeleteSubKeyTree(KKK)
                    End If
                    HHIVR = ""
                    KKK = ""
                    vval = ""
                    truval = ""
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list is cleared so JunkRegFinder starts from nothing. DoEvents lets the form repaint
    ''' between the finder and the backup-and-delete steps.
    ''' </summary>
    Public Sub RegDelFromMainForm()
        ListOfJunkRegForMain.Clear()
        JunkRegFinder()
        Application.DoEvents()
        ContinueDelFromMain()
    End Sub

    Private Sub ContinueDelFromMain()
        ' MainBackUp runs before any deletion step. The one-second sleep blocks the interface
        ' thread before deletion begins.
        MainBackUp()
        Application.DoEvents()
        Thread.Sleep(1000)
        SecondContinueDel()
    End Sub

    Private Sub SecondContinueDel()
        FinishDelFromMain()
    End Sub

    ''' <summary>
    ''' Each entry is a string array: element 0 is the prefixed key such as "HKLM: Software\X",
    ''' element 1 the value name and element 2 the data. Missing elements become "". Example:
    ''' {"HKLM: Software\X", "Empty"} gives kkkey "Software\X" and vlname "", so the whole key tree
    ''' is targeted, subject to the search-box check. Prefixes other than the four are skipped.
    ''' </summary>
    Private Sub FinishDelFromMain()
        For Each REGdatalineI As String() In ListOfJunkRegForMain
            Dim linecount As Integer = REGdatalineI.Count
            Dim wrapkey1 As String = REGdatalineI(0)
            Dim vlname1, secvalu1 As String
            If linecount >= 2 Then vlname1 = REGdatalineI(1) Else vlname1 = ""
            If linecount >= 3 Then secvalu1 = REGdatalineI(2) Else secvalu1 = ""

            wrapkey = wrapkey1
            ' Substring(6) strips the prefix, including its trailing space, that
            ' CurReturnShortHiveCurr produces.
            kkkey = wrapkey.Substring(6)
            ' "Invalid" and "Empty" are placeholders for no value name. Turning them into ""
            ' switches DeleteHKCUJunkReg to whole-key deletion.
            If vlname1 = "Invalid" Or vlname1 = "Empty" Then vlname = "" Else vlname = vlname1
            If secvalu1 = "Invalid" Or secvalu1 = "Empty" Then secvalu = "" Else secvalu = secvalu1

            If wrapkey.StartsWith("HKCU: ") = True Then
                DeleteHKCUJunkReg("HKCU", kkkey, vlname, secvalu)
            ElseIf wrapkey.StartsWith("HKCR: ") = True Then
                DeleteHKCUJunkReg("HKCR", kkkey, vlname, secvalu)
            ElseIf wrapkey.StartsWith("HKUS: ") = True Then
                DeleteHKCUJunkReg("HKUS", kkkey, vlname, secvalu)
            ElseIf wrapkey.StartsWith("HKLM: ") = True Then
                DeleteHKCUJunkReg("HKLM", kkkey, vlname, secvalu)
            End If
        Next
        RemoveMouseEnterHandlers()
        REGYCln()
    End Sub

#End Region

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        StartSearchThruReg()
    End Sub

    ''' <summary>
    ''' Button12's caption is the only state that separates Search from Stop. Searching with an
    ''' empty TextBox2 does nothing.
    ''' </summary>
    Private Sub StartSearchThruReg()
        If Button12.Text = "Search" Then
            If TextBox2.Text <> "" Then
                DataGridView1.Rows.Clear()
                qwr = TextBox2.Text.ToLower
                FIXFIN = 0
                ' All four threads are created each time, but only the checked ones are started
                ' below.
                SearchJRegCurentUser = New Thread(AddressOf SearchCurrentUserHive)
                SearchJRegCurentUser.IsBackground = True
                SearchJRegCurentUser.Priority = ThreadPriority.Highest
                SearchJRegUsers = New Thread(AddressOf SearchUsersHive)
                SearchJRegUsers.IsBackground = True
                SearchJRegUsers.Priority = ThreadPriority.Highest
                SearchJRegRoot = New Thread(AddressOf SearchClassesRootHive)
                SearchJRegRoot.IsBackground = True
                SearchJRegRoot.Priority = ThreadPriority.Highest
                SearchJRegLocalMachine = New Thread(AddressOf SearchLocalMachineHive)
                SearchJRegLocalMachine.IsBackground = True
                SearchJRegLocalMachine.Priority = ThreadPriority.Highest
                ' An unchecked hive is counted as finished at once, so only started hives need to
                ' report through HiveSearchDone for FIXFIN to reach 4.
                If CheckBox13.CheckState = CheckState.Checked Then
                    SearchJRegCurentUser.Start()
                Else
                    FIXFIN += 1
                End If
                If CheckBox15.CheckState = CheckState.Checked Then
                    SearchJRegUsers.Start()
                Else
                    FIXFIN += 1
                End If
                If CheckBox16.CheckState = CheckState.Checked Then
                    SearchJRegRoot.Start()
                Else
                    FIXFIN += 1
                End If
                If CheckBox17.CheckState = CheckState.Checked Then
                    SearchJRegLocalMachine.Start()
                Else
                    FIXFIN += 1
                End If
                ' With no hive checked, FIXFIN ends at 4 but the button never switches to Stop, so
                ' the form stays ready to search.
                If CheckBox13.CheckState = CheckState.Checked Or CheckBox15.CheckState = CheckState.Checked Or CheckBox16.CheckState = CheckState.Checked Or CheckBox17.CheckState = CheckState.Checked Then
                    RegSearchTime.Reset()
                    Label11.Text = "00:00:00:000"
                    Label11.Visible = True
                    RegSearchTime.Start()
                    Timer9.Start()
                    Button12.Text = "Stop"
                    Button12.ForeColor = Color.Red
                    Label9.Visible = True
                    Label9.Text = "0 entries found"
                    AddwMouseEnterHandlers()
                End If
            End If
        ElseIf Button12.Text = "Stop" Then
            ' FIXFIN is left as it is here; the next search resets it to 0.
            AliveThreadForceAbort()
            Timer9.Stop()
            RegSearchTime.Stop()
            Button12.Text = "Search"
            Button12.ForeColor = Color.MediumSeaGreen
            RemoveMouseEnterHandlers()
        End If
    End Sub

    ''' <summary>
    ''' One search thread a hive, each walking its hive for the shared query qwr.
    ''' </summary>
    Private Sub SearchCurrentUserHive()
        ' The thread reads qwr when it runs, which is the value set just before the threads were
        ' started.
        SeaRegCUR(Registry.CurrentUser, qwr)
    End Sub
    Private Sub SearchUsersHive()
        SeaRegCUR(Registry.Users, qwr)
    End Sub
    Private Sub SearchClassesRootHive()
        SeaRegCUR(Registry.ClassesRoot, qwr)
    End Sub
    Private Sub SearchLocalMachineHive()
        SeaRegCUR(Registry.LocalMachine, qwr)
    End Sub

    ''' <summary>
    ''' Queued when a hive's walk ends. On the interface thread it counts that hive; FIXFIN already
    ''' holds the unchecked ones, so at 4 every hive is done and the search is closed and sorted.
    ''' </summary>
    Private Sub HiveSearchDone(ByVal state As Object)
        ' Invoke is synchronous, so every increment of FIXFIN happens on the interface thread, one
        ' call at a time. If Invoke fails, the completion is not counted.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New WaitCallback(AddressOf HiveSearchDone), state)
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        FIXFIN += 1
        If FIXFIN = 4 Then
            RegSearchTime.Stop()
            Timer9.Stop()
            Button12.Text = "Search"
            Button12.ForeColor = Color.MediumSeaGreen
            RemoveMouseEnterHandlers()
            ' Hits are sorted only after every hive is counted, so rows appended later by a
            ' running thread cannot disturb the sort.
            DataGridView1.Sort(New RowComparer(SortOrder.Ascending))
            ClearRowSelection()
        End If
    End Sub

    ''' <summary>
    ''' Each hive thread is aborted in its own Try, so one that was never started does not keep the
    ''' others running.
    ''' </summary>
    Private Sub AliveThreadForceAbort()
        ' Before the first search these fields are Nothing. The Try also absorbs the resulting
        ' exception, so the loop continues.
        For Each hivethread As Thread In New Thread() {SearchJRegCurentUser, SearchJRegUsers, SearchJRegRoot, SearchJRegLocalMachine}
            Try
                If hivethread.IsAlive Then hivethread.Abort()
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes the right-clicked row from the registry as DeleteJunkRegistryKEY deletes each row:
    ''' the value under kdel in the hive that the row's prefix names, or the whole key when the row
    ''' names no value ("Invalid" and "Empty" stand for none). Then the row is dropped.
    ''' </summary>
    Private Sub DeleteSelectedValueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedValueToolStripMenuItem.Click
        ' ridx, kdel, ItemToDelete and RightClickRegValToDel come from the right-click. Cell 3 is
        ' the value-data column that wd fills.
        Dim valnm As String = RightClickRegValToDel
        Dim valdata As String = DataGridView1.Rows(ridx).Cells(3).Value.ToString
        If valnm = "Invalid" Or valnm = "Empty" Then valnm = ""
        If valdata = "Invalid" Or valdata = "Empty" Then valdata = ""
        ' The first four characters of the prefixed path, e.g. "HKLM" from "HKLM: Software\X",
        ' select the hive.
        DeleteHKCUJunkReg(ItemToDelete.Substring(0, 4), kdel, valnm, valdata)
        DataGridView1.Rows.RemoveAt(ridx)
        ' The count label is refreshed after the row is gone, so it reflects the remaining rows.
        Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"
    End Sub

    ''' <summary>
    ''' The full hive name maps to a 6-character prefix, with the trailing space included.
    ''' FinishDelFromMain relies on this through StartsWith and Substring(6). SeaRegCUR walks every
    ''' hive, so the other three names map through their own functions; any other input is
    ''' returned unchanged.
    ''' </summary>
    Public Shared Function CurReturnShortHiveCurr(ByVal HVcur As String) As String
        If HVcur = "HKEY_CURRENT_USER" Then
            HVcur = "HKCU: "
        Else
            ' The three mappers are chained so that at most one of them matches. Example:
            ' "HKEY_USERS" passes Rot unchanged, becomes "HKUS: " in Us, and LM leaves it as is.
            HVcur = LMReturnShortHiveLM(UsReturnShortHiveUs(RotReturnShortHiveRot(HVcur)))
        End If
        Return HVcur
    End Function
    Public Shared Function RotReturnShortHiveRot(ByVal HVrot As String) As String
        If HVrot = "HKEY_CLASSES_ROOT" Then
            HVrot = "HKCR: "
        End If
        Return HVrot
    End Function
    Public Shared Function UsReturnShortHiveUs(ByVal HVusr As String) As String
        If HVusr = "HKEY_USERS" Then
            HVusr = "HKUS: "
        End If
        Return HVusr
    End Function
    Public Shared Function LMReturnShortHiveLM(ByVal HVLM As String) As String
        If HVLM = "HKEY_LOCAL_MACHINE" Then
            HVLM = "HKLM: "
        End If
        Return HVLM
    End Function

    ''' <summary>
    ''' Appends a hit with an empty first column and refreshes the count label. It touches controls
    ''' directly, so it must run on the interface thread. Update forces the grid to repaint at once.
    ''' </summary>
    Private Sub wd(ByVal keyPath As String, ByVal valueName As String, ByVal valueData As String)
        Me.DataGridView1.Rows.Add("", keyPath, valueName, valueData)
        Me.DataGridView1.Update()
        Me.Label9.Text = Me.DataGridView1.Rows.Count.ToString + " entries found"
    End Sub


End Class
End Namespace
