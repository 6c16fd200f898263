' Runs the sidebar's drive list and its file-system watchers, and also handles dragging the
' window, keeping it on screen, refreshing it, and the mouse and tooltip behaviour of its buttons.
' FirstCheckOfDrives rebuilds one PanelDrive row per drive, and FillDRVpanels then sets each row's
' icon and starts its watchers. FSWOnCreatedOnDeletion.ClassInvokerStoper is shared state: the
' watcher on/off methods set it and copy it into TXTBXsearch.Text. When that text is "5" or "7",
' the cleaner icon shows a waiting image and its tooltip says a search is in progress. The
' refreshcounter field stops a refresh or restart from starting while one is already pending.
Imports System.IO.Compression
Imports System.Management
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Xml.Linq
Imports System.Windows.Forms
Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32

Namespace W8_Sidebar
Partial Public Class Form1
    Inherits Form

    Public Event LabelDragMove_MouseUp As LabelDragMove_MouseUpEventHandler

    ' Move Left Right formsposition
    Private Sub MyDesktopPosition(ByVal xb As Integer)
        '##############################################################################################
        Dim xportwidth As Integer = xb - 164
        '##############################################################################################
        Dim xLocTemp As Integer = Bounds.Location.X
        Dim yLocTemp As Integer = Bounds.Location.Y
        ' Each test uses the position read before any clamp, so the X and Y corrections are
        ' applied independently. The Y clamps keep Me.Location.X, so an X correction made just
        ' before is kept. Every correction also calls LeftClick(0, 0).
        If xLocTemp < monitorLimit Then Me.Location = New Point(monitorLimit, yLocTemp) : LeftClick(0, 0)
        If xLocTemp > xportwidth Then Me.Location = New Point(xportwidth, yLocTemp) : LeftClick(0, 0)
        If yLocTemp < monitorLimit Then Me.Location = New Point(Me.Location.X, monitorLimit) : LeftClick(0, 0)
        If yLocTemp > whatLeftUp Then Me.Location = New Point(Me.Location.X, whatLeftUp) : LeftClick(0, 0)
    End Sub

    ''' <summary>
    ''' The performance panel's arrow label is the sidebar's drag handle.
    ''' </summary>
    Private Sub AddMDownMouseEvent(ByVal ad As Boolean)
        ' Removing the handler before adding it keeps exactly one MouseDown subscription, even if
        ' this is called repeatedly. VB ignores RemoveHandler for a handler that was never
        ' attached. Passing False does nothing.
        If ad = True Then
            If perfInfo_Pan IsNot Nothing Then
                RemoveHandler perfInfo_Pan.LabelDragMove.MouseDown, AddressOf LabelDragMove_MouseDown
                AddHandler perfInfo_Pan.LabelDragMove.MouseDown, AddressOf LabelDragMove_MouseDown
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub LabelAllClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelAllClose.Click
        ' The timers are stopped first so none of them ticks while the form is closing.
        StopAllTimersByOnce()
        Me.Close()
    End Sub

    Private Sub Form1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.Activate()
    End Sub

    Private Sub LabelOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelOnTop.Click
        ' The label's own text is the state. "Top" means the form is not topmost yet, and "Back"
        ' means it is. Any other text leaves the form unchanged.
        If LabelOnTop.Text = "Top" Then
            TopMost = True
            LabelOnTop.Text = "Back"
        ElseIf LabelOnTop.Text = "Back" Then
            TopMost = False
            Me.SendToBack()
            LabelOnTop.Text = "Top"
        End If
    End Sub
    Private Sub LabelOnTop_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelOnTop.MouseEnter
        Me.Activate()
        If LabelOnTop.Text = "Top" Then
            ' The tooltip describes what a click will switch to, not the current state.
            ToolTip1.SetToolTip(LabelOnTop, "Always" & vbNewLine & "OnTop")
        ElseIf LabelOnTop.Text = "Back" Then
            ToolTip1.SetToolTip(LabelOnTop, "Desktop" & vbNewLine & "Level")
        End If
    End Sub

    ''' <summary>
    ''' Calling Remove before Add guarantees a single MouseEnter subscription per control. Calling
    ''' AddElementMouseEnterHandle on its own a second time would attach the handler twice.
    ''' </summary>
    Public Sub RemoveAndAddElementMouseEnterHandle()
        RemoveElementMouseEnterHandle()
        AddElementMouseEnterHandle()
    End Sub
    Public Sub RemoveElementMouseEnterHandle()
        ' GetNextControl with forward = True walks every descendant control in tab order, not only
        ' the direct children. The loop ends when it returns Nothing.
        Dim ctr As Control = Me.GetNextControl(Me, True)
        Try
            Do Until ctr Is Nothing
                Try
                    RemoveHandler ctr.MouseEnter, AddressOf Me.FCtrl_MouseEn
                Catch ex As Exception
                End Try
                ctr = Me.GetNextControl(ctr, True)
            Loop
        Catch ex As Exception
        End Try
    End Sub
    Public Sub AddElementMouseEnterHandle()
        Dim ctr As Control = Me.GetNextControl(Me, True)
        Do Until ctr Is Nothing
            AddHandler ctr.MouseEnter, AddressOf Me.FCtrl_MouseEn
            ctr = Me.GetNextControl(ctr, True)
        Loop
    End Sub

    Private Sub FCtrl_MouseEn(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim labhi As Control = DirectCast(sender, Control)
        ' Hovering any control activates the form and sends a zero-distance mouse_event move.
        Me.Activate()
        MoveM(0, 0)
    End Sub

    ''' <summary>
    ''' Sends two mouse_event calls with flag 2 and then flag 4 at the given coordinates, a press
    ''' followed by a release.
    ''' </summary>
    Public Shared Sub LeftClick(ByVal x As Integer, ByVal y As Integer)
        NativeMethods.mouse_event(2, x, y, 0, IntPtr.Zero)
        NativeMethods.mouse_event(4, x, y, 0, IntPtr.Zero)
    End Sub
    Public Shared Sub MoveM(ByVal xDelta As Integer, ByVal yDelta As Integer)
        NativeMethods.mouse_event(1, xDelta, yDelta, 0, IntPtr.Zero)
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Releasing the capture and sending WM_NCLBUTTONDOWN with hit-test code 2 makes Windows
        ' treat the press as a non-client press, so the system's own move loop drags the
        ' borderless form.
        NativeMethods.ReleaseCapture()
        NativeMethods.SendMessage(Me.Handle, WM_NCLBUTTONDOWN, New IntPtr(2), IntPtr.Zero)
    End Sub

    ''' <summary>
    ''' Does the same as Form1_MouseDown. AddMDownMouseEvent attaches it to the performance panel's
    ''' drag label.
    ''' </summary>
    Public Sub LabelDragMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NativeMethods.ReleaseCapture()
        NativeMethods.SendMessage(Me.Handle, WM_NCLBUTTONDOWN, New IntPtr(2), IntPtr.Zero)
    End Sub

    Public Sub componentMouseUp_select(ByVal sender As Control, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The expression reads as (e.Button = Right) = True, so a right click does nothing. Any
        ' other button opens the drive whose letter is in a sibling control named "m__DRVletter".
        If e.Button = Windows.Forms.MouseButtons.Right = True Then

        Else
            ' The sender is a direct child of a PanelDrive, because AddPanelDriveHandler hooks
            ' only those children. Its Parent is therefore the drive row.
            For Each ctrl As Control In sender.Parent.Controls
                If ctrl.Name = "m__DRVletter" Then
                    GetLstItemForPictureClick(ctrl.Text)
                Else
                End If
            Next
        End If
    End Sub

    Public Sub GetLstItemForPictureClick(indx As String)
        Dim pProcess As Process
        Dim path As String

        ' A drive letter such as "D:" becomes the root path "D:\", which is started as the process
        ' file name.
        path = indx & "\"

        If path = "" Then
            Return
        Else
            pProcess = New Process()
            ' Any start failure is swallowed. The Process object is disposed in Finally whether
            ' the start succeeded or not.
            Try
                pProcess.StartInfo.FileName = path
                pProcess.Start()
            Catch e As Exception
            Finally
                pProcess.Dispose()
                path = Nothing
            End Try
        End If
    End Sub

    Public Sub PBoxDrive_Enter(ByVal sender As Control, ByVal e As System.EventArgs)
        If Form.ActiveForm IsNot Me Then Me.Activate()
    End Sub
    Public Sub componentMouseEnter_select(ByVal sender As Control, ByVal e As EventArgs)
        If Form.ActiveForm IsNot Me Then Me.Activate()
        Me.Activate()
        ' For a drive image, Name holds the volume name set in FirstCheckOfDrives, so the tooltip
        ' shows that volume name.
        ToolTip1.SetToolTip(sender, sender.Name)
    End Sub
    Public Sub componentMouseLeave(ByVal sender As Control, ByVal e As EventArgs)
        ToolTip1.SetToolTip(sender, "")
    End Sub

    Private Sub PictureBoxHibernation_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tooltip is chosen again on each hover, so it follows the current hibernation
        ' setting.
        If CheckIfHibernateAllowed() = True Then
            ToolTip1.SetToolTip(sender, "Hibernate")
        Else
            ToolTip1.SetToolTip(sender, "Hibernation" & vbNewLine & "Disabled")
        End If
    End Sub
    Private Sub PictureBoxRBin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxRBin.MouseEnter
        ' GozCount is treated as the recycle bin item count. Only a non-empty bin gets the usage
        ' hints and the RecySize text.
        If GozCount <> 0 Then
            Try
                ToolTip1.SetToolTip(sender, "LeftClick to open Recycle Bin" & vbNewLine & "RightClick to empty Recycle Bin" & vbNewLine & RecySize)
            Catch ex As Exception
            End Try
        ElseIf GozCount = 0 Then
            Try
                ToolTip1.SetToolTip(sender, "Recycle Bin Is Empty")
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub SidebarLocation()
        RSidebarLocation.Main()
    End Sub

#Region "RollRefresh"
    Sub RestartW8Sidebar()
        Try
            ' Both the shell notification and the repaint have their errors swallowed, so a timer
            ' tick never throws from here.
            NativeMethods.SHChangeNotify(&H8000000, &H1000, IntPtr.Zero, IntPtr.Zero)
        Catch ex As Exception
        End Try

        Try
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TimerRefreshMe_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefreshMe.Tick
        RestartW8Sidebar()
    End Sub

    Dim threadRefresher As Thread
    Private Sub StartRefrshCntThrd()
        threadRefresher = New Thread(AddressOf SetRFRCNTBack)
        threadRefresher.IsBackground = True
        threadRefresher.Start()
    End Sub

    ''' <summary>
    ''' 1000 / 10 is a floating-point division giving 100, so the sleep is 30 × 100 = 3000 ms. After
    ''' that, refreshcounter is reset to 0 and refresh or restart requests are accepted again.
    ''' </summary>
    Private Sub SetRFRCNTBack()
        Thread.Sleep(30 * (1000 / 10))
        refreshcounter = 0
    End Sub

    Public Sub RollRefreshSidebar()
        ' A value of 7 is one that CheckIfCISBlocked and CkIfCISFree treat as busy, so the cleaner
        ' is blocked while the refresh runs.
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
        NumGarbSize = 0
        GOZSZ = 0
        GarbSize = ""

        Location = RSidebarLocation.DefaultDesktopLocation()

        PictureBoxCleaner.Image = My.Resources.clear
        ' Stopping the recycle watchers also writes the blocked value into TXTBXsearch.
        StartRecyWatchers(False)
        PictureBoxCleaner.Image = My.Resources.clear
        ' The TextChanged handler is re-hooked and the recycle watchers restarted only if
        ' GoCleanStart throws. Removing the handler first prevents a duplicate subscription.
        Try
            GoCleanStart(True)
        Catch ex As Exception
            RemoveHandler TXTBXsearch.TextChanged, AddressOf ChangingSearchingInProgressImage_TextChange
            AddHandler TXTBXsearch.TextChanged, AddressOf ChangingSearchingInProgressImage_TextChange
            StartRecyWatchers(True)
        End Try
    End Sub

    Private Sub PictureBoxRefresh_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxRefresh.MouseUp
        ' A left click starts a rolling refresh, and any other button restarts the whole
        ' application. Both are ignored while refreshcounter is not 0.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If refreshcounter = 0 Then StartRollRefresh()
        Else
            If refreshcounter = 0 Then
                Try
                    Application.Restart()
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Public Sub StartRollRefresh()
        If refreshcounter = 0 Then
            ' The volume timer and every drive's release timer are stopped before the refresh.
            ' Setting refreshcounter to 1 keeps a second click from starting another refresh.
            TimerAllVolumes.Stop()
            PictureBoxCleaner.Image = My.Resources.clear
            For Each ctr As PanelDrive In PanelAllDrives.Controls.OfType(Of PanelDrive)()
                ctr.TimerReleaseDrive.Stop()
            Next
            refreshcounter = 1
            RollRefreshSidebar()
        End If
    End Sub
#End Region
#Region "LoadDriveIcons"
    Friend Function CleanOldListsAndPDrives() As Boolean
        ' Clears the drive-letter and volume-name lists and removes every drive row. It always
        ' returns True.
        AllComputerDrives.Items.Clear()
        AllVolumeNames.Items.Clear()
        PanelAllDrives.Controls.Clear()
        Return True
    End Function
    Dim pd As PanelDrive
    Public Sub FirstCheckOfDrives()
        If CleanOldListsAndPDrives() = False Then Exit Sub
        ' Rows are 25 px tall. GetMyDrivesInfos.Main returns the count used for sizing, so for
        ' example 4 drives give PanelAllDrives 150×100 and PortPanelDrives 150×107.
        watchersChecker = 0
        Dim t As Integer = 0
        Dim abv As Boolean
        PanelAllDrives.SuspendLayout()
        myininrdrives = GetMyDrivesInfos.Main
        PortPanelDrives.Size = New Size(150, (myininrdrives * 25) + 7)
        PanelAllDrives.Size = New Size(150, myininrdrives * 25)
        ' AllVolumeNames is read at the same index as AllComputerDrives, so both lists must have
        ' the same length and order.
        For yt As Integer = 0 To AllComputerDrives.Items.Count - 1
            pd = New PanelDrive(_xshowusedspace, __drvBarColor)
            pd.Name = "PanelDrive" & (yt + 1).ToString
            pd.m__DriveImage.Name = AllVolumeNames.Items(yt).ToString
            pd.XDRIVELETTER = AllComputerDrives.Items(yt).ToString
            ' Each row is placed directly below the previous one, at Y = 25 × index.
            pd.Location = New Point(0, t)
            PanelAllDrives.Controls.Add(pd)
            PanelAllDrives.CreateControl()
            t = t + 25
            pd.mNdrives()
            abv = AddPanelDriveHandler(pd)
        Next
        PanelAllDrives.ResumeLayout()
        ' The volume names are cleared once they have been copied into the image control names.
        AllVolumeNames.Items.Clear()
        ' The number of logical drives at build time is stored here, for later comparison.
        Me.__initialNumberOfDrives = Directory.GetLogicalDrives().Count()
        FillDRVpanels()
    End Sub

    Private Sub DisposingAllPanelDrives()
        ' ToList takes a snapshot of the controls, so removing panels inside the loop does not
        ' change the collection being enumerated.
        For Each opr As PanelDrive In PanelAllDrives.Controls.Cast(Of PanelDrive)().ToList()
            ' Each file watcher is switched off before its panel and the panel's children are
            ' disposed.
            opr.EnableDisablePDriveFsw(False)
            For Each othc As Control In opr.Controls.Cast(Of Control)().ToList()
                othc.Dispose()
            Next
            opr.m__SPBar.Dispose()
            opr.Dispose()

            PanelAllDrives.Controls.Remove(opr)
        Next
        ' These sizes are the empty-list sizes. They are smaller than the sizes FirstCheckOfDrives
        ' sets for one or more drives.
        PanelAllDrives.Size = New Size(150, 26)
        PortPanelDrives.Size = New Size(158, 33)
        Refresh()
    End Sub
    Private Sub FillDRVpanels()
        Try
            Dim dr As IO.DriveInfo
            Dim drTyp As String
            Dim pdr As PanelDrive
            ' The Try wraps the whole loop, so a failure on one row (a bad cast or a DriveInfo
            ' error) skips all later rows. The volume timer and the recycle bin recount still run
            ' afterwards.
            For Each pdr In PanelAllDrives.Controls
                dr = New IO.DriveInfo(pdr.m__DRVletter.Text & "\")
                drTyp = dr.DriveType.ToString
                pdr.m__DriveImage.Image = GetDriveImage(drTyp)
                SetPDriveFSW(pdr)
            Next
        Catch ex As Exception

        End Try
        TimerAllVolumes.Start()
        RecountRecycleBin()
    End Sub

    ''' <summary>
    ''' Matches the DriveType enum name. For example, "Removable" gives the usb image, while "Ram"
    ''' or any other unmatched name falls back to hdd6.
    ''' </summary>
    Private Function GetDriveImage(ByVal drTyp As String) As Drawing.Bitmap
        Dim listImgs As Bitmap = Nothing
        Try
            If (((drTyp = "Fixed") Or (drTyp = "NoRootDirectory")) Or (drTyp = "Unknown")) = True Then
                listImgs = My.Resources.hdd6
            ElseIf (drTyp = "CDRom") = True Then
                listImgs = My.Resources.dvd
            ElseIf (drTyp = "Removable") = True Then
                listImgs = My.Resources.usb
            ElseIf drTyp = "Network" Then
                listImgs = My.Resources.Network
            End If
        Catch ex As Exception
        End Try
        If listImgs Is Nothing = False Then Return listImgs Else Return My.Resources.hdd6
    End Function
#End Region
#Region "ActivateStartDeactivateDrviesWatchers"
    Public Sub SetPDriveFSW(ByVal pdr As PanelDrive)
        Try
            ' Each watcher is configured before it is enabled. An exception in an earlier step
            ' skips the later ones, including the recycle watcher.
            pdr.SetFileSystemWatcherProperty()
            pdr.EnableDisablePDriveFsw(True)
            pdr.SetRecyWatcherProperty()
            pdr.EnableDisableRecyWatcher(True)
        Catch ex As Exception
        End Try
    End Sub
    Public Function AddPanelDriveHandler(ByVal pdr As PanelDrive) As Boolean
        Try
            ' Only the drive image gets the MouseEnter tooltip. Every direct child gets MouseUp
            ' and MouseLeave. Nothing is removed first, so each panel must be hooked only once.
            For Each ctrl As Control In pdr.Controls
                If ctrl Is pdr.m__DriveImage Then
                    AddHandler ctrl.MouseEnter, AddressOf componentMouseEnter_select
                End If
                AddHandler ctrl.MouseUp, AddressOf componentMouseUp_select
                AddHandler ctrl.MouseLeave, AddressOf componentMouseLeave
            Next
            AddHandler pdr.MouseEnter, AddressOf PBoxDrive_Enter
            AddHandler pdr.MouseLeave, AddressOf componentMouseLeave
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub StartFixedWatchers(ByVal startORstop As Boolean)
        OperateFixedWatchersOnOff(startORstop)
    End Sub
    Public Sub OperateFixedWatchersOnOff(ByVal startORstop As Boolean)
        Try
            ' A control that is not a PanelDrive fails the loop cast. The swallowed exception then
            ' leaves the remaining watchers in their previous state.
            For Each ctr As PanelDrive In PanelAllDrives.Controls
                ctr.EnableDisablePDriveFsw(startORstop)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub StartRecyWatchers(ByVal m__startORstop As Boolean)
        OperateRecyWatchersOnOff(m__startORstop)
    End Sub
    Public Sub OperateRecyWatchersOnOff(ByVal m_startORstop As Boolean)
        ' Stopping forces the blocked value 7 first. Each write to TXTBXsearch.Text can raise
        ' ChangingSearchingInProgressImage_TextChange, which updates the cleaner icon.
        If m_startORstop = False Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
            TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
        End If
        TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
        For Each ctr As PanelDrive In PanelAllDrives.Controls
            ctr.EnableDisableRecyWatcher(m_startORstop)
        Next
        ' The per-drive recycle watchers are toggled before the shared watchers. The text box is
        ' updated last, by SetTXTBXtextBeforeOrAfterSearch.
        FSWOnCreatedOnDeletion.ConstructFSW.StopAndStartAllMyFSW(m_startORstop)
        SetTXTBXtextBeforeOrAfterSearch(m_startORstop)
    End Sub

    Private Sub SetTXTBXtextBeforeOrAfterSearch(ByVal _startORstop As Boolean)
        If _startORstop = True Then
            SetFSWCDClassInvoker()
        Else
            ' After stopping, the value ends as 5, which still counts as blocked.
            FSWOnCreatedOnDeletion.StopCalculatingJunk()
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 5
            TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
        End If
    End Sub

    Public Sub SetFSWCDClassInvoker()
        Dim isBigQuantity As Integer
        ' More than 600 rows, or any pending updates, counts as a big quantity. For example, 700
        ' rows gives the value 3, which CheckIfCISBlocked does not treat as blocked, and the
        ' watcher controller is not started.
        If mBKKDgvRowsCount <= 600 AndAlso (WindUpdatesAvailable <= 0) Then isBigQuantity = 0 Else isBigQuantity = 1
        If isBigQuantity = 1 Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
        Else
            FSWOnCreatedOnDeletion.ConstructFSW.FSWControlerStart()
        End If
        TXTBXsearch.Text = FSWOnCreatedOnDeletion.ClassInvokerStoper.ToString
    End Sub

    Private Function IsAutomaticDetectionOn() As Boolean
        ' The menu item's text is the only record of whether detection is currently on.
        If DisableAutomaticJunkDetectionToolStripMenuItem.Text = "Disable Automatic Junk Detection" Then Return True Else Return False
    End Function
    Private Sub ReStartAutomaticJunkDetection()

        If refreshcounter = 0 Then
            Try
                Application.Restart()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Public Sub EditAutomaticJunkDetection()
        If IsAutomaticDetectionOn() = True Then
            ' Turning detection off also forces the blocked value 7 before the setting is saved.
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 7
            AutomaticJunkFilesDetection = False
            System.Threading.Thread.Sleep(200)
            ChangeAutomaticJunkDetection()
        Else
            AutomaticJunkFilesDetection = True
            System.Threading.Thread.Sleep(200)
            ChangeAutomaticJunkDetection()
        End If
    End Sub
    Public Sub ChangeAutomaticJunkDetection()
        Dim PanelsOptns As New PanelsChoice()
        ' Writes the panel options, then waits 500 ms on the calling thread and restarts the
        ' application. No restart happens while refreshcounter is not 0.
        PanelsOptns.WriteVisiblePanelsOption()
        PanelsOptns = Nothing
        System.Threading.Thread.Sleep(500)
        ReStartAutomaticJunkDetection()
    End Sub

    Private Sub DisableAutomaticJunkDetectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableAutomaticJunkDetectionToolStripMenuItem.Click
        EditAutomaticJunkDetection()
    End Sub

#End Region
#Region "ChecMethods"
    Sub ChangingSearchingInProgressImage_TextChange(ByVal sender As Object, ByVal e As EventArgs)
        ' For "5" or "7", the waiting image is shown and the update-check timer is unhooked. For
        ' any other value, the plain image returns, updates are checked at once, and the timer is
        ' re-hooked without a duplicate.
        If CkIfCISFree(TXTBXsearch.Text) Then
            PictureBoxCleaner.Image = My.Resources.waitsearchreadability
            RemoveHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
        Else
            RemoveHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
            PictureBoxCleaner.Image = My.Resources.clear
            CheckForWinUpdates()
            AddHandler TimerCheckForWindowsUpdates.Tick, AddressOf TimerCheckForWindowsUpdates_Tick
        End If
    End Sub
    Public Function CkIfCISFree(ByVal mtxt As String) As Boolean
        Dim bb As Integer
        ' The text form of CheckIfCISBlocked: it returns True only for the exact strings "5" and
        ' "7".
        If ((mtxt = "5") OrElse (mtxt = "7")) Then bb = 1 Else bb = 0
        If bb = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub PictureBoxCleaner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxCleaner.MouseEnter
        If Form.ActiveForm IsNot Me Then Me.Activate()
        ' The readable size is recomputed from NumGarbSize on every hover before the tooltip is
        ' built.
        GarbSize = GetSizeReadable(NumGarbSize)
        SetJunkToolTip()
        CleanImageChange()
    End Sub
    Private Sub SetJunkToolTip()
        ToolTip1.SetToolTip(PictureBoxCleaner, MoreThenSixHundredJunkFiles)
    End Sub
    Dim muchToManyJUNK As String = "More than 1000 junk files." & vbNewLine & "Automatic detection is paused."
    Dim tooManyJUNK As String = "More than 600 junk files." & vbNewLine & "Automatic detection is paused."
    Dim disabledForUpdates As String = "Windows updates pending." & vbNewLine & "Automatic detection is paused."
    Function MoreThenSixHundredJunkFiles() As String
        Dim m__dgvhch As Boolean = True
        Dim fin As String = "Junk Files" & vbNewLine & GarbSize
        ' When fswWorkingChecker is False, the tooltip explains why detection is paused. A blocked
        ' state is checked first, then whether there are more than 1000 rows; otherwise the 600
        ' message is used. Pending updates override all of these.
        If fswWorkingChecker = False Then
            If WindUpdatesAvailable = 0 Then
                If CheckIfCISBlocked() = True Then
                    fin = "Wait..." & vbNewLine & "Searching in progress."
                ElseIf mBKKDgvRowsCount > 1000 Then
                    fin = muchToManyJUNK
                Else
                    fin = tooManyJUNK
                End If
            Else
                fin = disabledForUpdates
            End If
        ElseIf fswWorkingChecker = m__dgvhch Then
            ' Only a value of exactly 0 counts as no updates here, whereas SetFSWCDClassInvoker
            ' also accepts negative values.
            If WindUpdatesAvailable = 0 Then
                fin = "Junk Files" & vbNewLine & GarbSize
            Else
                fin = disabledForUpdates
            End If
        End If
        Return fin
    End Function
    Function CheckIfCISBlocked() As Boolean
        If (FSWOnCreatedOnDeletion.ClassInvokerStoper = 5 OrElse FSWOnCreatedOnDeletion.ClassInvokerStoper = 7) Then Return True Else Return False
    End Function

#End Region
#Region "UpdtsChecks"

    Private Sub TimerCheckNewVersion_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckNewVersion.Tick
        CheckNewVersion.ValidateNewVersion()
    End Sub
    Private Sub TimerHourlyUpdateCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerHourlyUpdateCheck.Tick

        CreateUpdateCheckerWaitTimer()
    End Sub

    Private Sub CreateUpdateCheckerWaitTimer()
        ' The check runs on a background thread that waits 10 seconds, so the timer tick does not
        ' block the UI.
        Dim TimerUpdateCheckerWaitTimer As New Thread(AddressOf WaitUntilTimerTwentyEnds)
        TimerUpdateCheckerWaitTimer.IsBackground = True
        TimerUpdateCheckerWaitTimer.Start()
    End Sub
    Private Sub WaitUntilTimerTwentyEnds()
        Thread.Sleep(10 * 1000)
        Application.DoEvents()
        ' The update work is marshalled back to the UI thread. An Invoke failure, for example
        ' after the form's handle is gone, is swallowed.
        If Me.InvokeRequired Then
            Try
                Me.Invoke(New HourlyUpdateCheckCallback(AddressOf HourlyUpdateCheckStart))
            Catch ex As Exception
            End Try
        Else
            Try
                HourlyUpdateCheckStart()
            Catch ex As Exception
            End Try
        End If
    End Sub


    Sub HourlyUpdateCheckStart()
        CheckNewVersion.ReFinalizeUpdate()
    End Sub
    Shared _cUpDat As Boolean
    ''' <summary>
    ''' A shared flag backed by _cUpDat, so every Form1 instance sees the same value.
    ''' </summary>
    Friend Shared Property mStartTimerUpdateFounded As Boolean
        Get
            Return _cUpDat
        End Get
        Set(ByVal m__cUpDat As Boolean)
            _cUpDat = m__cUpDat
        End Set
    End Property
    Dim __newupdateControl As Integer
    Private Sub SidebarUpdateFound()
        ' On the fifth call, the update-found timer stops, the flag and the counter are reset, and
        ' the About tab opens.
        __newupdateControl += 1
        If __newupdateControl = 5 Then StopFounderStartTab()
    End Sub

    Private Sub StopFounderStartTab()
        TimerUpdateFound.Stop()
        mStartTimerUpdateFounded = False
        __newupdateControl = 0
        _cUpDat = False
        __newupdateControl = 0
        W8_Main_Info.MeShowTabPageSysInfos("TabPageAbout")
        __newupdateControl = 0
    End Sub

    Private Sub PictureBoxCleaner_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxCleaner.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click opens the cleaner tab only when the state is not 5 or 7. Any other
            ' button shows the junk menu at the cursor, moved 140 px to the left.
            If CheckIfCISBlocked() = False Then W8_Main_Info.MeShowTabPageSysInfos("TabPageCleaner")
        Else
            Dim PC As New Point(PictureBoxCleaner.Location)
            Dim p As New Point()
            ' p is read as the cursor position filled in by GetCursorPos.
            Dim Pos As Long = NativeMethods.GetCursorPos(p)
            ContextMenuStripJunk.Show(p.X - 140, p.Y)
            p = Nothing
        End If
    End Sub

#End Region
End Class
End Namespace
