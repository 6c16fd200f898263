' Manages the system-info tab, the settings page, the auto power-off schedule and the network
' adapter choice on the sidebar's info form. A WMI query runs on its own background thread and
' fills newLST. A thread-pool item then marshals back to the UI thread, which clones the list
' view. Settings are copied from shared members of Form1 after a 200 ms wait, with _firstShow held
' False during the load so change handlers do not write the values back. The power-off choice is
' saved as one text line in a file under My Documents and then pushed to Form1.power__Pan.
Imports System.IO
Imports System.Math
Imports Microsoft.Win32
Imports System.Web
Imports W8_Sidebar.Form1
Imports W8_Sidebar.TryGetWMIdata
Imports System.Threading
Imports System.ComponentModel
Imports System.Management
Imports System.Data.OleDb
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb.OleDbConnection
Imports OpenHardwareMonitor.Hardware
Imports System.Net.NetworkInformation

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets tgwmStopper to 1 before the other teardown steps, so running WMI work gets the stop
    ''' request first. It then empties the combo, stops the background thread, closes the list
    ''' update, cleans the provisional list view, re-enables the buttons and resets the status text
    ''' and the run list.
    ''' </summary>
    Private Sub TabControlSystemInfo_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles TabControlSystemInfo.Selecting
        TryGetWMIdata.tgwmStopper = 1 'stop work
        ClearCombo(falseCmbx)
        StopRunningBkThread()
        EndOfUpdateLst()
        Dim u As Boolean = CleaningProvizLVWs(newLST)
        EnableComboButtons()
        ' Lets pending UI messages from the cleanup above be processed before the status controls
        ' are reset.
        Application.DoEvents()
        errorTxTbox.Text = ""
        LabelWait.Text = "OK"
        zRunLst.Clear()
        buttCheck = 0
    End Sub
    ''' <summary>
    ''' The thread is a background thread, so it does not keep the process alive on exit. It is
    ''' added to MySysInfos.thrdZlst before Start, so it is in that list for its whole run.
    ''' </summary>
    Public Sub CreateWMIDataThread(ByVal Key As String, ByVal DontInsertNull As Boolean) 'Working Func (Starts second)
        Dim _tgwm As New Threading.Thread(Sub() mStartWMIBackTHR(Key, DontInsertNull))
        _tgwm.IsBackground = True
        MySysInfos.thrdZlst.Add(_tgwm)
        _tgwm.Start()
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. WorkWMIdata fills newLST, and completion is then queued to the
    ''' thread pool rather than run on this thread.
    ''' </summary>
    Public Sub mStartWMIBackTHR(ByVal Keysr As String, ByVal DontInsertNull As Boolean) 'Work started In BackGD
        WorkWMIdata(Keysr, newLST, DontInsertNull)
        ThreadPool.QueueUserWorkItem(AddressOf mEndGetWMIdata)
    End Sub
    ''' <summary>
    ''' Runs on a thread-pool thread and uses Invoke to start the clone on the UI thread. If that
    ''' throws, it tries EndWork(True) the same way. If that also throws, the form is disposed.
    ''' </summary>
    Public Sub mEndGetWMIdata() 'Destroys Threading and all clears , ask for cloning
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New xTHRInvoker(AddressOf mStartCloneLST))
            Else
                mStartCloneLST()
            End If

        Catch ex As Exception
            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New xTHRInvoker(Sub() EndWork(True)))
                Else
                    EndWork(True)
                End If
            Catch ee As Exception
                Me.Dispose()
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' BeginUpdate suspends redrawing of actlist while LVWClone.MainClone(True) runs.
    ''' </summary>
    Private Sub mStartCloneLST() 'Clone LVW
        actlist.BeginUpdate()
        LVWClone.MainClone(True)
    End Sub
    ''' <summary>
    ''' Lists every running process and kills each one named WmiPrvSE, the Windows WMI provider
    ''' host, then disposes its Process object. An error on one process is swallowed so the loop
    ''' goes on, and an error while listing processes is swallowed too.
    ''' </summary>
    Public Sub TryKillMySysInfosWMIProvider()
        Try
            Dim ProcessArr As Process() = Process.GetProcesses
            For Each proc In ProcessArr
                If proc.ProcessName = "WmiPrvSE" Then
                    Try
                        proc.Kill()
                    Catch
                    End Try
                    Try
                        proc.Dispose()
                    Catch
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' _firstShow is cleared first so the confirmation CheckedChanged handlers save nothing while
    ''' values load. The adapter settings file is read, then a background thread delays the load of
    ''' panel options.
    ''' </summary>
    Private Sub SetPanViewOptCBXvalues()
        _firstShow = False
        ReadAdapterSettingsFile.Main()

        Dim ThWaitForLBX As New System.Threading.Thread(AddressOf SStartWaitSett)
        ThWaitForLBX.IsBackground = True
        ThWaitForLBX.Start()
    End Sub
    ''' <summary>
    ''' Waits 200 ms off the UI thread, then loads the values on the UI thread through
    ''' EndWaitSetSettings. Exceptions from Invoke or from the load are swallowed.
    ''' </summary>
    Private Sub SStartWaitSett()
        System.Threading.Thread.Sleep(200)
        If Me.InvokeRequired Then
            Try
                Dim invk As New MethodInvoker(AddressOf EndWaitSetSettings)
                Me.Invoke(invk)
            Catch ex As Exception
            End Try
        Else
            Try
                mSetPanViewOptCBXvalues()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub EndWaitSetSettings()
        mSetPanViewOptCBXvalues()
    End Sub
    ''' <summary>
    ''' Copies each panel, colour, power and junk-detection option from Form1 into this form's
    ''' fields and controls. _firstShow is set True only at the end, so check changes raised by
    ''' SetConfirmationCheckState during the load do not call ConfirmationOption.
    ''' </summary>
    Public Sub mSetPanViewOptCBXvalues()
        wShowDrivesPanel = Form1.ShowDrivesPanel
        wShowNetPanel = Form1.ShowNetPanel
        wShowAutoShutDownPanel = Form1.ShowAutoShutDownPanel
        wShowReminderPanel = Form1.ShowReminderPanel
        wShowPerformancePanel = Form1.ShowPerformancePanel
        wShowTemperaturesPanel = Form1.ShowTemperaturesPanel
        Me(False) = Form1.CPUCoreProgressBarColor
        WRamProgressBarFREEColor(False) = Form1.RamProgressBarFREEColor
        WRamUSEDProgressBarColor(False) = Form1.RamUSEDProgressBarColor
        WDrivesProgressBarColor(False) = Form1.DrivesProgressBarColor
        WShowFreeRAM(False) = Form1.ShowFreeRAM
        WShowFahrenheit(False) = Form1.ShowFahrenheit
        WShowDrivesUsedSpace(False) = Form1.ShowDrivesUsedSpace
        CBoxShutdown.Checked = Form1.readShutDown
        CBoxRestart.Checked = Form1.readReboot
        CBoxHibernate.Checked = Form1.readHiber
        CBoxSleep.Checked = Form1.readSleep
        CBoxRepeat.Checked = Form1.readRepeater
        CBXAutomaticJunk.Checked = Form1.AutomaticJunkFilesDetection
        ATFD = Form1.AutomaticJunkFilesDetection
        ' The text is today's long date plus Form1.TimeOfPowerDownUserOption plus ":00". For
        ' example, option "22:15" gives a string ending in "22:15:00". If it cannot be parsed, the
        ' picker gets Now.
        DTimPickerSHDatTime.Value = GetDateFromThreeStrings(Now.ToLongDateString & " " & Form1.TimeOfPowerDownUserOption & ":00")
        ' Sets the delay picker to 0:00, which LabelSettingsSetASDinTim_Click treats as no delay
        ' and exits.
        DTPickerINtime.Value = GetDateFromThreeStrings(Now.ToLongDateString & " 00:00:00")
        refresher__settings = DesktopRefresher
        CBoxHibernate.Enabled = Form1.EnableOrDisableHibernationComands()
        SetConfirmationCheckState()
        CheckOrUncheckCBXforStartUpWithWin()
        AddHandlerEnterLeaveSettingsButtons()
        DisableSavingLabels(True)
        _firstShow = True
    End Sub
    ''' <summary>
    ''' Each handler is removed before it is added, because this runs on every settings load. That
    ''' leaves one subscription per event, so the hover colour change runs once per mouse event.
    ''' RemoveHandler for a handler that is not attached does nothing.
    ''' </summary>
    Private Sub AddHandlerEnterLeaveSettingsButtons()
        RemoveHandler LabelSettASDTatTime.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler LabelSettASDTatTime.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler LabelSettingsSetASDinTim.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler LabelSettingsSetASDinTim.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler ButtonSetPanViewOption.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler ButtonSetPanViewOption.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler ButtonSetRefreshTimer.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler ButtonSetRefreshTimer.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler ButtonSettBackUp.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler ButtonSettBackUp.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler ButtonSettRestore.MouseEnter, AddressOf EnterSettingsButtons
        AddHandler ButtonSettRestore.MouseEnter, AddressOf EnterSettingsButtons
        RemoveHandler LabelSettASDTatTime.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler LabelSettASDTatTime.MouseLeave, AddressOf LeaveSettingsButtons
        RemoveHandler LabelSettingsSetASDinTim.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler LabelSettingsSetASDinTim.MouseLeave, AddressOf LeaveSettingsButtons
        RemoveHandler ButtonSetPanViewOption.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler ButtonSetPanViewOption.MouseLeave, AddressOf LeaveSettingsButtons
        RemoveHandler ButtonSetRefreshTimer.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler ButtonSetRefreshTimer.MouseLeave, AddressOf LeaveSettingsButtons
        RemoveHandler ButtonSettBackUp.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler ButtonSettBackUp.MouseLeave, AddressOf LeaveSettingsButtons
        RemoveHandler ButtonSettRestore.MouseLeave, AddressOf LeaveSettingsButtons
        AddHandler ButtonSettRestore.MouseLeave, AddressOf LeaveSettingsButtons
    End Sub
    ''' <summary>
    ''' Saves the visible-panel choice through PanelsChoice and has Form1 re-read it. It then waits
    ''' for a free moment to refresh the sidebar.
    ''' </summary>
    Private Sub ButtonSetPanViewOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPanViewOption.Click
        Dim panselect As New PanelsChoice
        panselect.WriteVisiblePanelsOption()
        panselect = Nothing
        Form1.GetPanelsVisibilityUseOption()
        PrepareThreadToRefresh()
    End Sub
    ''' <summary>
    ''' Each call starts a new background thread. This method and the two below form a polling loop
    ''' with a 200 ms step.
    ''' </summary>
    Private Sub PrepareThreadToRefresh()
        Dim THRef As New Threading.Thread(AddressOf StartThreadWaitRefresh)
        THRef.IsBackground = True
        THRef.Start()
    End Sub
    Private Sub StartThreadWaitRefresh()
        Threading.Thread.Sleep(200)
        If Me.InvokeRequired Then
            Me.Invoke(New thr__Rfr(AddressOf EndWaitAndStartRefresh))
        Else
            EndWaitAndStartRefresh()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the UI thread. StartRollRefresh is called only when Form1.refreshcounter reads 0.
    ''' Otherwise another 200 ms wait thread is started, so the refresh is put off until the current
    ''' one ends.
    ''' </summary>
    Private Sub EndWaitAndStartRefresh()
        If Form1.refreshcounter = 0 Then
            Form1.StartRollRefresh()
        Else
            PrepareThreadToRefresh()
        End If
    End Sub
    ''' <summary>
    ''' Hover highlight: the control under the mouse turns orange, and LeaveSettingsButtons turns it
    ''' back to white.
    ''' </summary>
    Private Sub EnterSettingsButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim curlabel As Label = CType(sender, Label)
        curlabel.ForeColor = Color.Orange
    End Sub
    Private Sub LeaveSettingsButtons(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim curlabel As Label = CType(sender, Label)
        curlabel.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' Convert.ToDateTime parses with the current culture. Any parse failure returns the current
    ''' time instead of throwing, so callers always get a usable date.
    ''' </summary>
    Private Function GetDateFromThreeStrings(ByRef srw As String) As DateTime
        Try
            Dim date_ As DateTime = Convert.ToDateTime(srw)
            Return date_
        Catch ex As Exception
            Return Now
        End Try
    End Function
    Private Sub VPanelCBXclicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBxShowDrivesPanel.CheckedChanged, CBxShowTemperaturesPanel.CheckedChanged, CBxShowReminderPanel.CheckedChanged, CBxShowPerformancePanel.CheckedChanged, CBxShowNetPanel.CheckedChanged, CBxShowAutoShutDownPanel.CheckedChanged
        VisiblePanelsCBXchecked(CType(sender, CheckBox))
    End Sub
    ''' <summary>
    ''' Checked panel boxes are drawn white and unchecked ones silver.
    ''' </summary>
    Private Sub VisiblePanelsCBXchecked(ByVal sender As CheckBox)
        If sender.CheckState = CheckState.Checked Then
            sender.ForeColor = Color.White
        Else
            sender.ForeColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Pads one-digit values to two digits, so 7 gives "07" and 12 gives "12". This is used to
    ''' build "HH:mm" text.
    ''' </summary>
    Private Function formathm(ByVal num As Integer) As String
        If num < 10 Then
            Return "0" & num.ToString
        Else
            Return num.ToString
        End If
    End Function

    'main power off things
    Private Sub UnicSHTDCBXclicked(ByVal sender As Object, ByVal e As EventArgs) Handles CBoxShutdown.Click, CBoxSleep.Click, CBoxRestart.Click, CBoxHibernate.Click
        UnicCBXchecked(CType(sender, CheckBox))
    End Sub
    ''' <summary>
    ''' Makes the shutdown, restart, hibernate and sleep boxes act as one choice. Checking one
    ''' unchecks and greys every other control in PanelSettShDownAll. The loop casts each child to
    ''' CheckBox, so the panel must hold only CheckBoxes.
    ''' </summary>
    Private Sub UnicCBXchecked(ByVal sender As CheckBox)
        Dim curcbx As CheckBox
        If sender.CheckState = CheckState.Checked Then
            For Each curcbx In PanelSettShDownAll.Controls
                If Not curcbx Is sender Then
                    curcbx.CheckState = CheckState.Unchecked
                    curcbx.ForeColor = Color.Silver
                Else
                    curcbx.ForeColor = Color.White
                End If
            Next
        Else
            sender.ForeColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' For a picker at 9:05 this returns "09:05".
    ''' </summary>
    Private Function SetTimeOfShutDown() As String
        Return formathm(DTimPickerSHDatTime.Value.Hour) & ":" & formathm(DTimPickerSHDatTime.Value.Minute)
    End Function
    ''' <summary>
    ''' True only when the picker holds the minute right after now, in the same hour. For example,
    ''' now 14:29:40 with picker 14:30 returns True, and SetUserShutDownDecission then moves the
    ''' time to Now+2 minutes.
    ''' </summary>
    Private Function CheckIfNotTooSoon() As Boolean
        If DTimPickerSHDatTime.Value.Hour = Now.Hour AndAlso DTimPickerSHDatTime.Value.Minute = Now.AddMinutes(1).Minute Then Return True
        Return False
    End Function
    ''' <summary>
    ''' The placeholder "--:--:--" or blank text counts as no time set. Any other text counts as a
    ''' set time.
    ''' </summary>
    Private Function CheckOlderSettings(ByVal sr As String) As Boolean
        If sr = "--:--:--" OrElse String.IsNullOrWhiteSpace(sr) Then
            Return False
        Else
            Return True
        End If
    End Function
    Private Function SetMainRepeaterLabel() As String
        If CBoxRepeat.CheckState = CheckState.Checked Then Return "Repeat" Else Return "Once"
    End Function
    Private Function setDTPnewDate() As DateTime
        Return GetDateFromThreeStrings(Now.ToString("dd-MMMM-yyyy") & " 00:00:00")
    End Function
    ''' <summary>
    ''' Joins the action tag and the repeat suffix. For example, "(restart)" and "-repeat" give
    ''' "(restart)-repeat". With no action box checked the result is "none".
    ''' </summary>
    Private Function FormatUserShutdownSettings() As String
        Dim finalres As String = GetShutdownUserSettings()
        Dim ifchecked As String = IfCheckboxChecked()
        If Not String.IsNullOrWhiteSpace(finalres) Then
            Return (finalres & ifchecked)
        Else
            Return "none"
        End If
    End Function
    ''' <summary>
    ''' The ElseIf order sets the priority if more than one box is checked: shutdown, then restart,
    ''' hibernate, sleep.
    ''' </summary>
    Private Function GetShutdownUserSettings() As String
        Dim _wX As String = ""
        If CBoxShutdown.CheckState = CheckState.Checked Then
            _wX = "(shutdown)"
        ElseIf CBoxRestart.CheckState = CheckState.Checked Then
            _wX = "(restart)"
        ElseIf CBoxHibernate.CheckState = CheckState.Checked Then
            _wX = "(hibernate)"
        ElseIf CBoxSleep.CheckState = CheckState.Checked Then
            _wX = "(sleep)"
        End If
        Return _wX
    End Function
    Private Function IfCheckboxChecked() As String
        If CBoxRepeat.CheckState = CheckState.Checked Then Return "-repeat" Else Return "-once"
    End Function
    ''' <summary>
    ''' Returns the phrase shown on the power panel for the checked action, using the same priority
    ''' as GetShutdownUserSettings. It is empty when none is checked, which SetUserShutDownDecission
    ''' reads as clearing the schedule.
    ''' </summary>
    Private Function WhatWillMachineDo() As String
        Dim finRES As String = ""
        If CBoxShutdown.CheckState = CheckState.Checked Then
            finRES = "Computer shutdown in :"
        ElseIf CBoxRestart.CheckState = CheckState.Checked Then
            finRES = "Computer restart in :"
        ElseIf CBoxHibernate.CheckState = CheckState.Checked Then
            finRES = "Computer hibernate in :"
        ElseIf CBoxSleep.CheckState = CheckState.Checked Then
            finRES = "Computer sleep in :"
        Else
            finRES = ""
        End If
        Return finRES
    End Function
    ''' <summary>
    ''' With an action chosen, one line such as "23:30(shutdown)-once" is written, the power panel
    ''' labels are set and its watch timer starts. The delay picker is then reset,
    ''' AutoPowerUserChoice.Main and the panel timers run, and the time picker is reloaded. With no
    ''' action, the file is overwritten with an empty line, the settings file is re-read and the
    ''' timers are restored.
    ''' </summary>
    Public Sub SetUserShutDownDecission()
        Dim KindofAutoSHD As String = WhatWillMachineDo()
        Dim filee As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Shutdown Settings"
        If Not String.IsNullOrWhiteSpace(KindofAutoSHD) Then
            ' Pushes a time that is only one minute ahead to two minutes ahead before it is
            ' formatted and saved.
            If CheckIfNotTooSoon() Then
                DTimPickerSHDatTime.Value = Now.AddMinutes(2)
            End If
            Dim timeofSHD As String = SetTimeOfShutDown()
            Dim shutonce As String = FormatUserShutdownSettings()
            ' StreamWriter with append False replaces the file's content. In this branch the file
            ' is written only when it already exists, while the empty-action branch below creates
            ' it if needed.
            If File.Exists(filee) Then
                Using str As New StreamWriter(filee, False)
                    str.WriteLine(timeofSHD & shutonce)
                End Using
            End If
            ' Pauses the calling thread for 500 ms after the write and before the panel is
            ' updated. When called from a click this is the UI thread, so the form does not
            ' repaint during the pause.
            System.Threading.Thread.Sleep(500)
            If Not Form1.power__Pan Is Nothing Then
                If Not shutonce = "none" Then
                    Form1.power__Pan.LabelSHDat.Text = timeofSHD

                    Application.DoEvents()
                    ' Checks the label text that was just written. The repeat label and the watch
                    ' timer are updated only when it holds a real time.
                    If CheckOlderSettings(Form1.power__Pan.LabelSHDat.Text) Then
                        Form1.power__Pan.LabelOnceRepeat.Text = SetMainRepeaterLabel()
                        Form1.power__Pan.TimerWatchAutoShutDown.Start()
                    End If
                End If
                Form1.power__Pan.LabelKindOfAutoSHD.Text = KindofAutoSHD
            End If
            ' Resets the delay picker to today at midnight through the "dd-MMMM-yyyy" text, so the
            ' next delay starts from 0:00.
            DTPickerINtime.Value = setDTPnewDate()
            AutoPowerUserChoice.Main()
            Form1.TryCallPanelPowerRestoreTimers()
            ' Reloads the picker from the time Form1 holds after the calls above, so the settings
            ' page shows what is in effect.
            DTimPickerSHDatTime.Value = GetDateFromThreeStrings(Now.ToLongDateString & " " & Form1.TimeOfPowerDownUserOption & ":00")
        Else
            Using sr As New StreamWriter(filee, False)
                sr.WriteLine("")
            End Using
            System.Threading.Thread.Sleep(500)
            ReadAdapterSettingsFile.Main()
            Form1.TryCallPanelPowerRestoreTimers()
            DTimPickerSHDatTime.Value = GetDateFromThreeStrings(Now.ToLongDateString & " " & Form1.TimeOfPowerDownUserOption & ":00")
        End If
    End Sub

    Private Sub LabelSettASDTatTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSettASDTatTime.Click
        SetUserShutDownDecission()
    End Sub

    ''' <summary>
    ''' Turns the delay picker into an absolute time. For example, 1:30 gives 1*60+30 = 90 minutes,
    ''' so the target is Now+90 minutes. A delay of 0:00 exits without change.
    ''' </summary>
    Private Sub LabelSettingsSetASDinTim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSettingsSetASDinTim.Click
        If DTPickerINtime.Value.Hour = 0 AndAlso DTPickerINtime.Value.Minute = 0 Then Exit Sub
        Dim ssec As Integer = DTPickerINtime.Value.Hour * 60
        Dim Minz As Integer = DTPickerINtime.Value.Minute + ssec
        Dim thisToDate As DateTime = DateTime.Now.AddMinutes(Minz)
        Dim PlusMinute As DateTime = DateTime.Now.AddMinutes(2)
        ' DateDiff with DateInterval.Minute counts minute boundaries crossed. A 0:01 delay gives 1
        ' and takes the Now+2 minutes branch, so a scheduled action is always at least two minutes
        ' away.
        If DateDiff(DateInterval.Minute, Now, thisToDate) > 1 Then
            DTimPickerSHDatTime.Value = thisToDate
        ElseIf DateDiff(DateInterval.Minute, Now, thisToDate) <= 1 Then
            DTimPickerSHDatTime.Value = PlusMinute
        End If
        ' Lets the picker's new value be processed before SetUserShutDownDecission reads it.
        Application.DoEvents()
        SetUserShutDownDecission()
    End Sub

    ''' <summary>
    ''' Repeat is drawn deep sky blue when checked and silver otherwise.
    ''' </summary>
    Private Sub CBoxRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxRepeat.CheckedChanged
        If CBoxRepeat.CheckState = CheckState.Checked Then
            CBoxRepeat.ForeColor = Color.DeepSkyBlue
        Else
            CBoxRepeat.ForeColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' If both Form1 flags are set, the show-always option wins. If neither is set, both boxes end
    ''' unchecked.
    ''' </summary>
    Private Sub SetConfirmationCheckState()
        If Form1.ShowPowerOffConfirmation Then
            CBoxSettShowConfirmation.CheckState = CheckState.Checked
            CBoxSettRestrictConfirmation.CheckState = CheckState.Unchecked
        ElseIf Form1.RestrictedPowerOffConfirmation Then
            CBoxSettRestrictConfirmation.CheckState = CheckState.Checked
            CBoxSettShowConfirmation.CheckState = CheckState.Unchecked
        ElseIf Not Form1.ShowPowerOffConfirmation AndAlso Not Form1.RestrictedPowerOffConfirmation Then
            CBoxSettShowConfirmation.CheckState = CheckState.Unchecked
            CBoxSettRestrictConfirmation.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Saves only after loading has finished. During mSetPanViewOptCBXvalues, _firstShow is False,
    ''' so values set by code are not written back.
    ''' </summary>
    Private Sub CBoxSettShowConfirmation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxSettShowConfirmation.CheckedChanged
        If _firstShow Then
            SetConfirmationUserChoice()
        End If
    End Sub
    Private Sub CBoxSettRestrictConfirmation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxSettRestrictConfirmation.CheckedChanged
        If _firstShow Then
            SetConfirmationUserChoice()
        End If
    End Sub
    ''' <summary>
    ''' Saves exactly one of "Always", "Restricted" or "Off" through ConfirmationOption.Main and
    ''' recolours the two boxes. If both are checked at once, "Always" is chosen.
    ''' </summary>
    Private Sub SetConfirmationUserChoice()
        If CBoxSettShowConfirmation.Checked Then
            CBoxSettShowConfirmation.ForeColor = Color.White
            CBoxSettRestrictConfirmation.ForeColor = Color.Silver
            ConfirmationOption.Main(False, True, "Always")
        ElseIf CBoxSettRestrictConfirmation.Checked Then
            ConfirmationOption.Main(False, True, "Restricted")
            CBoxSettRestrictConfirmation.ForeColor = Color.White
            CBoxSettShowConfirmation.ForeColor = Color.Silver
        Else
            CBoxSettRestrictConfirmation.ForeColor = Color.Silver
            CBoxSettShowConfirmation.ForeColor = Color.Silver
            ConfirmationOption.Main(False, True, "Off")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two confirmation boxes exclusive. Unchecking the other box raises its
    ''' CheckedChanged, which saves the choice again from the new state.
    ''' </summary>
    Private Sub CBoxSettShowConfirmation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxSettShowConfirmation.Click
        If CBoxSettRestrictConfirmation.CheckState = CheckState.Checked Then
            CBoxSettRestrictConfirmation.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' The same exclusion applied the other way round.
    ''' </summary>
    Private Sub CBoxSettRestrictConfirmation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxSettRestrictConfirmation.Click
        If CBoxSettShowConfirmation.CheckState = CheckState.Checked Then
            CBoxSettShowConfirmation.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Switches the adapter that the net panel watches. It stops the speed display and both net
    ''' timers, shows the selected name on the button, writes it through SetDTRESS and starts the IP
    ''' lookup if the panel has no address yet. Any failure, for example no item selected, is
    ''' swallowed.
    ''' </summary>
    Private Sub CBoxSettingsNetAdapSIC()
        Form1.StopPanelNetSpeed()
        Try
            Form1.net__PNLK.TimerNormalNetSpeed.Stop()
            Form1.net__PNLK.TimerErrorNet.Stop()
            ButtonSettNetAdapter.Text = CBoxSettingsNetAdap.SelectedItem.ToString()

            Dim fi As Boolean = SetDTRESS.WriteAddapterDataToFile(CBoxSettingsNetAdap.SelectedItem.ToString)

            If Not Form1.net__PNLK.alreadyGotIP Then
                Try
                    Form1.net__PNLK.StartGIP()
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the passed list and adds the Description of each interface the system reports, in
    ''' that order. It returns the same list instance.
    ''' </summary>
    Private Function TryGetNetworkComboColection(ByVal cdc As List(Of String)) As List(Of String)
        cdc.Clear()
        Dim nics() As NetworkInterface
        nics = NetworkInterface.GetAllNetworkInterfaces
        Dim ipprops As IPInterfaceProperties
        Dim ipv4stats As IPv4InterfaceStatistics
        For Each nic As NetworkInterface In nics
            ipprops = nic.GetIPProperties
            ipv4stats = nic.GetIPv4Statistics
            cdc.Add(nic.Description)
        Next
        Return cdc
    End Function
    ''' <summary>
    ''' Rebuilds the adapter combo from scratch. cdc and NetworkList are the same list, so after the
    ''' copy it is emptied and its capacity cut to 1.
    ''' </summary>
    Private Sub AddNetworkComboCColection()
        CBoxSettingsNetAdap.Items.Clear()
        Application.DoEvents()
        Dim NetworkList As New List(Of String)
        Dim cdc As List(Of String)
        NetworkList.Clear()
        cdc = TryGetNetworkComboColection(NetworkList)
        For Each it As String In cdc
            CBoxSettingsNetAdap.Items.Add(it)
        Next
        NetworkList.Clear()
        NetworkList.Capacity = 1
        cdc.Clear()
        cdc.Capacity = 1
    End Sub
    ''' <summary>
    ''' Selects the first combo item whose text equals the button text. The text "--------" or an
    ''' empty string means no adapter is stored, and nothing is selected.
    ''' </summary>
    Private Sub TBchangeCBIndex()
        Try
            If Not ButtonSettNetAdapter.Text = "--------" And Not ButtonSettNetAdapter.Text = "" Then
                Try
                    For i As Integer = 0 To CBoxSettingsNetAdap.Items.Count - 1
                        Dim sw As String = CBoxSettingsNetAdap.Items(i).ToString
                        If sw = ButtonSettNetAdapter.Text Then
                            CBoxSettingsNetAdap.SelectedItem = CBoxSettingsNetAdap.Items(i)
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Selects the item matching _selM and copies it to the button only when the button shows
    ''' something else. FindStringExact ignores case and returns the first match, so with duplicate
    ''' descriptions the first one is chosen.
    ''' </summary>
    Private Sub mSetWInfoCbxSelectedItem(ByVal _selM As String)
        Try
            If CBoxSettingsNetAdap.Items.Count > 0 Then
                For i As Integer = 0 To CBoxSettingsNetAdap.Items.Count - 1
                    Dim sw As String = CBoxSettingsNetAdap.Items(i).ToString
                    If sw = _selM Then
                        If Not ButtonSettNetAdapter.Text.Equals(sw) Then
                            CBoxSettingsNetAdap.SelectedIndex = CBoxSettingsNetAdap.FindStringExact(sw)
                            ButtonSettNetAdapter.Text = CBoxSettingsNetAdap.SelectedItem.ToString
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
