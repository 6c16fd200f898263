' Shows live download and upload rates for one network adapter, that adapter's session or month
' traffic, and the machine's external or local IPv4 address. At construction a worker waits 2.5 s
' and then, on the UI thread, lists the adapters and picks one. The pick comes from a one-line
' settings file under My Documents, or else is the first adapter, which is then saved. It then
' starts a local-address lookup and an external-address web request. A 125 ms timer alternately
' snapshots and diffs the selected adapter's IPv4 byte counters; every eighth tick also refreshes
' the traffic total and the limit checks that share Form1's settings. Other timers poll
' connectivity and retry the address lookup, and start/stop helpers detach and reattach Tick
' handlers so each timer keeps at most one handler.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.ComponentModel
Imports System.Threading
Imports System.Net.NetworkInformation

Namespace W8_Sidebar
''' <summary>
''' Reads and writes state on Form1, W8_Main_Info and Remember directly, so the adapter choice,
''' traffic limit and month totals are shared with those forms rather than held here alone.
''' </summary>
Public Class PanelInternetSpeed
    Inherits Windows.Forms.UserControl

    ''' <summary>
    ''' Path of the adapter settings file; only its first line, an adapter description, is read, and
    ''' WriteNetAdapterToFile overwrites the whole file.
    ''' </summary>
    Public pfc_SavedPref As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\NetAdapter Settings"

    ''' <summary>
    ''' Created for the chosen adapter's instance name in Set__NetSpeedUpAndDown; the displayed
    ''' rates come from IPv4 statistics, and SetNSDinstance checks these counters only through their
    ''' InstanceName.
    ''' </summary>
    Friend WithEvents xNetSpeedDown As System.Diagnostics.PerformanceCounter
    Friend WithEvents xNetSpeedUp As System.Diagnostics.PerformanceCounter

    ''' <summary>
    ''' Selects which timer samples speeds: while False, TimerErrorNet_Tick samples in place of
    ''' TimerNormalNetSpeed; while True, it hands sampling back to the normal timer.
    ''' </summary>
    Private xnetPFCworkerChecker As Boolean
    ''' <summary>
    ''' Local IPv4 address written by GetPersIP on a background thread; it stays Nothing until that
    ''' lookup finishes and is the label fallback when no external address is known.
    ''' </summary>
    Private intern_ipv4 As String
    ''' <summary>
    ''' External address copied from the shared _returnedIP when bgrGetIP finishes; a blank value
    ''' means no usable response.
    ''' </summary>
    Private externalPublicIP As String
    ''' <summary>
    ''' True once Lbl__ExtIP shows the external address; the timers and completion handlers use it
    ''' to choose between redrawing the label and probing connectivity again.
    ''' </summary>
    Public alreadyGotIP As Boolean

#Region "   New Part   "

    ''' <summary>
    ''' Checks whether a public web page can be opened; the result flows through _internetAccess and
    ''' out_Access into CheckAccessResults.
    ''' </summary>
    Private bgrBingAccess As New BackgroundWorker
    ''' <summary>
    ''' Fetches the external-address page; StartGIP runs it only when idle.
    ''' </summary>
    Private bgrGetIP As New BackgroundWorker
    ''' <summary>
    ''' Applies the saved adapter by marshalling UseSavedAdapter to the UI thread.
    ''' </summary>
    Private _bworker As New BackgroundWorker

    Public Sub New()

        InitializeComponent()

        Location = New Point(0, 3)
        BackColor = Color.Transparent

        down__SPBar.BringToFront()
        up__SPBar.BringToFront()
        Lbl__DownSpeed.BringToFront()
        Lbl__SpeedUp.BringToFront()

        ' Runs before any adapter name is set, so the counters get an empty instance name here;
        ' SetNSDinstance rebuilds them once an adapter is chosen.
        Set__NetSpeedUpAndDown()
        ' Removing first and adding further down leaves exactly one subscription per handler even
        ' if one was attached earlier; RemoveHandler for a handler that is not attached does
        ' nothing.
        RemoveNetTimersHandlers()
        RemoveLabelMouseHandler()

        ' Month total is the default readout; clicking LBLTRAFFIC toggles it.
        _showMonth = True
        _drawRoundedOutline = True
        xcurve__radius = 7
        MarginLineColor = Color.Gray
        ' True means TimerNormalNetSpeed does the sampling; see TimerErrorNet_Tick.
        xnetPFCworkerChecker = True
        ' Sampling state starts cleared so the first speed tick takes a snapshot instead of
        ' diffing against zero.
        __xmCount = 0
        _oldDownVal = 0
        _oldUpVal = 0

        AddNetTimersHandlers()
        AddLabelMouseHandler()

        ' Each worker allows cancellation, but every start in this class is guarded by IsBusy, so
        ' a start request made while a worker is running is dropped, not queued.
        AddHandler firstJob.DoWork, AddressOf firstJob_DoWork
        AddHandler firstJob.RunWorkerCompleted, AddressOf firstJob_RunWorkerCompleted
        firstJob.WorkerSupportsCancellation = True

        AddHandler bgrBingAccess.DoWork, AddressOf bgrBingAccess_DoWork
        AddHandler bgrBingAccess.RunWorkerCompleted, AddressOf bgrBingAccess_RunWorkerCompleted
        bgrBingAccess.WorkerSupportsCancellation = True

        AddHandler bgrGetIP.DoWork, AddressOf bgrGetIP_DoWork
        AddHandler bgrGetIP.RunWorkerCompleted, AddressOf bgrGetIP_RunWorkerCompleted
        bgrGetIP.WorkerSupportsCancellation = True

        AddHandler _bworker.DoWork, AddressOf _bworker_DoWork
        AddHandler _bworker.RunWorkerCompleted, AddressOf _bworker_RunWorkerCompleted
        _bworker.WorkerSupportsCancellation = True

        ' Goes through the property setter, which lays out the title and LBLTRAFFIC for the saved
        ' choice.
        ShowTrafficOnSidebar = Form1.ShowTraffic

        ' Starts the delayed setup chain: adapter list, adapter choice, local address, external
        ' address (see StartAfterDelay).
        If Not firstJob.IsBusy Then
            firstJob.RunWorkerAsync()
        End If

    End Sub

#Region "   Manual Layout   "

    ''' <summary>
    ''' Code-built layout: a 150×69 panel with the title row at y=1, the DL row at y=20, the UL row
    ''' at y=36 and the address row at y=52. Each speed row has its value at x=22, its unit at x=50
    ''' and its bar at x=83.
    ''' </summary>
    Protected Friend Sub mkx__InitializeComponent()

        ' Suspend and Resume batch the many child additions into one layout pass.
        SuspendLayout()

        Font = New Font("Segoe UI", 8.25F, FontStyle.Regular)
        BackColor = Color.Transparent
        ForeColor = Color.Black
        Size = New Size(150, 69)
        Location = New Point(4, 4)
        BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        Name = "PanelInternetSpeed"


        ' Labels are added before the bars, and the BringToFront calls below then put the bars and
        ' speed values on top.
        Set__FixedLabels()
        ' Only intervals are set here; no timer is started.
        Set__AllTimers()
        Setdown__SPBarPosition()
        Setup__SPBarPosition()

        down__SPBar.BringToFront()
        up__SPBar.BringToFront()
        Lbl__DownSpeed.BringToFront()
        Lbl__SpeedUp.BringToFront()


        ResumeLayout(False)
        PerformLayout()


    End Sub

    ''' <summary>
    ''' Each Set__ method builds a new Label and adds it, so calling this twice leaves the old
    ''' labels in Controls alongside the new ones.
    ''' </summary>
    Protected Friend Sub Set__FixedLabels()
        Set__lab__maintitlenetspeed()
        Set__lab__titleDown()
        Set__lab__titleUp()

        Set__Lbl__KiloMegaDown()
        Set__Lbl__UploadKiloMega()
        Set__Lbl__DownSpeed()
        Set__Lbl__SpeedUp()
        Set__Lbl__ExtIP()
    End Sub


    Protected Friend Sub Set__lab__maintitlenetspeed()

        ' Replaces the field but not any earlier instance already added to Controls.
        lab__maintitlenetspeed = New Label
        lab__maintitlenetspeed.Cursor = Cursors.Hand
        lab__maintitlenetspeed.BackColor = Color.Transparent
        lab__maintitlenetspeed.ForeColor = Color.DeepSkyBlue



        lab__maintitlenetspeed.Font = Font

        lab__maintitlenetspeed.Location = New Point(0, 1)
        lab__maintitlenetspeed.Size = New Size(146, 13)
        lab__maintitlenetspeed.MaximumSize = New Size(148, 13)
        lab__maintitlenetspeed.MinimumSize = New Size(148, 13)

        lab__maintitlenetspeed.UseCompatibleTextRendering = True
        lab__maintitlenetspeed.TextAlign = ContentAlignment.TopCenter

        lab__maintitlenetspeed.Name = "LabelNetSpeed"
        lab__maintitlenetspeed.Text = "Net Speed"
        ' CreateControl forces the panel's handle to exist; every builder repeats the call.
        CreateControl()


        Controls.Add(lab__maintitlenetspeed)

    End Sub


    Protected Friend Sub Set__lab__titleDown()

        lab__titleDown = New Label
        lab__titleDown.Cursor = Cursors.Default
        lab__titleDown.BackColor = Color.Transparent
        lab__titleDown.ForeColor = Color.White
        lab__titleDown.Font = Font
        lab__titleDown.Location = New Point(1, 20)
        lab__titleDown.Size = New Size(20, 13)
        lab__titleDown.MaximumSize = New Size(20, 13)
        lab__titleDown.MinimumSize = New Size(20, 13)
        lab__titleDown.UseCompatibleTextRendering = True
        lab__titleDown.Name = "lab__titleDown"
        lab__titleDown.Text = "DL"
        lab__titleDown.TextAlign = ContentAlignment.MiddleLeft
        CreateControl()
        Controls.Add(lab__titleDown)


    End Sub

    Protected Friend Sub Set__lab__titleUp()
        lab__titleUp = New Label
        lab__titleUp.Cursor = Cursors.Default
        lab__titleUp.BackColor = Color.Transparent
        lab__titleUp.ForeColor = Color.White
        lab__titleUp.Font = Font
        lab__titleUp.Location = New Point(1, 36)
        lab__titleUp.Size = New Size(20, 13)
        lab__titleUp.MaximumSize = New Size(20, 13)
        lab__titleUp.MinimumSize = New Size(20, 13)
        lab__titleUp.UseCompatibleTextRendering = True
        lab__titleUp.Name = "lab__titleUp"
        lab__titleUp.Text = "UL"
        lab__titleUp.TextAlign = ContentAlignment.MiddleLeft
        CreateControl()
        Controls.Add(lab__titleUp)
    End Sub

    Protected Friend Sub Set__Lbl__KiloMegaDown()

        Lbl__KiloMegaDown = New Label
        Lbl__KiloMegaDown.Cursor = Cursors.Default
        Lbl__KiloMegaDown.BackColor = Color.Transparent
        Lbl__KiloMegaDown.ForeColor = Color.White
        Lbl__KiloMegaDown.Font = Font
        Lbl__KiloMegaDown.Location = New Point(50, 20)
        Lbl__KiloMegaDown.Size = New Size(33, 13)

        Lbl__KiloMegaDown.UseCompatibleTextRendering = True
        Lbl__KiloMegaDown.Name = "Lbl__KiloMegaDown"
        ' Start value only; GetRoundedDownloadSpeedValue and GetRoundedUpSpeedValue switch these
        ' units to KB/s or MB/s on every sample.
        Lbl__KiloMegaDown.Text = "MB/s"
        Lbl__KiloMegaDown.TextAlign = ContentAlignment.MiddleRight
        CreateControl()
        Controls.Add(Lbl__KiloMegaDown)
    End Sub

    Protected Friend Sub Set__Lbl__UploadKiloMega()
        Lbl__UploadKiloMega = New Label
        Lbl__UploadKiloMega.Cursor = Cursors.Default
        Lbl__UploadKiloMega.BackColor = Color.Transparent
        Lbl__UploadKiloMega.ForeColor = Color.White
        Lbl__UploadKiloMega.Font = Font
        Lbl__UploadKiloMega.Location = New Point(50, 36)
        Lbl__UploadKiloMega.Size = New Size(33, 13)

        Lbl__UploadKiloMega.UseCompatibleTextRendering = True
        Lbl__UploadKiloMega.Name = "Lbl__UploadKiloMega"
        Lbl__UploadKiloMega.Text = "MB/s"
        Lbl__UploadKiloMega.TextAlign = ContentAlignment.MiddleRight
        CreateControl()
        Controls.Add(Lbl__UploadKiloMega)
    End Sub

    Protected Friend Sub Set__Lbl__DownSpeed()
        Lbl__DownSpeed = New Label
        Lbl__DownSpeed.Cursor = Cursors.Default
        Lbl__DownSpeed.BackColor = Color.Transparent
        Lbl__DownSpeed.ForeColor = Color.White
        Lbl__DownSpeed.Font = Font
        Lbl__DownSpeed.Location = New Point(22, 20)
        Lbl__DownSpeed.Size = New Size(32, 13)
        Lbl__DownSpeed.MaximumSize = New Size(32, 13)
        Lbl__DownSpeed.MinimumSize = New Size(32, 13)

        Lbl__DownSpeed.UseCompatibleTextRendering = True
        Lbl__DownSpeed.Name = "Lbl__DownSpeed"
        ' Replaced by the formatted speed on each diff tick.
        Lbl__DownSpeed.Text = "0"
        Lbl__DownSpeed.TextAlign = ContentAlignment.MiddleRight
        CreateControl()
        Controls.Add(Lbl__DownSpeed)
    End Sub

    Protected Friend Sub Set__Lbl__SpeedUp()
        Lbl__SpeedUp = New Label
        Lbl__SpeedUp.Cursor = Cursors.Default
        Lbl__SpeedUp.BackColor = Color.Transparent
        Lbl__SpeedUp.ForeColor = Color.White
        Lbl__SpeedUp.Font = Font
        Lbl__SpeedUp.Location = New Point(22, 36)
        Lbl__SpeedUp.Size = New Size(32, 13)
        Lbl__SpeedUp.MaximumSize = New Size(32, 13)
        Lbl__SpeedUp.MinimumSize = New Size(32, 13)

        Lbl__SpeedUp.UseCompatibleTextRendering = True
        Lbl__SpeedUp.Name = "Lbl__SpeedUp"
        Lbl__SpeedUp.Text = "0"
        Lbl__SpeedUp.TextAlign = ContentAlignment.MiddleRight
        CreateControl()
        Controls.Add(Lbl__SpeedUp)
    End Sub

    Protected Friend Sub Set__Lbl__ExtIP()
        Lbl__ExtIP = New Label()
        Lbl__ExtIP.Cursor = Cursors.Default
        Lbl__ExtIP.BackColor = Color.Transparent
        Lbl__ExtIP.ForeColor = Color.DarkOrange
        ' Gets its own Font instance, unlike the other labels, which share the panel's Font.
        Lbl__ExtIP.Font = New Font("Segoe UI", 8.25F)
        Lbl__ExtIP.Location = New Point(0, 52)
        Lbl__ExtIP.Size = New Size(148, 13)
        Lbl__ExtIP.MaximumSize = New Size(148, 13)
        Lbl__ExtIP.MinimumSize = New Size(148, 13)

        Lbl__ExtIP.UseCompatibleTextRendering = True
        Lbl__ExtIP.Name = "Lbl__ExtIP"
        ' Later replaced by either "IP : " plus the external address or "IPv4  : " plus the local
        ' one; TimerVerifyNetIP looks for "IPv4" to tell which is shown.
        Lbl__ExtIP.Text = "IP :"
        Lbl__ExtIP.TextAlign = ContentAlignment.TopCenter
        CreateControl()
        Controls.Add(Lbl__ExtIP)
    End Sub


    Protected Friend Sub Set__AllTimers()

        ' 125 ms speed tick: one tick snapshots and the next diffs, so each readout spans one
        ' interval and a new value appears every 250 ms. Every eighth tick refreshes traffic,
        ' about once a second.
        TimerNormalNetSpeed.Interval = 125
        TimerErrorNet.Interval = 125
        ' 120000 ms is two minutes between local-address retries; 5000 ms and 7000 ms drive the IP
        ' recheck and the connectivity poll, and EndOfGTIP sets those two again before starting
        ' them.
        TimerVerifyNetIP.Interval = 120000
        TimerReCheckIPsevenSec.Interval = 5000
        TimerCheckIfNetConected.Interval = 7000

    End Sub

    ''' <summary>
    ''' Builds both counters only when ResolveNetPFCs returns True; down and up take separate
    ''' instance names, though SetNSDinstance sets both to the same adapter.
    ''' </summary>
    Protected Friend Sub Set__NetSpeedUpAndDown()

        If ResolveNetPFCs() Then

            xNetSpeedDown = New PerformanceCounter()
            xNetSpeedDown.CategoryName = "Network Interface"
            xNetSpeedDown.CounterName = "Bytes Received/sec"
            ' A Nothing name becomes an empty instance name, so the constructor's call before any
            ' adapter is chosen does not assign Nothing.
            xNetSpeedDown.InstanceName = If(NetDownInstanceName, String.Empty)

            xNetSpeedUp = New PerformanceCounter()
            xNetSpeedUp.CategoryName = "Network Interface"
            xNetSpeedUp.CounterName = "Bytes Sent/sec"
            xNetSpeedUp.InstanceName = If(NetUpInstanceName, String.Empty)

        End If

    End Sub

    ''' <summary>
    ''' Clears both counter fields and then tests them, so it always returns True and
    ''' Set__NetSpeedUpAndDown always builds fresh counters.
    ''' </summary>
    Protected Friend Function ResolveNetPFCs() As Boolean

        xNetSpeedDown = Nothing
        xNetSpeedUp = Nothing

        Return If(xNetSpeedDown IsNot Nothing OrElse xNetSpeedUp IsNot Nothing, False, True)

    End Function
    ''' <summary>
    ''' The range starts at 0..30 with value 5; GetRoundedDownloadSpeedValue only ever raises
    ''' Maximum, so the bar scales to the largest sample seen.
    ''' </summary>
    Protected Friend Sub Setdown__SPBarPosition()

        down__SPBar = New SmoothProgressBar()
        down__SPBar.BorderStyle = BorderStyle.FixedSingle
        down__SPBar.BackColor = Color.Transparent
        down__SPBar.Font = New Font("Segoe UI", 8.25F)
        down__SPBar.TabStop = False
        down__SPBar.Location = New Point(83, 24)
        down__SPBar.MaximumSize = New Size(64, 7)
        down__SPBar.MinimumSize = New Size(64, 7)
        down__SPBar.Size = New Size(64, 7)
        down__SPBar.Minimum = 0
        down__SPBar.Maximum = 30
        down__SPBar.ForeColor = Color.LightSkyBlue
        down__SPBar.ProgressBarColor = Color.LimeGreen
        down__SPBar.Value = 5
        down__SPBar.Name = "down__SPBar"
        CreateControl()
        Controls.Add(down__SPBar)
    End Sub

    ''' <summary>
    ''' Same geometry as the download bar, one row lower at y=40, in red.
    ''' </summary>
    Protected Friend Sub Setup__SPBarPosition()
        up__SPBar = New SmoothProgressBar()


        up__SPBar.BorderStyle = BorderStyle.FixedSingle
        up__SPBar.BackColor = Color.Transparent
        up__SPBar.Font = New Font("Segoe UI", 8.25F)
        up__SPBar.TabStop = False
        up__SPBar.Location = New Point(83, 40)
        up__SPBar.MaximumSize = New Size(64, 7)
        up__SPBar.MinimumSize = New Size(64, 7)
        up__SPBar.Size = New Size(64, 7)
        up__SPBar.Minimum = 0
        up__SPBar.Maximum = 30
        up__SPBar.ForeColor = Color.LightSkyBlue
        up__SPBar.ProgressBarColor = Color.Red
        up__SPBar.Value = 5
        up__SPBar.Name = "up__SPBar"


        CreateControl()
        Controls.Add(up__SPBar)


    End Sub

#End Region

#Region " Bind Adapter PFCs"


    ''' <summary>
    ''' The down name is both the adapter Description looked up in AdapterList and the performance
    ''' counter instance name.
    ''' </summary>
    Public Property NetDownInstanceName As String
        Get
            Return _netDownInstance
        End Get
        Set(value As String)
            ' The lookup runs before the name is stored; if AdapterList is empty or lacks the
            ' name, SelectedNetAdapter becomes Nothing and the speeds read 0.
            SelectedNetAdapter = GetUsedAdapter(value)
            ' Published to Form1, where CompareAdapters matches it against the limited adapter.
            Form1.selected__NtwAdapter = value
            _netDownInstance = value
        End Set
    End Property


    ''' <summary>
    ''' Only stored; no adapter lookup happens for the up name.
    ''' </summary>
    Public Property NetUpInstanceName As String
        Get
            Return _netUpInstance
        End Get
        Set(value As String)
            _netUpInstance = value
        End Set
    End Property

    Private _netDownInstance As String
    Private _netUpInstance As String

    Public Property SelectedNetAdapter As NetworkInterface
        Get
            Return _selAdapter
        End Get
        Set(value As NetworkInterface)
            ' W8_Main_Info only receives adapters that were found, so it keeps the previous one
            ' when a lookup fails, while this panel's own field becomes Nothing.
            If value IsNot Nothing Then W8_Main_Info.mySelectedNetAdapter = value
            _selAdapter = value
        End Set
    End Property

    Protected _selAdapter As NetworkInterface

    ''' <summary>
    ''' Reads fresh statistics on every access and throws when no adapter is selected, so callers
    ''' test _selAdapter first.
    ''' </summary>
    Private ReadOnly Property SelectedAdaptStatistics As IPv4InterfaceStatistics
        Get

            Return _selAdapter.GetIPv4Statistics

        End Get
    End Property
#End Region

#Region "   Traffic Related Part    "
#Region "   Net Traffic Hidden Variables"
    ''' <summary>
    ''' Caches written as side effects of AdapterDailyTraffic and AdapterMonthlyTraffic; the limit
    ''' properties read these fields rather than recomputing them.
    ''' </summary>
    Protected __adaptDayTraff As Long
    Protected __adaptMonthTraff As Long
    ''' <summary>
    ''' Guards GetLastDayTraffic to one snapshot per month end.
    ''' </summary>
    Private __lastController As Boolean
    Protected _msgstop As Boolean
    ''' <summary>
    ''' Last traffic string read by CheckTraffic.
    ''' </summary>
    Protected _justcheckSum As String
    Protected _trafficSum As String
    Protected _reachedtraffic As Boolean

    Protected _showMonth As Boolean
    Protected _showOnSidebar As Boolean
    ''' <summary>
    ''' Remaining allowance computed in GetSelectedAdapterTraffic and shown by the ReachedNetTraffic
    ''' reminder.
    ''' </summary>
    Friend __stillraffic As Long
#End Region

#Region "   Related To Net Usage Constants"
    ''' <summary>
    ''' Added to the month total for the LBLTLIMIT readout; xNetSizeReadable formats 62914560 as "60
    ''' MB".
    ''' </summary>
    Private Const TLIMITATION As Long = 62914560
    ''' <summary>
    ''' Remaining-allowance threshold for the reminder; xNetSizeReadable formats 25000000 as "23.842
    ''' MB".
    ''' </summary>
    Private Const LEAST_LIMIT As Long = 25000000
#End Region
    ''' <summary>
    ''' Stored earlier total kept by Form1; it is added to the live adapter counters to give the
    ''' month figure.
    ''' </summary>
    Public ReadOnly Property GetThisMonthTraffic As Long
        Get
            Return Form1.SelectedInterfaceOldTraffic
        End Get
    End Property

    ''' <summary>
    ''' Bytes received on the selected adapter's current statistics, or 0 when no adapter is
    ''' selected or the read throws.
    ''' </summary>
    Public ReadOnly Property GetInTraffic As Long
        Get

            If _selAdapter IsNot Nothing Then
                Try
                    Return SelectedAdaptStatistics.BytesReceived

                Catch ex As Exception
                    Return 0
                End Try

            Else
                Return 0
            End If

        End Get
    End Property

    Public ReadOnly Property GetOutTraffic As Long
        Get
            If _selAdapter IsNot Nothing Then
                Try
                    Return SelectedAdaptStatistics.BytesSent
                Catch ex As Exception
                    Return 0
                End Try

            Else
                Return 0
            End If

        End Get
    End Property
    ''' <summary>
    ''' Received plus sent from the live adapter statistics, the figure the tooltip labels as the
    ''' session since last boot; the sum is also stored in __adaptDayTraff.
    ''' </summary>
    Public ReadOnly Property AdapterDailyTraffic As Long
        Get
            __adaptDayTraff = GetOutTraffic + GetInTraffic
            Return __adaptDayTraff
        End Get
    End Property

    ''' <summary>
    ''' Form1's stored total plus the live sum, and evaluating it also refreshes __adaptDayTraff.
    ''' Example: a stored 2,000,000 plus a live 500,000 gives 2,500,000.
    ''' </summary>
    Public ReadOnly Property AdapterMonthlyTraffic As Long
        Get
            __adaptMonthTraff = GetThisMonthTraffic + AdapterDailyTraffic
            Return __adaptMonthTraff
        End Get
    End Property
#Region "   Saving Traffic Related To First Month Seconds"
    ''' <summary>
    ''' Compares today with the month's length, so in February it is the 28th or the 29th depending
    ''' on the year.
    ''' </summary>
    Public ReadOnly Property IsLastDay As Boolean
        Get
            Return Now.Day = DateTime.DaysInMonth(Now.Year, Now.Month)
        End Get
    End Property
    Public ReadOnly Property LastDaySeconds As DateTime
        Get

            Return New DateTime(Now.Year, Now.Month, Now.Day, 23, 59, 55)
        End Get
    End Property
    ''' <summary>
    ''' True from 23:59:55 on the month's last day until midnight, a five-second window for the
    ''' end-of-month snapshot; on the 30th of a 31-day month it is False all day.
    ''' </summary>
    Public ReadOnly Property IsLastMonthSeconds As Boolean
        Get
            Return If(IsLastDay, If(DateTime.Compare(Now, LastDaySeconds) >= 0, True, False), False)
        End Get
    End Property
    ''' <summary>
    ''' Pair of the selected adapter name and its live received+sent total as text.
    ''' </summary>
    Public ReadOnly Property LastDayTraffic As String()
        Get
            Return {_netDownInstance, AdapterDailyTraffic.ToString}
        End Get
    End Property


    Private Sub GetLastDayTraffic()
        ' __lastController is cleared outside the last seconds of the month, so the snapshot is
        ' taken at most once per month end. Each entry holds the adapter description and its received +
        ' sent total as text. An exception ends the loop and keeps the entries already added.
        If Not __lastController Then

            __lastController = True
            Form1.LastAdaptersTraffic.Clear()

            If Form1.LastAdaptersTraffic.Count = 0 Then
                Try

                    For Each u_adapter As NetworkInterface In Me.AdapterList
                        Form1.LastAdaptersTraffic.Add({u_adapter.Description, (u_adapter.GetIPv4Statistics.BytesReceived + u_adapter.GetIPv4Statistics.BytesSent).ToString})
                    Next

                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Read every eighth speed tick. Order matters: AdapterMonthlyTraffic on the first line
    ''' refreshes both cached totals, which StillTraffic, the text choice and the limit checks below
    ''' then read.
    ''' </summary>
    Public ReadOnly Property GetSelectedAdapterTraffic As String

        Get
            Form1.MonthlyTrafficValue = xNetSizeReadable(AdapterMonthlyTraffic)
            __stillraffic = StillTraffic
            ' Outside the final seconds the guard is cleared, so the next month end takes a new
            ' snapshot.
            If IsLastMonthSeconds Then GetLastDayTraffic() Else __lastController = False
            If ShowMonthTraffic Then
                _trafficSum = xNetSizeReadable(__adaptMonthTraff)
            Else
                _trafficSum = xNetSizeReadable(__adaptDayTraff)
            End If

            ' LBLTLIMIT is updated only while W8_Main_Info shows its network tab. Example: a month
            ' total of 1,073,741,824 plus 62,914,560 gives 1,136,656,384, shown as "1.059 GB".
            If TrafficLimitationCondition Then W8_Main_Info.LBLTLIMIT.Text = AnounceTrafficLimitation

            ' The setter clears Form1.IsNetTrafficLimited, which makes this condition False on
            ' later calls, so the reminder fires once.
            If AnounceTrafficLimitCondition Then ReachedNetTraffic = True

            Return _trafficSum
        End Get
    End Property


#Region "   Show if User reached Net Traffic Limitation"

    ''' <summary>
    ''' Setting True raises the reminder and turns limiting off; setting False only stores the flag.
    ''' </summary>
    Public Property ReachedNetTraffic As Boolean

        Get
            Return _reachedtraffic
        End Get
        Set(value As Boolean)
            If value Then
                ' Clearing the limit flag and text makes BaseLimitCondition and
                ' AnounceTrafficLimitCondition False on every later check.
                Form1.IsNetTrafficLimited = False
                Form1.TrafficLimit = ""
                Dim rb As New PanelsChoice : rb.WriteVisiblePanelsOption() : rb = Nothing
                ' The remaining amount comes from __stillraffic, set just before this in
                ' GetSelectedAdapterTraffic; once usage reaches the limit StillTraffic is 0, and
                ' the text reads "0 B".
                Remember.RichTextBox1.Text = "You're close to the limit of net traffic !" & vbNewLine & "Still have:" & vbNewLine & xNetSizeReadable(__stillraffic)
                ' The repeat controls are disabled only when the window is opened here; an already
                ' visible Remember window just gets the new text.
                If Not Remember.Visible Then
                    Remember.LabelAnnounce.Text = "This task will" & vbNewLine & "not be repeated"
                    Remember.LabelRepT.Text = "00 : 00"
                    Remember.LabelRepT.Enabled = False
                    Remember.LabelHrs.Enabled = False
                    Remember.ButtonCancelRepeat.Enabled = False
                    Remember.Show()
                End If

                ' Blocks the calling thread for half a second before Form1.StartRollRefresh runs.
                Threading.Thread.Sleep(500)

                Form1.StartRollRefresh()

            End If
            _reachedtraffic = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Chooses the month total (True) or the session total (False) in GetSelectedAdapterTraffic;
    ''' the change shows at the next traffic refresh.
    ''' </summary>
    Public Property ShowMonthTraffic As Boolean
        Get
            Return _showMonth
        End Get
        Set(value As Boolean)
            _showMonth = value

        End Set
    End Property

#Region "   Action When Month Net Label Display is Clicked"
    ''' <summary>
    ''' When True, the title moves left with leading spaces to leave room for LBLTRAFFIC on the
    ''' right; Invalidate makes Paint draw or drop the separator line. Both labels must already
    ''' exist when this runs.
    ''' </summary>
    Public Property ShowTrafficOnSidebar As Boolean
        Get
            Return _showOnSidebar
        End Get
        Set(value As Boolean)

            If value Then
                lab__maintitlenetspeed.TextAlign = ContentAlignment.TopLeft

                lab__maintitlenetspeed.Text = "   Net Speed"

                LBLTRAFFIC.TextAlign = ContentAlignment.MiddleRight
                LBLTRAFFIC.Visible = True
                Me.Invalidate()
            Else
                LBLTRAFFIC.Visible = False
                lab__maintitlenetspeed.Text = "Net Speed"
                lab__maintitlenetspeed.TextAlign = ContentAlignment.TopCenter
                Me.Invalidate()
            End If
            _showOnSidebar = value
        End Set
    End Property

    ''' <summary>
    ''' Plain string equality between Form1's limited adapter and the selected adapter description.
    ''' </summary>
    Friend ReadOnly Property CompareAdapters As Boolean
        Get
            Return Form1.LimitedAdapter = Form1.selected__NtwAdapter
        End Get
    End Property

    ''' <summary>
    ''' Reads the cached month total, so it is current only after AdapterMonthlyTraffic has run.
    ''' </summary>
    Friend ReadOnly Property CompareScheduledWithTraffic As Boolean
        Get
            Return Form1.LongLimited > __adaptMonthTraff
        End Get
    End Property
#Region "   Traffic Limitation Related Property"
    ''' <summary>
    ''' True when limiting is on and applies to the adapter in use.
    ''' </summary>
    Friend ReadOnly Property BaseLimitCondition As Boolean
        Get
            Return If(Form1.IsNetTrafficLimited _
                             AndAlso CompareAdapters, True, False)

        End Get
    End Property

    Friend ReadOnly Property LimitedIsUsedAdapter As Boolean
        Get
            'This make traffic limitation  work for specific adapter -actually -is the adapter set for Traffic Limitation used
            If BaseLimitCondition Then
                Return CompareScheduledWithTraffic

            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Remaining bytes while usage is under the limit on the limited adapter, and 0 otherwise,
    ''' including once usage reaches the limit. Example: a limit of 100,000,000 with a month total
    ''' of 80,000,000 gives 20,000,000.
    ''' </summary>
    Friend ReadOnly Property StillTraffic As Long
        Get
            Return If(LimitedIsUsedAdapter, Form1.LongLimited - __adaptMonthTraff, 0)
        End Get
    End Property


    ''' <summary>
    ''' True only while W8_Main_Info is visible with its network tab selected.
    ''' </summary>
    Friend ReadOnly Property TrafficLimitationCondition As Boolean

        Get
            Return If(W8_Main_Info.Visible _
                             AndAlso W8_Main_Info.TabMainInfo.SelectedTab Is W8_Main_Info.TabMainInfo.TabPages("TabPageNetwork"), True, False)
        End Get
    End Property

    Friend ReadOnly Property AnounceTrafficLimitation As String
        Get
            Return xNetSizeReadable(LongTrafficLimitation)
        End Get
    End Property

    ''' <summary>
    ''' Month total plus TLIMITATION.
    ''' </summary>
    Friend ReadOnly Property LongTrafficLimitation As Long
        Get
            Return __adaptMonthTraff + TLIMITATION
        End Get
    End Property

    ''' <summary>
    ''' Example: 20,000,000 remaining is at most LEAST_LIMIT (25,000,000), so the reminder fires
    ''' while limiting is on for the selected adapter; a remaining 0 past the limit fires it too.
    ''' </summary>
    Friend ReadOnly Property AnounceTrafficLimitCondition As Boolean

        Get
            Return If(__stillraffic <= LEAST_LIMIT AndAlso _
                          Form1.IsNetTrafficLimited AndAlso CompareAdapters, True, False)
        End Get
    End Property

#End Region

#End Region

#End Region
#End Region

#Region "Timers Handling"

    ''' <summary>
    ''' Covers four timers; TimerNormalNetSpeed is wired separately by StartDownUpNetTimers.
    ''' Removing first leaves one handler each even when called repeatedly, because a new delegate
    ''' to the same method and instance matches the attached one.
    ''' </summary>
    Private Sub AddNetTimersHandlers()
        RemoveNetTimersHandlers()
        AddHandler TimerErrorNet.Tick, New EventHandler(AddressOf TimerErrorNet_Tick)
        AddHandler TimerCheckIfNetConected.Tick, New EventHandler(AddressOf TimerCheckIfNetConected_Tick)
        AddHandler TimerVerifyNetIP.Tick, New EventHandler(AddressOf TimerVerifyNetIP_Tick)
        AddHandler TimerReCheckIPsevenSec.Tick, New EventHandler(AddressOf TimerReCheckIPsevenSec_Tick)
    End Sub

    ''' <summary>
    ''' Has no effect for handlers that are not attached.
    ''' </summary>
    Private Sub RemoveNetTimersHandlers()
        RemoveHandler TimerErrorNet.Tick, New EventHandler(AddressOf TimerErrorNet_Tick)
        RemoveHandler TimerCheckIfNetConected.Tick, New EventHandler(AddressOf TimerCheckIfNetConected_Tick)
        RemoveHandler TimerVerifyNetIP.Tick, New EventHandler(AddressOf TimerVerifyNetIP_Tick)
        RemoveHandler TimerReCheckIPsevenSec.Tick, New EventHandler(AddressOf TimerReCheckIPsevenSec_Tick)
    End Sub

#Region "   Action When clicked if LabelNetSpeed is Clicked - private off"

    ''' <summary>
    ''' Adds without removing first, so callers pair it with RemoveLabelMouseHandler, as the
    ''' constructor does.
    ''' </summary>
    Private Sub AddLabelMouseHandler()
        AddHandler lab__maintitlenetspeed.Click, AddressOf lab__maintitlenetspeed_Click
        AddHandler lab__maintitlenetspeed.MouseEnter, AddressOf lab__maintitlenetspeed_MouseEnter
    End Sub
    Private Sub RemoveLabelMouseHandler()
        RemoveHandler lab__maintitlenetspeed.Click, AddressOf lab__maintitlenetspeed_Click
        RemoveHandler lab__maintitlenetspeed.MouseEnter, AddressOf lab__maintitlenetspeed_MouseEnter
    End Sub
#End Region

    ''' <summary>
    ''' Stops every timer except TimerVerifyNetIP, then detaches the four handlers from
    ''' RemoveNetTimersHandlers. TimerVerifyNetIP can keep ticking with no handler until
    ''' AddNetTimersHandlers reattaches it, and TimerNormalNetSpeed keeps its handler.
    ''' </summary>
    Public Sub StopNetTimers()
        TimerErrorNet.Stop()
        TimerNormalNetSpeed.Stop()
        TimerErrorNet.Stop()
        TimerReCheckIPsevenSec.Stop()
        TimerCheckIfNetConected.Stop()
        RemoveNetTimersHandlers()

    End Sub

    ''' <summary>
    ''' Stops both sampling timers, detaches their handlers and clears the snapshot state, so the
    ''' next StartDownUpNetTimers begins with a fresh snapshot.
    ''' </summary>
    Public Sub StopDownUpNetTimers()
        TimerErrorNet.Stop()
        TimerNormalNetSpeed.Stop()
        TimerErrorNet.Stop()
        TimerNormalNetSpeed.Stop()
        RemoveHandler TimerNormalNetSpeed.Tick, New EventHandler(AddressOf TimerNormalNetSpeed_Tick)
        RemoveHandler TimerErrorNet.Tick, New EventHandler(AddressOf TimerErrorNet_Tick)

        TimerErrorNet.Stop()
        TimerNormalNetSpeed.Stop()

        TimerErrorNet.Stop()
        TimerNormalNetSpeed.Stop()
        __xmCount = 0
        _oldDownVal = 0
        _oldUpVal = 0

    End Sub

    ''' <summary>
    ''' Remove-then-add leaves exactly one handler on each sampling timer however often this runs.
    ''' Only TimerNormalNetSpeed is started; TimerErrorNet just gets its handler back.
    ''' </summary>
    Public Sub StartDownUpNetTimers()
        TimerNormalNetSpeed.Stop()
        RemoveHandler TimerNormalNetSpeed.Tick, New EventHandler(AddressOf TimerNormalNetSpeed_Tick)
        RemoveHandler TimerErrorNet.Tick, New EventHandler(AddressOf TimerErrorNet_Tick)
        ' Resetting the phase makes the next tick a snapshot rather than a diff against stale
        ' values; this happens on every restart from the polling timers.
        __xmCount = 0
        _oldDownVal = 0
        _oldUpVal = 0
        AddHandler TimerNormalNetSpeed.Tick, New EventHandler(AddressOf TimerNormalNetSpeed_Tick)
        AddHandler TimerErrorNet.Tick, New EventHandler(AddressOf TimerErrorNet_Tick)

        TimerNormalNetSpeed.Start()
    End Sub

#End Region

#Region "   Trayer   "
    ''' <summary>
    ''' Draws a one-pixel maroon vertical separator at x=77, from y=1 to y=13, beside the title, and
    ''' only while traffic is shown.
    ''' </summary>
    Private Sub PanelInternetSpeed_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        If ShowTrafficOnSidebar Then
            Dim _prn As New Pen(Brushes.Maroon, 1)

            e.Graphics.DrawLine(_prn, 77, 1, 77, 13)
            _prn.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Throws for a missing Graphics. Only SmoothingMode is restored afterwards; the interpolation,
    ''' pixel offset and compositing settings stay changed on the caller's Graphics.
    ''' </summary>
    Public Sub xmDrawRoundedRectangle(graphics As Graphics, rectangle As Rectangle, pen As Pen, radius As Integer)
        If graphics Is Nothing Then
            Throw New ArgumentNullException("graphics")
        End If

        Dim previousMode As SmoothingMode = graphics.SmoothingMode
        graphics.SmoothingMode = SmoothingMode.AntiAlias
        graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        graphics.CompositingQuality = CompositingQuality.HighQuality

        ' Using disposes the path after drawing.
        Using graphicsPath As GraphicsPath = RoundedRectangle(rectangle, radius)
            graphics.DrawPath(pen, graphicsPath)
        End Using

        graphics.SmoothingMode = previousMode
    End Sub

    ''' <summary>
    ''' Fills instead of drawing an outline, and also leaves TextRenderingHint set to AntiAlias on
    ''' the caller's Graphics.
    ''' </summary>
    Public Sub mFillRoundedRectangle(graphics As Graphics, rectangle As Rectangle, brush As Brush, radius As Integer)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        Dim previousMode As SmoothingMode = graphics.SmoothingMode
        graphics.SmoothingMode = SmoothingMode.AntiAlias
        graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
        graphics.CompositingQuality = CompositingQuality.HighQuality

        Using graphicsPath As GraphicsPath = RoundedRectangle(rectangle, radius)
            graphics.FillPath(brush, graphicsPath)
        End Using

        graphics.SmoothingMode = previousMode
    End Sub


    ''' <summary>
    ''' Builds a closed path clockwise from the top edge, with each corner an arc inside a square of
    ''' side 2×radius at that corner; radius 7 gives 14×14 corner squares. Both callers dispose the
    ''' returned path through Using.
    ''' </summary>
    Public Function RoundedRectangle(r As Rectangle, radius As Integer) As GraphicsPath

        Dim graphicsPath As New GraphicsPath()
        Dim diameter As Integer = radius * 2
        graphicsPath.AddLine(r.Left + diameter, r.Top, r.Right - diameter, r.Top)
        graphicsPath.AddArc(Rectangle.FromLTRB(r.Right - diameter, r.Top, r.Right, r.Top + diameter), -90, 90)
        graphicsPath.AddLine(r.Right, r.Top + diameter, r.Right, r.Bottom - diameter)
        graphicsPath.AddArc(Rectangle.FromLTRB(r.Right - diameter, r.Bottom - diameter, r.Right, r.Bottom), 0, 90)
        graphicsPath.AddLine(r.Right - diameter, r.Bottom, r.Left + diameter, r.Bottom)
        graphicsPath.AddArc(Rectangle.FromLTRB(r.Left, r.Bottom - diameter, r.Left + diameter, r.Bottom), 90, 90)
        graphicsPath.AddLine(r.Left, r.Bottom - diameter, r.Left, r.Top + diameter)
        graphicsPath.AddArc(Rectangle.FromLTRB(r.Left, r.Top, r.Left + diameter, r.Top + diameter), 180, 90)
        graphicsPath.CloseFigure()

        Return graphicsPath

    End Function

    ''' <summary>
    ''' Backing field for BorderRadiusCurve, set to 7 in the constructor.
    ''' </summary>
    Public xcurve__radius As Integer

    <Description("Rounded Corner Radius")>
    <Browsable(True)>
    <DefaultValue(7)>
    <Category("Appearance")>
    Public Property BorderRadiusCurve() As Integer
        Get
            Return xcurve__radius
        End Get
        Set(value As Integer)
            xcurve__radius = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for DrawRoundedOutline; the constructor sets it to True.
    ''' </summary>
    Public _drawRoundedOutline As Boolean

    <Category("Appearance")>
    <Browsable(True)>
    <DefaultValue(False)>
    <Description("If True, draw rounded outline borders ")>
    Public Property DrawRoundedOutline As Boolean
        Get
            Return _drawRoundedOutline
        End Get
        Set(ByVal value As Boolean)
            _drawRoundedOutline = value
        End Set
    End Property
#Region "   Margin Line Color  -just because color picker ran away"

    ''' <summary>
    ''' Backing field for MarginLineColor; the constructor sets it to gray.
    ''' </summary>
    Private xmargin__line As Color

    <Description("Margin Line Color")>
    <Category("Appearance")>
    <Browsable(True)>
    <DefaultValue(GetType(Color), "Black")>
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
    Public Property MarginLineColor As Color
        Get
            Return xmargin__line
        End Get
        Set(value As Color)
            xmargin__line = value
        End Set
    End Property

#End Region

#End Region

#Region "   First Job --GetIP,SetEnum NET--"
#Region "   First Job Backgroung Worker"

    Private firstJob As New BackgroundWorker
    ''' <summary>
    ''' Shared by all panel instances; written on the reachability worker's thread and read in its
    ''' completion handler.
    ''' </summary>
    Friend Shared _internetAccess As Boolean
    ''' <summary>
    ''' Runs the whole delayed setup on the worker thread; StartAfterDelay marshals each step to the
    ''' UI thread.
    ''' </summary>
    Private Sub firstJob_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        StartAfterDelay()
    End Sub
    ''' <summary>
    ''' Counts speed ticks for CheckTraffic and is reset after every eighth.
    ''' </summary>
    Private _tickCounter As Integer = 0


    ''' <summary>
    ''' Runs after StartAfterDelay returns, while the address lookups it started are still in
    ''' flight, so it only redraws an address that is already known.
    ''' </summary>
    Private Sub firstJob_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If alreadyGotIP Then _
            Lbl__ExtIP.Text = "IP : " & externalPublicIP

    End Sub
#End Region

    ''' <summary>
    ''' Runs the same setup chain on a dedicated background thread instead of through firstJob.
    ''' </summary>
    Protected Sub CreateDelayedThread()
        Dim work = New System.Threading.ThreadStart(Sub() StartAfterDelay())
        Dim wort As New System.Threading.Thread(work)
        wort.IsBackground = True
        wort.Start()
    End Sub


    ''' <summary>
    ''' Waits 2.5 s, then runs four steps in order, each on the UI thread through Invoke and each in
    ''' its own Try so one failure does not skip the rest. The adapter list must be filled before
    ''' xGetNetworkInterface, because GetUsedAdapter searches it.
    ''' </summary>
    Protected Sub StartAfterDelay()
        Threading.Thread.Sleep(2500)

        Try
            If Me.InvokeRequired Then
                Dim mi As New MethodInvoker(AddressOf GetAllAdaptersToList)
                Invoke(mi)
            Else
                GetAllAdaptersToList()
            End If

        Catch ex As Exception

        End Try

        Try
            If Me.InvokeRequired Then
                Dim mi As New MethodInvoker(AddressOf xGetNetworkInterface)
                Invoke(mi)
            Else
                xGetNetworkInterface()
            End If

        Catch ex As Exception

        End Try

        Try

            If Me.InvokeRequired Then
                ' GetIPv starts its own thread, so this step returns before intern_ipv4 is set.
                Dim mi As New MethodInvoker(AddressOf GetIPv)
                Invoke(mi)
            Else
                GetIPv()
            End If
        Catch ex As Exception

        End Try

        Try

            If Me.InvokeRequired Then
                ' Stops the net timers and fetches the external address; EndOfGTIP restarts them.
                Dim mi As New MethodInvoker(AddressOf StartGIP)
                Invoke(mi)
            Else
                StartGIP()
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens W8_Main_Info on its network tab.
    ''' </summary>
    Private Sub lab__maintitlenetspeed_Click(sender As Object, e As EventArgs)
        W8_Main_Info.MeShowTabPageSysInfos("TabPageNetwork")
    End Sub

    Private Sub lab__maintitlenetspeed_MouseEnter(sender As Object, e As EventArgs)

        Form1.ToolTip1.SetToolTip(lab__maintitlenetspeed, "Open Net Connection")

    End Sub

    ''' <summary>
    ''' The tooltip text follows ShowMonthTraffic and names the adapter in use.
    ''' </summary>
    Private Sub LBLTRAFFIC_MouseEnter(sender As Object, e As EventArgs) Handles LBLTRAFFIC.MouseEnter
        Select Case ShowMonthTraffic
            Case True
                Form1.ToolTip1.SetToolTip(LBLTRAFFIC, "This Month Traffic through:" & vbNewLine & NetDownInstanceName _
                                          & vbNewLine & "Click to view this session traffic")
            Case False
                Form1.ToolTip1.SetToolTip(LBLTRAFFIC, "This Session(since last boot) Traffic through:" & vbNewLine & NetDownInstanceName _
                                          & vbNewLine & "Click to view this month traffic")
        End Select

    End Sub

    ''' <summary>
    ''' A left click flips between the month and session totals; the label text changes at the next
    ''' CheckTraffic refresh.
    ''' </summary>
    Private Sub LBLTRAFFIC_MouseClick(sender As Object, e As MouseEventArgs) Handles LBLTRAFFIC.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left _
            Then

            If ShowMonthTraffic Then
                ShowMonthTraffic = False

            ElseIf Not ShowMonthTraffic Then
                ShowMonthTraffic = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every 7 s: with a known external address it redraws it and stops the 5 s recheck; otherwise
    ''' it probes reachability, which can start a new address fetch. It always ends by restarting
    ''' sampling, which resets the snapshot.
    ''' </summary>
    Private Sub TimerCheckIfNetConected_Tick(sender As Object, e As EventArgs)

        If alreadyGotIP Then

            If CheckStringIsNullEmpty(externalPublicIP) Then
                Lbl__ExtIP.Text = "IP : " & externalPublicIP
                TimerReCheckIPsevenSec.Stop()

            Else
                StartBingAccessCheck()
            End If

        Else
            StartBingAccessCheck()

        End If

        StartDownUpNetTimers()

    End Sub

    ''' <summary>
    ''' Both flags are cleared before the start, so a result from an earlier probe is not reused; a
    ''' probe already running is left to finish and set them.
    ''' </summary>
    Public Sub StartBingAccessCheck()

        _internetAccess = False
        out_Access = False
        If Not bgrBingAccess.IsBusy Then
            bgrBingAccess.RunWorkerAsync()
        End If

    End Sub

    ''' <summary>
    ''' Success only means the page's response stream opened; the content is not read. Any
    ''' exception, such as a timeout or no network, counts as no access.
    ''' </summary>
    Private Sub bgrBingAccess_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Using wclient As New WebClient()
                Using stream As Stream = wclient.OpenRead("http://www.bing.com")
                    _internetAccess = True
                End Using
            End Using
        Catch
            _internetAccess = False
        End Try

    End Sub

    Private out_Access As Boolean
    ''' <summary>
    ''' Copies the shared flag into the instance field that CheckAccessResults reads.
    ''' </summary>
    Private Sub bgrBingAccess_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        out_Access = _internetAccess
        mAvoidCrossingThread()

    End Sub

    ''' <summary>
    ''' Runs CheckAccessResults on the UI thread and swallows any exception it throws.
    ''' </summary>
    Public Sub mAvoidCrossingThread()
        Try
            If Me.InvokeRequired Then
                Try
                    Dim mi As New MethodInvoker(Sub() CheckAccessResults())
                    Invoke(mi)
                Catch ex As Exception
                End Try
            Else
                Try
                    CheckAccessResults()
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reachable with an adapter: refresh the external address. Reachable without an adapter: zero
    ''' the readouts and rerun the full setup through firstJob. Unreachable: show the local address
    ''' if known and stop the recheck and error timers.
    ''' </summary>
    Private Sub CheckAccessResults()
        If out_Access Then
            If SelectedNetAdapter IsNot Nothing Then

                StartGIP()
            Else
                Lbl__DownSpeed.Text = "0"
                Lbl__SpeedUp.Text = "0"

                down__SPBar.Value = 0
                up__SPBar.Value = 0

                If Not firstJob.IsBusy Then
                    firstJob.RunWorkerAsync()
                End If

            End If
        Else
            ' VB string comparison treats Nothing as empty, so this also skips a local lookup that
            ' has not finished.
            If intern_ipv4 <> "" Then
                Lbl__ExtIP.Text = "IPv4  : " & intern_ipv4
            End If
            TimerReCheckIPsevenSec.Stop()

            TimerErrorNet.Stop()

        End If

    End Sub

    ''' <summary>
    ''' Runs every 5 s until the external address shows; Application.DoEvents lets pending messages,
    ''' such as the label repaint, run before the label text is checked. Without an external address
    ''' it falls back to the local IPv4 text, which can still be empty.
    ''' </summary>
    Private Sub TimerReCheckIPsevenSec_Tick(sender As Object, e As EventArgs)
        If CheckStringIsNullEmpty(externalPublicIP) Then

            Lbl__ExtIP.Text = "IP : " & externalPublicIP

            Application.DoEvents()

            If Lbl__ExtIP.Text = "IP : " & externalPublicIP Then
                alreadyGotIP = True

                TimerReCheckIPsevenSec.Stop()

            End If
        Else

            Lbl__ExtIP.Text = "IPv4  : " & intern_ipv4

            alreadyGotIP = False


        End If

        StartDownUpNetTimers()

    End Sub

    ''' <summary>
    ''' Every two minutes, while the label shows the local "IPv4" fallback, it retries adapter
    ''' selection, and stops once the text no longer contains "IPv4". xGetNetworkInterface also
    ''' stops this timer when it ends, so each start gives one retry.
    ''' </summary>
    Private Sub TimerVerifyNetIP_Tick(sender As Object, e As EventArgs)
        If String.IsNullOrEmpty(Lbl__ExtIP.Text) Then
            Exit Sub
        Else
            If CheckStringForContains(Lbl__ExtIP.Text) Then
                Try
                    xGetNetworkInterface()
                Catch ex As Exception

                End Try

            Else
                TimerVerifyNetIP.Stop()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Case-sensitive test for the fallback label text, which is written as "IPv4  : " plus the
    ''' address.
    ''' </summary>
    Private Function CheckStringForContains(sr As String) As Boolean
        Return sr.Contains("IPv4")

    End Function

#End Region
#Region "   Second OP   "

    Private Sub TimerNormalNetSpeed_Tick(sender As Object, e As EventArgs)
        NormalWayTickRun()
    End Sub


    ''' <summary>
    ''' Counts the tick, snapshots or diffs the speeds, then advances the traffic refresh;
    ''' exceptions are swallowed so the timer keeps running.
    ''' </summary>
    Private Sub NormalWayTickRun()
        Try

            __xmCount += 1
            GetReserveNetSpeeds()
            CheckTraffic()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every eighth tick reads GetSelectedAdapterTraffic, which also runs the limit checks. When
    ''' traffic is shown the label reads it a second time, so those checks run twice on that tick.
    ''' </summary>
    Private Sub CheckTraffic()
        _tickCounter += 1

        If _tickCounter >= 8 Then
            _justcheckSum = GetSelectedAdapterTraffic

            If ShowTrafficOnSidebar Then
                LBLTRAFFIC.Text = GetSelectedAdapterTraffic
            End If

            _tickCounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Starts the error sampling timer and the two-minute address retry together.
    ''' </summary>
    Private Sub NormalTimerError()
        TimerErrorNet.Start()
        TimerVerifyNetIP.Start()
    End Sub

    ''' <summary>
    ''' While xnetPFCworkerChecker is False, this timer takes over sampling and keeps
    ''' TimerNormalNetSpeed stopped; once it is True, it restarts the normal timer and stops itself.
    ''' Unlike NormalWayTickRun, it does not advance the traffic refresh.
    ''' </summary>
    Private Sub TimerErrorNet_Tick(sender As Object, e As EventArgs)

        If Not xnetPFCworkerChecker Then
            TimerNormalNetSpeed.Stop()

            __xmCount += 1
            GetReserveNetSpeeds()
        Else
            TimerNormalNetSpeed.Start()
            TimerErrorNet.Stop()

        End If
    End Sub

#Region "   Getting IP's"
    ''' <summary>
    ''' Runs the DNS lookup on a background thread, so the UI thread does not wait for it.
    ''' </summary>
    Private Sub GetIPv()
        Dim get__and As New Threading.Thread(Sub() GetPersIP())
        get__and.IsBackground = True
        get__and.Start()
    End Sub


    ''' <summary>
    ''' Takes the first IPv4 address of the local host's DNS entry and skips IPv6 entries. Any
    ''' failure leaves an empty string, which callers treat as no local address.
    ''' </summary>
    Private Sub GetPersIP()

        Dim test As String = ""

        Try
            Dim iph As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)

            For Each col As System.Net.IPAddress In iph.AddressList
                If col.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                    test = col.ToString
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try

        intern_ipv4 = test

    End Sub

#End Region

#Region "   Second job - Bg__w - Get_Extern_IP"
#Region "   Second Job Backgroung Worker"

    ''' <summary>
    ''' Shared across instances and set only when a response body arrived, so a failed fetch leaves
    ''' the previous value for bgrGetIP_RunWorkerCompleted to copy.
    ''' </summary>
    Friend Shared _returnedIP As String
#End Region

    ''' <summary>
    ''' After GetAllAdaptersToList this refers to the same list object as _adaptDescriptorLst.
    ''' </summary>
    Protected _adaptersDescList As New List(Of String)
    Public _adaptDescriptorLst As New List(Of String)
    ''' <summary>
    ''' Does nothing while a fetch is running. Otherwise the net timers are stopped and their
    ''' handlers detached for the length of the fetch; EndOfGTIP reattaches and restarts them.
    ''' </summary>
    Public Sub StartGIP()
        If Not bgrGetIP.IsBusy Then
            StopNetTimers()
            bgrGetIP.RunWorkerAsync()
        End If
    End Sub

    Public Property myNetAdaptersDescriptionCollection() As List(Of String)
        Get
            Return _adaptersDescList
        End Get
        Set(ByVal Value As List(Of String))
            ' Passes the same list reference to W8_Main_Info before storing it here.
            W8_Main_Info.myNetAdaptersCollection = Value
            _adaptersDescList = Value
        End Set
    End Property


#Region "Geting External IP Handling"

    ''' <summary>
    ''' Fetches the address page through the system proxy with the logged-on user's credentials. If
    ''' the page cannot be opened the body stays empty. The Finally block parses only a non-blank
    ''' body, then closes the stream and disposes the client in every case.
    ''' </summary>
    Private Sub bgrGetIP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim ipadd As String = ""
        Dim myHead As String = ""
        Dim wc As New WebClient()
        Dim strm As Stream = Nothing
        Dim adress As String = "http://checkip.dyndns.org/"
        Dim srv__proxy As IWebProxy = Nothing
        Try
            ' A browser-style user-agent header goes with the request.
            wc.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR1.0.3705;)")
            srv__proxy = WebRequest.GetSystemWebProxy()
            srv__proxy.Credentials = CredentialCache.DefaultNetworkCredentials
            wc.Proxy = srv__proxy
            Try
                strm = wc.OpenRead(adress)
            Catch
            End Try

            If strm IsNot Nothing Then

                Using rd As New StreamReader(strm)
                    myHead = rd.ReadToEnd()
                End Using

            End If

        Catch ex As Exception


        Finally

            If Not String.IsNullOrWhiteSpace(myHead) Then
                ipadd = SetHeadTitleString(myHead)

                _returnedIP = ipadd

                myHead = Nothing

            End If
            If strm IsNot Nothing Then
                strm.Close()
            End If
            srv__proxy = Nothing

            wc.Proxy = Nothing
            adress = Nothing
            wc.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Copies the shared result, which can still hold an earlier fetch's address, then finishes on
    ''' the UI thread.
    ''' </summary>
    Private Sub bgrGetIP_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        externalPublicIP = _returnedIP

        AvoidCrossBackThreads()
    End Sub

    Public Sub AvoidCrossBackThreads()
        Try
            If Me.InvokeRequired Then
                Try
                    Dim mi As New MethodInvoker(Sub() EndOfGTIP())
                    Invoke(mi)
                Catch ex As Exception
                End Try
            Else
                Try
                    EndOfGTIP()
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Strips the fixed page wrapper and returns the piece between the first and second colon, or
    ''' to the end, keeping any leading space. Example: a body of "Label: value" gives " value".
    ''' With no colon, indexing piece 1 throws and the result is an empty string.
    ''' </summary>
    Private Function SetHeadTitleString(ByVal headtitle As String) As String
        Dim myhead As String = ""
        Dim myxheadtitle As String = ""

        Try
            myhead = headtitle.Replace("<html><head><title>Current IP Check</title></head><body>", "")
            myhead = myhead.Replace("</body></html>", "")

            myxheadtitle = myhead.Split(":"c)(1)

        Catch wsx As Exception
            Return ""
        Finally
            myhead = Nothing
        End Try
        Return myxheadtitle
    End Function

    ''' <summary>
    ''' Returns True when the string is not Nothing, empty or whitespace.
    ''' </summary>
    Private Function CheckStringIsNullEmpty(ByVal tksrt As String) As Boolean

        Return Not String.IsNullOrWhiteSpace(tksrt)
    End Function

    ''' <summary>
    ''' Reattaches the timer handlers and shows the external address, or falls back to the local
    ''' IPv4. It then restarts sampling, the 5 s recheck and the 7 s connectivity poll.
    ''' </summary>
    Private Sub EndOfGTIP()
        AddNetTimersHandlers()
        If CheckStringIsNullEmpty(externalPublicIP) Then

            Lbl__ExtIP.Text = "IP : " & externalPublicIP

            If Lbl__ExtIP.Text = "IP : " & externalPublicIP Then
                alreadyGotIP = True
            Else

                If intern_ipv4 <> "" Then
                    Lbl__ExtIP.Text = "IPv4  : " & intern_ipv4

                End If

                alreadyGotIP = False
            End If
        Else

            If intern_ipv4 <> "" Then
                Lbl__ExtIP.Text = "IPv4  : " & intern_ipv4

            End If

            alreadyGotIP = False
        End If

        StartDownUpNetTimers()

        TimerReCheckIPsevenSec.Interval = 5000
        TimerReCheckIPsevenSec.Start()

        TimerCheckIfNetConected.Interval = 7000
        TimerCheckIfNetConected.Start()

    End Sub

#Region "Performance Counters Settings"

    ''' <summary>
    ''' Checks existence only; an empty or unreadable file still counts, and UseSavedAdapter handles
    ''' it.
    ''' </summary>
    Private Function IfNetPrefexist() As Boolean

        Return System.IO.File.Exists(pfc_SavedPref)
    End Function


    Private Sub _bworker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Form1 and W8_Main_Info are default instances, one per thread, so the choice is made on
        ' the UI thread; on this thread it would go to instances of its own.
        Invoke(New MethodInvoker(AddressOf UseSavedAdapter))
    End Sub

    ''' <summary>
    ''' Once the saved adapter has been applied, redraws the external address if it is already
    ''' known.
    ''' </summary>
    Private Sub _bworker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If alreadyGotIP Then _
            Lbl__ExtIP.Text = "IP : " & externalPublicIP

    End Sub
#Region "Getting Normal Or Reseve Net Counters"

    ''' <summary>
    ''' Sampling is stopped before the adapter changes, and the chosen path restarts it once an
    ''' adapter is set. With a settings file the saved adapter is applied through _bworker; without
    ''' one the first adapter is chosen and saved. Ends by stopping TimerVerifyNetIP.
    ''' </summary>
    Public Sub xGetNetworkInterface()


        StopDownUpNetTimers()
        If IfNetPrefexist() Then
            If Not _bworker.IsBusy Then
                _bworker.RunWorkerAsync()
            End If
        Else
            nonetadap()
        End If
        TimerVerifyNetIP.Stop()


    End Sub

#End Region

    ''' <summary>
    ''' Filled by GetAllAdaptersToList; GetUsedAdapter and GetLastDayTraffic depend on it, so it
    ''' must be filled before an adapter is chosen.
    ''' </summary>
    Public AdapterList As New List(Of System.Net.NetworkInformation.NetworkInterface)

    ''' <summary>
    ''' Rebuilds both lists in the order GetAllNetworkInterfaces returns, then publishes the
    ''' description list.
    ''' </summary>
    Private Sub GetAllAdaptersToList()
        AdapterList.Clear()
        _adaptDescriptorLst.Clear()

        For Each nAdapter As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
            AdapterList.Add(nAdapter)
            _adaptDescriptorLst.Add(nAdapter.Description)
        Next


        myNetAdaptersDescriptionCollection = _adaptDescriptorLst

    End Sub

    ''' <summary>
    ''' Linear scan by Description without an early exit, so with duplicate descriptions the last
    ''' match wins; returns Nothing when the list is empty or nothing matches.
    ''' </summary>
    Public Function GetUsedAdapter(ByVal _adapNam As String) As NetworkInterface

        Dim CHCK_ADAPTER As NetworkInterface = Nothing
        If AdapterList.Count > 0 Then
            For Each iadap As NetworkInterface In AdapterList
                If iadap.Description = _adapNam Then _
                            CHCK_ADAPTER = iadap

            Next

        End If


        Return CHCK_ADAPTER
    End Function

#Region "ADAP SET RW FILE OP:"

    ''' <summary>
    ''' When the saved name works, sampling starts. In every other case, including a missing file, a
    ''' blank first line or an adapter no longer present, nonetadap picks the first adapter and
    ''' overwrites the file.
    ''' </summary>
    Public Sub UseSavedAdapter()

        Dim _netAdapNam As String = ReadFileAdapterSettings(pfc_SavedPref)
        If Not String.IsNullOrWhiteSpace(_netAdapNam) Then

            If SetNSDinstance(_netAdapNam) Then

                Try
                    If Me.InvokeRequired Then
                        Dim mi As New MethodInvoker(AddressOf AllOkStartNormalTimer)
                        Invoke(mi)
                    Else
                        AllOkStartNormalTimer()
                    End If
                Catch ex As Exception

                End Try
            Else

                Try
                    If Me.InvokeRequired Then
                        Dim mi As New MethodInvoker(AddressOf nonetadap)
                        Invoke(mi)
                    Else
                        nonetadap()
                    End If
                Catch ex As Exception

                End Try
            End If

        Else

            Try
                If Me.InvokeRequired Then
                    Dim mi As New MethodInvoker(AddressOf nonetadap)
                    Invoke(mi)
                Else
                    nonetadap()

                End If
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Function ReadFileAdapterSettings(ByVal wdr As String) As String

        Dim __setAdap As String = Nothing
        Try
            Using sr = New System.IO.StreamReader(wdr)

                ' Only the first line is used. A missing or unreadable file yields Nothing, which
                ' leads UseSavedAdapter to call nonetadap.
                __setAdap = sr.ReadLine()

            End Using
        Catch ex As Exception

        End Try


        If Not String.IsNullOrWhiteSpace(__setAdap) Then
            Form1.selected__NtwAdapter = __setAdap

        End If
        Return __setAdap

    End Function

    Private Sub AllOkStartNormalTimer()
        StartDownUpNetTimers()
    End Sub

    ''' <summary>
    ''' Sets both instance names to the same adapter, which resolves SelectedNetAdapter, and
    ''' rebuilds the counters.
    ''' </summary>
    Private Function SetNSDinstance(ByVal adp As String) As Boolean

        NetDownInstanceName = adp
        NetUpInstanceName = adp
        Set__NetSpeedUpAndDown()

        ' True only when the named adapter was found in AdapterList and the counters were created.
        Return If( _
            SelectedNetAdapter IsNot Nothing AndAlso _
            xNetSpeedDown.InstanceName = NetDownInstanceName _
            AndAlso _
            xNetSpeedUp.InstanceName = NetUpInstanceName, True, False)
    End Function

    ''' <summary>
    ''' Fallback when no saved adapter works. Example: with no adapters at all GetNetAdap returns an
    ''' empty string, GetUsedAdapter finds nothing, SetNSDinstance returns False and sampling stays
    ''' stopped.
    ''' </summary>
    Private Sub nonetadap()
        TimerNormalNetSpeed.Stop()
        Dim _adap As String = WriteNetAdapterToFile()

        If SetNSDinstance(_adap) Then
            StartDownUpNetTimers()

        End If
        _adap = Nothing
    End Sub

    ''' <summary>
    ''' Lists every adapter description, refills W8_Main_Info's adapter combo box with them, and
    ''' returns the first. With no adapters array(0) throws, which is caught and leaves the empty
    ''' string.
    ''' </summary>
    Public Function GetNetAdap() As String
        Dim array As New List(Of String)
        array.Clear()
        Try
            W8_Main_Info.CBoxSettingsNetAdap.Items.Clear()
        Catch ex As Exception

        End Try

        Dim this_adapter As String = ""

        Dim returnNetAdap As String
        Try

            Dim myAdapterDescriptions As NetworkInterface()

            Try
                myAdapterDescriptions = NetworkInterface.GetAllNetworkInterfaces()

                Dim nicar As NetworkInterface
                For Each nicar In myAdapterDescriptions
                    Dim iproperties As IPInterfaceProperties = nicar.GetIPProperties()
                    Dim stats As IPv4InterfaceStatistics = nicar.GetIPv4Statistics()
                    array.Add(nicar.Description)

                Next
                Try

                    W8_Main_Info.CBoxSettingsNetAdap.Items.AddRange(array.ToArray())
                Catch ex As Exception


                End Try
                this_adapter = array(0)
                returnNetAdap = this_adapter

            Catch exu As Exception

                returnNetAdap = this_adapter
            End Try


        Finally
            array.Clear()
            array.TrimExcess()
        End Try


        Return returnNetAdap

    End Function

    ''' <summary>
    ''' Writes the chosen name as the file's only line, replacing earlier content. If writing fails,
    ''' for example when the folder does not exist, the name is still returned and used for this
    ''' session but not saved.
    ''' </summary>
    Public Function WriteNetAdapterToFile() As String
        Dim net__sAdapter As String = ""
        Try
            net__sAdapter = GetNetAdap()
            Dim sw As New System.IO.StreamWriter(pfc_SavedPref, False)
            sw.WriteLine(net__sAdapter)
            sw.Flush()
            sw.Close()
        Catch ex As Exception

        End Try
        Return net__sAdapter
    End Function
#End Region

#End Region
#Region "   DownUP Speed part   "
#Region "   Size Counters"

    ''' <summary>
    ''' Turns a byte value into the number shown beside KB/s or MB/s. Values below 1024, negatives
    ''' included, come back unchanged. Example: 5120 takes the KB branch, 5120/1024 = 5 equals
    ''' 5120&gt;&gt;10, so it rounds to 5. Example: 3,145,728 takes the MB branch, 3072/1024 = 3
    ''' differs from 3072, so it rounds to one decimal.
    ''' </summary>
    Private Function GetSizeShort(ByVal i As Long) As Decimal
        Dim dvsr As Double
        Dim sgn As String = If(i < 0, "-", "")
        dvsr = If(i < 0, -i, i)

        If i >= (1L << 60) Then
            dvsr = i >> 50
        ElseIf i >= (1L << 50) Then
            dvsr = i >> 40
        ElseIf i >= (1L << 40) Then
            dvsr = i >> 30
        ElseIf i >= (1L << 30) Then
            dvsr = i >> 20
        ElseIf i >= (1L << 20) Then
            dvsr = i >> 10
        ElseIf i >= (1L << 10) Then
            dvsr = i
        Else
            Return CDec(i)
        End If
        dvsr = dvsr / (1 << 10)
        If dvsr = i >> 10 Then
            Return CDec(Math.Round(dvsr, 0))
        Else
            Return CDec(Math.Round(dvsr, 1))
        End If

    End Function


    ''' <summary>
    ''' Human-readable size in binary units: each branch shifts by 10 bits less than its unit, then
    ''' divides by 1024, keeping up to three decimals. Example: 62,914,560 shifts to 61,440, divides
    ''' to 60 and gives "60 MB"; 512 gives "512 B".
    ''' </summary>
    Protected Function xNetSizeReadable(ByVal i As Long) As String
        Dim dvsr As Double

        Dim sgn As String = If(i < 0, "-", "")
        dvsr = If(i < 0, -i, i)
        Dim relnumber As String = Nothing

        If i >= (1L << 60) Then
            relnumber = "EB"
            dvsr = i >> 50
        ElseIf i >= (1L << 50) Then
            relnumber = "PB"
            dvsr = i >> 40
        ElseIf i >= (1L << 40) Then
            relnumber = "TB"
            dvsr = i >> 30
        ElseIf i >= (1L << 30) Then
            relnumber = "GB"
            dvsr = i >> 20
        ElseIf i >= (1L << 20) Then
            relnumber = "MB"
            dvsr = i >> 10
        ElseIf i >= (1L << 10) Then
            relnumber = "KB"
            dvsr = i
        Else
            Return i.ToString(sgn + System.Convert.ToString("0 B"))
        End If
        dvsr = dvsr / (1 << 10)


        Return System.Convert.ToString(sgn + dvsr.ToString("0.### ")) & relnumber

    End Function

#End Region
#Region "   Public changeable variables   "

    ''' <summary>
    ''' Tick phase: 1 means snapshot, 2 means diff, then back to 0.
    ''' </summary>
    Private __xmCount As Integer
    ''' <summary>
    ''' Byte counters captured on the snapshot tick; the diff tick subtracts them.
    ''' </summary>
    Private _oldDownVal As Long
    Private _oldUpVal As Long
    Private Const _demultiplic As Integer = 1024
    Private _bytRec As Long
    Private _diffDown As Long
    Private __downBarMAX As Integer
    Private __downBarVal As Integer
    Private _bytUp As Long
    Private _diffUP As Long
    Private __upBarMAX As Integer
    Private __upBarVal As Integer

#Region "   Download Speed"

    ''' <summary>
    ''' Live received-byte total of the selected adapter; unlike GetInTraffic it does not catch a
    ''' failing read and leaves that to its callers' Try blocks.
    ''' </summary>
    Private ReadOnly Property DownloadBytes As Long

        Get

            If _selAdapter IsNot Nothing Then

                Return SelectedAdaptStatistics.BytesReceived

            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Bytes received since the snapshot, times 8. Example: 131,072 bytes over one tick gives
    ''' 1,048,576, which is exactly the MB/s boundary.
    ''' </summary>
    Private ReadOnly Property DiffDownBytes As Long
        Get
            Return (DownloadBytes - _oldDownVal) * 8
        End Get
    End Property

    Private ReadOnly Property SplitedDownDiff As Double
        Get
            Return (DiffDownBytes / 1024)
        End Get
    End Property

    Private ReadOnly Property KiloMegaDownDiff As Boolean
        Get
            ' _diffDown / 1024 ≥ 1024 means at least 1,048,576 bytes/s. That is the same boundary
            ' where GetSizeShort moves from its KB branch to its MB branch, so the unit label and
            ' the number agree. Both must change together.
            Return If(_diffDown / 1024 >= 1024, True, False)
        End Get

    End Property

    ''' <summary>
    ''' Uses the cached _diffDown, so it is valid only after GetRoundedDownloadSpeedValue has
    ''' refreshed that field.
    ''' </summary>
    Private ReadOnly Property GetDownSizeShort As Decimal
        Get

            Return GetSizeShort(_diffDown)

        End Get

    End Property

    ''' <summary>
    ''' CInt on the difference; a value beyond Integer range throws, and OperateNewOldDownUpValues
    ''' catches it.
    ''' </summary>
    Private ReadOnly Property BarValDownSize As Integer
        Get
            Return CInt(_diffDown)
        End Get
    End Property

    ''' <summary>
    ''' A tenth of the difference, then ×11 in SetMAXVALUEDownSize, so a raised maximum sits about
    ''' 10% above the value.
    ''' </summary>
    Private ReadOnly Property SetBarMAXDownSize As Integer
        Get
            Return CInt(_diffDown / 10)
        End Get
    End Property

    Private _maxDOWNvalue As Integer

    ''' <summary>
    ''' The getter stores into _maxDOWNvalue as a side effect; GetRoundedDownloadSpeedValue relies
    ''' on CheckDownloadBarMaximum having run it before reading that field.
    ''' </summary>
    Private ReadOnly Property SetMAXVALUEDownSize As Integer
        Get
            _maxDOWNvalue = SetBarMAXDownSize * 11
            Return _maxDOWNvalue
        End Get
    End Property

    Private ReadOnly Property CheckDownloadBarMaximum As Boolean
        Get
            Return If(down__SPBar.Maximum < SetMAXVALUEDownSize, True, False)
        End Get
    End Property

    ''' <summary>
    ''' One decimal for MB/s; FormatKiloDownSpeed uses none for KB/s.
    ''' </summary>
    Private ReadOnly Property FormatMegaDownSpeed As String
        Get
            Return FormatNumber(GetDownSizeShort, 1)
        End Get
    End Property

    'MB GreenColor

    Private ReadOnly Property FormatKiloDownSpeed As String
        Get
            Return FormatNumber(GetDownSizeShort, 0)


        End Get
    End Property

    'KB GreenColor
    Private ReadOnly Property GetRoundedDownloadSpeedValue As String 'Green Download Speed

        Get
            ' _diffDown is refreshed first, because every property below reads that field.
            ' Example: a diff of 100,000 raises the bar maximum to 110,000 if it is lower, sets
            ' the value to 100,000, picks "KB/s", and GetSizeShort gives 97.7, shown as "98".
            _diffDown = DiffDownBytes
            __downBarVal = BarValDownSize
            __downBarMAX = SetBarMAXDownSize
            ' Maximum only grows, so the bar scales to the largest sample since the bar was built.
            If CheckDownloadBarMaximum Then down__SPBar.Maximum = _maxDOWNvalue
            down__SPBar.Value = __downBarVal

            If KiloMegaDownDiff Then
                Lbl__KiloMegaDown.Text = "MB/s"
                Return FormatMegaDownSpeed

            Else
                Lbl__KiloMegaDown.Text = "KB/s"
                Return FormatKiloDownSpeed
            End If


        End Get

    End Property
#End Region
#Region "   Upload Speed"

    ''' <summary>
    ''' Same as DownloadBytes, for bytes sent.
    ''' </summary>
    Private ReadOnly Property UploadBytes As Long
        Get
            If _selAdapter IsNot Nothing Then
                Return SelectedAdaptStatistics.BytesSent

            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Bytes sent since the snapshot, times 8, on the same scale as DiffDownBytes.
    ''' </summary>
    Private ReadOnly Property DiffUPBytes As Long
        Get
            Return (UploadBytes - _oldUpVal) * 8
        End Get
    End Property

    Private ReadOnly Property SplitedUpDiff As Double
        Get
            Return (DiffUPBytes / 1024)
        End Get
    End Property

    ''' <summary>
    ''' Same 1,048,576 boundary as KiloMegaDownDiff.
    ''' </summary>
    Private ReadOnly Property KiloMegaUpDiff As Boolean
        Get
            Return If(_diffUP / 1024 >= 1024, True, False)
        End Get

    End Property

    Private ReadOnly Property GetUpSizeShort As Decimal
        Get
            Return GetSizeShort(_diffUP)

        End Get

    End Property

    Private ReadOnly Property BarValUploadSize As Integer
        Get
            Return CInt(_diffUP)
        End Get
    End Property

    Private ReadOnly Property SetBarMAXUPLOADSize As Integer
        Get
            Return CInt(_diffUP / 10)


        End Get
    End Property

    Private _maxUPvalue As Integer

    ''' <summary>
    ''' Writes _maxUPvalue as a side effect, which GetRoundedUpSpeedValue reads right after
    ''' CheckUpBarMaximum.
    ''' </summary>
    Private ReadOnly Property SetUploadMAXVALUESize As Integer
        Get
            _maxUPvalue = SetBarMAXUPLOADSize * 11

            Return _maxUPvalue
        End Get
    End Property

    Private ReadOnly Property CheckUpBarMaximum As Boolean
        Get
            Return If(up__SPBar.Maximum < SetUploadMAXVALUESize, True, False)
        End Get
    End Property

    Private ReadOnly Property FormatMegaUpSpeed As String
        Get
            Return FormatNumber(GetUpSizeShort, 1)
        End Get
    End Property

    Private ReadOnly Property FormatKiloUpSpeed As String
        Get
            Return FormatNumber(GetUpSizeShort, 0)
        End Get
    End Property


    Private ReadOnly Property GetRoundedUpSpeedValue As String
        Get
            ' _diffUP is refreshed before any dependent property; the upload bar maximum likewise
            ' only grows.
            _diffUP = DiffUPBytes
            __upBarVal = BarValUploadSize
            __upBarMAX = SetBarMAXUPLOADSize
            If CheckUpBarMaximum Then up__SPBar.Maximum = _maxUPvalue
            up__SPBar.Value = __upBarVal

            If KiloMegaUpDiff Then
                Lbl__UploadKiloMega.Text = "MB/s"
                Return FormatMegaUpSpeed

            Else
                Lbl__UploadKiloMega.Text = "KB/s"
                Return FormatKiloUpSpeed
            End If
        End Get

    End Property

#End Region
#End Region
    ''' <summary>
    ''' Phase 1 stores the counters and phase 2 reports the difference and resets, so a readout
    ''' covers one timer interval and appears every second tick. Any other count does nothing.
    ''' </summary>
    Private Sub GetReserveNetSpeeds()
        If __xmCount = 1 Then

            SetOldDownUpValues()

        ElseIf __xmCount = 2 Then
            OperateNewOldDownUpValues()
            __xmCount = 0
        End If

    End Sub

#Region "   Performance Counters readings"

    ''' <summary>
    ''' If a read throws, the previous snapshot stays, and the next diff spans a longer time.
    ''' </summary>
    Private Sub SetOldDownUpValues()

        Try
            _oldDownVal = DownloadBytes
            _oldUpVal = UploadBytes

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Download first, then upload; if the download read throws, the upload label keeps its old
    ''' value for this round.
    ''' </summary>
    Private Sub OperateNewOldDownUpValues()

        Try
            Lbl__DownSpeed.Text = GetRoundedDownloadSpeedValue
            Lbl__SpeedUp.Text = GetRoundedUpSpeedValue

        Catch ex As Exception
        End Try

    End Sub
#End Region
#End Region
#End Region
#End Region
#End Region

End Class
End Namespace
