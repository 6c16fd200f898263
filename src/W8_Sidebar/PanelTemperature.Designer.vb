Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelTemperature
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            TimerMainTemps.Stop()
            HardwareTemperature.TryCloseTemps()
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LblTempTitle = New System.Windows.Forms.Label()
        Me.TimerMainTemps = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipHardware = New System.Windows.Forms.ToolTip(Me.components)
        Me.DGVTEMPERS = New System.Windows.Forms.DataGridView()
        Me.CPU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VGA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelCelsFar = New System.Windows.Forms.Label()
        CType(Me.DGVTEMPERS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTempTitle
        '
        Me.LblTempTitle.AutoSize = True
        Me.LblTempTitle.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblTempTitle.Location = New System.Drawing.Point(32, 1)
        Me.LblTempTitle.Name = "LblTempTitle"
        Me.LblTempTitle.Size = New System.Drawing.Size(87, 13)
        Me.LblTempTitle.TabIndex = 0
        Me.LblTempTitle.Text = "Temperatures"
        '
        'TimerMainTemps
        '
        Me.TimerMainTemps.Interval = 1000
        '
        'ToolTipHardware
        '
        Me.ToolTipHardware.AutoPopDelay = 5000
        Me.ToolTipHardware.InitialDelay = 50
        Me.ToolTipHardware.OwnerDraw = True
        Me.ToolTipHardware.ReshowDelay = 100
        '
        'DGVTEMPERS
        '
        Me.DGVTEMPERS.AllowUserToAddRows = False
        Me.DGVTEMPERS.AllowUserToDeleteRows = False
        Me.DGVTEMPERS.AllowUserToResizeColumns = False
        Me.DGVTEMPERS.AllowUserToResizeRows = False
        Me.DGVTEMPERS.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.DGVTEMPERS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGVTEMPERS.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.DarkTurquoise
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.DarkTurquoise
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVTEMPERS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.DGVTEMPERS.ColumnHeadersHeight = 18
        Me.DGVTEMPERS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVTEMPERS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CPU, Me.MB, Me.VGA, Me.HDD})
        Me.DGVTEMPERS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVTEMPERS.EnableHeadersVisualStyles = False
        Me.DGVTEMPERS.GridColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DGVTEMPERS.Location = New System.Drawing.Point(0, 16)
        Me.DGVTEMPERS.MaximumSize = New System.Drawing.Size(150, 36)
        Me.DGVTEMPERS.MinimumSize = New System.Drawing.Size(150, 36)
        Me.DGVTEMPERS.MultiSelect = False
        Me.DGVTEMPERS.Name = "DGVTEMPERS"
        Me.DGVTEMPERS.ReadOnly = True
        Me.DGVTEMPERS.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGVTEMPERS.RowHeadersVisible = False
        Me.DGVTEMPERS.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTEMPERS.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.DGVTEMPERS.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.DGVTEMPERS.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.DGVTEMPERS.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.WhiteSmoke
        Me.DGVTEMPERS.RowTemplate.Height = 18
        Me.DGVTEMPERS.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DGVTEMPERS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVTEMPERS.Size = New System.Drawing.Size(150, 36)
        Me.DGVTEMPERS.TabIndex = 1
        '
        'CPU
        '
        Me.CPU.HeaderText = "CPU"
        Me.CPU.Name = "CPU"
        Me.CPU.ReadOnly = True
        Me.CPU.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CPU.Width = 37
        '
        'MB
        '
        Me.MB.HeaderText = "MB"
        Me.MB.Name = "MB"
        Me.MB.ReadOnly = True
        Me.MB.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MB.Width = 37
        '
        'VGA
        '
        Me.VGA.HeaderText = "VGA"
        Me.VGA.Name = "VGA"
        Me.VGA.ReadOnly = True
        Me.VGA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VGA.Width = 37
        '
        'HDD
        '
        Me.HDD.HeaderText = "HDD"
        Me.HDD.Name = "HDD"
        Me.HDD.ReadOnly = True
        Me.HDD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HDD.Width = 37
        '
        'LabelCelsFar
        '
        Me.LabelCelsFar.AutoSize = True
        Me.LabelCelsFar.BackColor = System.Drawing.Color.Transparent
        Me.LabelCelsFar.ForeColor = System.Drawing.Color.Orange
        Me.LabelCelsFar.Location = New System.Drawing.Point(125, 1)
        Me.LabelCelsFar.Name = "LabelCelsFar"
        Me.LabelCelsFar.Size = New System.Drawing.Size(22, 13)
        Me.LabelCelsFar.TabIndex = 2
        Me.LabelCelsFar.Text = "°C"
        '
        'PanelTemperature
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.Controls.Add(Me.LabelCelsFar)
        Me.Controls.Add(Me.DGVTEMPERS)
        Me.Controls.Add(Me.LblTempTitle)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Name = "PanelTemperature"
        Me.Size = New System.Drawing.Size(150, 55)
        CType(Me.DGVTEMPERS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTempTitle As System.Windows.Forms.Label
    Friend WithEvents TimerMainTemps As System.Windows.Forms.Timer
    Friend WithEvents ToolTipHardware As System.Windows.Forms.ToolTip
    Friend WithEvents DGVTEMPERS As System.Windows.Forms.DataGridView
    Friend WithEvents LabelCelsFar As System.Windows.Forms.Label
    Friend WithEvents CPU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VGA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDD As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
