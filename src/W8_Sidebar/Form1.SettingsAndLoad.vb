' Holds the sidebar window's settings, builds its child panels and runs its staged startup. Most
' property setters derive other state from the stored value: they parse the traffic limit, pick
' the power-down flags, move the form, or repaint it. Startup begins in Form1_Load, which hides
' the form and calls BeforeFirstStart. When got__location is True, TimerFirstWStart fires MSTART
' after ten ticks, and FirstFormLoad then reads the settings files. SecondLoadPart arms
' TimerSecondSWait, which calls AfterFirstFormLoad after five ticks to start the watchers and
' timers. The tick counters __firstTChecker and __secondWaitTm are zeroed only in Form1_Load.
Namespace W8_Sidebar
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim __show_traffic As Boolean
    Friend Property ShowTraffic As Boolean
        Get
            Return __show_traffic
        End Get
        Set(value As Boolean)
            ' The net panel is updated first, inside a Try. Before net__PNLK exists, the member
            ' access throws and is swallowed, so the flag is still stored in the field.
            Try
                net__PNLK.ShowTrafficOnSidebar = value
            Catch ex As Exception
            End Try
            __show_traffic = value
        End Set
    End Property
    Dim __fullLimited As String
    Friend IsNetTrafficLimited As Boolean
    Friend Property FullLimitedTraffic As String
        Get
            Return __fullLimited
        End Get
        Set(value As String)
            ' The value is comma-separated: field 1 is the adapter and field 2 the numeric limit.
            ' For example, "x,Ethernet,5000" sets __reallongLimit to 5000, LimitedAdapter to
            ' "Ethernet", TrafficLimit to "5000" and IsNetTrafficLimited to True.
            Dim returnTrafficString() As String
            If Not String.IsNullOrWhiteSpace(value) Then

                returnTrafficString = Nothing
                Try

                    returnTrafficString = value.Split(New Char() {","c})
                    ' Fewer than three fields throw IndexOutOfRangeException, and a number too
                    ' large for Long makes CLng throw OverflowException. Both are caught, as is
                    ' non-numeric text, and all of them leave IsNetTrafficLimited False. Blank
                    ' input skips parsing entirely and leaves the previous limit state untouched.
                    If IsNumeric(returnTrafficString(2)) Then

                        __reallongLimit = CLng(returnTrafficString(2))
                        IsNetTrafficLimited = True

                        __limitedAdapter = returnTrafficString(1)
                        __warntraffic = (returnTrafficString(2))
                    Else
                        IsNetTrafficLimited = False
                    End If
                Catch ex As Exception
                    IsNetTrafficLimited = False
                End Try
            End If
            ' This refresh runs whether or not parsing succeeded, so an open info window
            ' recomputes nTrafficValue from TXTforLimitTB. The raw string is stored afterwards
            ' even when it was rejected.
            If W8_Main_Info.Visible Then
                W8_Main_Info.nTrafficValue = W8_Main_Info.TXTforLimitTB()
            End If
            __fullLimited = value
        End Set
    End Property
    Dim __limitedAdapter As String
    Friend Property LimitedAdapter As String
        Get
            Return __limitedAdapter
        End Get
        Set(value As String)
            __limitedAdapter = value
        End Set
    End Property
    ''' <summary>
    ''' This field is assigned in this class only by the FullLimitedTraffic parser; LongLimited
    ''' exposes it as Long.
    ''' </summary>
    Friend __reallongLimit As Long
    Friend ReadOnly Property LongLimited As Long
        Get
            Return CLng(__reallongLimit)
        End Get
    End Property
    Dim __warntraffic As String
    Friend Property TrafficLimit As String
        Get
            Return __warntraffic
        End Get
        Set(value As String)
            __warntraffic = value
        End Set
    End Property
    Dim __valuetraffic As String
    Friend ReadOnly Property LongMonthTraffic As Long
        Get
            ' CLng throws InvalidCastException when MonthlyTrafficValue holds non-numeric text.
            Return CLng(__valuetraffic)
        End Get
    End Property
    Friend Property MonthlyTrafficValue As String
        Get
            Return __valuetraffic
        End Get
        Set(value As String)
            __valuetraffic = value
        End Set
    End Property

    'After read to File save variables
    Dim _selectedNtwAdapter As String
    Friend Property selected__NtwAdapter As String
        Get
            Return _selectedNtwAdapter
        End Get
        Set(value As String)
            ' A blank name zeroes _selAdapOldTraffic so SelectedInterfaceOldTraffic stops
            ' reporting the previous adapter. A non-blank name hands the lookup, together with the
            ' old-traffic list, to ReadAdapterSettingsFile. _selAdapOldTraffic is Friend, so it
            ' can be assigned from outside this class.
            If Not String.IsNullOrWhiteSpace(value) Then
                ReadAdapterSettingsFile.GetSelectedAdapterOldTraffic(value, NetAdaptersOldTraffic)
            Else
                _selAdapOldTraffic = 0
            End If
            _selectedNtwAdapter = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the list object held in _adaptersOldTraffic itself. Callers that add or
    ''' remove entries therefore change the form's own list, where each entry is a String array.
    ''' </summary>
    Public Property NetAdaptersOldTraffic As List(Of String())
        Get
            Return _adaptersOldTraffic
        End Get
        Set(value As List(Of String()))
            _adaptersOldTraffic = value
        End Set
    End Property
    Friend _selAdapOldTraffic As Long
    Public ReadOnly Property SelectedInterfaceOldTraffic As Long
        Get
            Return _selAdapOldTraffic
        End Get
    End Property
    Public Property NetInterfacesList As List(Of System.Net.NetworkInformation.NetworkInterface)
        Get
            Return _adaptersInterfaces
        End Get
        Set(value As List(Of System.Net.NetworkInformation.NetworkInterface))
            _adaptersInterfaces = value
        End Set
    End Property


    Dim __mKindOfPowerDownUserOption As String
    Public Property KindOfPowerDownUserOption As String
        Get
            Return __mKindOfPowerDownUserOption
        End Get
        Set(value As String)
            ' Each of the four recognised strings sets exactly one flag and clears the other
            ' three; for example, "Hibernate" leaves only readHiber True. An empty string and any
            ' unrecognised text clear all four flags. The raw value is stored in every case.
            Select Case value
                Case "Shut down"
                    _rdShutDown = True
                    _rdReboot = False
                    _rdHiber = False
                    _rdSleep = False

                Case "Restart"
                    _rdShutDown = False
                    _rdReboot = True
                    _rdHiber = False
                    _rdSleep = False

                Case "Hibernate"
                    _rdShutDown = False
                    _rdReboot = False
                    _rdHiber = True
                    _rdSleep = False

                Case "Sleep"
                    _rdShutDown = False
                    _rdReboot = False
                    _rdHiber = False
                    _rdSleep = True

                Case ""
                    _rdShutDown = False
                    _rdReboot = False
                    _rdHiber = False
                    _rdSleep = False

                Case Else
                    _rdShutDown = False
                    _rdReboot = False
                    _rdHiber = False
                    _rdSleep = False

            End Select
            __mKindOfPowerDownUserOption = value
        End Set
    End Property

    Dim _rdShutDown As Boolean
    Public ReadOnly Property readShutDown As Boolean
        Get
            Return _rdShutDown
        End Get
    End Property
    Dim _rdReboot As Boolean
    Public ReadOnly Property readReboot As Boolean
        Get
            Return _rdReboot
        End Get
    End Property
    Dim _rdHiber As Boolean
    Public ReadOnly Property readHiber As Boolean
        Get
            Return _rdHiber
        End Get
    End Property
    Dim _rdSleep As Boolean
    Public ReadOnly Property readSleep As Boolean
        Get
            Return _rdSleep
        End Get
    End Property
    Dim _rdRepeater As Boolean
    Public ReadOnly Property readRepeater As Boolean
        Get
            Return _rdRepeater
        End Get
    End Property

    Dim __mRepeatPowerDownUserOption As String
    Public Property RepeatPowerDownUserOption As String
        Get
            Return __mRepeatPowerDownUserOption
        End Get
        Set(value As String)
            ' Only the exact text "Repeat" sets readRepeater; anything else, Nothing included,
            ' clears it.
            Select Case value
                Case "Repeat"
                    _rdRepeater = True
                Case Else
                    _rdRepeater = False
            End Select
            __mRepeatPowerDownUserOption = value
        End Set
    End Property
    Dim __mTimePowerDownUserOption As String
    Public Property TimeOfPowerDownUserOption As String
        Get
            Return __mTimePowerDownUserOption
        End Get
        Set(value As String)
            __mTimePowerDownUserOption = value
        End Set
    End Property

    Dim __mSavedSidebarLocation As Point
    Public Property SavedSidebarLocation As Point
        Get
            Return __mSavedSidebarLocation
        End Get
        Set(value As Point)
            ' Assigning the property moves the form immediately, not just the stored value.
            Me.Location = value
            __mSavedSidebarLocation = value
        End Set
    End Property

    Dim __mSidebarStartWithWindowsOption As String
    Public Property SidebarStartWithWindowsOption As String
        Get
            ' While no option has been assigned, each read goes back to the startup file, because
            ' the result of ReadStartUpUserOptFromFile is not cached.
            If Not String.IsNullOrWhiteSpace(__mSidebarStartWithWindowsOption) Then
                Return __mSidebarStartWithWindowsOption
            Else
                Return SidebarStartWithWindows.ReadStartUpUserOptFromFile
            End If
        End Get
        Set(value As String)
            __mSidebarStartWithWindowsOption = value
        End Set
    End Property


    Dim _xShowConfirmation As Boolean
    Public Property ShowPowerOffConfirmation As Boolean
        Get
            Return _xShowConfirmation
        End Get
        Set(value As Boolean)
            _xShowConfirmation = value
        End Set
    End Property
    Dim _xRestrictConfirmation As Boolean
    Public Property RestrictedPowerOffConfirmation As Boolean
        Get
            Return _xRestrictConfirmation
        End Get
        Set(value As Boolean)
            _xRestrictConfirmation = value
        End Set
    End Property

    Dim __toPlayAtAwake As String
    Public Property SoundToPlayAtAwake As String
        Get
            Return __toPlayAtAwake
        End Get
        Set(value As String)
            __toPlayAtAwake = value
        End Set
    End Property
    Dim __toRunAtAwake As String
    Public Property ProgramToRunAtAwake As String
        Get
            Return __toRunAtAwake
        End Get
        Set(value As String)
            __toRunAtAwake = value
        End Set
    End Property
    Dim __toWEBAtAwake As String
    Public Property WEBToOpenAtAwake As String
        Get
            Return __toWEBAtAwake
        End Get
        Set(value As String)
            __toWEBAtAwake = value
        End Set
    End Property
    Dim __timeToAwake As Date
    Public Property ThisIsTimeToAwake As Date
        Get
            Return __timeToAwake
        End Get
        Set(value As Date)
            __timeToAwake = value
        End Set
    End Property
    Public ReadOnly Property AwakeTimeToFileTime As Long
        Get
            ' ToFileTime treats the Date as local time and returns 100-nanosecond ticks since 1601
            ' UTC. A date before 1601, which includes an unassigned Date, throws
            ' ArgumentOutOfRangeException.
            Return ThisIsTimeToAwake.ToFileTime
        End Get
    End Property

    Dim __secondsToSleep As Integer
    Public Property SecondsToAsleep As Integer
        Get
            Return __secondsToSleep
        End Get
        Set(value As Integer)
            __secondsToSleep = value
        End Set
    End Property

    Shared __SidebarRectangleAndLines As Color
    Public Shared Property SidebarRectangleAndLines As Color
        Get
            ' For Color, Nothing is Color.Empty, so a colour that was never assigned falls back to
            ' __SidebarRectangleAndLines_Default.
            If __SidebarRectangleAndLines <> Nothing Then
                Return __SidebarRectangleAndLines
            Else
                Return __SidebarRectangleAndLines_Default
            End If
        End Get
        Set(value As Color)
            __SidebarRectangleAndLines = value
            ' Inside this Shared setter, Form1 refers to the form's default instance, which is
            ' invalidated so the border and lines redraw in the new colour.
            Form1.Invalidate()
        End Set
    End Property
    Shared __SidebarBack As Color
    Public Shared Property SidebarBack As Color
        Get
            ' As with the line colour, Color.Empty means unset and selects __SidebarBack_Default.
            If __SidebarBack <> Nothing Then
                Return __SidebarBack
            Else
                Return __SidebarBack_Default
            End If
        End Get
        Set(value As Color)
            __SidebarBack = value
            Form1.Invalidate()
        End Set
    End Property

    Public temperature__Pan As PanelTemperature
    Public Sub AddPanelTemperature()
        ' The panel is added while the host holds at most one control, so one existing child does
        ' not block it. AddPanelCPU instead requires an empty host. CreateControl then forces the
        ' host's handle to exist.
        If Not PortPanelTemperatures.Controls.Count > 1 Then
            temperature__Pan = New PanelTemperature(Me.BackColor, _xshowFahrenheit)
            PortPanelTemperatures.Controls.Add(temperature__Pan)
            PortPanelTemperatures.CreateControl()
        End If
    End Sub

    Public pan_CPU As PanelCPU
    Public Sub AddPanelCPU()
        If Not PortPanelCPU.Controls.Count > 0 Then
            ' The panel is built with the current Fahrenheit flag and bar colours passed to its
            ' constructor.
            pan_CPU = New PanelCPU(__show_freeram, __cpuCoreColor, __ramFREEBarColor, __ramUSEDBarColor)
            PortPanelCPU.Controls.Add(pan_CPU)
            PortPanelCPU.CreateControl()
        End If
    End Sub

    Public perfInfo_Pan As PanelSideInfoPerform
    Private Sub AddPanelPerformanceInfo()
        If Not PortPanelPerformance.Controls.Count > 1 Then
            perfInfo_Pan = New PanelSideInfoPerform()
            PortPanelPerformance.Controls.Add(perfInfo_Pan)
            PortPanelPerformance.CreateControl()
        End If
    End Sub
    Public net__PNLK As PanelInternetSpeed
    Public Sub StopPanelNetSpeed()
        If net__PNLK IsNot Nothing Then
            ' Both net-panel calls check for Nothing first. Stopping does nothing before
            ' AddPanelNetSpeed has run, while starting falls back to ReadAdapterSettingsFile.Main.
            net__PNLK.StopDownUpNetTimers()
        End If
    End Sub
    Public Sub StartPanelNetSpeed()
        If net__PNLK IsNot Nothing Then
            net__PNLK.xGetNetworkInterface()
        Else
            ReadAdapterSettingsFile.Main()
        End If
    End Sub
    Private Sub AddPanelNetSpeed()
        If Not PortPanelNet.Controls.Count > 1 Then
            net__PNLK = New PanelInternetSpeed()
            PortPanelNet.Controls.Add(net__PNLK)
            PortPanelNet.CreateControl()
            ' BringToFront puts the new panel on top of any control already in the host, so it
            ' draws above that control.
            net__PNLK.BringToFront()
        End If
    End Sub

    Public power__Pan As PanelPowerCommand
    Public Sub TryCallPanelPowerRestoreTimers()
        ' Nothing happens if the power panel was never created, for example when BeforeFirstStart
        ' skipped AddPanelPower.
        If power__Pan IsNot Nothing Then
            power__Pan.RestoreTimers()
        End If
    End Sub

    Private Sub AddPanelPower()
        If Not PortPanelAutoShutDown.Controls.Count > 1 Then
            power__Pan = New PanelPowerCommand()
            PortPanelAutoShutDown.Controls.Add(power__Pan)
            power__Pan.BringToFront()
        End If
    End Sub

    Private Sub AddPanelTaskScheduler()
        If Not PortPanelReminder.Controls.Count > 1 Then
            reminder__Pan = New PanelScheduler()
            ' Reminder data is kept in the Reminder folder that FilesFoldersCreation creates.
            reminder__Pan.sched = thePath & "\" & newRDir
            PortPanelReminder.Controls.Add(reminder__Pan)
            reminder__Pan.BringToFront()
        End If
    End Sub

    Private Sub ConstructFormVisualPanels()
        ' Layout is suspended while mBaseConstructor builds the panels, and ResumeLayout(False)
        ' skips an immediate layout pass. Refresh then repaints synchronously. initialSidebarH is
        ' read only after that, so it holds the built height. BeforeFirstStart calls this, and so
        ' does GoCleanStart(True).
        Me.SuspendLayout()
        mBaseConstructor.Main()
        Me.ResumeLayout(False)
        Me.Invalidate()
        Me.Refresh()
        initialSidebarH = Me.ClientSize.Height
        RemoveAndAddElementMouseEnterHandle()
    End Sub

    Private Shared Function IsAdministrator() As Boolean
        ' The check uses the current process token, so under UAC a non-elevated process of an
        ' administrator account returns False.
        Dim identity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim principal As New System.Security.Principal.WindowsPrincipal(identity)
        Return principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

    Private Sub Form1_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        ' DrawRectangle covers width+1 pixels, so subtracting 1 keeps the black outer frame inside
        ' the client area. The coloured rectangle starts one pixel further in.
        Dim MyBorderRectangle As New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
        Dim customPen As New Pen(Color.Black, 1)
        Dim LineRectangle As New Rectangle(1, 1, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
        Dim linePen As New Pen(SidebarRectangleAndLines, 1)

        g.DrawRectangle(customPen, MyBorderRectangle)
        g.DrawRectangle(linePen, LineRectangle)
        customPen.Dispose()
        linePen.Dispose()
    End Sub

    Private Sub PortPanelCPU_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelCPU.Paint
        Dim g As Graphics = e.Graphics
        Dim UpPen As New Pen(SidebarRectangleAndLines, 1)
        ' Each port panel draws a separator in SidebarRectangleAndLines, inset 4 pixels and
        ' measured against the form's width rather than the panel's. The CPU panel draws at y=0;
        ' every other port panel draws at y=1.
        g.DrawLine(UpPen, 4, 0, Me.Width - 4, 0)
        UpPen.Dispose()
    End Sub
    Private Sub PortPanelNet_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelNet.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelSettings_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelSettings.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelAutoShutDown_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelAutoShutDown.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelPerformance_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelPerformance.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PanelWUpdate_Paint(sender As Object, e As PaintEventArgs) Handles PanelWUpdate.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelDrives_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelDrives.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelTemperatures_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelTemperatures.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub
    Private Sub PortPanelReminder_Paint(sender As Object, e As PaintEventArgs) Handles PortPanelReminder.Paint
        Dim g As Graphics = e.Graphics
        Dim DwPen As New Pen(SidebarRectangleAndLines, 1)
        g.DrawLine(DwPen, 4, 1, Me.Width - 4, 1)
        DwPen.Dispose()
    End Sub

    Public Function EnableOrDisableHibernationComands() As Boolean
        Return CheckIfHibernateAllowed()
    End Function

    Public Function CheckIfHibernateAllowed() As Boolean
        ' Any nonzero result counts as allowed, in the manner of a Win32 BOOLEAN.
        Return Not NativeMethods.IsPwrHibernateAllowed() = 0
    End Function


    Public Shared Function formnum(ByVal num As Int32) As String
        ' Any value below 10 gets a leading zero: 7 gives "07" and 12 gives "12". Negatives are
        ' also below 10, so -3 gives "0-3".
        If num < 10 Then Return "0" + num.ToString Else Return num.ToString
    End Function

    Public Function GetUserDirsPath() As String

        Dim myuserappsfold As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        Dim roamingPos As Integer = myuserappsfold.LastIndexOf("\Roaming", StringComparison.OrdinalIgnoreCase)
        If roamingPos >= 0 Then Return myuserappsfold.Substring(0, roamingPos + 1)
        Dim SplittedNameArray() As String = myuserappsfold.Split(New Char() {"R"c})
        Return SplittedNameArray(0).Trim(New Char() {"R"c})
    End Function

    Public Shared Function GetSizeReadable(ByVal i As Long) As String

        Dim sign As String = If(i < 0, "-", "")
        Dim readable As Double = (If(i < 0, -i, i))
        Dim suffix As String = ""

        ' Thresholds are powers of 1024. Each branch shifts i to 1024 times the target unit, and
        ' the shared division then yields up to three decimals. For example, 1572864 is at least
        ' 1048576, so it becomes MB: 1572864>>10 = 1536, and 1536/1024 = 1.5, giving "1.5 MB".
        ' Bits dropped by the shift limit precision to 1/1024 of the unit.
        If i >= 1152921504606846976 Then
            suffix = "EB"
            readable = i >> 50
        ElseIf i >= 1125899906842624 Then
            suffix = "PB"
            readable = i >> 40
        ElseIf i >= 1099511627776 Then
            suffix = "TB"
            readable = i >> 30
        ElseIf i >= 1073741824 Then
            suffix = "GB"
            readable = i >> 20
        ElseIf i >= 1048576 Then
            suffix = "MB"
            readable = i >> 10
        ElseIf i >= 1024 Then
            suffix = "KB"
            readable = i
        Else : Return (i.ToString(sign + Convert.ToString("0 B")))
        End If

        readable = readable / 1024

        Return (sign + readable.ToString("0.### ")) + suffix
    End Function
    Private Sub ToolTip1_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ToolTip1.Draw
        ' The tooltip is owner-drawn on a white background with black, centred, single-line Tahoma
        ' text. HotkeyPrefix None shows '&' literally. Drawing errors are swallowed, and the
        ' Finally block disposes the format and both brushes either way.
        Dim backbrush As New SolidBrush(Color.White)
        Dim forebrush As New SolidBrush(Color.Black)
        e.Graphics.FillRectangle(backbrush, e.Bounds)
        e.DrawBorder()

        Dim format As StringFormat = New StringFormat()
        Try
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            format.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
            format.FormatFlags = StringFormatFlags.NoWrap
            Using font As New Font("Tahoma", 8.25F)
                e.Graphics.DrawString(e.ToolTipText, font, forebrush, e.Bounds, format)
            End Using

        Catch ex As Exception

        Finally
            format.Dispose()
            backbrush.Dispose()
            forebrush.Dispose()

        End Try
    End Sub

    Sub ConstructMyBackUpJunkDGV()
        ' Setting ColumnCount to 0 drops any existing columns, so repeated calls rebuild exactly
        ' five columns rather than adding more. Column 0 stays unnamed, while columns 1 to 4 are
        ' named so other code can reach them by name.
        Me.BKKDgv.ColumnCount = 0
        Dim ImColumn As New DataGridViewTextBoxColumn()
        Dim SimpleT1Column As New DataGridViewTextBoxColumn()
        Dim SimpleT2Column As New DataGridViewTextBoxColumn()
        Dim SimpleT3Column As New DataGridViewTextBoxColumn()
        Dim SimpleIDColumn As New DataGridViewTextBoxColumn()
        BKKDgv.Columns.Add(ImColumn)
        BKKDgv.Columns.Add(SimpleT1Column)
        BKKDgv.Columns.Add(SimpleT2Column)
        BKKDgv.Columns.Add(SimpleT3Column)
        BKKDgv.Columns.Add(SimpleIDColumn)

        BKKDgv.Columns(1).Name = "Column1"
        BKKDgv.Columns(2).Name = "Column2"
        BKKDgv.Columns(3).Name = "Column3"
        BKKDgv.Columns(4).Name = "Column4"

        BKKDgv.RowTemplate.Height = 22
        BKKDgv.AllowUserToAddRows = False
        BKKDgv.MultiSelect = True

        ' The grid is read-only with edits only in code, and AllowUserToAddRows False removes the
        ' blank new-row line.
        BKKDgv.ReadOnly = True
        BKKDgv.EditMode = DataGridViewEditMode.EditProgrammatically

        BKKDgv.Rows.Clear()
    End Sub

    ''' <summary>
    ''' 0 means the watchers have not been set up. StartingAllFSWWatchers sets it to 1, and
    ''' FirstFormLoad resets it to 0 to force a full rebuild.
    ''' </summary>
    Dim watchersChecker As Integer = 0

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The signature matches an AppDomain.AssemblyResolve handler, which loads a requested assembly
    ''' from a resource embedded in the executing assembly.
    ''' </summary>
    Private Function LoadDLLFromStream(ByVal sender As Object, ByVal args As ResolveEventArgs) As System.Reflection.Assembly


        ' Get just the name of the DLL that we are calling  
        Dim dllName As String = _
            New System.Reflection.AssemblyName(args.Name).Name
        ' Only the simple name is kept, so a request for "Foo, Version=..." looks up the resource
        ' "OpenHardwareMonitorLib.Foo.dll".
        Dim dllFullName As String = "OpenHardwareMonitorLib." + New System.Reflection.AssemblyName(args.Name).Name + ".dll"

        'GET THE EXECUTING ASSEMBLY "AS IS"  

        Dim iAssembly As System.Reflection.Assembly = _
            System.Reflection.Assembly.GetExecutingAssembly()
        Dim names() As String = _
            System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames()


        Using manifestResourceStream As System.IO.Stream = _
            System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(dllFullName)  'ResourceFilename is fully qualified: "OpenHardwareMonitorLib.OpenHardwareMonitorLib.dll"  

            ' Returning Nothing tells the runtime this handler cannot supply the assembly.
            If manifestResourceStream Is Nothing Then
                Return Nothing
            End If


            ' A VB array bound is the upper index, so Length - 1 allocates exactly Length bytes.
            Dim buffer As Byte() = New Byte(CInt(manifestResourceStream.Length - 1)) {}


            manifestResourceStream.Read(buffer, 0, buffer.Length)

            Return System.Reflection.Assembly.Load(buffer)

        End Using


    End Function

    Public Sub StartingAllFSWWatchers()

        ' The first call clears the grid and the three watcher lists and marks setup as done. It
        ' creates the file watchers only when AutomaticJunkFilesDetection is on. Later calls only
        ' restart the recycle watchers, and only when ShowDrivesPanel is set.
        If watchersChecker = 0 Then
            BKKDgv.Rows.Clear()
            watchers.Clear()
            netfrmworkwatcherlist.Clear()
            FSWList.Clear()
            watchersChecker = 1
            If AutomaticJunkFilesDetection Then
                FSWOnCreatedOnDeletion.ConstructFSW.CreateAllFSWs()

            End If
        Else
            If ShowDrivesPanel Then
                StartRecyWatchers(True)
            End If
        End If

    End Sub

    Dim fswForStartUpdates As Integer = 0
    Dim fswForStopingUpdates As Integer = 0

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' SidebarLocation runs before SavedSidebarLocation is applied.
        SidebarLocation()
        Me.Location = SavedSidebarLocation

        ' The form stays hidden and out of the taskbar until the startup timer shows it, so the
        ' tray icon is the only visible entry in the meantime.
        Me.Visible = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        If SidebarNotifyIcon.Visible = False Then
            SidebarNotifyIcon.Visible = True
        End If
        ' Zeroing both tick counters lets the first and second wait timers count from the start.
        __firstTChecker = 0
        __secondWaitTm = 0
        BeforeFirstStart()

    End Sub

    Private Sub BeforeFirstStart()

        ' Stored traffic is read before any panel is built.
        AdaptersTraffic.ReadOldNetTraffic()
        ConstructFormVisualPanels()
        AddPanelCPU()
        ' The net, power and reminder panels are added here only when their Show flags are False.
        If Not ShowNetPanel Then
            AddPanelNetSpeed()
        End If
        If Not ShowAutoShutDownPanel Then
            AddPanelPower()
        End If
        If Not ShowReminderPanel Then
            AddPanelTaskScheduler()
        End If

        PictureBoxRBin.Image = My.Resources.Resources.bin_empty
        PictureBoxCleaner.Image = My.Resources.Resources.clear

        If Not System.IO.Directory.Exists(thePath) Then
            My.Computer.FileSystem.CreateDirectory(thePath)
        End If


        ' Without a location, the timer is never started, so the form stays hidden and
        ' FirstFormLoad is not reached from this path.
        If got__location Then
            TimerFirstWStart.Interval = 100
            TimerFirstWStart.Start()
        End If

    End Sub

    Dim __firstTChecker As Integer

    Private Sub TimerFirstWStart_Tick(sender As Object, e As EventArgs) Handles TimerFirstWStart.Tick
        __firstTChecker += 1
        ' At a 100 ms interval, ten ticks are about one second. The equality test together with
        ' MSTART's Stop makes MSTART run once.
        If __firstTChecker = 10 Then
            MSTART()
        End If
    End Sub

    Private Sub MSTART()
        TimerFirstWStart.Stop()
        Me.Visible = True
        TimerFirstWStart.Stop()
        FirstFormLoad()
    End Sub

    Public Sub GetPanelsVisibilityUseOption()
        VisibilityUseOption.Main()
    End Sub

    Private Sub GetMachineInformation()
        Dim ComputerInforms As New GetCompInfos
        ComputerInforms = Nothing
    End Sub

    Friend fsw__created As Boolean

    Private Sub FirstFormLoad()
        TimerFirstWStart.Stop()
        fsw__created = False


        PanelWUpdate.Visible = False
        AutoPowerUserChoice.Main()
        SidebarStartWithWindows.Main()

        ConfirmationOption.Main(True, False, Nothing)

        ReadAdapterSettingsFile.Main()
        ' Each handler is attached and then fired twice by writing "0" and then "". This ensures
        ' it runs and ends on an empty box.
        AddHandler TXTBXsearch.TextChanged, AddressOf ChangingSearchingInProgressImage_TextChange
        TXTBXsearch.Text = "0"
        TXTBXsearch.Text = ""
        AddHandler RBin__TBX.TextChanged, AddressOf RBin__TBXImage_TextChange
        RBin__TBX.Text = "0"
        RBin__TBX.Text = ""

        ConstructMyBackUpJunkDGV()
        ' watchersChecker is zeroed here so the later StartingAllFSWWatchers call takes its
        ' full-setup branch.
        WindUpdatesAvailable = 0
        watchersChecker = 0
        operatingSystemVersion = WinUpdateWatch.OpSysMain()
        ' The user directory is computed before the folders are created and passed to
        ' GetJunkFilesAndFolders.
        maintargetdir = GetUserDirsPath()
        GetJunkFilesAndFolders.CurrUsrDirPath = maintargetdir
        CreateNecessaryFilesFolders()
        If got__location Then
            SecondLoadPart()
        End If
    End Sub

    Private Sub SecondLoadPart()
        If got__location Then
            Me.Visible = True

            Me.Show()
            GoCleanStart(False)
        End If
    End Sub

    Private Sub CreateNecessaryFilesFolders()
        ' The instance is discarded at once, so only the work done by the FilesFoldersCreation
        ' constructor matters. TReadCleanerSettingsFromFile is used the same way in
        ' AfterFirstFormLoad.
        Dim MakeFiles As New FilesFoldersCreation
        MakeFiles = Nothing
    End Sub

    Public Sub GoCleanStart(firstF As Boolean)

        ' True rebuilds at once: it reapplies panel visibility and reconstructs the panels with
        ' TimerOneSecond stopped, then finishes setup directly. False defers the finish through
        ' TimerSecondSWait.
        If firstF Then
            StartRecyWatchers(False)
            GetPanelsVisibilityUseOption()

            TimerOneSecond.Stop()
            ConstructFormVisualPanels()

            AfterFirstFormLoad()
        Else
            TimerSecondSWait.Interval = 100
            TimerSecondSWait.Start()

        End If

    End Sub

    Dim __secondWaitTm As Integer
    Private Sub TimerSecondSWait_Tick(sender As Object, e As EventArgs) Handles TimerSecondSWait.Tick
        __secondWaitTm += 1
        ' Five 100 ms ticks are about half a second. The counter is zeroed only in Form1_Load.
        If __secondWaitTm = 5 Then
            EndOfSecondWait()
        End If
    End Sub

    Friend EraseToRecy As String = ""
    Dim rbchecker As Long = 0

    Private Sub EndOfSecondWait()
        TimerSecondSWait.Stop()
        AfterFirstFormLoad()
    End Sub

    Friend __drvBarColor As Color
    Friend __cpuCoreColor As Color
    Friend __ramFREEBarColor As Color
    Friend __ramUSEDBarColor As Color
    Friend LastAdaptersTraffic As New List(Of String())
    Friend _adaptersOldTraffic As New List(Of String())
    ''' <summary>
    ''' Both traffic lists are created at declaration, so NetAdaptersOldTraffic is not Nothing
    ''' unless it is assigned Nothing.
    ''' </summary>
    Dim _adaptersInterfaces As New List(Of System.Net.NetworkInformation.NetworkInterface)
    Public Sub AfterFirstFormLoad()
        TimerSecondSWait.Stop()
        fswForStopingUpdates = 0
        fswForStartUpdates = 0
        fswWorkingChecker = True
        Dim ReadSidebarUserSets As New TReadCleanerSettingsFromFile()
        ReadSidebarUserSets = Nothing
        ' When refreshcounter is 0, ReadRecJunk runs on the UI thread, through Invoke if needed,
        ' with errors ignored, and then the watchers start. Otherwise a junk analysis is started.
        If refreshcounter = 0 Then
            Try
                If Me.InvokeRequired Then
                    Dim t As New MethodInvoker(AddressOf ReadRecJunk)
                    Me.Invoke(t)
                Else
                    ReadRecJunk()
                End If
            Catch ex As Exception

            End Try

            StartingAllFSWWatchers()
        Else
            StartAnalyzeJunkFilesByClick()
        End If


        AddMDownMouseEvent(False)
        ' Move and Resize are removed before being added, so repeated calls leave one subscription
        ' each. Removing a handler that is not attached has no effect. AddMDownMouseEvent is
        ' likewise called with False before True.
        RemoveHandler Me.Move, AddressOf Form1_Move
        RemoveHandler Me.Resize, AddressOf Form1_Resize
        AddMDownMouseEvent(True)
        AddHandler Me.Move, AddressOf Form1_Move
        AddHandler Me.Resize, AddressOf Form1_Resize
        TimerOneSecond.Start()
        If refreshcounter = 1 Then
            StartRefrshCntThrd()

        End If
        TimerCheckNewVersion.Start()

        TimerHourlyUpdateCheck.Start()
        StartWUTimer()
        Try
            If Me.InvokeRequired Then
                Dim t As New MethodInvoker(AddressOf RunGarbageCleanerEveryFiveMinutes)
                Me.Invoke(t)
            Else
                RunGarbageCleanerEveryFiveMinutes()
            End If

        Catch ex As Exception

        End Try
        ' The registry backup check runs between StartRecyWatchers(False) and
        ' StartRecyWatchers(True).
        StartRecyWatchers(False)
        CheckForRegBackUpFiles()
        StartRecyWatchers(True)
    End Sub

    Friend screenWidth As Integer
    Friend screenHeight As Integer
    ''' <summary>
    ''' got__location gates startup: BeforeFirstStart, FirstFormLoad and SecondLoadPart proceed only
    ''' when it is True.
    ''' </summary>
    Friend got__location As Boolean
    Friend partpan__cpusize As Integer
    Dim whatLeftUp As Integer = 0
    Dim monitorLimit As Integer = 5



    Public Sub MultipleMonitors()
        Try
            Dim screens As Screen() = Screen.AllScreens
            Dim SC As Screen = Nothing
            Dim SecWidth, SecHeight As Integer
            Dim tWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim tHeigth As Integer = Screen.PrimaryScreen.Bounds.Height
            ' Widths of the primary screen and every non-primary screen are summed, so 1920 plus
            ' 1280 gives 3200. Only this total width reaches MyDesktopPosition, and any exception
            ' is swallowed.
            For Each sc1 As Screen In screens
                If Not sc1.Primary Then
                    SC = sc1
                    SecWidth = SC.Bounds.Width
                    SecHeight = SC.Bounds.Height
                    tWidth += SecWidth
                    tHeigth += SecHeight
                End If
            Next
            MyDesktopPosition(tWidth)
        Catch ex As Exception

        End Try
    End Sub
    Friend refresh__usrSettings As Decimal = 0

    Private Sub mypos()

        Dim screens As Screen() = Screen.AllScreens
        Dim SC As Screen = Nothing
        ' whatLeftUp is the screen height minus the form height and 35; for example, 1080 - (600 +
        ' 35) = 445.
        whatLeftUp = screenHeight - (Size.Height + 35)
        ' A single screen uses screenWidth, while several screens use the summed width from
        ' MultipleMonitors.
        Select Case screens.Length
            Case 1

                MyDesktopPosition(screenWidth)

            Case Else
                MultipleMonitors()

        End Select
    End Sub


    Private Sub Form1_Move(sender As Object, e As EventArgs)
        ' Moving and resizing both recompute the position. These handlers are attached only in
        ' AfterFirstFormLoad, so before then neither event repositions the form.
        mypos()
    End Sub

    Private Sub Form1_Resize(sender As Object, e As EventArgs)
        mypos()
    End Sub

    Public ktbh As Integer = 0

End Class
End Namespace
