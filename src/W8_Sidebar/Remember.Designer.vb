Namespace W8_Sidebar
Partial Class Remember
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SoundPlayer1 As System.Media.SoundPlayer
    Friend WithEvents POpup As System.Windows.Forms.Timer
    Friend WithEvents LabelRepT As System.Windows.Forms.Label
    Friend WithEvents LabelHrs As System.Windows.Forms.Label
    Friend WithEvents LabelAnnounce As System.Windows.Forms.Label
    Friend WithEvents LabelPending As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelRepeat As System.Windows.Forms.Button
    Friend WithEvents ButtonMessages As System.Windows.Forms.Button
End Class
End Namespace
