Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelSetTskWeekky As System.Windows.Forms.Panel
    Friend WithEvents CkBxSunday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxSaturday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxFriday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxThursday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxWednesday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxTuesday As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxMonday As System.Windows.Forms.CheckBox
    Friend WithEvents PanelSetTskActions As System.Windows.Forms.Panel
    Friend WithEvents LblSetTskPlaySound As System.Windows.Forms.Label
    Friend WithEvents LblSetTskOpenWeb As System.Windows.Forms.Label
    Friend WithEvents LblSetTskRunPrg As System.Windows.Forms.Label
    Friend WithEvents TBXTskPlaySound As System.Windows.Forms.TextBox
    Friend WithEvents TBXTskOpenWEB As System.Windows.Forms.TextBox
    Friend WithEvents TBXTskRunPRG As System.Windows.Forms.TextBox
    Friend WithEvents LabelActionsTitle As System.Windows.Forms.Label
    Friend WithEvents LblSetTskBrwsSound As System.Windows.Forms.Label
    Friend WithEvents LblSetTskBrwsPRG As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblRemAddNewTsk As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblTskFoundResult As System.Windows.Forms.Label
    Friend WithEvents LblLookForTsk As System.Windows.Forms.Label
    Friend WithEvents TxtBxTskSrc As System.Windows.Forms.TextBox
    Friend WithEvents DGVTasks As System.Windows.Forms.DataGridView
    Friend WithEvents CtextMStripTSK As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanelFinalizeTask As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblTryTSK As System.Windows.Forms.Label
    Friend WithEvents LBLSetNewOrEditedTsk As System.Windows.Forms.Label
    Friend WithEvents LabelCancelSetTsk As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxTaskLab As System.Windows.Forms.RichTextBox
    Friend WithEvents TskTransparentDimmer As W8_Sidebar.TransparentControl
    Friend WithEvents LabelSettingsSetASDinTim As System.Windows.Forms.Label
    Friend WithEvents LabelSettASDTatTime As System.Windows.Forms.Label
    Friend WithEvents DTPickerINtime As W8_Sidebar.XEolDTPicker
    Friend WithEvents DTimPickerSHDatTime As W8_Sidebar.XEolDTPicker
    Friend WithEvents ButtonSettNetAdapter As System.Windows.Forms.Label
    Friend WithEvents ButtonSetRefreshTimer As System.Windows.Forms.Label
    Friend WithEvents ButtonSettRestore As System.Windows.Forms.Label
    Friend WithEvents ButtonSettBackUp As System.Windows.Forms.Label
End Class
End Namespace
