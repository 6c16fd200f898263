Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MySysInfos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MySysInfos))
        Me.errLbl = New System.Windows.Forms.Label()
        Me.LabelWait = New System.Windows.Forms.Label()
        Me.LabelMyAppName = New System.Windows.Forms.Label()
        Me.LabelProgrammer = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonCloseWmi = New System.Windows.Forms.Button()
        Me.ButtonStopSearch = New System.Windows.Forms.Button()
        Me.TimerForceStopTHR = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWatchButtons = New System.Windows.Forms.Timer(Me.components)
        Me.MainTabControlVertical = New Gadget1.TabControlVertical()
        Me.tabHardware = New System.Windows.Forms.TabPage()
        Me.btnHardware = New System.Windows.Forms.Button()
        Me.chkHardware = New System.Windows.Forms.CheckBox()
        Me.cmbxHardware = New System.Windows.Forms.ComboBox()
        Me.lstDisplayHardware = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabStorage = New System.Windows.Forms.TabPage()
        Me.btnStorage = New System.Windows.Forms.Button()
        Me.chkDataStorage = New System.Windows.Forms.CheckBox()
        Me.cmbxStorage = New System.Windows.Forms.ComboBox()
        Me.lstStorage = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabMemory = New System.Windows.Forms.TabPage()
        Me.btnMemory = New System.Windows.Forms.Button()
        Me.chkMemory = New System.Windows.Forms.CheckBox()
        Me.cmbxMemory = New System.Windows.Forms.ComboBox()
        Me.lstMemory = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabNetwork = New System.Windows.Forms.TabPage()
        Me.btnNetwork = New System.Windows.Forms.Button()
        Me.chkNetwork = New System.Windows.Forms.CheckBox()
        Me.cmbxNetwork = New System.Windows.Forms.ComboBox()
        Me.lstNetwork = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabSystemInfo = New System.Windows.Forms.TabPage()
        Me.btnSystemInfo = New System.Windows.Forms.Button()
        Me.chkSystemInfo = New System.Windows.Forms.CheckBox()
        Me.cmbxSystemInfo = New System.Windows.Forms.ComboBox()
        Me.lstSystemInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabUserAccount = New System.Windows.Forms.TabPage()
        Me.btnUserAccount = New System.Windows.Forms.Button()
        Me.chkUserAccount = New System.Windows.Forms.CheckBox()
        Me.cmbxUserAccount = New System.Windows.Forms.ComboBox()
        Me.lstUserAccount = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabDeveloper = New System.Windows.Forms.TabPage()
        Me.btnDeveloper = New System.Windows.Forms.Button()
        Me.chkDeveloper = New System.Windows.Forms.CheckBox()
        Me.cmbxDeveloper = New System.Windows.Forms.ComboBox()
        Me.lstDeveloper = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MainTabControlVertical.SuspendLayout()
        Me.tabHardware.SuspendLayout()
        Me.tabStorage.SuspendLayout()
        Me.tabMemory.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.tabSystemInfo.SuspendLayout()
        Me.tabUserAccount.SuspendLayout()
        Me.tabDeveloper.SuspendLayout()
        Me.SuspendLayout()
        '
        'errLbl
        '
        Me.errLbl.AutoSize = True
        Me.errLbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.errLbl.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.errLbl.ForeColor = System.Drawing.Color.Turquoise
        Me.errLbl.Location = New System.Drawing.Point(122, 33)
        Me.errLbl.MaximumSize = New System.Drawing.Size(650, 12)
        Me.errLbl.MinimumSize = New System.Drawing.Size(650, 12)
        Me.errLbl.Name = "errLbl"
        Me.errLbl.Size = New System.Drawing.Size(650, 12)
        Me.errLbl.TabIndex = 5
        Me.errLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelWait
        '
        Me.LabelWait.AutoSize = True
        Me.LabelWait.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.LabelWait.ForeColor = System.Drawing.Color.OrangeRed
        Me.LabelWait.Location = New System.Drawing.Point(402, 51)
        Me.LabelWait.MinimumSize = New System.Drawing.Size(75, 13)
        Me.LabelWait.Name = "LabelWait"
        Me.LabelWait.Size = New System.Drawing.Size(75, 13)
        Me.LabelWait.TabIndex = 6
        Me.LabelWait.Text = "Wait..."
        Me.LabelWait.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMyAppName
        '
        Me.LabelMyAppName.AutoSize = True
        Me.LabelMyAppName.BackColor = System.Drawing.Color.Transparent
        Me.LabelMyAppName.ForeColor = System.Drawing.Color.White
        Me.LabelMyAppName.Location = New System.Drawing.Point(28, 7)
        Me.LabelMyAppName.Name = "LabelMyAppName"
        Me.LabelMyAppName.Size = New System.Drawing.Size(121, 13)
        Me.LabelMyAppName.TabIndex = 7
        Me.LabelMyAppName.Text = "System Information"
        '
        'LabelProgrammer
        '
        Me.LabelProgrammer.AutoSize = True
        Me.LabelProgrammer.BackColor = System.Drawing.Color.Transparent
        Me.LabelProgrammer.Font = New System.Drawing.Font("Lucida Handwriting", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelProgrammer.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelProgrammer.Location = New System.Drawing.Point(773, 425)
        Me.LabelProgrammer.Name = "LabelProgrammer"
        Me.LabelProgrammer.Size = New System.Drawing.Size(88, 14)
        Me.LabelProgrammer.TabIndex = 8
        Me.LabelProgrammer.Text = "Powered by VelvaNo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Lucida Calligraphy", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label2.Location = New System.Drawing.Point(1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 31)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "i"
        '
        'ButtonCloseWmi
        '
        Me.ButtonCloseWmi.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ButtonCloseWmi.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonCloseWmi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ButtonCloseWmi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ButtonCloseWmi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCloseWmi.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCloseWmi.ForeColor = System.Drawing.Color.Red
        Me.ButtonCloseWmi.Location = New System.Drawing.Point(830, 0)
        Me.ButtonCloseWmi.Name = "ButtonCloseWmi"
        Me.ButtonCloseWmi.Size = New System.Drawing.Size(45, 26)
        Me.ButtonCloseWmi.TabIndex = 10
        Me.ButtonCloseWmi.Text = "X"
        Me.ButtonCloseWmi.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ButtonCloseWmi.UseVisualStyleBackColor = False
        '
        'ButtonStopSearch
        '
        Me.ButtonStopSearch.BackgroundImage = Global.My.Resources.Resources.background
        Me.ButtonStopSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonStopSearch.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonStopSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonStopSearch.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonStopSearch.Location = New System.Drawing.Point(486, 46)
        Me.ButtonStopSearch.Name = "ButtonStopSearch"
        Me.ButtonStopSearch.Size = New System.Drawing.Size(90, 23)
        Me.ButtonStopSearch.TabIndex = 11
        Me.ButtonStopSearch.Text = "Stop Search"
        Me.ButtonStopSearch.UseVisualStyleBackColor = True
        '
        'MainTabControlVertical
        '
        Me.MainTabControlVertical.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.MainTabControlVertical.Controls.Add(Me.tabHardware)
        Me.MainTabControlVertical.Controls.Add(Me.tabStorage)
        Me.MainTabControlVertical.Controls.Add(Me.tabMemory)
        Me.MainTabControlVertical.Controls.Add(Me.tabNetwork)
        Me.MainTabControlVertical.Controls.Add(Me.tabSystemInfo)
        Me.MainTabControlVertical.Controls.Add(Me.tabUserAccount)
        Me.MainTabControlVertical.Controls.Add(Me.tabDeveloper)
        Me.MainTabControlVertical.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainTabControlVertical.ItemSize = New System.Drawing.Size(55, 94)
        Me.MainTabControlVertical.Location = New System.Drawing.Point(18, 28)
        Me.MainTabControlVertical.Multiline = True
        Me.MainTabControlVertical.Name = "MainTabControlVertical"
        Me.MainTabControlVertical.SelectedIndex = 0
        Me.MainTabControlVertical.Size = New System.Drawing.Size(845, 400)
        Me.MainTabControlVertical.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.MainTabControlVertical.TabIndex = 0
        '
        'tabHardware
        '
        Me.tabHardware.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabHardware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabHardware.Controls.Add(Me.btnHardware)
        Me.tabHardware.Controls.Add(Me.chkHardware)
        Me.tabHardware.Controls.Add(Me.cmbxHardware)
        Me.tabHardware.Controls.Add(Me.lstDisplayHardware)
        Me.tabHardware.Location = New System.Drawing.Point(98, 4)
        Me.tabHardware.Name = "tabHardware"
        Me.tabHardware.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardware.Size = New System.Drawing.Size(743, 392)
        Me.tabHardware.TabIndex = 0
        Me.tabHardware.Text = "Hardware Info"
        '
        'btnHardware
        '
        Me.btnHardware.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnHardware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHardware.FlatAppearance.BorderSize = 0
        Me.btnHardware.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHardware.ForeColor = System.Drawing.Color.Orange
        Me.btnHardware.Location = New System.Drawing.Point(473, 12)
        Me.btnHardware.Name = "btnHardware"
        Me.btnHardware.Size = New System.Drawing.Size(270, 23)
        Me.btnHardware.TabIndex = 3
        Me.btnHardware.Text = "Select an item"
        Me.btnHardware.UseVisualStyleBackColor = True
        '
        'chkHardware
        '
        Me.chkHardware.AutoSize = True
        Me.chkHardware.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHardware.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkHardware.Location = New System.Drawing.Point(6, 15)
        Me.chkHardware.Name = "chkHardware"
        Me.chkHardware.Size = New System.Drawing.Size(178, 16)
        Me.chkHardware.TabIndex = 2
        Me.chkHardware.Text = "Do not display null value items"
        Me.chkHardware.UseVisualStyleBackColor = True
        '
        'cmbxHardware
        '
        Me.cmbxHardware.FormattingEnabled = True
        Me.cmbxHardware.Items.AddRange(New Object() {"1394Controller", "1394ControllerDevice", "BaseBoard", "Battery", "BIOS", "Bus", "CDROMDrive", "CIMLogicalDeviceCIMDataFile", "DeviceBus", "DeviceMemoryAddress", "DeviceSettings", "DisplayConfiguration", "DisplayControllerConfiguration", "DMAChannel", "DriverVXD", "FloppyController", "FloppyDrive", "HeatPipe", "IDEController", "IDEControllerDevice", "InfraredDevice", "IRQResource", "Keyboard", "MotherboardDevice", "OnBoardDevice", "PCMCIAController", "PNPAllocatedResource", "PnPDevice", "PnPEntity", "PointingDevice", "PortableBattery", "PortConnector", "PortResource", "POTSModem", "POTSModemToSerialPort", "PowerManagementEvent", "Printer", "PrinterConfiguration", "PrinterController", "PrinterDriverDll", "PrinterSetting", "PrinterShare", "PrintJob", "Processor", "SCSIController", "SCSIControllerDevice", "SerialPort", "SerialPortConfiguration", "SerialPortSetting", "SMBIOSMemory", "SoundDevice", "TemperatureProbe", "USBController", "USBControllerDevice", "VideoConfiguration", "VideoController", "VideoSettings", "VoltageProbe"})
        Me.cmbxHardware.Location = New System.Drawing.Point(476, 13)
        Me.cmbxHardware.Name = "cmbxHardware"
        Me.cmbxHardware.Size = New System.Drawing.Size(265, 21)
        Me.cmbxHardware.TabIndex = 1
        '
        'lstDisplayHardware
        '
        Me.lstDisplayHardware.BackColor = System.Drawing.Color.Ivory
        Me.lstDisplayHardware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstDisplayHardware.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstDisplayHardware.ForeColor = System.Drawing.Color.Black
        Me.lstDisplayHardware.FullRowSelect = True
        Me.lstDisplayHardware.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstDisplayHardware.HideSelection = False
        Me.lstDisplayHardware.LabelWrap = False
        Me.lstDisplayHardware.Location = New System.Drawing.Point(0, 37)
        Me.lstDisplayHardware.MultiSelect = False
        Me.lstDisplayHardware.Name = "lstDisplayHardware"
        Me.lstDisplayHardware.OwnerDraw = True
        Me.lstDisplayHardware.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstDisplayHardware.Size = New System.Drawing.Size(743, 355)
        Me.lstDisplayHardware.TabIndex = 0
        Me.lstDisplayHardware.TileSize = New System.Drawing.Size(1, 1)
        Me.lstDisplayHardware.UseCompatibleStateImageBehavior = False
        Me.lstDisplayHardware.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 250
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "                  Value"
        Me.ColumnHeader2.Width = 577
        '
        'tabStorage
        '
        Me.tabStorage.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabStorage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabStorage.Controls.Add(Me.btnStorage)
        Me.tabStorage.Controls.Add(Me.chkDataStorage)
        Me.tabStorage.Controls.Add(Me.cmbxStorage)
        Me.tabStorage.Controls.Add(Me.lstStorage)
        Me.tabStorage.Location = New System.Drawing.Point(98, 4)
        Me.tabStorage.Name = "tabStorage"
        Me.tabStorage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStorage.Size = New System.Drawing.Size(743, 392)
        Me.tabStorage.TabIndex = 1
        Me.tabStorage.Text = "Data Storage Devices"
        '
        'btnStorage
        '
        Me.btnStorage.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnStorage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStorage.FlatAppearance.BorderSize = 0
        Me.btnStorage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStorage.ForeColor = System.Drawing.Color.Orange
        Me.btnStorage.Location = New System.Drawing.Point(473, 12)
        Me.btnStorage.Name = "btnStorage"
        Me.btnStorage.Size = New System.Drawing.Size(270, 23)
        Me.btnStorage.TabIndex = 7
        Me.btnStorage.Text = "Select an item"
        Me.btnStorage.UseVisualStyleBackColor = True
        '
        'chkDataStorage
        '
        Me.chkDataStorage.AutoSize = True
        Me.chkDataStorage.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDataStorage.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkDataStorage.Location = New System.Drawing.Point(6, 15)
        Me.chkDataStorage.Name = "chkDataStorage"
        Me.chkDataStorage.Size = New System.Drawing.Size(178, 16)
        Me.chkDataStorage.TabIndex = 6
        Me.chkDataStorage.Text = "Do not display null value items"
        Me.chkDataStorage.UseVisualStyleBackColor = True
        '
        'cmbxStorage
        '
        Me.cmbxStorage.FormattingEnabled = True
        Me.cmbxStorage.Items.AddRange(New Object() {"DiskDrive", "DiskDriveToDiskPartition", "DiskPartition", "LogicalDisk", "LogicalDiskRootDirectory", "LogicalDiskToPartition", "LogicalFileAccess", "LogicalFileAuditing", "LogicalFileGroup", "LogicalFileOwner", "LogicalFileSecuritySetting", "TapeDrive"})
        Me.cmbxStorage.Location = New System.Drawing.Point(476, 13)
        Me.cmbxStorage.Name = "cmbxStorage"
        Me.cmbxStorage.Size = New System.Drawing.Size(265, 21)
        Me.cmbxStorage.TabIndex = 5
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
        Me.lstStorage.Size = New System.Drawing.Size(743, 355)
        Me.lstStorage.TabIndex = 4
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
        Me.ColumnHeader4.Width = 577
        '
        'tabMemory
        '
        Me.tabMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabMemory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabMemory.Controls.Add(Me.btnMemory)
        Me.tabMemory.Controls.Add(Me.chkMemory)
        Me.tabMemory.Controls.Add(Me.cmbxMemory)
        Me.tabMemory.Controls.Add(Me.lstMemory)
        Me.tabMemory.Location = New System.Drawing.Point(98, 4)
        Me.tabMemory.Name = "tabMemory"
        Me.tabMemory.Size = New System.Drawing.Size(743, 392)
        Me.tabMemory.TabIndex = 2
        Me.tabMemory.Text = "Memory      "
        '
        'btnMemory
        '
        Me.btnMemory.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnMemory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMemory.FlatAppearance.BorderSize = 0
        Me.btnMemory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMemory.ForeColor = System.Drawing.Color.Orange
        Me.btnMemory.Location = New System.Drawing.Point(473, 12)
        Me.btnMemory.Name = "btnMemory"
        Me.btnMemory.Size = New System.Drawing.Size(270, 23)
        Me.btnMemory.TabIndex = 7
        Me.btnMemory.Text = "Select an item"
        Me.btnMemory.UseVisualStyleBackColor = True
        '
        'chkMemory
        '
        Me.chkMemory.AutoSize = True
        Me.chkMemory.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMemory.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkMemory.Location = New System.Drawing.Point(6, 15)
        Me.chkMemory.Name = "chkMemory"
        Me.chkMemory.Size = New System.Drawing.Size(178, 16)
        Me.chkMemory.TabIndex = 6
        Me.chkMemory.Text = "Do not display null value items"
        Me.chkMemory.UseVisualStyleBackColor = True
        '
        'cmbxMemory
        '
        Me.cmbxMemory.FormattingEnabled = True
        Me.cmbxMemory.Items.AddRange(New Object() {"CacheMemory", "MemoryArray", "MemoryArrayLocation", "MemoryDevice", "MemoryDeviceArray", "MemoryDeviceLocation", "AssociatedProcessorMemory", "DeviceMemoryAddress", "LogicalMemoryConfiguration", "PerfRawData_PerfOS_Memory", "PhysicalMemory", "PhysicalMemoryArray", "PhysicalMemoryLocation", "SMBIOSMemory", "SystemLogicalMemoryConfiguration", "SystemMemoryResource"})
        Me.cmbxMemory.Location = New System.Drawing.Point(476, 13)
        Me.cmbxMemory.Name = "cmbxMemory"
        Me.cmbxMemory.Size = New System.Drawing.Size(265, 21)
        Me.cmbxMemory.TabIndex = 5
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
        Me.lstMemory.Size = New System.Drawing.Size(743, 355)
        Me.lstMemory.TabIndex = 4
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
        Me.ColumnHeader6.Width = 577
        '
        'tabNetwork
        '
        Me.tabNetwork.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabNetwork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabNetwork.Controls.Add(Me.btnNetwork)
        Me.tabNetwork.Controls.Add(Me.chkNetwork)
        Me.tabNetwork.Controls.Add(Me.cmbxNetwork)
        Me.tabNetwork.Controls.Add(Me.lstNetwork)
        Me.tabNetwork.Location = New System.Drawing.Point(98, 4)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Size = New System.Drawing.Size(743, 392)
        Me.tabNetwork.TabIndex = 4
        Me.tabNetwork.Text = "Network  "
        '
        'btnNetwork
        '
        Me.btnNetwork.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnNetwork.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNetwork.FlatAppearance.BorderSize = 0
        Me.btnNetwork.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNetwork.ForeColor = System.Drawing.Color.Orange
        Me.btnNetwork.Location = New System.Drawing.Point(473, 12)
        Me.btnNetwork.Name = "btnNetwork"
        Me.btnNetwork.Size = New System.Drawing.Size(270, 23)
        Me.btnNetwork.TabIndex = 15
        Me.btnNetwork.Text = "Select an item"
        Me.btnNetwork.UseVisualStyleBackColor = True
        '
        'chkNetwork
        '
        Me.chkNetwork.AutoSize = True
        Me.chkNetwork.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNetwork.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkNetwork.Location = New System.Drawing.Point(6, 15)
        Me.chkNetwork.Name = "chkNetwork"
        Me.chkNetwork.Size = New System.Drawing.Size(178, 16)
        Me.chkNetwork.TabIndex = 14
        Me.chkNetwork.Text = "Do not display null value items"
        Me.chkNetwork.UseVisualStyleBackColor = True
        '
        'cmbxNetwork
        '
        Me.cmbxNetwork.FormattingEnabled = True
        Me.cmbxNetwork.Items.AddRange(New Object() {"NetworkAdapter", "NetworkAdapterConfiguration", "NetworkAdapterSetting", "NetworkClient", "NetworkConnection", "NetworkLoginProfile", "NetworkProtocol", "PerfRawData_Tcpip_ICMP", "PerfRawData_Tcpip_IP", "PerfRawData_Tcpip_NBTConnection", "PerfRawData_Tcpip_NetworkInterface", "PerfRawData_Tcpip_TCP", "PerfRawData_Tcpip_UDP", "PerfRawData_W3SVC_WebService", "SystemNetworkConnections"})
        Me.cmbxNetwork.Location = New System.Drawing.Point(476, 13)
        Me.cmbxNetwork.Name = "cmbxNetwork"
        Me.cmbxNetwork.Size = New System.Drawing.Size(265, 21)
        Me.cmbxNetwork.TabIndex = 13
        '
        'lstNetwork
        '
        Me.lstNetwork.BackColor = System.Drawing.Color.Ivory
        Me.lstNetwork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstNetwork.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lstNetwork.ForeColor = System.Drawing.Color.Black
        Me.lstNetwork.FullRowSelect = True
        Me.lstNetwork.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstNetwork.HideSelection = False
        Me.lstNetwork.LabelWrap = False
        Me.lstNetwork.Location = New System.Drawing.Point(0, 37)
        Me.lstNetwork.MultiSelect = False
        Me.lstNetwork.Name = "lstNetwork"
        Me.lstNetwork.OwnerDraw = True
        Me.lstNetwork.Size = New System.Drawing.Size(743, 355)
        Me.lstNetwork.TabIndex = 12
        Me.lstNetwork.TileSize = New System.Drawing.Size(1, 1)
        Me.lstNetwork.UseCompatibleStateImageBehavior = False
        Me.lstNetwork.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Name"
        Me.ColumnHeader9.Width = 250
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "                  Value"
        Me.ColumnHeader10.Width = 577
        '
        'tabSystemInfo
        '
        Me.tabSystemInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabSystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabSystemInfo.Controls.Add(Me.btnSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.chkSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.cmbxSystemInfo)
        Me.tabSystemInfo.Controls.Add(Me.lstSystemInfo)
        Me.tabSystemInfo.Location = New System.Drawing.Point(98, 4)
        Me.tabSystemInfo.Name = "tabSystemInfo"
        Me.tabSystemInfo.Size = New System.Drawing.Size(743, 392)
        Me.tabSystemInfo.TabIndex = 3
        Me.tabSystemInfo.Text = "System Info "
        '
        'btnSystemInfo
        '
        Me.btnSystemInfo.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnSystemInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSystemInfo.FlatAppearance.BorderSize = 0
        Me.btnSystemInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSystemInfo.ForeColor = System.Drawing.Color.Orange
        Me.btnSystemInfo.Location = New System.Drawing.Point(473, 12)
        Me.btnSystemInfo.Name = "btnSystemInfo"
        Me.btnSystemInfo.Size = New System.Drawing.Size(270, 23)
        Me.btnSystemInfo.TabIndex = 11
        Me.btnSystemInfo.Text = "Select an item"
        Me.btnSystemInfo.UseVisualStyleBackColor = True
        '
        'chkSystemInfo
        '
        Me.chkSystemInfo.AutoSize = True
        Me.chkSystemInfo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSystemInfo.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkSystemInfo.Location = New System.Drawing.Point(6, 15)
        Me.chkSystemInfo.Name = "chkSystemInfo"
        Me.chkSystemInfo.Size = New System.Drawing.Size(178, 16)
        Me.chkSystemInfo.TabIndex = 10
        Me.chkSystemInfo.Text = "Do not display null value items"
        Me.chkSystemInfo.UseVisualStyleBackColor = True
        '
        'cmbxSystemInfo
        '
        Me.cmbxSystemInfo.FormattingEnabled = True
        Me.cmbxSystemInfo.Items.AddRange(New Object() {"ACE", "ActionCheck", "AllocatedResource", "ApplicationCommandLine", "ApplicationService", "Account", "AccountSID", "AssociatedBattery", "AssociatedProcessorMemory", "Process", "ProcessStartup", "Product", "ProductCheck", "ProductResource", "ProductSoftwareFeatures", "ProgIDSpecification", "ProgramGroup", "ProgramGroupContents", "ProgramGroupOrItem", "Property", "ProtocolBinding", "PublishComponentAction", "QuickFixEngineering", "Refrigeration", "Registry", "RegistryAction", "SystemAccount", "SystemBIOS", "SystemBootConfiguration", "SystemDesktop", "SystemDevices", "SystemDriver", "SystemDriverPNPEntity", "SystemEnclosure", "SystemLoadOrderGroups", "SystemLogicalMemoryConfiguration", "SystemMemoryResource", "SystemOperatingSystem", "SystemPartitions", "SystemProcesses", "SystemProgramGroups", "SystemResources", "SystemServices", "SystemSetting", "SystemSlot", "SystemSystemDriver", "SystemTimeZone", "ComputerSystem", "ComputerSystemProcessor", "ComputerSystemProduct", "Service", "ServiceControl", "ServiceSpecification", "ServiceSpecificationService"})
        Me.cmbxSystemInfo.Location = New System.Drawing.Point(476, 13)
        Me.cmbxSystemInfo.Name = "cmbxSystemInfo"
        Me.cmbxSystemInfo.Size = New System.Drawing.Size(265, 21)
        Me.cmbxSystemInfo.TabIndex = 9
        '
        'lstSystemInfo
        '
        Me.lstSystemInfo.BackColor = System.Drawing.Color.Ivory
        Me.lstSystemInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSystemInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lstSystemInfo.ForeColor = System.Drawing.Color.Black
        Me.lstSystemInfo.FullRowSelect = True
        Me.lstSystemInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstSystemInfo.HideSelection = False
        Me.lstSystemInfo.LabelWrap = False
        Me.lstSystemInfo.Location = New System.Drawing.Point(0, 37)
        Me.lstSystemInfo.MultiSelect = False
        Me.lstSystemInfo.Name = "lstSystemInfo"
        Me.lstSystemInfo.OwnerDraw = True
        Me.lstSystemInfo.Size = New System.Drawing.Size(743, 355)
        Me.lstSystemInfo.TabIndex = 8
        Me.lstSystemInfo.TileSize = New System.Drawing.Size(1, 1)
        Me.lstSystemInfo.UseCompatibleStateImageBehavior = False
        Me.lstSystemInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Name"
        Me.ColumnHeader7.Width = 250
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "                  Value"
        Me.ColumnHeader8.Width = 577
        '
        'tabUserAccount
        '
        Me.tabUserAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabUserAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabUserAccount.Controls.Add(Me.btnUserAccount)
        Me.tabUserAccount.Controls.Add(Me.chkUserAccount)
        Me.tabUserAccount.Controls.Add(Me.cmbxUserAccount)
        Me.tabUserAccount.Controls.Add(Me.lstUserAccount)
        Me.tabUserAccount.Location = New System.Drawing.Point(98, 4)
        Me.tabUserAccount.Name = "tabUserAccount"
        Me.tabUserAccount.Size = New System.Drawing.Size(743, 392)
        Me.tabUserAccount.TabIndex = 5
        Me.tabUserAccount.Text = "User Account    &          Security"
        '
        'btnUserAccount
        '
        Me.btnUserAccount.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnUserAccount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUserAccount.FlatAppearance.BorderSize = 0
        Me.btnUserAccount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserAccount.ForeColor = System.Drawing.Color.Orange
        Me.btnUserAccount.Location = New System.Drawing.Point(473, 12)
        Me.btnUserAccount.Name = "btnUserAccount"
        Me.btnUserAccount.Size = New System.Drawing.Size(270, 23)
        Me.btnUserAccount.TabIndex = 15
        Me.btnUserAccount.Text = "Select an item"
        Me.btnUserAccount.UseVisualStyleBackColor = True
        '
        'chkUserAccount
        '
        Me.chkUserAccount.AutoSize = True
        Me.chkUserAccount.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserAccount.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkUserAccount.Location = New System.Drawing.Point(6, 15)
        Me.chkUserAccount.Name = "chkUserAccount"
        Me.chkUserAccount.Size = New System.Drawing.Size(178, 16)
        Me.chkUserAccount.TabIndex = 14
        Me.chkUserAccount.Text = "Do not display null value items"
        Me.chkUserAccount.UseVisualStyleBackColor = True
        '
        'cmbxUserAccount
        '
        Me.cmbxUserAccount.FormattingEnabled = True
        Me.cmbxUserAccount.Items.AddRange(New Object() {"SystemUsers", "Account", "AccountSID", "SecurityDescriptor", "SecuritySetting", "SecuritySettingAccess", "SecuritySettingAuditing", "SecuritySettingGroup", "SecuritySettingOfLogicalFile", "SecuritySettingOfLogicalShare", "SecuritySettingOfObject", "SecuritySettingOwner", "NTEventlogFile", "NTLogEvent", "NTLogEventComputer", "NTLogEventLog", "NTLogEventUser"})
        Me.cmbxUserAccount.Location = New System.Drawing.Point(476, 13)
        Me.cmbxUserAccount.Name = "cmbxUserAccount"
        Me.cmbxUserAccount.Size = New System.Drawing.Size(265, 21)
        Me.cmbxUserAccount.TabIndex = 13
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
        Me.lstUserAccount.Size = New System.Drawing.Size(743, 355)
        Me.lstUserAccount.TabIndex = 12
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
        Me.ColumnHeader12.Width = 577
        '
        'tabDeveloper
        '
        Me.tabDeveloper.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(42, Byte), Integer))
        Me.tabDeveloper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabDeveloper.Controls.Add(Me.btnDeveloper)
        Me.tabDeveloper.Controls.Add(Me.chkDeveloper)
        Me.tabDeveloper.Controls.Add(Me.cmbxDeveloper)
        Me.tabDeveloper.Controls.Add(Me.lstDeveloper)
        Me.tabDeveloper.Location = New System.Drawing.Point(98, 4)
        Me.tabDeveloper.Name = "tabDeveloper"
        Me.tabDeveloper.Size = New System.Drawing.Size(743, 392)
        Me.tabDeveloper.TabIndex = 6
        Me.tabDeveloper.Text = "Developer"
        '
        'btnDeveloper
        '
        Me.btnDeveloper.BackgroundImage = Global.My.Resources.Resources.background
        Me.btnDeveloper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDeveloper.FlatAppearance.BorderSize = 0
        Me.btnDeveloper.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeveloper.ForeColor = System.Drawing.Color.Orange
        Me.btnDeveloper.Location = New System.Drawing.Point(473, 12)
        Me.btnDeveloper.Name = "btnDeveloper"
        Me.btnDeveloper.Size = New System.Drawing.Size(270, 23)
        Me.btnDeveloper.TabIndex = 15
        Me.btnDeveloper.Text = "Select an item"
        Me.btnDeveloper.UseVisualStyleBackColor = True
        '
        'chkDeveloper
        '
        Me.chkDeveloper.AutoSize = True
        Me.chkDeveloper.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDeveloper.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkDeveloper.Location = New System.Drawing.Point(6, 15)
        Me.chkDeveloper.Name = "chkDeveloper"
        Me.chkDeveloper.Size = New System.Drawing.Size(178, 16)
        Me.chkDeveloper.TabIndex = 14
        Me.chkDeveloper.Text = "Do not display null value items"
        Me.chkDeveloper.UseVisualStyleBackColor = True
        '
        'cmbxDeveloper
        '
        Me.cmbxDeveloper.FormattingEnabled = True
        Me.cmbxDeveloper.Items.AddRange(New Object() {"COMApplication", "COMApplicationClasses", "COMApplicationSettings", "COMClass", "ComClassAutoEmulator", "ComClassEmulator", "COMSetting", "ODBCAttribute", "ODBCDataSourceAttribute", "ODBCDataSourceSpecification", "ODBCDriverAttribute", "ODBCDriverSoftwareElement", "ODBCDriverSpecification", "ODBCSourceAttribute", "ODBCTranslatorSpecification", "Perf", "PerfRawData", "PerfRawData_ASP_ActiveServerPages", "PerfRawData_ASPNET_114322_ASPNETAppsv114322", "PerfRawData_ASPNET_114322_ASPNETv114322", "PerfRawData_ASPNET_ASPNET", "PerfRawData_ASPNET_ASPNETApplications", "PerfRawData_IAS_IASAccountingClients", "PerfRawData_IAS_IASAccountingServer", "PerfRawData_IAS_IASAuthenticationClients", "PerfRawData_IAS_IASAuthenticationServer", "PerfRawData_InetInfo_InternetInformationServicesGlobal", "PerfRawData_MSDTC_DistributedTransactionCoordinator", "PerfRawData_MSFTPSVC_FTPService", "PerfRawData_MSSQLSERVER_SQLServerAccessMethods", "PerfRawData_MSSQLSERVER_SQLServerBackupDevice", "PerfRawData_MSSQLSERVER_SQLServerBufferManager", "PerfRawData_MSSQLSERVER_SQLServerBufferPartition", "PerfRawData_MSSQLSERVER_SQLServerCacheManager", "PerfRawData_MSSQLSERVER_SQLServerDatabases", "PerfRawData_MSSQLSERVER_SQLServerGeneralStatistics", "PerfRawData_MSSQLSERVER_SQLServerLatches", "PerfRawData_MSSQLSERVER_SQLServerLocks", "PerfRawData_MSSQLSERVER_SQLServerMemoryManager", "PerfRawData_MSSQLSERVER_SQLServerReplicationAgents", "PerfRawData_MSSQLSERVER_SQLServerReplicationDist", "PerfRawData_MSSQLSERVER_SQLServerReplicationLogreader", "PerfRawData_MSSQLSERVER_SQLServerReplicationMerge", "PerfRawData_MSSQLSERVER_SQLServerReplicationSnapshot", "PerfRawData_MSSQLSERVER_SQLServerSQLStatistics", "PerfRawData_MSSQLSERVER_SQLServerUserSettable", "PerfRawData_NETFramework_NETCLRExceptions", "PerfRawData_NETFramework_NETCLRInterop", "PerfRawData_NETFramework_NETCLRJit", "PerfRawData_NETFramework_NETCLRLoading", "PerfRawData_NETFramework_NETCLRLocksAndThreads", "PerfRawData_NETFramework_NETCLRMemory", "PerfRawData_NETFramework_NETCLRRemoting", "PerfRawData_NETFramework_NETCLRSecurity", "PerfRawData_Outlook_Outlook", "PerfRawData_PerfDisk_PhysicalDisk", "PerfRawData_PerfNet_Browser", "PerfRawData_PerfNet_Redirector", "PerfRawData_PerfNet_Server", "PerfRawData_PerfNet_ServerWorkQueues", "PerfRawData_PerfOS_Cache", "PerfRawData_PerfOS_Memory", "PerfRawData_PerfOS_Objects", "PerfRawData_PerfOS_PagingFile", "PerfRawData_PerfOS_Processor", "PerfRawData_PerfOS_System", "PerfRawData_PerfProc_FullImage_Costly", "PerfRawData_PerfProc_Image_Costly", "PerfRawData_PerfProc_JobObject", "PerfRawData_PerfProc_JobObjectDetails", "PerfRawData_PerfProc_Process", "PerfRawData_PerfProc_ProcessAddressSpace_Costly", "PerfRawData_PerfProc_Thread", "PerfRawData_PerfProc_ThreadDetails_Costly", "PerfRawData_RemoteAccess_RASPort", "PerfRawData_RemoteAccess_RASTotal", "PerfRawData_RSVP_ACSPerRSVPService", "PerfRawData_Spooler_PrintQueue", "PerfRawData_TapiSrv_Telephony", "SoftwareElement", "SoftwareElementAction", "SoftwareElementCheck", "SoftwareElementCondition", "SoftwareElementResource", "SoftwareFeature", "SoftwareFeatureAction", "SoftwareFeatureCheck", "SoftwareFeatureParent", "SoftwareFeatureSoftwareElements", "ClassicCOMApplicationClasses", "ClassicCOMClass", "ClassicCOMClassSetting", "ClassicCOMClassSettings", "ClassInfoAction", "ClientApplicationSetting", "CodecFile", "DCOMApplication", "DCOMApplicationAccessAllowedSetting", "DCOMApplicationLaunchAllowedSetting", "DCOMApplicationSetting"})
        Me.cmbxDeveloper.Location = New System.Drawing.Point(476, 13)
        Me.cmbxDeveloper.Name = "cmbxDeveloper"
        Me.cmbxDeveloper.Size = New System.Drawing.Size(265, 21)
        Me.cmbxDeveloper.TabIndex = 13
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
        Me.lstDeveloper.Size = New System.Drawing.Size(743, 355)
        Me.lstDeveloper.TabIndex = 12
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
        Me.ColumnHeader14.Width = 577
        '
        'MySysInfos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = Global.My.Resources.Resources.background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(875, 441)
        Me.Controls.Add(Me.ButtonStopSearch)
        Me.Controls.Add(Me.ButtonCloseWmi)
        Me.Controls.Add(Me.LabelProgrammer)
        Me.Controls.Add(Me.LabelMyAppName)
        Me.Controls.Add(Me.LabelWait)
        Me.Controls.Add(Me.errLbl)
        Me.Controls.Add(Me.MainTabControlVertical)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MySysInfos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Information"
        Me.MainTabControlVertical.ResumeLayout(False)
        Me.tabHardware.ResumeLayout(False)
        Me.tabHardware.PerformLayout()
        Me.tabStorage.ResumeLayout(False)
        Me.tabStorage.PerformLayout()
        Me.tabMemory.ResumeLayout(False)
        Me.tabMemory.PerformLayout()
        Me.tabNetwork.ResumeLayout(False)
        Me.tabNetwork.PerformLayout()
        Me.tabSystemInfo.ResumeLayout(False)
        Me.tabSystemInfo.PerformLayout()
        Me.tabUserAccount.ResumeLayout(False)
        Me.tabUserAccount.PerformLayout()
        Me.tabDeveloper.ResumeLayout(False)
        Me.tabDeveloper.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainTabControlVertical As Gadget1.TabControlVertical
    Friend WithEvents tabHardware As System.Windows.Forms.TabPage
    Friend WithEvents tabStorage As System.Windows.Forms.TabPage
    Friend WithEvents lstDisplayHardware As System.Windows.Forms.ListView
    Friend WithEvents cmbxHardware As System.Windows.Forms.ComboBox
    Friend WithEvents chkHardware As System.Windows.Forms.CheckBox
    Friend WithEvents btnHardware As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabMemory As System.Windows.Forms.TabPage
    Friend WithEvents btnStorage As System.Windows.Forms.Button
    Friend WithEvents chkDataStorage As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxStorage As System.Windows.Forms.ComboBox
    Friend WithEvents lstStorage As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnMemory As System.Windows.Forms.Button
    Friend WithEvents chkMemory As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxMemory As System.Windows.Forms.ComboBox
    Friend WithEvents lstMemory As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabSystemInfo As System.Windows.Forms.TabPage
    Friend WithEvents btnSystemInfo As System.Windows.Forms.Button
    Friend WithEvents chkSystemInfo As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxSystemInfo As System.Windows.Forms.ComboBox
    Friend WithEvents lstSystemInfo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents errLbl As System.Windows.Forms.Label
    Friend WithEvents tabNetwork As System.Windows.Forms.TabPage
    Friend WithEvents btnNetwork As System.Windows.Forms.Button
    Friend WithEvents chkNetwork As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents lstNetwork As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabUserAccount As System.Windows.Forms.TabPage
    Friend WithEvents btnUserAccount As System.Windows.Forms.Button
    Friend WithEvents chkUserAccount As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxUserAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lstUserAccount As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabDeveloper As System.Windows.Forms.TabPage
    Friend WithEvents btnDeveloper As System.Windows.Forms.Button
    Friend WithEvents chkDeveloper As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxDeveloper As System.Windows.Forms.ComboBox
    Friend WithEvents lstDeveloper As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelWait As System.Windows.Forms.Label
    Friend WithEvents LabelMyAppName As System.Windows.Forms.Label
    Friend WithEvents LabelProgrammer As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonCloseWmi As System.Windows.Forms.Button
    Friend WithEvents ButtonStopSearch As System.Windows.Forms.Button
    Friend WithEvents TimerForceStopTHR As System.Windows.Forms.Timer
    Friend WithEvents TimerWatchButtons As System.Windows.Forms.Timer
End Class
End Namespace
