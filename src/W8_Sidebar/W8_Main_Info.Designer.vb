Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(W8_Main_Info))
        Me.LabelPoweredbyVelvaNo = New System.Windows.Forms.Label()
        Me.TimerForceStopTHR = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWatchButtons = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipMinfo = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerWarnSameVersion = New System.Windows.Forms.Timer(Me.components)
        Me.CtextMStripTSK = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnableTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DisableTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerWarn = New System.Windows.Forms.Timer(Me.components)
        Me.OFDialogPrograms = New System.Windows.Forms.OpenFileDialog()
        Me.OFDialogSound = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialogSPBars = New System.Windows.Forms.ColorDialog()
        Me.FBDialogBackUp = New System.Windows.Forms.FolderBrowserDialog()
        Me.MyBaseTransparentControl = New W8_Sidebar.TransparentControl()
        Me.LabelClose = New System.Windows.Forms.Label()
        Me.TabMainInfo = New W8_Sidebar.TabControlVertical()
        Me.TabPageCleaner = New System.Windows.Forms.TabPage()
        Me.TabPageSearcher = New System.Windows.Forms.TabPage()
        Me.TabPageNetwork = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LBLTLIMIT = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblSetLimitTrafffic = New System.Windows.Forms.Label()
        Me.CbxShowTraffic = New System.Windows.Forms.CheckBox()
        Me.TbxTrafficValue = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelPublicIPvalue = New System.Windows.Forms.Label()
        Me.LabelInterPubIPTitle = New System.Windows.Forms.Label()
        Me.LabelUpdateTraffic = New System.Windows.Forms.Label()
        Me.LabelAllTrafficValue = New System.Windows.Forms.Label()
        Me.LabelAllTraffTitle = New System.Windows.Forms.Label()
        Me.NetworkAdaptersTrafficListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NetworkAdaptersPropsList = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPagePerformance = New System.Windows.Forms.TabPage()
        Me.TabPageSysInfos = New System.Windows.Forms.TabPage()
        Me.errLbl = New System.Windows.Forms.Label()
        Me.PanelSysInfoWaitStopSearch = New System.Windows.Forms.Panel()
        Me.ButtonStopSearch = New System.Windows.Forms.Button()
        Me.LabelWait = New System.Windows.Forms.Label()
        Me.TabControlSystemInfo = New W8_Sidebar.TabControlLeftVertical()
        Me.tabHardware = New System.Windows.Forms.TabPage()
        Me.btnHardware = New System.Windows.Forms.Button()
        Me.cmbxHardware = New System.Windows.Forms.ComboBox()
        Me.chkHardware = New System.Windows.Forms.CheckBox()
        Me.lstDisplayHardware = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabStorage = New System.Windows.Forms.TabPage()
        Me.btnStorage = New System.Windows.Forms.Button()
        Me.cmbxStorage = New System.Windows.Forms.ComboBox()
        Me.chkDataStorage = New System.Windows.Forms.CheckBox()
        Me.lstStorage = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabMemory = New System.Windows.Forms.TabPage()
        Me.btnMemory = New System.Windows.Forms.Button()
        Me.cmbxMemory = New System.Windows.Forms.ComboBox()
        Me.chkMemory = New System.Windows.Forms.CheckBox()
        Me.lstMemory = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabNetwork = New System.Windows.Forms.TabPage()
        Me.btnNetwork = New System.Windows.Forms.Button()
        Me.cmbxNetwork = New System.Windows.Forms.ComboBox()
        Me.chkNetwork = New System.Windows.Forms.CheckBox()
        Me.lstNetwork = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabSystemInfo = New System.Windows.Forms.TabPage()
        Me.btnSystemInfo = New System.Windows.Forms.Button()
        Me.cmbxSystemInfo = New System.Windows.Forms.ComboBox()
        Me.chkSystemInfo = New System.Windows.Forms.CheckBox()
        Me.lstSystemInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabUserAccount = New System.Windows.Forms.TabPage()
        Me.btnUserAccount = New System.Windows.Forms.Button()
        Me.cmbxUserAccount = New System.Windows.Forms.ComboBox()
        Me.chkUserAccount = New System.Windows.Forms.CheckBox()
        Me.lstUserAccount = New System.Windows.Forms.ListView()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabDeveloper = New System.Windows.Forms.TabPage()
        Me.btnDeveloper = New System.Windows.Forms.Button()
        Me.cmbxDeveloper = New System.Windows.Forms.ComboBox()
        Me.chkDeveloper = New System.Windows.Forms.CheckBox()
        Me.lstDeveloper = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPageReminder = New System.Windows.Forms.TabPage()
        Me.PanelRemSetNewTsk = New System.Windows.Forms.Panel()
        Me.PanelDateTimeNOW = New System.Windows.Forms.Panel()
        Me.LblTimeNow = New System.Windows.Forms.Label()
        Me.LblDateNow = New System.Windows.Forms.Label()
        Me.PanelFinalizeTask = New System.Windows.Forms.Panel()
        Me.LabelSchWarn = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblTryTSK = New System.Windows.Forms.Label()
        Me.LBLSetNewOrEditedTsk = New System.Windows.Forms.Label()
        Me.LabelCancelSetTsk = New System.Windows.Forms.Label()
        Me.RichTextBoxTaskLab = New System.Windows.Forms.RichTextBox()
        Me.PanelSetTskActions = New System.Windows.Forms.Panel()
        Me.LblTestSOUND = New System.Windows.Forms.Label()
        Me.LblSetTskBrwsSound = New System.Windows.Forms.Label()
        Me.LblSetTskBrwsPRG = New System.Windows.Forms.Label()
        Me.LblSetTskPlaySound = New System.Windows.Forms.Label()
        Me.LblSetTskOpenWeb = New System.Windows.Forms.Label()
        Me.LblSetTskRunPrg = New System.Windows.Forms.Label()
        Me.TBXTskPlaySound = New System.Windows.Forms.TextBox()
        Me.TBXTskOpenWEB = New System.Windows.Forms.TextBox()
        Me.TBXTskRunPRG = New System.Windows.Forms.TextBox()
        Me.LabelActionsTitle = New System.Windows.Forms.Label()
        Me.PanelSetTskMonthly = New System.Windows.Forms.Panel()
        Me.CkBxDecember = New System.Windows.Forms.CheckBox()
        Me.CkBxNovember = New System.Windows.Forms.CheckBox()
        Me.CkBxOctober = New System.Windows.Forms.CheckBox()
        Me.CkBxSeptember = New System.Windows.Forms.CheckBox()
        Me.CkBxAugust = New System.Windows.Forms.CheckBox()
        Me.CkBxJuly = New System.Windows.Forms.CheckBox()
        Me.CkBxJune = New System.Windows.Forms.CheckBox()
        Me.CkBxMay = New System.Windows.Forms.CheckBox()
        Me.CkBxApril = New System.Windows.Forms.CheckBox()
        Me.CkBxMarch = New System.Windows.Forms.CheckBox()
        Me.CkBxFebruary = New System.Windows.Forms.CheckBox()
        Me.CkBxJanuary = New System.Windows.Forms.CheckBox()
        Me.PanelSetTskWeekky = New System.Windows.Forms.Panel()
        Me.CkBxSunday = New System.Windows.Forms.CheckBox()
        Me.CkBxSaturday = New System.Windows.Forms.CheckBox()
        Me.CkBxFriday = New System.Windows.Forms.CheckBox()
        Me.CkBxThursday = New System.Windows.Forms.CheckBox()
        Me.CkBxWednesday = New System.Windows.Forms.CheckBox()
        Me.CkBxTuesday = New System.Windows.Forms.CheckBox()
        Me.CkBxMonday = New System.Windows.Forms.CheckBox()
        Me.PanelREMPortDTPs = New System.Windows.Forms.Panel()
        Me.DTPickerTskRepeater = New W8_Sidebar.XEolDTPicker()
        Me.LabelREPhhmin = New System.Windows.Forms.Label()
        Me.CBXSetTskRepeat = New System.Windows.Forms.CheckBox()
        Me.LabelSetTskDatum = New System.Windows.Forms.Label()
        Me.LabelSetTskDayM = New System.Windows.Forms.Label()
        Me.LabelSetTskTM = New System.Windows.Forms.Label()
        Me.DTPremDate = New W8_Sidebar.XEolDTPicker()
        Me.DTPremDay = New W8_Sidebar.XEolDTPicker()
        Me.DTPremTime = New W8_Sidebar.XEolDTPicker()
        Me.LabRemTitleSetNew = New System.Windows.Forms.Label()
        Me.PanelRemCBxKindOf = New System.Windows.Forms.Panel()
        Me.CheckBoxRemMonthly = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRemWeekly = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRemDaily = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRemOnce = New System.Windows.Forms.CheckBox()
        Me.TskTransparentDimmer = New W8_Sidebar.TransparentControl()
        Me.DGVTasks = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblTskFoundResult = New System.Windows.Forms.Label()
        Me.LblLookForTsk = New System.Windows.Forms.Label()
        Me.TxtBxTskSrc = New System.Windows.Forms.TextBox()
        Me.LblRemAddNewTsk = New System.Windows.Forms.Label()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PanelSettFunctionality = New System.Windows.Forms.Panel()
        Me.LabelATFD = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CBXAutomaticJunk = New System.Windows.Forms.CheckBox()
        Me.LabelSaveUserDefaults = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBXDriveUsedSpace = New System.Windows.Forms.CheckBox()
        Me.CBXDriveFreeSpace = New System.Windows.Forms.CheckBox()
        Me.CBXTempFahrenheit = New System.Windows.Forms.CheckBox()
        Me.CBXTempCelsius = New System.Windows.Forms.CheckBox()
        Me.CBXUsedRam = New System.Windows.Forms.CheckBox()
        Me.CBXFreeRam = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PanelSetAppearance = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SPBarDriveDef = New W8_Sidebar.SmoothProgressBar()
        Me.SPBarRUsedDef = New W8_Sidebar.SmoothProgressBar()
        Me.SPBarRFreeDef = New W8_Sidebar.SmoothProgressBar()
        Me.SPBarCoreDef = New W8_Sidebar.SmoothProgressBar()
        Me.LblDrivePBColorDEF = New System.Windows.Forms.Label()
        Me.SPBarDriveOPT = New W8_Sidebar.SmoothProgressBar()
        Me.LblDrivesPBColorChoose = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblRAMPBColorUSEDEF = New System.Windows.Forms.Label()
        Me.SPBarRUsedOPT = New W8_Sidebar.SmoothProgressBar()
        Me.LblRAMPBColorUsedChoose = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblRAMPBColorFreeDEF = New System.Windows.Forms.Label()
        Me.SPBarRFreeOPT = New W8_Sidebar.SmoothProgressBar()
        Me.LblRAMPBColorFreeChoose = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LblCOREPBColorDEF = New System.Windows.Forms.Label()
        Me.SPBarCoreOPT = New W8_Sidebar.SmoothProgressBar()
        Me.LblCPUPBColorChoose = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelSettingsOfVisiblePanels = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CBxShowTemperaturesPanel = New System.Windows.Forms.CheckBox()
        Me.ButtonSetPanViewOption = New System.Windows.Forms.Label()
        Me.Labelwsvpnote = New System.Windows.Forms.Label()
        Me.CBxShowPerformancePanel = New System.Windows.Forms.CheckBox()
        Me.CBxShowReminderPanel = New System.Windows.Forms.CheckBox()
        Me.CBxShowAutoShutDownPanel = New System.Windows.Forms.CheckBox()
        Me.CBxShowNetPanel = New System.Windows.Forms.CheckBox()
        Me.CBxShowDrivesPanel = New System.Windows.Forms.CheckBox()
        Me.LabelSettWSVPan = New System.Windows.Forms.Label()
        Me.PanelSetMiscellaneous = New System.Windows.Forms.Panel()
        Me.ButtonSettRestore = New System.Windows.Forms.Label()
        Me.ButtonSettBackUp = New System.Windows.Forms.Label()
        Me.ButtonSetRefreshTimer = New System.Windows.Forms.Label()
        Me.NumUpDownSetRefresh = New System.Windows.Forms.NumericUpDown()
        Me.CkBoxSettRefresh = New System.Windows.Forms.CheckBox()
        Me.LabelSettMiscl = New System.Windows.Forms.Label()
        Me.PanelStartWith = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LabelInformTitleElev = New System.Windows.Forms.Label()
        Me.LabelWarnNoPrvlg = New System.Windows.Forms.Label()
        Me.LabelElevatRecomand = New System.Windows.Forms.Label()
        Me.CheckBoxSetAdmin = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSetUser = New System.Windows.Forms.CheckBox()
        Me.LabelSWWin = New System.Windows.Forms.Label()
        Me.PanelAutoSHTD = New System.Windows.Forms.Panel()
        Me.CBoxSettRestrictConfirmation = New System.Windows.Forms.CheckBox()
        Me.DTPickerINtime = New W8_Sidebar.XEolDTPicker()
        Me.DTimPickerSHDatTime = New W8_Sidebar.XEolDTPicker()
        Me.LabelSettingsSetASDinTim = New System.Windows.Forms.Label()
        Me.LabelSettASDTatTime = New System.Windows.Forms.Label()
        Me.CBoxSettShowConfirmation = New System.Windows.Forms.CheckBox()
        Me.PanelSettShDownAll = New System.Windows.Forms.Panel()
        Me.CBoxShutdown = New System.Windows.Forms.CheckBox()
        Me.CBoxRestart = New System.Windows.Forms.CheckBox()
        Me.CBoxHibernate = New System.Windows.Forms.CheckBox()
        Me.CBoxSleep = New System.Windows.Forms.CheckBox()
        Me.CBoxRepeat = New System.Windows.Forms.CheckBox()
        Me.LabelITTM = New System.Windows.Forms.Label()
        Me.LabelATTim = New System.Windows.Forms.Label()
        Me.LabelMainTitleASD = New System.Windows.Forms.Label()
        Me.PanelNetCard = New System.Windows.Forms.Panel()
        Me.ButtonSettNetAdapter = New System.Windows.Forms.Label()
        Me.LabelNetAdp = New System.Windows.Forms.Label()
        Me.LabelwarnSelAdap = New System.Windows.Forms.Label()
        Me.CBoxSettingsNetAdap = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPageAbout = New System.Windows.Forms.TabPage()
        Me.PanelABTPortRTBs = New System.Windows.Forms.Panel()
        Me.RTBABTNewVersLog = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxAbtOldCHLG = New System.Windows.Forms.RichTextBox()
        Me.PanelABTPayPal = New System.Windows.Forms.Panel()
        Me.LabelABTAuthorGroup = New System.Windows.Forms.Label()
        Me.LabelABTSayThanks = New System.Windows.Forms.Label()
        Me.ButtonABTMaxDonation = New System.Windows.Forms.Button()
        Me.ButtonABTMidleDonation = New System.Windows.Forms.Button()
        Me.ButtonABTMinimumDonation = New System.Windows.Forms.Button()
        Me.LBLFreeDon = New System.Windows.Forms.Label()
        Me.PanelABTwithBtns = New System.Windows.Forms.Panel()
        Me.LabelABTGoHomePage = New System.Windows.Forms.Label()
        Me.LabelABTDownAndInst = New System.Windows.Forms.Label()
        Me.LabelABTOnlyDown = New System.Windows.Forms.Label()
        Me.LabelABTChkUpdt = New System.Windows.Forms.Label()
        Me.LabelAbtWhatnew = New System.Windows.Forms.Label()
        Me.PanelABTVersions = New System.Windows.Forms.Panel()
        Me.LabelInformHowDownload = New System.Windows.Forms.Label()
        Me.LabelABTLastAvailableVersion = New System.Windows.Forms.Label()
        Me.LabelABTMachineVersion = New System.Windows.Forms.Label()
        Me.CtextMStripTSK.SuspendLayout()
        Me.MyBaseTransparentControl.SuspendLayout()
        Me.TabMainInfo.SuspendLayout()
        Me.TabPageNetwork.SuspendLayout()
        Me.TabPageSysInfos.SuspendLayout()
        Me.PanelSysInfoWaitStopSearch.SuspendLayout()
        Me.TabControlSystemInfo.SuspendLayout()
        Me.tabHardware.SuspendLayout()
        Me.tabStorage.SuspendLayout()
        Me.tabMemory.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.tabSystemInfo.SuspendLayout()
        Me.tabUserAccount.SuspendLayout()
        Me.tabDeveloper.SuspendLayout()
        Me.TabPageReminder.SuspendLayout()
        Me.PanelRemSetNewTsk.SuspendLayout()
        Me.PanelDateTimeNOW.SuspendLayout()
        Me.PanelFinalizeTask.SuspendLayout()
        Me.PanelSetTskActions.SuspendLayout()
        Me.PanelSetTskMonthly.SuspendLayout()
        Me.PanelSetTskWeekky.SuspendLayout()
        Me.PanelREMPortDTPs.SuspendLayout()
        Me.PanelRemCBxKindOf.SuspendLayout()
        CType(Me.DGVTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPageSettings.SuspendLayout()
        Me.PanelSettFunctionality.SuspendLayout()
        Me.PanelSetAppearance.SuspendLayout()
        Me.PanelSettingsOfVisiblePanels.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSetMiscellaneous.SuspendLayout()
        CType(Me.NumUpDownSetRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelStartWith.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAutoSHTD.SuspendLayout()
        Me.PanelSettShDownAll.SuspendLayout()
        Me.PanelNetCard.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAbout.SuspendLayout()
        Me.PanelABTPortRTBs.SuspendLayout()
        Me.PanelABTPayPal.SuspendLayout()
        Me.PanelABTwithBtns.SuspendLayout()
        Me.PanelABTVersions.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelPoweredbyVelvaNo
        '
        Me.LabelPoweredbyVelvaNo.AutoSize = True
        Me.LabelPoweredbyVelvaNo.BackColor = System.Drawing.Color.Transparent
        Me.LabelPoweredbyVelvaNo.Font = New System.Drawing.Font("Lucida Handwriting", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPoweredbyVelvaNo.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelPoweredbyVelvaNo.Location = New System.Drawing.Point(786, 481)
        Me.LabelPoweredbyVelvaNo.Name = "LabelPoweredbyVelvaNo"
        Me.LabelPoweredbyVelvaNo.Size = New System.Drawing.Size(88, 14)
        Me.LabelPoweredbyVelvaNo.TabIndex = 1
        Me.LabelPoweredbyVelvaNo.Text = "Powered by VelvaNo"
        '
        'ToolTipMinfo
        '
        Me.ToolTipMinfo.AutoPopDelay = 5000
        Me.ToolTipMinfo.InitialDelay = 50
        Me.ToolTipMinfo.OwnerDraw = True
        Me.ToolTipMinfo.ReshowDelay = 100
        '
        'TimerWarnSameVersion
        '
        Me.TimerWarnSameVersion.Interval = 200
        '
        'CtextMStripTSK
        '
        Me.CtextMStripTSK.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTaskToolStripMenuItem, Me.ToolStripSeparator2, Me.EnableTaskToolStripMenuItem, Me.ToolStripSeparator1, Me.DisableTaskToolStripMenuItem, Me.ToolStripSeparator3, Me.DeleteTaskToolStripMenuItem})
        Me.CtextMStripTSK.Name = "CtextMStripTSK"
        Me.CtextMStripTSK.Size = New System.Drawing.Size(140, 110)
        '
        'EditTaskToolStripMenuItem
        '
        Me.EditTaskToolStripMenuItem.BackColor = System.Drawing.Color.Ivory
        Me.EditTaskToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EditTaskToolStripMenuItem.Image = CType(resources.GetObject("EditTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EditTaskToolStripMenuItem.Name = "EditTaskToolStripMenuItem"
        Me.EditTaskToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EditTaskToolStripMenuItem.Text = "Edit Task"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(136, 6)
        '
        'EnableTaskToolStripMenuItem
        '
        Me.EnableTaskToolStripMenuItem.BackColor = System.Drawing.Color.MintCream
        Me.EnableTaskToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.EnableTaskToolStripMenuItem.Image = CType(resources.GetObject("EnableTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnableTaskToolStripMenuItem.Name = "EnableTaskToolStripMenuItem"
        Me.EnableTaskToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.EnableTaskToolStripMenuItem.Text = "Enable Task"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        'DisableTaskToolStripMenuItem
        '
        Me.DisableTaskToolStripMenuItem.BackColor = System.Drawing.Color.OldLace
        Me.DisableTaskToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DisableTaskToolStripMenuItem.Image = CType(resources.GetObject("DisableTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisableTaskToolStripMenuItem.Name = "DisableTaskToolStripMenuItem"
        Me.DisableTaskToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DisableTaskToolStripMenuItem.Text = "Disable Task"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(136, 6)
        '
        'DeleteTaskToolStripMenuItem
        '
        Me.DeleteTaskToolStripMenuItem.BackColor = System.Drawing.Color.LavenderBlush
        Me.DeleteTaskToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.DeleteTaskToolStripMenuItem.Image = CType(resources.GetObject("DeleteTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteTaskToolStripMenuItem.Name = "DeleteTaskToolStripMenuItem"
        Me.DeleteTaskToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DeleteTaskToolStripMenuItem.Text = "Delete Task"
        '
        'TimerWarn
        '
        Me.TimerWarn.Interval = 1500
        '
        'OFDialogPrograms
        '
        Me.OFDialogPrograms.FileName = "OFDialogPrograms"
        '
        'OFDialogSound
        '
        Me.OFDialogSound.FileName = "OFDialogSound"
        '
        'ColorDialogSPBars
        '
        Me.ColorDialogSPBars.FullOpen = True
        '
        'FBDialogBackUp
        '
        Me.FBDialogBackUp.ShowNewFolderButton = False
        '
        'MyBaseTransparentControl
        '
        Me.MyBaseTransparentControl.Controls.Add(Me.LabelClose)
        Me.MyBaseTransparentControl.Controls.Add(Me.TabMainInfo)
        Me.MyBaseTransparentControl.Location = New System.Drawing.Point(10, 10)
        Me.MyBaseTransparentControl.MinimumSize = New System.Drawing.Size(100, 75)
        Me.MyBaseTransparentControl.Name = "MyBaseTransparentControl"
        Me.MyBaseTransparentControl.Opacity = 0.5R
        Me.MyBaseTransparentControl.Size = New System.Drawing.Size(870, 470)
        Me.MyBaseTransparentControl.TabIndex = 0
        Me.MyBaseTransparentControl.Text = "TransparentControl1"
        Me.MyBaseTransparentControl.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        '
        'LabelClose
        '
        Me.LabelClose.AutoSize = True
        Me.LabelClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(5, Byte), Integer), CType(CType(8, Byte), Integer))
        Me.LabelClose.Font = New System.Drawing.Font("Lucida Calligraphy", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClose.ForeColor = System.Drawing.Color.Red
        Me.LabelClose.Location = New System.Drawing.Point(845, 0)
        Me.LabelClose.MaximumSize = New System.Drawing.Size(25, 21)
        Me.LabelClose.MinimumSize = New System.Drawing.Size(25, 21)
        Me.LabelClose.Name = "LabelClose"
        Me.LabelClose.Size = New System.Drawing.Size(25, 21)
        Me.LabelClose.TabIndex = 0
        Me.LabelClose.Text = "X"
        Me.LabelClose.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabMainInfo
        '
        Me.TabMainInfo.Controls.Add(Me.TabPageCleaner)
        Me.TabMainInfo.Controls.Add(Me.TabPageSearcher)
        Me.TabMainInfo.Controls.Add(Me.TabPageNetwork)
        Me.TabMainInfo.Controls.Add(Me.TabPagePerformance)
        Me.TabMainInfo.Controls.Add(Me.TabPageSysInfos)
        Me.TabMainInfo.Controls.Add(Me.TabPageReminder)
        Me.TabMainInfo.Controls.Add(Me.TabPageSettings)
        Me.TabMainInfo.Controls.Add(Me.TabPageAbout)
        Me.TabMainInfo.ItemSize = New System.Drawing.Size(103, 25)
        Me.TabMainInfo.Location = New System.Drawing.Point(0, 0)
        Me.TabMainInfo.MaximumSize = New System.Drawing.Size(870, 470)
        Me.TabMainInfo.Name = "TabMainInfo"
        Me.TabMainInfo.SelectedIndex = 0
        Me.TabMainInfo.Size = New System.Drawing.Size(870, 470)
        Me.TabMainInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabMainInfo.TabIndex = 1
        '
        'TabPageCleaner
        '
        Me.TabPageCleaner.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageCleaner.ForeColor = System.Drawing.Color.White
        Me.TabPageCleaner.Location = New System.Drawing.Point(4, 29)
        Me.TabPageCleaner.Name = "TabPageCleaner"
        Me.TabPageCleaner.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCleaner.Size = New System.Drawing.Size(862, 437)
        Me.TabPageCleaner.TabIndex = 0
        Me.TabPageCleaner.Text = "Cleaner"
        '
        'TabPageSearcher
        '
        Me.TabPageSearcher.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageSearcher.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPageSearcher.ForeColor = System.Drawing.Color.White
        Me.TabPageSearcher.Location = New System.Drawing.Point(4, 29)
        Me.TabPageSearcher.Name = "TabPageSearcher"
        Me.TabPageSearcher.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSearcher.Size = New System.Drawing.Size(862, 437)
        Me.TabPageSearcher.TabIndex = 1
        Me.TabPageSearcher.Text = "Searcher"
        '
        'TabPageNetwork
        '
        Me.TabPageNetwork.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageNetwork.Controls.Add(Me.Label17)
        Me.TabPageNetwork.Controls.Add(Me.LBLTLIMIT)
        Me.TabPageNetwork.Controls.Add(Me.Label14)
        Me.TabPageNetwork.Controls.Add(Me.LblSetLimitTrafffic)
        Me.TabPageNetwork.Controls.Add(Me.CbxShowTraffic)
        Me.TabPageNetwork.Controls.Add(Me.TbxTrafficValue)
        Me.TabPageNetwork.Controls.Add(Me.Label11)
        Me.TabPageNetwork.Controls.Add(Me.Label5)
        Me.TabPageNetwork.Controls.Add(Me.LabelPublicIPvalue)
        Me.TabPageNetwork.Controls.Add(Me.LabelInterPubIPTitle)
        Me.TabPageNetwork.Controls.Add(Me.LabelUpdateTraffic)
        Me.TabPageNetwork.Controls.Add(Me.LabelAllTrafficValue)
        Me.TabPageNetwork.Controls.Add(Me.LabelAllTraffTitle)
        Me.TabPageNetwork.Controls.Add(Me.NetworkAdaptersTrafficListView)
        Me.TabPageNetwork.Controls.Add(Me.NetworkAdaptersPropsList)
        Me.TabPageNetwork.ForeColor = System.Drawing.Color.White
        Me.TabPageNetwork.Location = New System.Drawing.Point(4, 29)
        Me.TabPageNetwork.Name = "TabPageNetwork"
        Me.TabPageNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageNetwork.Size = New System.Drawing.Size(862, 437)
        Me.TabPageNetwork.TabIndex = 2
        Me.TabPageNetwork.Text = "Network"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.SlateGray
        Me.Label17.Location = New System.Drawing.Point(450, 411)
        Me.Label17.MinimumSize = New System.Drawing.Size(395, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(395, 24)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "* - you will be prompted when the limit will be reached and it will be erased;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   - if you set a limit for anothe" & _
    "r adapter then this one will be erassed."
        '
        'LBLTLIMIT
        '
        Me.LBLTLIMIT.AutoSize = True
        Me.LBLTLIMIT.ForeColor = System.Drawing.Color.DarkGray
        Me.LBLTLIMIT.Location = New System.Drawing.Point(546, 394)
        Me.LBLTLIMIT.Name = "LBLTLIMIT"
        Me.LBLTLIMIT.Size = New System.Drawing.Size(42, 13)
        Me.LBLTLIMIT.TabIndex = 15
        Me.LBLTLIMIT.Text = "00 GB"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DarkGray
        Me.Label14.Location = New System.Drawing.Point(451, 394)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Minimum limit ="
        '
        'LblSetLimitTrafffic
        '
        Me.LblSetLimitTrafffic.AutoSize = True
        Me.LblSetLimitTrafffic.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblSetLimitTrafffic.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSetLimitTrafffic.Location = New System.Drawing.Point(551, 371)
        Me.LblSetLimitTrafffic.MaximumSize = New System.Drawing.Size(80, 21)
        Me.LblSetLimitTrafffic.MinimumSize = New System.Drawing.Size(80, 21)
        Me.LblSetLimitTrafffic.Name = "LblSetLimitTrafffic"
        Me.LblSetLimitTrafffic.Size = New System.Drawing.Size(80, 21)
        Me.LblSetLimitTrafffic.TabIndex = 13
        Me.LblSetLimitTrafffic.Text = __ISREADY_TOSET
        Me.LblSetLimitTrafffic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CbxShowTraffic
        '
        Me.CbxShowTraffic.AutoSize = True
        Me.CbxShowTraffic.ForeColor = System.Drawing.Color.Gainsboro
        Me.CbxShowTraffic.Location = New System.Drawing.Point(679, 373)
        Me.CbxShowTraffic.Name = "CbxShowTraffic"
        Me.CbxShowTraffic.Size = New System.Drawing.Size(159, 17)
        Me.CbxShowTraffic.TabIndex = 12
        Me.CbxShowTraffic.Text = "Show Traffic in Sidebar"
        Me.CbxShowTraffic.UseVisualStyleBackColor = True
        '
        'TbxTrafficValue
        '
        Me.TbxTrafficValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TbxTrafficValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TbxTrafficValue.ForeColor = System.Drawing.Color.Gainsboro
        Me.TbxTrafficValue.Location = New System.Drawing.Point(454, 371)
        Me.TbxTrafficValue.Name = "TbxTrafficValue"
        Me.TbxTrafficValue.Size = New System.Drawing.Size(67, 21)
        Me.TbxTrafficValue.TabIndex = 9
        Me.TbxTrafficValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label11.Location = New System.Drawing.Point(521, 375)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "GB"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label5.Location = New System.Drawing.Point(450, 348)
        Me.Label5.MinimumSize = New System.Drawing.Size(395, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(395, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Set a traffic limit for the current used adapter *"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelPublicIPvalue
        '
        Me.LabelPublicIPvalue.AutoSize = True
        Me.LabelPublicIPvalue.BackColor = System.Drawing.Color.Transparent
        Me.LabelPublicIPvalue.ForeColor = System.Drawing.Color.Orange
        Me.LabelPublicIPvalue.Location = New System.Drawing.Point(450, 318)
        Me.LabelPublicIPvalue.MinimumSize = New System.Drawing.Size(395, 13)
        Me.LabelPublicIPvalue.Name = "LabelPublicIPvalue"
        Me.LabelPublicIPvalue.Size = New System.Drawing.Size(395, 13)
        Me.LabelPublicIPvalue.TabIndex = 7
        Me.LabelPublicIPvalue.Text = "0"
        Me.LabelPublicIPvalue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelInterPubIPTitle
        '
        Me.LabelInterPubIPTitle.AutoSize = True
        Me.LabelInterPubIPTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelInterPubIPTitle.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelInterPubIPTitle.Location = New System.Drawing.Point(450, 302)
        Me.LabelInterPubIPTitle.MinimumSize = New System.Drawing.Size(395, 13)
        Me.LabelInterPubIPTitle.Name = "LabelInterPubIPTitle"
        Me.LabelInterPubIPTitle.Size = New System.Drawing.Size(395, 13)
        Me.LabelInterPubIPTitle.TabIndex = 6
        Me.LabelInterPubIPTitle.Text = "Public IP:"
        Me.LabelInterPubIPTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelUpdateTraffic
        '
        Me.LabelUpdateTraffic.AutoSize = True
        Me.LabelUpdateTraffic.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelUpdateTraffic.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUpdateTraffic.Location = New System.Drawing.Point(602, 235)
        Me.LabelUpdateTraffic.MaximumSize = New System.Drawing.Size(90, 25)
        Me.LabelUpdateTraffic.MinimumSize = New System.Drawing.Size(90, 25)
        Me.LabelUpdateTraffic.Name = "LabelUpdateTraffic"
        Me.LabelUpdateTraffic.Size = New System.Drawing.Size(90, 25)
        Me.LabelUpdateTraffic.TabIndex = 5
        Me.LabelUpdateTraffic.Text = "Update Traffic"
        Me.LabelUpdateTraffic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAllTrafficValue
        '
        Me.LabelAllTrafficValue.AutoSize = True
        Me.LabelAllTrafficValue.BackColor = System.Drawing.Color.Transparent
        Me.LabelAllTrafficValue.ForeColor = System.Drawing.Color.Orange
        Me.LabelAllTrafficValue.Location = New System.Drawing.Point(450, 284)
        Me.LabelAllTrafficValue.MinimumSize = New System.Drawing.Size(395, 13)
        Me.LabelAllTrafficValue.Name = "LabelAllTrafficValue"
        Me.LabelAllTrafficValue.Size = New System.Drawing.Size(395, 13)
        Me.LabelAllTrafficValue.TabIndex = 4
        Me.LabelAllTrafficValue.Text = "0"
        Me.LabelAllTrafficValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelAllTraffTitle
        '
        Me.LabelAllTraffTitle.AutoSize = True
        Me.LabelAllTraffTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelAllTraffTitle.ForeColor = System.Drawing.Color.Gainsboro
        Me.LabelAllTraffTitle.Location = New System.Drawing.Point(450, 268)
        Me.LabelAllTraffTitle.MinimumSize = New System.Drawing.Size(395, 13)
        Me.LabelAllTraffTitle.Name = "LabelAllTraffTitle"
        Me.LabelAllTraffTitle.Size = New System.Drawing.Size(395, 13)
        Me.LabelAllTraffTitle.TabIndex = 3
        Me.LabelAllTraffTitle.Text = "Total Internet Traffic (all network interfaces, this session)"
        Me.LabelAllTraffTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NetworkAdaptersTrafficListView
        '
        Me.NetworkAdaptersTrafficListView.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.NetworkAdaptersTrafficListView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetworkAdaptersTrafficListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader16})
        Me.NetworkAdaptersTrafficListView.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAdaptersTrafficListView.ForeColor = System.Drawing.Color.Silver
        Me.NetworkAdaptersTrafficListView.FullRowSelect = True
        Me.NetworkAdaptersTrafficListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.NetworkAdaptersTrafficListView.LabelWrap = False
        Me.NetworkAdaptersTrafficListView.Location = New System.Drawing.Point(450, 15)
        Me.NetworkAdaptersTrafficListView.MaximumSize = New System.Drawing.Size(395, 215)
        Me.NetworkAdaptersTrafficListView.MinimumSize = New System.Drawing.Size(395, 215)
        Me.NetworkAdaptersTrafficListView.MultiSelect = False
        Me.NetworkAdaptersTrafficListView.Name = "NetworkAdaptersTrafficListView"
        Me.NetworkAdaptersTrafficListView.OwnerDraw = True
        Me.NetworkAdaptersTrafficListView.Size = New System.Drawing.Size(395, 215)
        Me.NetworkAdaptersTrafficListView.TabIndex = 2
        Me.NetworkAdaptersTrafficListView.TileSize = New System.Drawing.Size(1, 1)
        Me.NetworkAdaptersTrafficListView.UseCompatibleStateImageBehavior = False
        Me.NetworkAdaptersTrafficListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = "Traffic"
        Me.ColumnHeader16.Width = 375
        '
        'NetworkAdaptersPropsList
        '
        Me.NetworkAdaptersPropsList.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.NetworkAdaptersPropsList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetworkAdaptersPropsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15})
        Me.NetworkAdaptersPropsList.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAdaptersPropsList.ForeColor = System.Drawing.Color.Silver
        Me.NetworkAdaptersPropsList.FullRowSelect = True
        Me.NetworkAdaptersPropsList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.NetworkAdaptersPropsList.LabelWrap = False
        Me.NetworkAdaptersPropsList.Location = New System.Drawing.Point(17, 15)
        Me.NetworkAdaptersPropsList.MultiSelect = False
        Me.NetworkAdaptersPropsList.Name = "NetworkAdaptersPropsList"
        Me.NetworkAdaptersPropsList.OwnerDraw = True
        Me.NetworkAdaptersPropsList.Size = New System.Drawing.Size(395, 410)
        Me.NetworkAdaptersPropsList.TabIndex = 1
        Me.NetworkAdaptersPropsList.TileSize = New System.Drawing.Size(1, 1)
        Me.NetworkAdaptersPropsList.UseCompatibleStateImageBehavior = False
        Me.NetworkAdaptersPropsList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "Details"
        Me.ColumnHeader15.Width = 375
        '
        'TabPagePerformance
        '
        Me.TabPagePerformance.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPagePerformance.ForeColor = System.Drawing.Color.White
        Me.TabPagePerformance.Location = New System.Drawing.Point(4, 29)
        Me.TabPagePerformance.Name = "TabPagePerformance"
        Me.TabPagePerformance.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePerformance.Size = New System.Drawing.Size(862, 437)
        Me.TabPagePerformance.TabIndex = 3
        Me.TabPagePerformance.Text = "Performance"
        '
        'TabPageSysInfos
        '
        Me.TabPageSysInfos.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageSysInfos.Controls.Add(Me.errLbl)
        Me.TabPageSysInfos.Controls.Add(Me.PanelSysInfoWaitStopSearch)
        Me.TabPageSysInfos.Controls.Add(Me.TabControlSystemInfo)
        Me.TabPageSysInfos.ForeColor = System.Drawing.Color.White
        Me.TabPageSysInfos.Location = New System.Drawing.Point(4, 29)
        Me.TabPageSysInfos.Name = "TabPageSysInfos"
        Me.TabPageSysInfos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSysInfos.Size = New System.Drawing.Size(862, 437)
        Me.TabPageSysInfos.TabIndex = 4
        Me.TabPageSysInfos.Text = "Sys Info"
        '
        'errLbl
        '
        Me.errLbl.AutoSize = True
        Me.errLbl.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.errLbl.ForeColor = System.Drawing.Color.Turquoise
        Me.errLbl.Location = New System.Drawing.Point(104, 14)
        Me.errLbl.MaximumSize = New System.Drawing.Size(650, 12)
        Me.errLbl.MinimumSize = New System.Drawing.Size(650, 12)
        Me.errLbl.Name = "errLbl"
        Me.errLbl.Size = New System.Drawing.Size(650, 12)
        Me.errLbl.TabIndex = 2
        Me.errLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelSysInfoWaitStopSearch
        '
        Me.PanelSysInfoWaitStopSearch.Controls.Add(Me.ButtonStopSearch)
        Me.PanelSysInfoWaitStopSearch.Controls.Add(Me.LabelWait)
        Me.PanelSysInfoWaitStopSearch.Location = New System.Drawing.Point(370, 41)
        Me.PanelSysInfoWaitStopSearch.Name = "PanelSysInfoWaitStopSearch"
        Me.PanelSysInfoWaitStopSearch.Size = New System.Drawing.Size(180, 25)
        Me.PanelSysInfoWaitStopSearch.TabIndex = 1
        '
        'ButtonStopSearch
        '
        Me.ButtonStopSearch.BackgroundImage = CType(resources.GetObject("ButtonStopSearch.BackgroundImage"), System.Drawing.Image)
        Me.ButtonStopSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonStopSearch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonStopSearch.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonStopSearch.Location = New System.Drawing.Point(87, 1)
        Me.ButtonStopSearch.Name = "ButtonStopSearch"
        Me.ButtonStopSearch.Size = New System.Drawing.Size(90, 23)
        Me.ButtonStopSearch.TabIndex = 2
        Me.ButtonStopSearch.Text = "Stop Search"
        Me.ButtonStopSearch.UseVisualStyleBackColor = True
        '
        'LabelWait
        '
        Me.LabelWait.AutoSize = True
        Me.LabelWait.ForeColor = System.Drawing.Color.OrangeRed
        Me.LabelWait.Location = New System.Drawing.Point(3, 6)
        Me.LabelWait.MinimumSize = New System.Drawing.Size(75, 13)
        Me.LabelWait.Name = "LabelWait"
        Me.LabelWait.Size = New System.Drawing.Size(75, 13)
        Me.LabelWait.TabIndex = 3
        Me.LabelWait.Text = "Wait..."
        Me.LabelWait.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabControlSystemInfo
        '
        Me.TabControlSystemInfo.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControlSystemInfo.Controls.Add(Me.tabHardware)
        Me.TabControlSystemInfo.Controls.Add(Me.tabStorage)
        Me.TabControlSystemInfo.Controls.Add(Me.tabMemory)
        Me.TabControlSystemInfo.Controls.Add(Me.tabNetwork)
        Me.TabControlSystemInfo.Controls.Add(Me.tabSystemInfo)
        Me.TabControlSystemInfo.Controls.Add(Me.tabUserAccount)
        Me.TabControlSystemInfo.Controls.Add(Me.tabDeveloper)
        Me.TabControlSystemInfo.ItemSize = New System.Drawing.Size(55, 94)
        Me.TabControlSystemInfo.Location = New System.Drawing.Point(0, 25)
        Me.TabControlSystemInfo.Multiline = True
        Me.TabControlSystemInfo.Name = "TabControlSystemInfo"
        Me.TabControlSystemInfo.SelectedIndex = 0
        Me.TabControlSystemInfo.Size = New System.Drawing.Size(862, 412)
        Me.TabControlSystemInfo.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControlSystemInfo.TabIndex = 0
        '
        'tabHardware
        '
        Me.tabHardware.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabHardware.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabHardware.Controls.Add(Me.btnHardware)
        Me.tabHardware.Controls.Add(Me.cmbxHardware)
        Me.tabHardware.Controls.Add(Me.chkHardware)
        Me.tabHardware.Controls.Add(Me.lstDisplayHardware)
        Me.tabHardware.Location = New System.Drawing.Point(98, 4)
        Me.tabHardware.Name = "tabHardware"
        Me.tabHardware.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHardware.Size = New System.Drawing.Size(760, 404)
        Me.tabHardware.TabIndex = 0
        Me.tabHardware.Text = "Hardware Info"
        '
        'btnHardware
        '
        Me.btnHardware.BackgroundImage = CType(resources.GetObject("btnHardware.BackgroundImage"), System.Drawing.Image)
        Me.btnHardware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHardware.FlatAppearance.BorderSize = 0
        Me.btnHardware.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHardware.ForeColor = System.Drawing.Color.Orange
        Me.btnHardware.Location = New System.Drawing.Point(473, 12)
        Me.btnHardware.Name = "btnHardware"
        Me.btnHardware.Size = New System.Drawing.Size(270, 23)
        Me.btnHardware.TabIndex = 5
        Me.btnHardware.Text = "Select an item"
        Me.btnHardware.UseVisualStyleBackColor = True
        '
        'cmbxHardware
        '
        Me.cmbxHardware.BackColor = System.Drawing.Color.White
        Me.cmbxHardware.ForeColor = System.Drawing.Color.Black
        Me.cmbxHardware.FormattingEnabled = True
        Me.cmbxHardware.Items.AddRange(New Object() {"1394Controller", "1394ControllerDevice", "BaseBoard", "Battery", "BIOS", "Bus", "CDROMDrive", "CIMLogicalDeviceCIMDataFile", "DeviceBus", "DeviceMemoryAddress", "DeviceSettings", "DisplayConfiguration", "DisplayControllerConfiguration", "DMAChannel", "DriverVXD", "FloppyController", "FloppyDrive", "HeatPipe", "IDEController", "IDEControllerDevice", "InfraredDevice", "IRQResource", "Keyboard", "MotherboardDevice", "OnBoardDevice", "PCMCIAController", "PNPAllocatedResource", "PnPDevice", "PnPEntity", "PointingDevice", "PortableBattery", "PortConnector", "PortResource", "POTSModem", "POTSModemToSerialPort", "PowerManagementEvent", "Printer", "PrinterConfiguration", "PrinterController", "PrinterDriverDll", "PrinterSetting", "PrinterShare", "PrintJob", "Processor", "SCSIController", "SCSIControllerDevice", "SerialPort", "SerialPortConfiguration", "SerialPortSetting", "SMBIOSMemory", "SoundDevice", "TemperatureProbe", "USBController", "USBControllerDevice", "VideoConfiguration", "VideoController", "VideoSettings", "VoltageProbe"})
        Me.cmbxHardware.Location = New System.Drawing.Point(476, 13)
        Me.cmbxHardware.Name = "cmbxHardware"
        Me.cmbxHardware.Size = New System.Drawing.Size(265, 21)
        Me.cmbxHardware.TabIndex = 4
        '
        'chkHardware
        '
        Me.chkHardware.AutoSize = True
        Me.chkHardware.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHardware.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.chkHardware.Location = New System.Drawing.Point(6, 15)
        Me.chkHardware.Name = "chkHardware"
        Me.chkHardware.Size = New System.Drawing.Size(178, 16)
        Me.chkHardware.TabIndex = 1
        Me.chkHardware.Text = "Do not display null value items"
        Me.chkHardware.UseVisualStyleBackColor = True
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
        Me.lstDisplayHardware.Size = New System.Drawing.Size(760, 367)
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
        Me.ColumnHeader2.Width = 580
        '
        'tabStorage
        '
        Me.tabStorage.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.tabStorage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabStorage.Controls.Add(Me.btnStorage)
        Me.tabStorage.Controls.Add(Me.cmbxStorage)
        Me.tabStorage.Controls.Add(Me.chkDataStorage)
        Me.tabStorage.Controls.Add(Me.lstStorage)
        Me.tabStorage.Location = New System.Drawing.Point(98, 4)
        Me.tabStorage.Name = "tabStorage"
        Me.tabStorage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStorage.Size = New System.Drawing.Size(760, 404)
        Me.tabStorage.TabIndex = 1
        Me.tabStorage.Text = "Data Storage Devices"
        '
        'btnStorage
        '
        Me.btnStorage.BackgroundImage = CType(resources.GetObject("btnStorage.BackgroundImage"), System.Drawing.Image)
        Me.btnStorage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStorage.FlatAppearance.BorderSize = 0
        Me.btnStorage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStorage.ForeColor = System.Drawing.Color.Orange
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
End Namespace
