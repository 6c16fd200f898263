' Runs the system-information page: InsertInfo stops earlier background work, empties the staging
' list newLST and the target ListView, then asks W8_Main_Info to start a WMI data thread for a
' category key. Results gathered in newLST are copied into the active list (actlist) by
' LVWClone.MainClone, and EndWork then restores the idle state and re-enables the category
' buttons. The text of LabelWait works as a shared state flag: "Wait..." while a query runs,
' "Wait...Or..." once the stop button is shown, and "OK" when idle. tgwmStopper is set to 1 to ask
' work to stop and back to 0 just before a new query starts. Main must run first so buttonList and
' the columns of newLST exist before any query.
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports W8_Sidebar.TryGetWMIdata

Namespace W8_Sidebar
Module MySysInfos

    ''' <summary>
    ''' Window message sent by ExpandCBX; a nonzero wParam opens the drop-down list, and zero would
    ''' close it.
    ''' </summary>
    Const CB_SHOWDROPDOWN As Integer = &H14F

    Public Sub Main()

        MYLoading()
    End Sub

    ''' <summary>
    ''' ShowStopTHRButton does nothing until this counter reaches 30; InsertInfo and
    ''' ShowStopTHRButton both reset it to 0.
    ''' </summary>
    Public forceTimChecker As Integer


    Public buttCheck As Integer
    Dim CmbxList As New List(Of ComboBox)

    ''' <summary>
    ''' This combo is never added to CmbxList, so passing it to ClearCombo resets every registered
    ''' combo with no exception.
    ''' </summary>
    Public falseCmbx As New ComboBox

    Dim buttonList As New List(Of Button)
    ''' <summary>
    ''' InsertInfo empties both lists before each query; thrdZlst is only cleared here, and
    ''' StopRunningBkThread and CheckIfNoThreadRunning walk it.
    ''' </summary>
    Public zRunLst As New List(Of ListView)
    Public thrdZlst As New List(Of Threading.Thread)

    ''' <summary>
    ''' This is the ListView that receives results. InsertInfo points it at the caller's list, and
    ''' it is Nothing between a failed or finished setup and the next query.
    ''' </summary>
    Public actlist As New ListView
    Dim runningThreadCounter As Integer
    Dim clTryCKer As Integer
    ''' <summary>
    ''' Handles only two label states. With "Wait..." it moves to "Wait...Or..." and shows the stop
    ''' button; with "OK" it hides the button. Both branches stop TimerForceStopTHR. Any other text,
    ''' including "Wait...Or...", leaves everything unchanged.
    ''' </summary>
    Public Sub ShowStopTHRButton()
        ' With a count of 29 this exits; from 30 on the label is examined.
        If forceTimChecker < 30 Then Exit Sub
        If W8_Main_Info.LabelWait.Text = "Wait..." Then


            buttCheck = 0

            ' Changing the text keeps later calls from entering this branch again, so the stop
            ' button is revealed once per query.
            W8_Main_Info.LabelWait.Text = "Wait...Or..."
            W8_Main_Info.ButtonStopSearch.Visible = True


            EnableComboButtons()
            forceTimChecker = 0
            Application.DoEvents()

            W8_Main_Info.TimerForceStopTHR.Stop()

        ElseIf W8_Main_Info.LabelWait.Text = "OK" Then
            EnableComboButtons()
            W8_Main_Info.ButtonStopSearch.Visible = False
            buttCheck = 0
            forceTimChecker = 0
            EnableComboButtons()
            Application.DoEvents()
            W8_Main_Info.TimerForceStopTHR.Stop()


        End If



    End Sub

    Private Sub DisableComboButtons()
        Try
            If buttonList.Count > 0 Then
                For Each bt As Button In buttonList
                    bt.Enabled = False
                Next
            End If

        Catch ex As Exception
        End Try

    End Sub

    Public Sub EnableComboButtons()
        Try
            If buttonList.Count > 0 Then
                For Each bt As Button In buttonList
                    bt.Enabled = True
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only re-enables buttons. Buttons disabled by InsertInfo stay off until something sets the
    ''' label back to "OK", for example EndWork.
    ''' </summary>
    Public Sub WatchForEnabledButtons()
        If W8_Main_Info.LabelWait.Text = "OK" Then
            EnableComboButtons()
        End If
    End Sub

    Public Sub ExpandCBX(cbx As ComboBox)

        ' Focus goes to the combo first, so the drop-down opens on the control the user is now on.
        cbx.Select()
        cbx.Focus()
        Dim act As ComboBox = cbx

        NativeMethods.SendMessage(cbx.Handle, CB_SHOWDROPDOWN, CType(-1, IntPtr), CType(0, IntPtr))

        act = Nothing

    End Sub

    Public Sub RemoveNullValue(ByRef lst As ListView)
        ' Each item needs at least two subitems, or SubItems(1) throws; only an exact text match
        ' is removed.
        For Each item As ListViewItem In lst.Items
            If item.SubItems(1).Text = "No Information available" Then
                item.Remove()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the selection of every registered combo except MyCombo, so only one category shows a
    ''' choice. Any exception is swallowed.
    ''' </summary>
    Public Sub ClearCombo(ByRef MyCombo As ComboBox)

        Try


            For Each cmbx As ComboBox In CmbxList
                If cmbx IsNot MyCombo Then
                    cmbx.SelectedIndex = -1
                End If
            Next
        Catch ex As Exception
        End Try


    End Sub

    Private Sub ChargeCMBXList()
        CmbxList.Add(W8_Main_Info.cmbxHardware)
        CmbxList.Add(W8_Main_Info.cmbxStorage)
        CmbxList.Add(W8_Main_Info.cmbxMemory)
        CmbxList.Add(W8_Main_Info.cmbxNetwork)
        CmbxList.Add(W8_Main_Info.cmbxSystemInfo)
        CmbxList.Add(W8_Main_Info.cmbxUserAccount)
        CmbxList.Add(W8_Main_Info.cmbxDeveloper)
    End Sub
    ''' <summary>
    ''' Puts the page back to its default: no combo selection and all seven checkboxes checked.
    ''' InsertInfo uses it when a query cannot start.
    ''' </summary>
    Private Sub ClearSetCBX()
        ChargeCMBXList()
        W8_Main_Info.cmbxHardware.SelectedIndex = -1
        W8_Main_Info.cmbxStorage.SelectedIndex = -1
        W8_Main_Info.cmbxMemory.SelectedIndex = -1
        W8_Main_Info.cmbxNetwork.SelectedIndex = -1
        W8_Main_Info.cmbxSystemInfo.SelectedIndex = -1
        W8_Main_Info.cmbxUserAccount.SelectedIndex = -1
        W8_Main_Info.cmbxDeveloper.SelectedIndex = -1
        W8_Main_Info.chkHardware.CheckState = CheckState.Checked
        W8_Main_Info.chkDataStorage.CheckState = CheckState.Checked
        W8_Main_Info.chkMemory.CheckState = CheckState.Checked
        W8_Main_Info.chkNetwork.CheckState = CheckState.Checked
        W8_Main_Info.chkSystemInfo.CheckState = CheckState.Checked
        W8_Main_Info.chkUserAccount.CheckState = CheckState.Checked
        W8_Main_Info.chkDeveloper.CheckState = CheckState.Checked

    End Sub

    ''' <summary>
    ''' Shutdown order matters. The stop flag and a message pump come first, then the WMI provider
    ''' is ended, threads are stopped, the watch timer is halted and the searcher is disposed. Only
    ''' after that does EndWork run, and the lists are emptied afterwards. Any failure skips the
    ''' remaining steps but still reaches GC.Collect.
    ''' </summary>
    Public Sub MYClosing()

        tgwmStopper = 1
        Application.DoEvents()
        ClearCombo(falseCmbx)
        Try
            tgwmStopper = 1

            W8_Main_Info.TryKillMySysInfosWMIProvider()
            StopRunningBkThread()
            W8_Main_Info.TimerWatchButtons.Stop()
            EndOfUpdateLst()





            ' Ends the update batch on actlist and resets the labels while actlist still refers to
            ' a list.
            EndWork(True)

            Dim xz As Boolean = CleaningProvizLVWs(newLST)

            W8_Main_Info.TryKillMySysInfosWMIProvider()

            ' Once emptied, the enable and disable helpers loop over nothing until ButtonsListFill
            ' runs again.
            CmbxList.Clear()
            buttonList.Clear()

        Catch ex As Exception

        End Try

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Collects the category buttons and sets up the list that the WMI queries fill.
    ''' </summary>
    Private Sub MYLoading()
        ButtonsListFill()
        ConstructLSTVrt()
    End Sub

    Private Sub ButtonsListFill()

        ' Rebuilding from empty means a repeated load never registers the same button twice.
        buttonList.Clear()
        Dim btinls() As String = New String() {"btnHardware", "btnStorage", "btnMemory", _
                                               "btnNetwork", "btnSystemInfo", "btnUserAccount", "btnDeveloper"}
        If buttonList.Count = 0 Then


            ' GetNextControl is called on the form, so the walk starts at TabPageSysInfos and
            ' continues in tab order through every later control on the form until it returns
            ' Nothing.
            Dim ctrl As Control = W8_Main_Info.GetNextControl(W8_Main_Info.TabMainInfo.TabPages("TabPageSysInfos"), True)
            While ctrl IsNot Nothing
                For Each s As String In btinls
                    If ctrl.Name = s Then
                        ' There is no Try here: a control with one of these names that is not a
                        ' Button makes DirectCast throw out of MYLoading.
                        buttonList.Add(DirectCast(ctrl, Button))


                    End If
                Next
                ctrl = W8_Main_Info.GetNextControl(ctrl, True)
            End While


        End If


    End Sub

    ''' <summary>
    ''' MainClone reads each staged item's group, so grouping must be on. The columns are added only
    ''' at load, and calling this again would add duplicate columns.
    ''' </summary>
    Private Sub ConstructLSTVrt()

        newLST.Columns.Add("Column1")
        newLST.Columns.Add("Column2")
        newLST.FullRowSelect = True
        newLST.View = View.Details
        newLST.BackColor = Drawing.Color.Ivory
        newLST.ShowGroups = True
    End Sub

    ''' <summary>
    ''' Process.Dispose releases this program's Process objects for every WmiPrvSE instance; it does
    ''' not end those processes.
    ''' </summary>
    Public Sub DisposeWMIProviderProcess()
        Try
            Dim prcts() As Process = Process.GetProcesses()
            For Each prct As Process In prcts
                If prct.ProcessName = "WmiPrvSE" Then
                    Try
                        prct.Dispose()
                    Catch ex As Exception

                    End Try

                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Sub StopRunningBkThread()

        ' Runs whenever threads are registered or a query is not idle, even if thrdZlst is empty.
        If thrdZlst.Count > 0 Or W8_Main_Info.LabelWait.Text <> "OK" Then

            tgwmStopper = 1
            DisposeWMIProviderProcess()
            Application.DoEvents()

            Try
                For Each thr As Threading.Thread In thrdZlst

                    ' A thread that is sleeping or waiting reports WaitSleepJoin, not Running, so
                    ' it skips this block and is caught by the IsAlive check below.
                    If thr.ThreadState = ThreadState.Running Then
                        Try
                            thr.Interrupt()
                            thr.Abort()
                        Catch ex As Exception
                        End Try
                    End If


                    Application.DoEvents()
                    If thr.IsAlive = True Then
                        Try
                            thr.Abort()
                        Catch ex As Exception
                        End Try
                        Application.DoEvents()
                    End If

                Next
            Catch ex As Exception
                W8_Main_Info.Refresh()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' If wmisearcher is already Nothing, Dispose throws and the error is swallowed, so repeated
    ''' calls are harmless. The 100 ms sleep blocks the UI thread.
    ''' </summary>
    Public Sub EndOfUpdateLst()
        Try
            wmisearcher.Dispose()


        Catch ex As Exception
        End Try
        wmisearcher = Nothing
        Application.DoEvents()

        Threading.Thread.Sleep(100)
    End Sub

    ''' <summary>
    ''' Returns True when at least one registered thread is in the Running state, and False when
    ''' none is. Callers treat False as "nothing running". Example: three threads with one Running
    ''' give a counter of 1, so the result is True.
    ''' </summary>
    Public Function CheckIfNoThreadRunning() As Boolean
        runningThreadCounter = 0
        If thrdZlst.Count > 0 Then
            For Each thr As Threading.Thread In thrdZlst

                If thr.ThreadState = ThreadState.Running Then
                    runningThreadCounter += 1

                End If
            Next
        Else
            runningThreadCounter = 0
        End If

        If runningThreadCounter = 0 Then
            Return False
        Else
            Return True
        End If


    End Function


    ''' <summary>
    ''' Makes at most two clearing attempts with a refresh and a 200 ms pause between them. Every
    ''' path returns True, so callers cannot tell whether the lists really emptied.
    ''' </summary>
    Public Function CleaningProvizLVWs(ByRef plsv As ListView) As Boolean

        clTryCKer = 0

        If SecondCleaningProvizLVWs(plsv) = True Then
            Return True
        Else
            ' After one failed attempt clTryCKer is 1, so this condition holds.
            If clTryCKer <= 2 Then
                W8_Main_Info.Refresh()
                Threading.Thread.Sleep(200)
                Dim ax As Boolean = SecondCleaningProvizLVWs(plsv)

                Return True
            Else
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' Each clear has its own Try, so a failure on one list, such as actlist being Nothing, does
    ''' not skip the others. The check afterwards counts a Nothing list as empty.
    ''' </summary>
    Private Function SecondCleaningProvizLVWs(ByRef plsv As ListView) As Boolean
        clTryCKer += 1
        Dim cl1 As Boolean = False

        Dim cl2 As Boolean = False

        Try
            actlist.Groups.Clear()

        Catch ex As Exception
        End Try
        Try

            plsv.Groups.Clear()
        Catch ex As Exception
        End Try
        Try

            actlist.Items.Clear()
        Catch ex As Exception
        End Try
        Try

            plsv.Items.Clear()
        Catch ex As Exception
        End Try

        Try

            W8_Main_Info.errorTxTbox.Text = ""
        Catch ex As Exception
        End Try

        If actlist Is Nothing OrElse actlist.Items.Count = 0 Then
            cl1 = True
        Else
            cl1 = False
        End If


        If plsv Is Nothing OrElse plsv.Items.Count = 0 Then
            cl2 = True
        Else
            cl2 = False
        End If

        If cl1 = True And cl2 = True And W8_Main_Info.errorTxTbox.Text = "" Then
            Return True
        Else
            Return False
        End If


    End Function
    ''' <summary>
    ''' Stops the workers and disposes the searcher. Only if no thread reports Running does it open
    ''' an update batch on actlist and copy the staged results; EndWork, reached through MainClone,
    ''' closes that batch.
    ''' </summary>
    Public Sub StopCloneThreadFormat()
        buttCheck = 1


        StopRunningBkThread()
        Application.DoEvents()
        EndOfUpdateLst()
        Application.DoEvents()
        Threading.Thread.Sleep(100)
        If CheckIfNoThreadRunning() = False Then

            If actlist IsNot Nothing Then actlist.BeginUpdate()

            LVWClone.MainClone(False)
        End If

    End Sub

    ''' <summary>
    ''' lst must not be Nothing, because the first Clear runs outside the Try. On success the
    ''' caller's list becomes actlist, the label reads "Wait..." and the WMI thread is started with
    ''' Key and DontInsertNull.
    ''' </summary>
    Public Sub InsertInfo(Key As String, ByRef lst As ListView, DontInsertNull As Boolean)


        lst.Items.Clear()
        Try
            W8_Main_Info.TimerWatchButtons.Stop()

            DisableComboButtons()


            StopRunningBkThread()

            EndOfUpdateLst()


            ' Staging and previous results are cleared while actlist still points at the previous
            ' list.
            Dim qz As Boolean = CleaningProvizLVWs(newLST)

            actlist = Nothing

            forceTimChecker = 0
            ' False means no registered thread is in the Running state, so a new query may start.
            If CheckIfNoThreadRunning() = False Then
                W8_Main_Info.errorTxTbox.Text = ""
                W8_Main_Info.LabelWait.Text = "OK"
                Try
                    If lst IsNot Nothing = True Then
                        zRunLst.Clear()
                        thrdZlst.Clear()
                        lst.Select()


                        buttCheck = 0

                        lst.Items.Clear()

                        Application.DoEvents()

                        actlist = New ListView
                        actlist = lst

                        tgwmStopper = 0

                        zRunLst.Add(lst)

                        W8_Main_Info.myprobTxTbox.Text = "Wait..."

                        If W8_Main_Info.myprobTxTbox.Text = "Wait..." Then

                            ' "Wait..." is the text ShowStopTHRButton looks for before offering
                            ' the stop button.
                            W8_Main_Info.LabelWait.Text = "Wait..."
                            W8_Main_Info.TimerWatchButtons.Start()
                            W8_Main_Info.CreateWMIDataThread(Key, DontInsertNull)
                        Else
                            ClearSetCBX()
                            Application.DoEvents()
                            EnableComboButtons()
                            W8_Main_Info.Refresh()
                        End If

                    End If

                Catch ex As Exception
                    ClearSetCBX()
                    EnableComboButtons()
                    Application.DoEvents()
                    W8_Main_Info.Refresh()
                End Try

            Else
                ' Reached when a thread still reports Running after the stop attempt; the buttons
                ' are re-enabled and the form is disposed.
                EnableComboButtons()
                Application.DoEvents()
                W8_Main_Info.Refresh()
                W8_Main_Info.Dispose()


            End If
        Catch ex As Exception
            ' Any failure during setup returns the page to the idle "OK" state with no active
            ' list.
            EnableComboButtons()

            Application.DoEvents()
            W8_Main_Info.errorTxTbox.Text = ""
            W8_Main_Info.LabelWait.Text = "OK"
            zRunLst.Clear()
            buttCheck = 0
            actlist = Nothing


            Application.DoEvents()
            W8_Main_Info.Refresh()

        End Try

    End Sub



    ''' <summary>
    ''' Adds a group keyed and titled sr on every call. Groups(sr) returns the first group with that
    ''' key, so items sharing a name gather in the earliest such group, and the new group is used
    ''' only if that header differs. If actlist is Nothing the item is dropped silently.
    ''' </summary>
    Public Sub actlstInvok(item As ListViewItem, grp As ListViewGroup, sr As String)

        Try
            grp = actlist.Groups.Add(sr.Clone, sr.Clone)
            If actlist.Groups(sr).Header = sr Then
                item.Group = actlist.Groups(sr)
                actlist.Items.Add(item)
            Else
                item.Group = grp
                actlist.Items.Add(item)
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' EndUpdate runs outside any Try and is skipped when actlist is Nothing. The "OK" texts set here
    ''' are what ShowStopTHRButton and WatchForEnabledButtons test for.
    ''' </summary>
    Public Sub EndWork(disableBuff As Boolean)
        ' This is paired with the BeginUpdate in StopCloneThreadFormat; skipping it would leave
        ' the list frozen.
        If actlist IsNot Nothing Then actlist.EndUpdate()
        Try

            actlist.Select()
        Catch ex As Exception
        End Try

        Try
            ' ListView.Clear removes the columns added by ConstructLSTVrt as well as the items.
            newLST.Clear()

        Catch ex As Exception
        End Try

        Try
            W8_Main_Info.myprobTxTbox.Text = "OK"
        Catch ex As Exception

        End Try
        Try

            W8_Main_Info.LabelWait.Text = "OK"
        Catch ex As Exception
        End Try
        Try
            W8_Main_Info.errorTxTbox.Text = ""
        Catch ex As Exception

        End Try

        EnableComboButtons()
        Application.DoEvents()
        DisposeWMIProviderProcess()

        GC.Collect()

    End Sub

    ''' <summary>
    ''' The private constructor leaves MainClone, a shared method, as the only entry point.
    ''' </summary>
    Public Class LVWClone

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each staged item is cloned before it is added, because a ListViewItem can belong to only
        ''' one ListView. Both values of bgupdat copy the same way; the flag only sets the item cap
        ''' and the argument passed to EndWork (its negation).
        ''' </summary>
        Public Shared Sub MainClone(bgupdat As Boolean)
            Try


                For i As Integer = 0 To newLST.Items.Count - 1 Step 1


                    Dim grp As ListViewGroup = Nothing

                    Dim itemClon As ListViewItem = newLST.Items(i)
                    Dim grname As ListViewGroup = itemClon.Group
                    ' An item with no group makes this throw outside the inner Try. The outer
                    ' Catch then ends the copy early but still calls EndWork.
                    Dim grnam As String = grname.Name
                    Dim item As ListViewItem = DirectCast(itemClon.Clone, ListViewItem)
                    Try

                        If bgupdat = True Then
                            actlstInvok(item, grp, grnam)
                        ElseIf bgupdat = False Then
                            actlstInvok(item, grp, grnam)
                        End If
                        grp = Nothing
                        itemClon = Nothing
                        grname = Nothing
                        item = Nothing
                        If bgupdat = False Then
                            ' The check comes after index i is copied, so with 8000 staged items
                            ' indices 0 through 5000 are copied, 5001 items in all.
                            If i >= 5000 Then Exit For
                        End If
                    Catch ex As Exception

                    Finally

                        grp = Nothing
                        itemClon = Nothing
                        grname = Nothing
                        item = Nothing

                    End Try


                Next
                If bgupdat = True Then
                    EndWork(False)
                ElseIf bgupdat = False Then

                    EndWork(True)

                End If

            Catch ex As Exception
                If bgupdat = True Then
                    EndWork(False)
                ElseIf bgupdat = False Then

                    EndWork(True)

                End If

            End Try
        End Sub

    End Class


    ''' <summary>
    ''' The base list-view message value plus offsets for setting (54) and reading (55) the extended
    ''' style.
    ''' </summary>
    Public Enum ListViewMessages
        First = &H1000
        SetExtendedStyle = First + 54
        GetExtendedStyle = First + 55
    End Enum

    ''' <summary>
    ''' Single-bit flags meant to be combined with Or into one extended-style value.
    ''' </summary>
    Public Enum ListViewExtendedStyles

        GridLines = &H1

        SubItemImages = &H2

        CheckBoxes = &H4

        TrackSelect = &H8

        HeaderDragDrop = &H10

        FullRowSelect = &H20


        OneClickActivate = &H40

        TwoClickActivate = &H80

        FlatsB = &H100

        Regional = &H200

        InfoTip = &H400

        UnderlineHot = &H800

        UnderlineCold = &H1000

        MultilWorkAreas = &H2000

        LabelTip = &H4000

        BorderSelect = &H8000


        DoubleBuffer = &H10000

        HideLabels = &H20000

        SingleRow = &H40000

        SnapToGrid = &H80000

        SimpleSelect = &H100000
    End Enum


    ''' <summary>
    ''' Every method here reads the current extended style, changes some bits and writes the whole
    ''' value back, so bits it does not touch are kept.
    ''' </summary>
    Public NotInheritable Class ListViewHelper

        Private Sub New()
        End Sub

        '   Sets Exstyle

        Public Shared Sub SetExtendedStyle(control As Control, exStyle As ListViewExtendedStyles)

            Dim styles As ListViewExtendedStyles

            styles = CType(CInt(NativeMethods.SendMessage(control.Handle, ListViewMessages.GetExtendedStyle, CType(0, IntPtr), CType(0, IntPtr))), ListViewExtendedStyles)

            ' Or only adds bits. For example, &H20 Or GridLines (&H1) gives &H21.
            styles = styles Or exStyle


            NativeMethods.SendMessage(control.Handle, ListViewMessages.SetExtendedStyle, CType(0, IntPtr), CType(CInt(styles), IntPtr))
        End Sub


        Public Shared Sub EnableDoubleBuffer(control As Control)
            Dim styles As ListViewExtendedStyles

            styles = CType(CInt(NativeMethods.SendMessage(control.Handle, ListViewMessages.GetExtendedStyle, CType(0, IntPtr), CType(0, IntPtr))), ListViewExtendedStyles)
            ' Turns on both DoubleBuffer and BorderSelect in a single write.
            styles = styles Or ListViewExtendedStyles.DoubleBuffer Or ListViewExtendedStyles.BorderSelect
            NativeMethods.SendMessage(control.Handle, ListViewMessages.SetExtendedStyle, CType(0, IntPtr), CType(CInt(styles), IntPtr))


        End Sub

        Public Shared Sub DisableDoubleBuffer(control As Control)
            Dim styles As ListViewExtendedStyles

            styles = CType(CInt(NativeMethods.SendMessage(control.Handle, ListViewMessages.GetExtendedStyle, CType(0, IntPtr), CType(0, IntPtr))), ListViewExtendedStyles)

            ' Subtracting (styles And flag) clears the bit only when it is set. For example,
            ' &H18020 minus &H10000 gives &H8020, then the next line gives &H20; an absent bit
            ' gives 0, and the value is unchanged.
            styles = CType(CInt(styles) - CInt(styles And ListViewExtendedStyles.DoubleBuffer), ListViewExtendedStyles)
            styles = CType(CInt(styles) - CInt(styles And ListViewExtendedStyles.BorderSelect), ListViewExtendedStyles)

            NativeMethods.SendMessage(control.Handle, ListViewMessages.SetExtendedStyle, CType(0, IntPtr), CType(CInt(styles), IntPtr))
        End Sub

    End Class

End Module
End Namespace
