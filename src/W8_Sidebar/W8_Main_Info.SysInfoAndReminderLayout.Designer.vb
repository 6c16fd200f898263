Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.btnStorage.Location = New System.Drawing.Point(473, 12)
        Me.btnStorage.Name = "btnStorage"
        Me.btnStorage.Size = New System.Drawing.Size(270, 23)
        Me.btnStorage.TabIndex = 5
        Me.btnStorage.Text = "Select an item"
        Me.btnStorage.UseVisualStyleBackColor = True
        '
        'cmbxStorage
        '
        Me.cmbxStorage.BackColor = System.Drawing.Color.White
        Me.cmbxStorage.ForeColor = System.Drawing.Color.Black
        Me.cmbxStorage.FormattingEnabled = True
        Me.cmbxStorage.Items.AddRange(New Object() {"AutochkSetting", "CDROMDrive", "DiskDrive", "DiskDriveToDiskPartition", "DiskPartition", "DiskQuota", "FloppyDrive", "LogicalDisk", "LogicalDiskRootDirectory", "LogicalDiskToPartition", "MappedLogicalDisk", "PhysicalMedia", "QuotaSetting", "TapeDrive", "Volume", "VolumeQuotaSetting", "VolumeUserQuota"})
        Me.cmbxStorage.Location = New System.Drawing.Point(476, 13)
        Me.cmbxStorage.Name = "cmbxStorage"
        Me.cmbxStorage.Size = New System.Drawing.Size(265, 21)
        Me.cmbxStorage.TabIndex = 4
        '
        'chkDataStorage
        '
        Me.chkDataStorage.AutoSize = True
        Me.chkDataStorage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDataStorage.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkDataStorage.Location = New System.Drawing.Point(6, 15)
        Me.chkDataStorage.Name = "chkDataStorage"
        Me.chkDataStorage.Size = New System.Drawing.Size(178, 16)
        Me.chkDataStorage.TabIndex = 1
        Me.chkDataStorage.Text = "Do not display null value items"
        Me.chkDataStorage.UseVisualStyleBackColor = True
        '
        'lstStorage
        '
        Me.lstStorage.BackColor = System.Drawing.Color.Ivory
        Me.lstStorage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstStorage.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstStorage.ForeColor = System.Drawing.Color.Black
        Me.lstStorage.FullRowSelect = True
        Me.lstStorage.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstStorage.HideSelection = False
        Me.lstStorage.LabelWrap = False
        Me.lstStorage.Location = New System.Drawing.Point(0, 37)
        Me.lstStorage.MultiSelect = False
        Me.lstStorage.Name = "lstStorage"
        Me.lstStorage.OwnerDraw = True
        Me.lstStorage.Size = New System.Drawing.Size(760, 367)
        Me.lstStorage.TabIndex = 0
        Me.lstStorage.TileSize = New System.Drawing.Size(1, 1)
        Me.lstStorage.UseCompatibleStateImageBehavior = False
        Me.lstStorage.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "                  Value"
        Me.ColumnHeader4.Width = 580
        '
        'tabMemory
        '
        Me.tabMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabMemory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabMemory.Controls.Add(Me.btnMemory)
        Me.tabMemory.Controls.Add(Me.cmbxMemory)
        Me.tabMemory.Controls.Add(Me.chkMemory)
        Me.tabMemory.Controls.Add(Me.lstMemory)
        Me.tabMemory.Location = New System.Drawing.Point(98, 4)
        Me.tabMemory.Name = "tabMemory"
        Me.tabMemory.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMemory.Size = New System.Drawing.Size(760, 404)
        Me.tabMemory.TabIndex = 2
        Me.tabMemory.Text = "Memory"
        '
        'btnMemory
        '
        Me.btnMemory.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnMemory.FlatAppearance.BorderSize = 0
        Me.btnMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMemory.ForeColor = System.Drawing.Color.Orange
        Me.btnMemory.Location = New System.Drawing.Point(473, 12)
        Me.btnMemory.Name = "btnMemory"
        Me.btnMemory.Size = New System.Drawing.Size(270, 23)
        Me.btnMemory.TabIndex = 5
        Me.btnMemory.Text = "Select an item"
        Me.btnMemory.UseVisualStyleBackColor = True
        '
        'cmbxMemory
        '
        Me.cmbxMemory.BackColor = System.Drawing.Color.White
        Me.cmbxMemory.ForeColor = System.Drawing.Color.Black
        Me.cmbxMemory.FormattingEnabled = True
        Me.cmbxMemory.Items.AddRange(New Object() {"AssociatedProcessorMemory", "CacheMemory", "DeviceMemoryAddress", "MemoryArray", "MemoryArrayLocation", "MemoryDevice", "MemoryDeviceArray", "MemoryDeviceLocation", "PageFileSetting", "PageFileUsage", "PhysicalMemory", "PhysicalMemoryArray", "PhysicalMemoryLocation", "SMBIOSMemory", "SystemMemoryResource"})
        Me.cmbxMemory.Location = New System.Drawing.Point(476, 13)
        Me.cmbxMemory.Name = "cmbxMemory"
        Me.cmbxMemory.Size = New System.Drawing.Size(265, 21)
        Me.cmbxMemory.TabIndex = 4
        '
        'chkMemory
        '
        Me.chkMemory.AutoSize = True
        Me.chkMemory.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMemory.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkMemory.Location = New System.Drawing.Point(6, 15)
        Me.chkMemory.Name = "chkMemory"
        Me.chkMemory.Size = New System.Drawing.Size(178, 16)
        Me.chkMemory.TabIndex = 1
        Me.chkMemory.Text = "Do not display null value items"
        Me.chkMemory.UseVisualStyleBackColor = True
        '
        'lstMemory
        '
        Me.lstMemory.BackColor = System.Drawing.Color.Ivory
        Me.lstMemory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstMemory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lstMemory.ForeColor = System.Drawing.Color.Black
        Me.lstMemory.FullRowSelect = True
        Me.lstMemory.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstMemory.HideSelection = False
        Me.lstMemory.LabelWrap = False
        Me.lstMemory.Location = New System.Drawing.Point(0, 37)
        Me.lstMemory.MultiSelect = False
        Me.lstMemory.Name = "lstMemory"
        Me.lstMemory.OwnerDraw = True
        Me.lstMemory.Size = New System.Drawing.Size(760, 367)
        Me.lstMemory.TabIndex = 0
        Me.lstMemory.TileSize = New System.Drawing.Size(1, 1)
        Me.lstMemory.UseCompatibleStateImageBehavior = False
        Me.lstMemory.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 250
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "                  Value"
        Me.ColumnHeader6.Width = 580
        '
        'tabNetwork
        '
        Me.tabNetwork.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabNetwork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabNetwork.Controls.Add(Me.btnNetwork)
        Me.tabNetwork.Controls.Add(Me.cmbxNetwork)
        Me.tabNetwork.Controls.Add(Me.chkNetwork)
        Me.tabNetwork.Controls.Add(Me.lstNetwork)
        Me.tabNetwork.Location = New System.Drawing.Point(98, 4)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNetwork.Size = New System.Drawing.Size(760, 404)
        Me.tabNetwork.TabIndex = 3
        Me.tabNetwork.Text = "Network"
        '
        'btnNetwork
        '
        Me.btnNetwork.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnNetwork.FlatAppearance.BorderSize = 0
        Me.btnNetwork.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNetwork.ForeColor = System.Drawing.Color.Orange
        Me.btnNetwork.Location = New System.Drawing.Point(473, 12)
        Me.btnNetwork.Name = "btnNetwork"
        Me.btnNetwork.Size = New System.Drawing.Size(270, 23)
        Me.btnNetwork.TabIndex = 5
        Me.btnNetwork.Text = "Select an item"
        Me.btnNetwork.UseVisualStyleBackColor = True
        '
        'cmbxNetwork
        '
        Me.cmbxNetwork.BackColor = System.Drawing.Color.White
        Me.cmbxNetwork.ForeColor = System.Drawing.Color.Black
        Me.cmbxNetwork.FormattingEnabled = True
        Me.cmbxNetwork.Items.AddRange(New Object() {"ActiveRoute", "IP4PersistedRouteTable", "IP4RouteTable", "NetworkAdapter", "NetworkAdapterConfiguration", "NetworkAdapterSetting", "NetworkClient", "NetworkConnection", "NetworkLoginProfile", "NetworkProtocol", "NTDomain", "ProtocolBinding", "ServerConnection", "ServerSession", "Share", "SystemNetworkConnections"})
        Me.cmbxNetwork.Location = New System.Drawing.Point(476, 13)
        Me.cmbxNetwork.Name = "cmbxNetwork"
        Me.cmbxNetwork.Size = New System.Drawing.Size(265, 21)
        Me.cmbxNetwork.TabIndex = 4
        '
        'chkNetwork
        '
        Me.chkNetwork.AutoSize = True
        Me.chkNetwork.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNetwork.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkNetwork.Location = New System.Drawing.Point(6, 15)
        Me.chkNetwork.Name = "chkNetwork"
        Me.chkNetwork.Size = New System.Drawing.Size(178, 16)
        Me.chkNetwork.TabIndex = 1
        Me.chkNetwork.Text = "Do not display null value items"
        Me.chkNetwork.UseVisualStyleBackColor = True
        '
        'lstNetwork
        '
        Me.lstNetwork.BackColor = System.Drawing.Color.Ivory
        Me.lstNetwork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstNetwork.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstNetwork.ForeColor = System.Drawing.Color.Black
        Me.lstNetwork.FullRowSelect = True
        Me.lstNetwork.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstNetwork.HideSelection = False
        Me.lstNetwork.LabelWrap = False
        Me.lstNetwork.Location = New System.Drawing.Point(0, 37)
        Me.lstNetwork.MultiSelect = False
        Me.lstNetwork.Name = "lstNetwork"
        Me.lstNetwork.OwnerDraw = True
        Me.lstNetwork.Size = New System.Drawing.Size(760, 367)
        Me.lstNetwork.TabIndex = 0
        Me.lstNetwork.TileSize = New System.Drawing.Size(1, 1)
        Me.lstNetwork.UseCompatibleStateImageBehavior = False
        Me.lstNetwork.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Name"
        Me.ColumnHeader7.Width = 250
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "                  Value"
        Me.ColumnHeader8.Width = 580
        '
        'tabSystemInfo
        '
        Me.tabSystemInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabSystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabSystemInfo.Controls.Add(Me.btnSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.cmbxSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.chkSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.lstSystemInfo)
        Me.tabSystemInfo.Location = New System.Drawing.Point(98, 4)
        Me.tabSystemInfo.Name = "tabSystemInfo"
        Me.tabSystemInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSystemInfo.Size = New System.Drawing.Size(760, 404)
        Me.tabSystemInfo.TabIndex = 4
        Me.tabSystemInfo.Text = "System Info"
        '
        'btnSystemInfo
        '
        Me.btnSystemInfo.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnSystemInfo.FlatAppearance.BorderSize = 0
        Me.btnSystemInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSystemInfo.ForeColor = System.Drawing.Color.Orange
        Me.btnSystemInfo.Location = New System.Drawing.Point(473, 12)
        Me.btnSystemInfo.Name = "btnSystemInfo"
        Me.btnSystemInfo.Size = New System.Drawing.Size(270, 23)
        Me.btnSystemInfo.TabIndex = 5
        Me.btnSystemInfo.Text = "Select an item"
        Me.btnSystemInfo.UseVisualStyleBackColor = True
        '
        'cmbxSystemInfo
        '
        Me.cmbxSystemInfo.BackColor = System.Drawing.Color.White
        Me.cmbxSystemInfo.ForeColor = System.Drawing.Color.Black
        Me.cmbxSystemInfo.FormattingEnabled = True
        Me.cmbxSystemInfo.Items.AddRange(New Object() {"BootConfiguration", "ComputerSystem", "ComputerSystemProduct", "Desktop", "Environment", "LoadOrderGroup", "LocalTime", "NTEventlogFile", "OperatingSystem", "OSRecoveryConfiguration", "Process", "QuickFixEngineering", "Registry", "ScheduledJob", "Service", "StartupCommand", "SystemDriver", "TimeZone", "UTCTime", "WMISetting"})
        Me.cmbxSystemInfo.Location = New System.Drawing.Point(476, 13)
        Me.cmbxSystemInfo.Name = "cmbxSystemInfo"
        Me.cmbxSystemInfo.Size = New System.Drawing.Size(265, 21)
        Me.cmbxSystemInfo.TabIndex = 4
        '
        'chkSystemInfo
        '
        Me.chkSystemInfo.AutoSize = True
        Me.chkSystemInfo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSystemInfo.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkSystemInfo.Location = New System.Drawing.Point(6, 15)
        Me.chkSystemInfo.Name = "chkSystemInfo"
        Me.chkSystemInfo.Size = New System.Drawing.Size(178, 16)
        Me.chkSystemInfo.TabIndex = 1
        Me.chkSystemInfo.Text = "Do not display null value items"
        Me.chkSystemInfo.UseVisualStyleBackColor = True
        '
        'lstSystemInfo
        '
        Me.lstSystemInfo.BackColor = System.Drawing.Color.Ivory
        Me.lstSystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSystemInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lstSystemInfo.ForeColor = System.Drawing.Color.Black
        Me.lstSystemInfo.FullRowSelect = True
        Me.lstSystemInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstSystemInfo.HideSelection = False
        Me.lstSystemInfo.LabelWrap = False
        Me.lstSystemInfo.Location = New System.Drawing.Point(0, 37)
        Me.lstSystemInfo.MultiSelect = False
        Me.lstSystemInfo.Name = "lstSystemInfo"
        Me.lstSystemInfo.OwnerDraw = True
        Me.lstSystemInfo.Size = New System.Drawing.Size(760, 367)
        Me.lstSystemInfo.TabIndex = 0
        Me.lstSystemInfo.TileSize = New System.Drawing.Size(1, 1)
        Me.lstSystemInfo.UseCompatibleStateImageBehavior = False
        Me.lstSystemInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Name"
        Me.ColumnHeader9.Width = 250
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "                  Value"
        Me.ColumnHeader10.Width = 580
        '
        'tabUserAccount
        '
        Me.tabUserAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabUserAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabUserAccount.Controls.Add(Me.btnUserAccount)
        Me.tabUserAccount.Controls.Add(Me.cmbxUserAccount)
        Me.tabUserAccount.Controls.Add(Me.chkUserAccount)
        Me.tabUserAccount.Controls.Add(Me.lstUserAccount)
        Me.tabUserAccount.Location = New System.Drawing.Point(98, 4)
        Me.tabUserAccount.Name = "tabUserAccount"
        Me.tabUserAccount.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUserAccount.Size = New System.Drawing.Size(760, 404)
        Me.tabUserAccount.TabIndex = 5
        Me.tabUserAccount.Text = "User Account"
        '
        'btnUserAccount
        '
        Me.btnUserAccount.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnUserAccount.FlatAppearance.BorderSize = 0
        Me.btnUserAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserAccount.ForeColor = System.Drawing.Color.Orange
        Me.btnUserAccount.Location = New System.Drawing.Point(473, 12)
        Me.btnUserAccount.Name = "btnUserAccount"
        Me.btnUserAccount.Size = New System.Drawing.Size(270, 23)
        Me.btnUserAccount.TabIndex = 5
        Me.btnUserAccount.Text = "Select an item"
        Me.btnUserAccount.UseVisualStyleBackColor = True
        '
        'cmbxUserAccount
        '
        Me.cmbxUserAccount.BackColor = System.Drawing.Color.White
        Me.cmbxUserAccount.ForeColor = System.Drawing.Color.Black
        Me.cmbxUserAccount.FormattingEnabled = True
        Me.cmbxUserAccount.Items.AddRange(New Object() {"Account", "Group", "GroupUser", "LogonSession", "LogonSessionMappedDisk", "SystemAccount", "UserAccount", "UserDesktop"})
        Me.cmbxUserAccount.Location = New System.Drawing.Point(476, 13)
        Me.cmbxUserAccount.Name = "cmbxUserAccount"
        Me.cmbxUserAccount.Size = New System.Drawing.Size(265, 21)
        Me.cmbxUserAccount.TabIndex = 4
        '
        'chkUserAccount
        '
        Me.chkUserAccount.AutoSize = True
        Me.chkUserAccount.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserAccount.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkUserAccount.Location = New System.Drawing.Point(6, 15)
        Me.chkUserAccount.Name = "chkUserAccount"
        Me.chkUserAccount.Size = New System.Drawing.Size(178, 16)
        Me.chkUserAccount.TabIndex = 1
        Me.chkUserAccount.Text = "Do not display null value items"
        Me.chkUserAccount.UseVisualStyleBackColor = True
        '
        'lstUserAccount
        '
        Me.lstUserAccount.BackColor = System.Drawing.Color.Ivory
        Me.lstUserAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstUserAccount.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lstUserAccount.ForeColor = System.Drawing.Color.Black
        Me.lstUserAccount.FullRowSelect = True
        Me.lstUserAccount.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstUserAccount.HideSelection = False
        Me.lstUserAccount.LabelWrap = False
        Me.lstUserAccount.Location = New System.Drawing.Point(0, 37)
        Me.lstUserAccount.MultiSelect = False
        Me.lstUserAccount.Name = "lstUserAccount"
        Me.lstUserAccount.OwnerDraw = True
        Me.lstUserAccount.Size = New System.Drawing.Size(760, 367)
        Me.lstUserAccount.TabIndex = 0
        Me.lstUserAccount.TileSize = New System.Drawing.Size(1, 1)
        Me.lstUserAccount.UseCompatibleStateImageBehavior = False
        Me.lstUserAccount.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Name"
        Me.ColumnHeader11.Width = 250
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "                  Value"
        Me.ColumnHeader12.Width = 580
        '
        'tabDeveloper
        '
        Me.tabDeveloper.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabDeveloper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabDeveloper.Controls.Add(Me.btnDeveloper)
        Me.tabDeveloper.Controls.Add(Me.cmbxDeveloper)
        Me.tabDeveloper.Controls.Add(Me.chkDeveloper)
        Me.tabDeveloper.Controls.Add(Me.lstDeveloper)
        Me.tabDeveloper.Location = New System.Drawing.Point(98, 4)
        Me.tabDeveloper.Name = "tabDeveloper"
        Me.tabDeveloper.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeveloper.Size = New System.Drawing.Size(760, 404)
        Me.tabDeveloper.TabIndex = 6
        Me.tabDeveloper.Text = "Developer"
        '
        'btnDeveloper
        '
        Me.btnDeveloper.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnDeveloper.FlatAppearance.BorderSize = 0
        Me.btnDeveloper.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeveloper.ForeColor = System.Drawing.Color.Orange
        Me.btnDeveloper.Location = New System.Drawing.Point(473, 12)
        Me.btnDeveloper.Name = "btnDeveloper"
        Me.btnDeveloper.Size = New System.Drawing.Size(270, 23)
        Me.btnDeveloper.TabIndex = 5
        Me.btnDeveloper.Text = "Select an item"
        Me.btnDeveloper.UseVisualStyleBackColor = True
        '
        'cmbxDeveloper
        '
        Me.cmbxDeveloper.BackColor = System.Drawing.Color.White
        Me.cmbxDeveloper.ForeColor = System.Drawing.Color.Black
        Me.cmbxDeveloper.FormattingEnabled = True
        Me.cmbxDeveloper.Items.AddRange(New Object() {"ClassicCOMClass", "ClassicCOMClassSetting", "COMApplication", "COMClass", "ComponentCategory", "COMSetting", "DCOMApplication", "DCOMApplicationSetting", "ODBCDataSourceSpecification", "ODBCDriverSpecification", "ProgIDSpecification", "SoftwareElement", "SoftwareFeature", "Thread"})
        Me.cmbxDeveloper.Location = New System.Drawing.Point(476, 13)
        Me.cmbxDeveloper.Name = "cmbxDeveloper"
        Me.cmbxDeveloper.Size = New System.Drawing.Size(265, 21)
        Me.cmbxDeveloper.TabIndex = 4
        '
        'chkDeveloper
        '
        Me.chkDeveloper.AutoSize = True
        Me.chkDeveloper.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeveloper.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkDeveloper.Location = New System.Drawing.Point(6, 15)
        Me.chkDeveloper.Name = "chkDeveloper"
        Me.chkDeveloper.Size = New System.Drawing.Size(178, 16)
        Me.chkDeveloper.TabIndex = 1
        Me.chkDeveloper.Text = "Do not display null value items"
        Me.chkDeveloper.UseVisualStyleBackColor = True
        '
        'lstDeveloper
        '
        Me.lstDeveloper.BackColor = System.Drawing.Color.Ivory
        Me.lstDeveloper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDeveloper.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lstDeveloper.ForeColor = System.Drawing.Color.Black
        Me.lstDeveloper.FullRowSelect = True
        Me.lstDeveloper.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstDeveloper.HideSelection = False
        Me.lstDeveloper.LabelWrap = False
        Me.lstDeveloper.Location = New System.Drawing.Point(0, 37)
        Me.lstDeveloper.MultiSelect = False
        Me.lstDeveloper.Name = "lstDeveloper"
        Me.lstDeveloper.OwnerDraw = True
        Me.lstDeveloper.Size = New System.Drawing.Size(760, 367)
        Me.lstDeveloper.TabIndex = 0
        Me.lstDeveloper.TileSize = New System.Drawing.Size(1, 1)
        Me.lstDeveloper.UseCompatibleStateImageBehavior = False
        Me.lstDeveloper.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Name"
        Me.ColumnHeader13.Width = 250
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "                  Value"
        Me.ColumnHeader14.Width = 580
        '
        'TabPageReminder
        '
        Me.TabPageReminder.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageReminder.Controls.Add(Me.PanelRemSetNewTsk)
        Me.TabPageReminder.Controls.Add(Me.TskTransparentDimmer)
        Me.TabPageReminder.Controls.Add(Me.DGVTasks)
        Me.TabPageReminder.Controls.Add(Me.Label1)
        Me.TabPageReminder.Controls.Add(Me.Panel1)
        Me.TabPageReminder.ForeColor = System.Drawing.Color.White
        Me.TabPageReminder.Location = New System.Drawing.Point(4, 29)
        Me.TabPageReminder.Name = "TabPageReminder"
        Me.TabPageReminder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageReminder.Size = New System.Drawing.Size(862, 437)
        Me.TabPageReminder.TabIndex = 5
        Me.TabPageReminder.Text = "Reminder"
        '
        'PanelRemSetNewTsk
        '
        Me.PanelRemSetNewTsk.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.PanelRemSetNewTsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelDateTimeNOW)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelFinalizeTask)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelSetTskActions)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelSetTskMonthly)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelSetTskWeekky)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelREMPortDTPs)
        Me.PanelRemSetNewTsk.Controls.Add(Me.LabRemTitleSetNew)
        Me.PanelRemSetNewTsk.Controls.Add(Me.PanelRemCBxKindOf)
        Me.PanelRemSetNewTsk.Location = New System.Drawing.Point(460, 6)
        Me.PanelRemSetNewTsk.Name = "PanelRemSetNewTsk"
        Me.PanelRemSetNewTsk.Size = New System.Drawing.Size(396, 115)
        Me.PanelRemSetNewTsk.TabIndex = 16
        Me.PanelRemSetNewTsk.Visible = False
        '
        'PanelDateTimeNOW
        '
        Me.PanelDateTimeNOW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDateTimeNOW.Controls.Add(Me.LblTimeNow)
        Me.PanelDateTimeNOW.Controls.Add(Me.LblDateNow)
        Me.PanelDateTimeNOW.Location = New System.Drawing.Point(3, 204)
        Me.PanelDateTimeNOW.Name = "PanelDateTimeNOW"
        Me.PanelDateTimeNOW.Size = New System.Drawing.Size(388, 30)
        Me.PanelDateTimeNOW.TabIndex = 10
        '
        'LblTimeNow
        '
        Me.LblTimeNow.AutoSize = True
        Me.LblTimeNow.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblTimeNow.Location = New System.Drawing.Point(300, 8)
        Me.LblTimeNow.Name = "LblTimeNow"
        Me.LblTimeNow.Size = New System.Drawing.Size(63, 13)
        Me.LblTimeNow.TabIndex = 1
        Me.LblTimeNow.Text = "00:00:00"
        '
        'LblDateNow
        '
        Me.LblDateNow.AutoSize = True
        Me.LblDateNow.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblDateNow.Location = New System.Drawing.Point(18, 8)
        Me.LblDateNow.Name = "LblDateNow"
        Me.LblDateNow.Size = New System.Drawing.Size(35, 13)
        Me.LblDateNow.TabIndex = 0
        Me.LblDateNow.Text = "Date"
        '
        'PanelFinalizeTask
        '
        Me.PanelFinalizeTask.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFinalizeTask.Controls.Add(Me.LabelSchWarn)
        Me.PanelFinalizeTask.Controls.Add(Me.Label2)
        Me.PanelFinalizeTask.Controls.Add(Me.LblTryTSK)
        Me.PanelFinalizeTask.Controls.Add(Me.LBLSetNewOrEditedTsk)
        Me.PanelFinalizeTask.Controls.Add(Me.LabelCancelSetTsk)
        Me.PanelFinalizeTask.Controls.Add(Me.RichTextBoxTaskLab)
        Me.PanelFinalizeTask.Location = New System.Drawing.Point(3, 115)
        Me.PanelFinalizeTask.Name = "PanelFinalizeTask"
        Me.PanelFinalizeTask.Size = New System.Drawing.Size(388, 86)
        Me.PanelFinalizeTask.TabIndex = 9
        '
        'LabelSchWarn
        '
        Me.LabelSchWarn.AutoSize = True
        Me.LabelSchWarn.ForeColor = System.Drawing.Color.Red
        Me.LabelSchWarn.Location = New System.Drawing.Point(150, 2)
        Me.LabelSchWarn.Name = "LabelSchWarn"
        Me.LabelSchWarn.Size = New System.Drawing.Size(0, 13)
        Me.LabelSchWarn.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Task Label"
        '
        'LblTryTSK
        '
        Me.LblTryTSK.AutoSize = True
        Me.LblTryTSK.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblTryTSK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTryTSK.ForeColor = System.Drawing.Color.Silver
        Me.LblTryTSK.Location = New System.Drawing.Point(270, 7)
        Me.LblTryTSK.MaximumSize = New System.Drawing.Size(105, 21)
        Me.LblTryTSK.MinimumSize = New System.Drawing.Size(105, 21)
        Me.LblTryTSK.Name = "LblTryTSK"
        Me.LblTryTSK.Size = New System.Drawing.Size(105, 21)
        Me.LblTryTSK.TabIndex = 3
        Me.LblTryTSK.Text = "Test Task"
        Me.LblTryTSK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBLSetNewOrEditedTsk
        '
        Me.LBLSetNewOrEditedTsk.AutoSize = True
        Me.LBLSetNewOrEditedTsk.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LBLSetNewOrEditedTsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLSetNewOrEditedTsk.ForeColor = System.Drawing.Color.White
        Me.LBLSetNewOrEditedTsk.Location = New System.Drawing.Point(270, 32)
        Me.LBLSetNewOrEditedTsk.MaximumSize = New System.Drawing.Size(105, 21)
        Me.LBLSetNewOrEditedTsk.MinimumSize = New System.Drawing.Size(105, 21)
        Me.LBLSetNewOrEditedTsk.Name = "LBLSetNewOrEditedTsk"
        Me.LBLSetNewOrEditedTsk.Size = New System.Drawing.Size(105, 21)
        Me.LBLSetNewOrEditedTsk.TabIndex = 2
        Me.LBLSetNewOrEditedTsk.Text = "Save Task"
        Me.LBLSetNewOrEditedTsk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCancelSetTsk
        '
        Me.LabelCancelSetTsk.AutoSize = True
        Me.LabelCancelSetTsk.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCancelSetTsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCancelSetTsk.ForeColor = System.Drawing.Color.White
        Me.LabelCancelSetTsk.Location = New System.Drawing.Point(270, 57)
        Me.LabelCancelSetTsk.MaximumSize = New System.Drawing.Size(105, 21)
        Me.LabelCancelSetTsk.MinimumSize = New System.Drawing.Size(105, 21)
        Me.LabelCancelSetTsk.Name = "LabelCancelSetTsk"
        Me.LabelCancelSetTsk.Size = New System.Drawing.Size(105, 21)
        Me.LabelCancelSetTsk.TabIndex = 1
        Me.LabelCancelSetTsk.Text = "Cancel"
        Me.LabelCancelSetTsk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RichTextBoxTaskLab
        '
        Me.RichTextBoxTaskLab.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.RichTextBoxTaskLab.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBoxTaskLab.ForeColor = System.Drawing.Color.LightGray
        Me.RichTextBoxTaskLab.Location = New System.Drawing.Point(3, 18)
        Me.RichTextBoxTaskLab.Name = "RichTextBoxTaskLab"
        Me.RichTextBoxTaskLab.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxTaskLab.Size = New System.Drawing.Size(255, 62)
        Me.RichTextBoxTaskLab.TabIndex = 0
        '
        'PanelSetTskActions
        '
        Me.PanelSetTskActions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSetTskActions.Controls.Add(Me.LblTestSOUND)
        Me.PanelSetTskActions.Controls.Add(Me.LblSetTskBrwsSound)
        Me.PanelSetTskActions.Controls.Add(Me.LblSetTskBrwsPRG)
        Me.PanelSetTskActions.Controls.Add(Me.LblSetTskPlaySound)
        Me.PanelSetTskActions.Controls.Add(Me.LblSetTskOpenWeb)
        Me.PanelSetTskActions.Controls.Add(Me.LblSetTskRunPrg)
        Me.PanelSetTskActions.Controls.Add(Me.TBXTskPlaySound)
        Me.PanelSetTskActions.Controls.Add(Me.TBXTskOpenWEB)
        Me.PanelSetTskActions.Controls.Add(Me.TBXTskRunPRG)
        Me.PanelSetTskActions.Controls.Add(Me.LabelActionsTitle)
        Me.PanelSetTskActions.Location = New System.Drawing.Point(3, 205)
        Me.PanelSetTskActions.Name = "PanelSetTskActions"
        Me.PanelSetTskActions.Size = New System.Drawing.Size(388, 88)
        Me.PanelSetTskActions.TabIndex = 8
        '
        'LblTestSOUND
        '
        Me.LblTestSOUND.AutoSize = True
        Me.LblTestSOUND.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblTestSOUND.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTestSOUND.ForeColor = System.Drawing.Color.Silver
        Me.LblTestSOUND.Location = New System.Drawing.Point(336, 63)
        Me.LblTestSOUND.MaximumSize = New System.Drawing.Size(45, 21)
        Me.LblTestSOUND.MinimumSize = New System.Drawing.Size(45, 21)
        Me.LblTestSOUND.Name = "LblTestSOUND"
        Me.LblTestSOUND.Size = New System.Drawing.Size(45, 21)
        Me.LblTestSOUND.TabIndex = 9
        Me.LblTestSOUND.Text = "Test"
        Me.LblTestSOUND.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSetTskBrwsSound
        '
        Me.LblSetTskBrwsSound.AutoSize = True
        Me.LblSetTskBrwsSound.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblSetTskBrwsSound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSetTskBrwsSound.ForeColor = System.Drawing.Color.Silver
        Me.LblSetTskBrwsSound.Location = New System.Drawing.Point(280, 63)
        Me.LblSetTskBrwsSound.MaximumSize = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsSound.MinimumSize = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsSound.Name = "LblSetTskBrwsSound"
        Me.LblSetTskBrwsSound.Size = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsSound.TabIndex = 8
        Me.LblSetTskBrwsSound.Text = "Browse"
        Me.LblSetTskBrwsSound.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSetTskBrwsPRG
        '
        Me.LblSetTskBrwsPRG.AutoSize = True
        Me.LblSetTskBrwsPRG.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblSetTskBrwsPRG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSetTskBrwsPRG.ForeColor = System.Drawing.Color.Silver
        Me.LblSetTskBrwsPRG.Location = New System.Drawing.Point(280, 19)
        Me.LblSetTskBrwsPRG.MaximumSize = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsPRG.MinimumSize = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsPRG.Name = "LblSetTskBrwsPRG"
        Me.LblSetTskBrwsPRG.Size = New System.Drawing.Size(52, 21)
        Me.LblSetTskBrwsPRG.TabIndex = 7
        Me.LblSetTskBrwsPRG.Text = "Browse"
        Me.LblSetTskBrwsPRG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblSetTskPlaySound
        '
        Me.LblSetTskPlaySound.AutoSize = True
        Me.LblSetTskPlaySound.ForeColor = System.Drawing.Color.Silver
        Me.LblSetTskPlaySound.Location = New System.Drawing.Point(3, 67)
        Me.LblSetTskPlaySound.Name = "LblSetTskPlaySound"
        Me.LblSetTskPlaySound.Size = New System.Drawing.Size(80, 13)
        Me.LblSetTskPlaySound.TabIndex = 6
        Me.LblSetTskPlaySound.Text = "Play Sound"
        '
        'LblSetTskOpenWeb
        '
        Me.LblSetTskOpenWeb.AutoSize = True
        Me.LblSetTskOpenWeb.ForeColor = System.Drawing.Color.Silver
        Me.LblSetTskOpenWeb.Location = New System.Drawing.Point(3, 45)
        Me.LblSetTskOpenWeb.Name = "LblSetTskOpenWeb"
        Me.LblSetTskOpenWeb.Size = New System.Drawing.Size(80, 13)
        Me.LblSetTskOpenWeb.TabIndex = 5
        Me.LblSetTskOpenWeb.Text = "Open Web Page"
        '
        'LblSetTskRunPrg
        '
        Me.LblSetTskRunPrg.AutoSize = True
        Me.LblSetTskRunPrg.ForeColor = System.Drawing.Color.Silver
        Me.LblSetTskRunPrg.Location = New System.Drawing.Point(3, 23)
        Me.LblSetTskRunPrg.Name = "LblSetTskRunPrg"
        Me.LblSetTskRunPrg.Size = New System.Drawing.Size(80, 13)
        Me.LblSetTskRunPrg.TabIndex = 4
        Me.LblSetTskRunPrg.Text = "Run Program"
        '
        'TBXTskPlaySound
        '
        Me.TBXTskPlaySound.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.TBXTskPlaySound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBXTskPlaySound.ForeColor = System.Drawing.Color.LightGray
        Me.TBXTskPlaySound.Location = New System.Drawing.Point(105, 63)
        Me.TBXTskPlaySound.Name = "TBXTskPlaySound"
        Me.TBXTskPlaySound.Size = New System.Drawing.Size(170, 21)
        Me.TBXTskPlaySound.TabIndex = 3
        '
        'TBXTskOpenWEB
        '
        Me.TBXTskOpenWEB.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.TBXTskOpenWEB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBXTskOpenWEB.ForeColor = System.Drawing.Color.LightGray
        Me.TBXTskOpenWEB.Location = New System.Drawing.Point(105, 41)
        Me.TBXTskOpenWEB.Name = "TBXTskOpenWEB"
        Me.TBXTskOpenWEB.Size = New System.Drawing.Size(170, 21)
        Me.TBXTskOpenWEB.TabIndex = 2
        '
        'TBXTskRunPRG
        '
        Me.TBXTskRunPRG.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.TBXTskRunPRG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBXTskRunPRG.ForeColor = System.Drawing.Color.LightGray
        Me.TBXTskRunPRG.Location = New System.Drawing.Point(105, 19)
        Me.TBXTskRunPRG.Name = "TBXTskRunPRG"
        Me.TBXTskRunPRG.Size = New System.Drawing.Size(170, 21)
        Me.TBXTskRunPRG.TabIndex = 1
        '
        'LabelActionsTitle
        '
        Me.LabelActionsTitle.AutoSize = True
        Me.LabelActionsTitle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelActionsTitle.ForeColor = System.Drawing.Color.DimGray
        Me.LabelActionsTitle.Location = New System.Drawing.Point(3, 2)
        Me.LabelActionsTitle.Name = "LabelActionsTitle"
        Me.LabelActionsTitle.Size = New System.Drawing.Size(52, 13)
        Me.LabelActionsTitle.TabIndex = 0
        Me.LabelActionsTitle.Text = "Actions"
        '
        'PanelSetTskMonthly
        '
        Me.PanelSetTskMonthly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxDecember)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxNovember)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxOctober)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxSeptember)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxAugust)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxJuly)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxJune)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxMay)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxApril)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxMarch)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxFebruary)
        Me.PanelSetTskMonthly.Controls.Add(Me.CkBxJanuary)
        Me.PanelSetTskMonthly.Location = New System.Drawing.Point(3, 115)
        Me.PanelSetTskMonthly.Name = "PanelSetTskMonthly"
        Me.PanelSetTskMonthly.Size = New System.Drawing.Size(388, 84)
        Me.PanelSetTskMonthly.TabIndex = 7
        '
        'CkBxDecember
        '
        Me.CkBxDecember.AutoSize = True
        Me.CkBxDecember.ForeColor = System.Drawing.Color.Silver
        Me.CkBxDecember.Location = New System.Drawing.Point(289, 62)
        Me.CkBxDecember.Name = "CkBxDecember"
        Me.CkBxDecember.Size = New System.Drawing.Size(83, 17)
        Me.CkBxDecember.TabIndex = 14
        Me.CkBxDecember.Text = "December"
        Me.CkBxDecember.UseVisualStyleBackColor = True
        '
        'CkBxNovember
        '
        Me.CkBxNovember.AutoSize = True
        Me.CkBxNovember.ForeColor = System.Drawing.Color.Silver
        Me.CkBxNovember.Location = New System.Drawing.Point(289, 43)
        Me.CkBxNovember.Name = "CkBxNovember"
        Me.CkBxNovember.Size = New System.Drawing.Size(82, 17)
        Me.CkBxNovember.TabIndex = 13
        Me.CkBxNovember.Text = "November"
        Me.CkBxNovember.UseVisualStyleBackColor = True
        '
        'CkBxOctober
        '
        Me.CkBxOctober.AutoSize = True
        Me.CkBxOctober.ForeColor = System.Drawing.Color.Silver
        Me.CkBxOctober.Location = New System.Drawing.Point(289, 24)
        Me.CkBxOctober.Name = "CkBxOctober"
        Me.CkBxOctober.Size = New System.Drawing.Size(70, 17)
        Me.CkBxOctober.TabIndex = 12
        Me.CkBxOctober.Text = "October"
        Me.CkBxOctober.UseVisualStyleBackColor = True
        '
        'CkBxSeptember
        '
        Me.CkBxSeptember.AutoSize = True
        Me.CkBxSeptember.ForeColor = System.Drawing.Color.Silver
        Me.CkBxSeptember.Location = New System.Drawing.Point(289, 5)
        Me.CkBxSeptember.Name = "CkBxSeptember"
        Me.CkBxSeptember.Size = New System.Drawing.Size(87, 17)
        Me.CkBxSeptember.TabIndex = 11
        Me.CkBxSeptember.Text = "September"
        Me.CkBxSeptember.UseVisualStyleBackColor = True
        '
        'CkBxAugust
        '
        Me.CkBxAugust.AutoSize = True
        Me.CkBxAugust.ForeColor = System.Drawing.Color.Silver
    End Sub
End Class
End Namespace
