Namespace Gadget1
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents DRVPanel10 As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar22 As SmoothProgressBar
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenCDDriveDoorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseCDDriveDoorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer35 As System.Windows.Forms.Timer
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents WakeMeUpTimer As System.Windows.Forms.Timer
    Friend WithEvents WokenAccomplished As System.Windows.Forms.Timer
    Friend WithEvents RunW8RegistryCleanerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer36 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StopMonitoringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerStopMonitor As System.Windows.Forms.Timer
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents BinCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer9 As System.Windows.Forms.Timer
    Friend WithEvents LabelWinUpdate As System.Windows.Forms.Label
    Friend WithEvents PanelWUpdate As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxPerformance As System.Windows.Forms.PictureBox
    Friend WithEvents PanelInfoComp As System.Windows.Forms.Panel
    Friend WithEvents LabelSysInf As System.Windows.Forms.Label
    Friend WithEvents LabelDragMove As System.Windows.Forms.Label
    Friend WithEvents PictureBoxStandBy As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPrevStandBy As System.Windows.Forms.Label
    Friend WithEvents LabelComPerformance As System.Windows.Forms.Label
    Friend WithEvents LabelTimeBootUp As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents PreventSleepTimer As System.Windows.Forms.Timer
    Friend WithEvents TimerKeepAlive As System.Windows.Forms.Timer

End Class
End Namespace
