Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelDrive
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.m__DriveImage = New System.Windows.Forms.PictureBox()
        Me.m__DRVpercent = New System.Windows.Forms.Label()
        Me.m__DRVspace = New System.Windows.Forms.Label()
        Me.m__DRVletter = New System.Windows.Forms.Label()
        Me.m__SPBar = New W8_Sidebar.SmoothProgressBar()
        Me.m__RecyWatcher = New System.IO.FileSystemWatcher()
        Me.m__FilSysWatch = New System.IO.FileSystemWatcher()
        Me.TimerWatchMultipleErasseEvents = New System.Windows.Forms.Timer(Me.components)
        Me.TimerWatchDriveEvents = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipDrive = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMStripStopWatchDrive = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StopWatchingDrive30SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerReleaseDrive = New System.Windows.Forms.Timer(Me.components)
        CType(Me.m__DriveImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m__RecyWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.m__FilSysWatch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMStripStopWatchDrive.SuspendLayout()
        Me.SuspendLayout()
        '
        'm__DriveImage
        '
        Me.m__DriveImage.BackColor = System.Drawing.Color.Transparent
        Me.m__DriveImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.m__DriveImage.Location = New System.Drawing.Point(1, 6)
        Me.m__DriveImage.MaximumSize = New System.Drawing.Size(32, 16)
        Me.m__DriveImage.MinimumSize = New System.Drawing.Size(32, 16)
        Me.m__DriveImage.Name = "m__DriveImage"
        Me.m__DriveImage.Size = New System.Drawing.Size(32, 16)
        Me.m__DriveImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.m__DriveImage.TabIndex = 0
        Me.m__DriveImage.TabStop = False
        '
        'm__DRVpercent
        '
        Me.m__DRVpercent.AutoSize = True
        Me.m__DRVpercent.BackColor = System.Drawing.Color.Transparent
        Me.m__DRVpercent.Location = New System.Drawing.Point(115, 3)
        Me.m__DRVpercent.MaximumSize = New System.Drawing.Size(35, 13)
        Me.m__DRVpercent.MinimumSize = New System.Drawing.Size(35, 13)
        Me.m__DRVpercent.Name = "m__DRVpercent"
        Me.m__DRVpercent.Size = New System.Drawing.Size(35, 13)
        Me.m__DRVpercent.TabIndex = 2
        Me.m__DRVpercent.Text = "50%"
        Me.m__DRVpercent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'm__DRVspace
        '
        Me.m__DRVspace.AutoSize = True
        Me.m__DRVspace.BackColor = System.Drawing.Color.Transparent
        Me.m__DRVspace.Location = New System.Drawing.Point(49, 3)
        Me.m__DRVspace.Margin = New System.Windows.Forms.Padding(0)
        Me.m__DRVspace.MaximumSize = New System.Drawing.Size(70, 13)
        Me.m__DRVspace.MinimumSize = New System.Drawing.Size(70, 13)
        Me.m__DRVspace.Name = "m__DRVspace"
        Me.m__DRVspace.Size = New System.Drawing.Size(70, 13)
        Me.m__DRVspace.TabIndex = 3
        Me.m__DRVspace.Text = "0 GB"
        Me.m__DRVspace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'm__DRVletter
        '
        Me.m__DRVletter.AutoSize = True
        Me.m__DRVletter.BackColor = System.Drawing.Color.Transparent
        Me.m__DRVletter.Location = New System.Drawing.Point(31, 3)
        Me.m__DRVletter.MaximumSize = New System.Drawing.Size(22, 13)
        Me.m__DRVletter.MinimumSize = New System.Drawing.Size(22, 13)
        Me.m__DRVletter.Name = "m__DRVletter"
        Me.m__DRVletter.Size = New System.Drawing.Size(22, 13)
        Me.m__DRVletter.TabIndex = 4
        Me.m__DRVletter.Text = "C:"
        '
        'm__SPBar
        '
        Me.m__SPBar.BackColor = System.Drawing.Color.Transparent
        Me.m__SPBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.m__SPBar.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.m__SPBar.Location = New System.Drawing.Point(34, 16)
        Me.m__SPBar.Maximum = 101
        Me.m__SPBar.MaximumSize = New System.Drawing.Size(112, 5)
        Me.m__SPBar.Minimum = 0
        Me.m__SPBar.MinimumSize = New System.Drawing.Size(112, 5)
        Me.m__SPBar.Name = "m__SPBar"
        Me.m__SPBar.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.m__SPBar.Size = New System.Drawing.Size(112, 5)
        Me.m__SPBar.TabIndex = 1
        Me.m__SPBar.Value = 50
        '
        'm__RecyWatcher
        '
        Me.m__RecyWatcher.EnableRaisingEvents = True
        Me.m__RecyWatcher.SynchronizingObject = Me
        '
        'm__FilSysWatch
        '
        Me.m__FilSysWatch.EnableRaisingEvents = True
        Me.m__FilSysWatch.SynchronizingObject = Me
        '
        'TimerWatchMultipleErasseEvents
        '
        Me.TimerWatchMultipleErasseEvents.Interval = 750
        '
        'TimerWatchDriveEvents
        '
        Me.TimerWatchDriveEvents.Interval = 500
        '
        'ToolTipDrive
        '
        Me.ToolTipDrive.AutoPopDelay = 5000
        Me.ToolTipDrive.InitialDelay = 50
        Me.ToolTipDrive.OwnerDraw = True
        Me.ToolTipDrive.ReshowDelay = 100
        '
        'CMStripStopWatchDrive
        '
        Me.CMStripStopWatchDrive.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopWatchingDrive30SToolStripMenuItem})
        Me.CMStripStopWatchDrive.Name = "CMStripStopWatchDrive"
        Me.CMStripStopWatchDrive.Size = New System.Drawing.Size(252, 48)
        '
        'StopWatchingDrive30SToolStripMenuItem
        '
        Me.StopWatchingDrive30SToolStripMenuItem.BackColor = System.Drawing.Color.Cornsilk
        Me.StopWatchingDrive30SToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.StopWatchingDrive30SToolStripMenuItem.Image = My.Resources.Resources.Disable
        Me.StopWatchingDrive30SToolStripMenuItem.Name = "StopWatchingDrive30SToolStripMenuItem"
        Me.StopWatchingDrive30SToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.StopWatchingDrive30SToolStripMenuItem.Text = "Stop Watching Drive (30 seconds)"
        '
        'TimerReleaseDrive
        '
        Me.TimerReleaseDrive.Interval = 1000
        '
        'PanelDrive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.m__DRVspace)
        Me.Controls.Add(Me.m__DRVpercent)
        Me.Controls.Add(Me.m__SPBar)
        Me.Controls.Add(Me.m__DRVletter)
        Me.Controls.Add(Me.m__DriveImage)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.MaximumSize = New System.Drawing.Size(150, 25)
        Me.MinimumSize = New System.Drawing.Size(150, 25)
        Me.Name = "PanelDrive"
        Me.Size = New System.Drawing.Size(150, 25)
        CType(Me.m__DriveImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m__RecyWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.m__FilSysWatch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMStripStopWatchDrive.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents m__DriveImage As System.Windows.Forms.PictureBox
    Friend WithEvents m__SPBar As W8_Sidebar.SmoothProgressBar
    Friend WithEvents m__DRVpercent As System.Windows.Forms.Label
    Friend WithEvents m__DRVspace As System.Windows.Forms.Label
    Friend WithEvents m__DRVletter As System.Windows.Forms.Label
    Friend WithEvents m__RecyWatcher As System.IO.FileSystemWatcher
    Friend WithEvents m__FilSysWatch As System.IO.FileSystemWatcher
    Friend WithEvents TimerWatchMultipleErasseEvents As System.Windows.Forms.Timer
    Friend WithEvents TimerWatchDriveEvents As System.Windows.Forms.Timer
    Friend WithEvents ToolTipDrive As System.Windows.Forms.ToolTip
    Friend WithEvents CMStripStopWatchDrive As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StopWatchingDrive30SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerReleaseDrive As System.Windows.Forms.Timer

End Class
End Namespace
