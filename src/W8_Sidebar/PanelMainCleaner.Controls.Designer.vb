Namespace W8_Sidebar
Partial Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents DGVmCleaner As System.Windows.Forms.DataGridView
    Friend WithEvents PanFilDirCleaner As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBCDeleteFilesForever As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCFoundBytes As System.Windows.Forms.Label
    Friend WithEvents LabelCCleanFiles As System.Windows.Forms.Label
    Friend WithEvents LabelCAnalyzeFiles As System.Windows.Forms.Label
    Friend WithEvents LabelCRegistry As System.Windows.Forms.Label
    Friend WithEvents LabelCFiles As System.Windows.Forms.Label
    Friend WithEvents CBCEmptyRecycleBin As System.Windows.Forms.CheckBox
    Friend WithEvents CBCClearClipboard As System.Windows.Forms.CheckBox
    Friend WithEvents CBCTemporaryFiles As System.Windows.Forms.CheckBox
    Friend WithEvents CBCDownloadedWindowsUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents CBCWindowsLogs As System.Windows.Forms.CheckBox
    Friend WithEvents CBCErrorReports As System.Windows.Forms.CheckBox
    Friend WithEvents CBCCookies As System.Windows.Forms.CheckBox
    Friend WithEvents CBCHistory As System.Windows.Forms.CheckBox
    Friend WithEvents CBCTemporaryInternetFiles As System.Windows.Forms.CheckBox
    Friend WithEvents LabelCLNstopwatch As System.Windows.Forms.Label
    Friend WithEvents LabelCleanerTitle As System.Windows.Forms.Label
    Friend WithEvents ProgBarTimer As System.Windows.Forms.Timer
    Friend WithEvents ErasserTimer As System.Windows.Forms.Timer
    Friend WithEvents SPBar1 As SmoothProgressBar
    Friend WithEvents ContextMenuStripFiles As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripRegistry As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanCleanReg As System.Windows.Forms.Panel
    Friend WithEvents CBxHKLM As System.Windows.Forms.CheckBox
    Friend WithEvents CBxHKUS As System.Windows.Forms.CheckBox
    Friend WithEvents CBxHKCR As System.Windows.Forms.CheckBox
    Friend WithEvents CBxHKCU As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxSearchReg As System.Windows.Forms.TextBox
    Friend WithEvents LblTimRegSrc As System.Windows.Forms.Label
    Friend WithEvents LblEntriesFound As System.Windows.Forms.Label
    Friend WithEvents LabelSearchReg As System.Windows.Forms.Label
    Friend WithEvents LabelRestoreReg As System.Windows.Forms.Label
    Friend WithEvents LabelBackUpReg As System.Windows.Forms.Label
    Friend WithEvents CBxBackUpRegistry As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TimerCheckThruRegistry As System.Windows.Forms.Timer
End Class
End Namespace
