Namespace W8_Sidebar
Partial Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGVmCleaner = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanFilDirCleaner = New System.Windows.Forms.Panel()
        Me.CBxBackUpRegistry = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBCDeleteFilesForever = New System.Windows.Forms.CheckBox()
        Me.LabelCFoundBytes = New System.Windows.Forms.Label()
        Me.LabelCCleanFiles = New System.Windows.Forms.Label()
        Me.LabelCAnalyzeFiles = New System.Windows.Forms.Label()
        Me.LabelCRegistry = New System.Windows.Forms.Label()
        Me.LabelCFiles = New System.Windows.Forms.Label()
        Me.CBCEmptyRecycleBin = New System.Windows.Forms.CheckBox()
        Me.CBCClearClipboard = New System.Windows.Forms.CheckBox()
        Me.CBCTemporaryFiles = New System.Windows.Forms.CheckBox()
        Me.CBCDownloadedWindowsUpdates = New System.Windows.Forms.CheckBox()
        Me.CBCWindowsLogs = New System.Windows.Forms.CheckBox()
        Me.CBCErrorReports = New System.Windows.Forms.CheckBox()
        Me.CBCCookies = New System.Windows.Forms.CheckBox()
        Me.CBCHistory = New System.Windows.Forms.CheckBox()
        Me.CBCTemporaryInternetFiles = New System.Windows.Forms.CheckBox()
        Me.LabelCLNstopwatch = New System.Windows.Forms.Label()
        Me.LabelCleanerTitle = New System.Windows.Forms.Label()
        Me.ProgBarTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ErasserTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStripFiles = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripRegistry = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanCleanReg = New System.Windows.Forms.Panel()
        Me.LabelTBXRegMask = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblTimRegSrc = New System.Windows.Forms.Label()
        Me.LblEntriesFound = New System.Windows.Forms.Label()
        Me.LabelSearchReg = New System.Windows.Forms.Label()
        Me.LabelRestoreReg = New System.Windows.Forms.Label()
        Me.LabelBackUpReg = New System.Windows.Forms.Label()
        Me.TextBoxSearchReg = New System.Windows.Forms.TextBox()
        Me.CBxHKLM = New System.Windows.Forms.CheckBox()
        Me.CBxHKUS = New System.Windows.Forms.CheckBox()
        Me.CBxHKCR = New System.Windows.Forms.CheckBox()
        Me.CBxHKCU = New System.Windows.Forms.CheckBox()
        Me.TimerCheckThruRegistry = New System.Windows.Forms.Timer(Me.components)
        Me.OpFileDlgRestoreReg = New System.Windows.Forms.OpenFileDialog()
        Me.PanelWarningDeletion = New System.Windows.Forms.Panel()
        Me.LblEscapeWarn = New System.Windows.Forms.Label()
        Me.LblConfirmDelete = New System.Windows.Forms.Label()
        Me.LblWarn = New System.Windows.Forms.Label()
        Me.SPBar1 = New W8_Sidebar.SmoothProgressBar()
        CType(Me.DGVmCleaner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanFilDirCleaner.SuspendLayout()
        Me.ContextMenuStripFiles.SuspendLayout()
        Me.ContextMenuStripRegistry.SuspendLayout()
        Me.PanCleanReg.SuspendLayout()
        Me.PanelWarningDeletion.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVmCleaner
        '
        Me.DGVmCleaner.AllowUserToAddRows = False
        Me.DGVmCleaner.AllowUserToDeleteRows = False
        Me.DGVmCleaner.AllowUserToResizeColumns = False
        Me.DGVmCleaner.AllowUserToResizeRows = False
        Me.DGVmCleaner.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DGVmCleaner.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVmCleaner.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVmCleaner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVmCleaner.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DGVmCleaner.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVmCleaner.EnableHeadersVisualStyles = False
        Me.DGVmCleaner.GridColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.DGVmCleaner.Location = New System.Drawing.Point(0, 110)
        Me.DGVmCleaner.MultiSelect = False
        Me.DGVmCleaner.Name = "DGVmCleaner"
        Me.DGVmCleaner.ReadOnly = True
        Me.DGVmCleaner.RowHeadersVisible = False
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Transparent
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.LightGray
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DGVmCleaner.RowTemplate.ReadOnly = True
        Me.DGVmCleaner.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVmCleaner.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVmCleaner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVmCleaner.Size = New System.Drawing.Size(860, 315)
        Me.DGVmCleaner.TabIndex = 20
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "Directory / File   Name"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column1.Width = 545
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "   Last Modified Date"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 150
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "   Size"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'Column4
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "Size As Long"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        Me.Column4.Width = 130
        '
        'PanFilDirCleaner
        '
        Me.PanFilDirCleaner.Controls.Add(Me.CBxBackUpRegistry)
        Me.PanFilDirCleaner.Controls.Add(Me.Label3)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCDeleteFilesForever)
        Me.PanFilDirCleaner.Controls.Add(Me.LabelCFoundBytes)
        Me.PanFilDirCleaner.Controls.Add(Me.LabelCCleanFiles)
        Me.PanFilDirCleaner.Controls.Add(Me.LabelCAnalyzeFiles)
        Me.PanFilDirCleaner.Controls.Add(Me.LabelCRegistry)
        Me.PanFilDirCleaner.Controls.Add(Me.LabelCFiles)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCEmptyRecycleBin)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCClearClipboard)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCTemporaryFiles)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCDownloadedWindowsUpdates)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCWindowsLogs)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCErrorReports)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCCookies)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCHistory)
        Me.PanFilDirCleaner.Controls.Add(Me.CBCTemporaryInternetFiles)
        Me.PanFilDirCleaner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanFilDirCleaner.Location = New System.Drawing.Point(3, 39)
        Me.PanFilDirCleaner.MaximumSize = New System.Drawing.Size(855, 70)
        Me.PanFilDirCleaner.MinimumSize = New System.Drawing.Size(855, 70)
        Me.PanFilDirCleaner.Name = "PanFilDirCleaner"
        Me.PanFilDirCleaner.Size = New System.Drawing.Size(855, 70)
        Me.PanFilDirCleaner.TabIndex = 21
        '
        'CBxBackUpRegistry
        '
        Me.CBxBackUpRegistry.AutoSize = True
        Me.CBxBackUpRegistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBxBackUpRegistry.ForeColor = System.Drawing.Color.LightGray
        Me.CBxBackUpRegistry.Location = New System.Drawing.Point(565, 6)
        Me.CBxBackUpRegistry.Name = "CBxBackUpRegistry"
        Me.CBxBackUpRegistry.Size = New System.Drawing.Size(182, 17)
        Me.CBxBackUpRegistry.TabIndex = 32
        Me.CBxBackUpRegistry.Text = "BackUp Registry Before Deletion"
        Me.CBxBackUpRegistry.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(756, 4)
        Me.Label3.MaximumSize = New System.Drawing.Size(2, 60)
        Me.Label3.MinimumSize = New System.Drawing.Size(2, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(2, 60)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Label3"
        '
        'CBCDeleteFilesForever
        '
        Me.CBCDeleteFilesForever.AutoSize = True
        Me.CBCDeleteFilesForever.BackColor = System.Drawing.Color.Transparent
        Me.CBCDeleteFilesForever.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCDeleteFilesForever.ForeColor = System.Drawing.Color.Gray
        Me.CBCDeleteFilesForever.Location = New System.Drawing.Point(576, 6)
        Me.CBCDeleteFilesForever.Name = "CBCDeleteFilesForever"
        Me.CBCDeleteFilesForever.Size = New System.Drawing.Size(153, 17)
        Me.CBCDeleteFilesForever.TabIndex = 25
        Me.CBCDeleteFilesForever.Text = "Delete Files to Recycle Bin"
        Me.CBCDeleteFilesForever.UseVisualStyleBackColor = False
        '
        'LabelCFoundBytes
        '
        Me.LabelCFoundBytes.AutoSize = True
        Me.LabelCFoundBytes.BackColor = System.Drawing.Color.Transparent
        Me.LabelCFoundBytes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCFoundBytes.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelCFoundBytes.Location = New System.Drawing.Point(551, 24)
        Me.LabelCFoundBytes.MinimumSize = New System.Drawing.Size(200, 13)
        Me.LabelCFoundBytes.Name = "LabelCFoundBytes"
        Me.LabelCFoundBytes.Size = New System.Drawing.Size(200, 13)
        Me.LabelCFoundBytes.TabIndex = 30
        Me.LabelCFoundBytes.Text = "0 Bytes in 0 items"
        Me.LabelCFoundBytes.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCCleanFiles
        '
        Me.LabelCCleanFiles.AutoSize = True
        Me.LabelCCleanFiles.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCCleanFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCCleanFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCCleanFiles.ForeColor = System.Drawing.Color.White
        Me.LabelCCleanFiles.Location = New System.Drawing.Point(668, 41)
        Me.LabelCCleanFiles.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelCCleanFiles.Name = "LabelCCleanFiles"
        Me.LabelCCleanFiles.Size = New System.Drawing.Size(75, 22)
        Me.LabelCCleanFiles.TabIndex = 29
        Me.LabelCCleanFiles.Text = "Clean"
        Me.LabelCCleanFiles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCAnalyzeFiles
        '
        Me.LabelCAnalyzeFiles.AutoSize = True
        Me.LabelCAnalyzeFiles.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCAnalyzeFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCAnalyzeFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCAnalyzeFiles.ForeColor = System.Drawing.Color.White
        Me.LabelCAnalyzeFiles.Location = New System.Drawing.Point(565, 41)
        Me.LabelCAnalyzeFiles.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelCAnalyzeFiles.Name = "LabelCAnalyzeFiles"
        Me.LabelCAnalyzeFiles.Size = New System.Drawing.Size(75, 22)
        Me.LabelCAnalyzeFiles.TabIndex = 28
        Me.LabelCAnalyzeFiles.Text = "Analyze"
        Me.LabelCAnalyzeFiles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCRegistry
        '
        Me.LabelCRegistry.AutoSize = True
        Me.LabelCRegistry.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCRegistry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCRegistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCRegistry.ForeColor = System.Drawing.Color.White
        Me.LabelCRegistry.Location = New System.Drawing.Point(772, 41)
        Me.LabelCRegistry.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelCRegistry.Name = "LabelCRegistry"
        Me.LabelCRegistry.Size = New System.Drawing.Size(75, 22)
        Me.LabelCRegistry.TabIndex = 27
        Me.LabelCRegistry.Text = "Registry"
        Me.LabelCRegistry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCFiles
        '
        Me.LabelCFiles.AutoSize = True
        Me.LabelCFiles.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCFiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCFiles.ForeColor = System.Drawing.Color.White
        Me.LabelCFiles.Location = New System.Drawing.Point(772, 8)
        Me.LabelCFiles.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelCFiles.Name = "LabelCFiles"
        Me.LabelCFiles.Size = New System.Drawing.Size(75, 22)
        Me.LabelCFiles.TabIndex = 26
        Me.LabelCFiles.Text = "Files"
        Me.LabelCFiles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBCEmptyRecycleBin
        '
        Me.CBCEmptyRecycleBin.AutoSize = True
        Me.CBCEmptyRecycleBin.BackColor = System.Drawing.Color.Transparent
        Me.CBCEmptyRecycleBin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCEmptyRecycleBin.ForeColor = System.Drawing.Color.Gray
        Me.CBCEmptyRecycleBin.Location = New System.Drawing.Point(414, 47)
        Me.CBCEmptyRecycleBin.Name = "CBCEmptyRecycleBin"
        Me.CBCEmptyRecycleBin.Size = New System.Drawing.Size(115, 17)
        Me.CBCEmptyRecycleBin.TabIndex = 24
        Me.CBCEmptyRecycleBin.Text = "Empty Recycle Bin"
        Me.CBCEmptyRecycleBin.UseVisualStyleBackColor = False
        '
        'CBCClearClipboard
        '
        Me.CBCClearClipboard.AutoSize = True
        Me.CBCClearClipboard.BackColor = System.Drawing.Color.Transparent
        Me.CBCClearClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCClearClipboard.ForeColor = System.Drawing.Color.Gray
        Me.CBCClearClipboard.Location = New System.Drawing.Point(414, 26)
        Me.CBCClearClipboard.Name = "CBCClearClipboard"
        Me.CBCClearClipboard.Size = New System.Drawing.Size(97, 17)
        Me.CBCClearClipboard.TabIndex = 23
        Me.CBCClearClipboard.Text = "Clear Clipboard"
        Me.CBCClearClipboard.UseVisualStyleBackColor = False
        '
        'CBCTemporaryFiles
        '
        Me.CBCTemporaryFiles.AutoSize = True
        Me.CBCTemporaryFiles.BackColor = System.Drawing.Color.Transparent
        Me.CBCTemporaryFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCTemporaryFiles.ForeColor = System.Drawing.Color.Gray
        Me.CBCTemporaryFiles.Location = New System.Drawing.Point(414, 5)
        Me.CBCTemporaryFiles.Name = "CBCTemporaryFiles"
        Me.CBCTemporaryFiles.Size = New System.Drawing.Size(103, 17)
        Me.CBCTemporaryFiles.TabIndex = 22
        Me.CBCTemporaryFiles.Text = "Temporary  Files"
        Me.CBCTemporaryFiles.UseVisualStyleBackColor = False
        '
        'CBCDownloadedWindowsUpdates
        '
        Me.CBCDownloadedWindowsUpdates.AutoSize = True
        Me.CBCDownloadedWindowsUpdates.BackColor = System.Drawing.Color.Transparent
        Me.CBCDownloadedWindowsUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCDownloadedWindowsUpdates.ForeColor = System.Drawing.Color.Gray
        Me.CBCDownloadedWindowsUpdates.Location = New System.Drawing.Point(192, 47)
        Me.CBCDownloadedWindowsUpdates.Name = "CBCDownloadedWindowsUpdates"
        Me.CBCDownloadedWindowsUpdates.Size = New System.Drawing.Size(176, 17)
        Me.CBCDownloadedWindowsUpdates.TabIndex = 21
        Me.CBCDownloadedWindowsUpdates.Text = "Downloaded Windows Updates"
        Me.CBCDownloadedWindowsUpdates.UseVisualStyleBackColor = False
        '
        'CBCWindowsLogs
        '
        Me.CBCWindowsLogs.AutoSize = True
        Me.CBCWindowsLogs.BackColor = System.Drawing.Color.Transparent
        Me.CBCWindowsLogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCWindowsLogs.ForeColor = System.Drawing.Color.Gray
        Me.CBCWindowsLogs.Location = New System.Drawing.Point(192, 26)
        Me.CBCWindowsLogs.Name = "CBCWindowsLogs"
        Me.CBCWindowsLogs.Size = New System.Drawing.Size(96, 17)
        Me.CBCWindowsLogs.TabIndex = 20
        Me.CBCWindowsLogs.Text = "Windows Logs"
        Me.CBCWindowsLogs.UseVisualStyleBackColor = False
        '
        'CBCErrorReports
        '
        Me.CBCErrorReports.AutoSize = True
        Me.CBCErrorReports.BackColor = System.Drawing.Color.Transparent
        Me.CBCErrorReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCErrorReports.ForeColor = System.Drawing.Color.Gray
        Me.CBCErrorReports.Location = New System.Drawing.Point(192, 5)
        Me.CBCErrorReports.Name = "CBCErrorReports"
        Me.CBCErrorReports.Size = New System.Drawing.Size(88, 17)
        Me.CBCErrorReports.TabIndex = 19
        Me.CBCErrorReports.Text = "Error Reports"
        Me.CBCErrorReports.UseVisualStyleBackColor = False
        '
        'CBCCookies
        '
        Me.CBCCookies.AutoSize = True
        Me.CBCCookies.BackColor = System.Drawing.Color.Transparent
        Me.CBCCookies.ForeColor = System.Drawing.Color.Gray
        Me.CBCCookies.Location = New System.Drawing.Point(8, 47)
        Me.CBCCookies.Name = "CBCCookies"
        Me.CBCCookies.Size = New System.Drawing.Size(64, 17)
        Me.CBCCookies.TabIndex = 18
        Me.CBCCookies.Text = "Cookies"
        Me.CBCCookies.UseVisualStyleBackColor = False
        '
        'CBCHistory
        '
        Me.CBCHistory.AutoSize = True
        Me.CBCHistory.BackColor = System.Drawing.Color.Transparent
        Me.CBCHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCHistory.ForeColor = System.Drawing.Color.Gray
        Me.CBCHistory.Location = New System.Drawing.Point(8, 26)
        Me.CBCHistory.Name = "CBCHistory"
        Me.CBCHistory.Size = New System.Drawing.Size(58, 17)
        Me.CBCHistory.TabIndex = 17
        Me.CBCHistory.Text = "History"
        Me.CBCHistory.UseVisualStyleBackColor = False
        '
        'CBCTemporaryInternetFiles
        '
        Me.CBCTemporaryInternetFiles.AutoSize = True
        Me.CBCTemporaryInternetFiles.BackColor = System.Drawing.Color.Transparent
        Me.CBCTemporaryInternetFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCTemporaryInternetFiles.ForeColor = System.Drawing.Color.Gray
        Me.CBCTemporaryInternetFiles.Location = New System.Drawing.Point(8, 5)
        Me.CBCTemporaryInternetFiles.Name = "CBCTemporaryInternetFiles"
        Me.CBCTemporaryInternetFiles.Size = New System.Drawing.Size(139, 17)
        Me.CBCTemporaryInternetFiles.TabIndex = 16
        Me.CBCTemporaryInternetFiles.Text = "Temporary Internet Files"
        Me.CBCTemporaryInternetFiles.UseVisualStyleBackColor = False
        '
        'LabelCLNstopwatch
        '
        Me.LabelCLNstopwatch.AutoSize = True
        Me.LabelCLNstopwatch.BackColor = System.Drawing.Color.Transparent
        Me.LabelCLNstopwatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCLNstopwatch.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelCLNstopwatch.Location = New System.Drawing.Point(280, 17)
        Me.LabelCLNstopwatch.MaximumSize = New System.Drawing.Size(300, 13)
        Me.LabelCLNstopwatch.MinimumSize = New System.Drawing.Size(300, 13)
        Me.LabelCLNstopwatch.Name = "LabelCLNstopwatch"
        Me.LabelCLNstopwatch.Size = New System.Drawing.Size(300, 13)
        Me.LabelCLNstopwatch.TabIndex = 23
        Me.LabelCLNstopwatch.Text = "0':00'':00'''"
        Me.LabelCLNstopwatch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelCleanerTitle
        '
        Me.LabelCleanerTitle.AutoSize = True
        Me.LabelCleanerTitle.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCleanerTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCleanerTitle.ForeColor = System.Drawing.Color.White
        Me.LabelCleanerTitle.Location = New System.Drawing.Point(370, 2)
        Me.LabelCleanerTitle.Name = "LabelCleanerTitle"
        Me.LabelCleanerTitle.Size = New System.Drawing.Size(120, 13)
        Me.LabelCleanerTitle.TabIndex = 22
        Me.LabelCleanerTitle.Text = "Directory / Files Cleaner"
        Me.LabelCleanerTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ProgBarTimer
        '
        Me.ProgBarTimer.Interval = 10
        '
        'ErasserTimer
        '
        Me.ErasserTimer.Interval = 10
        '
        'ContextMenuStripFiles
        '
        Me.ContextMenuStripFiles.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedItemToolStripMenuItem})
        Me.ContextMenuStripFiles.Name = "ContextMenuStrip1"
        Me.ContextMenuStripFiles.Size = New System.Drawing.Size(182, 26)
        '
        'DeleteSelectedItemToolStripMenuItem
        '
        Me.DeleteSelectedItemToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DeleteSelectedItemToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DeleteSelectedItemToolStripMenuItem.Image = My.Resources.Resources.StopWatch
        Me.DeleteSelectedItemToolStripMenuItem.Name = "DeleteSelectedItemToolStripMenuItem"
        Me.DeleteSelectedItemToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.DeleteSelectedItemToolStripMenuItem.Text = "Delete Selected Item"
        '
        'ContextMenuStripRegistry
        '
        Me.ContextMenuStripRegistry.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedValueToolStripMenuItem})
        Me.ContextMenuStripRegistry.Name = "ContextMenuStrip2"
        Me.ContextMenuStripRegistry.Size = New System.Drawing.Size(187, 48)
        '
        'DeleteSelectedValueToolStripMenuItem
        '
        Me.DeleteSelectedValueToolStripMenuItem.BackColor = System.Drawing.Color.LightCyan
        Me.DeleteSelectedValueToolStripMenuItem.Image = My.Resources.Resources.StopWatch
        Me.DeleteSelectedValueToolStripMenuItem.Name = "DeleteSelectedValueToolStripMenuItem"
        Me.DeleteSelectedValueToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DeleteSelectedValueToolStripMenuItem.Text = "Delete Selected Value"
        '
        'PanCleanReg
        '
        Me.PanCleanReg.Controls.Add(Me.LabelTBXRegMask)
        Me.PanCleanReg.Controls.Add(Me.Label4)
        Me.PanCleanReg.Controls.Add(Me.LblTimRegSrc)
        Me.PanCleanReg.Controls.Add(Me.LblEntriesFound)
        Me.PanCleanReg.Controls.Add(Me.LabelSearchReg)
        Me.PanCleanReg.Controls.Add(Me.LabelRestoreReg)
        Me.PanCleanReg.Controls.Add(Me.LabelBackUpReg)
        Me.PanCleanReg.Controls.Add(Me.TextBoxSearchReg)
        Me.PanCleanReg.Controls.Add(Me.CBxHKLM)
        Me.PanCleanReg.Controls.Add(Me.CBxHKUS)
        Me.PanCleanReg.Controls.Add(Me.CBxHKCR)
        Me.PanCleanReg.Controls.Add(Me.CBxHKCU)
        Me.PanCleanReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanCleanReg.Location = New System.Drawing.Point(3, 39)
        Me.PanCleanReg.MaximumSize = New System.Drawing.Size(557, 70)
        Me.PanCleanReg.MinimumSize = New System.Drawing.Size(557, 70)
        Me.PanCleanReg.Name = "PanCleanReg"
        Me.PanCleanReg.Size = New System.Drawing.Size(557, 70)
        Me.PanCleanReg.TabIndex = 25
        '
        'LabelTBXRegMask
        '
        Me.LabelTBXRegMask.AutoSize = True
        Me.LabelTBXRegMask.BackColor = System.Drawing.Color.Transparent
        Me.LabelTBXRegMask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.LabelTBXRegMask.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelTBXRegMask.ForeColor = System.Drawing.Color.DimGray
        Me.LabelTBXRegMask.Location = New System.Drawing.Point(175, 14)
        Me.LabelTBXRegMask.Name = "LabelTBXRegMask"
        Me.LabelTBXRegMask.Size = New System.Drawing.Size(192, 13)
        Me.LabelTBXRegMask.TabIndex = 35
        Me.LabelTBXRegMask.Text = "Enter:  Key name, Value name or Value"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(549, 4)
        Me.Label4.MaximumSize = New System.Drawing.Size(2, 60)
        Me.Label4.MinimumSize = New System.Drawing.Size(2, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(2, 60)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Label4"
        '
        'LblTimRegSrc
        '
        Me.LblTimRegSrc.AutoSize = True
        Me.LblTimRegSrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTimRegSrc.ForeColor = System.Drawing.Color.DarkGray
        Me.LblTimRegSrc.Location = New System.Drawing.Point(243, 51)
        Me.LblTimRegSrc.MinimumSize = New System.Drawing.Size(140, 13)
        Me.LblTimRegSrc.Name = "LblTimRegSrc"
        Me.LblTimRegSrc.Size = New System.Drawing.Size(140, 13)
        Me.LblTimRegSrc.TabIndex = 33
        Me.LblTimRegSrc.Text = "00:00:00:000"
        Me.LblTimRegSrc.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblEntriesFound
        '
        Me.LblEntriesFound.AutoSize = True
        Me.LblEntriesFound.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEntriesFound.ForeColor = System.Drawing.Color.LightGray
        Me.LblEntriesFound.Location = New System.Drawing.Point(243, 36)
        Me.LblEntriesFound.MinimumSize = New System.Drawing.Size(140, 13)
        Me.LblEntriesFound.Name = "LblEntriesFound"
        Me.LblEntriesFound.Size = New System.Drawing.Size(140, 13)
        Me.LblEntriesFound.TabIndex = 32
        Me.LblEntriesFound.Text = "0 entries found"
        Me.LblEntriesFound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSearchReg
        '
        Me.LabelSearchReg.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelSearchReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSearchReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSearchReg.ForeColor = System.Drawing.Color.White
        Me.LabelSearchReg.Location = New System.Drawing.Point(151, 41)
        Me.LabelSearchReg.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelSearchReg.Name = "LabelSearchReg"
        Me.LabelSearchReg.Size = New System.Drawing.Size(75, 22)
        Me.LabelSearchReg.TabIndex = 31
        Me.LabelSearchReg.Text = "Search"
        Me.LabelSearchReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelRestoreReg
        '
        Me.LabelRestoreReg.AutoSize = True
        Me.LabelRestoreReg.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelRestoreReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRestoreReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRestoreReg.ForeColor = System.Drawing.Color.White
        Me.LabelRestoreReg.Location = New System.Drawing.Point(407, 41)
        Me.LabelRestoreReg.MaximumSize = New System.Drawing.Size(127, 22)
        Me.LabelRestoreReg.MinimumSize = New System.Drawing.Size(127, 22)
        Me.LabelRestoreReg.Name = "LabelRestoreReg"
        Me.LabelRestoreReg.Size = New System.Drawing.Size(127, 22)
        Me.LabelRestoreReg.TabIndex = 30
        Me.LabelRestoreReg.Text = "Restore Deleted Registry"
        Me.LabelRestoreReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelBackUpReg
        '
        Me.LabelBackUpReg.AutoSize = True
        Me.LabelBackUpReg.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelBackUpReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelBackUpReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelBackUpReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBackUpReg.ForeColor = System.Drawing.Color.White
        Me.LabelBackUpReg.Location = New System.Drawing.Point(410, 11)
        Me.LabelBackUpReg.MaximumSize = New System.Drawing.Size(120, 22)
        Me.LabelBackUpReg.MinimumSize = New System.Drawing.Size(120, 22)
        Me.LabelBackUpReg.Name = "LabelBackUpReg"
        Me.LabelBackUpReg.Size = New System.Drawing.Size(120, 22)
        Me.LabelBackUpReg.TabIndex = 29
        Me.LabelBackUpReg.Text = "BackUp Listed Registry"
        Me.LabelBackUpReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSearchReg
        '
        Me.TextBoxSearchReg.BackColor = System.Drawing.Color.Black
        Me.TextBoxSearchReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSearchReg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBoxSearchReg.ForeColor = System.Drawing.Color.Silver
        Me.TextBoxSearchReg.Location = New System.Drawing.Point(151, 11)
        Me.TextBoxSearchReg.Name = "TextBoxSearchReg"
        Me.TextBoxSearchReg.Size = New System.Drawing.Size(235, 21)
        Me.TextBoxSearchReg.TabIndex = 18
        Me.TextBoxSearchReg.TabStop = False
        '
        'CBxHKLM
        '
        Me.CBxHKLM.AutoSize = True
        Me.CBxHKLM.Checked = True
        Me.CBxHKLM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBxHKLM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBxHKLM.ForeColor = System.Drawing.Color.LightGray
        Me.CBxHKLM.Location = New System.Drawing.Point(72, 42)
        Me.CBxHKLM.Name = "CBxHKLM"
        Me.CBxHKLM.Size = New System.Drawing.Size(56, 17)
        Me.CBxHKLM.TabIndex = 3
        Me.CBxHKLM.Text = "HKLM"
        Me.CBxHKLM.UseVisualStyleBackColor = True
        '
        'CBxHKUS
        '
        Me.CBxHKUS.AutoSize = True
        Me.CBxHKUS.Checked = True
        Me.CBxHKUS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBxHKUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBxHKUS.ForeColor = System.Drawing.Color.LightGray
        Me.CBxHKUS.Location = New System.Drawing.Point(72, 14)
        Me.CBxHKUS.Name = "CBxHKUS"
        Me.CBxHKUS.Size = New System.Drawing.Size(56, 17)
        Me.CBxHKUS.TabIndex = 2
        Me.CBxHKUS.Text = "HKUS"
        Me.CBxHKUS.UseVisualStyleBackColor = True
        '
        'CBxHKCR
        '
        Me.CBxHKCR.AutoSize = True
        Me.CBxHKCR.Checked = True
        Me.CBxHKCR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBxHKCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBxHKCR.ForeColor = System.Drawing.Color.LightGray
        Me.CBxHKCR.Location = New System.Drawing.Point(6, 42)
        Me.CBxHKCR.Name = "CBxHKCR"
        Me.CBxHKCR.Size = New System.Drawing.Size(56, 17)
        Me.CBxHKCR.TabIndex = 1
        Me.CBxHKCR.Text = "HKCR"
        Me.CBxHKCR.UseVisualStyleBackColor = True
        '
        'CBxHKCU
        '
        Me.CBxHKCU.AutoSize = True
        Me.CBxHKCU.Checked = True
        Me.CBxHKCU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBxHKCU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBxHKCU.ForeColor = System.Drawing.Color.LightGray
        Me.CBxHKCU.Location = New System.Drawing.Point(6, 14)
        Me.CBxHKCU.Name = "CBxHKCU"
        Me.CBxHKCU.Size = New System.Drawing.Size(56, 17)
        Me.CBxHKCU.TabIndex = 0
        Me.CBxHKCU.Text = "HKCU"
        Me.CBxHKCU.UseVisualStyleBackColor = True
        '
        'TimerCheckThruRegistry
        '
        Me.TimerCheckThruRegistry.Interval = 10
        '
        'OpFileDlgRestoreReg
        '
        Me.OpFileDlgRestoreReg.FileName = "OpFileDlgRestoreReg"
        '
        'PanelWarningDeletion
        '
        Me.PanelWarningDeletion.Controls.Add(Me.LblEscapeWarn)
        Me.PanelWarningDeletion.Controls.Add(Me.LblConfirmDelete)
        Me.PanelWarningDeletion.Controls.Add(Me.LblWarn)
        Me.PanelWarningDeletion.Location = New System.Drawing.Point(5, 16)
        Me.PanelWarningDeletion.Name = "PanelWarningDeletion"
        Me.PanelWarningDeletion.Size = New System.Drawing.Size(850, 15)
        Me.PanelWarningDeletion.TabIndex = 26
        '
        'LblEscapeWarn
        '
        Me.LblEscapeWarn.AutoSize = True
        Me.LblEscapeWarn.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblEscapeWarn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEscapeWarn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEscapeWarn.ForeColor = System.Drawing.Color.White
        Me.LblEscapeWarn.Location = New System.Drawing.Point(777, 0)
        Me.LblEscapeWarn.MinimumSize = New System.Drawing.Size(60, 13)
        Me.LblEscapeWarn.Name = "LblEscapeWarn"
        Me.LblEscapeWarn.Size = New System.Drawing.Size(60, 15)
        Me.LblEscapeWarn.TabIndex = 2
        Me.LblEscapeWarn.Text = "Cancel"
        Me.LblEscapeWarn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblConfirmDelete
        '
        Me.LblConfirmDelete.AutoSize = True
        Me.LblConfirmDelete.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblConfirmDelete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblConfirmDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblConfirmDelete.ForeColor = System.Drawing.Color.White
        Me.LblConfirmDelete.Location = New System.Drawing.Point(13, 0)
        Me.LblConfirmDelete.MinimumSize = New System.Drawing.Size(60, 13)
        Me.LblConfirmDelete.Name = "LblConfirmDelete"
        Me.LblConfirmDelete.Size = New System.Drawing.Size(60, 15)
        Me.LblConfirmDelete.TabIndex = 1
        Me.LblConfirmDelete.Text = "Delete"
        Me.LblConfirmDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblWarn
        '
        Me.LblWarn.AutoSize = True
        Me.LblWarn.BackColor = System.Drawing.Color.DarkRed
        Me.LblWarn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWarn.ForeColor = System.Drawing.Color.White
        Me.LblWarn.Location = New System.Drawing.Point(85, 1)
        Me.LblWarn.Name = "LblWarn"
        Me.LblWarn.Size = New System.Drawing.Size(681, 13)
        Me.LblWarn.TabIndex = 0
        Me.LblWarn.Text = "WARNING !  These Registry Keys are the result of your own search, they are not in" & _
    "valid keys !  If you know what are you doing, press ""Delete"""
        '
        'SPBar1
        '
        Me.SPBar1.Location = New System.Drawing.Point(3, 33)
        Me.SPBar1.Maximum = 100
        Me.SPBar1.Minimum = 0
        Me.SPBar1.Name = "SPBar1"
        Me.SPBar1.ProgressBarColor = System.Drawing.Color.Red
        Me.SPBar1.Size = New System.Drawing.Size(855, 2)
        Me.SPBar1.TabIndex = 24
        Me.SPBar1.Value = 0
        '
        'PanelMainCleaner
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelWarningDeletion)
        Me.Controls.Add(Me.PanCleanReg)
        Me.Controls.Add(Me.SPBar1)
        Me.Controls.Add(Me.LabelCLNstopwatch)
        Me.Controls.Add(Me.LabelCleanerTitle)
        Me.Controls.Add(Me.PanFilDirCleaner)
        Me.Controls.Add(Me.DGVmCleaner)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximumSize = New System.Drawing.Size(860, 435)
        Me.MinimumSize = New System.Drawing.Size(860, 435)
        Me.Name = "PanelMainCleaner"
        Me.Size = New System.Drawing.Size(860, 435)
        CType(Me.DGVmCleaner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanFilDirCleaner.ResumeLayout(False)
        Me.PanFilDirCleaner.PerformLayout()
        Me.ContextMenuStripFiles.ResumeLayout(False)
        Me.ContextMenuStripRegistry.ResumeLayout(False)
        Me.PanCleanReg.ResumeLayout(False)
        Me.PanCleanReg.PerformLayout()
        Me.PanelWarningDeletion.ResumeLayout(False)
        Me.PanelWarningDeletion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
