Namespace W8_Sidebar
Partial Class PanelMainPerformance
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Threads and timers stop, and the grid and its cache are emptied, before the
            ' controls go.
            If disposing Then DoOnDisposal()
            If disposing AndAlso components IsNot Nothing Then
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGVmPerformance = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelCMDPerf = New System.Windows.Forms.Panel()
        Me.PanelPerfWEI = New System.Windows.Forms.Panel()
        Me.LabelWEIValue = New System.Windows.Forms.Label()
        Me.LabelWEIData = New System.Windows.Forms.Label()
        Me.LabelCmdWEI = New System.Windows.Forms.Label()
        Me.LabelCmdTricks = New System.Windows.Forms.Label()
        Me.LabelCmdRegEdit = New System.Windows.Forms.Label()
        Me.LabelCmdAddStartUp = New System.Windows.Forms.Label()
        Me.LabelCmdStartUp = New System.Windows.Forms.Label()
        Me.LabelCmdPrograms = New System.Windows.Forms.Label()
        Me.PanelDisplayPerformance = New System.Windows.Forms.Panel()
        Me.Label8title = New System.Windows.Forms.Label()
        Me.Label7title = New System.Windows.Forms.Label()
        Me.Label6title = New System.Windows.Forms.Label()
        Me.Label5title = New System.Windows.Forms.Label()
        Me.Label4title = New System.Windows.Forms.Label()
        Me.Label3title = New System.Windows.Forms.Label()
        Me.Label2title = New System.Windows.Forms.Label()
        Me.Label1title = New System.Windows.Forms.Label()
        Me.LabelCMDProcess = New System.Windows.Forms.Label()
        Me.LabelCMDServices = New System.Windows.Forms.Label()
        Me.LblRunnService = New System.Windows.Forms.Label()
        Me.LblRunnProcess = New System.Windows.Forms.Label()
        Me.LblRestartLasted = New System.Windows.Forms.Label()
        Me.LblLogOnLasted = New System.Windows.Forms.Label()
        Me.LblBootLasted = New System.Windows.Forms.Label()
        Me.LblShutdownLasted = New System.Windows.Forms.Label()
        Me.LblLastLogOn = New System.Windows.Forms.Label()
        Me.LblLastBootUp = New System.Windows.Forms.Label()
        Me.LblLastShtd = New System.Windows.Forms.Label()
        Me.LblLastShutdownCmd = New System.Windows.Forms.Label()
        Me.PanelPerfTricks = New System.Windows.Forms.Panel()
        Me.LblClearEventsLogs = New System.Windows.Forms.Label()
        Me.LblResetNotifyArea = New System.Windows.Forms.Label()
        Me.CbxNtfsDisable = New System.Windows.Forms.CheckBox()
        Me.CbxUnloadDll = New System.Windows.Forms.CheckBox()
        Me.CbxNoInternet = New System.Windows.Forms.CheckBox()
        Me.CbxOwnership = New System.Windows.Forms.CheckBox()
        Me.CbxNotepad = New System.Windows.Forms.CheckBox()
        Me.CbxHibernat = New System.Windows.Forms.CheckBox()
        Me.LabelInfoHelp = New System.Windows.Forms.Label()
        Me.LabelDisplayWhat = New System.Windows.Forms.Label()
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProcServ = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DisableItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenRegistryEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UninstallProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaunchRegEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StopServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StopProcessKillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DGVmPerformance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCMDPerf.SuspendLayout()
        Me.PanelPerfWEI.SuspendLayout()
        Me.PanelDisplayPerformance.SuspendLayout()
        Me.PanelPerfTricks.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVmPerformance
        '
        Me.DGVmPerformance.AllowUserToAddRows = False
        Me.DGVmPerformance.AllowUserToDeleteRows = False
        Me.DGVmPerformance.AllowUserToResizeColumns = False
        Me.DGVmPerformance.AllowUserToResizeRows = False
        Me.DGVmPerformance.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DGVmPerformance.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVmPerformance.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVmPerformance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVmPerformance.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.DGVmPerformance.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVmPerformance.EnableHeadersVisualStyles = False
        Me.DGVmPerformance.GridColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.DGVmPerformance.Location = New System.Drawing.Point(0, 136)
        Me.DGVmPerformance.MultiSelect = False
        Me.DGVmPerformance.Name = "DGVmPerformance"
        Me.DGVmPerformance.ReadOnly = True
        Me.DGVmPerformance.RowHeadersVisible = False
        Me.DGVmPerformance.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Transparent
        Me.DGVmPerformance.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVmPerformance.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.LightGray
        Me.DGVmPerformance.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.DGVmPerformance.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DGVmPerformance.RowTemplate.ReadOnly = True
        Me.DGVmPerformance.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVmPerformance.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVmPerformance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVmPerformance.Size = New System.Drawing.Size(727, 294)
        Me.DGVmPerformance.TabIndex = 21
        '
        'Column0
        '
        Me.Column0.HeaderText = "No."
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column0.Width = 40
        '
        'Column1
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column1.HeaderText = "Program Name"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column1.Width = 160
        '
        'Column2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "Command Line"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 320
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Location"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column3.Width = 180
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column4.HeaderText = "Install Date"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        Me.Column4.Width = 130
        '
        'Column5
        '
        Me.Column5.HeaderText = "UninstallString"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Key Name"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'PanelCMDPerf
        '
        Me.PanelCMDPerf.BackColor = System.Drawing.Color.Transparent
        Me.PanelCMDPerf.Controls.Add(Me.PanelPerfWEI)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdWEI)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdTricks)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdRegEdit)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdAddStartUp)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdStartUp)
        Me.PanelCMDPerf.Controls.Add(Me.LabelCmdPrograms)
        Me.PanelCMDPerf.Location = New System.Drawing.Point(731, 136)
        Me.PanelCMDPerf.Name = "PanelCMDPerf"
        Me.PanelCMDPerf.Size = New System.Drawing.Size(126, 294)
        Me.PanelCMDPerf.TabIndex = 31
        '
        'PanelPerfWEI
        '
        Me.PanelPerfWEI.Controls.Add(Me.LabelWEIValue)
        Me.PanelPerfWEI.Controls.Add(Me.LabelWEIData)
        Me.PanelPerfWEI.Location = New System.Drawing.Point(3, 205)
        Me.PanelPerfWEI.Name = "PanelPerfWEI"
        Me.PanelPerfWEI.Size = New System.Drawing.Size(120, 75)
        Me.PanelPerfWEI.TabIndex = 37
        '
        'LabelWEIValue
        '
        Me.LabelWEIValue.AutoSize = True
        Me.LabelWEIValue.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWEIValue.ForeColor = System.Drawing.Color.Orange
        Me.LabelWEIValue.Location = New System.Drawing.Point(92, 2)
        Me.LabelWEIValue.MaximumSize = New System.Drawing.Size(24, 65)
        Me.LabelWEIValue.MinimumSize = New System.Drawing.Size(24, 65)
        Me.LabelWEIValue.Name = "LabelWEIValue"
        Me.LabelWEIValue.Size = New System.Drawing.Size(24, 65)
        Me.LabelWEIValue.TabIndex = 1
        '
        'LabelWEIData
        '
        Me.LabelWEIData.AutoSize = True
        Me.LabelWEIData.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWEIData.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelWEIData.Location = New System.Drawing.Point(1, 2)
        Me.LabelWEIData.MaximumSize = New System.Drawing.Size(95, 65)
        Me.LabelWEIData.MinimumSize = New System.Drawing.Size(95, 65)
        Me.LabelWEIData.Name = "LabelWEIData"
        Me.LabelWEIData.Size = New System.Drawing.Size(95, 65)
        Me.LabelWEIData.TabIndex = 0
        '
        'LabelCmdWEI
        '
        Me.LabelCmdWEI.AutoSize = True
        Me.LabelCmdWEI.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdWEI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdWEI.ForeColor = System.Drawing.Color.White
        Me.LabelCmdWEI.Location = New System.Drawing.Point(3, 174)
        Me.LabelCmdWEI.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdWEI.Name = "LabelCmdWEI"
        Me.LabelCmdWEI.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdWEI.TabIndex = 36
        Me.LabelCmdWEI.Text = "WEI (Score)"
        Me.LabelCmdWEI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCmdTricks
        '
        Me.LabelCmdTricks.AutoSize = True
        Me.LabelCmdTricks.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdTricks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdTricks.ForeColor = System.Drawing.Color.White
        Me.LabelCmdTricks.Location = New System.Drawing.Point(3, 143)
        Me.LabelCmdTricks.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdTricks.Name = "LabelCmdTricks"
        Me.LabelCmdTricks.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdTricks.TabIndex = 35
        Me.LabelCmdTricks.Text = "Windows Tricks"
        Me.LabelCmdTricks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCmdRegEdit
        '
        Me.LabelCmdRegEdit.AutoSize = True
        Me.LabelCmdRegEdit.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdRegEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdRegEdit.ForeColor = System.Drawing.Color.White
        Me.LabelCmdRegEdit.Location = New System.Drawing.Point(3, 112)
        Me.LabelCmdRegEdit.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdRegEdit.Name = "LabelCmdRegEdit"
        Me.LabelCmdRegEdit.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdRegEdit.TabIndex = 34
        Me.LabelCmdRegEdit.Text = "Registry Editor"
        Me.LabelCmdRegEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCmdAddStartUp
        '
        Me.LabelCmdAddStartUp.AutoSize = True
        Me.LabelCmdAddStartUp.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdAddStartUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdAddStartUp.ForeColor = System.Drawing.Color.White
        Me.LabelCmdAddStartUp.Location = New System.Drawing.Point(3, 81)
        Me.LabelCmdAddStartUp.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdAddStartUp.Name = "LabelCmdAddStartUp"
        Me.LabelCmdAddStartUp.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdAddStartUp.TabIndex = 33
        Me.LabelCmdAddStartUp.Text = "Add StartUp"
        Me.LabelCmdAddStartUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCmdStartUp
        '
        Me.LabelCmdStartUp.AutoSize = True
        Me.LabelCmdStartUp.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdStartUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdStartUp.ForeColor = System.Drawing.Color.White
        Me.LabelCmdStartUp.Location = New System.Drawing.Point(3, 50)
        Me.LabelCmdStartUp.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdStartUp.Name = "LabelCmdStartUp"
        Me.LabelCmdStartUp.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdStartUp.TabIndex = 32
        Me.LabelCmdStartUp.Text = "Start Up Programs"
        Me.LabelCmdStartUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCmdPrograms
        '
        Me.LabelCmdPrograms.AutoSize = True
        Me.LabelCmdPrograms.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCmdPrograms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCmdPrograms.ForeColor = System.Drawing.Color.White
        Me.LabelCmdPrograms.Location = New System.Drawing.Point(3, 19)
        Me.LabelCmdPrograms.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelCmdPrograms.Name = "LabelCmdPrograms"
        Me.LabelCmdPrograms.Size = New System.Drawing.Size(120, 22)
        Me.LabelCmdPrograms.TabIndex = 31
        Me.LabelCmdPrograms.Text = "Installed Programs"
        Me.LabelCmdPrograms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelDisplayPerformance
        '
        Me.PanelDisplayPerformance.BackColor = System.Drawing.Color.Transparent
        Me.PanelDisplayPerformance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDisplayPerformance.Controls.Add(Me.Label8title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label7title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label6title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label5title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label4title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label3title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label2title)
        Me.PanelDisplayPerformance.Controls.Add(Me.Label1title)
        Me.PanelDisplayPerformance.Controls.Add(Me.LabelCMDProcess)
        Me.PanelDisplayPerformance.Controls.Add(Me.LabelCMDServices)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblRunnService)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblRunnProcess)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblRestartLasted)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblLogOnLasted)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblBootLasted)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblShutdownLasted)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblLastLogOn)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblLastBootUp)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblLastShtd)
        Me.PanelDisplayPerformance.Controls.Add(Me.LblLastShutdownCmd)
        Me.PanelDisplayPerformance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelDisplayPerformance.Location = New System.Drawing.Point(2, 18)
        Me.PanelDisplayPerformance.Name = "PanelDisplayPerformance"
        Me.PanelDisplayPerformance.Size = New System.Drawing.Size(856, 80)
        Me.PanelDisplayPerformance.TabIndex = 32
        '
        'Label8title
        '
        Me.Label8title.AutoSize = True
        Me.Label8title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label8title.Location = New System.Drawing.Point(520, 62)
        Me.Label8title.MaximumSize = New System.Drawing.Size(160, 13)
        Me.Label8title.MinimumSize = New System.Drawing.Size(160, 13)
        Me.Label8title.Name = "Label8title"
        Me.Label8title.Size = New System.Drawing.Size(160, 13)
        Me.Label8title.TabIndex = 11
        Me.Label8title.Text = "Restart (DesktopReady) lasted : "
        '
        'Label7title
        '
        Me.Label7title.AutoSize = True
        Me.Label7title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label7title.Location = New System.Drawing.Point(520, 43)
        Me.Label7title.MaximumSize = New System.Drawing.Size(160, 13)
        Me.Label7title.MinimumSize = New System.Drawing.Size(160, 13)
        Me.Label7title.Name = "Label7title"
        Me.Label7title.Size = New System.Drawing.Size(160, 13)
        Me.Label7title.TabIndex = 10
        Me.Label7title.Text = "User LogOn lasted : "
        '
        'Label6title
        '
        Me.Label6title.AutoSize = True
        Me.Label6title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label6title.Location = New System.Drawing.Point(520, 24)
        Me.Label6title.MaximumSize = New System.Drawing.Size(160, 13)
        Me.Label6title.MinimumSize = New System.Drawing.Size(160, 13)
        Me.Label6title.Name = "Label6title"
        Me.Label6title.Size = New System.Drawing.Size(160, 13)
        Me.Label6title.TabIndex = 9
        Me.Label6title.Text = "Windows Boot lasted : "
        '
        'Label5title
        '
        Me.Label5title.AutoSize = True
        Me.Label5title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label5title.Location = New System.Drawing.Point(520, 5)
        Me.Label5title.MaximumSize = New System.Drawing.Size(160, 13)
        Me.Label5title.MinimumSize = New System.Drawing.Size(160, 13)
        Me.Label5title.Name = "Label5title"
        Me.Label5title.Size = New System.Drawing.Size(160, 13)
        Me.Label5title.TabIndex = 8
        Me.Label5title.Text = "Windows Shutdown lasted : "
        '
        'Label4title
        '
        Me.Label4title.AutoSize = True
        Me.Label4title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label4title.Location = New System.Drawing.Point(8, 63)
        Me.Label4title.MaximumSize = New System.Drawing.Size(162, 13)
        Me.Label4title.MinimumSize = New System.Drawing.Size(162, 13)
        Me.Label4title.Name = "Label4title"
        Me.Label4title.Size = New System.Drawing.Size(162, 13)
        Me.Label4title.TabIndex = 3
        Me.Label4title.Text = "Last LogOn (DesktopReady) @ :"
        '
        'Label3title
        '
        Me.Label3title.AutoSize = True
        Me.Label3title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label3title.Location = New System.Drawing.Point(8, 44)
        Me.Label3title.MaximumSize = New System.Drawing.Size(162, 13)
        Me.Label3title.MinimumSize = New System.Drawing.Size(162, 13)
        Me.Label3title.Name = "Label3title"
        Me.Label3title.Size = New System.Drawing.Size(162, 13)
        Me.Label3title.TabIndex = 2
        Me.Label3title.Text = "Last Windows BootUp @ :"
        '
        'Label2title
        '
        Me.Label2title.AutoSize = True
        Me.Label2title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label2title.Location = New System.Drawing.Point(8, 25)
        Me.Label2title.MaximumSize = New System.Drawing.Size(162, 13)
        Me.Label2title.MinimumSize = New System.Drawing.Size(162, 13)
        Me.Label2title.Name = "Label2title"
        Me.Label2title.Size = New System.Drawing.Size(162, 13)
        Me.Label2title.TabIndex = 1
        Me.Label2title.Text = "Last Shutdown @ :"
        '
        'Label1title
        '
        Me.Label1title.AutoSize = True
        Me.Label1title.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1title.Location = New System.Drawing.Point(8, 6)
        Me.Label1title.MaximumSize = New System.Drawing.Size(162, 13)
        Me.Label1title.MinimumSize = New System.Drawing.Size(162, 13)
        Me.Label1title.Name = "Label1title"
        Me.Label1title.Size = New System.Drawing.Size(162, 13)
        Me.Label1title.TabIndex = 0
        Me.Label1title.Text = "Last Shutdown Command @ :"
        '
        'LabelCMDProcess
        '
        Me.LabelCMDProcess.AutoSize = True
        Me.LabelCMDProcess.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCMDProcess.ForeColor = System.Drawing.Color.White
        Me.LabelCMDProcess.Location = New System.Drawing.Point(373, 6)
        Me.LabelCMDProcess.MinimumSize = New System.Drawing.Size(110, 15)
        Me.LabelCMDProcess.Name = "LabelCMDProcess"
        Me.LabelCMDProcess.Size = New System.Drawing.Size(110, 15)
        Me.LabelCMDProcess.TabIndex = 16
        Me.LabelCMDProcess.Text = "Running Processes :"
        Me.LabelCMDProcess.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCMDServices
        '
        Me.LabelCMDServices.AutoSize = True
        Me.LabelCMDServices.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCMDServices.ForeColor = System.Drawing.Color.White
        Me.LabelCMDServices.Location = New System.Drawing.Point(373, 45)
        Me.LabelCMDServices.MinimumSize = New System.Drawing.Size(110, 15)
        Me.LabelCMDServices.Name = "LabelCMDServices"
        Me.LabelCMDServices.Size = New System.Drawing.Size(110, 15)
        Me.LabelCMDServices.TabIndex = 18
        Me.LabelCMDServices.Text = "Running Services :"
        Me.LabelCMDServices.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblRunnService
        '
        Me.LblRunnService.AutoSize = True
        Me.LblRunnService.BackColor = System.Drawing.Color.Transparent
        Me.LblRunnService.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRunnService.ForeColor = System.Drawing.Color.Orange
        Me.LblRunnService.Location = New System.Drawing.Point(373, 60)
        Me.LblRunnService.MaximumSize = New System.Drawing.Size(110, 13)
        Me.LblRunnService.MinimumSize = New System.Drawing.Size(110, 13)
        Me.LblRunnService.Name = "LblRunnService"
        Me.LblRunnService.Size = New System.Drawing.Size(110, 13)
        Me.LblRunnService.TabIndex = 19
        Me.LblRunnService.Text = "0"
        Me.LblRunnService.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblRunnProcess
        '
        Me.LblRunnProcess.AutoSize = True
        Me.LblRunnProcess.ForeColor = System.Drawing.Color.Orange
        Me.LblRunnProcess.Location = New System.Drawing.Point(373, 21)
        Me.LblRunnProcess.MaximumSize = New System.Drawing.Size(110, 13)
        Me.LblRunnProcess.MinimumSize = New System.Drawing.Size(110, 13)
        Me.LblRunnProcess.Name = "LblRunnProcess"
        Me.LblRunnProcess.Size = New System.Drawing.Size(110, 13)
        Me.LblRunnProcess.TabIndex = 17
        Me.LblRunnProcess.Text = "0"
        Me.LblRunnProcess.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblRestartLasted
        '
        Me.LblRestartLasted.AutoSize = True
        Me.LblRestartLasted.ForeColor = System.Drawing.Color.White
        Me.LblRestartLasted.Location = New System.Drawing.Point(669, 62)
        Me.LblRestartLasted.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblRestartLasted.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblRestartLasted.Name = "LblRestartLasted"
        Me.LblRestartLasted.Size = New System.Drawing.Size(180, 13)
        Me.LblRestartLasted.TabIndex = 15
        Me.LblRestartLasted.Text = "Not Available"
        Me.LblRestartLasted.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLogOnLasted
        '
        Me.LblLogOnLasted.AutoSize = True
        Me.LblLogOnLasted.ForeColor = System.Drawing.Color.White
        Me.LblLogOnLasted.Location = New System.Drawing.Point(669, 43)
        Me.LblLogOnLasted.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblLogOnLasted.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblLogOnLasted.Name = "LblLogOnLasted"
        Me.LblLogOnLasted.Size = New System.Drawing.Size(180, 13)
        Me.LblLogOnLasted.TabIndex = 14
        Me.LblLogOnLasted.Text = "Not Available"
        Me.LblLogOnLasted.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblBootLasted
        '
        Me.LblBootLasted.AutoSize = True
        Me.LblBootLasted.ForeColor = System.Drawing.Color.White
        Me.LblBootLasted.Location = New System.Drawing.Point(669, 24)
        Me.LblBootLasted.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblBootLasted.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblBootLasted.Name = "LblBootLasted"
        Me.LblBootLasted.Size = New System.Drawing.Size(180, 13)
        Me.LblBootLasted.TabIndex = 13
        Me.LblBootLasted.Text = "Not Available"
        Me.LblBootLasted.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblShutdownLasted
        '
        Me.LblShutdownLasted.AutoSize = True
        Me.LblShutdownLasted.ForeColor = System.Drawing.Color.White
        Me.LblShutdownLasted.Location = New System.Drawing.Point(669, 5)
        Me.LblShutdownLasted.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblShutdownLasted.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblShutdownLasted.Name = "LblShutdownLasted"
        Me.LblShutdownLasted.Size = New System.Drawing.Size(180, 13)
        Me.LblShutdownLasted.TabIndex = 12
        Me.LblShutdownLasted.Text = "Not Available"
        Me.LblShutdownLasted.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLastLogOn
        '
        Me.LblLastLogOn.AutoSize = True
        Me.LblLastLogOn.ForeColor = System.Drawing.Color.White
        Me.LblLastLogOn.Location = New System.Drawing.Point(169, 63)
        Me.LblLastLogOn.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblLastLogOn.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblLastLogOn.Name = "LblLastLogOn"
        Me.LblLastLogOn.Size = New System.Drawing.Size(180, 13)
        Me.LblLastLogOn.TabIndex = 7
        Me.LblLastLogOn.Text = "Not Available"
        Me.LblLastLogOn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLastBootUp
        '
        Me.LblLastBootUp.AutoSize = True
        Me.LblLastBootUp.ForeColor = System.Drawing.Color.White
        Me.LblLastBootUp.Location = New System.Drawing.Point(169, 44)
        Me.LblLastBootUp.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblLastBootUp.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblLastBootUp.Name = "LblLastBootUp"
        Me.LblLastBootUp.Size = New System.Drawing.Size(180, 13)
        Me.LblLastBootUp.TabIndex = 6
        Me.LblLastBootUp.Text = "Not Available"
        Me.LblLastBootUp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLastShtd
        '
        Me.LblLastShtd.AutoSize = True
        Me.LblLastShtd.ForeColor = System.Drawing.Color.White
        Me.LblLastShtd.Location = New System.Drawing.Point(169, 25)
        Me.LblLastShtd.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblLastShtd.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblLastShtd.Name = "LblLastShtd"
        Me.LblLastShtd.Size = New System.Drawing.Size(180, 13)
        Me.LblLastShtd.TabIndex = 5
        Me.LblLastShtd.Text = "Not Available"
        Me.LblLastShtd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblLastShutdownCmd
        '
        Me.LblLastShutdownCmd.AutoSize = True
        Me.LblLastShutdownCmd.ForeColor = System.Drawing.Color.White
        Me.LblLastShutdownCmd.Location = New System.Drawing.Point(169, 6)
        Me.LblLastShutdownCmd.MaximumSize = New System.Drawing.Size(180, 13)
        Me.LblLastShutdownCmd.MinimumSize = New System.Drawing.Size(180, 13)
        Me.LblLastShutdownCmd.Name = "LblLastShutdownCmd"
        Me.LblLastShutdownCmd.Size = New System.Drawing.Size(180, 13)
        Me.LblLastShutdownCmd.TabIndex = 4
        Me.LblLastShutdownCmd.Text = "Not Available"
        Me.LblLastShutdownCmd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelPerfTricks
        '
        Me.PanelPerfTricks.BackColor = System.Drawing.Color.Transparent
        Me.PanelPerfTricks.Controls.Add(Me.LblClearEventsLogs)
        Me.PanelPerfTricks.Controls.Add(Me.LblResetNotifyArea)
        Me.PanelPerfTricks.Controls.Add(Me.CbxNtfsDisable)
        Me.PanelPerfTricks.Controls.Add(Me.CbxUnloadDll)
        Me.PanelPerfTricks.Controls.Add(Me.CbxNoInternet)
        Me.PanelPerfTricks.Controls.Add(Me.CbxOwnership)
        Me.PanelPerfTricks.Controls.Add(Me.CbxNotepad)
        Me.PanelPerfTricks.Controls.Add(Me.CbxHibernat)
        Me.PanelPerfTricks.Location = New System.Drawing.Point(2, 99)
        Me.PanelPerfTricks.Name = "PanelPerfTricks"
        Me.PanelPerfTricks.Size = New System.Drawing.Size(856, 36)
        Me.PanelPerfTricks.TabIndex = 33
        '
        'LblClearEventsLogs
        '
        Me.LblClearEventsLogs.AutoSize = True
        Me.LblClearEventsLogs.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblClearEventsLogs.ForeColor = System.Drawing.Color.White
        Me.LblClearEventsLogs.Location = New System.Drawing.Point(774, 3)
        Me.LblClearEventsLogs.MaximumSize = New System.Drawing.Size(75, 30)
        Me.LblClearEventsLogs.MinimumSize = New System.Drawing.Size(75, 30)
        Me.LblClearEventsLogs.Name = "LblClearEventsLogs"
        Me.LblClearEventsLogs.Size = New System.Drawing.Size(75, 30)
        Me.LblClearEventsLogs.TabIndex = 7
        Me.LblClearEventsLogs.Text = " Clear All" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Events Logs"
        Me.LblClearEventsLogs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblResetNotifyArea
        '
        Me.LblResetNotifyArea.AutoSize = True
        Me.LblResetNotifyArea.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblResetNotifyArea.ForeColor = System.Drawing.Color.White
        Me.LblResetNotifyArea.Location = New System.Drawing.Point(626, 3)
        Me.LblResetNotifyArea.MaximumSize = New System.Drawing.Size(136, 30)
        Me.LblResetNotifyArea.MinimumSize = New System.Drawing.Size(136, 30)
        Me.LblResetNotifyArea.Name = "LblResetNotifyArea"
        Me.LblResetNotifyArea.Size = New System.Drawing.Size(136, 30)
        Me.LblResetNotifyArea.TabIndex = 6
        Me.LblResetNotifyArea.Text = "Reset the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notification Area Icons"
        Me.LblResetNotifyArea.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CbxNtfsDisable
        '
        Me.CbxNtfsDisable.AutoSize = True
        Me.CbxNtfsDisable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxNtfsDisable.ForeColor = System.Drawing.Color.White
        Me.CbxNtfsDisable.Location = New System.Drawing.Point(492, 3)
        Me.CbxNtfsDisable.Name = "CbxNtfsDisable"
        Me.CbxNtfsDisable.Size = New System.Drawing.Size(122, 30)
        Me.CbxNtfsDisable.TabIndex = 5
        Me.CbxNtfsDisable.Text = "NtfsDisable8dot3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "NameCreation"
        Me.CbxNtfsDisable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxNtfsDisable.UseVisualStyleBackColor = True
        '
        'CbxUnloadDll
        '
        Me.CbxUnloadDll.AutoSize = True
        Me.CbxUnloadDll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxUnloadDll.ForeColor = System.Drawing.Color.White
        Me.CbxUnloadDll.Location = New System.Drawing.Point(396, 3)
        Me.CbxUnloadDll.Name = "CbxUnloadDll"
        Me.CbxUnloadDll.Size = New System.Drawing.Size(84, 30)
        Me.CbxUnloadDll.TabIndex = 4
        Me.CbxUnloadDll.Text = "Always" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Unload Dll"
        Me.CbxUnloadDll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxUnloadDll.UseVisualStyleBackColor = True
        '
        'CbxNoInternet
        '
        Me.CbxNoInternet.AutoSize = True
        Me.CbxNoInternet.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxNoInternet.ForeColor = System.Drawing.Color.White
        Me.CbxNoInternet.Location = New System.Drawing.Point(293, 3)
        Me.CbxNoInternet.Name = "CbxNoInternet"
        Me.CbxNoInternet.Size = New System.Drawing.Size(91, 30)
        Me.CbxNoInternet.TabIndex = 3
        Me.CbxNoInternet.Text = "No Internet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OpenWith"
        Me.CbxNoInternet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxNoInternet.UseVisualStyleBackColor = True
        '
        'CbxOwnership
        '
        Me.CbxOwnership.AutoSize = True
        Me.CbxOwnership.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxOwnership.ForeColor = System.Drawing.Color.White
        Me.CbxOwnership.Location = New System.Drawing.Point(195, 3)
        Me.CbxOwnership.Name = "CbxOwnership"
        Me.CbxOwnership.Size = New System.Drawing.Size(86, 30)
        Me.CbxOwnership.TabIndex = 2
        Me.CbxOwnership.Text = "Take" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ownership"
        Me.CbxOwnership.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxOwnership.UseVisualStyleBackColor = True
        '
        'CbxNotepad
        '
        Me.CbxNotepad.AutoSize = True
        Me.CbxNotepad.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxNotepad.ForeColor = System.Drawing.Color.White
        Me.CbxNotepad.Location = New System.Drawing.Point(98, 3)
        Me.CbxNotepad.Name = "CbxNotepad"
        Me.CbxNotepad.Size = New System.Drawing.Size(85, 30)
        Me.CbxNotepad.TabIndex = 1
        Me.CbxNotepad.Text = "Open With" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Notepad"
        Me.CbxNotepad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxNotepad.UseVisualStyleBackColor = True
        '
        'CbxHibernat
        '
        Me.CbxHibernat.AutoSize = True
        Me.CbxHibernat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxHibernat.ForeColor = System.Drawing.Color.White
        Me.CbxHibernat.Location = New System.Drawing.Point(5, 3)
        Me.CbxHibernat.Name = "CbxHibernat"
        Me.CbxHibernat.Size = New System.Drawing.Size(81, 30)
        Me.CbxHibernat.TabIndex = 0
        Me.CbxHibernat.Text = "Hibernate" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "On"
        Me.CbxHibernat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CbxHibernat.UseVisualStyleBackColor = True
        '
        'LabelInfoHelp
        '
        Me.LabelInfoHelp.AutoSize = True
        Me.LabelInfoHelp.ForeColor = System.Drawing.Color.DimGray
        Me.LabelInfoHelp.Location = New System.Drawing.Point(0, 101)
        Me.LabelInfoHelp.MaximumSize = New System.Drawing.Size(727, 13)
        Me.LabelInfoHelp.MinimumSize = New System.Drawing.Size(727, 13)
        Me.LabelInfoHelp.Name = "LabelInfoHelp"
        Me.LabelInfoHelp.Size = New System.Drawing.Size(727, 13)
        Me.LabelInfoHelp.TabIndex = 34
        Me.LabelInfoHelp.Text = "Info"
        Me.LabelInfoHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDisplayWhat
        '
        Me.LabelDisplayWhat.AutoSize = True
        Me.LabelDisplayWhat.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDisplayWhat.ForeColor = System.Drawing.Color.White
        Me.LabelDisplayWhat.Location = New System.Drawing.Point(0, 121)
        Me.LabelDisplayWhat.MaximumSize = New System.Drawing.Size(727, 13)
        Me.LabelDisplayWhat.MinimumSize = New System.Drawing.Size(727, 13)
        Me.LabelDisplayWhat.Name = "LabelDisplayWhat"
        Me.LabelDisplayWhat.Size = New System.Drawing.Size(727, 13)
        Me.LabelDisplayWhat.TabIndex = 35
        Me.LabelDisplayWhat.Text = "Start Up Programs :"
        Me.LabelDisplayWhat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerProgress
        '
        Me.TimerProgress.Interval = 10
        '
        'TimerProcServ
        '
        Me.TimerProcServ.Interval = 1000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisableItemToolStripMenuItem, Me.OpenRegistryEditorToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(183, 48)
        '
        'DisableItemToolStripMenuItem
        '
        Me.DisableItemToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.DisableItemToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DisableItemToolStripMenuItem.Image = My.Resources.Resources.Disable
        Me.DisableItemToolStripMenuItem.Name = "DisableItemToolStripMenuItem"
        Me.DisableItemToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DisableItemToolStripMenuItem.Text = "Disable Item"
        '
        'OpenRegistryEditorToolStripMenuItem
        '
        Me.OpenRegistryEditorToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.OpenRegistryEditorToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.OpenRegistryEditorToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.OpenRegistryEditorToolStripMenuItem.Name = "OpenRegistryEditorToolStripMenuItem"
        Me.OpenRegistryEditorToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.OpenRegistryEditorToolStripMenuItem.Text = "Open Registry Editor"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UninstallProgramToolStripMenuItem, Me.LaunchRegEditToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(183, 48)
        '
        'UninstallProgramToolStripMenuItem
        '
        Me.UninstallProgramToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.UninstallProgramToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.UninstallProgramToolStripMenuItem.Image = My.Resources.Resources.UnInst
        Me.UninstallProgramToolStripMenuItem.Name = "UninstallProgramToolStripMenuItem"
        Me.UninstallProgramToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UninstallProgramToolStripMenuItem.Text = "Uninstall Program"
        '
        'LaunchRegEditToolStripMenuItem
        '
        Me.LaunchRegEditToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.LaunchRegEditToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.LaunchRegEditToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.LaunchRegEditToolStripMenuItem.Name = "LaunchRegEditToolStripMenuItem"
        Me.LaunchRegEditToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.LaunchRegEditToolStripMenuItem.Text = "Open Registry Editor"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopServiceToolStripMenuItem, Me.StartServiceToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(139, 48)
        '
        'StopServiceToolStripMenuItem
        '
        Me.StopServiceToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.StopServiceToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.StopServiceToolStripMenuItem.Image = My.Resources.Resources.Disable
        Me.StopServiceToolStripMenuItem.Name = "StopServiceToolStripMenuItem"
        Me.StopServiceToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StopServiceToolStripMenuItem.Text = "Stop Service"
        '
        'StartServiceToolStripMenuItem
        '
        Me.StartServiceToolStripMenuItem.BackColor = System.Drawing.Color.MintCream
        Me.StartServiceToolStripMenuItem.ForeColor = System.Drawing.Color.SeaGreen
        Me.StartServiceToolStripMenuItem.Image = My.Resources.Resources.ok
        Me.StartServiceToolStripMenuItem.Name = "StartServiceToolStripMenuItem"
        Me.StartServiceToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.StartServiceToolStripMenuItem.Text = "Start Service"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopProcessKillToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(175, 26)
        '
        'StopProcessKillToolStripMenuItem
        '
        Me.StopProcessKillToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.StopProcessKillToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.StopProcessKillToolStripMenuItem.Image = My.Resources.Resources.StopWatch
        Me.StopProcessKillToolStripMenuItem.Name = "StopProcessKillToolStripMenuItem"
        Me.StopProcessKillToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.StopProcessKillToolStripMenuItem.Text = "Stop Process ( Kill )"
        '
        'PanelMainPerformance
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelPerfTricks)
        Me.Controls.Add(Me.LabelDisplayWhat)
        Me.Controls.Add(Me.LabelInfoHelp)
        Me.Controls.Add(Me.PanelDisplayPerformance)
        Me.Controls.Add(Me.PanelCMDPerf)
        Me.Controls.Add(Me.DGVmPerformance)
        Me.MaximumSize = New System.Drawing.Size(860, 435)
        Me.MinimumSize = New System.Drawing.Size(860, 435)
        Me.Name = "PanelMainPerformance"
        Me.Size = New System.Drawing.Size(860, 435)
        CType(Me.DGVmPerformance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCMDPerf.ResumeLayout(False)
        Me.PanelCMDPerf.PerformLayout()
        Me.PanelPerfWEI.ResumeLayout(False)
        Me.PanelPerfWEI.PerformLayout()
        Me.PanelDisplayPerformance.ResumeLayout(False)
        Me.PanelDisplayPerformance.PerformLayout()
        Me.PanelPerfTricks.ResumeLayout(False)
        Me.PanelPerfTricks.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
