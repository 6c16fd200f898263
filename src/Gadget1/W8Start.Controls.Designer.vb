Namespace Gadget1
Partial Class W8Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGVFirstProg As System.Windows.Forms.DataGridView
    Friend WithEvents LabAdmTools As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelRun As System.Windows.Forms.Label
    Friend WithEvents LabelCtrlPan As System.Windows.Forms.Label
    Friend WithEvents LabelComp As System.Windows.Forms.Label
    Friend WithEvents LabelDefPeg As System.Windows.Forms.Label
    Friend WithEvents LabelDevPrint As System.Windows.Forms.Label
    Friend WithEvents LabelVideos As System.Windows.Forms.Label
    Friend WithEvents LabelMusic As System.Windows.Forms.Label
    Friend WithEvents LabelGames As System.Windows.Forms.Label
    Friend WithEvents LabelDown As System.Windows.Forms.Label
    Friend WithEvents LabelDoc As System.Windows.Forms.Label
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents LabelPictures As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PinToStartMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RemoveFromStartMenuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelAllPrograms As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTransparency As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrackBarTransparency As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBoxStart As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRegEdit As System.Windows.Forms.Label
    Friend WithEvents ButtonSHTDOption As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LogOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class
End Namespace
