Namespace W8_Sidebar
''' <summary>
''' The CPU and RAM panel: one bar a core, the total load, and a RAM bar that shows either the free
''' or the used memory. The values are read once a second on the UI thread.
''' </summary>
Public Class PanelCPU
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents LabelCPUTitle As System.Windows.Forms.Label
    Friend WithEvents LabelCPUTotal As System.Windows.Forms.Label
    Friend WithEvents LabelRAMTitle As System.Windows.Forms.Label
    Friend WithEvents LabelRAMValue As System.Windows.Forms.Label
    Friend WithEvents SPBarRAM As W8_Sidebar.SmoothProgressBar
    Friend WithEvents TimerCPURam As System.Windows.Forms.Timer
    Friend CoreBars As New List(Of SmoothProgressBar)
    Private coreCounters As New List(Of PerformanceCounter)
    Private totalCounter As PerformanceCounter
    Private _showFree As Boolean
    Private _coreColor, _ramFreeColor, _ramUsedColor As Color

    ''' <summary>
    ''' The cores are laid out in two columns when there are more than four; at most eight bars
    ''' fit the panel.
    ''' </summary>
    Sub New(ByVal _showFreeMemory As Boolean, ByVal _coreCol As Color, ByVal _ramFreeCol As Color, ByVal _ramUsedCol As Color)
        Me.components = New System.ComponentModel.Container()
        Me.LabelCPUTitle = New System.Windows.Forms.Label()
        Me.LabelCPUTotal = New System.Windows.Forms.Label()
        Me.LabelRAMTitle = New System.Windows.Forms.Label()
        Me.LabelRAMValue = New System.Windows.Forms.Label()
        Me.SPBarRAM = New W8_Sidebar.SmoothProgressBar()
        Me.TimerCPURam = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        Me.LabelCPUTitle.AutoSize = True
        Me.LabelCPUTitle.Location = New System.Drawing.Point(3, 3)
        Me.LabelCPUTitle.Text = "CPU"
        Me.LabelCPUTotal.Location = New System.Drawing.Point(95, 3)
        Me.LabelCPUTotal.Size = New System.Drawing.Size(52, 16)
        Me.LabelCPUTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelCPUTotal.Text = "0%"
        Me.LabelRAMTitle.AutoSize = True
        Me.LabelRAMTitle.Location = New System.Drawing.Point(3, 68)
        Me.LabelRAMTitle.Text = "RAM"
        Me.LabelRAMValue.Location = New System.Drawing.Point(40, 68)
        Me.LabelRAMValue.Size = New System.Drawing.Size(107, 16)
        Me.LabelRAMValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.SPBarRAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarRAM.Location = New System.Drawing.Point(5, 86)
        Me.SPBarRAM.Size = New System.Drawing.Size(140, 5)
        Me.TimerCPURam.Interval = 1000
        Me.Controls.Add(Me.LabelCPUTitle)
        Me.Controls.Add(Me.LabelCPUTotal)
        Me.Controls.Add(Me.LabelRAMTitle)
        Me.Controls.Add(Me.LabelRAMValue)
        Me.Controls.Add(Me.SPBarRAM)
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "PanelCPU"
        Me.Size = New System.Drawing.Size(150, 101)

        _showFree = _showFreeMemory
        _coreColor = _coreCol
        _ramFreeColor = _ramFreeCol
        _ramUsedColor = _ramUsedCol
        Dim cores As Integer = Math.Min(8, Environment.ProcessorCount)
        Dim barWidth As Integer = If(cores > 4, 68, 140)
        For i As Integer = 0 To cores - 1
            Dim bar As New SmoothProgressBar()
            bar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            bar.Size = New System.Drawing.Size(barWidth, 5)
            bar.Location = New System.Drawing.Point(5 + (i \ 4) * 72, 22 + (i Mod 4) * 10)
            bar.ProgressBarColor = _coreColor
            CoreBars.Add(bar)
            Me.Controls.Add(bar)
            Try
                coreCounters.Add(New PerformanceCounter("Processor", "% Processor Time", i.ToString()))
            Catch ex As Exception
                coreCounters.Add(Nothing)
            End Try
        Next
        Try
            totalCounter = New PerformanceCounter("Processor", "% Processor Time", "_Total")
        Catch ex As Exception
        End Try
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ShowFreeMemory = _showFreeMemory
        TimerCPURam.Start()
    End Sub

    Public Property XCPUCoreProgressBarColor As Color
        Get
            Return _coreColor
        End Get
        Set(value As Color)
            _coreColor = value
            For Each bar As SmoothProgressBar In CoreBars
                bar.ProgressBarColor = value
            Next
        End Set
    End Property

    Public Property XRamProgressBarFREEColor As Color
        Get
            Return _ramFreeColor
        End Get
        Set(value As Color)
            _ramFreeColor = value
            If _showFree Then SPBarRAM.ProgressBarColor = value
        End Set
    End Property

    Public Property XRamUSEDProgressBarColor As Color
        Get
            Return _ramUsedColor
        End Get
        Set(value As Color)
            _ramUsedColor = value
            If Not _showFree Then SPBarRAM.ProgressBarColor = value
        End Set
    End Property

    ''' <summary>
    ''' True shows the free memory, False the used memory, each in its own colour.
    ''' </summary>
    Public Property ShowFreeMemory As Boolean
        Get
            Return _showFree
        End Get
        Set(value As Boolean)
            _showFree = value
            SPBarRAM.ProgressBarColor = If(value, _ramFreeColor, _ramUsedColor)
            RefreshCPURam()
        End Set
    End Property

    ''' <summary>
    ''' A counter that cannot be read leaves its bar where it was.
    ''' </summary>
    Public Sub RefreshCPURam()
        For i As Integer = 0 To CoreBars.Count - 1
            Try
                If coreCounters(i) IsNot Nothing Then CoreBars(i).Value = CInt(coreCounters(i).NextValue())
            Catch ex As Exception
            End Try
        Next
        Try
            If totalCounter IsNot Nothing Then LabelCPUTotal.Text = CInt(totalCounter.NextValue()).ToString() & "%"
        Catch ex As Exception
        End Try
        Dim total As ULong = My.Computer.Info.TotalPhysicalMemory
        Dim free As ULong = My.Computer.Info.AvailablePhysicalMemory
        If total = 0 Then Exit Sub
        Dim shown As ULong = If(_showFree, free, total - free)
        ' For example, 3.2 GB of 8 GB free shows "3.2 GB free" and a bar at 40.
        SPBarRAM.Value = CInt(shown * 100UL \ total)
        LabelRAMValue.Text = (shown / 1073741824.0R).ToString("0.0") & " GB " & If(_showFree, "free", "used")
    End Sub

    Private Sub TimerCPURam_Tick(sender As Object, e As EventArgs) Handles TimerCPURam.Tick
        RefreshCPURam()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            TimerCPURam.Stop()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
