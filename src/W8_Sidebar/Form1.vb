' Keeps the sidebar window's shared state and the settings that drive its panels. The state
' includes file paths under the Documents "W8 Sidebar" folder, the update URLs, the shell Recycle
' Bin handle, lists of file watchers and the junk-cleaning flags. Each setting property stores its
' value in a backing field and also pushes it to the hosted child panels. For drives and
' temperatures the value is pushed only while that panel is shown. The Show properties toggle the
' matching port panel's visibility, and most of them call an Add routine to build the panel's
' contents when switched on. WndProc notes when Windows asks to end the session by setting
' systemShutdown.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.IO.Path
Imports System.Net.WebClient
Imports System.Security
Imports Microsoft.Win32
Imports OpenHardwareMonitor.Hardware
Imports System.Management

Namespace W8_Sidebar
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PortPanelCPU As System.Windows.Forms.Panel
    Friend WithEvents PortPanelDrives As System.Windows.Forms.Panel
    Friend WithEvents PanelAllDrives As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxTransThru1 As System.Windows.Forms.PictureBox
    Friend WithEvents PortPanelNet As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxTransThruDrives As System.Windows.Forms.PictureBox
    Friend WithEvents PortPanelSettings As System.Windows.Forms.Panel
    Friend WithEvents PanelSettings As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxExcesJunk As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxRBin As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxCleaner As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTools As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSearcher As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxTransThruNet As System.Windows.Forms.PictureBox
    Friend WithEvents PortPanelAutoShutDown As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxTransThruSett As System.Windows.Forms.PictureBox
    Friend WithEvents PortPanelReminder As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxTransThruAutoShDown As System.Windows.Forms.PictureBox
    Friend WithEvents PortPanelPerformance As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxTransThruReminder As System.Windows.Forms.PictureBox
    Friend WithEvents LabelAllClose As System.Windows.Forms.Label
    Friend WithEvents LabelPlatformName As System.Windows.Forms.Label
    Friend WithEvents LabelOnTop As System.Windows.Forms.Label
    Friend WithEvents PortPanelTemperatures As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DisableAutomaticJunkDetectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TimerFirstWStart As System.Windows.Forms.Timer
    Friend WithEvents TimerSecondSWait As System.Windows.Forms.Timer
    Friend WithEvents TimerUpdateFound As System.Windows.Forms.Timer

    ''' <summary>
    ''' Windows sends this message when the user session is about to end; WndProc compares every
    ''' incoming message code against it.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    ''' <summary>
    ''' Message codes for a non-client mouse button press and for window hit testing.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const WM_NCHITTEST As Integer = &H84
    ''' <summary>
    ''' Set to True by WndProc on a session-end query and not reset anywhere in this class.
    ''' </summary>
    Public Shared systemShutdown As Boolean = False
    ''' <summary>
    ''' Built by string concatenation on the Documents special folder, so it lands inside the same
    ''' "W8 Sidebar" folder that thePath names.
    ''' </summary>
    Public Shared sidebarpos As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Desktop Location.txt"
    Public Shared rVal As Integer = 0
    Public Shared readValue As String = ""
    Public Shared CPUUsage As Integer = 0
    Public Shared theDocDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Public Shared newDir As String = "W8 Sidebar"
    Public Shared newRDir As String = "Reminder"
    Public Shared thePath As String = Path.Combine(theDocDir, newDir)
    Public Shared mytempor As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\TMPEXE.txt"
    Public Shared rfrsh As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Refresh.txt"
    Public Shared rsttim As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Restart.txt"
    ''' <summary>
    ''' W8_UPDATE_SERVER, when set (for example to the stand-in in stubs/UpdateServer), takes the
    ''' place of the update server and of the site that the connection checks reach.
    ''' </summary>
    Public Shared UpdateServer As String = Environment.GetEnvironmentVariable("W8_UPDATE_SERVER")
    ''' <summary>
    ''' When the variable is unset, GetEnvironmentVariable returns Nothing and the two-argument If
    ''' falls back to the built-in base. Either way a fixed file name is appended, e.g. base X gives
    ''' X/changelog.txt.
    ''' </summary>
    Public Shared ChangeLogStr As String = If(UpdateServer, "https://updates.example/files") & "/changelog.txt"
    Public Shared DownLinkStr As String = If(UpdateServer, "https://updates.example/files") & "/package.zip"
    ''' <summary>
    ''' Assigning Nothing to a DateTime gives its default value, DateTime.MinValue, not a null
    ''' reference.
    ''' </summary>
    Public Shared fgh As DateTime = Nothing
    Public Shared watchers As New List(Of FileSystemWatcher)
    Public Shared netfrmworkwatcherlist As New List(Of FileSystemWatcher)
    Public Shared FSWList As New List(Of FileSystemWatcher)
    Public Shared BKKDgv As New DataGridView
    Public Shared TXTBXsearch As New TextBox
    Public Shared RBin__TBX As New TextBox
    Public Shared BKKDGVCOUNT As Integer = 0
    Public Shared GarbSize As String = ""
    Public Shared NumGarbSize As Long = 0
    Public Shared maintargetdir As String = ""
    Public Shared TRANSFERKK As String = ""
    Public Shared JunkOptReChecker As String = ""
    Public Shared BqTs As Integer = 0
    Public Shared StergelaGoz As String = ""
    ''' <summary>
    ''' Nothing on these Size and Point structures yields the empty value, with zero width, height
    ''' and coordinates.
    ''' </summary>
    Public Shared MainFullSize As Size = Nothing
    Public Shared TransparentFullSize As Size = Nothing
    Public Shared PictTranspLocation As Point = Nothing
    Public Shared MPanelCPUBottomPoint As Integer = 0
    Public Shared AllComputerDrives As New ListBox
    Public Shared AllVolumeNames As New ListBox
    Public Shared myininrdrives As Integer = 0
    Public Shared operatingSystemVersion As Boolean = False
    Public Shared WindUpdatesAvailable As Integer = 0
    Public Shared refreshcounter As Integer = 0
    Public Shared initialSidebarH As Integer = 0
    Public Shared RecySize As String = ""
    Public Shared GOZSZ As Long = 0
    ''' <summary>
    ''' Shared initializers run once when the class is first used, so the Recycle Bin shell folder
    ''' is resolved a single time and reused through RecycleBin.
    ''' </summary>
    Public Shared SH As Shell32.Shell = New Shell32.Shell
    Public Shared RecycleBin As Shell32.Folder = SH.[NameSpace](Shell32.ShellSpecialFolderConstants.ssfBITBUCKET)
    ''' <summary>
    ''' Default sidebar colours as opaque RGB values; the back colour is slightly darker than the
    ''' rectangle and line colour.
    ''' </summary>
    Public Shared __SidebarRectangleAndLines_Default As Color = Color.FromArgb(63, 63, 63)
    Public Shared __SidebarBack_Default As Color = Color.FromArgb(58, 58, 58)
    Public Shared tryreadcounter As Integer = 0
    Public Shared proviz As New List(Of String)
    Public Shared refillbackupjunk As New ListBox
    Public Shared ActivateRecyChecker As String = ""
    Public Shared GozCount As Long = 0
    Public Shared gzjunk As Long = 0
    ''' <summary>
    ''' One flag per cleaning category; all start as False until set elsewhere.
    ''' </summary>
    Public Shared clninttemp, clnhist, clncooki, clnerr, clnwinlog, clnwinupdat, clntmp, clnclipb, clnrecbin, clnforevtorec As Boolean

    Public Property fswWorkingChecker As Boolean

    ''' <summary>
    ''' Every message is passed on to the base procedure after the check, so the form still handles
    ''' session end and all other messages normally.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_QUERYENDSESSION Then
            systemShutdown = True
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Reports the live row count of the shared BKKDgv grid rather than a cached figure such as
    ''' BKKDGVCOUNT.
    ''' </summary>
    Public Shared ReadOnly Property mBKKDgvRowsCount As Integer
        Get
            Return BKKDgv.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Holds the value AutomaticJunkFilesDetection returns; True makes the menu item offer
    ''' "Disable", so True means detection is on.
    ''' </summary>
    Friend _disabledDetectionByUser As Boolean
    Friend Property AutomaticJunkFilesDetection As Boolean
        Get
            Return _disabledDetectionByUser
        End Get
        Set(value As Boolean)
            ' The menu text always offers the opposite of the state being set.
            If value Then
                DisableAutomaticJunkDetectionToolStripMenuItem.Text = "Disable Automatic Junk Detection"
            Else
                DisableAutomaticJunkDetectionToolStripMenuItem.Text = "Enable Automatic Junk Detection"
            End If
            _disabledDetectionByUser = value
        End Set
    End Property

    Dim EditedDrivesColors As String
    ''' <summary>
    ''' The colour is applied to the drive bars only while the drives panel is shown, but it is
    ''' always stored. A hidden panel therefore does not lose the setting.
    ''' </summary>
    Friend Property DrivesProgressBarColor As Color
        Get
            Return __drvBarColor
        End Get
        Set(value As Color)
            If ShowDrivesPanel Then
                Try
                    ' OfType skips any child of PanelAllDrives that is not a PanelDrive.
                    For Each drive As PanelDrive In PanelAllDrives.Controls.OfType(Of PanelDrive)()
                        drive.smoothprb__PBColor = value
                        ' Each drive is told to redraw right after its colour changes; any
                        ' exception during the loop is swallowed, leaving later drives unchanged.
                        drive.ForceColorsChanging()
                    Next
                Catch ex As Exception
                End Try
            End If
            ' ToArgb packs alpha, red, green and blue into a signed Integer, e.g.
            ' Color.FromArgb(255, 0, 120, 215) is &HFF0078D7, which is stored as "-16746281".
            Me.EditedDrivesColors = value.ToArgb().ToString()
            __drvBarColor = value
        End Set
    End Property

    Friend _xshowusedspace As Boolean
    ''' <summary>
    ''' Same pattern as DrivesProgressBarColor: pushed to each PanelDrive only while the drives
    ''' panel is shown, always kept in the field.
    ''' </summary>
    Friend Property ShowDrivesUsedSpace As Boolean
        Get
            Return _xshowusedspace
        End Get
        Set(value As Boolean)
            If ShowDrivesPanel Then
                Try
                    For Each drive As PanelDrive In PanelAllDrives.Controls.OfType(Of PanelDrive)()
                        drive.X_SHOW_USED = value
                        drive.ForceColorsChanging()
                    Next
                Catch ex As Exception
                End Try
            End If
            _xshowusedspace = value
        End Set
    End Property

    Dim EditedCoreColors As String
    ''' <summary>
    ''' Unlike the drive settings, there is no visibility check: the colour goes straight to pan_CPU
    ''' and is saved as an ARGB string.
    ''' </summary>
    Friend Property CPUCoreProgressBarColor As Color
        Get
            Return __cpuCoreColor
        End Get
        Set(value As Color)
            EditedCoreColors = value.ToArgb().ToString()
            pan_CPU.XCPUCoreProgressBarColor = value
            __cpuCoreColor = value
        End Set
    End Property

    Dim EditedFreeRamCoreColors As String
    Friend Property RamProgressBarFREEColor As Color
        Get
            Return __ramFREEBarColor
        End Get
        Set(value As Color)
            ' Saved as an ARGB string in the same way as the core colour, then forwarded to the
            ' CPU panel.
            EditedFreeRamCoreColors = value.ToArgb().ToString()
            pan_CPU.XRamProgressBarFREEColor = value
            __ramFREEBarColor = value
        End Set
    End Property

    Dim EditedUsedRamCoreColors As String
    Friend Property RamUSEDProgressBarColor As Color
        Get
            Return __ramUSEDBarColor
        End Get
        Set(value As Color)
            ' Saved as an ARGB string and forwarded to the CPU panel, like the free-RAM colour.
            EditedUsedRamCoreColors = value.ToArgb().ToString()
            pan_CPU.XRamUSEDProgressBarColor = value
            __ramUSEDBarColor = value
        End Set
    End Property

    Friend __show_freeram As Boolean
    Friend Property ShowFreeRAM As Boolean
        Get
            Return __show_freeram
        End Get
        Set(value As Boolean)
            ' Passed straight to the CPU panel, which decides whether to show free memory.
            pan_CPU.ShowFreeMemory = value
            __show_freeram = value
        End Set
    End Property

    Friend _xshowFahrenheit As Boolean
    Friend Property ShowFahrenheit As Boolean
        Get
            Return _xshowFahrenheit
        End Get
        Set(value As Boolean)
            ' The temperature panel is updated only while its host is visible; the field is stored
            ' either way.
            If PortPanelTemperatures.Visible Then
                temperature__Pan.ShowDegreesFahrenheit = value
            End If
            _xshowFahrenheit = value
        End Set
    End Property

    Dim __showTempsPanel As Boolean
    Friend Property ShowTemperaturesPanel As Boolean
        Get
            ' The getter has a side effect: for a non-administrator it hides the temperatures host
            ' and reports False, whatever the backing field holds.
            If IsAdministrator() Then
                Return __showTempsPanel
            Else
                PortPanelTemperatures.Visible = False
                Return False
            End If
        End Get
        Set(value As Boolean)
            ' Only an administrator can turn the panel on. Otherwise the host is hidden and the
            ' field forced to False, so a True request is dropped.
            If IsAdministrator() Then
                PortPanelTemperatures.Visible = value
                ' AddPanelTemperature is called every time True is set by an administrator, not
                ' only on the first switch-on.
                If value Then
                    AddPanelTemperature()
                End If
                __showTempsPanel = value
            Else
                PortPanelTemperatures.Visible = False
                __showTempsPanel = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Disposes the temperature panel if there is one and clears the field. Errors from Dispose are
    ''' ignored, and the Finally block still runs when Dispose throws.
    ''' </summary>
    Private Sub TryClosePanTemps()
        If temperature__Pan IsNot Nothing Then
            Try
                temperature__Pan.Dispose()
            Catch ex As Exception
            Finally
                Try
                    temperature__Pan = Nothing
                Catch ex As Exception
                End Try
                PortPanelTemperatures.Controls.Remove(temperature__Pan)
            End Try
        End If
    End Sub

    Dim __showDrivesPanel As Boolean
    Friend Property ShowDrivesPanel As Boolean
        Get
            Return __showDrivesPanel
        End Get
        Set(value As Boolean)
            ' Only visibility changes here; unlike the other Show properties no Add routine runs,
            ' and the drive setters above read this flag.
            PortPanelDrives.Visible = value
            __showDrivesPanel = value
        End Set
    End Property

    Dim __showNetPanel As Boolean
    Friend Property ShowNetPanel As Boolean
        Get
            Return __showNetPanel
        End Get
        Set(value As Boolean)
            ' The host is made visible before AddPanelNetSpeed runs, and the add routine is called
            ' on every True assignment.
            PortPanelNet.Visible = value
            If value Then
                AddPanelNetSpeed()
            End If
            __showNetPanel = value
        End Set
    End Property

    Dim __showAutoShutDownPanel As Boolean
    Friend Property ShowAutoShutDownPanel As Boolean
        Get
            Return __showAutoShutDownPanel
        End Get
        Set(value As Boolean)
            ' Same order as the network panel: show the host, then build it with AddPanelPower
            ' whenever True is set.
            PortPanelAutoShutDown.Visible = value
            If value Then
                AddPanelPower()
            End If
            __showAutoShutDownPanel = value
        End Set
    End Property

    Dim __showReminderPanel As Boolean
    Friend Property ShowReminderPanel As Boolean
        Get
            Return __showReminderPanel
        End Get
        Set(value As Boolean)
            ' Shows or hides the reminder host, and calls AddPanelTaskScheduler each time True is
            ' set.
            PortPanelReminder.Visible = value
            If value Then
                AddPanelTaskScheduler()
            End If
            __showReminderPanel = value
        End Set
    End Property

    Dim __showPerformancePanel As Boolean
    Friend Property ShowPerformancePanel As Boolean
        Get
            Return __showPerformancePanel
        End Get
        Set(value As Boolean)
            ' Shows or hides the performance host, and calls AddPanelPerformanceInfo each time
            ' True is set, before the field is updated.
            PortPanelPerformance.Visible = value
            If value Then
                AddPanelPerformanceInfo()
            End If
            __showPerformancePanel = value
        End Set
    End Property

End Class
End Namespace
