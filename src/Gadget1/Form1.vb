' Builds a small desktop panel at startup. It reads processor and memory details, places the
' window at a saved or default position, and sets up performance counters and a grid. It then
' rebuilds the per-drive display and starts file watchers, timers and network checks. Control runs
' Form1_Load → FirstFormLoad → TryMyFormLoad → DriveIdentification → WGShowUsAll → ContinueDrvInd
' → MSubX, with Application.DoEvents between steps so the form keeps painting. Per-drive and
' per-core work is dispatched by building method names: ListBox1's item count picks the ndrivesN
' subs and kCore picks the TStart__N subs. The many Shared fields hold paths under Documents\W8
' Sidebar, counters, watcher lists and hidden controls that other helpers read and write.
Imports System.Management
Imports System.ServiceProcess
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Shell32

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the borderless window be dragged from any point. After default processing, a
    ''' WM_NCHITTEST answer of HTCLIENT is rewritten to HTCAPTION, so Windows handles the press as
    ''' if it were on the title bar. Because client clicks then count as caption clicks, a
    ''' double-click arrives as WM_NCLBUTTONDBLCLK. That message is dropped before the base handler,
    ''' which on a caption would toggle the maximized state.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' ingnore NC double-clicks
        If m.Msg = WM_NCLBUTTONDBLCLK Then Return
        ' The hit-test rewrite must come after this call, because m.Result only holds the default
        ' answer once the base handler has run.
        MyBase.WndProc(m) ' send the message along
        ' treat client-area hits as caption hits
        If m.Msg = WM_NCHITTEST AndAlso m.Result = CType(HTCLIENT, IntPtr) Then _
            m.Result = CType(HTCAPTION, IntPtr)
    End Sub


    'Sidebar Location Controls
    Private Function GetScreenLat() As Integer
        Return System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
    End Function
    Private Function GetScreenHight() As Integer
        Return System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
    End Function
    ''' <summary>
    ''' Caches the primary screen size in screenWidth and screenHeight, which DriveIdentification
    ''' later uses for whatLeftUp, so this must run first. If the file at sidebarpos exists, the
    ''' saved point is restored; otherwise the default point is used. Any exception while reading
    ''' falls back to the default. If the file vanishes between the two Exists checks, neither
    ''' branch runs and Location is left unchanged.
    ''' </summary>
    Private Sub SidebarLocation()
        screenWidth = GetScreenLat()
        screenHeight = GetScreenHight()
        Try
            If File.Exists(sidebarpos) Then
                Me.Location = ReadOldLocation()
            ElseIf Not File.Exists(sidebarpos) Then
                Me.Location = DefaultDesktopLocation()
            End If
        Catch ex As Exception
            Me.Location = DefaultDesktopLocation()
        End Try
    End Sub
    ''' <summary>
    ''' Both helpers only delegate to SettLocat and return its point unchanged.
    ''' </summary>
    Private Function ReadOldLocation() As Point
        Return SettLocat.SReadOldLocation()
    End Function
    Private Function DefaultDesktopLocation() As Point
        Return SettLocat.SDefaultDesktopLocation()
    End Function

    ''' <summary>
    ''' readValue holds the processor name from RetriveProcessorName. rVal is Public so other
    ''' modules can read the frequency value that FirstFormLoad stores in it.
    ''' </summary>
    Shared readValue As String = ""
    Public Shared rVal As Integer = 0
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FirstFormLoad()
    End Sub
    ''' <summary>
    ''' The order matters here. The memory capacity becomes SmoothProgressBar19's Maximum before any
    ''' value is shown. SidebarLocation sets the screen size before DriveIdentification uses it.
    ''' Timer12 started here is stopped again and restarted inside DriveIdentification.
    ''' </summary>
    Public Sub FirstFormLoad()

        readValue = GetCompInfos.RetriveProcessorName()

        pb6max = GetCompInfos.RetriveMemoryCapacity()
        SmoothProgressBar19.Maximum = pb6max

        SidebarLocation()

        PanelWUpdate.Visible = False

        Timer12.Interval = 1000
        Timer12.Start()

        ' Shows the logical processor count, the same kCore that loadfirst uses to decide how many
        ' CPU bars and timers to start.
        Label1.Text = kCore.ToString()

        ' Resetting ColumnCount to zero before adding the five unnamed text columns keeps a
        ' repeated call from stacking extra columns. With AllowUserToAddRows off, Rows.Count
        ' counts only real rows, with no trailing blank row.
        BKKDgv.ColumnCount = 0

        Dim bkkColumns As DataGridViewTextBoxColumn
        bkkColumns = New DataGridViewTextBoxColumn()
        Dim bkkColumns1 As DataGridViewTextBoxColumn
        bkkColumns1 = New DataGridViewTextBoxColumn()
        Dim bkkColumns4 As DataGridViewTextBoxColumn
        bkkColumns4 = New DataGridViewTextBoxColumn()
        Dim bkkColumns2 As DataGridViewTextBoxColumn
        bkkColumns2 = New DataGridViewTextBoxColumn()
        Dim bkkColumns0 As DataGridViewTextBoxColumn
        bkkColumns0 = New DataGridViewTextBoxColumn()

        BKKDgv.Columns.Add(bkkColumns)
        BKKDgv.Columns.Add(bkkColumns1)
        BKKDgv.Columns.Add(bkkColumns4)
        BKKDgv.Columns.Add(bkkColumns2)
        BKKDgv.Columns.Add(bkkColumns0)
        BKKDgv.RowTemplate.Height = 22
        BKKDgv.AllowUserToAddRows = False
        BKKDgv.Rows.Clear()


        DateTimePicker1.Value = DateTime.Now ' to avoiding the confusion start the date time picker
        FWIN.ShowIcon = True

        ' PCTOT reads all processors together, while PC1 reads instance "0", the first logical
        ' processor. PC2 to PC8 are configured later in TStart__2 to TStart__8. PCMEM sets no
        ' instance because the Memory category has a single instance.
        PCTOT.CategoryName = "Processor"
        PCTOT.CounterName = "% Processor Time"
        PCTOT.InstanceName = "_Total"

        PC1.CategoryName = "Processor"
        PC1.CounterName = "% Processor Time"
        PC1.InstanceName = "0"

        PCMEM.CategoryName = "Memory"                   'memory
        PCMEM.CounterName = "Available MBytes"

        rVal = GetCompInfos.RetriveFrequency()

        ' Shows the first word of the processor name, or the whole name when it has no space.
        Label3.Text = readValue.Split(" "c)(0)

        ' operatingSystemVersion is a Boolean taken from WinUpdateWatch.OpSysMain before the drive
        ' scan begins.
        Timer25.Start()
        operatingSystemVersion = WinUpdateWatch.OpSysMain()
        Application.DoEvents()

        TryMyFormLoad()
    End Sub

    Public Shared garbclean As New ListBox
    Shared lstFolders As New ListBox

    ''' <summary>
    ''' Setting watchersChecker to 0 makes the following StartingAllFSWWatchers take its full
    ''' rebuild path instead of only restarting the recycle watchers.
    ''' </summary>
    Private Sub TryMyFormLoad()
        watchersChecker = 0

        DriveIdentification()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Rebuilds the drive display from scratch. It stops the timers that touch drives, empties the
    ''' drive list boxes and watcher lists, and resets the drive types. Only then does it scan
    ''' again, so no stale entry survives. The method can run again while a pass is in progress
    ''' through the retry in StartCheckingDrives.
    ''' </summary>
    Public Sub DriveIdentification()
        Timer12.Stop()
        HideFirstTask()
        TimerStopMonitor.Stop()
        FIwFSWTCH = 0
        USBTimerCount = 0
        Timer9.Stop()
        TimerEject.Stop()
        CDDVDList.Items.Clear()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ininrdrives = 0
        DriveWatch.ResetDrivesTypes()
        clnforevtorec.Text = ""
        SafeRemoveList.Clear()
        RecyWatchers.Clear()
        Application.DoEvents()
        Dim drivesChecked As Boolean
        ' ListBox1 was emptied above, and ShowingPanels and StartCheckingDrives both size their
        ' work by its item count after this scan. ininrdrives keeps the count returned by the
        ' scan.
        Dim drivesCount As Integer = GetDrivesInfos.Main()
        ininrdrives = drivesCount
        Application.DoEvents()
        ' The space left below the form: screen height minus form height minus 35. For example, a
        ' 1080 screen with a 700-high form gives 345.
        whatLeftUp = screenHeight - (Me.Size.Height + 35)
        Dim panelsShown As Boolean = ShowingPanels()
        drivesChecked = StartCheckingDrives()
        Timer12.Start()
        WGShowUsAll()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The form is shown before loadfirst makes the CPU bars visible. Watchers start only after
    ''' SetDRChecker runs. ContinueDrvInd then moves on to the folder, cleaner and network setup.
    ''' </summary>
    Private Sub WGShowUsAll()
        Me.Show()
        TimerBootAndMove.Start()
        Application.DoEvents()
        loadfirst()
        Application.DoEvents()
        DriveWatch.SetDRChecker()
        CreateRestoreAllTimersThread()
        Application.DoEvents()
        StartingAllFSWWatchers()
        ContinueDrvInd()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls one sub per ListBox1 item through late binding, building the name from the one-based
    ''' position; three items call ndrives1, ndrives2 and ndrives3. On any exception the whole
    ''' DriveIdentification runs once more. The Static flag stops that nested run from retrying
    ''' again on a second failure. The function returns False whenever an exception was caught, even
    ''' if the retry succeeded.
    ''' </summary>
    Public Function StartCheckingDrives() As Boolean
        Dim result As Boolean
        Dim i As Integer
        Dim methodName As String
        Static retryingDrives As Boolean
        Try
            For i = 0 To ListBox1.Items.Count - 1
                methodName = "ndrives" & (i + 1).ToString()
                CallByName(Me, methodName, CallType.Method)
            Next
            result = True
        Catch ex As Exception
            If Not retryingDrives Then
                retryingDrives = True
                DriveIdentification()
                retryingDrives = False
            End If
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Panel names are zero-based ("DRVPanel0" for the first item), while the ndrives subs are
    ''' one-based. Panels past the drive count are hidden, so a removed drive's panel goes.
    ''' </summary>
    Public Function ShowingPanels() As Boolean
        Dim result As Boolean
        Dim i As Integer
        Dim drvPanel As Panel
        Try
            ' The outer index loop names the panel to match, and the inner loop scans every child
            ' of Panel1 for it. With eight panels and three items, DRVPanel0 to DRVPanel2 are
            ' shown and DRVPanel3 to DRVPanel7 are hidden. A child that is not a Panel fails the
            ' loop's cast, which is caught and returns False.
            For i = 0 To Panel1.Controls.Count - 1
                For Each drvPanel In Panel1.Controls
                    If drvPanel.Name = "DRVPanel" & i.ToString() Then
                        drvPanel.Visible = i < ListBox1.Items.Count
                    End If
                Next
            Next
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Cuts the ApplicationData path at its last "\Roaming" (any case) and keeps the backslash
    ''' before it, so C:\Users\name\AppData\Roaming becomes C:\Users\name\AppData\. Without that
    ''' segment, the text before the first capital R is returned. If the path has no R at all, the
    ''' whole path is returned.
    ''' </summary>
    Public Function GetUserDirsPath() As String
        Dim result As String
        Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim roamingIndex As Integer = appDataPath.LastIndexOf("\Roaming", StringComparison.OrdinalIgnoreCase)
        If roamingIndex >= 0 Then
            Return appDataPath.Substring(0, roamingIndex + 1)
        End If
        Dim parts As String() = appDataPath.Split("R"c)
        result = parts(0).Trim("R"c)
        Return result
    End Function

    ''' <summary>
    ''' maintargetdir must be set before the file-and-folder thread starts. CPUUsage is reset to 0
    ''' on every pass, undoing any toggle made through Label34.
    ''' </summary>
    Public Sub ContinueDrvInd()
        maintargetdir = GetUserDirsPath()
        CPUUsage = 0
        ThreadCreateFileAndDirs()
        ThrToSetCleanerSettings()
        Application.DoEvents()
        MSubX()
    End Sub

    Private Sub GetNetTimerWork()
    End Sub

    ''' <summary>
    ''' Timer9 ticks every 500 ms and Timer32 every 10 s. ORBThreadVerify.Main runs only while
    ''' W8_Orb is hidden. Removing the Move and Resize handlers before adding them is harmless when
    ''' none is attached. It leaves exactly one subscription each, however many times a drive rescan
    ''' reaches this method.
    ''' </summary>
    Public Sub MSubX()
        GetNetworkInterface()
        Timer9.Interval = 500
        Timer9.Start()
        GetNetDnsH()
        Application.DoEvents()
        refreshcounter = 0
        If Not W8_Orb.Visible Then
            ORBThreadVerify.Main()
        End If
        WinUpdateWatch.Main()
        Application.DoEvents()
        timUpdRun = 0
        winUpdatesChecker = 0
        Timer32.Interval = 10000
        Timer32.Start()
        RemoveHandler Me.Move, AddressOf Form1_Move
        RemoveHandler Me.Resize, AddressOf Form1_Resize
        AddHandler Me.Move, AddressOf Form1_Move
        AddHandler Me.Resize, AddressOf Form1_Resize
    End Sub

    ''' <summary>
    ''' On the first pass (watchersChecker = 0) the grid and three watcher lists are cleared, the
    ''' flag is set to 1 and StartFSWTS.ThrWork starts. Later passes only call StartRecyWatchers.
    ''' During the first load, a retry from StartCheckingDrives runs before this point. That nested
    ''' pass takes the full path, so the outer pass then takes the Else branch.
    ''' </summary>
    Public Sub StartingAllFSWWatchers()
        If watchersChecker = 0 Then
            BKKDgv.Rows.Clear()
            watchers.Clear()
            netfrmworkwatcherlist.Clear()
            FSWList.Clear()
            watchersChecker = 1
            Application.DoEvents()
            StartFSWTS.ThrWork()
            Application.DoEvents()
        Else
            StartRecyWatchers()
        End If
    End Sub

    ''' <summary>
    ''' Each core from 1 to kCore makes its matching SmoothProgressBarCPU control in Panel2 visible,
    ''' if one exists. Only cores 1 to 8 get a TStart__N call. With kCore = 12, bars 1 to 12 are
    ''' shown but only Timer1 to Timer8 run.
    ''' </summary>
    Private Sub loadfirst()
        Dim coreNumber As String
        Dim i As Integer
        Dim methodName As String
        Dim ctrl As Control
        For i = 1 To kCore
            coreNumber = i.ToString()
            For Each ctrl In Panel2.Controls
                If ctrl.Name = "SmoothProgressBarCPU" & coreNumber Then
                    ctrl.Visible = True
                End If
            Next
            If i <= 8 Then
                methodName = "TStart__" & coreNumber
                CallByName(Me, methodName, CallType.Method)
            End If
        Next
        Timer20.Start()
        Timer21.Start()
    End Sub

    ''' <summary>
    ''' PC1 was already configured in FirstFormLoad, so this only starts the timer.
    ''' </summary>
    Public Sub TStart__1()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Counter instance names are zero-based, so the second core reads instance "1"; TStart__3 to
    ''' TStart__8 follow the same offset.
    ''' </summary>
    Public Sub TStart__2()
        PC2.CategoryName = "Processor"
        PC2.CounterName = "% Processor Time"
        PC2.InstanceName = "1"
        Timer2.Start()
    End Sub

    Public Sub TStart__3()
        PC3.CategoryName = "Processor"
        PC3.CounterName = "% Processor Time"
        PC3.InstanceName = "2"
        Timer3.Start()
    End Sub

    Public Sub TStart__4()
        PC4.CategoryName = "Processor"
        PC4.CounterName = "% Processor Time"
        PC4.InstanceName = "3"
        Timer4.Start()
    End Sub

    Public Sub TStart__5()
        PC5.CategoryName = "Processor"
        PC5.CounterName = "% Processor Time"
        PC5.InstanceName = "4"
        Timer5.Start()
    End Sub

    Public Sub TStart__6()
        PC6.CategoryName = "Processor"
        PC6.CounterName = "% Processor Time"
        PC6.InstanceName = "5"
        Timer6.Start()
    End Sub

    Public Sub TStart__7()
        PC7.CategoryName = "Processor"
        PC7.CounterName = "% Processor Time"
        PC7.InstanceName = "6"
        Timer7.Start()
    End Sub

    Public Sub TStart__8()
        PC8.CategoryName = "Processor"
        PC8.CounterName = "% Processor Time"
        PC8.InstanceName = "7"
        Timer8.Start()
    End Sub

    ''' <summary>
    ''' Colours a bar by its value with a threshold of 85: a value of 84 turns lime green and 85
    ''' turns red. The two conditions are complementary, so exactly one branch runs.
    ''' </summary>
    Public Sub SMPRBar(ByRef smpb As SmoothProgressBar)
        If smpb.Value < 85 Then
            smpb.ProgressBarColor = Color.LimeGreen
        ElseIf smpb.Value >= 85 Then
            smpb.ProgressBarColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Toggles CPUUsage between 0 and 1. Any other value is left unchanged.
    ''' </summary>
    Private Sub Label34_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label34.MouseClick
        If CPUUsage = 0 Then
            CPUUsage = 1
        ElseIf CPUUsage = 1 Then
            CPUUsage = 0
        End If
    End Sub

    ''' <summary>
    ''' Timer1 to Timer8 and Timer25 each forward their tick to a matching CPUTimersSM method. A
    ''' timer ticks only after its TStart__N sub has started it.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        CPUTimersSM.TiTick()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        CPUTimersSM.SecTimTic()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        CPUTimersSM.ThirdTimTic()
    End Sub

    Private Sub Timer4_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        CPUTimersSM.FourthTimTic()
    End Sub

    Private Sub Timer5_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        CPUTimersSM.CinqueTimTic()
    End Sub

    Private Sub Timer6_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        CPUTimersSM.SixTimTic()
    End Sub

    Private Sub Timer7_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        CPUTimersSM.SevenTimTic()
    End Sub

    Private Sub Timer8_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        CPUTimersSM.EightTimTic()
    End Sub

    Private Sub Timer25_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer25.Tick
        CPUTimersSM.TwentyFiveTimTic()
    End Sub

    ''' <summary>
    ''' Created, Deleted and Changed events all rerun the slot's drive update. Exceptions are
    ''' swallowed so a failing refresh cannot escape the event handler.
    ''' </summary>
    Private Sub FileSystemWatcher1_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher1.Created, FileSystemWatcher1.Deleted, FileSystemWatcher1.Changed
        Try
            ndrives1()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Slot N passes its own labels, picture box, watcher, progress bar, recycle watcher and drive
    ''' type to DriveWatch.VRFDRVS, with the zero-based index N-1. Here slot 1 passes index 0 and
    ''' drTyp__0.
    ''' </summary>
    Public Sub ndrives1()
        DriveWatch.VRFDRVS(Label2, 0, PictureBox1, FileSystemWatcher1, Label23, SmoothProgressBar1, Label4, RecycleWatch1, DriveWatch.drTyp__0)
    End Sub

    Private Sub FileSystemWatcher2_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher2.Created, FileSystemWatcher2.Deleted, FileSystemWatcher2.Changed
        Try
            ndrives2()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives2()
        DriveWatch.VRFDRVS(Label5, 1, PictureBox2, FileSystemWatcher2, Label24, SmoothProgressBar2, Label6, RecycleWatch2, DriveWatch.drTyp__1)
    End Sub

    Private Sub FileSystemWatcher3_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher3.Created, FileSystemWatcher3.Deleted, FileSystemWatcher3.Changed
        Try
            ndrives3()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives3()
        DriveWatch.VRFDRVS(Label7, 2, PictureBox3, FileSystemWatcher3, Label25, SmoothProgressBar3, Label8, RecycleWatch3, DriveWatch.drTyp__2)
    End Sub

    Private Sub FileSystemWatcher4_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher4.Created, FileSystemWatcher4.Deleted, FileSystemWatcher4.Changed
        Try
            ndrives4()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives4()
        DriveWatch.VRFDRVS(Label9, 3, PictureBox4, FileSystemWatcher4, Label26, SmoothProgressBar4, Label10, RecycleWatch4, DriveWatch.drTyp__3)
    End Sub

    Private Sub FileSystemWatcher5_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher5.Created, FileSystemWatcher5.Deleted, FileSystemWatcher5.Changed
        Try
            ndrives5()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives5()
        DriveWatch.VRFDRVS(Label11, 4, PictureBox5, FileSystemWatcher5, Label27, SmoothProgressBar5, Label12, RecycleWatch5, DriveWatch.drTyp__4)
    End Sub

    Private Sub FileSystemWatcher6_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher6.Created, FileSystemWatcher6.Deleted, FileSystemWatcher6.Changed
        Try
            ndrives6()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives6()
        DriveWatch.VRFDRVS(Label13, 5, PictureBox6, FileSystemWatcher6, Label28, SmoothProgressBar6, Label14, RecycleWatch6, DriveWatch.drTyp__5)
    End Sub

    Private Sub FileSystemWatcher7_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher7.Created, FileSystemWatcher7.Deleted, FileSystemWatcher7.Changed
        Try
            ndrives7()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives7()
        DriveWatch.VRFDRVS(Label15, 6, PictureBox7, FileSystemWatcher7, Label29, SmoothProgressBar7, Label16, RecycleWatch7, DriveWatch.drTyp__6)
    End Sub

    Private Sub FileSystemWatcher8_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher8.Created, FileSystemWatcher8.Deleted, FileSystemWatcher8.Changed
        Try
            ndrives8()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives8()
        DriveWatch.VRFDRVS(Label17, 7, PictureBox8, FileSystemWatcher8, Label30, SmoothProgressBar8, Label18, RecycleWatch8, DriveWatch.drTyp__7)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as watchers 1 to 8, for slot 9.
    ''' </summary>
    Private Sub FileSystemWatcher9_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher9.Created, FileSystemWatcher9.Deleted, FileSystemWatcher9.Changed
        Try
            ndrives9()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' watchers, FSWList and netfrmworkwatcherlist are cleared only on the first pass of
    ''' StartingAllFSWWatchers. SafeRemoveList and RecyWatchers are cleared on every
    ''' DriveIdentification.
    ''' </summary>
    Public Shared watchers As New List(Of IO.FileSystemWatcher)
    Public Shared FSWList As New List(Of IO.FileSystemWatcher)
    Public Shared SafeRemoveList As New List(Of FileSystemWatcher)
    Public Shared RecyWatchers As New List(Of IO.FileSystemWatcher)

    Public Shared netfrmworkwatcherlist As New List(Of IO.FileSystemWatcher)
    Public Shared maintargetdir As String = ""
    Shared allcheckedtask As New ListBox

    Shared nextshowdate As New Date
    Shared nextshowhour As New Date
    Shared nextshowtime As New Date
    Shared nextshowresult As New TimeSpan
    Shared culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
    Shared styles As System.Globalization.DateTimeStyles = System.Globalization.DateTimeStyles.None
    Shared fgh As DateTime =
New DateTime

    ''' <summary>
    ''' Environment.ProcessorCount counts logical processors, so hyperthreaded cores count twice.
    ''' </summary>
    Shared kCore As Integer = Environment.ProcessorCount

    ''' <summary>
    ''' Zeroed before each scan, then set to the drive count returned by GetDrivesInfos.Main.
    ''' </summary>
    Shared ininrdrives As Integer = 0

    ''' <summary>
    ''' These TextBoxes are created in code and used as shared text holders. clnforevtorec is
    ''' emptied on every DriveIdentification.
    ''' </summary>
    Public Shared clninttemp As New TextBox
    Public Shared clnhist As New TextBox
    Public Shared clncooki As New TextBox
    Public Shared clnerr As New TextBox
    Public Shared clnwinlog As New TextBox
    Public Shared clnwinupdat As New TextBox
    Public Shared clntmp As New TextBox
    Public Shared clnclipb As New TextBox
    Public Shared clnrecbin As New TextBox
    Public Shared clnforevtorec As New TextBox

    Public Shared TRANSFERKK As New TextBox

    ''' <summary>
    ''' Each counter holds no category until configured. PC2 to PC8 are configured only when kCore
    ''' reaches their number.
    ''' </summary>
    Public Shared PC1 As New System.Diagnostics.PerformanceCounter
    Public Shared PC2 As New System.Diagnostics.PerformanceCounter
    Public Shared PC3 As New System.Diagnostics.PerformanceCounter
    Public Shared PC4 As New System.Diagnostics.PerformanceCounter
    Public Shared PC5 As New System.Diagnostics.PerformanceCounter
    Public Shared PC6 As New System.Diagnostics.PerformanceCounter
    Public Shared PC7 As New System.Diagnostics.PerformanceCounter
    Public Shared PC8 As New System.Diagnostics.PerformanceCounter
    Public Shared PCTOT As New System.Diagnostics.PerformanceCounter
    Public Shared PCMEM As New System.Diagnostics.PerformanceCounter

    ''' <summary>
    ''' Holds the memory capacity returned by RetriveMemoryCapacity and becomes
    ''' SmoothProgressBar19's Maximum.
    ''' </summary>
    Shared pb6max As Integer = 0

    Shared theDocDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Shared newDir As String = "W8 Sidebar"
    Public Shared newRDir As String = "Reminder"
    ''' <summary>
    ''' thePath is the Documents\W8 Sidebar folder. The path fields below build the same folder by
    ''' string concatenation on MyDocuments.
    ''' </summary>
    Public Shared thePath As String = Path.Combine(theDocDir, newDir)


    Public Shared updts As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Updates"
    ''' <summary>
    ''' Whether this file exists decides between the saved and the default position in
    ''' SidebarLocation.
    ''' </summary>
    Shared sidebarpos As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Desktop Location.txt"
    Shared firstuse As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\App Update.txt"
    Public Shared mytempor As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\TMPEXE.txt"
    Public Shared searchclean As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher"
    Public Shared searclfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\Searcher.txt"
    Public Shared tobecleaned As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\FilesToErase.txt"
    Public Shared fulltobecleaned As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\FilesToBeErased.db"
    Public Shared settincleaner As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Searcher\Cleaner Settings.txt"
    Public Shared note As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Shutdown Settings"

    Public Shared networkadap As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\NetAdapter Settings"
    Public Shared setth As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Settings.txt"
    Public Shared rfrsh As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Refresh.txt"
    Shared myece As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\W8 Sidebar.exe"
    Public Shared rsttim As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Restart.txt"
    ''' <summary>
    ''' Full path and file name of the running executable, read once when the class is first used.
    ''' </summary>
    Shared mypath As String = Process.GetCurrentProcess().MainModule.FileName
    Shared myname As String = Diagnostics.Process.GetCurrentProcess().MainModule.ModuleName
    Shared startupPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)


    Shared line As String = ""
    Shared ip As String = ""
    Shared allcheckedtasktext As String

    Public Shared GarbSize As String = ""
    Public Shared NumGarbSize As Long = 0
    Public Shared GOZSZ As Long = 0
    Shared RecySize As String = ""

    Shared TMTWKUP As New Date
    Shared TBXR As New TextBox

    Shared RestartTimCheckers As New TextBox
    ''' <summary>
    ''' W8_UPDATE_SERVER, when set (for example to the stand-in in stubs/UpdateServer), takes the
    ''' place of the update server and of the site that the connection check reaches, as in W8_Sidebar.
    ''' </summary>
    Public Shared UpdateServer As String = Environment.GetEnvironmentVariable("W8_UPDATE_SERVER")
    ''' <summary>
    ''' When the environment variable is unset, the built-in addresses are used. Otherwise a fixed
    ''' file name is appended to its value; a value X gives X/changelog.txt and X/package.zip.
    ''' </summary>
    Public Shared ChangeLogStr As String = If(UpdateServer Is Nothing, "https://downloads.example/Changelog%20v.3.5.txt?attredirects=0&d=1", UpdateServer & "/changelog.txt")
    Public Shared DownLinkStr As String = If(UpdateServer Is Nothing, "https://downloads.example/W8%20Sidebar.zip?attredirects=0", UpdateServer & "/package.zip")
    ''' <summary>
    ''' This grid is created in code rather than by the designer, and FirstFormLoad adds its five
    ''' columns.
    ''' </summary>
    Public Shared BKKDgv As New DataGridView

    ''' <summary>
    ''' ssfBITBUCKET is the shell namespace constant for the Recycle Bin. Since these are Shared
    ''' initializers, a failure here surfaces as a TypeInitializationException on first use of the
    ''' class.
    ''' </summary>
    Shared SH As New Shell32.Shell
    Shared RecycleBin As Folder = SH.NameSpace(ShellSpecialFolderConstants.ssfBITBUCKET)
    Public Shared operatingSystemVersion As Boolean = False
    Public Shared CPUUsage As Integer = 0
    Public Shared ListOfFixedWatchers As New List(Of FileSystemWatcher)
    Public Shared gg As Integer = 0

    Shared dltxt As String = "", uptxt As String = ""
    Shared ddl As Integer = 0, dul As Integer = 0 'datadownlink  'datauplink
    Public Shared resdltxt As String = "", resuptxt As String = ""
    Public Shared resddl As String = "", resdul As String = ""

    Shared ipv4 As String = ""
    Shared ConStatus As String = ""
    Shared nettadapt As String = ""

    Public Shared FutureDate As DateTime


    Shared sgthour As String = ""
    Shared sgtmin As String = ""
    Public Shared restime As String = ""
    ''' <summary>
    ''' Points to the same folder as thePath combined with newRDir.
    ''' </summary>
    Public Shared sched As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Reminder"
    Public Shared kfel As String = ""

    Public Shared LSTSCHDTSK As New List(Of ListBox)
    Public Shared torun As String = ""
    Public Shared toweb As String = ""
    Public Shared toplay As String = ""
    Shared taskName As String = ""
    Public Shared waitingList As New List(Of String())

    Public Shared ActivateRecyChecker As String = ""
    Public Shared GozCount As Long = 0
    Public Shared proviz As New List(Of String)
    Shared refillbackupjunk As New ListBox

    Shared BKKDGVCOUNT As Integer = 0
    Shared tryreadcounter As Integer = 0

    Shared BqTs As Integer = 0

    Shared StergelaGoz As New TextBox

    Shared refreshcounter As Integer = 0
    ''' <summary>
    ''' All three lists are created in code. CDDVDList and ListBox1 are cleared on each
    ''' DriveIdentification, and ListBox1's count drives both panel visibility and the ndrivesN
    ''' calls.
    ''' </summary>
    Public Shared CDDVDList As New ListBox
    Public Shared ListBox1 As New ListBox
    Shared ListBox2 As New ListBox
    ''' <summary>
    ''' Reset to 0 together with USBTimerCount at the start of every drive rescan.
    ''' </summary>
    Shared FIwFSWTCH As Integer = 0
    Shared ConnectionStatus As String = ""
    Shared ChangeLogText As String = ""

End Class
End Namespace
