Namespace Gadget1
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DRVPanel14 = New System.Windows.Forms.Panel()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.DRVPanel13 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.DRVPanel12 = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.DRVPanel11 = New System.Windows.Forms.Panel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.DRVPanel10 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.DRVPanel9 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DRVPanel8 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DRVPanel7 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DRVPanel6 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DRVPanel5 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DRVPanel4 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DRVPanel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DRVPanel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DRVPanel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DRVPanel0 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Timer11 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LabelWinUpdate = New System.Windows.Forms.Label()
        Me.LabelDragMove = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Timer12 = New System.Windows.Forms.Timer(Me.components)
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Timer13 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer14 = New System.Windows.Forms.Timer(Me.components)
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher2 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher3 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher4 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher5 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher6 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher7 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher8 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher9 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher10 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher11 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher12 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher13 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher14 = New System.IO.FileSystemWatcher()
        Me.FileSystemWatcher15 = New System.IO.FileSystemWatcher()
        Me.Timer15 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer16 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer17 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer18 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBootAndMove = New System.Windows.Forms.Timer(Me.components)
        Me.Timer20 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer21 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer22 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer23 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer24 = New System.Windows.Forms.Timer(Me.components)
        Me.PerformanceCounter1 = New System.Diagnostics.PerformanceCounter()
        Me.Timer25 = New System.Windows.Forms.Timer(Me.components)
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Timer26 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer27 = New System.Windows.Forms.Timer(Me.components)
        Me.NetSpeedDown = New System.Diagnostics.PerformanceCounter()
        Me.NetSpeedUp = New System.Diagnostics.PerformanceCounter()
        Me.Timer28 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer29 = New System.Windows.Forms.Timer(Me.components)
        Me.RecycleWatch1 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch2 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch3 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch4 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch5 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch6 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch7 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch8 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch9 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch10 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch11 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch12 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch13 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch14 = New System.IO.FileSystemWatcher()
        Me.RecycleWatch15 = New System.IO.FileSystemWatcher()
        Me.Timer30 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer31 = New System.Windows.Forms.Timer(Me.components)
        Me.FileSystemWatcher16 = New System.IO.FileSystemWatcher()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunW8CleanerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunW8RegistryCleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer32 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTotLaGoz = New System.Windows.Forms.Timer(Me.components)
        Me.Timer33 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer34 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerEject = New System.Windows.Forms.Timer(Me.components)
        Me.BootTimeCounter = New System.Diagnostics.PerformanceCounter()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenCDDriveDoorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseCDDriveDoorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Timer35 = New System.Windows.Forms.Timer(Me.components)
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.WakeMeUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WokenAccomplished = New System.Windows.Forms.Timer(Me.components)
        Me.Timer36 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StopMonitoringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerStopMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.BinCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PanelWUpdate = New System.Windows.Forms.Panel()
        Me.PanelInfoComp = New System.Windows.Forms.Panel()
        Me.LabelSysInf = New System.Windows.Forms.Label()
        Me.PictureBoxStandBy = New System.Windows.Forms.PictureBox()
        Me.LabelPrevStandBy = New System.Windows.Forms.Label()
        Me.LabelComPerformance = New System.Windows.Forms.Label()
        Me.LabelTimeBootUp = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.PictureBoxPerformance = New System.Windows.Forms.PictureBox()
        Me.PreventSleepTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerKeepAlive = New System.Windows.Forms.Timer(Me.components)
        Me.SmoothProgressBar21 = New SmoothProgressBar()
        Me.SmoothProgressBar20 = New SmoothProgressBar()
        Me.SmoothProgressBar19 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU1 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU8 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU7 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU6 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU5 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU4 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU3 = New SmoothProgressBar()
        Me.SmoothProgressBarCPU2 = New SmoothProgressBar()
        Me.SmoothProgressBar26 = New SmoothProgressBar()
        Me.SmoothProgressBar25 = New SmoothProgressBar()
        Me.SmoothProgressBar24 = New SmoothProgressBar()
        Me.SmoothProgressBar23 = New SmoothProgressBar()
        Me.SmoothProgressBar22 = New SmoothProgressBar()
        Me.SmoothProgressBar10 = New SmoothProgressBar()
        Me.SmoothProgressBar9 = New SmoothProgressBar()
        Me.SmoothProgressBar8 = New SmoothProgressBar()
        Me.SmoothProgressBar7 = New SmoothProgressBar()
        Me.SmoothProgressBar6 = New SmoothProgressBar()
        Me.SmoothProgressBar5 = New SmoothProgressBar()
        Me.SmoothProgressBar4 = New SmoothProgressBar()
        Me.SmoothProgressBar3 = New SmoothProgressBar()
        Me.SmoothProgressBar2 = New SmoothProgressBar()
        Me.SmoothProgressBar1 = New SmoothProgressBar()
        Me.Panel1.SuspendLayout()
        Me.DRVPanel14.SuspendLayout()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel13.SuspendLayout()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel12.SuspendLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel11.SuspendLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel10.SuspendLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel9.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel8.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel7.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel6.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel5.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DRVPanel0.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PerformanceCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetSpeedDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetSpeedUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecycleWatch15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileSystemWatcher16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.BootTimeCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.PanelWUpdate.SuspendLayout()
        Me.PanelInfoComp.SuspendLayout()
        CType(Me.PictureBoxStandBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPerformance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(44, 142)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(37, 1)
        Me.Label3.MaximumSize = New System.Drawing.Size(80, 15)
        Me.Label3.MinimumSize = New System.Drawing.Size(80, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Info"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = My.Resources.Resources.background
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.DRVPanel14)
        Me.Panel1.Controls.Add(Me.DRVPanel13)
        Me.Panel1.Controls.Add(Me.DRVPanel12)
        Me.Panel1.Controls.Add(Me.DRVPanel11)
        Me.Panel1.Controls.Add(Me.DRVPanel10)
        Me.Panel1.Controls.Add(Me.DRVPanel9)
        Me.Panel1.Controls.Add(Me.DRVPanel8)
        Me.Panel1.Controls.Add(Me.DRVPanel7)
        Me.Panel1.Controls.Add(Me.DRVPanel6)
        Me.Panel1.Controls.Add(Me.DRVPanel5)
        Me.Panel1.Controls.Add(Me.DRVPanel4)
        Me.Panel1.Controls.Add(Me.DRVPanel3)
        Me.Panel1.Controls.Add(Me.DRVPanel2)
        Me.Panel1.Controls.Add(Me.DRVPanel1)
        Me.Panel1.Controls.Add(Me.DRVPanel0)
        Me.Panel1.Location = New System.Drawing.Point(0, 117)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(153, 394)
        Me.Panel1.TabIndex = 55
        '
        'DRVPanel14
        '
        Me.DRVPanel14.Controls.Add(Me.Label70)
        Me.DRVPanel14.Controls.Add(Me.SmoothProgressBar26)
        Me.DRVPanel14.Controls.Add(Me.Label71)
        Me.DRVPanel14.Controls.Add(Me.PictureBox27)
        Me.DRVPanel14.Controls.Add(Me.Label72)
        Me.DRVPanel14.Location = New System.Drawing.Point(0, 364)
        Me.DRVPanel14.Name = "DRVPanel14"
        Me.DRVPanel14.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel14.TabIndex = 144
        Me.DRVPanel14.Visible = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label70.Location = New System.Drawing.Point(33, 4)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(18, 13)
        Me.Label70.TabIndex = 132
        Me.Label70.Text = "R :"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label71.Location = New System.Drawing.Point(58, 4)
        Me.Label71.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label71.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(60, 13)
        Me.Label71.TabIndex = 133
        Me.Label71.Text = "0 GB"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox27
        '
        Me.PictureBox27.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox27.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox27.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox27.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox27.TabIndex = 134
        Me.PictureBox27.TabStop = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label72.Location = New System.Drawing.Point(117, 4)
        Me.Label72.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label72.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(35, 13)
        Me.Label72.TabIndex = 130
        Me.Label72.Text = "000%"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel13
        '
        Me.DRVPanel13.Controls.Add(Me.Label67)
        Me.DRVPanel13.Controls.Add(Me.SmoothProgressBar25)
        Me.DRVPanel13.Controls.Add(Me.Label68)
        Me.DRVPanel13.Controls.Add(Me.PictureBox26)
        Me.DRVPanel13.Controls.Add(Me.Label69)
        Me.DRVPanel13.Location = New System.Drawing.Point(0, 338)
        Me.DRVPanel13.Name = "DRVPanel13"
        Me.DRVPanel13.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel13.TabIndex = 143
        Me.DRVPanel13.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label67.Location = New System.Drawing.Point(33, 4)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 127
        Me.Label67.Text = "P :"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label68.Location = New System.Drawing.Point(58, 4)
        Me.Label68.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label68.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(60, 13)
        Me.Label68.TabIndex = 128
        Me.Label68.Text = "0 GB"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox26
        '
        Me.PictureBox26.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox26.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox26.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox26.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox26.TabIndex = 129
        Me.PictureBox26.TabStop = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label69.Location = New System.Drawing.Point(117, 4)
        Me.Label69.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label69.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(35, 13)
        Me.Label69.TabIndex = 125
        Me.Label69.Text = "000%"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel12
        '
        Me.DRVPanel12.Controls.Add(Me.Label64)
        Me.DRVPanel12.Controls.Add(Me.SmoothProgressBar24)
        Me.DRVPanel12.Controls.Add(Me.Label65)
        Me.DRVPanel12.Controls.Add(Me.PictureBox25)
        Me.DRVPanel12.Controls.Add(Me.Label66)
        Me.DRVPanel12.Location = New System.Drawing.Point(0, 312)
        Me.DRVPanel12.Name = "DRVPanel12"
        Me.DRVPanel12.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel12.TabIndex = 142
        Me.DRVPanel12.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label64.Location = New System.Drawing.Point(33, 4)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(20, 13)
        Me.Label64.TabIndex = 122
        Me.Label64.Text = "O :"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label65.Location = New System.Drawing.Point(58, 4)
        Me.Label65.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label65.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(60, 13)
        Me.Label65.TabIndex = 123
        Me.Label65.Text = "0 GB"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox25
        '
        Me.PictureBox25.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox25.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox25.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox25.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox25.TabIndex = 124
        Me.PictureBox25.TabStop = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label66.Location = New System.Drawing.Point(117, 4)
        Me.Label66.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label66.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(35, 13)
        Me.Label66.TabIndex = 120
        Me.Label66.Text = "000%"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel11
        '
        Me.DRVPanel11.Controls.Add(Me.Label61)
        Me.DRVPanel11.Controls.Add(Me.SmoothProgressBar23)
        Me.DRVPanel11.Controls.Add(Me.Label62)
        Me.DRVPanel11.Controls.Add(Me.PictureBox24)
        Me.DRVPanel11.Controls.Add(Me.Label63)
        Me.DRVPanel11.Location = New System.Drawing.Point(0, 286)
        Me.DRVPanel11.Name = "DRVPanel11"
        Me.DRVPanel11.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel11.TabIndex = 141
        Me.DRVPanel11.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label61.Location = New System.Drawing.Point(33, 4)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(20, 13)
        Me.Label61.TabIndex = 117
        Me.Label61.Text = "N :"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label62.Location = New System.Drawing.Point(58, 4)
        Me.Label62.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label62.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(60, 13)
        Me.Label62.TabIndex = 118
        Me.Label62.Text = "0 GB"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox24.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox24.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox24.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox24.TabIndex = 119
        Me.PictureBox24.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label63.Location = New System.Drawing.Point(117, 4)
        Me.Label63.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label63.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(35, 13)
        Me.Label63.TabIndex = 115
        Me.Label63.Text = "000%"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel10
        '
        Me.DRVPanel10.Controls.Add(Me.Label58)
        Me.DRVPanel10.Controls.Add(Me.SmoothProgressBar22)
        Me.DRVPanel10.Controls.Add(Me.Label59)
        Me.DRVPanel10.Controls.Add(Me.PictureBox23)
        Me.DRVPanel10.Controls.Add(Me.Label60)
        Me.DRVPanel10.Location = New System.Drawing.Point(0, 260)
        Me.DRVPanel10.Name = "DRVPanel10"
        Me.DRVPanel10.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel10.TabIndex = 140
        Me.DRVPanel10.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label58.Location = New System.Drawing.Point(33, 4)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(22, 13)
        Me.Label58.TabIndex = 112
        Me.Label58.Text = "M :"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label59.Location = New System.Drawing.Point(58, 4)
        Me.Label59.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label59.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(60, 13)
        Me.Label59.TabIndex = 113
        Me.Label59.Text = "0 GB"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox23
        '
        Me.PictureBox23.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox23.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox23.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox23.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox23.TabIndex = 114
        Me.PictureBox23.TabStop = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label60.Location = New System.Drawing.Point(117, 4)
        Me.Label60.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label60.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(35, 13)
        Me.Label60.TabIndex = 110
        Me.Label60.Text = "000%"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel9
        '
        Me.DRVPanel9.Controls.Add(Me.Label21)
        Me.DRVPanel9.Controls.Add(Me.SmoothProgressBar10)
        Me.DRVPanel9.Controls.Add(Me.Label32)
        Me.DRVPanel9.Controls.Add(Me.PictureBox10)
        Me.DRVPanel9.Controls.Add(Me.Label22)
        Me.DRVPanel9.Location = New System.Drawing.Point(0, 234)
        Me.DRVPanel9.Name = "DRVPanel9"
        Me.DRVPanel9.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel9.TabIndex = 139
        Me.DRVPanel9.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label21.Location = New System.Drawing.Point(33, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 13)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "L :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label32.Location = New System.Drawing.Point(58, 4)
        Me.Label32.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label32.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 108
        Me.Label32.Text = "0 GB"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox10.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox10.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox10.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 109
        Me.PictureBox10.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label22.Location = New System.Drawing.Point(117, 4)
        Me.Label22.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label22.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 13)
        Me.Label22.TabIndex = 105
        Me.Label22.Text = "000%"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel8
        '
        Me.DRVPanel8.Controls.Add(Me.Label19)
        Me.DRVPanel8.Controls.Add(Me.SmoothProgressBar9)
        Me.DRVPanel8.Controls.Add(Me.Label31)
        Me.DRVPanel8.Controls.Add(Me.PictureBox9)
        Me.DRVPanel8.Controls.Add(Me.Label20)
        Me.DRVPanel8.Location = New System.Drawing.Point(0, 208)
        Me.DRVPanel8.Name = "DRVPanel8"
        Me.DRVPanel8.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel8.TabIndex = 138
        Me.DRVPanel8.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label19.Location = New System.Drawing.Point(33, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 13)
        Me.Label19.TabIndex = 105
        Me.Label19.Text = "K :"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label31.Location = New System.Drawing.Point(58, 4)
        Me.Label31.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label31.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.TabIndex = 107
        Me.Label31.Text = "0 GB"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox9.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox9.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox9.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 108
        Me.PictureBox9.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label20.Location = New System.Drawing.Point(117, 4)
        Me.Label20.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label20.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 104
        Me.Label20.Text = "000%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel7
        '
        Me.DRVPanel7.Controls.Add(Me.Label17)
        Me.DRVPanel7.Controls.Add(Me.SmoothProgressBar8)
        Me.DRVPanel7.Controls.Add(Me.Label30)
        Me.DRVPanel7.Controls.Add(Me.PictureBox8)
        Me.DRVPanel7.Controls.Add(Me.Label18)
        Me.DRVPanel7.Location = New System.Drawing.Point(0, 182)
        Me.DRVPanel7.Name = "DRVPanel7"
        Me.DRVPanel7.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel7.TabIndex = 137
        Me.DRVPanel7.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label17.Location = New System.Drawing.Point(33, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 104
        Me.Label17.Text = "J :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label30.Location = New System.Drawing.Point(58, 4)
        Me.Label30.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label30.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 13)
        Me.Label30.TabIndex = 106
        Me.Label30.Text = "0 GB"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox8.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox8.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox8.TabIndex = 107
        Me.PictureBox8.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label18.Location = New System.Drawing.Point(117, 4)
        Me.Label18.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label18.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "000%"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel6
        '
        Me.DRVPanel6.Controls.Add(Me.Label15)
        Me.DRVPanel6.Controls.Add(Me.SmoothProgressBar7)
        Me.DRVPanel6.Controls.Add(Me.Label29)
        Me.DRVPanel6.Controls.Add(Me.PictureBox7)
        Me.DRVPanel6.Controls.Add(Me.Label16)
        Me.DRVPanel6.Location = New System.Drawing.Point(0, 156)
        Me.DRVPanel6.Name = "DRVPanel6"
        Me.DRVPanel6.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel6.TabIndex = 136
        Me.DRVPanel6.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label15.Location = New System.Drawing.Point(33, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = "I :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label29.Location = New System.Drawing.Point(58, 4)
        Me.Label29.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label29.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 13)
        Me.Label29.TabIndex = 105
        Me.Label29.Text = "0 GB"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox7.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox7.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 106
        Me.PictureBox7.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label16.Location = New System.Drawing.Point(117, 4)
        Me.Label16.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label16.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "000%"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel5
        '
        Me.DRVPanel5.Controls.Add(Me.Label13)
        Me.DRVPanel5.Controls.Add(Me.SmoothProgressBar6)
        Me.DRVPanel5.Controls.Add(Me.Label28)
        Me.DRVPanel5.Controls.Add(Me.PictureBox6)
        Me.DRVPanel5.Controls.Add(Me.Label14)
        Me.DRVPanel5.Location = New System.Drawing.Point(0, 130)
        Me.DRVPanel5.Name = "DRVPanel5"
        Me.DRVPanel5.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel5.TabIndex = 135
        Me.DRVPanel5.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label13.Location = New System.Drawing.Point(33, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 13)
        Me.Label13.TabIndex = 102
        Me.Label13.Text = "H :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label28.Location = New System.Drawing.Point(58, 4)
        Me.Label28.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label28.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 13)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "0 GB"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox6.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox6.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox6.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox6.TabIndex = 105
        Me.PictureBox6.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label14.Location = New System.Drawing.Point(117, 4)
        Me.Label14.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label14.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "000%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel4
        '
        Me.DRVPanel4.Controls.Add(Me.Label11)
        Me.DRVPanel4.Controls.Add(Me.SmoothProgressBar5)
        Me.DRVPanel4.Controls.Add(Me.Label27)
        Me.DRVPanel4.Controls.Add(Me.PictureBox5)
        Me.DRVPanel4.Controls.Add(Me.Label12)
        Me.DRVPanel4.Location = New System.Drawing.Point(0, 104)
        Me.DRVPanel4.Name = "DRVPanel4"
        Me.DRVPanel4.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel4.TabIndex = 134
        Me.DRVPanel4.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label11.Location = New System.Drawing.Point(33, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "G :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label27.Location = New System.Drawing.Point(58, 4)
        Me.Label27.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label27.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 13)
        Me.Label27.TabIndex = 103
        Me.Label27.Text = "0 GB"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox5.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox5.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox5.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox5.TabIndex = 104
        Me.PictureBox5.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label12.Location = New System.Drawing.Point(117, 4)
        Me.Label12.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label12.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "000%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel3
        '
        Me.DRVPanel3.Controls.Add(Me.Label9)
        Me.DRVPanel3.Controls.Add(Me.SmoothProgressBar4)
        Me.DRVPanel3.Controls.Add(Me.Label26)
        Me.DRVPanel3.Controls.Add(Me.PictureBox4)
        Me.DRVPanel3.Controls.Add(Me.Label10)
        Me.DRVPanel3.Location = New System.Drawing.Point(0, 78)
        Me.DRVPanel3.Name = "DRVPanel3"
        Me.DRVPanel3.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel3.TabIndex = 133
        Me.DRVPanel3.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label9.Location = New System.Drawing.Point(33, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 13)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "F :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label26.Location = New System.Drawing.Point(58, 4)
        Me.Label26.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label26.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 13)
        Me.Label26.TabIndex = 102
        Me.Label26.Text = "0 GB"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox4.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox4.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 103
        Me.PictureBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label10.Location = New System.Drawing.Point(117, 4)
        Me.Label10.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label10.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "000%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel2
        '
        Me.DRVPanel2.Controls.Add(Me.Label7)
        Me.DRVPanel2.Controls.Add(Me.SmoothProgressBar3)
        Me.DRVPanel2.Controls.Add(Me.Label25)
        Me.DRVPanel2.Controls.Add(Me.PictureBox3)
        Me.DRVPanel2.Controls.Add(Me.Label8)
        Me.DRVPanel2.Location = New System.Drawing.Point(0, 52)
        Me.DRVPanel2.Name = "DRVPanel2"
        Me.DRVPanel2.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel2.TabIndex = 132
        Me.DRVPanel2.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label7.Location = New System.Drawing.Point(33, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "E :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label25.Location = New System.Drawing.Point(58, 4)
        Me.Label25.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label25.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 101
        Me.Label25.Text = "0 GB"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox3.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox3.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 102
        Me.PictureBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(118, 4)
        Me.Label8.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label8.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 98
        Me.Label8.Text = "000%"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel1
        '
        Me.DRVPanel1.Controls.Add(Me.Label5)
        Me.DRVPanel1.Controls.Add(Me.SmoothProgressBar2)
        Me.DRVPanel1.Controls.Add(Me.Label24)
        Me.DRVPanel1.Controls.Add(Me.PictureBox2)
        Me.DRVPanel1.Controls.Add(Me.Label6)
        Me.DRVPanel1.Location = New System.Drawing.Point(0, 26)
        Me.DRVPanel1.Name = "DRVPanel1"
        Me.DRVPanel1.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel1.TabIndex = 131
        Me.DRVPanel1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label5.Location = New System.Drawing.Point(33, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "D :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label24.Location = New System.Drawing.Point(58, 4)
        Me.Label24.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label24.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 13)
        Me.Label24.TabIndex = 100
        Me.Label24.Text = "0 GB"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox2.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox2.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 101
        Me.PictureBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label6.Location = New System.Drawing.Point(118, 4)
        Me.Label6.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label6.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "000%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DRVPanel0
        '
        Me.DRVPanel0.Controls.Add(Me.Label2)
        Me.DRVPanel0.Controls.Add(Me.SmoothProgressBar1)
        Me.DRVPanel0.Controls.Add(Me.Label23)
        Me.DRVPanel0.Controls.Add(Me.PictureBox1)
        Me.DRVPanel0.Controls.Add(Me.Label4)
        Me.DRVPanel0.Location = New System.Drawing.Point(0, 0)
        Me.DRVPanel0.Name = "DRVPanel0"
        Me.DRVPanel0.Size = New System.Drawing.Size(153, 26)
        Me.DRVPanel0.TabIndex = 130
        Me.DRVPanel0.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label2.Location = New System.Drawing.Point(33, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "C :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label23.Location = New System.Drawing.Point(58, 4)
        Me.Label23.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label23.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 99
        Me.Label23.Text = "0 GB"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(4, 6)
        Me.PictureBox1.MaximumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox1.MinimumSize = New System.Drawing.Size(32, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 17)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.Label4.Location = New System.Drawing.Point(118, 4)
        Me.Label4.MaximumSize = New System.Drawing.Size(35, 0)
        Me.Label4.MinimumSize = New System.Drawing.Size(35, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "000%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.background
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label79)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.PictureBox16)
        Me.Panel2.Controls.Add(Me.PictureBox15)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.SmoothProgressBar19)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU1)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU8)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU7)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU6)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU5)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU4)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU3)
        Me.Panel2.Controls.Add(Me.SmoothProgressBarCPU2)
        Me.Panel2.Location = New System.Drawing.Point(0, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(153, 93)
        Me.Panel2.TabIndex = 57
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label79.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Red
        Me.Label79.Location = New System.Drawing.Point(1, 0)
        Me.Label79.MaximumSize = New System.Drawing.Size(23, 16)
        Me.Label79.MinimumSize = New System.Drawing.Size(23, 16)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(23, 16)
        Me.Label79.TabIndex = 70
        Me.Label79.Text = "-"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label79, "Minimize" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " ToTray")
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(31, 68)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 13)
        Me.Label35.TabIndex = 11
        Me.Label35.Text = "RAM"
        '
        'PictureBox16
        '
        Me.PictureBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox16.Image = My.Resources.Resources.ram
        Me.PictureBox16.Location = New System.Drawing.Point(2, 66)
        Me.PictureBox16.MaximumSize = New System.Drawing.Size(30, 20)
        Me.PictureBox16.MinimumSize = New System.Drawing.Size(30, 20)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(30, 20)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 14
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "        Click to open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windows Task Manager")
        '
        'PictureBox15
        '
        Me.PictureBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox15.Image = My.Resources.Resources.CPU
        Me.PictureBox15.Location = New System.Drawing.Point(5, 18)
        Me.PictureBox15.MaximumSize = New System.Drawing.Size(38, 38)
        Me.PictureBox15.MinimumSize = New System.Drawing.Size(38, 38)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(38, 38)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 13
        Me.PictureBox15.TabStop = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(112, 68)
        Me.Label36.MaximumSize = New System.Drawing.Size(40, 13)
        Me.Label36.MinimumSize = New System.Drawing.Size(40, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 13)
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "000%"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(92, 4)
        Me.Label34.MaximumSize = New System.Drawing.Size(60, 13)
        Me.Label34.MinimumSize = New System.Drawing.Size(60, 13)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 13)
        Me.Label34.TabIndex = 10
        Me.Label34.Text = "000%"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(44, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(28, 13)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "CPU"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'Timer4
        '
        Me.Timer4.Interval = 500
        '
        'Timer5
        '
        Me.Timer5.Interval = 500
        '
        'Timer6
        '
        Me.Timer6.Interval = 500
        '
        'Timer7
        '
        Me.Timer7.Interval = 500
        '
        'Timer8
        '
        Me.Timer8.Interval = 500
        '
        'Timer9
        '
        Me.Timer9.Interval = 500
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = My.Resources.Resources.background
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.Label78)
        Me.Panel3.Controls.Add(Me.Label49)
        Me.Panel3.Controls.Add(Me.Label43)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.SmoothProgressBar21)
        Me.Panel3.Controls.Add(Me.SmoothProgressBar20)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Label37)
        Me.Panel3.Controls.Add(Me.Label50)
        Me.Panel3.Location = New System.Drawing.Point(0, 516)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(153, 69)
        Me.Panel3.TabIndex = 61
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label78.ForeColor = System.Drawing.Color.SlateGray
        Me.Label78.Location = New System.Drawing.Point(2, 3)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(38, 13)
        Me.Label78.TabIndex = 76
        Me.Label78.Text = "Check"
        Me.ToolTip1.SetToolTip(Me.Label78, "  Check Network" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Connection Status")
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label49.Location = New System.Drawing.Point(3, 53)
        Me.Label49.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label49.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(147, 13)
        Me.Label49.TabIndex = 74
        Me.Label49.Text = "IP :"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(21, 36)
        Me.Label43.MaximumSize = New System.Drawing.Size(32, 13)
        Me.Label43.MinimumSize = New System.Drawing.Size(32, 13)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 13)
        Me.Label43.TabIndex = 73
        Me.Label43.Text = "0"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(21, 20)
        Me.Label42.MaximumSize = New System.Drawing.Size(32, 13)
        Me.Label42.MinimumSize = New System.Drawing.Size(32, 13)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(32, 13)
        Me.Label42.TabIndex = 72
        Me.Label42.Text = "0"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(51, 36)
        Me.Label41.MaximumSize = New System.Drawing.Size(33, 13)
        Me.Label41.MinimumSize = New System.Drawing.Size(33, 13)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(33, 13)
        Me.Label41.TabIndex = 71
        Me.Label41.Text = "MB/s"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(51, 20)
        Me.Label40.MaximumSize = New System.Drawing.Size(33, 13)
        Me.Label40.MinimumSize = New System.Drawing.Size(33, 13)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 13)
        Me.Label40.TabIndex = 70
        Me.Label40.Text = "MB/s"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(2, 36)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(20, 13)
        Me.Label39.TabIndex = 69
        Me.Label39.Text = "UL"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(2, 20)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(20, 13)
        Me.Label38.TabIndex = 68
        Me.Label38.Text = "DL"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label37.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label37.Location = New System.Drawing.Point(3, 3)
        Me.Label37.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label37.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(147, 13)
        Me.Label37.TabIndex = 64
        Me.Label37.Text = "Net  Speed"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label37, "Click to open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    Settings")
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(11, 18)
        Me.Label50.MaximumSize = New System.Drawing.Size(23, 23)
        Me.Label50.MinimumSize = New System.Drawing.Size(23, 23)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(23, 23)
        Me.Label50.TabIndex = 75
        Me.Label50.Text = "0"
        '
        'Timer10
        '
        Me.Timer10.Interval = 250
        '
        'PictureBox18
        '
        Me.PictureBox18.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox18.Location = New System.Drawing.Point(0, 619)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(154, 1)
        Me.PictureBox18.TabIndex = 66
        Me.PictureBox18.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = My.Resources.Resources.background
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.Label45)
        Me.Panel4.Controls.Add(Me.PictureBox11)
        Me.Panel4.Controls.Add(Me.Label57)
        Me.Panel4.Controls.Add(Me.Label56)
        Me.Panel4.Controls.Add(Me.PictureBox22)
        Me.Panel4.Controls.Add(Me.PictureBox21)
        Me.Panel4.Controls.Add(Me.PictureBox20)
        Me.Panel4.Controls.Add(Me.PictureBox19)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.Label47)
        Me.Panel4.Controls.Add(Me.Label44)
        Me.Panel4.Controls.Add(Me.Label46)
        Me.Panel4.Location = New System.Drawing.Point(0, 624)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(153, 96)
        Me.Panel4.TabIndex = 67
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 19)
        Me.Label45.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label45.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(147, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Computer shut down in :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox11
        '
        Me.PictureBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(66, 70)
        Me.PictureBox11.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox11.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 11
        Me.PictureBox11.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox11, "Log Off")
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.Label57.Location = New System.Drawing.Point(110, 37)
        Me.Label57.MaximumSize = New System.Drawing.Size(41, 13)
        Me.Label57.MinimumSize = New System.Drawing.Size(41, 13)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(41, 13)
        Me.Label57.TabIndex = 10
        Me.Label57.Text = "Cancel"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label57, " Stop" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Timer")
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label56.ForeColor = System.Drawing.Color.SlateGray
        Me.Label56.Location = New System.Drawing.Point(110, 54)
        Me.Label56.MaximumSize = New System.Drawing.Size(43, 13)
        Me.Label56.MinimumSize = New System.Drawing.Size(43, 13)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(43, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox22
        '
        Me.PictureBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox22.Image = My.Resources.Resources.Hibernate
        Me.PictureBox22.Location = New System.Drawing.Point(94, 70)
        Me.PictureBox22.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox22.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 8
        Me.PictureBox22.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(122, 70)
        Me.PictureBox21.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox21.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 7
        Me.PictureBox21.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox21, "Sleep")
        '
        'PictureBox20
        '
        Me.PictureBox20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(38, 70)
        Me.PictureBox20.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox20.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 6
        Me.PictureBox20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox20, "Restart")
        '
        'PictureBox19
        '
        Me.PictureBox19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(10, 70)
        Me.PictureBox19.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox19.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(21, 21)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 5
        Me.PictureBox19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "Shutdown")
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(25, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "at :"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label47.Location = New System.Drawing.Point(3, 52)
        Me.Label47.MaximumSize = New System.Drawing.Size(142, 16)
        Me.Label47.MinimumSize = New System.Drawing.Size(142, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(142, 16)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "--:--:--"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label44.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label44.Location = New System.Drawing.Point(3, 5)
        Me.Label44.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label44.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(147, 13)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Auto Shutdown"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label44, "Click to open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    Settings")
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.Label46.Location = New System.Drawing.Point(3, 33)
        Me.Label46.MaximumSize = New System.Drawing.Size(142, 16)
        Me.Label46.MinimumSize = New System.Drawing.Size(142, 16)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(142, 16)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "--:--:--"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer11
        '
        Me.Timer11.Interval = 7000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.White
        Me.ToolTip1.ForeColor = System.Drawing.Color.Black
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.UseFading = False
        '
        'PictureBox29
        '
        Me.PictureBox29.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox29.Image = My.Resources.Resources.clear
        Me.PictureBox29.Location = New System.Drawing.Point(65, 2)
        Me.PictureBox29.MaximumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox29.MinimumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox29.TabIndex = 82
        Me.PictureBox29.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox29, "Cleaner")
        '
        'PictureBox28
        '
        Me.PictureBox28.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox28.Image = My.Resources.Resources.zoom
        Me.PictureBox28.Location = New System.Drawing.Point(7, 2)
        Me.PictureBox28.MaximumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox28.MinimumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox28.TabIndex = 81
        Me.PictureBox28.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox28, "Searcher")
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox13.Image = My.Resources.Resources.Tools
        Me.PictureBox13.Location = New System.Drawing.Point(36, 2)
        Me.PictureBox13.MaximumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox13.MinimumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox13.TabIndex = 79
        Me.PictureBox13.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox13, "Settings")
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox12.Image = My.Resources.Resources.refreshb
        Me.PictureBox12.Location = New System.Drawing.Point(123, 3)
        Me.PictureBox12.MaximumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox12.MinimumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 78
        Me.PictureBox12.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox12, "Refresh")
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label74.ForeColor = System.Drawing.Color.SlateGray
        Me.Label74.Location = New System.Drawing.Point(116, 2)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(36, 13)
        Me.Label74.TabIndex = 4
        Me.Label74.Text = "Show"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label74, "Show next" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     Task")
        Me.Label74.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label51.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label51.Location = New System.Drawing.Point(3, 2)
        Me.Label51.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label51.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(147, 13)
        Me.Label51.TabIndex = 0
        Me.Label51.Text = "Reminder"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label51, "Click to open" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   Reminder")
        '
        'LabelWinUpdate
        '
        Me.LabelWinUpdate.AutoSize = True
        Me.LabelWinUpdate.BackColor = System.Drawing.Color.Transparent
        Me.LabelWinUpdate.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWinUpdate.ForeColor = System.Drawing.Color.Aquamarine
        Me.LabelWinUpdate.Location = New System.Drawing.Point(0, 0)
        Me.LabelWinUpdate.MaximumSize = New System.Drawing.Size(153, 13)
        Me.LabelWinUpdate.MinimumSize = New System.Drawing.Size(153, 13)
        Me.LabelWinUpdate.Name = "LabelWinUpdate"
        Me.LabelWinUpdate.Size = New System.Drawing.Size(153, 13)
        Me.LabelWinUpdate.TabIndex = 77
        Me.LabelWinUpdate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelWinUpdate, "Click to hide or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " install updates")
        '
        'LabelDragMove
        '
        Me.LabelDragMove.AutoSize = True
        Me.LabelDragMove.BackColor = System.Drawing.Color.Transparent
        Me.LabelDragMove.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LabelDragMove.ForeColor = System.Drawing.Color.DimGray
        Me.LabelDragMove.Location = New System.Drawing.Point(116, 67)
        Me.LabelDragMove.MaximumSize = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.MinimumSize = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.Name = "LabelDragMove"
        Me.LabelDragMove.Size = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.TabIndex = 15
        Me.LabelDragMove.Text = "<"
        Me.LabelDragMove.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelDragMove, "Grab & Move")
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = My.Resources.Resources.background
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.Controls.Add(Me.Label77)
        Me.Panel5.Controls.Add(Me.Label75)
        Me.Panel5.Controls.Add(Me.Label76)
        Me.Panel5.Controls.Add(Me.Label74)
        Me.Panel5.Controls.Add(Me.Label54)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.Label52)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Location = New System.Drawing.Point(0, 723)
        Me.Panel5.MaximumSize = New System.Drawing.Size(153, 58)
        Me.Panel5.MinimumSize = New System.Drawing.Size(153, 58)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(153, 58)
        Me.Panel5.TabIndex = 68
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label77.Location = New System.Drawing.Point(1, 43)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(27, 13)
        Me.Label77.TabIndex = 7
        Me.Label77.Text = "on :"
        Me.Label77.Visible = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label75.Location = New System.Drawing.Point(1, 17)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(23, 13)
        Me.Label75.TabIndex = 5
        Me.Label75.Text = "in :"
        Me.Label75.Visible = False
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label76.Location = New System.Drawing.Point(15, 30)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 13)
        Me.Label76.TabIndex = 6
        Me.Label76.Text = "at :"
        Me.Label76.Visible = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label54.Location = New System.Drawing.Point(3, 43)
        Me.Label54.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label54.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(147, 13)
        Me.Label54.TabIndex = 3
        Me.Label54.Text = "------------"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label53.Location = New System.Drawing.Point(3, 30)
        Me.Label53.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label53.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(147, 13)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "----------"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label52.Location = New System.Drawing.Point(2, 17)
        Me.Label52.MaximumSize = New System.Drawing.Size(147, 13)
        Me.Label52.MinimumSize = New System.Drawing.Size(147, 13)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(147, 13)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "00:00:00"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer12
        '
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label55.Font = New System.Drawing.Font("Viner Hand ITC", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Red
        Me.Label55.Location = New System.Drawing.Point(1, 1)
        Me.Label55.MaximumSize = New System.Drawing.Size(23, 20)
        Me.Label55.MinimumSize = New System.Drawing.Size(23, 20)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(23, 20)
        Me.Label55.TabIndex = 69
        Me.Label55.Text = "X"
        '
        'Timer13
        '
        '
        'Timer14
        '
        Me.Timer14.Interval = 2500
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.IncludeSubdirectories = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'FileSystemWatcher2
        '
        Me.FileSystemWatcher2.EnableRaisingEvents = True
        Me.FileSystemWatcher2.IncludeSubdirectories = True
        Me.FileSystemWatcher2.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher2.SynchronizingObject = Me
        '
        'FileSystemWatcher3
        '
        Me.FileSystemWatcher3.EnableRaisingEvents = True
        Me.FileSystemWatcher3.IncludeSubdirectories = True
        Me.FileSystemWatcher3.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher3.SynchronizingObject = Me
        '
        'FileSystemWatcher4
        '
        Me.FileSystemWatcher4.EnableRaisingEvents = True
        Me.FileSystemWatcher4.IncludeSubdirectories = True
        Me.FileSystemWatcher4.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher4.SynchronizingObject = Me
        '
        'FileSystemWatcher5
        '
        Me.FileSystemWatcher5.EnableRaisingEvents = True
        Me.FileSystemWatcher5.IncludeSubdirectories = True
        Me.FileSystemWatcher5.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher5.SynchronizingObject = Me
        '
        'FileSystemWatcher6
        '
        Me.FileSystemWatcher6.EnableRaisingEvents = True
        Me.FileSystemWatcher6.IncludeSubdirectories = True
        Me.FileSystemWatcher6.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher6.SynchronizingObject = Me
        '
        'FileSystemWatcher7
        '
        Me.FileSystemWatcher7.EnableRaisingEvents = True
        Me.FileSystemWatcher7.IncludeSubdirectories = True
        Me.FileSystemWatcher7.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher7.SynchronizingObject = Me
        '
        'FileSystemWatcher8
        '
        Me.FileSystemWatcher8.EnableRaisingEvents = True
        Me.FileSystemWatcher8.IncludeSubdirectories = True
        Me.FileSystemWatcher8.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher8.SynchronizingObject = Me
        '
        'FileSystemWatcher9
        '
        Me.FileSystemWatcher9.EnableRaisingEvents = True
        Me.FileSystemWatcher9.IncludeSubdirectories = True
        Me.FileSystemWatcher9.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher9.SynchronizingObject = Me
        '
        'FileSystemWatcher10
        '
        Me.FileSystemWatcher10.EnableRaisingEvents = True
        Me.FileSystemWatcher10.IncludeSubdirectories = True
        Me.FileSystemWatcher10.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher10.SynchronizingObject = Me
        '
        'FileSystemWatcher11
        '
        Me.FileSystemWatcher11.EnableRaisingEvents = True
        Me.FileSystemWatcher11.IncludeSubdirectories = True
        Me.FileSystemWatcher11.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher11.SynchronizingObject = Me
        '
        'FileSystemWatcher12
        '
        Me.FileSystemWatcher12.EnableRaisingEvents = True
        Me.FileSystemWatcher12.IncludeSubdirectories = True
        Me.FileSystemWatcher12.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher12.SynchronizingObject = Me
        '
        'FileSystemWatcher13
        '
        Me.FileSystemWatcher13.EnableRaisingEvents = True
        Me.FileSystemWatcher13.IncludeSubdirectories = True
        Me.FileSystemWatcher13.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher13.SynchronizingObject = Me
        '
        'FileSystemWatcher14
        '
        Me.FileSystemWatcher14.EnableRaisingEvents = True
        Me.FileSystemWatcher14.IncludeSubdirectories = True
        Me.FileSystemWatcher14.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher14.SynchronizingObject = Me
        '
        'FileSystemWatcher15
        '
        Me.FileSystemWatcher15.EnableRaisingEvents = True
        Me.FileSystemWatcher15.IncludeSubdirectories = True
        Me.FileSystemWatcher15.NotifyFilter = System.IO.NotifyFilters.Size
        Me.FileSystemWatcher15.SynchronizingObject = Me
        '
        'Timer15
        '
        Me.Timer15.Interval = 1000
        '
        'Timer16
        '
        Me.Timer16.Interval = 5000
        '
        'Timer17
        '
        Me.Timer17.Interval = 2000
        '
        'Timer18
        '
        Me.Timer18.Interval = 300
        '
        'TimerBootAndMove
        '
        Me.TimerBootAndMove.Interval = 1000
        '
        'Timer20
        '
        Me.Timer20.Interval = 15000
        '
        'Timer21
        '
        Me.Timer21.Interval = 3600000
        '
        'Timer22
        '
        Me.Timer22.Interval = 500
        '
        'Timer23
        '
        Me.Timer23.Enabled = True
        Me.Timer23.Interval = 1000
        '
        'Timer24
        '
        Me.Timer24.Interval = 1000
        '
        'PerformanceCounter1
        '
        Me.PerformanceCounter1.CategoryName = "Processor Information"
        Me.PerformanceCounter1.CounterName = "Processor Frequency"
        Me.PerformanceCounter1.InstanceName = "0,0"
        '
        'Timer25
        '
        Me.Timer25.Interval = 1000
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label73.Location = New System.Drawing.Point(45, 14)
        Me.Label73.MaximumSize = New System.Drawing.Size(65, 13)
        Me.Label73.MinimumSize = New System.Drawing.Size(65, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(65, 13)
        Me.Label73.TabIndex = 70
        Me.Label73.Text = "5555   MHz"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer26
        '
        Me.Timer26.Interval = 1000
        '
        'Timer27
        '
        Me.Timer27.Interval = 1000
        '
        'NetSpeedDown
        '
        Me.NetSpeedDown.CategoryName = "Network Interface"
        Me.NetSpeedDown.CounterName = "Bytes Received/sec"
        '
        'NetSpeedUp
        '
        Me.NetSpeedUp.CategoryName = "Network Interface"
        Me.NetSpeedUp.CounterName = "Bytes Sent/sec"
        '
        'Timer28
        '
        Me.Timer28.Interval = 500
        '
        'Timer29
        '
        Me.Timer29.Interval = 3000
        '
        'RecycleWatch1
        '
        Me.RecycleWatch1.EnableRaisingEvents = True
        Me.RecycleWatch1.IncludeSubdirectories = True
        Me.RecycleWatch1.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch1.SynchronizingObject = Me
        '
        'RecycleWatch2
        '
        Me.RecycleWatch2.EnableRaisingEvents = True
        Me.RecycleWatch2.IncludeSubdirectories = True
        Me.RecycleWatch2.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch2.SynchronizingObject = Me
        '
        'RecycleWatch3
        '
        Me.RecycleWatch3.EnableRaisingEvents = True
        Me.RecycleWatch3.IncludeSubdirectories = True
        Me.RecycleWatch3.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch3.SynchronizingObject = Me
        '
        'RecycleWatch4
        '
        Me.RecycleWatch4.EnableRaisingEvents = True
        Me.RecycleWatch4.IncludeSubdirectories = True
        Me.RecycleWatch4.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch4.SynchronizingObject = Me
        '
        'RecycleWatch5
        '
        Me.RecycleWatch5.EnableRaisingEvents = True
        Me.RecycleWatch5.IncludeSubdirectories = True
        Me.RecycleWatch5.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch5.SynchronizingObject = Me
        '
        'RecycleWatch6
        '
        Me.RecycleWatch6.EnableRaisingEvents = True
        Me.RecycleWatch6.IncludeSubdirectories = True
        Me.RecycleWatch6.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch6.SynchronizingObject = Me
        '
        'RecycleWatch7
        '
        Me.RecycleWatch7.EnableRaisingEvents = True
        Me.RecycleWatch7.IncludeSubdirectories = True
        Me.RecycleWatch7.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch7.SynchronizingObject = Me
        '
        'RecycleWatch8
        '
        Me.RecycleWatch8.EnableRaisingEvents = True
        Me.RecycleWatch8.IncludeSubdirectories = True
        Me.RecycleWatch8.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch8.SynchronizingObject = Me
        '
        'RecycleWatch9
        '
        Me.RecycleWatch9.EnableRaisingEvents = True
        Me.RecycleWatch9.IncludeSubdirectories = True
        Me.RecycleWatch9.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch9.SynchronizingObject = Me
        '
        'RecycleWatch10
        '
        Me.RecycleWatch10.EnableRaisingEvents = True
        Me.RecycleWatch10.IncludeSubdirectories = True
        Me.RecycleWatch10.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch10.SynchronizingObject = Me
        '
        'RecycleWatch11
        '
        Me.RecycleWatch11.EnableRaisingEvents = True
        Me.RecycleWatch11.IncludeSubdirectories = True
        Me.RecycleWatch11.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch11.SynchronizingObject = Me
        '
        'RecycleWatch12
        '
        Me.RecycleWatch12.EnableRaisingEvents = True
        Me.RecycleWatch12.IncludeSubdirectories = True
        Me.RecycleWatch12.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch12.SynchronizingObject = Me
        '
        'RecycleWatch13
        '
        Me.RecycleWatch13.EnableRaisingEvents = True
        Me.RecycleWatch13.IncludeSubdirectories = True
        Me.RecycleWatch13.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch13.SynchronizingObject = Me
        '
        'RecycleWatch14
        '
        Me.RecycleWatch14.EnableRaisingEvents = True
        Me.RecycleWatch14.IncludeSubdirectories = True
        Me.RecycleWatch14.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch14.SynchronizingObject = Me
        '
        'RecycleWatch15
        '
        Me.RecycleWatch15.EnableRaisingEvents = True
        Me.RecycleWatch15.IncludeSubdirectories = True
        Me.RecycleWatch15.NotifyFilter = System.IO.NotifyFilters.Size
        Me.RecycleWatch15.SynchronizingObject = Me
        '
        'Timer30
        '
        Me.Timer30.Interval = 120000
        '
        'Timer31
        '
        Me.Timer31.Interval = 5000
        '
        'FileSystemWatcher16
        '
        Me.FileSystemWatcher16.EnableRaisingEvents = True
        Me.FileSystemWatcher16.SynchronizingObject = Me
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.RunW8CleanerToolStripMenuItem1, Me.RunW8RegistryCleanerToolStripMenuItem})
        Me.ContextMenuStrip1.MaximumSize = New System.Drawing.Size(170, 70)
        Me.ContextMenuStrip1.MinimumSize = New System.Drawing.Size(170, 70)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.Tools
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShowShortcutKeys = False
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.ToolStripMenuItem1.Text = "Open W8 Cleaner"
        '
        'RunW8CleanerToolStripMenuItem1
        '
        Me.RunW8CleanerToolStripMenuItem1.BackColor = System.Drawing.Color.LightYellow
        Me.RunW8CleanerToolStripMenuItem1.Image = My.Resources.Resources.clear
        Me.RunW8CleanerToolStripMenuItem1.Name = "RunW8CleanerToolStripMenuItem1"
        Me.RunW8CleanerToolStripMenuItem1.Size = New System.Drawing.Size(203, 22)
        Me.RunW8CleanerToolStripMenuItem1.Text = "Run W8 Files Cleaner"
        '
        'RunW8RegistryCleanerToolStripMenuItem
        '
        Me.RunW8RegistryCleanerToolStripMenuItem.BackColor = System.Drawing.Color.LightCyan
        Me.RunW8RegistryCleanerToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.RunW8RegistryCleanerToolStripMenuItem.Name = "RunW8RegistryCleanerToolStripMenuItem"
        Me.RunW8RegistryCleanerToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.RunW8RegistryCleanerToolStripMenuItem.Text = "Run W8 Registry Cleaner"
        '
        'Timer32
        '
        Me.Timer32.Interval = 10000
        '
        'TimerTotLaGoz
        '
        '
        'Timer33
        '
        Me.Timer33.Interval = 2000
        '
        'Timer34
        '
        Me.Timer34.Interval = 500
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(120, 1)
        Me.Button1.MaximumSize = New System.Drawing.Size(33, 22)
        Me.Button1.MinimumSize = New System.Drawing.Size(33, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(33, 22)
        Me.Button1.TabIndex = 71
        Me.Button1.Text = "Top"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TimerEject
        '
        '
        'BootTimeCounter
        '
        Me.BootTimeCounter.CategoryName = "System"
        Me.BootTimeCounter.CounterName = "System Up Time"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenCDDriveDoorToolStripMenuItem, Me.CloseCDDriveDoorToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(151, 48)
        '
        'OpenCDDriveDoorToolStripMenuItem
        '
        Me.OpenCDDriveDoorToolStripMenuItem.BackColor = System.Drawing.Color.LightYellow
        Me.OpenCDDriveDoorToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.OpenCDDriveDoorToolStripMenuItem.Image = My.Resources.Resources.dvd
        Me.OpenCDDriveDoorToolStripMenuItem.Name = "OpenCDDriveDoorToolStripMenuItem"
        Me.OpenCDDriveDoorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.OpenCDDriveDoorToolStripMenuItem.Text = "Open CD Drive"
        '
        'CloseCDDriveDoorToolStripMenuItem
        '
        Me.CloseCDDriveDoorToolStripMenuItem.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.CloseCDDriveDoorToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.CloseCDDriveDoorToolStripMenuItem.Image = My.Resources.Resources.dvd
        Me.CloseCDDriveDoorToolStripMenuItem.Name = "CloseCDDriveDoorToolStripMenuItem"
        Me.CloseCDDriveDoorToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CloseCDDriveDoorToolStripMenuItem.Text = "Close CD Drive"
        '
        'PictureBox30
        '
        Me.PictureBox30.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox30.Location = New System.Drawing.Point(0, 721)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(154, 1)
        Me.PictureBox30.TabIndex = 72
        Me.PictureBox30.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox31.Location = New System.Drawing.Point(0, 514)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(154, 1)
        Me.PictureBox31.TabIndex = 73
        Me.PictureBox31.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackgroundImage = My.Resources.Resources.background
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.Controls.Add(Me.PictureBox32)
        Me.Panel6.Controls.Add(Me.PictureBox29)
        Me.Panel6.Controls.Add(Me.PictureBox28)
        Me.Panel6.Controls.Add(Me.PictureBox14)
        Me.Panel6.Controls.Add(Me.PictureBox13)
        Me.Panel6.Controls.Add(Me.PictureBox12)
        Me.Panel6.Location = New System.Drawing.Point(0, 590)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(153, 25)
        Me.Panel6.TabIndex = 74
        '
        'PictureBox32
        '
        Me.PictureBox32.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox32.Location = New System.Drawing.Point(68, 2)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(8, 8)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox32.TabIndex = 83
        Me.PictureBox32.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox14.Image = My.Resources.Resources.bin_empty
        Me.PictureBox14.InitialImage = Nothing
        Me.PictureBox14.Location = New System.Drawing.Point(94, 2)
        Me.PictureBox14.MaximumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox14.MinimumSize = New System.Drawing.Size(23, 23)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(23, 23)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 80
        Me.PictureBox14.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBox17.Location = New System.Drawing.Point(0, 587)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(154, 1)
        Me.PictureBox17.TabIndex = 75
        Me.PictureBox17.TabStop = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(3, 25)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(84, 22)
        Me.DateTimePicker1.TabIndex = 76
        '
        'WakeMeUpTimer
        '
        Me.WakeMeUpTimer.Interval = 2000
        '
        'WokenAccomplished
        '
        Me.WokenAccomplished.Interval = 5000
        '
        'Timer36
        '
        Me.Timer36.Interval = 360000
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(22, 16)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopMonitoringToolStripMenuItem})
        Me.ContextMenuStrip3.MaximumSize = New System.Drawing.Size(185, 0)
        Me.ContextMenuStrip3.MinimumSize = New System.Drawing.Size(185, 0)
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(185, 26)
        '
        'StopMonitoringToolStripMenuItem
        '
        Me.StopMonitoringToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.StopMonitoringToolStripMenuItem.Image = My.Resources.Resources.usb
        Me.StopMonitoringToolStripMenuItem.Name = "StopMonitoringToolStripMenuItem"
        Me.StopMonitoringToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.StopMonitoringToolStripMenuItem.Text = "Prepare USB for Eject (15s)"
        '
        'TimerStopMonitor
        '
        Me.TimerStopMonitor.Interval = 15000
        '
        'BinCheckTimer
        '
        Me.BinCheckTimer.Interval = 500
        '
        'PanelWUpdate
        '
        Me.PanelWUpdate.BackgroundImage = My.Resources.Resources.background
        Me.PanelWUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelWUpdate.Controls.Add(Me.LabelWinUpdate)
        Me.PanelWUpdate.Location = New System.Drawing.Point(0, 617)
        Me.PanelWUpdate.MaximumSize = New System.Drawing.Size(154, 13)
        Me.PanelWUpdate.MinimumSize = New System.Drawing.Size(154, 13)
        Me.PanelWUpdate.Name = "PanelWUpdate"
        Me.PanelWUpdate.Size = New System.Drawing.Size(154, 13)
        Me.PanelWUpdate.TabIndex = 78
        '
        'PanelInfoComp
        '
        Me.PanelInfoComp.BackgroundImage = My.Resources.Resources.background
        Me.PanelInfoComp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelInfoComp.Controls.Add(Me.LabelSysInf)
        Me.PanelInfoComp.Controls.Add(Me.LabelDragMove)
        Me.PanelInfoComp.Controls.Add(Me.PictureBoxStandBy)
        Me.PanelInfoComp.Controls.Add(Me.LabelPrevStandBy)
        Me.PanelInfoComp.Controls.Add(Me.LabelComPerformance)
        Me.PanelInfoComp.Controls.Add(Me.LabelTimeBootUp)
        Me.PanelInfoComp.Controls.Add(Me.Label85)
        Me.PanelInfoComp.Location = New System.Drawing.Point(0, 790)
        Me.PanelInfoComp.Name = "PanelInfoComp"
        Me.PanelInfoComp.Size = New System.Drawing.Size(153, 88)
        Me.PanelInfoComp.TabIndex = 79
        '
        'LabelSysInf
        '
        Me.LabelSysInf.AutoSize = True
        Me.LabelSysInf.BackColor = System.Drawing.Color.Transparent
        Me.LabelSysInf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSysInf.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelSysInf.Location = New System.Drawing.Point(0, 50)
        Me.LabelSysInf.MinimumSize = New System.Drawing.Size(152, 0)
        Me.LabelSysInf.Name = "LabelSysInf"
        Me.LabelSysInf.Size = New System.Drawing.Size(152, 13)
        Me.LabelSysInf.TabIndex = 16
        Me.LabelSysInf.Text = "System Information"
        Me.LabelSysInf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxStandBy
        '
        Me.PictureBoxStandBy.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxStandBy.Image = My.Resources.Resources.PrevSleep
        Me.PictureBoxStandBy.Location = New System.Drawing.Point(4, 65)
        Me.PictureBoxStandBy.Name = "PictureBoxStandBy"
        Me.PictureBoxStandBy.Size = New System.Drawing.Size(18, 18)
        Me.PictureBoxStandBy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxStandBy.TabIndex = 14
        Me.PictureBoxStandBy.TabStop = False
        Me.PictureBoxStandBy.Visible = False
        '
        'LabelPrevStandBy
        '
        Me.LabelPrevStandBy.AutoSize = True
        Me.LabelPrevStandBy.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrevStandBy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelPrevStandBy.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LabelPrevStandBy.Location = New System.Drawing.Point(36, 68)
        Me.LabelPrevStandBy.MaximumSize = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.MinimumSize = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.Name = "LabelPrevStandBy"
        Me.LabelPrevStandBy.Size = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.TabIndex = 13
        Me.LabelPrevStandBy.Text = "Prevent Sleep"
        Me.LabelPrevStandBy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelComPerformance
        '
        Me.LabelComPerformance.AutoSize = True
        Me.LabelComPerformance.BackColor = System.Drawing.Color.Transparent
        Me.LabelComPerformance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelComPerformance.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelComPerformance.Location = New System.Drawing.Point(0, 5)
        Me.LabelComPerformance.MinimumSize = New System.Drawing.Size(152, 0)
        Me.LabelComPerformance.Name = "LabelComPerformance"
        Me.LabelComPerformance.Size = New System.Drawing.Size(152, 13)
        Me.LabelComPerformance.TabIndex = 12
        Me.LabelComPerformance.Text = "Computer Performance"
        Me.LabelComPerformance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTimeBootUp
        '
        Me.LabelTimeBootUp.AutoSize = True
        Me.LabelTimeBootUp.BackColor = System.Drawing.Color.Transparent
        Me.LabelTimeBootUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelTimeBootUp.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelTimeBootUp.Location = New System.Drawing.Point(0, 34)
        Me.LabelTimeBootUp.MinimumSize = New System.Drawing.Size(152, 13)
        Me.LabelTimeBootUp.Name = "LabelTimeBootUp"
        Me.LabelTimeBootUp.Size = New System.Drawing.Size(152, 13)
        Me.LabelTimeBootUp.TabIndex = 11
        Me.LabelTimeBootUp.Text = "00:00:00"
        Me.LabelTimeBootUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(0, 21)
        Me.Label85.MinimumSize = New System.Drawing.Size(152, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(152, 13)
        Me.Label85.TabIndex = 10
        Me.Label85.Text = "Time Since the Last Boot Up"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxPerformance
        '
        Me.PictureBoxPerformance.BackColor = System.Drawing.Color.MediumVioletRed
        Me.PictureBoxPerformance.Location = New System.Drawing.Point(0, 785)
        Me.PictureBoxPerformance.Name = "PictureBoxPerformance"
        Me.PictureBoxPerformance.Size = New System.Drawing.Size(154, 1)
        Me.PictureBoxPerformance.TabIndex = 80
        Me.PictureBoxPerformance.TabStop = False
        '
        'PreventSleepTimer
        '
        Me.PreventSleepTimer.Interval = 500
        '
        'TimerKeepAlive
        '
        Me.TimerKeepAlive.Interval = 10000
        '
        'SmoothProgressBar21
        '
        Me.SmoothProgressBar21.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar21.Location = New System.Drawing.Point(81, 39)
        Me.SmoothProgressBar21.Maximum = 400000
        Me.SmoothProgressBar21.MaximumSize = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar21.Minimum = 0
        Me.SmoothProgressBar21.MinimumSize = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar21.Name = "SmoothProgressBar21"
        Me.SmoothProgressBar21.ProgressBarColor = System.Drawing.Color.Red
        Me.SmoothProgressBar21.Size = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar21.TabIndex = 67
        Me.SmoothProgressBar21.TabStop = False
        Me.SmoothProgressBar21.Value = 0
        '
        'SmoothProgressBar20
        '
        Me.SmoothProgressBar20.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar20.Location = New System.Drawing.Point(81, 23)
        Me.SmoothProgressBar20.Maximum = 3000000
        Me.SmoothProgressBar20.MaximumSize = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar20.Minimum = 0
        Me.SmoothProgressBar20.MinimumSize = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar20.Name = "SmoothProgressBar20"
        Me.SmoothProgressBar20.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBar20.Size = New System.Drawing.Size(65, 7)
        Me.SmoothProgressBar20.TabIndex = 66
        Me.SmoothProgressBar20.TabStop = False
        Me.SmoothProgressBar20.Value = 0
        '
        'SmoothProgressBar19
        '
        Me.SmoothProgressBar19.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar19.ForeColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar19.Location = New System.Drawing.Point(36, 81)
        Me.SmoothProgressBar19.Maximum = 100
        Me.SmoothProgressBar19.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar19.Minimum = 0
        Me.SmoothProgressBar19.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar19.Name = "SmoothProgressBar19"
        Me.SmoothProgressBar19.ProgressBarColor = System.Drawing.Color.DarkOrange
        Me.SmoothProgressBar19.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar19.TabIndex = 8
        Me.SmoothProgressBar19.TabStop = False
        Me.SmoothProgressBar19.Value = 0
        '
        'SmoothProgressBarCPU1
        '
        Me.SmoothProgressBarCPU1.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU1.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU1.Location = New System.Drawing.Point(47, 17)
        Me.SmoothProgressBarCPU1.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU1.Maximum = 100
        Me.SmoothProgressBarCPU1.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU1.Minimum = 0
        Me.SmoothProgressBarCPU1.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU1.Name = "SmoothProgressBarCPU1"
        Me.SmoothProgressBarCPU1.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU1.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU1.TabIndex = 7
        Me.SmoothProgressBarCPU1.TabStop = False
        Me.SmoothProgressBarCPU1.Value = 0
        Me.SmoothProgressBarCPU1.Visible = False
        '
        'SmoothProgressBarCPU8
        '
        Me.SmoothProgressBarCPU8.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU8.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU8.Location = New System.Drawing.Point(47, 59)
        Me.SmoothProgressBarCPU8.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU8.Maximum = 100
        Me.SmoothProgressBarCPU8.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU8.Minimum = 0
        Me.SmoothProgressBarCPU8.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU8.Name = "SmoothProgressBarCPU8"
        Me.SmoothProgressBarCPU8.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU8.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU8.TabIndex = 6
        Me.SmoothProgressBarCPU8.TabStop = False
        Me.SmoothProgressBarCPU8.Value = 0
        Me.SmoothProgressBarCPU8.Visible = False
        '
        'SmoothProgressBarCPU7
        '
        Me.SmoothProgressBarCPU7.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU7.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU7.Location = New System.Drawing.Point(47, 53)
        Me.SmoothProgressBarCPU7.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU7.Maximum = 100
        Me.SmoothProgressBarCPU7.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU7.Minimum = 0
        Me.SmoothProgressBarCPU7.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU7.Name = "SmoothProgressBarCPU7"
        Me.SmoothProgressBarCPU7.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU7.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU7.TabIndex = 5
        Me.SmoothProgressBarCPU7.TabStop = False
        Me.SmoothProgressBarCPU7.Value = 0
        Me.SmoothProgressBarCPU7.Visible = False
        '
        'SmoothProgressBarCPU6
        '
        Me.SmoothProgressBarCPU6.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU6.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU6.Location = New System.Drawing.Point(47, 47)
        Me.SmoothProgressBarCPU6.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU6.Maximum = 100
        Me.SmoothProgressBarCPU6.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU6.Minimum = 0
        Me.SmoothProgressBarCPU6.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU6.Name = "SmoothProgressBarCPU6"
        Me.SmoothProgressBarCPU6.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU6.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU6.TabIndex = 4
        Me.SmoothProgressBarCPU6.TabStop = False
        Me.SmoothProgressBarCPU6.Value = 0
        Me.SmoothProgressBarCPU6.Visible = False
        '
        'SmoothProgressBarCPU5
        '
        Me.SmoothProgressBarCPU5.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU5.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU5.Location = New System.Drawing.Point(47, 41)
        Me.SmoothProgressBarCPU5.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU5.Maximum = 100
        Me.SmoothProgressBarCPU5.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU5.Minimum = 0
        Me.SmoothProgressBarCPU5.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU5.Name = "SmoothProgressBarCPU5"
        Me.SmoothProgressBarCPU5.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU5.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU5.TabIndex = 3
        Me.SmoothProgressBarCPU5.TabStop = False
        Me.SmoothProgressBarCPU5.Value = 0
        Me.SmoothProgressBarCPU5.Visible = False
        '
        'SmoothProgressBarCPU4
        '
        Me.SmoothProgressBarCPU4.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU4.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU4.Location = New System.Drawing.Point(47, 35)
        Me.SmoothProgressBarCPU4.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU4.Maximum = 100
        Me.SmoothProgressBarCPU4.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU4.Minimum = 0
        Me.SmoothProgressBarCPU4.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU4.Name = "SmoothProgressBarCPU4"
        Me.SmoothProgressBarCPU4.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU4.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU4.TabIndex = 2
        Me.SmoothProgressBarCPU4.TabStop = False
        Me.SmoothProgressBarCPU4.Value = 0
        Me.SmoothProgressBarCPU4.Visible = False
        '
        'SmoothProgressBarCPU3
        '
        Me.SmoothProgressBarCPU3.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU3.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU3.Location = New System.Drawing.Point(47, 29)
        Me.SmoothProgressBarCPU3.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU3.Maximum = 100
        Me.SmoothProgressBarCPU3.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU3.Minimum = 0
        Me.SmoothProgressBarCPU3.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU3.Name = "SmoothProgressBarCPU3"
        Me.SmoothProgressBarCPU3.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU3.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU3.TabIndex = 1
        Me.SmoothProgressBarCPU3.TabStop = False
        Me.SmoothProgressBarCPU3.Value = 0
        Me.SmoothProgressBarCPU3.Visible = False
        '
        'SmoothProgressBarCPU2
        '
        Me.SmoothProgressBarCPU2.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBarCPU2.ForeColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU2.Location = New System.Drawing.Point(47, 23)
        Me.SmoothProgressBarCPU2.Margin = New System.Windows.Forms.Padding(0)
        Me.SmoothProgressBarCPU2.Maximum = 100
        Me.SmoothProgressBarCPU2.MaximumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU2.Minimum = 0
        Me.SmoothProgressBarCPU2.MinimumSize = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU2.Name = "SmoothProgressBarCPU2"
        Me.SmoothProgressBarCPU2.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SmoothProgressBarCPU2.Size = New System.Drawing.Size(100, 6)
        Me.SmoothProgressBarCPU2.TabIndex = 0
        Me.SmoothProgressBarCPU2.TabStop = False
        Me.SmoothProgressBarCPU2.Value = 0
        Me.SmoothProgressBarCPU2.Visible = False
        '
        'SmoothProgressBar26
        '
        Me.SmoothProgressBar26.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar26.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar26.Maximum = 110
        Me.SmoothProgressBar26.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar26.Minimum = 0
        Me.SmoothProgressBar26.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar26.Name = "SmoothProgressBar26"
        Me.SmoothProgressBar26.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar26.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar26.TabIndex = 131
        Me.SmoothProgressBar26.TabStop = False
        Me.SmoothProgressBar26.Value = 0
        '
        'SmoothProgressBar25
        '
        Me.SmoothProgressBar25.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar25.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar25.Maximum = 110
        Me.SmoothProgressBar25.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar25.Minimum = 0
        Me.SmoothProgressBar25.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar25.Name = "SmoothProgressBar25"
        Me.SmoothProgressBar25.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar25.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar25.TabIndex = 126
        Me.SmoothProgressBar25.TabStop = False
        Me.SmoothProgressBar25.Value = 0
        '
        'SmoothProgressBar24
        '
        Me.SmoothProgressBar24.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar24.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar24.Maximum = 110
        Me.SmoothProgressBar24.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar24.Minimum = 0
        Me.SmoothProgressBar24.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar24.Name = "SmoothProgressBar24"
        Me.SmoothProgressBar24.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar24.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar24.TabIndex = 121
        Me.SmoothProgressBar24.TabStop = False
        Me.SmoothProgressBar24.Value = 0
        '
        'SmoothProgressBar23
        '
        Me.SmoothProgressBar23.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar23.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar23.Maximum = 110
        Me.SmoothProgressBar23.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar23.Minimum = 0
        Me.SmoothProgressBar23.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar23.Name = "SmoothProgressBar23"
        Me.SmoothProgressBar23.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar23.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar23.TabIndex = 116
        Me.SmoothProgressBar23.TabStop = False
        Me.SmoothProgressBar23.Value = 0
        '
        'SmoothProgressBar22
        '
        Me.SmoothProgressBar22.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar22.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar22.Maximum = 110
        Me.SmoothProgressBar22.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar22.Minimum = 0
        Me.SmoothProgressBar22.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar22.Name = "SmoothProgressBar22"
        Me.SmoothProgressBar22.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar22.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar22.TabIndex = 111
        Me.SmoothProgressBar22.TabStop = False
        Me.SmoothProgressBar22.Value = 0
        '
        'SmoothProgressBar10
        '
        Me.SmoothProgressBar10.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar10.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar10.Maximum = 110
        Me.SmoothProgressBar10.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar10.Minimum = 0
        Me.SmoothProgressBar10.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar10.Name = "SmoothProgressBar10"
        Me.SmoothProgressBar10.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar10.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar10.TabIndex = 106
        Me.SmoothProgressBar10.TabStop = False
        Me.SmoothProgressBar10.Value = 0
        '
        'SmoothProgressBar9
        '
        Me.SmoothProgressBar9.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar9.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.SmoothProgressBar9.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar9.Maximum = 110
        Me.SmoothProgressBar9.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar9.Minimum = 0
        Me.SmoothProgressBar9.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar9.Name = "SmoothProgressBar9"
        Me.SmoothProgressBar9.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar9.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar9.TabIndex = 106
        Me.SmoothProgressBar9.TabStop = False
        Me.SmoothProgressBar9.Value = 0
        '
        'SmoothProgressBar8
        '
        Me.SmoothProgressBar8.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar8.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar8.Maximum = 110
        Me.SmoothProgressBar8.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar8.Minimum = 0
        Me.SmoothProgressBar8.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar8.Name = "SmoothProgressBar8"
        Me.SmoothProgressBar8.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar8.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar8.TabIndex = 105
        Me.SmoothProgressBar8.TabStop = False
        Me.SmoothProgressBar8.Value = 0
        '
        'SmoothProgressBar7
        '
        Me.SmoothProgressBar7.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar7.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar7.Maximum = 110
        Me.SmoothProgressBar7.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar7.Minimum = 0
        Me.SmoothProgressBar7.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar7.Name = "SmoothProgressBar7"
        Me.SmoothProgressBar7.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar7.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar7.TabIndex = 104
        Me.SmoothProgressBar7.TabStop = False
        Me.SmoothProgressBar7.Value = 0
        '
        'SmoothProgressBar6
        '
        Me.SmoothProgressBar6.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar6.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar6.Maximum = 110
        Me.SmoothProgressBar6.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar6.Minimum = 0
        Me.SmoothProgressBar6.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar6.Name = "SmoothProgressBar6"
        Me.SmoothProgressBar6.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar6.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar6.TabIndex = 103
        Me.SmoothProgressBar6.TabStop = False
        Me.SmoothProgressBar6.Value = 0
        '
        'SmoothProgressBar5
        '
        Me.SmoothProgressBar5.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar5.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar5.Maximum = 110
        Me.SmoothProgressBar5.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar5.Minimum = 0
        Me.SmoothProgressBar5.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar5.Name = "SmoothProgressBar5"
        Me.SmoothProgressBar5.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar5.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar5.TabIndex = 102
        Me.SmoothProgressBar5.TabStop = False
        Me.SmoothProgressBar5.Value = 0
        '
        'SmoothProgressBar4
        '
        Me.SmoothProgressBar4.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar4.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.SmoothProgressBar4.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar4.Maximum = 110
        Me.SmoothProgressBar4.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar4.Minimum = 0
        Me.SmoothProgressBar4.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar4.Name = "SmoothProgressBar4"
        Me.SmoothProgressBar4.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar4.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar4.TabIndex = 101
        Me.SmoothProgressBar4.TabStop = False
        Me.SmoothProgressBar4.Value = 0
        '
        'SmoothProgressBar3
        '
        Me.SmoothProgressBar3.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar3.Font = New System.Drawing.Font("Segoe UI Semilight", 8.0!)
        Me.SmoothProgressBar3.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar3.Maximum = 110
        Me.SmoothProgressBar3.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar3.Minimum = 0
        Me.SmoothProgressBar3.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar3.Name = "SmoothProgressBar3"
        Me.SmoothProgressBar3.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar3.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar3.TabIndex = 100
        Me.SmoothProgressBar3.TabStop = False
        Me.SmoothProgressBar3.Value = 0
        '
        'SmoothProgressBar2
        '
        Me.SmoothProgressBar2.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar2.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar2.Maximum = 110
        Me.SmoothProgressBar2.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar2.Minimum = 0
        Me.SmoothProgressBar2.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar2.Name = "SmoothProgressBar2"
        Me.SmoothProgressBar2.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar2.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar2.TabIndex = 99
        Me.SmoothProgressBar2.TabStop = False
        Me.SmoothProgressBar2.Value = 0
        '
        'SmoothProgressBar1
        '
        Me.SmoothProgressBar1.BackColor = System.Drawing.Color.DimGray
        Me.SmoothProgressBar1.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.SmoothProgressBar1.Location = New System.Drawing.Point(36, 16)
        Me.SmoothProgressBar1.Maximum = 110
        Me.SmoothProgressBar1.MaximumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar1.Minimum = 0
        Me.SmoothProgressBar1.MinimumSize = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar1.Name = "SmoothProgressBar1"
        Me.SmoothProgressBar1.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SmoothProgressBar1.Size = New System.Drawing.Size(110, 6)
        Me.SmoothProgressBar1.TabIndex = 97
        Me.SmoothProgressBar1.TabStop = False
        Me.SmoothProgressBar1.Value = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(23, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(154, 881)
        Me.Controls.Add(Me.PictureBoxPerformance)
        Me.Controls.Add(Me.PanelInfoComp)
        Me.Controls.Add(Me.PanelWUpdate)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.PictureBox30)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "W8 Sidebar"
        Me.TransparencyKey = System.Drawing.Color.MediumVioletRed
        Me.Panel1.ResumeLayout(False)
        Me.DRVPanel14.ResumeLayout(False)
        Me.DRVPanel14.PerformLayout()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel13.ResumeLayout(False)
        Me.DRVPanel13.PerformLayout()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel12.ResumeLayout(False)
        Me.DRVPanel12.PerformLayout()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel11.ResumeLayout(False)
        Me.DRVPanel11.PerformLayout()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel10.ResumeLayout(False)
        Me.DRVPanel10.PerformLayout()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel9.ResumeLayout(False)
        Me.DRVPanel9.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel8.ResumeLayout(False)
        Me.DRVPanel8.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel7.ResumeLayout(False)
        Me.DRVPanel7.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel6.ResumeLayout(False)
        Me.DRVPanel6.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel5.ResumeLayout(False)
        Me.DRVPanel5.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel4.ResumeLayout(False)
        Me.DRVPanel4.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel3.ResumeLayout(False)
        Me.DRVPanel3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel2.ResumeLayout(False)
        Me.DRVPanel2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel1.ResumeLayout(False)
        Me.DRVPanel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DRVPanel0.ResumeLayout(False)
        Me.DRVPanel0.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PerformanceCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetSpeedDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetSpeedUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecycleWatch15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.BootTimeCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.PanelWUpdate.ResumeLayout(False)
        Me.PanelWUpdate.PerformLayout()
        Me.PanelInfoComp.ResumeLayout(False)
        Me.PanelInfoComp.PerformLayout()
        CType(Me.PictureBoxStandBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPerformance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
