' Shows system information in seven category tabs, each with a combo box, a button, a hide-empty
' check box and a ListView. Picking an item stops any running query, clears the lists and calls
' InsertInfo. InsertInfo starts a background thread that runs WorkWMIdata with the key "Win32_"
' plus the item and the staging list newLST. When that work returns, control goes back to the UI
' thread, where LVWClone.MainClone copies each staged item into the target list actlist and
' EndWork restores the idle "OK" state. Progress and errors travel through two shared text boxes
' whose handlers update LabelWait and errLbl, and LabelWait's text drives the timers, the button
' enabling and the stop button. The stop flag tgwmStopper, the thread list thrdZlst and actlist
' are shared by all these paths, so every entry point stops and cleans up before it starts anew.
Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices
Imports W8_Sidebar.TryGetWMIdata


Namespace Gadget1
Public Class MySysInfos
    ''' <summary>
    ''' Window messages and hit-test codes that WndProc uses to make the whole client area act as a
    ''' title bar.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCLIENT As Integer = &H1
    Private Const HTCAPTION As Integer = &H2
    Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3

    Private Delegate Sub cloneStarter(ByVal myLst As ListView, rex As Boolean)
    ''' <summary>
    ''' Matches the signature of actlstInvok, so LVWClone can marshal each copied item onto the UI
    ''' thread with Invoke.
    ''' </summary>
    Public Delegate Sub filActLst(ByVal item As ListViewItem, ByVal grp As ListViewGroup, ByVal sr As String)
    Private Delegate Sub xTHRInvoker()
    Private Delegate Sub txSynk()
    Private Delegate Sub errSynk()
    ''' <summary>
    ''' Counts TimerForceStopTHR ticks since the last reset; at 30 ticks ShowStopTHRButton acts.
    ''' </summary>
    Private forceTimChecker As Integer
    ''' <summary>
    ''' Combo box message that opens or closes the drop-down; a nonzero wParam opens it.
    ''' </summary>
    Private Const CB_SHOWDROPDOWN As Integer = &H14F
    Private Declare Function SendMessage Lib "user32" _
         Alias "SendMessageA" ( _
           ByVal hwnd As IntPtr, _
           ByVal wMsg As Integer, _
           ByVal wParam As Integer, _
           ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' Re-entry guard for ButtonStopSearch. At 0 a click stops the query; StopCloneThreadFormat
    ''' sets it to 1, and further clicks are ignored until some path sets it back to 0.
    ''' </summary>
    Public buttCheck As Integer
    ''' <summary>
    ''' The seven category combo boxes, registered by ChargeCMBXList; ClearCombo resets every entry
    ''' except the one passed in.
    ''' </summary>
    Private CmbxList As New List(Of ComboBox)
    ''' <summary>
    ''' Never added to CmbxList, so passing it to ClearCombo resets every category box.
    ''' </summary>
    Private falseCmbx As New ComboBox

    'The following API should set the theme correctly, and will use the current OS theme
    <DllImport("uxtheme", CharSet:=CharSet.Unicode)> _
    Public Shared Function SetWindowTheme(ByVal hWnd As IntPtr, _
                                       ByVal textSubAppName As String, _
                                       ByVal textSubIdList As String) As Integer
    End Function
    ''' <summary>
    ''' Category buttons found by name in ButtonsListFill; DisableComboButtons and
    ''' EnableComboButtons switch them as a group while a query runs.
    ''' </summary>
    Public buttonList As New List(Of Button)
    ''' <summary>
    ''' These boxes are shared, so handlers added in MYLoading stay attached until the form is
    ''' disposed, and each MYLoading call adds one more. They are the boxes TryGetWMIdata reports
    ''' to, so its "OK" and errors reach LabelWait and errLbl.
    ''' </summary>
    Public Shared myprobTxTbox As TextBox = W8_Main_Info.myprobTxTbox
    Public Shared errorTxTbox As TextBox = W8_Main_Info.errorTxTbox
    ''' <summary>
    ''' Target ListView of the current query; InsertInfo clears this list and then adds the newly
    ''' chosen list.
    ''' </summary>
    Private zRunLst As New List(Of ListView)
    ''' <summary>
    ''' Worker threads started by InsertInfo. StopRunningBkThread aborts them and
    ''' CheckIfNoThreadRunning inspects them, and only InsertInfo empties the list.
    ''' </summary>
    Private thrdZlst As New List(Of Thread)
    Private runningThreadCounter As Integer

    ''' <summary>
    ''' The ListView that currently receives results. InsertInfo points it at the chosen category
    ''' list, actlstInvok adds the clones to it, and EndWork calls EndUpdate on it outside any Try.
    ''' </summary>
    Public actlist As New ListView


    ''' <summary>
    ''' Runs on whichever thread set the shared box's text. LabelWait belongs to this form, so
    ''' Invoke moves the update to the UI thread; exceptions, for example during disposal, are
    ''' swallowed.
    ''' </summary>
    Public Sub myprobTxTboxTextChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If (Me.InvokeRequired) Then
                Invoke(New txSynk(Sub() SyncTxChange(myprobTxTbox.Text)))
            Else
                SyncTxChange(myprobTxTbox.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Number of SecondCleaningProvizLVWs passes since CleaningProvizLVWs last reset it to 0.
    ''' </summary>
    Private clTryCKer As Integer

    Private Sub SyncTxChange(ByRef txs As String)
        LabelWait.Text = txs
    End Sub
    ''' <summary>
    ''' GetNextControl with forward set to True walks every descendant control in tab order, so
    ''' nested controls get the handler as well.
    ''' </summary>
    Private Sub sysAddMouseENHandle()
        Dim ctlz As Control = Me.GetNextControl(Me, True)
        Do Until ctlz Is Nothing
            AddHandler ctlz.MouseEnter, New EventHandler(AddressOf Ctrl_MouseEnSys)
            ctlz = Me.GetNextControl(ctlz, True)
        Loop
    End Sub
    ''' <summary>
    ''' Activates the form when the pointer enters any of its controls, so hovering brings the
    ''' window forward without a click.
    ''' </summary>
    Private Sub Ctrl_MouseEnSys(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As Control = CType(sender, Control)
        If Form.ActiveForm IsNot Me Then
            Activate()
        End If
    End Sub
    ''' <summary>
    ''' Runs only while LabelWait shows something other than "OK": LabelWait_TextChanged starts this
    ''' timer on other text and stops it on "OK".
    ''' </summary>
    Private Sub TimerForceStopTHR_Tick(sender As System.Object, e As System.EventArgs) Handles TimerForceStopTHR.Tick
        forceTimChecker += 1
        ShowStopTHRButton()
    End Sub
    ''' <summary>
    ''' Acts only after 30 ticks. If the status still reads "Wait...", it reveals the stop button
    ''' and re-enables the buttons. If the query has finished, it hides the stop button instead.
    ''' Either way the counter resets and the timer stops.
    ''' </summary>
    Private Sub ShowStopTHRButton()
        If forceTimChecker >= 30 Then
            If LabelWait.Text = "Wait..." Then
                buttCheck = 0
                ' This text change fires LabelWait_TextChanged, whose else branch calls
                ' TimerForceStopTHR.Start, so the Stop call must come after it. Because
                ' "Wait...Or..." no longer equals "Wait...", later passes take neither branch.
                LabelWait.Text = "Wait...Or..."
                ButtonStopSearch.Visible = True
                EnableComboButtons()
                forceTimChecker = 0
                Application.DoEvents()
                TimerForceStopTHR.Stop()
            ElseIf LabelWait.Text = "OK" Then
                EnableComboButtons()
                ButtonStopSearch.Visible = False
                buttCheck = 0
                forceTimChecker = 0
                EnableComboButtons()
                Application.DoEvents()
                TimerForceStopTHR.Stop()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Errors from any button are swallowed; with an empty list nothing changes.
    ''' </summary>
    Private Sub DisableComboButtons()
        Try
            If buttonList.Count > 0 Then
                For Each butts As Button In buttonList
                    butts.Enabled = False
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub EnableComboButtons()
        Try
            If buttonList.Count > 0 Then
                For Each butts As Button In buttonList
                    butts.Enabled = True
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' LabelWait's text is the form's status. "OK" means idle: the buttons are enabled, the colour
    ''' turns green, the stop button hides and the stall timer stops. Any other text means busy: the
    ''' colour turns orange-red and the stall timer starts counting. Assigning the same text again
    ''' does not raise TextChanged.
    ''' </summary>
    Private Sub LabelWait_TextChanged(sender As System.Object, e As System.EventArgs) Handles LabelWait.TextChanged
        If LabelWait.Text = "OK" Then
            EnableComboButtons()
            Application.DoEvents()
            LabelWait.ForeColor = Color.MediumSeaGreen
            EnableComboButtons()
            forceTimChecker = 0
            forceTimChecker = 0
            ButtonStopSearch.Visible = False
            ' CheckIfNoThreadRunning is False when no tracked thread is exactly Running, so the
            ' error box is cleared only in that case and only when newLST holds no items.
            If Not CheckIfNoThreadRunning() Then
                If newLST.Items.Count = 0 Then
                    errorTxTbox.Text = ""
                End If
            End If
            TimerForceStopTHR.Stop()
        Else
            LabelWait.ForeColor = Color.OrangeRed
            TimerForceStopTHR.Start()
        End If
    End Sub
    ''' <summary>
    ''' Safety net while a query runs: whenever the status reads "OK", the buttons are enabled
    ''' again, even if an earlier path left them disabled.
    ''' </summary>
    Private Sub TimerWatchButtons_Tick(sender As System.Object, e As System.EventArgs) Handles TimerWatchButtons.Tick
        WatchForEnabledButtons()
    End Sub
    Private Sub WatchForEnabledButtons()
        If LabelWait.Text = "OK" Then
            EnableComboButtons()
        End If
    End Sub
    ''' <summary>
    ''' Same marshalling as myprobTxTboxTextChange, applied to the error box and errLbl.
    ''' </summary>
    Public Sub errorTxTboxTextChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If (Me.InvokeRequired) Then
                Invoke(New errSynk(Sub() SyncErrorTxChng(errorTxTbox.Text)))
            Else
                SyncErrorTxChng(errorTxTbox.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SyncErrorTxChng(ByRef txs As String)
        ' A thread stopped with Thread.Abort fails with this message, so an aborted query is shown
        ' as a cancellation instead of an error.
        If txs = "Thread was being aborted." Then
            errLbl.Text = "Request Cancelled"
        Else
            errLbl.Text = txs
        End If
    End Sub

    ''' <summary>
    ''' A cancellation shown while the stop button is hidden re-enables the buttons, repaints and
    ''' calls Form1.RestartW8Sidebar.
    ''' </summary>
    Private Sub errLbl_TextChanged(sender As System.Object, e As System.EventArgs) Handles errLbl.TextChanged
        If errLbl.Text = "Request Cancelled" And Not ButtonStopSearch.Visible Then
            EnableComboButtons()
            Me.Refresh()
            Form1.RestartW8Sidebar()
        End If
    End Sub
    ''' <summary>
    ''' Gives the combo focus and sends CB_SHOWDROPDOWN to it. The Boolean True converts to -1,
    ''' which is nonzero and so opens the list.
    ''' </summary>
    Private Sub ExpandCBX(ByVal cbx As ComboBox)
        cbx.Select()
        cbx.Focus()
        With cbx
            SendMessage(cbx.Handle, CB_SHOWDROPDOWN, _
               True, 0)
        End With

    End Sub
    ''' <summary>
    ''' Called when a hide-empty box is ticked, so rows reading "No Information available" in the
    ''' second column disappear without rerunning the query.
    ''' </summary>
    Private Sub RemoveNullValue(ByRef lst As ListView)
        For Each itm As ListViewItem In lst.Items
            If itm.SubItems(1).Text = "No Information available" Then
                itm.Remove()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets SelectedIndex to -1 on every listed box except MyCombo. Each box whose index actually
    ''' changes raises its SelectedIndexChanged, which takes the "Select an item" branch and clears
    ''' that category's list.
    ''' </summary>
    Public Sub ClearCombo(ByRef MyCombo As ComboBox)
        Try
            For Each cc As ComboBox In CmbxList
                If cc IsNot MyCombo Then
                    cc.SelectedIndex = -1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ChargeCMBXList()
        CmbxList.Add(cmbxHardware)
        CmbxList.Add(cmbxStorage)
        CmbxList.Add(cmbxMemory)
        CmbxList.Add(cmbxNetwork)
        CmbxList.Add(cmbxSystemInfo)
        CmbxList.Add(cmbxUserAccount)
        CmbxList.Add(cmbxDeveloper)
    End Sub
    ''' <summary>
    ''' Resets every category to no selection and ticks every hide-empty box, so queries start with
    ''' DontInsertNull True. Each change raises that control's own handler when the value actually
    ''' changes.
    ''' </summary>
    Private Sub ClearSetCBX()
        ChargeCMBXList()
        cmbxHardware.SelectedIndex = -1
        cmbxStorage.SelectedIndex = -1
        cmbxMemory.SelectedIndex = -1
        cmbxNetwork.SelectedIndex = -1
        cmbxSystemInfo.SelectedIndex = -1
        cmbxUserAccount.SelectedIndex = -1
        cmbxDeveloper.SelectedIndex = -1

        chkHardware.CheckState = CheckState.Checked
        chkDataStorage.CheckState = CheckState.Checked
        chkMemory.CheckState = CheckState.Checked
        chkNetwork.CheckState = CheckState.Checked
        chkSystemInfo.CheckState = CheckState.Checked
        chkUserAccount.CheckState = CheckState.Checked
        chkDeveloper.CheckState = CheckState.Checked
    End Sub


    Private Sub ButtonCloseWmi_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCloseWmi.Click
        MYClosing()
    End Sub
    ''' <summary>
    ''' Empties buttonList so a later ButtonsListFill starts empty, and requests a full garbage
    ''' collection.
    ''' </summary>
    Private Sub MySysInfos_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        buttonList.Clear()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' The two boxes are shared and outlive this form, so the handlers are removed here; otherwise
    ''' a disposed form would keep receiving their text changes.
    ''' </summary>
    Private Sub MySysInfos_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        RemoveHandler myprobTxTbox.TextChanged, AddressOf myprobTxTboxTextChange
        RemoveHandler errorTxTbox.TextChanged, AddressOf errorTxTboxTextChange
    End Sub
    ''' <summary>
    ''' Shutdown order matters. The stop flag is raised first, and falseCmbx resets every category.
    ''' The worker and the WMI provider are stopped and wmisearcher is released before EndWork
    ''' closes out actlist. Only after that are the lists emptied and the form disposed and closed.
    ''' </summary>
    Public Sub MYClosing()
        tgwmStopper = 1
        Application.DoEvents()
        ClearCombo(falseCmbx)
        tgwmStopper = 1
        Form1.TryKillWMIProvider()
        StopRunningBkThread()
        TimerWatchButtons.Stop()
        ' Besides ending the update on actlist, EndWork resets the shared boxes to "OK" and "" and
        ' re-enables the buttons.
        EndOfUpdateLst()
        EndWork(True)
        Dim ussZ As Boolean = CleaningProvizLVWs(newLST)
        Form1.TryKillWMIProvider()
        CmbxList.Clear()
        Try
            Me.Finalize()
        Catch ex As Exception
        End Try
        Try
            Dispose()
        Catch ex As Exception
        End Try
        buttonList.Clear()
        Me.Close()
    End Sub


    Private Sub MySysInfos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        MYLoading()
    End Sub
    ''' <summary>
    ''' Each handler is attached before its box's text is set, so the initial "OK" and "" reach
    ''' LabelWait and errLbl. Selecting "MotherboardDevice" at the end raises
    ''' cmbxHardware_SelectedIndexChanged when that item is in the list, which starts the first
    ''' query before the form is shown.
    ''' </summary>
    Public Sub MYLoading()
        ButtonStopSearch.Visible = False
        ClearSetCBX()
        AddHandler myprobTxTbox.TextChanged, AddressOf myprobTxTboxTextChange
        myprobTxTbox.Text = "OK"
        AddHandler errorTxTbox.TextChanged, AddressOf errorTxTboxTextChange
        errorTxTbox.Text = ""
        Application.DoEvents()
        Try
            ' The "explorer" sub-app name gives each ListView the Explorer visual style; failures
            ' are ignored.
            SetWindowTheme(lstDisplayHardware.Handle, "explorer", Nothing)
            SetWindowTheme(lstStorage.Handle, "explorer", Nothing)
            SetWindowTheme(lstMemory.Handle, "explorer", Nothing)
            SetWindowTheme(lstSystemInfo.Handle, "explorer", Nothing)
            SetWindowTheme(lstNetwork.Handle, "explorer", Nothing)
            SetWindowTheme(lstUserAccount.Handle, "explorer", Nothing)
            SetWindowTheme(lstDeveloper.Handle, "explorer", Nothing)
        Catch ex As Exception
        End Try
        ConstructLSTVrt()
        ButtonsListFill()
        sysAddMouseENHandle()
        Me.cmbxHardware.SelectedItem = "MotherboardDevice"
        Me.Show()
    End Sub
    ''' <summary>
    ''' Prepares the staging list newLST with two columns, details view and groups shown, so staged
    ''' items carry the group names that MainClone reads.
    ''' </summary>
    Private Sub ConstructLSTVrt()
        newLST.Columns.Add("Column1")
        newLST.Columns.Add("Column2")
        newLST.FullRowSelect = True
        newLST.View = View.Details
        newLST.BackColor = Color.Ivory
        newLST.ShowGroups = True
    End Sub

    ''' <summary>
    ''' Walks all descendant controls in tab order and keeps those whose Name appears in btName,
    ''' cast to Button. The list is emptied first, so the Count check always passes.
    ''' </summary>
    Public Sub ButtonsListFill()
        buttonList.Clear()
        Dim btName() As String = {"btnHardware", "btnStorage", "btnMemory", "btnNetwork", "btnSystemInfo", "btnUserAccount", "btnDeveloper"}
        If buttonList.Count = 0 Then
            Dim Fctrl As Control = Me.GetNextControl(Me, True)
            Do Until Fctrl Is Nothing
                For Each nm As String In btName
                    If Fctrl.Name = nm Then
                        buttonList.Add(CType(Fctrl, Button))
                    End If
                Next
                Fctrl = Me.GetNextControl(Fctrl, True)
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Adds the double-buffer and border-select extended styles to each category ListView through
    ''' ListViewHelper.
    ''' </summary>
    Private Sub SetAllLSTViewDoubleBuf()
        ListViewHelper.EnableDoubleBuffer(lstDisplayHardware)
        ListViewHelper.EnableDoubleBuffer(lstStorage)
        ListViewHelper.EnableDoubleBuffer(lstMemory)
        ListViewHelper.EnableDoubleBuffer(lstSystemInfo)
        ListViewHelper.EnableDoubleBuffer(lstNetwork)
        ListViewHelper.EnableDoubleBuffer(lstUserAccount)
        ListViewHelper.EnableDoubleBuffer(lstDeveloper)
    End Sub
    ''' <summary>
    ''' Removes the same two extended styles from each category ListView.
    ''' </summary>
    Private Sub DisableAllLSTViewDoubleBuf()
        ListViewHelper.DisableDoubleBuffer(lstDisplayHardware)
        ListViewHelper.DisableDoubleBuffer(lstStorage)
        ListViewHelper.DisableDoubleBuffer(lstMemory)
        ListViewHelper.DisableDoubleBuffer(lstSystemInfo)
        ListViewHelper.DisableDoubleBuffer(lstNetwork)
        ListViewHelper.DisableDoubleBuffer(lstUserAccount)
        ListViewHelper.DisableDoubleBuffer(lstDeveloper)
    End Sub
    ''' <summary>
    ''' Calls EndUpdate on each category list; the first exception skips the lists after it.
    ''' </summary>
    Private Sub ForceLstToEndUpdate()
        Try
            lstDisplayHardware.EndUpdate()
            lstStorage.EndUpdate()
            lstMemory.EndUpdate()
            lstSystemInfo.EndUpdate()
            lstNetwork.EndUpdate()
            lstUserAccount.EndUpdate()
            lstDeveloper.EndUpdate()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks up processes named WmiPrvSE and disposes the Process object obtained for each; errors
    ''' from one process or from the lookup are ignored.
    ''' </summary>
    Private Sub DisposeWMIProviderProcess()
        Try
            Dim procss As Process() = Process.GetProcesses()
            For Each prcc As Process In procss
                If prcc.ProcessName = "WmiPrvSE" Then
                    Try
                        prcc.Dispose()
                    Catch ex As Exception
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts only while the status is not "OK" or some thread is tracked. It sets the stop flag,
    ''' then handles each tracked thread. A thread in exactly the Running state gets Interrupt and
    ''' Abort; after DoEvents, any thread still alive, including blocked ones, is aborted again. An
    ''' exception in the loop falls back to a repaint and Form1.RestartW8Sidebar. Threads stay in
    ''' thrdZlst until InsertInfo clears it.
    ''' </summary>
    Private Sub StopRunningBkThread()
        If LabelWait.Text <> "OK" OrElse thrdZlst.Count > 0 Then
            tgwmStopper = 1
            DisposeWMIProviderProcess()
            Application.DoEvents()
            Try
                For Each thrr As Thread In thrdZlst
                    If thrr.ThreadState = ThreadState.Running Then
                        Try
                            thrr.Interrupt()
                            thrr.Abort()
                        Catch ex As Exception
                        End Try
                    End If
                    Application.DoEvents()
                    If thrr.IsAlive Then
                        Try
                            thrr.Abort()
                        Catch ex As Exception
                        End Try
                        Application.DoEvents()
                    End If
                Next
                Return
            Catch ex As Exception
                Me.Refresh()
                Form1.RestartW8Sidebar()
                Return
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Disposes the shared wmisearcher and sets it to Nothing, so a second call's Dispose throws
    ''' and is ignored. It then pumps messages and blocks the UI thread for 100 ms.
    ''' </summary>
    Private Sub EndOfUpdateLst()
        Try
            wmisearcher.Dispose()
        Catch ex As Exception
        End Try
        wmisearcher = Nothing
        Application.DoEvents()
        Thread.Sleep(100)
    End Sub
    ''' <summary>
    ''' Counts tracked threads whose ThreadState equals exactly ThreadState.Running. Returns True if
    ''' there is at least one and False otherwise, including when none are tracked. The combo
    ''' handlers go ahead only on False.
    ''' </summary>
    Private Function CheckIfNoThreadRunning() As Boolean
        runningThreadCounter = 0
        If thrdZlst.Count > 0 Then
            For Each thr As Thread In thrdZlst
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
    ''' Clears actlist, plsv and the error box through SecondCleaningProvizLVWs. If the first pass
    ''' does not end empty, it repaints, sleeps 200 ms and runs a second pass. Every path returns
    ''' True, so callers that test the result always continue. Example: the first pass returns False
    ''' with clTryCKer at 1, which is at most 2, so a second pass runs and its result is ignored.
    ''' </summary>
    Public Function CleaningProvizLVWs(ByRef plsv As ListView) As Boolean
        clTryCKer = 0
        Dim RsP As Boolean = SecondCleaningProvizLVWs(plsv)
        If RsP Then
            Return True
        Else
            If clTryCKer <= 2 Then
                Me.Refresh()
                Thread.Sleep(200)
                Dim Therr As Boolean = SecondCleaningProvizLVWs(plsv)
                Return True
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Each clear has its own Try, so a Nothing or failing list does not skip the others. Clearing
    ''' errorTxTbox also clears errLbl through errorTxTboxTextChange. Returns True only when both
    ''' lists are Nothing or empty and the error box is empty.
    ''' </summary>
    Public Function SecondCleaningProvizLVWs(ByRef plsv As ListView) As Boolean
        clTryCKer += 1
        Dim boolz001 As Boolean = False
        Dim Boolz002 As Boolean = False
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
            errorTxTbox.Text = ""
        Catch ex As Exception
        End Try
        If actlist Is Nothing OrElse actlist.Items.Count = 0 Then
            boolz001 = True
        Else
            boolz001 = False
        End If
        If plsv Is Nothing OrElse plsv.Items.Count = 0 Then
            Boolz002 = True
        Else
            Boolz002 = False
        End If
        If boolz001 And Boolz002 And errorTxTbox.Text = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Acts only while buttCheck is 0, so repeated clicks during one stop are ignored.
    ''' </summary>
    Private Sub ButtonStopSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStopSearch.Click
        If buttCheck = 0 Then
            tgwmStopper = 1
            DisposeWMIProviderProcess()
            StopCloneThreadFormat()
        End If
    End Sub
    ''' <summary>
    ''' Stops the worker and releases the searcher. Then, if no tracked thread is exactly Running,
    ''' it copies whatever newLST already holds into actlist on the UI thread with MainClone(False).
    ''' </summary>
    Private Sub StopCloneThreadFormat()
        buttCheck = 1
        StopRunningBkThread()
        Application.DoEvents()
        EndOfUpdateLst()
        Application.DoEvents()
        Thread.Sleep(100)
        If Not CheckIfNoThreadRunning() Then
            ' This BeginUpdate pairs with the EndUpdate in EndWork, which MainClone calls on both
            ' its normal and its failure path.
            actlist.BeginUpdate()
            LVWClone.MainClone(False)
        End If
    End Sub
    Private Sub WThreadJob()
        Dim thrdJReg As New System.Threading.Thread(New ThreadStart(Sub() LVWClone.MainClone(False)))
        thrdJReg.IsBackground = True
        thrdJReg.Start()
    End Sub
    ''' <summary>
    ''' Starts one query for a category. The order matters: stop the old worker and searcher, empty
    ''' the staging and target lists, then set actlist to the new list before the thread starts,
    ''' because results are cloned into actlist. Key is "Win32_" plus the combo item, and
    ''' DontInsertNull comes from the category's hide-empty box. If a tracked thread is still
    ''' exactly Running, the form disposes itself instead.
    ''' </summary>
    Private Sub InsertInfo(ByVal Key As String, ByRef lst As ListView, ByVal DontInsertNull As Boolean)

        lst.Items.Clear()
        Try
            TimerWatchButtons.Stop()
            DisableComboButtons()
            StopRunningBkThread()
            EndOfUpdateLst()
            Dim AA As Boolean = CleaningProvizLVWs(newLST)
            actlist = Nothing
            forceTimChecker = 0 'force stop thr
            If Not CheckIfNoThreadRunning() Then
                errorTxTbox.Text = ""
                LabelWait.Text = "OK"
                Try

                    If lst IsNot Nothing Then
                        zRunLst.Clear()
                        thrdZlst.Clear()
                        lst.Select()
                        buttCheck = 0
                        lst.Items.Clear()
                        Application.DoEvents()
                        actlist = lst
                        Dim thrd As New Thread(New ThreadStart(Sub() StartWMIBackTHR(Key, DontInsertNull)))
                        thrd.IsBackground = True
                        thrdZlst.Add(thrd)
                        ' The stop flag is cleared just before the thread starts; the stop paths
                        ' set it back to 1.
                        tgwmStopper = 0
                        zRunLst.Add(lst)
                        ' Setting the shared box runs myprobTxTboxTextChange synchronously here on
                        ' the UI thread, which sets LabelWait to "Wait..." and starts the stall
                        ' timer. The worker starts only if the box still reads "Wait..."
                        ' afterwards.
                        myprobTxTbox.Text = "Wait..." 'sync usage
                        If myprobTxTbox.Text = "Wait..." Then
                            LabelWait.Text = "Wait..."
                            TimerWatchButtons.Start()
                            thrd.Start()
                        Else
                            thrd = Nothing
                            ClearSetCBX()
                            Application.DoEvents()
                            EnableComboButtons()
                            Me.Refresh()
                        End If

                    End If
                Catch ex As Exception
                    ClearSetCBX()
                    EnableComboButtons()
                    Application.DoEvents()
                    Me.Refresh()
                End Try
            Else
                EnableComboButtons()
                Application.DoEvents()
                Me.Refresh()
                Dispose()
            End If

        Catch ex As Exception
            ' Any failure returns the form to idle: status "OK", error cleared, buttons enabled,
            ' stop guard reset and no target list.
            EnableComboButtons()
            Application.DoEvents()
            errorTxTbox.Text = ""
            LabelWait.Text = "OK"
            zRunLst.Clear()
            buttCheck = 0
            actlist = Nothing
            Application.DoEvents()
            Me.Refresh()
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. WorkWMIdata receives newLST as the staging list; once it returns,
    ''' endNVok is queued on the thread pool to hand off to the UI thread.
    ''' </summary>
    Private Sub StartWMIBackTHR(ByVal Key As String, ByVal DontInsertNull As Boolean)
        WorkWMIdata(Key, newLST, DontInsertNull)
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf endNVok))
    End Sub
    ''' <summary>
    ''' Uses Invoke to start the clone on the UI thread. If that fails, it tries EndWork(True) on
    ''' the UI thread so the status returns to "OK", and it disposes the form if even that fails.
    ''' WaitCallback's state argument is dropped by relaxed delegate conversion.
    ''' </summary>
    Private Sub endNVok()
        Try
            If (Me.InvokeRequired) Then
                Invoke(New xTHRInvoker(AddressOf StartCloneLST))
            Else
                StartCloneLST()
            End If
        Catch ex As Exception
            Try
                If (Me.InvokeRequired) Then
                    Invoke(New xTHRInvoker(Sub() EndWork(True)))
                Else
                    EndWork(True)
                End If
            Catch ex2 As Exception
                Dispose()
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' BeginUpdate suspends repainting while MainClone adds the items; the EndWork call at the end
    ''' of MainClone resumes it.
    ''' </summary>
    Private Sub StartCloneLST()
        actlist.BeginUpdate()
        LVWClone.MainClone(True)
    End Sub
    ''' <summary>
    ''' Adds a group whose key and header are both sr, puts the item in the group found under key sr
    ''' and appends it to actlist. The passed grp is only used in the else branch. An error, such as
    ''' a Nothing actlist, drops that item silently.
    ''' </summary>
    Public Sub actlstInvok(ByVal item As ListViewItem, ByVal grp As ListViewGroup, ByVal sr As String)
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
    ''' Ends a query on the UI thread. It resumes actlist painting, empties newLST, resets both
    ''' shared boxes and LabelWait to idle values, re-enables the buttons and requests a garbage
    ''' collection.
    ''' </summary>
    Public Sub EndWork(disableBuff As Boolean)
        actlist.EndUpdate()
        Try
            actlist.Select()
        Catch ex As Exception
        End Try
        Try
            ' ListView.Clear removes the columns that ConstructLSTVrt added as well as the items.
            newLST.Clear()
        Catch ex As Exception
        End Try
        Try
            myprobTxTbox.Text = "OK"
        Catch ex As Exception
        End Try
        Try
            LabelWait.Text = "OK"
        Catch ex As Exception
        End Try
        Try
            errorTxTbox.Text = ""
        Catch ex As Exception
        End Try
        If disableBuff Then
            Try
            Catch ex As Exception
            End Try
        End If
        EnableComboButtons()
        Application.DoEvents()
        DisposeWMIProviderProcess()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' All seven categories follow this pattern. It stops any worker, then proceeds only when no
    ''' tracked thread is exactly Running. With a non-negative index, the button takes the item's
    ''' name, the other categories are reset and "Win32_" plus the item is queried. An index of -1,
    ''' as set by ClearCombo, resets the button text and clears the list.
    ''' </summary>
    Private Sub cmbxHardware_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxHardware.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxHardware.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstDisplayHardware) Then
                    Try
                        btnHardware.Text = cmbxHardware.SelectedItem.ToString
                        ClearCombo(cmbxHardware)
                        InsertInfo("Win32_" & cmbxHardware.SelectedItem.ToString, lstDisplayHardware, chkHardware.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnHardware.Text = "Select an item"
                lstDisplayHardware.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ticking the box hides empty rows in place. Unticking reruns the query with DontInsertNull
    ''' False so those rows come back; with no selection, the list is just cleared.
    ''' </summary>
    Private Sub chkHardware_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHardware.CheckedChanged
        If chkHardware.Checked Then
            RemoveNullValue(lstDisplayHardware)
        Else
            If cmbxHardware.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxHardware.SelectedItem.ToString, lstDisplayHardware, False) 'always full input
            Else
                lstDisplayHardware.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The category button opens its combo's drop-down.
    ''' </summary>
    Private Sub btnHardware_Click(sender As System.Object, e As System.EventArgs) Handles btnHardware.Click
        ExpandCBX(cmbxHardware)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the storage category.
    ''' </summary>
    Private Sub cmbxStorage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxStorage.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxStorage.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstStorage) Then
                    Try
                        btnStorage.Text = cmbxStorage.SelectedItem.ToString
                        ClearCombo(cmbxStorage)
                        InsertInfo("Win32_" & cmbxStorage.SelectedItem.ToString, lstStorage, chkDataStorage.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnStorage.Text = "Select an item"
                lstStorage.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstStorage.
    ''' </summary>
    Private Sub chkDataStorage_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDataStorage.CheckedChanged
        If chkDataStorage.Checked Then
            RemoveNullValue(lstStorage)
        Else
            If cmbxStorage.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxStorage.SelectedItem.ToString, lstStorage, False) 'always full input
            Else
                lstStorage.Items.Clear()
            End If
        End If
    End Sub
    Private Sub btnStorage_Click(sender As System.Object, e As System.EventArgs) Handles btnStorage.Click
        ExpandCBX(cmbxStorage)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the memory category.
    ''' </summary>
    Private Sub cmbxMemory_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxMemory.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxMemory.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstMemory) Then
                    Try
                        btnMemory.Text = cmbxMemory.SelectedItem.ToString
                        ClearCombo(cmbxMemory)
                        InsertInfo("Win32_" & cmbxMemory.SelectedItem.ToString, lstMemory, chkMemory.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnMemory.Text = "Select an item"
                lstMemory.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstMemory.
    ''' </summary>
    Private Sub chkMemory_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMemory.CheckedChanged
        If chkMemory.Checked Then
            RemoveNullValue(lstMemory)
        Else
            If cmbxMemory.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxMemory.SelectedItem.ToString, lstMemory, False) 'always full input
            Else
                lstMemory.Items.Clear()
            End If
        End If
    End Sub
    Private Sub lstMemory_MouseEnter(sender As System.Object, e As System.EventArgs) Handles lstMemory.MouseEnter
    End Sub
    Private Sub btnMemory_Click(sender As System.Object, e As System.EventArgs) Handles btnMemory.Click
        ExpandCBX(cmbxMemory)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the system-info category.
    ''' </summary>
    Private Sub cmbxSystemInfo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxSystemInfo.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxSystemInfo.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstSystemInfo) Then
                    Try
                        btnSystemInfo.Text = cmbxSystemInfo.SelectedItem.ToString
                        ClearCombo(cmbxSystemInfo)
                        InsertInfo("Win32_" & cmbxSystemInfo.SelectedItem.ToString, lstSystemInfo, chkSystemInfo.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnSystemInfo.Text = "Select an item"
                lstSystemInfo.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstSystemInfo.
    ''' </summary>
    Private Sub chkSystemInfo_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSystemInfo.CheckedChanged
        If chkSystemInfo.Checked Then
            RemoveNullValue(lstSystemInfo)
        Else
            If cmbxSystemInfo.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxSystemInfo.SelectedItem.ToString, lstSystemInfo, False) 'always full input
            Else
                lstSystemInfo.Items.Clear()
            End If
        End If
    End Sub
    Private Sub lstSystemInfo_MouseEnter(sender As System.Object, e As System.EventArgs) Handles lstSystemInfo.MouseEnter
    End Sub
    Private Sub btnSystemInfo_Click(sender As System.Object, e As System.EventArgs) Handles btnSystemInfo.Click
        ExpandCBX(cmbxSystemInfo)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the network category.
    ''' </summary>
    Private Sub cmbxNetwork_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxNetwork.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxNetwork.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstNetwork) Then
                    Try
                        btnNetwork.Text = cmbxNetwork.SelectedItem.ToString
                        ClearCombo(cmbxNetwork)
                        InsertInfo("Win32_" & cmbxNetwork.SelectedItem.ToString, lstNetwork, chkNetwork.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnNetwork.Text = "Select an item"
                lstNetwork.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstNetwork.
    ''' </summary>
    Private Sub chkNetwork_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNetwork.CheckedChanged
        If chkNetwork.Checked Then
            RemoveNullValue(lstNetwork)
        Else
            If cmbxNetwork.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxNetwork.SelectedItem.ToString, lstNetwork, False) 'always full input
            Else
                lstNetwork.Items.Clear()
            End If
        End If
    End Sub
    Private Sub lstNetwork_MouseEnter(sender As System.Object, e As System.EventArgs) Handles lstNetwork.MouseEnter
    End Sub
    Private Sub btnNetwork_Click(sender As System.Object, e As System.EventArgs) Handles btnNetwork.Click
        ExpandCBX(cmbxNetwork)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the user-account category.
    ''' </summary>
    Private Sub cmbxUserAccount_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxUserAccount.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxUserAccount.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstUserAccount) Then
                    Try
                        btnUserAccount.Text = cmbxUserAccount.SelectedItem.ToString
                        ClearCombo(cmbxUserAccount)
                        InsertInfo("Win32_" & cmbxUserAccount.SelectedItem.ToString, lstUserAccount, chkUserAccount.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnUserAccount.Text = "Select an item"
                lstUserAccount.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstUserAccount.
    ''' </summary>
    Private Sub chkUserAccount_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUserAccount.CheckedChanged
        If chkUserAccount.Checked Then
            RemoveNullValue(lstUserAccount)
        Else
            If cmbxUserAccount.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxUserAccount.SelectedItem.ToString, lstUserAccount, False) 'always full input
            Else
                lstUserAccount.Items.Clear()
            End If
        End If
    End Sub
    Private Sub lstUserAccount_MouseEnter(sender As System.Object, e As System.EventArgs) Handles lstUserAccount.MouseEnter
    End Sub
    Private Sub btnUserAccount_Click(sender As System.Object, e As System.EventArgs) Handles btnUserAccount.Click
        ExpandCBX(cmbxUserAccount)
    End Sub
    ''' <summary>
    ''' Same flow as cmbxHardware_SelectedIndexChanged, for the developer category.
    ''' </summary>
    Private Sub cmbxDeveloper_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbxDeveloper.SelectedIndexChanged
        StopRunningBkThread()
        If CheckIfNoThreadRunning() Then
        Else
            EndOfUpdateLst()
            Application.DoEvents()
            If cmbxDeveloper.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstDeveloper) Then
                    Try
                        btnDeveloper.Text = cmbxDeveloper.SelectedItem.ToString
                        ClearCombo(cmbxDeveloper)
                        InsertInfo("Win32_" & cmbxDeveloper.SelectedItem.ToString, lstDeveloper, chkDeveloper.Checked)
                    Catch ex As Exception
                    End Try
                End If
            Else
                btnDeveloper.Text = "Select an item"
                lstDeveloper.Items.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as chkHardware_CheckedChanged, for lstDeveloper.
    ''' </summary>
    Private Sub chkDeveloper_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDeveloper.CheckedChanged
        If chkDeveloper.Checked Then
            RemoveNullValue(lstDeveloper)
        Else
            If cmbxDeveloper.SelectedIndex >= 0 Then
                InsertInfo("Win32_" & cmbxDeveloper.SelectedItem.ToString, lstDeveloper, False) 'always full input
            Else
                lstDeveloper.Items.Clear()
            End If
        End If
    End Sub
    Private Sub lstDeveloper_MouseEnter(sender As System.Object, e As System.EventArgs) Handles lstDeveloper.MouseEnter
    End Sub
    Private Sub btnDeveloper_Click(sender As System.Object, e As System.EventArgs) Handles btnDeveloper.Click
        ExpandCBX(cmbxDeveloper)
    End Sub
    ''' <summary>
    ''' Shared by all seven category lists. It fills each header with a dark RGB(38, 40, 42)
    ''' background and draws the text in MediumSeaGreen, 105 pixels right of and 4 pixels below the
    ''' header's top-left corner.
    ''' </summary>
    Private Sub lstDisplayHardware_DrawColumnHeader(sender As System.Object, e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lstDeveloper.DrawColumnHeader, lstUserAccount.DrawColumnHeader, lstNetwork.DrawColumnHeader, lstSystemInfo.DrawColumnHeader, lstMemory.DrawColumnHeader, lstStorage.DrawColumnHeader, lstDisplayHardware.DrawColumnHeader
        Using bkColor As New SolidBrush(Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer)))
            e.Graphics.FillRectangle(bkColor, e.Bounds)
        End Using
        e.Graphics.DrawString(e.Header.Text, e.Font, Brushes.MediumSeaGreen, New Point(e.Bounds.X + 105, e.Bounds.Y + 4))
    End Sub
    ''' <summary>
    ''' Items and subitems use default drawing; only the headers are custom.
    ''' </summary>
    Private Sub lstDisplayHardware_DrawItem(sender As System.Object, e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lstDeveloper.DrawItem, lstUserAccount.DrawItem, lstNetwork.DrawItem, lstSystemInfo.DrawItem, lstMemory.DrawItem, lstStorage.DrawItem, lstDisplayHardware.DrawItem
        e.DrawDefault = True
    End Sub
    Private Sub lstDisplayHardware_DrawSubItem(sender As System.Object, e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles lstDeveloper.DrawSubItem, lstUserAccount.DrawSubItem, lstNetwork.DrawSubItem, lstSystemInfo.DrawSubItem, lstMemory.DrawSubItem, lstStorage.DrawSubItem, lstDisplayHardware.DrawSubItem
        e.DrawDefault = True
    End Sub
    ''' <summary>
    ''' Changing tabs cancels any running query and returns every category and the status to idle
    ''' before the new tab shows.
    ''' </summary>
    Private Sub MainTabControlVertical_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs) Handles MainTabControlVertical.Selecting
        tgwmStopper = 1
        ClearCombo(falseCmbx)
        StopRunningBkThread()
        EndOfUpdateLst()
        Dim ussZ As Boolean = CleaningProvizLVWs(newLST)
        EnableComboButtons()
        Application.DoEvents()
        errorTxTbox.Text = ""
        LabelWait.Text = "OK"
        zRunLst.Clear()
        buttCheck = 0
    End Sub

    ''' <summary>
    ''' Non-client double-clicks are swallowed, so double-clicking the border does not maximize or
    ''' restore the window. After default processing, a hit test that lands in the client area is
    ''' reported as the caption, so dragging anywhere in the client area moves the window.
    ''' </summary>
    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
    Protected Overrides Sub WndProc(ByRef mg As System.Windows.Forms.Message)
        If (mg.Msg = WM_NCLBUTTONDBLCLK) Then
            Exit Sub
        End If
        MyBase.WndProc(mg)
        Select Case mg.Msg
            Case WM_NCHITTEST
                If mg.Result = HTCLIENT Then mg.Result = HTCAPTION
        End Select
    End Sub

    ''' <summary>
    ''' Copies the staged results into the displayed list. Every call goes through the
    ''' My.Forms.MySysInfos default instance and is marshalled with Invoke when made from another
    ''' thread.
    ''' </summary>
    Public Class LVWClone
        Public Delegate Sub endClone(ByVal finClon As Boolean)

        ''' <summary>
        ''' Clones each item of newLST and passes it, with its group's name, to actlstInvok, then
        ''' calls EndWork. With bgupdat True every item is copied. With False the loop exits after
        ''' index 5000, so at most 5001 items (0 through 5000) are copied. An item without a group
        ''' fails at orgGrp.Name, outside the per-item Try, and the outer Catch still calls EndWork.
        ''' </summary>
        Public Shared Sub MainClone(ByVal bgupdat As Boolean)
            Dim i As Integer
            Dim orgGrp As ListViewGroup
            Dim orgItem As ListViewItem
            Try
                For i = 0 To newLST.Items.Count - 1
                    Dim grp As ListViewGroup = Nothing
                    orgItem = newLST.Items(i)
                    orgGrp = orgItem.Group
                    Dim sr As String = orgGrp.Name
                    ' The copy is what goes into actlist, because a ListViewItem that already
                    ' belongs to one ListView cannot be added to another.
                    Dim cItem As ListViewItem = CType(orgItem.Clone, ListViewItem)
                    Try
                        If bgupdat Then
                            If My.Forms.MySysInfos.InvokeRequired Then
                                My.Forms.MySysInfos.Invoke(New filActLst(Sub() My.Forms.MySysInfos.actlstInvok(cItem, grp, sr)))
                            Else
                                My.Forms.MySysInfos.actlstInvok(cItem, grp, sr)
                            End If
                        ElseIf Not bgupdat Then
                            If My.Forms.MySysInfos.InvokeRequired Then
                                My.Forms.MySysInfos.Invoke(New filActLst(Sub() My.Forms.MySysInfos.actlstInvok(cItem, grp, sr)))
                            Else
                                My.Forms.MySysInfos.actlstInvok(cItem, grp, sr)
                            End If
                        End If
                        grp = Nothing
                        orgItem = Nothing
                        orgGrp = Nothing
                        cItem = Nothing
                        If Not bgupdat AndAlso i >= 5000 Then
                            Exit For
                        End If
                    Catch ex As Exception
                        grp = Nothing
                        orgItem = Nothing
                        orgGrp = Nothing
                        cItem = Nothing
                    End Try
                Next
                If bgupdat Then
                    If My.Forms.MySysInfos.InvokeRequired Then
                        My.Forms.MySysInfos.Invoke(New endClone(Sub() My.Forms.MySysInfos.EndWork(False)))
                    Else
                        My.Forms.MySysInfos.EndWork(False)
                    End If
                ElseIf Not bgupdat Then
                    If My.Forms.MySysInfos.InvokeRequired Then
                        My.Forms.MySysInfos.Invoke(New endClone(Sub() My.Forms.MySysInfos.EndWork(True)))
                    Else
                        My.Forms.MySysInfos.EndWork(True)
                    End If
                End If
            Catch ex As Exception
                If bgupdat Then
                    If My.Forms.MySysInfos.InvokeRequired Then
                        My.Forms.MySysInfos.Invoke(New endClone(Sub() My.Forms.MySysInfos.EndWork(False)))
                    Else
                        My.Forms.MySysInfos.EndWork(False)
                    End If
                ElseIf Not bgupdat Then
                    If My.Forms.MySysInfos.InvokeRequired Then
                        My.Forms.MySysInfos.Invoke(New endClone(Sub() My.Forms.MySysInfos.EndWork(True)))
                    Else
                        My.Forms.MySysInfos.EndWork(True)
                    End If
                End If
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Reads the current extended-style mask with the Get message, changes bits and writes it back
    ''' with the Set message, so unrelated styles are kept. The private constructor leaves only the
    ''' shared members usable.
    ''' </summary>
    Public Class ListViewHelper
        <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
        Private Shared Function SendMessage(ByVal handle As IntPtr, ByVal messg As Integer, ByVal wparam As Integer, ByVal lparam As Integer) As Integer
        End Function

        Private Sub New()
        End Sub

        Public Shared Sub SetExtendedStyle(ByVal control As Control, ByVal exStyle As ListViewExtendedStyles)
            Dim styles As ListViewExtendedStyles
            styles = CType(SendMessage(control.Handle, CInt(ListViewMessages.GetExtendedStyle), 0, 0), ListViewExtendedStyles)
            styles = styles Or exStyle
            SendMessage(control.Handle, CInt(ListViewMessages.SetExtendedStyle), 0, CInt(styles))
        End Sub

        Public Shared Sub EnableDoubleBuffer(ByVal control As Control)
            Dim styles As ListViewExtendedStyles
            styles = CType(SendMessage(control.Handle, CInt(ListViewMessages.GetExtendedStyle), 0, 0), ListViewExtendedStyles)
            styles = styles Or ListViewExtendedStyles.DoubleBuffer Or ListViewExtendedStyles.BorderSelect
            SendMessage(control.Handle, CInt(ListViewMessages.SetExtendedStyle), 0, CInt(styles))
        End Sub

        Public Shared Sub DisableDoubleBuffer(ByVal control As Control)
            Dim styles As ListViewExtendedStyles
            styles = CType(SendMessage(control.Handle, CInt(ListViewMessages.GetExtendedStyle), 0, 0), ListViewExtendedStyles)
            ' Subtracting styles And flag clears the bit when it is set and subtracts 0 otherwise.
            ' Example: &H18020 minus &H10000 gives &H8020, and minus &H8000 gives &H20, leaving
            ' only FullRowSelect.
            styles -= styles And ListViewExtendedStyles.DoubleBuffer
            styles -= styles And ListViewExtendedStyles.BorderSelect
            SendMessage(control.Handle, CInt(ListViewMessages.SetExtendedStyle), 0, CInt(styles))
        End Sub
    End Class

    ''' <summary>
    ''' Bit flags of the Win32 ListView extended styles, combined with Or.
    ''' </summary>
    Public Enum ListViewExtendedStyles As Integer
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
    ''' LVM_FIRST is &amp;H1000, so SetExtendedStyle is &amp;H1036 and GetExtendedStyle is
    ''' &amp;H1037.
    ''' </summary>
    Public Enum ListViewMessages As Integer
        First = &H1000
        SetExtendedStyle = (First + 54)
        GetExtendedStyle = (First + 55)
    End Enum
End Class
End Namespace
