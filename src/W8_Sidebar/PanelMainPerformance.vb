' A performance panel user control that places and styles its sub-panels, then loads its data
' shortly after it is constructed. The constructor applies the background colour and layout, and
' then starts a background thread. That thread waits 100 ms and marshals StartDelayedTask onto the
' UI thread, which runs BootRebootTimes, GetWEI and SetDGVforStartUp, then starts TimerProcServ.
' The checkbox properties keep each box's Checked state and its White/Gray text colour in step.
' The time properties mirror each string into its label, and the DateTime setters format through
' the string properties so the labels refresh too. The Shared fields are common to every instance
' of the control.
Imports System.Threading
Imports System.Management
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.ServiceProcess
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices

Namespace W8_Sidebar
Partial Public Class PanelMainPerformance
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so that handler methods can bind to these controls' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents CbxHibernat As System.Windows.Forms.CheckBox
    Friend WithEvents CbxNotepad As System.Windows.Forms.CheckBox
    Friend WithEvents CbxOwnership As System.Windows.Forms.CheckBox
    Friend WithEvents CbxNtfsDisable As System.Windows.Forms.CheckBox
    Friend WithEvents CbxUnloadDll As System.Windows.Forms.CheckBox
    Friend WithEvents CbxNoInternet As System.Windows.Forms.CheckBox
    Friend WithEvents LblResetNotifyArea As System.Windows.Forms.Label
    Friend WithEvents LblClearEventsLogs As System.Windows.Forms.Label
    Friend WithEvents TimerProgress As System.Windows.Forms.Timer
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelWEIValue As System.Windows.Forms.Label
    Friend WithEvents LabelWEIData As System.Windows.Forms.Label
    Friend WithEvents TimerProcServ As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DisableItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenRegistryEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchRegEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopProcessKillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Shared fields hold one value for the whole process, so every instance of this panel reads
    ''' and writes the same list, flags and counters.
    ''' </summary>
    Private Shared SecondDGV As New List(Of String())()
    Private Shared RegKeyToDelete As String = Nothing
    Private Shared servicesnr As Integer = 0
    Private Shared totserv As Integer = 0
    Public Shared totalServicesCounter As Integer = 0 ' the total no of services in the computer
    Public Shared runningServicesCounter As Integer = 0 ' the total services running
    ''' <summary>
    ''' The constructor resets this to 0, so creating a second panel also resets it for any existing
    ''' one.
    ''' </summary>
    Public Shared sRebootNameOrder As Integer = 0
    ''' <summary>
    ''' Backing store for the Shared FormAddStartUpCloseChecker property.
    ''' </summary>
    Private Shared _frmCloseChecker As Boolean
    Private Shared ClearEventsTHR As Thread
    Private __cbxFirstChecker As Boolean
    Private __warnCheck As Boolean
    Private _xmLastShutDownCmd As String
    Private _xmLastShutDownTime As String
    Private _xmLastOpSysBootTime As String
    Private _xmLastLogOnTime As String
    Private _xmLastedShutDown As String
    Private _xmLastedBoot As String
    Private _xmLastedLogOn As String
    Private _xmLastedRestart As String
    ''' <summary>
    ''' Backing fields for the DateTime properties; the boot and shutdown fields are written only
    ''' after their setters have pushed the formatted text into the matching label.
    ''' </summary>
    Private _xmGetLogOnTime As Date
    Private _xmGetBootTime As DateTime
    Private _xmGetShutDownTime As DateTime

    '++++++++++++++++++++++++++++++++
    ' Preform after init task
    '++++++++++++++++++++++++++++++++
    Public Sub New(_bckCol As Color)
        InitializeComponent()
        ' add any initialization after the InitializeComponent() call.
        Location = New Point(1, 1) ' this will move the DGV inside the resized PanelWEIPerfLarg
        ' Stores the colour through SetDGVBackColor first, so it is in place before the layout and
        ' delayed loading begin.
        SetDGVBackColor = _bckCol
        AfterInitialize() ' Tweek the main tab controls & their placement on the form
        ' AfterInitialize positions PanelPerfWEI but does not hide it, so it is hidden here
        ' afterwards.
        PanelPerfWEI.Visible = False
        sRebootNameOrder = 0
        idx = 0
        ' The same three grid colour assignments are repeated in RefreshForNewBackColor; change
        ' both together.
        DGVmPerformance.BackgroundColor = _bckCol
        DGVmPerformance.RowTemplate.DefaultCellStyle.BackColor = _bckCol
        DGVmPerformance.ColumnHeadersDefaultCellStyle.BackColor = _bckCol
        AddCBXHandlers()
        ' Data loading is deferred to a thread so that the constructor returns without waiting for
        ' the time, WEI and grid queries.
        StartDelayedThread()
    End Sub
    '+++++++++++++++++++++++++++++++++
    ' Can be called from form1 when user selected a diff backcol
    '+++++++++++++++++++++++++++++++++
    Public Sub RefreshForNewBackColor(_backCol As Color)
        ' Mirrors the constructor's colour steps so that a later colour change leaves the grid
        ' looking as it would after construction.
        SetDGVBackColor = _backCol
        DGVmPerformance.BackgroundColor = _backCol
        DGVmPerformance.RowTemplate.DefaultCellStyle.BackColor = _backCol
        DGVmPerformance.ColumnHeadersDefaultCellStyle.BackColor = _backCol
    End Sub
    '+++++++++++++++++++++++
    'Tweek here the sizes & location for the main controls, rest are all managed by designer
    '+++++++++++++++++++++++
    Protected Sub AfterInitialize()
        ' Fixed pixel positions; the panels are not re-laid out when the control resizes.
        PanelDisplayPerformance.Location = New Point(2, 18)
        PanelCMDPerf.Location = New Point(731, 136)
        PanelPerfWEI.Location = New Point(3, 205)
        PanelPerfTricks.Location = New Point(2, 99)
        PanelPerfTricks.Visible = False
        ' Set here The font for all Labels acordingly to where they are located
        For Each ctrl00 As Control In Me.Controls
            If TypeOf ctrl00 Is Label Then
                Dim xLbl As Label = DirectCast(ctrl00, Label)
                xLbl.BackColor = Color.Transparent
                ' Only LabelDisplayWhat and LabelInfoHelp get Verdana; every other top-level label
                ' gets Microsoft Sans Serif.
                If (xLbl.Name <> "LabelDisplayWhat") And (xLbl.Name <> "LabelInfoHelp") Then
                    xLbl.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Else
                    xLbl.Font = New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                End If
            End If
        Next
        For Each ctrl0 As Control In PanelDisplayPerformance.Controls
            If TypeOf ctrl0 Is Label Then
                Dim xLbl As Label = DirectCast(ctrl0, Label)
                ' LabelCMDProcess and LabelCMDServices keep a DarkSlateGray background, while
                ' every other label in this panel becomes transparent.
                If (xLbl.Name <> "LabelCMDProcess") And (xLbl.Name <> "LabelCMDServices") Then
                    xLbl.BackColor = Color.Transparent
                Else
                    xLbl.BackColor = Color.DarkSlateGray
                End If
                xLbl.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
        For Each ctrl00 As Control In PanelPerfWEI.Controls
            If TypeOf ctrl00 Is Label Then
                Dim xLbl As Label = DirectCast(ctrl00, Label)
                xLbl.BackColor = Color.Transparent
                xLbl.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
        ' Labels in PanelCMDPerf get only the font and keep their designer back colour.
        For Each ctrl0 As Control In PanelCMDPerf.Controls
            If TypeOf ctrl0 Is Label Then
                Dim xLbl As Label = DirectCast(ctrl0, Label)
                xLbl.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
        ' Only CheckBox children are touched here; the other controls in PanelPerfTricks keep
        ' their designer styling.
        For Each ctrl0 As Control In PanelPerfTricks.Controls
            If TypeOf ctrl0 Is CheckBox Then
                Dim xCbx As CheckBox = DirectCast(ctrl0, CheckBox)
                xCbx.BackColor = Color.Transparent
                xCbx.Font = New Font("Verdana", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
    End Sub

    Private Sub StartDelayedThread()
        ' IsBackground is set so that this thread cannot keep the process alive if the app exits
        ' during the sleep.
        Dim tStartUp As New Thread(AddressOf dd)
        tStartUp.IsBackground = True
        tStartUp.Start()
    End Sub

    Private Sub StartDelay()
        ' The 100 ms pause gives the control time to finish construction before the loading work
        ' starts.
        Thread.Sleep(100)   'wait
        Try
            ' From the background thread, InvokeRequired sends the work to the UI thread, because
            ' the loading code touches controls.
            If InvokeRequired Then
                Dim aToExe = New MethodInvoker(AddressOf de)
                Invoke(aToExe)
            Else
                StartDelayedTask()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StartDelayedTask()
        ' The timer starts last, so its ticks begin only after the times, WEI and startup grid
        ' calls have returned.
        BootRebootTimes()
        GetWEI()
        SetDGVforStartUp()
        TimerProcServ.Start()
    End Sub
    ''' <summary>
    ''' Entry point handed to the Thread created in StartDelayedThread.
    ''' </summary>
    Private Sub dd()
        StartDelay()
    End Sub
    ''' <summary>
    ''' Target of the MethodInvoker that StartDelay runs on the UI thread.
    ''' </summary>
    Private Sub de()
        StartDelayedTask()
    End Sub
    Protected Property SetDGVBackColor As Color
        Get
            Return _mbakColor
        End Get
        Set(value As Color)
            _mbakColor = value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so the flag is one value for all panel instances.
    ''' </summary>
    Public Shared Property FormAddStartUpCloseChecker() As Boolean
        Get
            Return _frmCloseChecker
        End Get
        Set(ByVal _fclose As Boolean)
            _frmCloseChecker = _fclose
        End Set
    End Property

    ''' <summary>
    ''' Default property indexed by a Boolean: True yields White and False yields Gray, so each
    ''' checkbox setter greys out an unchecked box.
    ''' </summary>
    Default Protected ReadOnly Property [SetCBForecolor](_IsTrue As Boolean) As Color
        Get
            If _IsTrue Then
                Return Color.White
            Else
                Return Color.Gray
            End If
        End Get
    End Property

#Region "Performance Tab Customization Checkboxe"
    ''' <summary>
    ''' Unlike the other checkbox properties, this setter also rewrites the caption. True shows
    ''' "Hibernate Off" and False shows "Hibernate On", each on two lines.
    ''' </summary>
    Protected Property IsHibernateOn As Boolean
        Get
            Return CbxHibernat.Checked
        End Get
        Set(value As Boolean)
            If value Then
                CbxHibernat.Text = "Hibernate" + vbCrLf + "Off"
            Else
                CbxHibernat.Text = "Hibernate" + vbCrLf + "On"
            End If
            ' Assigning Checked raises CheckedChanged only when the value actually changes, so any
            ' attached handler runs from inside this setter.
            CbxHibernat.Checked = value
            CbxHibernat.ForeColor = [SetCBForecolor](value)
        End Set
    End Property
    Protected Property IsNotepadOn As Boolean
        Get
            Return CbxNotepad.Checked
        End Get
        Set(value As Boolean)
            ' Setting IsNotepadOn = True checks the box and turns its text White; False unchecks
            ' it and turns the text Gray.
            CbxNotepad.Checked = value
            CbxNotepad.ForeColor = [SetCBForecolor](value)
        End Set
    End Property

    Protected Property IsOwnership As Boolean
        Get
            Return CbxOwnership.Checked
        End Get
        Set(value As Boolean)
            CbxOwnership.Checked = value
            CbxOwnership.ForeColor = [SetCBForecolor](value)
        End Set
    End Property

    Protected Property IsNoInternetWith As Boolean
        Get
            Return CbxNoInternet.Checked
        End Get
        Set(value As Boolean)
            CbxNoInternet.Checked = value
            CbxNoInternet.ForeColor = [SetCBForecolor](value)
        End Set
    End Property

    Protected Property IsUnloadDll As Boolean
        Get
            Return CbxUnloadDll.Checked
        End Get
        Set(value As Boolean)
            CbxUnloadDll.Checked = value
            CbxUnloadDll.ForeColor = [SetCBForecolor](value)
        End Set
    End Property

    Protected Property IsNtfsDisable As Boolean
        Get
            Return CbxNtfsDisable.Checked
        End Get
        Set(value As Boolean)
            CbxNtfsDisable.Checked = value
            CbxNtfsDisable.ForeColor = [SetCBForecolor](value)
        End Set
    End Property
#End Region

    '-----------------------------
    'Properties Used for Retrieving Times functions
    '-----------------------------
#Region "Properties"
    Public Property mLastShutDownCmd() As String
        Get
            Return _xmLastShutDownCmd
        End Get
        Set(value As String)
            ' Both a blank value and the literal "Not Available" are stored as "Not Available",
            ' and mSavedShutDown keeps its previous value in that case.
            If String.IsNullOrWhiteSpace(value) OrElse value = "Not Available" Then
                _xmLastShutDownCmd = "Not Available"
                LblLastShutdownCmd.Text = "Not Available"
            Else
                ' Parsing happens before the field and label are written, so if
                ' GetStringAsLongDateTime throws, neither the stored text nor the label changes.
                mSavedShutDown = GetStringAsLongDateTime(value)
                _xmLastShutDownCmd = value
                LblLastShutdownCmd.Text = value
            End If
        End Set
    End Property

    ' Last Shut down time
    Public Property mLastShutDownTime() As String
        Get
            Return _xmLastShutDownTime
        End Get
        Set(value As String)
            ' Stores the text as given without parsing; mGetShutDownTime is the setter that
            ' produces this text from a DateTime.
            _xmLastShutDownTime = value
            LblLastShtd.Text = value
        End Set
    End Property

    ' Boot up time
    Public Property mLastOpSysBootTime() As String
        Get
            Return _xmLastOpSysBootTime
        End Get
        Set(value As String)
            _xmLastOpSysBootTime = value
            LblLastBootUp.Text = value
        End Set
    End Property

    ' logon time
    Public Property mLastLogOnTime() As String
        Get
            Return _xmLastLogOnTime
        End Get
        Set(value As String)
            _xmLastLogOnTime = value
            ' The logon text is also parsed and passed to mGetLogOnTime, so a malformed string
            ' fails here before the label is updated.
            mGetLogOnTime = GetStringAsLongDateTime(value)
            LblLastLogOn.Text = value
        End Set
    End Property

    Public Property mLastedShutDown() As String
        Get
            Return _xmLastedShutDown
        End Get
        Set(value As String)
            ' The duration text is shown exactly as supplied; no formatting or validation happens
            ' here.
            _xmLastedShutDown = value
            LblShutdownLasted.Text = value
        End Set
    End Property

    ' how long boot lasted
    Public Property mLastedBoot() As String
        Get
            Return _xmLastedBoot
        End Get
        Set(value As String)
            _xmLastedBoot = value
            LblBootLasted.Text = value
        End Set
    End Property

    '  How long logon lasted
    Public Property mLastedLogOn() As String
        Get
            Return _xmLastedLogOn
        End Get
        Set(value As String)
            _xmLastedLogOn = value
            LblLogOnLasted.Text = value
        End Set
    End Property

    Public Property mLastedRestart() As String
        Get
            Return _xmLastedRestart
        End Get
        Set(value As String)
            _xmLastedRestart = value
            LblRestartLasted.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Written only by mLastShutDownCmd, and only when that value is neither blank nor "Not
    ''' Available".
    ''' </summary>
    Private _xmSavedShutDownValue As DateTime

    Public Property mSavedShutDown() As DateTime
        Get
            Return _xmSavedShutDownValue
        End Get
        Set(value As DateTime)
            _xmSavedShutDownValue = value
        End Set
    End Property

    Public Property mGetBootTime() As DateTime
        Get
            Return _xmGetBootTime
        End Get
        Set(value As DateTime)
            ' Formats through mLastOpSysBootTime so LblLastBootUp refreshes; the raw DateTime is
            ' stored only after the label has been updated.
            mLastOpSysBootTime = DateToLongString(value)
            _xmGetBootTime = value
        End Set
    End Property

    Public Property mGetShutDownTime() As DateTime
        Get
            Return _xmGetShutDownTime
        End Get
        Set(value As DateTime)
            ' Same pattern as mGetBootTime: the formatted text goes to mLastShutDownTime and
            ' LblLastShtd, then the raw value is kept for later reads.
            mLastShutDownTime = DateToLongString(value)
            _xmGetShutDownTime = value
        End Set
    End Property

#End Region

End Class
End Namespace
