Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FWIN
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FWIN))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CleanerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearcherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegistryEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MinimizeW8SidebarToTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitW8SidebarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.CleanerToolStripMenuItem, Me.PerformanceToolStripMenuItem, Me.SearcherToolStripMenuItem, Me.ReminderToolStripMenuItem, Me.ToolStripSeparator1, Me.RegistryEditorToolStripMenuItem, Me.ToolStripSeparator3, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator2, Me.MinimizeW8SidebarToTrayToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitW8SidebarToolStripMenuItem, Me.ToolStripSeparator5})
        Me.ContextMenuStrip1.MaximumSize = New System.Drawing.Size(210, 240)
        Me.ContextMenuStrip1.MinimumSize = New System.Drawing.Size(210, 240)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(210, 240)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.Tools
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'CleanerToolStripMenuItem
        '
        Me.CleanerToolStripMenuItem.Image = My.Resources.Resources.clear
        Me.CleanerToolStripMenuItem.Name = "CleanerToolStripMenuItem"
        Me.CleanerToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CleanerToolStripMenuItem.Text = "Cleaner"
        '
        'PerformanceToolStripMenuItem
        '
        Me.PerformanceToolStripMenuItem.Image = My.Resources.Resources.Actions
        Me.PerformanceToolStripMenuItem.Name = "PerformanceToolStripMenuItem"
        Me.PerformanceToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PerformanceToolStripMenuItem.Text = "Performance"
        '
        'SearcherToolStripMenuItem
        '
        Me.SearcherToolStripMenuItem.Image = My.Resources.Resources.zoom
        Me.SearcherToolStripMenuItem.Name = "SearcherToolStripMenuItem"
        Me.SearcherToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.SearcherToolStripMenuItem.Text = "Searcher"
        '
        'ReminderToolStripMenuItem
        '
        Me.ReminderToolStripMenuItem.Image = My.Resources.Resources.chronometer
        Me.ReminderToolStripMenuItem.Name = "ReminderToolStripMenuItem"
        Me.ReminderToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ReminderToolStripMenuItem.Text = "Reminder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(206, 6)
        '
        'RegistryEditorToolStripMenuItem
        '
        Me.RegistryEditorToolStripMenuItem.Image = My.Resources.Resources.RegEdit
        Me.RegistryEditorToolStripMenuItem.Name = "RegistryEditorToolStripMenuItem"
        Me.RegistryEditorToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RegistryEditorToolStripMenuItem.Text = "Registry Editor"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(206, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates (Home Page)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(206, 6)
        '
        'MinimizeW8SidebarToTrayToolStripMenuItem
        '
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Name = "MinimizeW8SidebarToTrayToolStripMenuItem"
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Minimize W8 Sidebar to Tray"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(206, 6)
        '
        'ExitW8SidebarToolStripMenuItem
        '
        Me.ExitW8SidebarToolStripMenuItem.Name = "ExitW8SidebarToolStripMenuItem"
        Me.ExitW8SidebarToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ExitW8SidebarToolStripMenuItem.Text = "Exit W8 Sidebar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "W8 Sidebar"
        Me.NotifyIcon1.Visible = True
        '
        'FWIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumVioletRed
        Me.ClientSize = New System.Drawing.Size(51, 22)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FWIN"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FWIN"
        Me.TransparencyKey = System.Drawing.Color.MediumVioletRed
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerformanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearcherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReminderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegistryEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitW8SidebarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MinimizeW8SidebarToTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
