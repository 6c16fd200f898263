' Shows one drive as a panel with a letter, a usage bar, a percent label and a size label, and
' keeps them current by watching the drive's files and its recycle bin. Setting XDRIVELETTER reads
' the drive total once. mNdrives then re-reads free space, turns it into a used percentage in
' __drivebarval, and writes the bar, label and size text from that value. Two FileSystemWatchers
' only increase counters. Two timers poll those counters by taking a snapshot and comparing it on
' the next tick, so a burst of changes leads to one recalculation or one Form1.RecountRecycleBin
' call once it settles. The expected call order is XDRIVELETTER, then the Set...Property methods,
' then the enable methods.
Imports System.IO
Namespace W8_Sidebar
Public Class PanelDrive

    ''' <summary>
    ''' True when the drive root holds a $RECYCLE.BIN folder. Such drives get a recycle-bin watcher
    ''' and no right-click stop-watching menu.
    ''' </summary>
    Protected Friend IsThisDriveFixed As Boolean
    Public smoothprb__PBColor As New Color

    ''' <summary>
    ''' Recycle-bin change count, the snapshot of it taken on the previous tick, and the two-step
    ''' phase (0 or 1) used by WatchMultipleEvents.
    ''' </summary>
    Protected _gcounter As Long
    Protected _verifycounter As Long
    Protected _onecounter As Integer

    ''' <summary>
    ''' The same three values for drive-wide file changes, driven by WatchXDriveEvents.
    ''' </summary>
    Protected _drFlCount As Long
    Protected _verifydrFlCount As Long
    Protected _drEvCounter As Integer

    ''' <summary>
    ''' Drive root with a trailing backslash, for example "C:\" after XDRIVELETTER = "C:".
    ''' xdrvTOOLletter keeps only "C" for the menu text.
    ''' </summary>
    Protected __xdrvletter As String
    Protected xdrvTOOLletter As String
    ''' <summary>
    ''' The bar always shows the used percent. This flag picks whether the label and the size text
    ''' show used or free space.
    ''' </summary>
    Public X_SHOW_USED As Boolean

    ''' <summary>
    ''' _X_TOTAL is read only when the letter is set. _X_FREE and _X_FULL are refreshed by
    ''' DRV_FREESPACE and DRV_NONFREESPACE.
    ''' </summary>
    Protected _X_TOTAL_CHECKER As Long
    Protected HDD_INFOS As DriveInfo
    Protected _X_TOTAL As Long
    Protected __isThisDriveReadable As Boolean
    Protected _X_FREE As Long
    Protected __XSPACE As String
    Protected _X_FULL As Long
    ''' <summary>
    ''' Last used percent from DRV_BAR_VALUE. The label, the bar color and the bar maximum all read
    ''' it.
    ''' </summary>
    Protected __drivebarval As Integer
    Protected _readableTotal As String
    Protected Property OVER_MAX_COLOR As Color = Drawing.Color.Red
    Protected Property DEF_BAR_COLOR As Color = Drawing.Color.DodgerBlue
    Protected DRIVE_RELEASE_COUNTER As Integer

    ''' <summary>
    ''' Owner-draws the tooltip as centered, unwrapped black Tahoma text on white. Drawing errors
    ''' are swallowed, and Finally disposes the brushes and the format either way.
    ''' </summary>
    Private Sub ToolTipDrive_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTipDrive.Draw
        Dim backBrush As New SolidBrush(Color.White)
        Dim tipFormat As StringFormat
        Dim textBrush As New SolidBrush(Color.Black)
        e.Graphics.FillRectangle(backBrush, e.Bounds)
        e.DrawBorder()
        tipFormat = New StringFormat()
        Try
            tipFormat.Alignment = StringAlignment.Center
            tipFormat.LineAlignment = StringAlignment.Center
            tipFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
            tipFormat.FormatFlags = StringFormatFlags.NoWrap
            Using tipFont As New Font("Tahoma", 8.25F)
                e.Graphics.DrawString(e.ToolTipText, tipFont, textBrush, e.Bounds, tipFormat)
            End Using
        Catch ex As Exception
        Finally
            tipFormat.Dispose()
            backBrush.Dispose()
            textBrush.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The tooltip is attached only in used mode, where the size label shows used space. It then
    ''' reports free space against the total.
    ''' </summary>
    Private Sub m__DRVspace_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles m__DRVspace.MouseEnter, m__SPBar.MouseEnter
        If SHOW_USED Then ToolTipDrive.SetToolTip(m__DRVspace, TOOL_TIP_VALUE)
    End Sub

#Region "DRIVE CHANGES"

    ''' <summary>
    ''' Each branch shifts the count down to units of 1/1024 of the target unit, and the shared
    ''' division finishes the job, which keeps two decimals. Example: 3,221,225,472 bytes is at
    ''' least 2^30, so GB; shifting right by 20 gives 3072, and dividing by 1024 gives "3.00 GB".
    ''' Counts under 1024 are printed as whole bytes, such as "512 B".
    ''' </summary>
    Protected Function mdGetSizeReadable(ByVal i As Long) As String

        ' Get sign and absolute value
        Dim sign As String = If(i < 0, "-", "")
        Dim absolute_i As Double = If(i < 0, -i, i)
        ' Determine the suffix and readable value
        Dim suffix As String = String.Empty
        ' The thresholds are 2^60, 2^50, 2^40, 2^30, 2^20 and 2^10.
        If i >= &H1000000000000000 Then
            ' Exabyte
            suffix = "EB"
            absolute_i = i >> 50
        ElseIf i >= &H4000000000000 Then
            ' Petabyte
            suffix = "PB"
            absolute_i = i >> 40
        ElseIf i >= &H10000000000 Then
            ' Terabyte
            suffix = "TB"
            absolute_i = i >> 30
        ElseIf i >= &H40000000 Then
            ' Gigabyte
            suffix = "GB"
            absolute_i = i >> 20
        ElseIf i >= &H100000 Then
            ' Megabyte
            suffix = "MB"
            absolute_i = i >> 10
        ElseIf i >= &H400 Then
            ' Kilobyte
            suffix = "KB"
            ' No shift is needed here, because dividing the raw count by 1024 already gives
            ' kilobytes: 1536 becomes "1.50 KB".
            absolute_i = i
        Else
            Return i.ToString(sign & "0 B")
        End If

        Dim readable As Double = absolute_i
        readable /= 1024
        ' Return formatted number with suffix
        Return sign & FormatNumber(readable, 2) & " " & suffix
    End Function

    Protected Friend Property IsDrvFixed() As Boolean

        Get
            Return IsThisDriveFixed
        End Get
        Set(ByVal value As Boolean)
            IsThisDriveFixed = value
        End Set
    End Property

    ''' <summary>
    ''' Expects a value like "C:". An empty value fails at Substring. The watcher setup methods read
    ''' m__DRVletter.Text, so this must be set before them. Reading DRV_TOTAL here also sets the
    ''' readable flag and the formatted total.
    ''' </summary>
    Public Property XDRIVELETTER() As String
        Get
            Return __xdrvletter
        End Get
        Set(ByVal value As String)
            m__DRVletter.Text = value
            __xdrvletter = value & "\"
            HDD_INFOS = My.Computer.FileSystem.GetDriveInfo(__xdrvletter)
            _X_TOTAL_CHECKER = DRV_TOTAL 'Shows the drive total size
            xdrvTOOLletter = value.Substring(0, 1)
        End Set
    End Property

    Protected ReadOnly Property SHOW_USED As Boolean
        Get
            Return X_SHOW_USED
        End Get
    End Property

    Protected ReadOnly Property HDD_SPACE As DriveInfo
        Get
            Return HDD_INFOS
        End Get
    End Property

    ''' <summary>
    ''' Getter with side effects: it refreshes _X_TOTAL, __isThisDriveReadable and _readableTotal.
    ''' If the drive isn't ready, the total and the flag keep their earlier values (0 and False at
    ''' start). An exception, such as HDD_INFOS being Nothing, resets the total to 0 and marks the
    ''' drive unreadable.
    ''' </summary>
    Protected ReadOnly Property DRV_TOTAL() As Long

        Get
            Try
                If HDD_INFOS.IsReady Then
                    Try
                        _X_TOTAL = HDD_INFOS.TotalSize
                        __isThisDriveReadable = True
                    Catch ex As Exception
                        _X_TOTAL = 0
                        __isThisDriveReadable = False
                    End Try
                End If
            Catch ex As Exception
                _X_TOTAL = 0
                __isThisDriveReadable = False
            End Try
            _readableTotal = READABLE_X_DRVTOTAL
            Return _X_TOTAL
        End Get
    End Property

    Protected ReadOnly Property READABLE_X_DRVTOTAL As String
        Get
            Return mdGetSizeReadable(_X_TOTAL)
        End Get
    End Property

    Protected ReadOnly Property IsDriveReadable As Boolean
        Get
            Return __isThisDriveReadable
        End Get
    End Property

    ''' <summary>
    ''' If the drive isn't ready, this returns the previous free value. Errors give 0.
    ''' </summary>
    Protected ReadOnly Property DRV_FREESPACE() As Long
        Get
            Try
                If HDD_INFOS.IsReady Then
                    Try
                        _X_FREE = HDD_INFOS.TotalFreeSpace
                    Catch ex As Exception
                        _X_FREE = 0
                    End Try
                End If
            Catch ex As Exception
                _X_FREE = 0
            End Try
            Return _X_FREE
        End Get
    End Property

    Protected ReadOnly Property X_DRVFREE As String
        Get
            Return mdGetSizeReadable(_X_FREE)
        End Get
    End Property

    ''' <summary>
    ''' Subtracts a fresh free-space read from the cached total, so calling it also updates _X_FREE
    ''' for X_DRVFREE.
    ''' </summary>
    Protected ReadOnly Property DRV_NONFREESPACE() As Long
        Get
            _X_FULL = _X_TOTAL - DRV_FREESPACE
            Return _X_FULL
        End Get
    End Property

    Protected ReadOnly Property X_DRVUSED As String
        Get
            Return mdGetSizeReadable(_X_FULL)
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 when the total couldn't be read. Example: 25 GB free of 100 GB gives 25.0.
    ''' </summary>
    Protected ReadOnly Property DRV_PERCENTAGE_FREE_SINGLE() As Single

        Get
            If IsDriveReadable Then
                ' CInt rounds the result to a whole percent. For example, 1 part of 3 gives
                ' 33.33, which becomes 33.
                Return (100.0F * DRV_FREESPACE) / _X_TOTAL
            Else : Return 0
            End If
        End Get

    End Property

    Protected ReadOnly Property DRV_PERCENTAGE_FREE_INT() As Integer

        Get
            ' CInt rounds half to even, so 32.5 becomes 32 and 33.5 becomes 34.
            Return CInt(DRV_PERCENTAGE_FREE_SINGLE)
        End Get

    End Property

    ''' <summary>
    ''' 75 GB used of 100 GB gives 75.0. When the drive is unreadable this returns 0 without reading
    ''' free space, so _X_FREE and _X_FULL keep older values.
    ''' </summary>
    Protected ReadOnly Property DRV_PERCENTAGE_FULL_SINGLE() As Single

        Get
            If IsDriveReadable Then
                Return (100.0F * DRV_NONFREESPACE) / _X_TOTAL
            Else : Return 0
            End If
        End Get
    End Property

    Protected ReadOnly Property DRV_PERCENTAGE_FULL_INT() As Integer

        Get
            Return CInt(DRV_PERCENTAGE_FULL_SINGLE)
        End Get

    End Property

    ''' <summary>
    ''' A bar value of 70 shows "70%" in used mode and "30%" in free mode.
    ''' </summary>
    Protected ReadOnly Property DRV_LBLPERCENT_VALUE() As String

        Get
            If SHOW_USED = True Then
                Return __drivebarval.ToString & "%"
            Else
                Return (100 - __drivebarval).ToString & "%"
            End If
        End Get

    End Property

    ''' <summary>
    ''' Getter with side effects: it recolors the bar from the current __drivebarval before
    ''' comparing that value with Maximum. Callers must therefore set __drivebarval first.
    ''' </summary>
    Protected ReadOnly Property SPBARMAX As Boolean
        Get
            m__SPBar.ProgressBarColor = SP_BAR_COLOR
            Return m__SPBar.Maximum < __drivebarval
        End Get
    End Property

    Protected ReadOnly Property USER_BAR_COLOR As Color
        Get
            Return smoothprb__PBColor
        End Get
    End Property

    ''' <summary>
    ''' Values up to 85 keep the user color; 86 and above switch the bar to OVER_MAX_COLOR.
    ''' </summary>
    Protected ReadOnly Property NO_SP_BAR_NEED_RED As Boolean
        Get
            Return __drivebarval <= 85
        End Get
    End Property

    Protected ReadOnly Property SP_BAR_COLOR As Color
        Get
            Return If(NO_SP_BAR_NEED_RED, USER_BAR_COLOR, OVER_MAX_COLOR)
        End Get
    End Property

    ''' <summary>
    ''' Both modes put the used percentage on the bar; only the size text differs. Computing the
    ''' percentage reads free space, which refreshes the cached bytes before X_DRVUSED or X_DRVFREE
    ''' formats them. Maximum is raised when needed, so assigning the value stays in range.
    ''' </summary>
    Protected ReadOnly Property DRV_BAR_VALUE() As Integer

        Get
            If SHOW_USED Then
                __drivebarval = DRV_PERCENTAGE_FULL_INT
                If SPBARMAX Then m__SPBar.Maximum = __drivebarval
                __XSPACE = X_DRVUSED
            Else
                __drivebarval = DRV_PERCENTAGE_FULL_INT
                If SPBARMAX Then m__SPBar.Maximum = __drivebarval
                __XSPACE = X_DRVFREE
            End If
            Return __drivebarval
        End Get

    End Property

    Protected ReadOnly Property TOOL_TIP_VALUE() As String

        Get
            Return X_DRVFREE & " Free of " & _readableTotal
        End Get

    End Property

#End Region

#Region "EVENT CHECKS"

    ''' <summary>
    ''' True only when the count is non-zero and unchanged since the snapshot, meaning changes
    ''' happened and then stopped for one timer interval.
    ''' </summary>
    Protected ReadOnly Property CheckNewDel As Boolean
        Get
            Return Not (_gcounter <> _verifycounter OrElse _gcounter = 0)
        End Get
    End Property

    Protected ReadOnly Property CheckXDriveEvent As Boolean
        Get
            Return Not (_drFlCount <> _verifydrFlCount OrElse _drFlCount = 0)
        End Get
    End Property

#End Region

    ''' <summary>
    ''' _usedSpace selects used or free mode, and _fcolor sets the normal bar color. Both polling
    ''' timers start here. Their counters stay 0 until a watcher raises events, so the checks stay
    ''' False until then.
    ''' </summary>
    Public Sub New(ByVal _usedSpace As Boolean, ByVal _fcolor As Color)

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = Color.Transparent
        X_SHOW_USED = _usedSpace
        smoothprb__PBColor = _fcolor
        m__SPBar.ProgressBarColor = smoothprb__PBColor

        _gcounter = 0
        _verifycounter = 0
        ' Assigning Nothing to an Integer gives 0, so both phase counters start in the snapshot
        ' phase.
        _onecounter = Nothing

        _drFlCount = 0
        _verifydrFlCount = 0
        _drEvCounter = Nothing

        TimerWatchDriveEvents.Interval = 500
        TimerWatchDriveEvents.Start()

        TimerWatchMultipleErasseEvents.Interval = 750
        TimerWatchMultipleErasseEvents.Start()

    End Sub

    Public Sub ForceColorsChanging()
        mNdrives()
    End Sub

    ''' <summary>
    ''' Watches the whole drive tree for name, size, write and access changes. Raising is switched
    ''' off before the path changes and stays off until EnableDisablePDriveFsw(True). A missing root
    ''' is skipped, and setup errors are swallowed.
    ''' </summary>
    Public Sub SetFileSystemWatcherProperty()

        If Directory.Exists(m__DRVletter.Text & "\") Then
            Try
                m__FilSysWatch.EnableRaisingEvents = Nothing
                m__FilSysWatch.Path = m__DRVletter.Text & "\"
                m__FilSysWatch.Filter = "*.*"
                m__FilSysWatch.IncludeSubdirectories = True
                m__FilSysWatch.NotifyFilter = IO.NotifyFilters.FileName Or _
                    IO.NotifyFilters.DirectoryName Or _
                    IO.NotifyFilters.Size Or _
                    IO.NotifyFilters.LastWrite Or _
                    IO.NotifyFilters.LastAccess
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Calls should alternate between True and False. Each True call adds the handler again, and a
    ''' handler added twice counts each event twice.
    ''' </summary>
    Public Sub EnableDisablePDriveFsw(ByVal m_EnDis As Boolean)

        If m_EnDis Then
            AddHandler m__FilSysWatch.Created, AddressOf mFileSystemWatcher_Changed
            AddHandler m__FilSysWatch.Deleted, AddressOf mFileSystemWatcher_Changed
            AddHandler m__FilSysWatch.Changed, AddressOf mFileSystemWatcher_Changed
            m__FilSysWatch.EnableRaisingEvents = True
        Else
            m__FilSysWatch.EnableRaisingEvents = False
            RemoveHandler m__FilSysWatch.Created, AddressOf mFileSystemWatcher_Changed
            RemoveHandler m__FilSysWatch.Deleted, AddressOf mFileSystemWatcher_Changed
            RemoveHandler m__FilSysWatch.Changed, AddressOf mFileSystemWatcher_Changed
        End If

    End Sub


    ''' <summary>
    ''' Only counts events. The timer decides when to recalculate, so a burst of writes costs one
    ''' refresh.
    ''' </summary>
    Protected Friend Sub mFileSystemWatcher_Changed(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        Try
            _drFlCount += 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TimerWatchDriveEvents_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWatchDriveEvents.Tick
        WatchXDriveEvents()
    End Sub

    ''' <summary>
    ''' Two-tick cycle on the 500 ms timer. Example: the count is 40 at the snapshot and still 40 on
    ''' the next tick, so mNdrives runs and both values reset to 0. If it were 45, writes are still
    ''' going on and the cycle starts over.
    ''' </summary>
    Protected Sub WatchXDriveEvents()

        If _drEvCounter = 0 Then
            _verifydrFlCount = _drFlCount
            _drEvCounter = 1
        ElseIf _drEvCounter = 1 Then
            If CheckXDriveEvent Then
                OperateCalculation()
                _drFlCount = 0
                _verifydrFlCount = 0
            End If
            _drEvCounter = 0
        End If

    End Sub

    Protected Sub OperateCalculation()
        mNdrives()
    End Sub

    ''' <summary>
    ''' DRV_BAR_VALUE must run first, because it sets __drivebarval and __XSPACE, which the next two
    ''' lines read.
    ''' </summary>
    Public Sub mNdrives()
        m__SPBar.Value = DRV_BAR_VALUE
        m__DRVpercent.Text = DRV_LBLPERCENT_VALUE
        m__DRVspace.Text = __XSPACE
    End Sub

    ''' <summary>
    ''' The presence of $RECYCLE.BIN at the root decides IsDrvFixed. When it is present, the recycle
    ''' watcher is configured like the drive watcher and left disabled.
    ''' </summary>
    Public Sub SetRecyWatcherProperty()

        Dim myDrive As String = m__DRVletter.Text & "\$RECYCLE.BIN"

        If Directory.Exists(myDrive) Then
            IsDrvFixed = True
            Try
                m__RecyWatcher.EnableRaisingEvents = Nothing
                m__RecyWatcher.Path = myDrive
                m__RecyWatcher.Filter = "*.*"
                m__RecyWatcher.IncludeSubdirectories = True
                m__RecyWatcher.NotifyFilter = IO.NotifyFilters.FileName Or _
                    IO.NotifyFilters.DirectoryName Or _
                    IO.NotifyFilters.Size Or _
                    IO.NotifyFilters.LastWrite Or _
                    IO.NotifyFilters.LastAccess

            Catch ex As Exception
            End Try

        Else
            IsDrvFixed = False
        End If

    End Sub

    Public Sub EnableDisableRecyWatcher(ByVal m_REnDis As Boolean)

        ' Drives without that folder have no configured recycle watcher, so both enabling and
        ' disabling are skipped.
        If Not IsDrvFixed Then Exit Sub
        If m_REnDis Then
            AddHandler m__RecyWatcher.Created, AddressOf mRecycle_Changed
            AddHandler m__RecyWatcher.Deleted, AddressOf mRecycle_Changed
            AddHandler m__RecyWatcher.Changed, AddressOf mRecycle_Changed
            m__RecyWatcher.EnableRaisingEvents = True
        Else
            m__RecyWatcher.EnableRaisingEvents = False
            RemoveHandler m__RecyWatcher.Created, AddressOf mRecycle_Changed
            RemoveHandler m__RecyWatcher.Deleted, AddressOf mRecycle_Changed
            RemoveHandler m__RecyWatcher.Changed, AddressOf mRecycle_Changed
        End If

    End Sub

    Protected Friend Sub mRecycle_Changed(ByVal source As System.Object, ByVal e As FileSystemEventArgs)
        Try
            _gcounter += 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TimerWatchMultipleErasseEvents_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerWatchMultipleErasseEvents.Tick
        WatchMultipleEvents()
    End Sub

    ''' <summary>
    ''' Same snapshot-then-compare cycle as WatchXDriveEvents, on the 750 ms timer, ending in a
    ''' recycle-bin recount.
    ''' </summary>
    Protected Sub WatchMultipleEvents()

        If _onecounter = 0 Then
            _verifycounter = _gcounter
            _onecounter = 1
        ElseIf _onecounter = 1 Then
            If CheckNewDel Then
                CallingRecycleWorker()
                _gcounter = 0
                _verifycounter = 0
            End If
            _onecounter = 0
        End If

    End Sub

    Protected Sub CallingRecycleWorker()
        Form1.RecountRecycleBin()
    End Sub

    ''' <summary>
    ''' On right-click, shows the menu 250 pixels left of the cursor's screen position. The release
    ''' counter is reset, so a new 30-tick wait begins.
    ''' </summary>
    Private Sub m__DriveImage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m__DriveImage.MouseUp
        Dim p As New Point
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If IsThisDriveFixed Then Exit Sub
            DRIVE_RELEASE_COUNTER = 0
            Dim c As Long = NativeMethods.GetCursorPos(p)
            StopWatchingDrive30SToolStripMenuItem.Text = "Stop Watching Drive" & " '" & xdrvTOOLletter & "' " & "for 30 seconds"
            CMStripStopWatchDrive.Show(p.X - 250, p.Y)
        End If
    End Sub

    Private Sub StopWatchingDrive30SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopWatchingDrive30SToolStripMenuItem.Click
        EnableDisablePDriveFsw(False)
        TimerReleaseDrive.Start()
    End Sub

    Private Sub TimerReleaseDrive_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReleaseDrive.Tick
        DRIVE_RELEASE_COUNTER += 1
        ReEnableDriveWatchers()
    End Sub

    ''' <summary>
    ''' Does nothing until the 30th tick. It then stops the timer and hands off to
    ''' Form1.StartRollRefresh without re-enabling the drive watcher itself.
    ''' </summary>
    Private Sub ReEnableDriveWatchers()
        If Not DRIVE_RELEASE_COUNTER >= 30 Then Exit Sub
        TimerReleaseDrive.Stop()
        Form1.StartRollRefresh()
    End Sub

End Class
End Namespace
