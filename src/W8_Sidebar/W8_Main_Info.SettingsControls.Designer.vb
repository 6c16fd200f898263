Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

#Region "Other Controls"

    Friend WithEvents cmbxStorage As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxMemory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxNetwork As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxSystemInfo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxUserAccount As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxDeveloper As System.Windows.Forms.ComboBox


    Friend WithEvents btnHardware As System.Windows.Forms.Button
    Friend WithEvents btnStorage As System.Windows.Forms.Button
    Friend WithEvents btnMemory As System.Windows.Forms.Button
    Friend WithEvents btnNetwork As System.Windows.Forms.Button
    Friend WithEvents btnSystemInfo As System.Windows.Forms.Button
    Friend WithEvents btnUserAccount As System.Windows.Forms.Button
    Friend WithEvents btnDeveloper As System.Windows.Forms.Button

    Friend WithEvents PanelSysInfoWaitStopSearch As System.Windows.Forms.Panel
    Friend WithEvents ButtonStopSearch As System.Windows.Forms.Button
    Friend WithEvents LabelWait As System.Windows.Forms.Label

    ' 'b7 technical preview' timers

    Friend WithEvents TimerForceStopTHR As System.Windows.Forms.Timer
    Friend WithEvents TimerWatchButtons As System.Windows.Forms.Timer
    Friend WithEvents errLbl As System.Windows.Forms.Label

    'ASD panel

    Friend WithEvents PanelStartWith As Windows.Forms.Panel

    Friend WithEvents CheckBoxSetAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents LabelInformTitleElev As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSetUser As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSWWin As System.Windows.Forms.Label

    Friend WithEvents PanelAutoSHTD As Windows.Forms.Panel
    Friend WithEvents CBoxRepeat As System.Windows.Forms.CheckBox

    Friend WithEvents LabelITTM As System.Windows.Forms.Label

    Friend WithEvents LabelATTim As System.Windows.Forms.Label
    Friend WithEvents CBoxSleep As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxHibernate As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxRestart As System.Windows.Forms.CheckBox
    Friend WithEvents CBoxShutdown As System.Windows.Forms.CheckBox

    Friend WithEvents LabelMainTitleASD As System.Windows.Forms.Label

    'net card
    Friend WithEvents PanelNetCard As Windows.Forms.Panel

    Friend WithEvents LabelNetAdp As System.Windows.Forms.Label
    Friend WithEvents LabelwarnSelAdap As System.Windows.Forms.Label
    Friend WithEvents CBoxSettingsNetAdap As System.Windows.Forms.ComboBox

    'SetMiscellaneous

    'grup melacar tema miscellaneous
    Friend WithEvents PanelSetMiscellaneous As System.Windows.Forms.Panel

    Friend WithEvents NumUpDownSetRefresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents CkBoxSettRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSettMiscl As System.Windows.Forms.Label
    Friend WithEvents LabelWarnNoPrvlg As System.Windows.Forms.Label
    Friend WithEvents LabelElevatRecomand As System.Windows.Forms.Label

    'tema de la visible panels
    Friend WithEvents PanelSettingsOfVisiblePanels As System.Windows.Forms.Panel
    Friend WithEvents LabelSettWSVPan As System.Windows.Forms.Label


    'vizibilitate panouri
    Friend WithEvents CBxShowPerformancePanel As System.Windows.Forms.CheckBox
    Friend WithEvents CBxShowReminderPanel As System.Windows.Forms.CheckBox
    Friend WithEvents CBxShowAutoShutDownPanel As System.Windows.Forms.CheckBox
    Friend WithEvents CBxShowNetPanel As System.Windows.Forms.CheckBox

#End Region

End Class
End Namespace
