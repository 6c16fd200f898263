Imports System.Threading

Namespace W8_Sidebar
Public Class PanelTemperature

#Region "Variables and Objects"

    'Module variables
    Protected _showFahrenheit As Boolean

#End Region

#Region "Constructors and Overloads"

    ''' <summary>
    ''' PanelTemperature default constructor
    ''' </summary>
    ''' <param name="_bckCol">Background color</param>
    ''' <param name="_degreeF">If true show temperatures in degrees Fahrenheit, else degrees in Celsius</param>
    Sub New(ByVal _bckCol As Color, ByVal _degreeF As Boolean)
        InitializeComponent() 'Init components/widgets
        ' The order matters: the boot drive name is assigned before StartWaitTemps, so it is in
        ' place before the worker thread calls HardwareTemperature.Main. The first
        ' TryDisplayHardwareTemps adds the grid's only row, so later ticks take the update branch.
        Location = New Point(0, 3)
        'By default show or not in fahrenheit (True or False)
        ShowDegreesFahrenheit = _degreeF
        'Set colors accordingly to sidebar theme and desktop background color
        RefreshForNewElementsColor(_bckCol)
        'Get the logical drive name where windows is installed
        HardwareTemperature.__mBootSys = GetMainHDDLetter()
        'Disable the default cell tooltip of the datagridview
        DGVTEMPERS.ShowCellToolTips = False
        'Try to display hardware temperatures if any
        TryDisplayHardwareTemps()
        'Start a wait thread for the HardwareTemperature
        StartWaitTemps()
    End Sub

#End Region

#Region "Subs and Functions"

    ''' <summary>
    ''' ShowDegreesFahrenheit 
    ''' </summary>
    ''' <value>If true show temperatures in degrees Fahrenheit, else degrees in Celsius</value>
    Public Property ShowDegreesFahrenheit() As Boolean
        Get
            ' Changing the unit does not redraw the grid. The new unit appears on the next timer
            ' tick, or never if the timer was not started.
            Return _showFahrenheit
        End Get
        Set(ByVal value As Boolean)
            If value Then
                LabelCelsFar.Text = "°F"
            Else
                LabelCelsFar.Text = "°C"
            End If
            _showFahrenheit = value
        End Set
    End Property

    ''' <summary>
    ''' Try to get system logical dir where Windows is installed
    ''' </summary>
    ''' <returns>Logical drive name string</returns>
    Private Function GetMainHDDLetter() As String
        Try
            ' The first two characters of the system folder path are the drive letter and colon,
            ' for example "C:\Windows\system32" gives "C:". If the path is shorter than two
            ' characters, Substring throws and the fallback string is returned.
            Dim HDDBOOTSHORT As String = Environment.GetFolderPath(Environment.SpecialFolder.System).Substring(0, 2)
            Return ("Logical drive name: " + HDDBOOTSHORT)
        Catch ex As Exception
            Return "Logical drive name: C:\"
        End Try
    End Function

    ''' <summary>
    ''' Refresh all controls in a foreach loop for a new background color
    ''' and set the appearance used by DataGridViewCells
    ''' </summary>
    ''' <param name="_backCol">Background color</param>
    Public Sub RefreshForNewElementsColor(ByVal _backCol As Color)
        ' The panel becomes transparent, while the grid background, row template and header cells
        ' all take the passed color, so they match the sidebar.
        Me.BackColor = Color.Transparent
        LblTempTitle.ForeColor = Color.DeepSkyBlue
        DGVTEMPERS.BackgroundColor = _backCol
        DGVTEMPERS.RowTemplate.DefaultCellStyle.BackColor = _backCol
        DGVTEMPERS.ColumnHeadersDefaultCellStyle.BackColor = _backCol
        'Item names and tooltips
        For Each Ctr As Control In Me.Controls
            ' Only labels are restyled. A new Verdana font is created on every call.
            If TypeOf Ctr Is Label Then
                Dim c As Label = CType(Ctr, Label)
                c.BackColor = Color.Transparent
                c.Font = New Font("Verdana", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Start the wait thread for HardwareTemperature class
    ''' </summary>
    Public Sub StartWaitTemps()
        Dim wTemps As New Thread(AddressOf DoWaitTemps)
        wTemps.IsBackground = True
        wTemps.Start()
    End Sub

    ''' <summary>
    ''' Do wait temperatures functions
    ''' </summary>
    Private Sub DoWaitTemps()
        'Wait HardwareTemperature (Assembly) to finish its own wait thread
        Thread.Sleep(2500)
        ' Loading runs on this background thread after a 2.5 second pause, so the constructor and
        ' UI thread do not wait for it. Any failure is swallowed, and EndWaitTemps then decides
        ' from mCPUTempValue alone whether to start the timer.
        Try
            'Try to load hardware temperatures
            HardwareTemperature.Main()
        Catch ex As Exception
        End Try
        'Then try to init timer 
        Try
            ' The timer and grid headers belong to the UI thread, so EndWaitTemps is marshalled
            ' there. If the panel has been disposed or has no handle yet, Invoke throws and the
            ' error is swallowed, so the timer never starts.
            If Me.InvokeRequired Then
                Try
                    Me.Invoke(New MethodInvoker(Sub() EndWaitTemps()))
                Catch ex As Exception
                End Try
            Else
                Try
                    EndWaitTemps()
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' End the wait thread for HardwareTemperature class
    ''' </summary>
    Private Sub EndWaitTemps()
        ' The Finally part runs even if IsSSD throws. A non-blank CPU value is the only condition
        ' for starting the timer; the other columns may stay blank while it runs. Otherwise the
        ' sensors are closed and the grid keeps the values from the constructor.
        Try
            'Set correct header texts according to hdd type
            If HardwareTemperature.IsSSD Then DGVTEMPERS.Columns(3).HeaderText = "SSD"
        Catch ex As Exception
        Finally
            'If there is a single hardware temp value 
            '(they are initalized or not empty strings if there is some data)
            If Not String.IsNullOrWhiteSpace(HardwareTemperature.mCPUTempValue) Then
                'Start the timer and show temps
                TimerMainTemps.Start()
            Else
                'Close any hardware
                HardwareTemperature.TryCloseTemps()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Try to display all temperatures each 1 second
    ''' </summary>
    Private Sub TimerMainTemps_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMainTemps.Tick
        TryDisplayHardwareTemps()
    End Sub

    ''' <summary>
    ''' Call a specific function the show temp values
    ''' </summary>
    Private Sub TryDisplayHardwareTemps()
        ' HardwareTemperature supplies separate Fahrenheit strings, so no conversion is done here;
        ' this only picks which set is shown.
        If Not _showFahrenheit Then
            'Show °C
            ShowCelsiusValues()
        Else
            'Show °F
            ShowFahrenheitValues()
        End If
    End Sub

    ''' <summary>
    ''' Show all temperatures in degrees Celsius
    ''' </summary>
    Private Sub ShowCelsiusValues()
        'Try to set datagridview values
        Try
            'If rows are empty
            If DGVTEMPERS.Rows.Count = 0 Then
                'Add a single row if it is necessary
                DGVTEMPERS.Rows.Add(HardwareTemperature.mCPUTempValue, _
                                    HardwareTemperature.mMAINBOARDTempValue, _
                                    HardwareTemperature.mVIDEOTempValue, _
                                    HardwareTemperature.mHDDTempValue)
            Else
                'Else set the temp values for his specific cell
                'Cell 1 will be cpu temp
                DGVTEMPERS.Rows(0).Cells(0).Value = HardwareTemperature.mCPUTempValue
                'Cell 2 will be mainboard temp
                DGVTEMPERS.Rows(0).Cells(1).Value = HardwareTemperature.mMAINBOARDTempValue
                'Cell 3 will be video (Gpu-Vga) temp
                DGVTEMPERS.Rows(0).Cells(2).Value = HardwareTemperature.mVIDEOTempValue
                'Cell 4 will be hdd temp
                DGVTEMPERS.Rows(0).Cells(3).Value = HardwareTemperature.mHDDTempValue
                'Update the datagridview
                DGVTEMPERS.Update()
            End If
            'Anyway deselect selected cell on datagrid
            'if it is selected
            For Each oCell As DataGridViewCell In DGVTEMPERS.Rows(0).Cells
                ' Rows(0) exists here because the branch above adds it when the grid is empty. Any
                ' exception, such as a disposed grid, is swallowed, and the cells keep their
                ' previous values.
                If oCell.Selected Then
                    oCell.Selected = False
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Show all temperatures in degrees Fahrenheit
    ''' </summary>
    Private Sub ShowFahrenheitValues()
        'Try to set datagridview values
        Try
            'If rows are empty
            If DGVTEMPERS.Rows.Count = 0 Then
                'Add a single row if it is necessary
                DGVTEMPERS.Rows.Add(HardwareTemperature.mCPUTempValueFahr, _
                                    HardwareTemperature.mMAINBOARDTempValueFahr, _
                                    HardwareTemperature.mVIDEOTempValueFahr, _
                                    HardwareTemperature.mHDDTempValueFahr)
            Else
                'Else set the temp values for his specific cell
                'Cell 1 will be cpu temp
                DGVTEMPERS.Rows(0).Cells(0).Value = HardwareTemperature.mCPUTempValueFahr
                'Cell 2 will be mainboard temp
                DGVTEMPERS.Rows(0).Cells(1).Value = HardwareTemperature.mMAINBOARDTempValueFahr
                'Cell 3 will be video (Gpu-Vga) temp
                DGVTEMPERS.Rows(0).Cells(2).Value = HardwareTemperature.mVIDEOTempValueFahr
                'Cell 4 will be hdd temp
                DGVTEMPERS.Rows(0).Cells(3).Value = HardwareTemperature.mHDDTempValueFahr
                'Update the datagridview
                DGVTEMPERS.Update()
            End If
            'Anyway deselect selected cell on datagrid
            'if it is selected
            For Each oCell As DataGridViewCell In DGVTEMPERS.Rows(0).Cells
                If oCell.Selected Then
                    oCell.Selected = False
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Mouse events"
    '==================================================================================

    ''' <summary>
    ''' If is clicked at the titlebar show Tab system settings
    ''' </summary>
    Private Sub LblTempTitle_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LblTempTitle.MouseClick
        'To prevent any bug on designer
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Only the left button opens the settings tab.
            My.Forms.W8_Main_Info.MeShowTabPageSysInfos("TabPageSettings")
        End If
    End Sub

    ''' <summary>
    ''' Show a tooltip when mouse enters on the label
    ''' </summary>
    Private Sub LabelCelsFar_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCelsFar.MouseEnter
        If Not _showFahrenheit Then
            ToolTipHardware.SetToolTip(LabelCelsFar, "Click to change to °F")
        Else
            ToolTipHardware.SetToolTip(LabelCelsFar, "Click to change to °C")
        End If
    End Sub

    ''' <summary>
    ''' Show all temperatures in Fahrenheit or Celsius when you click on the label
    ''' </summary>
    Private Sub LabelCelsFar_Click(sender As System.Object, e As System.EventArgs) Handles LabelCelsFar.Click
        ' The unit toggles according to the label text, which is only ever "°C" or "°F". Any other
        ' text makes a click do nothing.
        If LabelCelsFar.Text = "°C" Then
            ShowDegreesFahrenheit = True
            LabelCelsFar.Text = "°F"
        ElseIf LabelCelsFar.Text = "°F" Then
            ShowDegreesFahrenheit = False
            LabelCelsFar.Text = "°C"
        End If
    End Sub

    ''' <summary>
    ''' Show a tooltip when mouse enters on a cell
    ''' </summary>
    Private Sub DGVTEMPERS_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVTEMPERS.CellMouseEnter
        'Position (x,y) of tooltip relative to datagridview widget
        Dim point_old As Point = PointToClient(MousePosition)
        ' Column indexes follow the designer order CPU, MB, VGA, HDD. Header cells also arrive
        ' here, since only the column index is checked. No tooltip is shown when a name is blank.
        Select Case e.ColumnIndex
            Case 0
                If Not String.IsNullOrWhiteSpace(HardwareTemperature.HPROCname) Then ToolTipHardware.Show(HardwareTemperature.HPROCname, DGVTEMPERS, point_old)
            Case 1
                If Not String.IsNullOrWhiteSpace(HardwareTemperature.HMAINBOARDname) Then ToolTipHardware.Show(HardwareTemperature.HMAINBOARDname, DGVTEMPERS, point_old)
            Case 2
                If Not String.IsNullOrWhiteSpace(HardwareTemperature.HVIDEOname) Then ToolTipHardware.Show(HardwareTemperature.HVIDEOname, DGVTEMPERS, point_old)
            Case 3
                If Not String.IsNullOrWhiteSpace(HardwareTemperature.HDISKname) Then ToolTipHardware.Show(HardwareTemperature.HDISKname, DGVTEMPERS, point_old)
        End Select
    End Sub

    ''' <summary>
    ''' Hide a tooltip when mouse leaves the cell
    ''' </summary>
    Private Sub DGVTEMPERS_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVTEMPERS.CellMouseLeave
        ' The tooltip is hidden on every cell leave, so moving to another cell shows the name for
        ' the new column.
        ToolTipHardware.Hide(DGVTEMPERS)
    End Sub

    ''' <summary>
    ''' Handles ToolTip Draw event to change the appearance
    ''' </summary>
    Private Sub ToolTipHardware_Draw(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTipHardware.Draw
        'Set font color and background
        Dim backgroundBrush As SolidBrush = New SolidBrush(Color.White)
        ' OwnerDraw is set in the designer, so this handler does all of the tooltip's painting:
        ' white fill, border, then centred black text.
        Dim textBrush As SolidBrush = New SolidBrush(Color.Black)
        'Fill with background color
        e.Graphics.FillRectangle(backgroundBrush, e.Bounds)
        'Draw border
        e.DrawBorder()
        'Set string format
        Dim stringFormat As StringFormat = New StringFormat
        Try
            stringFormat.Alignment = StringAlignment.Center
            stringFormat.LineAlignment = StringAlignment.Center
            'To prevent break the line on the string
            stringFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
            ' NoWrap keeps the component name on a single line. HotkeyPrefix None draws "&"
            ' characters as they are instead of as underline markers.
            stringFormat.FormatFlags = StringFormatFlags.NoWrap
            'Draw the string
            Using drawFont As New Font("Tahoma", 8.25F)
                e.Graphics.DrawString(e.ToolTipText, drawFont, textBrush, e.Bounds, stringFormat)
            End Using
        Catch ex As Exception
        Finally
            'Dispose of the object when not needed
            stringFormat.Dispose()
            backgroundBrush.Dispose()
            textBrush.Dispose()
        End Try
    End Sub

#End Region

#Region "Paint events"
    '==================================================================================

    ''' <summary>
    ''' Paint event to draw lines
    ''' </summary>
    Private Sub PanelTemperature_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        'Draw Line
        Dim lineColor As Color
        With e.Graphics
            lineColor = Color.FromArgb(63, 63, 63)
            Dim linePen As New Pen(lineColor, 1)
            .DrawLine(linePen, 6, 32, Me.Width - 8, 32)
            .DrawLine(linePen, 6, 47, Me.Width - 8, 47)
            .DrawLine(linePen, 6, 62, Me.Width - 8, 62)
            linePen.Dispose()
        End With
    End Sub

#End Region

End Class
End Namespace
