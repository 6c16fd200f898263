Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents MyBaseTransparentControl As TransparentControl
    Friend WithEvents TabMainInfo As TabControlVertical
    Friend WithEvents TabPageCleaner As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSearcher As System.Windows.Forms.TabPage
    Friend WithEvents TabPageNetwork As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePerformance As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSysInfos As System.Windows.Forms.TabPage
    Friend WithEvents TabPageReminder As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAbout As System.Windows.Forms.TabPage
    Friend WithEvents LabelClose As System.Windows.Forms.Label
    Friend WithEvents LabelPoweredbyVelvaNo As System.Windows.Forms.Label
    Friend WithEvents TabControlSystemInfo As TabControlLeftVertical
    Friend WithEvents tabHardware As System.Windows.Forms.TabPage
    Friend WithEvents tabStorage As System.Windows.Forms.TabPage
    Friend WithEvents tabMemory As System.Windows.Forms.TabPage
    Friend WithEvents tabNetwork As System.Windows.Forms.TabPage
    Friend WithEvents tabSystemInfo As System.Windows.Forms.TabPage
    Friend WithEvents tabUserAccount As System.Windows.Forms.TabPage
    Friend WithEvents tabDeveloper As System.Windows.Forms.TabPage
    Friend WithEvents lstDisplayHardware As System.Windows.Forms.ListView
    Friend WithEvents lstStorage As System.Windows.Forms.ListView
    Friend WithEvents lstMemory As System.Windows.Forms.ListView
    Friend WithEvents lstNetwork As System.Windows.Forms.ListView
    Friend WithEvents lstSystemInfo As System.Windows.Forms.ListView
    Friend WithEvents lstUserAccount As System.Windows.Forms.ListView
    Friend WithEvents lstDeveloper As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkHardware As System.Windows.Forms.CheckBox
    Friend WithEvents chkDataStorage As System.Windows.Forms.CheckBox
    Friend WithEvents chkMemory As System.Windows.Forms.CheckBox
    Friend WithEvents chkNetwork As System.Windows.Forms.CheckBox
    Friend WithEvents chkSystemInfo As System.Windows.Forms.CheckBox
    Friend WithEvents chkUserAccount As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeveloper As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxHardware As System.Windows.Forms.ComboBox
End Class
End Namespace
