' Drives the reminder tab's panel for setting up or editing a task, and the task grid beside it.
' Launch__TaskEditor__NewTsk lays out the panel from the title label's text, then TskListDimmer
' covers the task list and the panel is shown. Ticking a kind checkbox goes through
' SettingsOfPanelEditTask, which places the sub-panels and resizes the panel for that kind. The
' flags onceordaily__edit, weekly__edit and monthly__edit are shared state: while any is true,
' CleanUpSetTskPanAndCbx leaves the fields alone, so an edit can pick its kind layout without
' wiping what was loaded. Header clicks sort DGVTasks and Form1.reminder__Pan.mTasksDGV with the
' same comparer, and the right-click menu uses column 6 to find the task's file among those read
' by mGetSchedInfos.
Imports System.Runtime.InteropServices
Imports System.IO


Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

#Region "Set Task - Select Format"
    ''' <summary>
    ''' _IsNewTask goes into edit__over in both branches. The branch is chosen by the exact title
    ''' text. Any other title skips both branches, but the panel is still dimmed in and shown.
    ''' </summary>
    Private Sub Launch__TaskEditor__NewTsk(_IsNewTask As Integer)
        ' As in Remember, a failure to set line spacing is ignored.
        Try
            RTBLabSettings.setLineFormat(RichTextBoxTaskLab, 3, 20)
        Catch ex As Exception
        End Try
        If LabRemTitleSetNew.Text = "Setup a New Task" Then
            edit__over = _IsNewTask
            ' New-task layout: the day, date and repeat fields are hidden. The flags are cleared
            ' before the cleanup so it really resets. Only the kind, finalize and date-now panels
            ' stay, in the compact 240-pixel panel.
            SetVisibleSettingsElements(False, False, False)
            Clean_Booleans_ToFalse()
            CleanUpSetTskPanAndCbx()
            ShowHideTSKPanels(False)
            PanelRemCBxKindOf.Visible = True
            PanelREMPortDTPs.Visible = True
            PanelDateTimeNOW.Visible = True
            PanelDateTimeNOW.Location = New Point(3, 204)
            PanelFinalizeTask.Visible = True
            PanelFinalizeTask.Location = New Point(3, 115)
            PanelRemSetNewTsk.Size = New Size(396, 240)
            ' Today's long date plus " 00:00:00" parses back to midnight of the current day. Both
            ' steps use the current culture.
            DTPickerTskRepeater.Value = Convert.ToDateTime(DateTime.Now.ToLongDateString & " 00:00:00")
        ElseIf LabRemTitleSetNew.Text = "Edit Task Mode" Then
            edit__over = _IsNewTask
            ' The flag set by the caller picks the kind layout. The once-or-daily flag uses the
            ' Once checkbox's layout.
            If onceordaily__edit Then
                SettingsOfPanelEditTask(CheckBoxRemOnce)
            ElseIf weekly__edit = True Then
                SettingsOfPanelEditTask(CheckBoxRemWeekly)
            ElseIf monthly__edit = True Then
                SettingsOfPanelEditTask(CheckBoxRemMonthly)
            End If
            ' Pending messages run while the edit flags are still set. Clearing the flags
            ' afterwards lets later cleanups reset fields again.
            Application.DoEvents()
            Clean_Booleans_ToFalse()
        End If
        ' TskListDimmer always returns True, so this always runs. The date and time labels show
        ' the moment the panel opened.
        If TskListDimmer(True) Then
            LblDateNow.Text = System.DateTime.Now.ToString("dddd, dd MMMM, yyyy")
            LblTimeNow.Text = System.DateTime.Now.ToString("HH:mm:ss")
            PanelRemSetNewTsk.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Both branches return True. True spreads the dimmer to dimmer__max__siz and brings the
    ''' set-task panel in front of it. False shrinks and hides it. Both keep the same location.
    ''' </summary>
    Private Function TskListDimmer(w__dimm As Boolean) As Boolean
        Dim flag As Boolean = False
        If w__dimm Then
            TskTransparentDimmer.Location = New Point(dimmer__locat)
            TskTransparentDimmer.Size = New Size(dimmer__max__siz)
            TskTransparentDimmer.Visible = True
            PanelRemSetNewTsk.BringToFront()
            flag = True
        Else
            TskTransparentDimmer.Location = New Point(dimmer__locat)
            TskTransparentDimmer.Size = New Size(dimmer__minim__size)
            TskTransparentDimmer.Visible = False
            flag = True
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Once these flags are false, CleanUpSetTskPanAndCbx is free to reset fields.
    ''' </summary>
    Private Sub Clean_Booleans_ToFalse()
        onceordaily__edit = False
        weekly__edit = False
        monthly__edit = False
    End Sub
    'CheckBox KindOf of Click Handler...
    Private Sub SetRem_CBXclicked(sender As Object, e As EventArgs) Handles CheckBoxRemOnce.Click, CheckBoxRemDaily.Click, CheckBoxRemWeekly.Click, CheckBoxRemMonthly.Click
        ' Only the four kind checkboxes are wired here, so the cast holds.
        SetTsksCBXchecked(DirectCast(sender, CheckBox))
    End Sub
    ''' <summary>
    ''' Makes the kind checkboxes behave like radio buttons. Click is raised after the box has
    ''' already toggled and run its own CheckedChanged. When an unchecked sibling then raises
    ''' CheckedChanged, ChkCheckStateYN still finds the clicked box checked, so the new layout
    ''' stays. Every control in PanelRemCBxKindOf is cast to CheckBox, so any other control type
    ''' there would throw.
    ''' </summary>
    Private Sub SetTsksCBXchecked(sender As CheckBox)
        If sender.CheckState = CheckState.Checked Then
            For Each ca As CheckBox In PanelRemCBxKindOf.Controls
                If Not ca Is sender Then
                    ca.CheckState = CheckState.Unchecked
                    ca.ForeColor = Color.Silver
                Else
                    ca.ForeColor = Color.DeepSkyBlue
                End If
            Next
        Else
            sender.ForeColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' Non-checkbox controls are skipped here. Each call adds one more subscription per box. The
    ''' result only sets a color, so duplicates change nothing visible.
    ''' </summary>
    Private Sub AddWeeklyCBOXHandler()
        For Each w As Control In PanelSetTskWeekky.Controls
            If TypeOf w Is CheckBox Then AddHandler DirectCast(w, CheckBox).CheckedChanged, AddressOf WeeklyMonthlyCBOXHandler
        Next
        For Each mCbx As Control In PanelSetTskMonthly.Controls
            If TypeOf mCbx Is CheckBox Then AddHandler DirectCast(mCbx, CheckBox).CheckedChanged, AddressOf WeeklyMonthlyCBOXHandler
        Next
        AddHandler CBXSetTskRepeat.CheckedChanged, AddressOf WeeklyMonthlyCBOXHandler
    End Sub
    Private Sub WeeklyMonthlyCBOXHandler(sender As Object, e As EventArgs)
        ' sender is an Object, so CheckState and ForeColor are resolved late-bound at run time.
        If sender.CheckState = CheckState.Checked Then sender.ForeColor = Color.DeepSkyBlue Else sender.ForeColor = Color.Silver
    End Sub

    ''' <summary>
    ''' True if at least one kind box is checked. False when none is checked or the panel has no
    ''' controls.
    ''' </summary>
    Private Function ChkCheckStateYN() As Boolean
        Dim boo As Boolean
        For Each cbx As CheckBox In PanelRemCBxKindOf.Controls
            If cbx.Checked Then boo = True
        Next
        Return boo
    End Function
#End Region
#Region "Set Task - Faze TWO"
    'Helps For FAZE 2 .... 
    Private Sub StartSetNewTask_FazeOne(sender As Object, e As EventArgs) Handles CheckBoxRemOnce.CheckedChanged, CheckBoxRemDaily.CheckedChanged, CheckBoxRemWeekly.CheckedChanged, CheckBoxRemMonthly.CheckedChanged
        ' Also runs on programmatic unchecks, such as those in SetTsksCBXchecked and
        ' UnCheckAllCbkSrtTsk.
        SettingsOfPanelEditTask(DirectCast(sender, CheckBox))
    End Sub
    'Select Task: CheckBoxRemOnce... 'Reminder Select Task Type / So We can Dim TheNext Panel with elements...
    Private Sub SettingsOfPanelEditTask(sender As CheckBox)
        If sender Is CheckBoxRemOnce Then
            Select Case CheckBoxRemOnce.CheckState
                Case CheckState.Checked
                    SetVisibleSettingsElements(False, True, True)
                    PanelSetTskMonthly.Visible = False
                    PanelSetTskWeekky.Visible = False
                    PanelRemCBxKindOf.Visible = True
                    PanelREMPortDTPs.Visible = True
                    PanelSetTskActions.Visible = True
                    PanelFinalizeTask.Visible = True
                    PanelDateTimeNOW.Visible = True
                    PanelSetTskActions.Location = New Point(3, 115)
                    PanelFinalizeTask.Location = New Point(3, 205)
                    PanelDateTimeNOW.Location = New Point(3, 299)
                    PanelRemSetNewTsk.Size = New Size(396, 335)
                    LBLSetNewOrEditedTsk.Enabled = True
                Case CheckState.Unchecked
                    ' While switching kinds radio-style, another box is already checked, so this
                    ' keeps the new layout.
                    If Not ChkCheckStateYN() Then
                        SetOnlyPanKindOfVisible()
                        SetVisibleSettingsElements(False, False, False)
                    End If
            End Select
        End If
        If sender Is CheckBoxRemDaily Then
            Select Case CheckBoxRemDaily.CheckState
                Case CheckState.Checked
                    SetVisibleSettingsElements(False, False, True)
                    PanelSetTskMonthly.Visible = False
                    PanelSetTskWeekky.Visible = False
                    PanelRemCBxKindOf.Visible = True
                    PanelREMPortDTPs.Visible = True
                    PanelSetTskActions.Visible = True
                    PanelFinalizeTask.Visible = True
                    PanelDateTimeNOW.Visible = True
                    PanelSetTskActions.Location = New Point(3, 115)
                    PanelFinalizeTask.Location = New Point(3, 205)
                    PanelDateTimeNOW.Location = New Point(3, 299)
                    PanelRemSetNewTsk.Size = New Size(396, 335)
                    LBLSetNewOrEditedTsk.Enabled = True
                Case CheckState.Unchecked
                    If Not ChkCheckStateYN() Then
                        SetOnlyPanKindOfVisible()
                        SetVisibleSettingsElements(False, False, False)
                    End If
            End Select
        End If
        If sender Is CheckBoxRemWeekly Then
            Select Case CheckBoxRemWeekly.CheckState
                Case CheckState.Checked
                    SetVisibleSettingsElements(False, False, True)
                    PanelRemCBxKindOf.Visible = True
                    PanelREMPortDTPs.Visible = True
                    PanelSetTskMonthly.Visible = False
                    PanelSetTskWeekky.Visible = True
                    PanelFinalizeTask.Visible = True
                    PanelSetTskWeekky.Location = New Point(3, 115)
                    PanelSetTskActions.Visible = True
                    PanelDateTimeNOW.Visible = True
                    PanelSetTskActions.Location = New Point(3, 205)
                    PanelFinalizeTask.Location = New Point(3, 300)
                    PanelDateTimeNOW.Location = New Point(3, 389)
                    PanelRemSetNewTsk.Size = New Size(396, 425)
                    LBLSetNewOrEditedTsk.Enabled = True
                Case CheckState.Unchecked
                    If Not ChkCheckStateYN() Then
                        SetOnlyPanKindOfVisible()
                        SetVisibleSettingsElements(False, False, False)
                    End If
            End Select
        End If
        If sender Is CheckBoxRemMonthly Then
            Select Case CheckBoxRemMonthly.CheckState
                Case CheckState.Checked
                    SetVisibleSettingsElements(True, False, True)
                    PanelRemCBxKindOf.Visible = True
                    PanelREMPortDTPs.Visible = True
                    PanelSetTskWeekky.Visible = False
                    PanelSetTskMonthly.Visible = True
                    PanelSetTskMonthly.Location = New Point(3, 115)
                    PanelSetTskActions.Visible = True
                    PanelSetTskActions.Location = New Point(3, 205)
                    PanelFinalizeTask.Visible = True
                    PanelDateTimeNOW.Visible = True
                    PanelFinalizeTask.Location = New Point(3, 300)
                    PanelDateTimeNOW.Location = New Point(3, 389)
                    PanelRemSetNewTsk.Size = New Size(396, 425)
                    LBLSetNewOrEditedTsk.Enabled = True
                Case CheckState.Unchecked
                    If Not ChkCheckStateYN() Then
                        SetOnlyPanKindOfVisible()
                        SetVisibleSettingsElements(False, False, False)
                    End If
            End Select
        End If
        ' When isPan__SetTsk__Visible is false the fields are reset. CleanUpSetTskPanAndCbx still
        ' does nothing while an edit flag is set.
        If Not isPan__SetTsk__Visible Then CleanUpSetTskPanAndCbx()
    End Sub
    ''' <summary>
    ''' daly toggles LabelSetTskDayM and DTPremDay. mnthly toggles LabelSetTskDatum and DTPremDate.
    ''' rep toggles the repeat checkbox, its picker and its label.
    ''' </summary>
    Private Sub SetVisibleSettingsElements(daly As Boolean, mnthly As Boolean, rep As Boolean)
        LabelSetTskDayM.Visible = daly
        DTPremDay.Visible = daly
        LabelSetTskDatum.Visible = mnthly
        DTPremDate.Visible = mnthly
        CBXSetTskRepeat.Visible = rep
        DTPickerTskRepeater.Visible = rep
        LabelREPhhmin.Visible = rep
    End Sub
    ''' <summary>
    ''' Collapsed layout, with the same positions and size as the new-task layout. The confirm label
    ''' is disabled until a kind is chosen.
    ''' </summary>
    Private Sub SetOnlyPanKindOfVisible()
        LBLSetNewOrEditedTsk.Enabled = False
        PanelSetTskMonthly.Visible = False
        PanelSetTskWeekky.Visible = False
        PanelSetTskActions.Visible = False
        PanelFinalizeTask.Visible = True
        PanelDateTimeNOW.Visible = True
        PanelDateTimeNOW.Location = New Point(3, 204)
        PanelFinalizeTask.Location = New Point(3, 115)
        PanelRemSetNewTsk.Size = New Size(396, 240)
    End Sub
    ''' <summary>
    ''' Unchecking a kind box here re-enters SettingsOfPanelEditTask, which may call back into this
    ''' method. The nesting ends because boxes that are already unchecked raise no CheckedChanged.
    ''' </summary>
    Private Sub CleanUpSetTskPanAndCbx()
        'Reminde CleanUp Panel and Setup Elements....
        If Not (onceordaily__edit OrElse weekly__edit OrElse monthly__edit) Then
            LBLSetNewOrEditedTsk.Enabled = False
            ' UnCheckAllCbkSrtTsk also hides each panel it clears, the kind panel included.
            UnCheckAllCbkSrtTsk(PanelRemCBxKindOf)
            UnCheckAllCbkSrtTsk(PanelSetTskWeekky)
            UnCheckAllCbkSrtTsk(PanelSetTskMonthly)
            UnCheckAllCbkSrtTsk(PanelSetTskMonthly)
            TBXTskRunPRG.Text = ""
            TBXTskOpenWEB.Text = ""
            TBXTskPlaySound.Text = ""
            RichTextBoxTaskLab.Clear()
            Clean_Booleans_ToFalse()
        End If
    End Sub
    ''' <summary>
    ''' CheckState is set late-bound on the Object. The panel is hidden afterwards whether or not it
    ''' held any checkbox.
    ''' </summary>
    Private Sub UnCheckAllCbkSrtTsk(k__pnl As Panel)
        For Each obj As Object In k__pnl.Controls
            If TypeOf obj Is CheckBox Then obj.CheckState = CheckState.Unchecked
        Next
        k__pnl.Visible = False
    End Sub
    ' Panel CancelButt useSharedFctn: TskListDimmer(<Boolean>)
    Private Sub LabelCancelSetTsk_Click(sender As Object, e As EventArgs) Handles LabelCancelSetTsk.Click
        ' TskListDimmer(False) also returns True. The dimmer shrinks, fields reset unless an edit
        ' flag is set, then the panel hides.
        If TskListDimmer(False) Then
            CleanUpSetTskPanAndCbx()
            PanelRemSetNewTsk.Visible = False
        End If
    End Sub
#End Region
#Region "Set TAB Reminder - Center Labels Color ' Mouse Enter/Leave"
#Region "SetTskLabels, Mouse Enter Color"
    ''' <summary>
    ''' Hover feedback: entering turns a label DarkOrange, and leaving restores its base color.
    ''' </summary>
    Private Sub LblSetTskBrwsPRG_MouseEnter(sender As Object, e As EventArgs) Handles LblSetTskBrwsPRG.MouseEnter
        LblSetTskBrwsPRG.ForeColor = Color.DarkOrange
    End Sub
    Private Sub LblSetTskBrwsSound_MouseEnter(sender As Object, e As EventArgs) Handles LblSetTskBrwsSound.MouseEnter
        LblSetTskBrwsSound.ForeColor = Color.DarkOrange
    End Sub
#End Region
#Region "SetTskLabels, Mouse Leave Color"
    Private Sub LblSetTskBrwsPRG_MouseLeave(sender As Object, e As EventArgs) Handles LblSetTskBrwsPRG.MouseLeave
        LblSetTskBrwsPRG.ForeColor = Color.Silver
    End Sub
    Private Sub LblSetTskBrwsSound_MouseLeave(sender As Object, e As EventArgs) Handles LblSetTskBrwsSound.MouseLeave
        LblSetTskBrwsSound.ForeColor = Color.Silver
    End Sub
#End Region
#Region "LblRemember Labels Enter/Leave Mouse Color"
    Private Sub LblTryTSK_MouseEnter(sender As Object, e As EventArgs) Handles LblTryTSK.MouseEnter
        LblTryTSK.ForeColor = Color.DarkOrange
    End Sub
    Private Sub LblTryTSK_MouseLeave(sender As Object, e As EventArgs) Handles LblTryTSK.MouseLeave
        LblTryTSK.ForeColor = Color.Silver
    End Sub
    ''' <summary>
    ''' The cancel and confirm labels go back to White, not Silver. LblRemAddNewTsk changes its
    ''' background instead of its text.
    ''' </summary>
    Private Sub LabelCancelSetTsk_MouseEnter(sender As Object, e As EventArgs) Handles LabelCancelSetTsk.MouseEnter
        LabelCancelSetTsk.ForeColor = Color.DarkOrange
    End Sub
    Private Sub LabelCancelSetTsk_MouseLeave(sender As Object, e As EventArgs) Handles LabelCancelSetTsk.MouseLeave
        LabelCancelSetTsk.ForeColor = Color.White
    End Sub
    Private Sub LBLSetNewOrEditedTsk_MouseEnter(sender As Object, e As EventArgs) Handles LBLSetNewOrEditedTsk.MouseEnter
        LBLSetNewOrEditedTsk.ForeColor = Color.DarkOrange
    End Sub
    Private Sub LBLSetNewOrEditedTsk_MouseLeave(sender As Object, e As EventArgs) Handles LBLSetNewOrEditedTsk.MouseLeave
        LBLSetNewOrEditedTsk.ForeColor = Color.White
    End Sub
    Private Sub LblRemAddNewTsk_MouseEnter(sender As Object, e As EventArgs) Handles LblRemAddNewTsk.MouseEnter
        LblRemAddNewTsk.BackColor = Color.DarkSlateGray
    End Sub
    Private Sub LblRemAddNewTsk_MouseLeave(sender As Object, e As EventArgs) Handles LblRemAddNewTsk.MouseLeave
        LblRemAddNewTsk.BackColor = Color.Transparent
    End Sub
#End Region
#End Region
#Region "Sort reminder DataGridView"
    ''' <summary>
    ''' Columns 0, 1 and 3 sort by date and column 2 by name. Other columns and an empty grid do
    ''' nothing. The running task timer is stopped for the sort and restarted in Finally, even when
    ''' a sort throws. Sort errors are swallowed.
    ''' </summary>
    Private Sub DGVTasks_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVTasks.ColumnHeaderMouseClick
        If DGVTasks.Rows.Count > 0 Then
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3 Then
                Try
                    Form1.reminder__Pan.RunningTSKTimer.Stop()
                    ' Order flag 0 sorts descending and sets 1. Flag 1 sorts ascending and sets 0.
                    ' Any other value sorts nothing. Example: with sScheduleDateOrder at 1, a
                    ' click sorts ascending, and the next click sorts descending.
                    If sScheduleDateOrder = 0 Then
                        DGVTasks.Sort(New DateTimeRowComparer(SortOrder.Descending))
                        Form1.reminder__Pan.mTasksDGV.Sort(New DateTimeRowComparer(SortOrder.Descending))
                        sScheduleDateOrder = 1
                    ElseIf sScheduleDateOrder = 1 Then
                        DGVTasks.Sort(New DateTimeRowComparer(SortOrder.Ascending))
                        Form1.reminder__Pan.mTasksDGV.Sort(New DateTimeRowComparer(SortOrder.Ascending))
                        sScheduleDateOrder = 0
                    End If
                    ' The other orders are reset to 1, so the first click on another column sorts
                    ' ascending.
                    sScheduleNameOrder = 1
                    sScheduleTimeSpanOrder = 1
                    UnselectDGVTasksRows()
                Catch ex As Exception
                Finally
                    Form1.reminder__Pan.RunningTSKTimer.Start()
                End Try
            ElseIf e.ColumnIndex = 2 Then
                Try
                    Form1.reminder__Pan.RunningTSKTimer.Stop()
                    If sScheduleNameOrder = 0 Then
                        DGVTasks.Sort(New NameRowComparer(SortOrder.Descending))
                        Form1.reminder__Pan.mTasksDGV.Sort(New NameRowComparer(SortOrder.Descending))
                        sScheduleNameOrder = 1
                    ElseIf sScheduleNameOrder = 1 Then
                        DGVTasks.Sort(New NameRowComparer(SortOrder.Ascending))
                        Form1.reminder__Pan.mTasksDGV.Sort(New NameRowComparer(SortOrder.Ascending))
                        sScheduleNameOrder = 0
                    End If
                    sScheduleDateOrder = 1
                    sScheduleTimeSpanOrder = 1
                    UnselectDGVTasksRows()
                Catch ex As Exception
                Finally
                    Form1.reminder__Pan.RunningTSKTimer.Start()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the selection row by row. DoEvents then lets the grid repaint.
    ''' </summary>
    Private Sub UnselectDGVTasksRows()
        If DGVTasks.Rows.Count > 0 Then
            For i As Integer = 0 To DGVTasks.Rows.Count - 1 Step 1
                If DGVTasks.Rows(i).Selected Then DGVTasks.Rows(i).Selected = False
            Next
        End If
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Sorts only DGVTasks, ascending. sScheduleDateOrder and the other grid are not changed. The
    ''' selection is cleared even when the grid is empty.
    ''' </summary>
    Public Sub DGVTasksSortByDate()
        If DGVTasks.Rows.Count > 0 Then
            Try
                DGVTasks.Sort(New DateTimeRowComparer(SortOrder.Ascending))
            Catch ex As Exception
            End Try
        End If
        UnselectDGVTasksRows()
    End Sub
    'DGVTasrks ROW Counting ...<<< Added 0 ID Column
    Private Sub DGVTasks_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGVTasks.RowPrePaint
        ' Column 0 shows the 1-based display position. After any sort the third visible row
        ' shows 3. It is set only when it changes: setting a cell repaints its row, so setting it
        ' on every paint would repaint without end.
        If e.RowIndex >= 0 AndAlso Not Equals(DGVTasks.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DGVTasks.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub
    ''' <summary>
    ''' Walks controls in tab order, starting from the reminder tab page, until GetNextControl
    ''' returns Nothing. LabelPoweredbyVelvaNo is left unchanged.
    ''' </summary>
    Public Sub EnableAndDisableAllMyTskControls(m__endis As Boolean)
        ' The first step uses the form's tab order after the tab page. Each later step asks the
        ' tab page, so the walk stays among its child controls.
        Dim m__Tab_nextCntrls As Control = Me.GetNextControl(TabMainInfo.TabPages.Item("TabPageReminder"), True)
        While Not (m__Tab_nextCntrls Is Nothing)
            If Not (m__Tab_nextCntrls.Name = "LabelPoweredbyVelvaNo") Then m__Tab_nextCntrls.Enabled = m__endis
            m__Tab_nextCntrls = TabMainInfo.TabPages.Item("TabPageReminder").GetNextControl(m__Tab_nextCntrls, True)
        End While
    End Sub
    Private Sub DGVTasks_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVTasks.CellMouseUp

        ' A right-click on a data row selects it and stores tsk__indx for the menu handlers. A
        ' Nothing in column 6 throws on ToString.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            DGVTasks.Rows(e.RowIndex).Selected = True
            Dim active__ProgC0 As String = DGVTasks.Rows(e.RowIndex).Cells(6).Value.ToString
            Dim mMousCoord As Point, mMous As Long
            tsk__indx = e.RowIndex
            ' GetCursorPos gives screen coordinates, which is what Show(x, y) expects.
            mMous = NativeMethods.GetCursorPos(mMousCoord)
            If DGVTasks.Rows(e.RowIndex).Selected Then
                ' Shows only the toggle item that fits the row's marker. With neither marker, the
                ' items keep the visibility from the last time.
                If active__ProgC0.Contains("-Disabled") Then
                    DisableTaskToolStripMenuItem.Visible = False
                    ToolStripSeparator1.Visible = False
                    EnableTaskToolStripMenuItem.Visible = True
                ElseIf active__ProgC0.Contains("-Enabled") Then
                    DisableTaskToolStripMenuItem.Visible = True
                    ToolStripSeparator1.Visible = False
                    EnableTaskToolStripMenuItem.Visible = False
                End If
                CtextMStripTSK.Show(mMousCoord.X, mMousCoord.Y)
            End If
        End If
    End Sub
    '>>>SHOW THE EDIT PANEL(Set New OR Edited Task) ' Right-Click Menu(Edit Task) Clicked
    Private Sub EditTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditTaskToolStripMenuItem.Click
        'Without Asking....
        CleanUpSetTskPanAndCbx()
        ' Fields are cleared first when no edit flag is set. The schedule files are then reloaded,
        ' so the fill works on current file contents.
        mGetSchedInfos() 'CALLING >>>
        OpenTSKShed()
    End Sub
    'Gets Listbox As File for Editing...
    Private Sub mGetSchedInfos()
        Form1.reminder__Pan.LSTSCHDTSK.Clear()
        For Each m__NameFile As String In My.Computer.FileSystem.GetFiles(schedule__txt)
            Try
                Dim m__SCHL__File As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(m__NameFile)
                If m__SCHL__File.Length > 20 Then
                    Dim lstbx As New ListBox
                    lstbx.Name = Path.GetFileNameWithoutExtension(m__NameFile)
                    lstbx.Items.AddRange(File.ReadAllLines(m__NameFile))
                    Form1.reminder__Pan.LSTSCHDTSK.Add(lstbx)
                ElseIf m__SCHL__File.Length <= 20 Then
                    Try
                        My.Computer.FileSystem.DeleteFile(m__NameFile)
                    Catch ex As Exception

                    End Try
                End If

            Catch ex As Exception

            End Try
        Next
    End Sub
    'Autofill Edit Panel with scheduller Values...
    Private Sub OpenTSKShed()
        ' Uses the row from the last right-click. This line is outside the Try, so a Nothing cell
        ' throws. The file's base name must equal the column 6 text exactly, including any
        ' -Enabled or -Disabled marker.
        Dim ser__schl__indx As String = DGVTasks.Rows(tsk__indx).Cells(6).Value.ToString
        Try
            For Each MLSTBX As ListBox In Form1.reminder__Pan.LSTSCHDTSK
                ' Only the first matching file is used. With no match, nothing is filled in, and
                ' any error from LoadTaskIntoEditor is swallowed.
                If MLSTBX.Name = ser__schl__indx Then LoadTaskIntoEditor(MLSTBX) : Exit For
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns field spl of item xz, split on '*'. For "a*b*c" with spl 1 the result is "b". An
    ''' index out of range throws.
    ''' </summary>
    Private Function GetListBoxItemToString(lst As ListBox, xz As Integer, spl As Integer) As String
        Return lst.Items(xz).ToString.Split("*"c)(spl)
    End Function
    ''' <summary>
    ''' Parses the cell's text as a DateTime and turns it back into text with CStr. Both steps use
    ''' the current culture, and unparsable text throws.
    ''' </summary>
    Private Function GetDateForDTP(xz As Integer, cl As Integer) As String
        Return CStr(Convert.ToDateTime(DGVTasks.Rows(xz).Cells(cl).Value.ToString))
    End Function
#End Region
End Class
End Namespace
