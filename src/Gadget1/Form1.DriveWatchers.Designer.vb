Namespace Gadget1
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Timer12 As System.Windows.Forms.Timer
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Timer13 As System.Windows.Forms.Timer
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer14 As System.Windows.Forms.Timer
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher2 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher3 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher4 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher5 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher6 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher7 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher8 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher9 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher10 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher11 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher12 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher14 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher15 As System.IO.FileSystemWatcher
    Friend WithEvents FileSystemWatcher13 As System.IO.FileSystemWatcher
    Friend WithEvents Timer15 As System.Windows.Forms.Timer
    Friend WithEvents Timer16 As System.Windows.Forms.Timer
    Friend WithEvents Timer17 As System.Windows.Forms.Timer
    Friend WithEvents Timer18 As System.Windows.Forms.Timer
    Friend WithEvents TimerBootAndMove As System.Windows.Forms.Timer
    Friend WithEvents Timer20 As System.Windows.Forms.Timer
    Friend WithEvents Timer21 As System.Windows.Forms.Timer
    Friend WithEvents Timer22 As System.Windows.Forms.Timer
    Friend WithEvents Timer23 As System.Windows.Forms.Timer
    Friend WithEvents Timer24 As System.Windows.Forms.Timer
    Friend WithEvents PerformanceCounter1 As System.Diagnostics.PerformanceCounter
    Friend WithEvents Timer25 As System.Windows.Forms.Timer
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Timer26 As System.Windows.Forms.Timer
    Friend WithEvents Label74 As System.Windows.Forms.Label
End Class
End Namespace
