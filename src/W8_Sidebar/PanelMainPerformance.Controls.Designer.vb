Namespace W8_Sidebar
Partial Class PanelMainPerformance
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents DGVmPerformance As System.Windows.Forms.DataGridView
    Friend WithEvents PanelCMDPerf As System.Windows.Forms.Panel
    Friend WithEvents PanelPerfWEI As System.Windows.Forms.Panel
    Friend WithEvents LabelCmdWEI As System.Windows.Forms.Label
    Friend WithEvents LabelCmdTricks As System.Windows.Forms.Label
    Friend WithEvents LabelCmdRegEdit As System.Windows.Forms.Label
    Friend WithEvents LabelCmdAddStartUp As System.Windows.Forms.Label
    Friend WithEvents LabelCmdStartUp As System.Windows.Forms.Label
    Friend WithEvents LabelCmdPrograms As System.Windows.Forms.Label
    Friend WithEvents PanelDisplayPerformance As System.Windows.Forms.Panel
    Friend WithEvents LblRunnService As System.Windows.Forms.Label
    Friend WithEvents LabelCMDServices As System.Windows.Forms.Label
    Friend WithEvents LblRunnProcess As System.Windows.Forms.Label
    Friend WithEvents LabelCMDProcess As System.Windows.Forms.Label
    Friend WithEvents LblRestartLasted As System.Windows.Forms.Label
    Friend WithEvents LblLogOnLasted As System.Windows.Forms.Label
    Friend WithEvents LblBootLasted As System.Windows.Forms.Label
    Friend WithEvents LblShutdownLasted As System.Windows.Forms.Label
    Friend WithEvents Label8title As System.Windows.Forms.Label
    Friend WithEvents Label7title As System.Windows.Forms.Label
    Friend WithEvents Label6title As System.Windows.Forms.Label
    Friend WithEvents Label5title As System.Windows.Forms.Label
    Friend WithEvents LblLastLogOn As System.Windows.Forms.Label
    Friend WithEvents LblLastBootUp As System.Windows.Forms.Label
    Friend WithEvents LblLastShtd As System.Windows.Forms.Label
    Friend WithEvents LblLastShutdownCmd As System.Windows.Forms.Label
    Friend WithEvents Label4title As System.Windows.Forms.Label
    Friend WithEvents Label3title As System.Windows.Forms.Label
    Friend WithEvents Label2title As System.Windows.Forms.Label
    Friend WithEvents Label1title As System.Windows.Forms.Label
    Friend WithEvents PanelPerfTricks As System.Windows.Forms.Panel
    Friend WithEvents LabelInfoHelp As System.Windows.Forms.Label
    Friend WithEvents LabelDisplayWhat As System.Windows.Forms.Label
End Class
End Namespace
