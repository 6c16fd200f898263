' Declares the fields of a partial, designer-generated form: WithEvents controls for settings
' checkboxes, labels, picture boxes and dialogs, then plain fields for colours, display flags,
' network adapter and traffic values, Win32 message constants, panel instances and scheduler
' state. No method bodies appear here. Every field therefore starts at its type default (False, 0,
' Nothing, an empty Color, Point or Size), except schedule__txt and mScheduleList, which have
' initializers. Because the class is Partial, these declarations merge with its other parts into
' one class.
Imports OpenHardwareMonitor
Imports OpenHardwareMonitor.Hardware
Imports System.Net.IPAddress
Imports System.Net.NetworkInformation
Imports System.Threading
Imports System.Threading.Thread
Imports System.Runtime.InteropServices


Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses, and Friend
    ''' makes them reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents PanelSettFunctionality As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CBXDriveUsedSpace As System.Windows.Forms.CheckBox
    Friend WithEvents CBXDriveFreeSpace As System.Windows.Forms.CheckBox
    Friend WithEvents CBXTempFahrenheit As System.Windows.Forms.CheckBox
    Friend WithEvents CBXTempCelsius As System.Windows.Forms.CheckBox
    Friend WithEvents CBXUsedRam As System.Windows.Forms.CheckBox
    Friend WithEvents CBXFreeRam As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColorDialogSPBars As System.Windows.Forms.ColorDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelSaveUserDefaults As System.Windows.Forms.Label
    Friend WithEvents CbxShowTraffic As System.Windows.Forms.CheckBox
    Friend WithEvents TbxTrafficValue As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblSetLimitTrafffic As System.Windows.Forms.Label
    Friend WithEvents LBLTLIMIT As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents FBDialogBackUp As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CBXAutomaticJunk As System.Windows.Forms.CheckBox
    Friend WithEvents LabelATFD As System.Windows.Forms.Label

    Protected _mtbBackColor As Color

    ''' <summary>
    ''' This list is declared without New, so it is Nothing until code assigns one. Calling Add or
    ''' For Each on it before that throws NullReferenceException. The same holds for _nadapterList
    ''' and awr.
    ''' </summary>
    Private _xcbxList As List(Of CheckBox)

    Public __settingsPanelsLowerLineColor As Color

    'settings

    Friend __wcpuCoreColor As Color
    Friend __wramFREEBarColor As Color
    Friend __wramUSEDBarColor As Color
    Friend __wdrvBarColor As Color
    Friend __wshow_freeram As Boolean
    Friend _wshowFahrenheit As Boolean
    Friend _wshowusedspace As Boolean

    Protected _nadapterList As List(Of String)
    Public __userNetAdapterSettings As String
    Protected _mselAdapter As NetworkInterface
    Friend n__show_traffic As Boolean
    Friend __nwarntraffic As String
    Friend __nvaluetraffic As String
    Friend __xnlimitedadapter As String
    Public refresher__settings As Boolean

#Region "API"

    ''' <summary>
    ''' These are standard Win32 values. WM_NCHITTEST asks which part of a window lies under the
    ''' cursor, and HTCLIENT and HTCAPTION are two of its answers. Answering HTCAPTION makes the
    ''' client area act like a title bar for dragging.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCLIENT As Integer = 1
    Private Const HTCAPTION As Integer = 2
    Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Private Const CB_SHOWDROPDOWN As Integer = &H14F
    ''' <summary>
    ''' Unlike the constants above, these are Public. In Win32, sending WM_NCLBUTTONDOWN with
    ''' HT_CAPTION to a window starts a caption drag.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    Public TransparencyVal As Double
    Public _firstShow As Boolean

    Private TabWaitHalfSec As Thread

    '=====Panel Cleaner Instance

    Public pan__cleaner As PanelMainCleaner
    Private pan__searcher As PanelMainSearcher

    ''' <summary>
    ''' 1073741824 is 1024 × 1024 × 1024, and 52428800 is 50 × 1024 × 1024. Declaring them as Long
    ''' keeps arithmetic that involves them in 64 bits.
    ''' </summary>
    Private Const TTGB As Long = 1073741824
    Private Const __ADDPRESERVE As Long = 52428800


    Private Const __ISREADY_TOSET As String = "Set Limit"
    Private Const __ISREADY_FOR_DELETION As String = "Delete Limit"


    ''' <summary>
    ''' The worker is declared without WithEvents, so its event handlers can only be attached with
    ''' AddHandler. It stays Nothing until an instance is created.
    ''' </summary>
    Private mbgrGetIP As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Both names are Shared String fields, so each holds one value for every instance of the form
    ''' and needs no instance to be read or written.
    ''' </summary>
    Friend Shared _mreturnedIP, exPublicIP As String
    Private pan__performance As PanelMainPerformance

    Public actlist As ListView
    Friend __JunkFilesDetection As Boolean

#End Region


#Region "Restore to Default"
    ''' <summary>
    ''' Shared, so a single value serves all instances; these start at 0, False and Nothing.
    ''' </summary>
    Public Shared NUM_OF_DRVS As Integer
    Public Shared NEED_TO_REPLACE As Boolean
    Public Shared RESTORE_FOUND As Boolean
    Public Shared PATH_TO_BACKUP As String
    ''' <summary>
    ''' The value begins with a backslash and spans two folder levels.
    ''' </summary>
    Private Const PART_PATH_BACKUP As String = "\W8 Sidebar Backup\W8 Sidebar"

#End Region


    'Reminders 
    Private TSTOPPER, _DOUBLE_STOPPER As Boolean
    Private _xxk As Integer

    Private vrs_Warn As Integer

    Private isPan__SetTsk__Visible As Boolean
    Private onceordaily__edit, weekly__edit, monthly__edit As Boolean

    ''' <summary>
    ''' A Point or Size field starts at (0, 0) until code assigns it.
    ''' </summary>
    Private dimmer__locat As Point
    Private dimmer__minim__size As Size
    Private dimmer__max__siz As Size

    Private sScheduleDateOrder, sScheduleNameOrder, sScheduleTimeSpanOrder As Integer

    Private edit__over As Integer

    ''' <summary>
    ''' The Reminder folder, as FilesFoldersCreation creates it and PanelScheduler reads it.
    ''' </summary>
    Private schedule__txt As String = Form1.thePath & "\" & Form1.newRDir

    Private tsk__indx As Integer

    Private awr As List(Of Integer)

    Private EditedTask As String

    Private NWLBL As ListBox

    Private complines As String

    ''' <summary>
    ''' Unlike _xcbxList, this list is created during construction. It starts empty, so Add and For
    ''' Each work on it at once.
    ''' </summary>
    Private mScheduleList As New List(Of String)
End Class
End Namespace
