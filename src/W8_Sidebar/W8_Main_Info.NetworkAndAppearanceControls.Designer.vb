Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelREPhhmin As System.Windows.Forms.Label
    Friend WithEvents ButtonSetPanViewOption As System.Windows.Forms.Label
    Friend WithEvents CBxShowTemperaturesPanel As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CBoxSettRestrictConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents NetworkAdaptersPropsList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents NetworkAdaptersTrafficListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader16 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelAllTrafficValue As System.Windows.Forms.Label
    Friend WithEvents LabelAllTraffTitle As System.Windows.Forms.Label
    Friend WithEvents LabelUpdateTraffic As System.Windows.Forms.Label
    Friend WithEvents LabelPublicIPvalue As System.Windows.Forms.Label
    Friend WithEvents LabelInterPubIPTitle As System.Windows.Forms.Label
    Friend WithEvents TimerWarn As System.Windows.Forms.Timer
    Friend WithEvents LabelSchWarn As System.Windows.Forms.Label
    Friend WithEvents LblTestSOUND As System.Windows.Forms.Label
    Friend WithEvents OFDialogPrograms As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OFDialogSound As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PanelDateTimeNOW As System.Windows.Forms.Panel
    Friend WithEvents LblTimeNow As System.Windows.Forms.Label
    Friend WithEvents LblDateNow As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelSetAppearance As System.Windows.Forms.Panel
    Friend WithEvents LblCOREPBColorDEF As System.Windows.Forms.Label
    Friend WithEvents SPBarCoreOPT As W8_Sidebar.SmoothProgressBar
    Friend WithEvents LblCPUPBColorChoose As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblDrivePBColorDEF As System.Windows.Forms.Label
    Friend WithEvents SPBarDriveOPT As W8_Sidebar.SmoothProgressBar
    Friend WithEvents LblDrivesPBColorChoose As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LblRAMPBColorUSEDEF As System.Windows.Forms.Label
    Friend WithEvents SPBarRUsedOPT As W8_Sidebar.SmoothProgressBar
    Friend WithEvents LblRAMPBColorUsedChoose As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblRAMPBColorFreeDEF As System.Windows.Forms.Label
    Friend WithEvents SPBarRFreeOPT As W8_Sidebar.SmoothProgressBar
    Friend WithEvents LblRAMPBColorFreeChoose As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SPBarDriveDef As W8_Sidebar.SmoothProgressBar
    Friend WithEvents SPBarRUsedDef As W8_Sidebar.SmoothProgressBar
    Friend WithEvents SPBarRFreeDef As W8_Sidebar.SmoothProgressBar
    Friend WithEvents SPBarCoreDef As W8_Sidebar.SmoothProgressBar
    Friend WithEvents Label16 As System.Windows.Forms.Label

End Class
End Namespace
