Namespace Gadget1
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Timer27 As System.Windows.Forms.Timer
    Friend WithEvents NetSpeedDown As System.Diagnostics.PerformanceCounter
    Friend WithEvents NetSpeedUp As System.Diagnostics.PerformanceCounter
    Friend WithEvents Timer28 As System.Windows.Forms.Timer
    Friend WithEvents Timer29 As System.Windows.Forms.Timer
    Friend WithEvents RecycleWatch1 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch2 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch3 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch4 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch5 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch6 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch7 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch8 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch9 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch10 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch11 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch12 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch13 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch14 As System.IO.FileSystemWatcher
    Friend WithEvents RecycleWatch15 As System.IO.FileSystemWatcher
    Friend WithEvents Timer30 As System.Windows.Forms.Timer
    Friend WithEvents Timer31 As System.Windows.Forms.Timer
    Friend WithEvents FileSystemWatcher16 As System.IO.FileSystemWatcher
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunW8CleanerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer32 As System.Windows.Forms.Timer
    Friend WithEvents TimerTotLaGoz As System.Windows.Forms.Timer
    Friend WithEvents Timer33 As System.Windows.Forms.Timer
    Friend WithEvents Timer34 As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TimerEject As System.Windows.Forms.Timer
    Friend WithEvents BootTimeCounter As System.Diagnostics.PerformanceCounter
    Friend WithEvents DRVPanel0 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DRVPanel9 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar10 As Gadget1.SmoothProgressBar
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DRVPanel8 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar9 As Gadget1.SmoothProgressBar
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DRVPanel7 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar8 As Gadget1.SmoothProgressBar
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents DRVPanel6 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SmoothProgressBar7 As Gadget1.SmoothProgressBar
    Friend WithEvents Label29 As System.Windows.Forms.Label

End Class
End Namespace
