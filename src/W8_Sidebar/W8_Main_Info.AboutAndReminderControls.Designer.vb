Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents CBxShowDrivesPanel As System.Windows.Forms.CheckBox
    Friend WithEvents Labelwsvpnote As System.Windows.Forms.Label
    Friend WithEvents PanelSettShDownAll As System.Windows.Forms.Panel
    Friend WithEvents CBoxSettShowConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents LabelAbtWhatnew As System.Windows.Forms.Label
    Friend WithEvents PanelABTVersions As System.Windows.Forms.Panel
    Friend WithEvents LabelABTLastAvailableVersion As System.Windows.Forms.Label
    Friend WithEvents LabelABTMachineVersion As System.Windows.Forms.Label
    Friend WithEvents PanelABTPortRTBs As System.Windows.Forms.Panel
    Friend WithEvents RichTextBoxAbtOldCHLG As System.Windows.Forms.RichTextBox
    Friend WithEvents PanelABTPayPal As System.Windows.Forms.Panel
    Friend WithEvents LBLFreeDon As System.Windows.Forms.Label
    Friend WithEvents PanelABTwithBtns As System.Windows.Forms.Panel
    Friend WithEvents LabelABTGoHomePage As System.Windows.Forms.Label
    Friend WithEvents LabelABTDownAndInst As System.Windows.Forms.Label
    Friend WithEvents LabelABTOnlyDown As System.Windows.Forms.Label
    Friend WithEvents LabelABTChkUpdt As System.Windows.Forms.Label
    Friend WithEvents ButtonABTMaxDonation As System.Windows.Forms.Button
    Friend WithEvents ButtonABTMidleDonation As System.Windows.Forms.Button
    Friend WithEvents ButtonABTMinimumDonation As System.Windows.Forms.Button
    Friend WithEvents LabelABTSayThanks As System.Windows.Forms.Label
    Friend WithEvents LabelABTAuthorGroup As System.Windows.Forms.Label
    Friend WithEvents RTBABTNewVersLog As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolTipMinfo As System.Windows.Forms.ToolTip
    Friend WithEvents PanelRemSetNewTsk As System.Windows.Forms.Panel
    Friend WithEvents PanelREMPortDTPs As System.Windows.Forms.Panel
    Friend WithEvents LabRemTitleSetNew As System.Windows.Forms.Label
    Friend WithEvents PanelRemCBxKindOf As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxRemMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRemWeekly As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRemDaily As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRemOnce As System.Windows.Forms.CheckBox
    Friend WithEvents LabelInformHowDownload As System.Windows.Forms.Label
    Friend WithEvents TimerWarnSameVersion As System.Windows.Forms.Timer
    Friend WithEvents DTPremTime As W8_Sidebar.XEolDTPicker
    Friend WithEvents DTPremDate As W8_Sidebar.XEolDTPicker
    Friend WithEvents DTPremDay As W8_Sidebar.XEolDTPicker
    Friend WithEvents CBXSetTskRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents LabelSetTskDatum As System.Windows.Forms.Label
    Friend WithEvents LabelSetTskDayM As System.Windows.Forms.Label
    Friend WithEvents LabelSetTskTM As System.Windows.Forms.Label
    Friend WithEvents DTPickerTskRepeater As W8_Sidebar.XEolDTPicker
    Friend WithEvents PanelSetTskMonthly As System.Windows.Forms.Panel
    Friend WithEvents CkBxDecember As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxNovember As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxOctober As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxSeptember As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxAugust As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxJuly As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxJune As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxMay As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxApril As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxMarch As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxFebruary As System.Windows.Forms.CheckBox
    Friend WithEvents CkBxJanuary As System.Windows.Forms.CheckBox

End Class
End Namespace
