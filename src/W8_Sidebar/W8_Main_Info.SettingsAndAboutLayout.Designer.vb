Namespace W8_Sidebar
Partial Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(W8_Main_Info))
        Me.LblRAMPBColorUsedChoose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRAMPBColorUsedChoose.Location = New System.Drawing.Point(234, 107)
        Me.LblRAMPBColorUsedChoose.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblRAMPBColorUsedChoose.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorUsedChoose.Name = "LblRAMPBColorUsedChoose"
        Me.LblRAMPBColorUsedChoose.Size = New System.Drawing.Size(87, 18)
        Me.LblRAMPBColorUsedChoose.TabIndex = 41
        Me.LblRAMPBColorUsedChoose.Text = "Choose Color"
        Me.LblRAMPBColorUsedChoose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Silver
        Me.Label12.Location = New System.Drawing.Point(7, 112)
        Me.Label12.MinimumSize = New System.Drawing.Size(200, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(212, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Set RAM ProgressBar Color (used*)"
        '
        'LblRAMPBColorFreeDEF
        '
        Me.LblRAMPBColorFreeDEF.AutoSize = True
        Me.LblRAMPBColorFreeDEF.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblRAMPBColorFreeDEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRAMPBColorFreeDEF.Location = New System.Drawing.Point(334, 69)
        Me.LblRAMPBColorFreeDEF.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblRAMPBColorFreeDEF.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorFreeDEF.Name = "LblRAMPBColorFreeDEF"
        Me.LblRAMPBColorFreeDEF.Size = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorFreeDEF.TabIndex = 39
        Me.LblRAMPBColorFreeDEF.Text = "Default"
        Me.LblRAMPBColorFreeDEF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SPBarRFreeOPT
        '
        Me.SPBarRFreeOPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarRFreeOPT.Location = New System.Drawing.Point(234, 88)
        Me.SPBarRFreeOPT.Maximum = 100
        Me.SPBarRFreeOPT.MaximumSize = New System.Drawing.Size(87, 4)
        Me.SPBarRFreeOPT.Minimum = 0
        Me.SPBarRFreeOPT.MinimumSize = New System.Drawing.Size(87, 4)
        Me.SPBarRFreeOPT.Name = "SPBarRFreeOPT"
        Me.SPBarRFreeOPT.ProgressBarColor = System.Drawing.Color.DeepSkyBlue
        Me.SPBarRFreeOPT.Size = New System.Drawing.Size(87, 4)
        Me.SPBarRFreeOPT.TabIndex = 38
        Me.SPBarRFreeOPT.Value = 100
        '
        'LblRAMPBColorFreeChoose
        '
        Me.LblRAMPBColorFreeChoose.AutoSize = True
        Me.LblRAMPBColorFreeChoose.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblRAMPBColorFreeChoose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRAMPBColorFreeChoose.Location = New System.Drawing.Point(234, 69)
        Me.LblRAMPBColorFreeChoose.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblRAMPBColorFreeChoose.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorFreeChoose.Name = "LblRAMPBColorFreeChoose"
        Me.LblRAMPBColorFreeChoose.Size = New System.Drawing.Size(87, 18)
        Me.LblRAMPBColorFreeChoose.TabIndex = 37
        Me.LblRAMPBColorFreeChoose.Text = "Choose Color"
        Me.LblRAMPBColorFreeChoose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Silver
        Me.Label9.Location = New System.Drawing.Point(7, 74)
        Me.Label9.MinimumSize = New System.Drawing.Size(200, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(208, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Set RAM ProgressBar Color (free*)"
        '
        'LblCOREPBColorDEF
        '
        Me.LblCOREPBColorDEF.AutoSize = True
        Me.LblCOREPBColorDEF.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblCOREPBColorDEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCOREPBColorDEF.Location = New System.Drawing.Point(334, 31)
        Me.LblCOREPBColorDEF.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblCOREPBColorDEF.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblCOREPBColorDEF.Name = "LblCOREPBColorDEF"
        Me.LblCOREPBColorDEF.Size = New System.Drawing.Size(75, 18)
        Me.LblCOREPBColorDEF.TabIndex = 35
        Me.LblCOREPBColorDEF.Text = "Default"
        Me.LblCOREPBColorDEF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SPBarCoreOPT
        '
        Me.SPBarCoreOPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarCoreOPT.Location = New System.Drawing.Point(234, 50)
        Me.SPBarCoreOPT.Maximum = 100
        Me.SPBarCoreOPT.MaximumSize = New System.Drawing.Size(87, 4)
        Me.SPBarCoreOPT.Minimum = 0
        Me.SPBarCoreOPT.MinimumSize = New System.Drawing.Size(87, 4)
        Me.SPBarCoreOPT.Name = "SPBarCoreOPT"
        Me.SPBarCoreOPT.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SPBarCoreOPT.Size = New System.Drawing.Size(87, 4)
        Me.SPBarCoreOPT.TabIndex = 34
        Me.SPBarCoreOPT.Value = 100
        '
        'LblCPUPBColorChoose
        '
        Me.LblCPUPBColorChoose.AutoSize = True
        Me.LblCPUPBColorChoose.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblCPUPBColorChoose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCPUPBColorChoose.Location = New System.Drawing.Point(234, 31)
        Me.LblCPUPBColorChoose.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblCPUPBColorChoose.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblCPUPBColorChoose.Name = "LblCPUPBColorChoose"
        Me.LblCPUPBColorChoose.Size = New System.Drawing.Size(87, 18)
        Me.LblCPUPBColorChoose.TabIndex = 33
        Me.LblCPUPBColorChoose.Text = "Choose Color"
        Me.LblCPUPBColorChoose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(7, 35)
        Me.Label3.MinimumSize = New System.Drawing.Size(200, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Set CPU ProgressBar Color"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label4.Location = New System.Drawing.Point(177, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Appearance"
        '
        'PanelSettingsOfVisiblePanels
        '
        Me.PanelSettingsOfVisiblePanels.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.PictureBox2)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowTemperaturesPanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.ButtonSetPanViewOption)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.Labelwsvpnote)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowPerformancePanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowReminderPanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowAutoShutDownPanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowNetPanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.CBxShowDrivesPanel)
        Me.PanelSettingsOfVisiblePanels.Controls.Add(Me.LabelSettWSVPan)
        Me.PanelSettingsOfVisiblePanels.Location = New System.Drawing.Point(6, 264)
        Me.PanelSettingsOfVisiblePanels.Name = "PanelSettingsOfVisiblePanels"
        Me.PanelSettingsOfVisiblePanels.Size = New System.Drawing.Size(418, 80)
        Me.PanelSettingsOfVisiblePanels.TabIndex = 28
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.uacicon
        Me.PictureBox2.Location = New System.Drawing.Point(230, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'CBxShowTemperaturesPanel
        '
        Me.CBxShowTemperaturesPanel.AutoSize = True
        Me.CBxShowTemperaturesPanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowTemperaturesPanel.Location = New System.Drawing.Point(246, 40)
        Me.CBxShowTemperaturesPanel.Name = "CBxShowTemperaturesPanel"
        Me.CBxShowTemperaturesPanel.Size = New System.Drawing.Size(106, 17)
        Me.CBxShowTemperaturesPanel.TabIndex = 9
        Me.CBxShowTemperaturesPanel.Text = "Temperatures"
        Me.CBxShowTemperaturesPanel.UseVisualStyleBackColor = True
        '
        'ButtonSetPanViewOption
        '
        Me.ButtonSetPanViewOption.AutoSize = True
        Me.ButtonSetPanViewOption.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ButtonSetPanViewOption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonSetPanViewOption.Location = New System.Drawing.Point(363, 19)
        Me.ButtonSetPanViewOption.MaximumSize = New System.Drawing.Size(48, 43)
        Me.ButtonSetPanViewOption.MinimumSize = New System.Drawing.Size(48, 43)
        Me.ButtonSetPanViewOption.Name = "ButtonSetPanViewOption"
        Me.ButtonSetPanViewOption.Size = New System.Drawing.Size(48, 43)
        Me.ButtonSetPanViewOption.TabIndex = 8
        Me.ButtonSetPanViewOption.Text = "Set" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Option"
        Me.ButtonSetPanViewOption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Labelwsvpnote
        '
        Me.Labelwsvpnote.AutoSize = True
        Me.Labelwsvpnote.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelwsvpnote.ForeColor = System.Drawing.Color.Gray
        Me.Labelwsvpnote.Location = New System.Drawing.Point(95, 63)
        Me.Labelwsvpnote.Name = "Labelwsvpnote"
        Me.Labelwsvpnote.Size = New System.Drawing.Size(224, 12)
        Me.Labelwsvpnote.TabIndex = 6
        Me.Labelwsvpnote.Text = "Note:   Settings panel will always be visible."
        '
        'CBxShowPerformancePanel
        '
        Me.CBxShowPerformancePanel.AutoSize = True
        Me.CBxShowPerformancePanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowPerformancePanel.Location = New System.Drawing.Point(246, 20)
        Me.CBxShowPerformancePanel.Name = "CBxShowPerformancePanel"
        Me.CBxShowPerformancePanel.Size = New System.Drawing.Size(99, 17)
        Me.CBxShowPerformancePanel.TabIndex = 5
        Me.CBxShowPerformancePanel.Text = "Performance"
        Me.CBxShowPerformancePanel.UseVisualStyleBackColor = True
        '
        'CBxShowReminderPanel
        '
        Me.CBxShowReminderPanel.AutoSize = True
        Me.CBxShowReminderPanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowReminderPanel.Location = New System.Drawing.Point(113, 40)
        Me.CBxShowReminderPanel.Name = "CBxShowReminderPanel"
        Me.CBxShowReminderPanel.Size = New System.Drawing.Size(81, 17)
        Me.CBxShowReminderPanel.TabIndex = 4
        Me.CBxShowReminderPanel.Text = "Reminder"
        Me.CBxShowReminderPanel.UseVisualStyleBackColor = True
        '
        'CBxShowAutoShutDownPanel
        '
        Me.CBxShowAutoShutDownPanel.AutoSize = True
        Me.CBxShowAutoShutDownPanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowAutoShutDownPanel.Location = New System.Drawing.Point(113, 20)
        Me.CBxShowAutoShutDownPanel.Name = "CBxShowAutoShutDownPanel"
        Me.CBxShowAutoShutDownPanel.Size = New System.Drawing.Size(118, 17)
        Me.CBxShowAutoShutDownPanel.TabIndex = 3
        Me.CBxShowAutoShutDownPanel.Text = "Auto Shut Down"
        Me.CBxShowAutoShutDownPanel.UseVisualStyleBackColor = True
        '
        'CBxShowNetPanel
        '
        Me.CBxShowNetPanel.AutoSize = True
        Me.CBxShowNetPanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowNetPanel.Location = New System.Drawing.Point(19, 40)
        Me.CBxShowNetPanel.Name = "CBxShowNetPanel"
        Me.CBxShowNetPanel.Size = New System.Drawing.Size(73, 17)
        Me.CBxShowNetPanel.TabIndex = 2
        Me.CBxShowNetPanel.Text = "Network"
        Me.CBxShowNetPanel.UseVisualStyleBackColor = True
        '
        'CBxShowDrivesPanel
        '
        Me.CBxShowDrivesPanel.AutoSize = True
        Me.CBxShowDrivesPanel.ForeColor = System.Drawing.Color.Silver
        Me.CBxShowDrivesPanel.Location = New System.Drawing.Point(19, 20)
        Me.CBxShowDrivesPanel.Name = "CBxShowDrivesPanel"
        Me.CBxShowDrivesPanel.Size = New System.Drawing.Size(63, 17)
        Me.CBxShowDrivesPanel.TabIndex = 1
        Me.CBxShowDrivesPanel.Text = "Drives"
        Me.CBxShowDrivesPanel.UseVisualStyleBackColor = True
        '
        'LabelSettWSVPan
        '
        Me.LabelSettWSVPan.AutoSize = True
        Me.LabelSettWSVPan.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSettWSVPan.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelSettWSVPan.Location = New System.Drawing.Point(124, 1)
        Me.LabelSettWSVPan.Name = "LabelSettWSVPan"
        Me.LabelSettWSVPan.Size = New System.Drawing.Size(169, 12)
        Me.LabelSettWSVPan.TabIndex = 0
        Me.LabelSettWSVPan.Text = "Select W8 Sidebar visible panels"
        '
        'PanelSetMiscellaneous
        '
        Me.PanelSetMiscellaneous.BackColor = System.Drawing.Color.Transparent
        Me.PanelSetMiscellaneous.Controls.Add(Me.ButtonSettRestore)
        Me.PanelSetMiscellaneous.Controls.Add(Me.ButtonSettBackUp)
        Me.PanelSetMiscellaneous.Controls.Add(Me.ButtonSetRefreshTimer)
        Me.PanelSetMiscellaneous.Controls.Add(Me.NumUpDownSetRefresh)
        Me.PanelSetMiscellaneous.Controls.Add(Me.CkBoxSettRefresh)
        Me.PanelSetMiscellaneous.Controls.Add(Me.LabelSettMiscl)
        Me.PanelSetMiscellaneous.Location = New System.Drawing.Point(6, 348)
        Me.PanelSetMiscellaneous.Name = "PanelSetMiscellaneous"
        Me.PanelSetMiscellaneous.Size = New System.Drawing.Size(418, 80)
        Me.PanelSetMiscellaneous.TabIndex = 27
        '
        'ButtonSettRestore
        '
        Me.ButtonSettRestore.AutoSize = True
        Me.ButtonSettRestore.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ButtonSettRestore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonSettRestore.Location = New System.Drawing.Point(146, 50)
        Me.ButtonSettRestore.MaximumSize = New System.Drawing.Size(110, 23)
        Me.ButtonSettRestore.MinimumSize = New System.Drawing.Size(110, 23)
        Me.ButtonSettRestore.Name = "ButtonSettRestore"
        Me.ButtonSettRestore.Size = New System.Drawing.Size(110, 23)
        Me.ButtonSettRestore.TabIndex = 9
        Me.ButtonSettRestore.Text = "Restore settings"
        Me.ButtonSettRestore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonSettBackUp
        '
        Me.ButtonSettBackUp.AutoSize = True
        Me.ButtonSettBackUp.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ButtonSettBackUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonSettBackUp.Location = New System.Drawing.Point(12, 50)
        Me.ButtonSettBackUp.MaximumSize = New System.Drawing.Size(110, 23)
        Me.ButtonSettBackUp.MinimumSize = New System.Drawing.Size(110, 23)
        Me.ButtonSettBackUp.Name = "ButtonSettBackUp"
        Me.ButtonSettBackUp.Size = New System.Drawing.Size(110, 23)
        Me.ButtonSettBackUp.TabIndex = 8
        Me.ButtonSettBackUp.Text = "Backup settings"
        Me.ButtonSettBackUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonSetRefreshTimer
        '
        Me.ButtonSetRefreshTimer.AutoSize = True
        Me.ButtonSetRefreshTimer.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ButtonSetRefreshTimer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ButtonSetRefreshTimer.Location = New System.Drawing.Point(277, 20)
        Me.ButtonSetRefreshTimer.MaximumSize = New System.Drawing.Size(120, 23)
        Me.ButtonSetRefreshTimer.MinimumSize = New System.Drawing.Size(120, 23)
        Me.ButtonSetRefreshTimer.Name = "ButtonSetRefreshTimer"
        Me.ButtonSetRefreshTimer.Size = New System.Drawing.Size(120, 23)
        Me.ButtonSetRefreshTimer.TabIndex = 7
        Me.ButtonSetRefreshTimer.Text = "Set Refresh Timer"
        Me.ButtonSetRefreshTimer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NumUpDownSetRefresh
        '
        Me.NumUpDownSetRefresh.BackColor = System.Drawing.Color.White
        Me.NumUpDownSetRefresh.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumUpDownSetRefresh.ForeColor = System.Drawing.Color.Black
        Me.NumUpDownSetRefresh.Location = New System.Drawing.Point(238, 20)
        Me.NumUpDownSetRefresh.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumUpDownSetRefresh.MaximumSize = New System.Drawing.Size(40, 0)
        Me.NumUpDownSetRefresh.Name = "NumUpDownSetRefresh"
        Me.NumUpDownSetRefresh.ReadOnly = True
        Me.NumUpDownSetRefresh.Size = New System.Drawing.Size(18, 22)
        Me.NumUpDownSetRefresh.TabIndex = 2
        '
        'CkBoxSettRefresh
        '
        Me.CkBoxSettRefresh.AutoSize = True
        Me.CkBoxSettRefresh.ForeColor = System.Drawing.Color.Silver
        Me.CkBoxSettRefresh.Location = New System.Drawing.Point(12, 23)
        Me.CkBoxSettRefresh.Name = "CkBoxSettRefresh"
        Me.CkBoxSettRefresh.Size = New System.Drawing.Size(225, 17)
        Me.CkBoxSettRefresh.TabIndex = 1
        Me.CkBoxSettRefresh.Text = "Refresh Desktop every 00 minutes"
        Me.CkBoxSettRefresh.UseVisualStyleBackColor = True
        '
        'LabelSettMiscl
        '
        Me.LabelSettMiscl.AutoSize = True
        Me.LabelSettMiscl.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSettMiscl.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelSettMiscl.Location = New System.Drawing.Point(170, 1)
        Me.LabelSettMiscl.Name = "LabelSettMiscl"
        Me.LabelSettMiscl.Size = New System.Drawing.Size(77, 12)
        Me.LabelSettMiscl.TabIndex = 0
        Me.LabelSettMiscl.Text = "Miscellaneous"
        '
        'PanelStartWith
        '
        Me.PanelStartWith.BackColor = System.Drawing.Color.Transparent
        Me.PanelStartWith.Controls.Add(Me.PictureBox3)
        Me.PanelStartWith.Controls.Add(Me.LabelInformTitleElev)
        Me.PanelStartWith.Controls.Add(Me.LabelWarnNoPrvlg)
        Me.PanelStartWith.Controls.Add(Me.LabelElevatRecomand)
        Me.PanelStartWith.Controls.Add(Me.CheckBoxSetAdmin)
        Me.PanelStartWith.Controls.Add(Me.CheckBoxSetUser)
        Me.PanelStartWith.Controls.Add(Me.LabelSWWin)
        Me.PanelStartWith.Location = New System.Drawing.Point(6, 210)
        Me.PanelStartWith.Name = "PanelStartWith"
        Me.PanelStartWith.Size = New System.Drawing.Size(418, 50)
        Me.PanelStartWith.TabIndex = 26
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.uacicon
        Me.PictureBox3.Location = New System.Drawing.Point(191, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 29
        Me.PictureBox3.TabStop = False
        '
        'LabelInformTitleElev
        '
        Me.LabelInformTitleElev.AutoSize = True
        Me.LabelInformTitleElev.BackColor = System.Drawing.Color.Transparent
        Me.LabelInformTitleElev.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInformTitleElev.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelInformTitleElev.Location = New System.Drawing.Point(315, 21)
        Me.LabelInformTitleElev.Name = "LabelInformTitleElev"
        Me.LabelInformTitleElev.Size = New System.Drawing.Size(95, 12)
        Me.LabelInformTitleElev.TabIndex = 26
        Me.LabelInformTitleElev.Text = "(as administrator)"
        '
        'LabelWarnNoPrvlg
        '
        Me.LabelWarnNoPrvlg.AutoSize = True
        Me.LabelWarnNoPrvlg.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWarnNoPrvlg.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelWarnNoPrvlg.Location = New System.Drawing.Point(93, 21)
        Me.LabelWarnNoPrvlg.Name = "LabelWarnNoPrvlg"
        Me.LabelWarnNoPrvlg.Size = New System.Drawing.Size(77, 12)
        Me.LabelWarnNoPrvlg.TabIndex = 28
        Me.LabelWarnNoPrvlg.Text = "(no privileges)"
        '
        'LabelElevatRecomand
        '
        Me.LabelElevatRecomand.AutoSize = True
        Me.LabelElevatRecomand.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelElevatRecomand.ForeColor = System.Drawing.Color.Gray
        Me.LabelElevatRecomand.Location = New System.Drawing.Point(321, 32)
        Me.LabelElevatRecomand.Name = "LabelElevatRecomand"
        Me.LabelElevatRecomand.Size = New System.Drawing.Size(83, 12)
        Me.LabelElevatRecomand.TabIndex = 27
        Me.LabelElevatRecomand.Text = "(recommended)"
        '
        'CheckBoxSetAdmin
        '
        Me.CheckBoxSetAdmin.AutoSize = True
        Me.CheckBoxSetAdmin.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxSetAdmin.Location = New System.Drawing.Point(208, 19)
        Me.CheckBoxSetAdmin.Name = "CheckBoxSetAdmin"
        Me.CheckBoxSetAdmin.Size = New System.Drawing.Size(114, 17)
        Me.CheckBoxSetAdmin.TabIndex = 25
        Me.CheckBoxSetAdmin.Text = "Elevated Rights"
        Me.CheckBoxSetAdmin.UseVisualStyleBackColor = True
        '
        'CheckBoxSetUser
        '
        Me.CheckBoxSetUser.AutoSize = True
        Me.CheckBoxSetUser.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxSetUser.Location = New System.Drawing.Point(9, 19)
        Me.CheckBoxSetUser.Name = "CheckBoxSetUser"
        Me.CheckBoxSetUser.Size = New System.Drawing.Size(91, 17)
        Me.CheckBoxSetUser.TabIndex = 24
        Me.CheckBoxSetUser.Text = "User Rights"
        Me.CheckBoxSetUser.UseVisualStyleBackColor = True
        '
        'LabelSWWin
        '
        Me.LabelSWWin.AutoSize = True
        Me.LabelSWWin.BackColor = System.Drawing.Color.Transparent
        Me.LabelSWWin.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSWWin.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelSWWin.Location = New System.Drawing.Point(141, 1)
        Me.LabelSWWin.Name = "LabelSWWin"
        Me.LabelSWWin.Size = New System.Drawing.Size(135, 12)
        Me.LabelSWWin.TabIndex = 23
        Me.LabelSWWin.Text = "Start With Windows using:"
        '
        'PanelAutoSHTD
        '
        Me.PanelAutoSHTD.BackColor = System.Drawing.Color.Transparent
        Me.PanelAutoSHTD.Controls.Add(Me.CBoxSettRestrictConfirmation)
        Me.PanelAutoSHTD.Controls.Add(Me.DTPickerINtime)
        Me.PanelAutoSHTD.Controls.Add(Me.DTimPickerSHDatTime)
        Me.PanelAutoSHTD.Controls.Add(Me.LabelSettingsSetASDinTim)
        Me.PanelAutoSHTD.Controls.Add(Me.LabelSettASDTatTime)
        Me.PanelAutoSHTD.Controls.Add(Me.CBoxSettShowConfirmation)
        Me.PanelAutoSHTD.Controls.Add(Me.PanelSettShDownAll)
        Me.PanelAutoSHTD.Controls.Add(Me.CBoxRepeat)
        Me.PanelAutoSHTD.Controls.Add(Me.LabelITTM)
        Me.PanelAutoSHTD.Controls.Add(Me.LabelATTim)
        Me.PanelAutoSHTD.Controls.Add(Me.LabelMainTitleASD)
        Me.PanelAutoSHTD.Location = New System.Drawing.Point(6, 76)
        Me.PanelAutoSHTD.Name = "PanelAutoSHTD"
        Me.PanelAutoSHTD.Size = New System.Drawing.Size(418, 130)
        Me.PanelAutoSHTD.TabIndex = 25
        '
        'CBoxSettRestrictConfirmation
        '
        Me.CBoxSettRestrictConfirmation.AutoSize = True
        Me.CBoxSettRestrictConfirmation.ForeColor = System.Drawing.Color.Silver
        Me.CBoxSettRestrictConfirmation.Location = New System.Drawing.Point(174, 106)
        Me.CBoxSettRestrictConfirmation.Name = "CBoxSettRestrictConfirmation"
        Me.CBoxSettRestrictConfirmation.Size = New System.Drawing.Size(221, 17)
        Me.CBoxSettRestrictConfirmation.TabIndex = 36
        Me.CBoxSettRestrictConfirmation.Text = "Show Confirmation On Sleep Only"
        Me.CBoxSettRestrictConfirmation.UseVisualStyleBackColor = True
        '
        'DTPickerINtime
        '
        Me.DTPickerINtime.BackColor = System.Drawing.Color.Transparent
        Me.DTPickerINtime.BackDisabledColor = System.Drawing.Color.Transparent
        Me.DTPickerINtime.CustomFormat = "HH:mm"
        Me.DTPickerINtime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPickerINtime.ForeColor = System.Drawing.Color.Silver
        Me.DTPickerINtime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPickerINtime.Location = New System.Drawing.Point(190, 65)
        Me.DTPickerINtime.Name = "DTPickerINtime"
        Me.DTPickerINtime.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTPickerINtime.ShowUpDown = True
        Me.DTPickerINtime.Size = New System.Drawing.Size(62, 23)
        Me.DTPickerINtime.TabIndex = 35
        '
        'DTimPickerSHDatTime
        '
        Me.DTimPickerSHDatTime.BackColor = System.Drawing.Color.Transparent
        Me.DTimPickerSHDatTime.BackDisabledColor = System.Drawing.Color.Transparent
        Me.DTimPickerSHDatTime.CustomFormat = "HH:mm"
        Me.DTimPickerSHDatTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTimPickerSHDatTime.ForeColor = System.Drawing.Color.Silver
        Me.DTimPickerSHDatTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTimPickerSHDatTime.Location = New System.Drawing.Point(190, 26)
        Me.DTimPickerSHDatTime.Name = "DTimPickerSHDatTime"
        Me.DTimPickerSHDatTime.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTimPickerSHDatTime.ShowUpDown = True
        Me.DTimPickerSHDatTime.Size = New System.Drawing.Size(62, 23)
        Me.DTimPickerSHDatTime.TabIndex = 34
        '
        'LabelSettingsSetASDinTim
        '
        Me.LabelSettingsSetASDinTim.AutoSize = True
        Me.LabelSettingsSetASDinTim.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelSettingsSetASDinTim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSettingsSetASDinTim.Location = New System.Drawing.Point(256, 65)
        Me.LabelSettingsSetASDinTim.MaximumSize = New System.Drawing.Size(75, 23)
        Me.LabelSettingsSetASDinTim.MinimumSize = New System.Drawing.Size(75, 23)
        Me.LabelSettingsSetASDinTim.Name = "LabelSettingsSetASDinTim"
        Me.LabelSettingsSetASDinTim.Size = New System.Drawing.Size(75, 23)
        Me.LabelSettingsSetASDinTim.TabIndex = 33
        Me.LabelSettingsSetASDinTim.Text = "Set Timer"
        Me.LabelSettingsSetASDinTim.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSettASDTatTime
        '
        Me.LabelSettASDTatTime.AutoSize = True
        Me.LabelSettASDTatTime.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelSettASDTatTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSettASDTatTime.Location = New System.Drawing.Point(256, 26)
        Me.LabelSettASDTatTime.MaximumSize = New System.Drawing.Size(75, 23)
        Me.LabelSettASDTatTime.MinimumSize = New System.Drawing.Size(75, 23)
        Me.LabelSettASDTatTime.Name = "LabelSettASDTatTime"
        Me.LabelSettASDTatTime.Size = New System.Drawing.Size(75, 23)
        Me.LabelSettASDTatTime.TabIndex = 32
        Me.LabelSettASDTatTime.Text = "Set Timer"
        Me.LabelSettASDTatTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBoxSettShowConfirmation
        '
        Me.CBoxSettShowConfirmation.AutoSize = True
        Me.CBoxSettShowConfirmation.ForeColor = System.Drawing.Color.Silver
        Me.CBoxSettShowConfirmation.Location = New System.Drawing.Point(23, 106)
        Me.CBoxSettShowConfirmation.Name = "CBoxSettShowConfirmation"
        Me.CBoxSettShowConfirmation.Size = New System.Drawing.Size(116, 17)
        Me.CBoxSettShowConfirmation.TabIndex = 31
        Me.CBoxSettShowConfirmation.Text = "Always Confirm"
        Me.CBoxSettShowConfirmation.UseVisualStyleBackColor = True
        '
        'PanelSettShDownAll
        '
        Me.PanelSettShDownAll.Controls.Add(Me.CBoxShutdown)
        Me.PanelSettShDownAll.Controls.Add(Me.CBoxRestart)
        Me.PanelSettShDownAll.Controls.Add(Me.CBoxHibernate)
        Me.PanelSettShDownAll.Controls.Add(Me.CBoxSleep)
        Me.PanelSettShDownAll.Location = New System.Drawing.Point(4, 16)
        Me.PanelSettShDownAll.Name = "PanelSettShDownAll"
        Me.PanelSettShDownAll.Size = New System.Drawing.Size(104, 81)
        Me.PanelSettShDownAll.TabIndex = 30
        '
        'CBoxShutdown
        '
        Me.CBoxShutdown.AutoSize = True
        Me.CBoxShutdown.BackColor = System.Drawing.Color.Transparent
        Me.CBoxShutdown.ForeColor = System.Drawing.Color.Silver
        Me.CBoxShutdown.Location = New System.Drawing.Point(3, 3)
        Me.CBoxShutdown.Name = "CBoxShutdown"
        Me.CBoxShutdown.Size = New System.Drawing.Size(86, 17)
        Me.CBoxShutdown.TabIndex = 19
        Me.CBoxShutdown.Text = "Shut down"
        Me.CBoxShutdown.UseVisualStyleBackColor = False
        '
        'CBoxRestart
        '
        Me.CBoxRestart.AutoSize = True
        Me.CBoxRestart.BackColor = System.Drawing.Color.Transparent
        Me.CBoxRestart.ForeColor = System.Drawing.Color.Silver
        Me.CBoxRestart.Location = New System.Drawing.Point(3, 23)
        Me.CBoxRestart.Name = "CBoxRestart"
        Me.CBoxRestart.Size = New System.Drawing.Size(67, 17)
        Me.CBoxRestart.TabIndex = 20
        Me.CBoxRestart.Text = "Restart"
        Me.CBoxRestart.UseVisualStyleBackColor = False
        '
        'CBoxHibernate
        '
        Me.CBoxHibernate.AutoSize = True
        Me.CBoxHibernate.BackColor = System.Drawing.Color.Transparent
        Me.CBoxHibernate.ForeColor = System.Drawing.Color.Silver
        Me.CBoxHibernate.Location = New System.Drawing.Point(3, 43)
        Me.CBoxHibernate.Name = "CBoxHibernate"
        Me.CBoxHibernate.Size = New System.Drawing.Size(81, 17)
        Me.CBoxHibernate.TabIndex = 21
        Me.CBoxHibernate.Text = "Hibernate"
        Me.CBoxHibernate.UseVisualStyleBackColor = False
        '
        'CBoxSleep
        '
        Me.CBoxSleep.AutoSize = True
        Me.CBoxSleep.BackColor = System.Drawing.Color.Transparent
        Me.CBoxSleep.ForeColor = System.Drawing.Color.Silver
        Me.CBoxSleep.Location = New System.Drawing.Point(3, 63)
        Me.CBoxSleep.Name = "CBoxSleep"
        Me.CBoxSleep.Size = New System.Drawing.Size(58, 17)
        Me.CBoxSleep.TabIndex = 22
        Me.CBoxSleep.Text = "Sleep"
        Me.CBoxSleep.UseVisualStyleBackColor = False
        '
        'CBoxRepeat
        '
        Me.CBoxRepeat.AutoSize = True
        Me.CBoxRepeat.BackColor = System.Drawing.Color.Transparent
        Me.CBoxRepeat.ForeColor = System.Drawing.Color.Silver
        Me.CBoxRepeat.Location = New System.Drawing.Point(344, 29)
        Me.CBoxRepeat.Name = "CBoxRepeat"
        Me.CBoxRepeat.Size = New System.Drawing.Size(66, 17)
        Me.CBoxRepeat.TabIndex = 29
        Me.CBoxRepeat.Text = "Repeat"
        Me.CBoxRepeat.UseVisualStyleBackColor = False
        '
        'LabelITTM
        '
        Me.LabelITTM.AutoSize = True
        Me.LabelITTM.BackColor = System.Drawing.Color.Transparent
        Me.LabelITTM.ForeColor = System.Drawing.Color.White
        Me.LabelITTM.Location = New System.Drawing.Point(114, 70)
        Me.LabelITTM.Name = "LabelITTM"
        Me.LabelITTM.Size = New System.Drawing.Size(77, 13)
        Me.LabelITTM.TabIndex = 24
        Me.LabelITTM.Text = "In this time:"
        '
        'LabelATTim
        '
        Me.LabelATTim.AutoSize = True
        Me.LabelATTim.BackColor = System.Drawing.Color.Transparent
        Me.LabelATTim.ForeColor = System.Drawing.Color.White
        Me.LabelATTim.Location = New System.Drawing.Point(114, 31)
        Me.LabelATTim.Name = "LabelATTim"
        Me.LabelATTim.Size = New System.Drawing.Size(77, 13)
        Me.LabelATTim.TabIndex = 23
        Me.LabelATTim.Text = "At this time:"
        '
        'LabelMainTitleASD
        '
        Me.LabelMainTitleASD.AutoSize = True
        Me.LabelMainTitleASD.BackColor = System.Drawing.Color.Transparent
        Me.LabelMainTitleASD.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMainTitleASD.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelMainTitleASD.Location = New System.Drawing.Point(158, 1)
        Me.LabelMainTitleASD.Name = "LabelMainTitleASD"
        Me.LabelMainTitleASD.Size = New System.Drawing.Size(100, 12)
        Me.LabelMainTitleASD.TabIndex = 18
        Me.LabelMainTitleASD.Text = "Set Auto Shutdown"
        '
        'PanelNetCard
        '
        Me.PanelNetCard.BackColor = System.Drawing.Color.Transparent
        Me.PanelNetCard.Controls.Add(Me.ButtonSettNetAdapter)
        Me.PanelNetCard.Controls.Add(Me.LabelNetAdp)
        Me.PanelNetCard.Controls.Add(Me.LabelwarnSelAdap)
        Me.PanelNetCard.Controls.Add(Me.CBoxSettingsNetAdap)
        Me.PanelNetCard.Location = New System.Drawing.Point(6, 12)
        Me.PanelNetCard.Name = "PanelNetCard"
        Me.PanelNetCard.Size = New System.Drawing.Size(418, 60)
        Me.PanelNetCard.TabIndex = 24
        '
        'ButtonSettNetAdapter
        '
        Me.ButtonSettNetAdapter.AutoSize = True
        Me.ButtonSettNetAdapter.Location = New System.Drawing.Point(43, 18)
        Me.ButtonSettNetAdapter.MaximumSize = New System.Drawing.Size(332, 23)
        Me.ButtonSettNetAdapter.MinimumSize = New System.Drawing.Size(332, 23)
        Me.ButtonSettNetAdapter.Name = "ButtonSettNetAdapter"
        Me.ButtonSettNetAdapter.Size = New System.Drawing.Size(332, 23)
        Me.ButtonSettNetAdapter.TabIndex = 8
        Me.ButtonSettNetAdapter.Text = "--------"
        Me.ButtonSettNetAdapter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNetAdp
        '
        Me.LabelNetAdp.AutoSize = True
        Me.LabelNetAdp.BackColor = System.Drawing.Color.Transparent
        Me.LabelNetAdp.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNetAdp.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelNetAdp.Location = New System.Drawing.Point(146, 1)
        Me.LabelNetAdp.Name = "LabelNetAdp"
        Me.LabelNetAdp.Size = New System.Drawing.Size(124, 12)
        Me.LabelNetAdp.TabIndex = 5
        Me.LabelNetAdp.Text = "Select Network Adapter"
        '
        'LabelwarnSelAdap
        '
        Me.LabelwarnSelAdap.AutoSize = True
        Me.LabelwarnSelAdap.BackColor = System.Drawing.Color.Transparent
        Me.LabelwarnSelAdap.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelwarnSelAdap.ForeColor = System.Drawing.Color.Gray
        Me.LabelwarnSelAdap.Location = New System.Drawing.Point(24, 44)
        Me.LabelwarnSelAdap.Name = "LabelwarnSelAdap"
        Me.LabelwarnSelAdap.Size = New System.Drawing.Size(371, 12)
        Me.LabelwarnSelAdap.TabIndex = 6
        Me.LabelwarnSelAdap.Text = "(selected card will display the download/upload speed && traffic in sidebar)"
        '
        'CBoxSettingsNetAdap
        '
        Me.CBoxSettingsNetAdap.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.CBoxSettingsNetAdap.ForeColor = System.Drawing.Color.Gainsboro
        Me.CBoxSettingsNetAdap.FormattingEnabled = True
        Me.CBoxSettingsNetAdap.Location = New System.Drawing.Point(43, 20)
        Me.CBoxSettingsNetAdap.Name = "CBoxSettingsNetAdap"
        Me.CBoxSettingsNetAdap.Size = New System.Drawing.Size(330, 21)
        Me.CBoxSettingsNetAdap.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Maroon
        Me.PictureBox1.Location = New System.Drawing.Point(430, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 420)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'TabPageAbout
        '
        Me.TabPageAbout.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageAbout.Controls.Add(Me.PanelABTPortRTBs)
        Me.TabPageAbout.Controls.Add(Me.PanelABTPayPal)
        Me.TabPageAbout.Controls.Add(Me.PanelABTwithBtns)
        Me.TabPageAbout.Controls.Add(Me.LabelAbtWhatnew)
        Me.TabPageAbout.Controls.Add(Me.PanelABTVersions)
        Me.TabPageAbout.ForeColor = System.Drawing.Color.White
        Me.TabPageAbout.Location = New System.Drawing.Point(4, 29)
        Me.TabPageAbout.Name = "TabPageAbout"
        Me.TabPageAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAbout.Size = New System.Drawing.Size(862, 437)
        Me.TabPageAbout.TabIndex = 7
        Me.TabPageAbout.Text = "About"
        '
        'PanelABTPortRTBs
        '
        Me.PanelABTPortRTBs.BackColor = System.Drawing.Color.Transparent
        Me.PanelABTPortRTBs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelABTPortRTBs.Controls.Add(Me.RTBABTNewVersLog)
        Me.PanelABTPortRTBs.Controls.Add(Me.RichTextBoxAbtOldCHLG)
        Me.PanelABTPortRTBs.Location = New System.Drawing.Point(0, 70)
        Me.PanelABTPortRTBs.Name = "PanelABTPortRTBs"
        Me.PanelABTPortRTBs.Size = New System.Drawing.Size(592, 365)
        Me.PanelABTPortRTBs.TabIndex = 5
        '
        'RTBABTNewVersLog
        '
        Me.RTBABTNewVersLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.RTBABTNewVersLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTBABTNewVersLog.ForeColor = System.Drawing.Color.Gainsboro
        Me.RTBABTNewVersLog.Location = New System.Drawing.Point(9, 4)
        Me.RTBABTNewVersLog.MaximumSize = New System.Drawing.Size(572, 355)
        Me.RTBABTNewVersLog.MinimumSize = New System.Drawing.Size(100, 100)
        Me.RTBABTNewVersLog.Name = "RTBABTNewVersLog"
        Me.RTBABTNewVersLog.ReadOnly = True
        Me.RTBABTNewVersLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RTBABTNewVersLog.Size = New System.Drawing.Size(572, 355)
        Me.RTBABTNewVersLog.TabIndex = 2
        Me.RTBABTNewVersLog.Text = ""
        '
        'RichTextBoxAbtOldCHLG
        '
        Me.RichTextBoxAbtOldCHLG.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.RichTextBoxAbtOldCHLG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxAbtOldCHLG.ForeColor = System.Drawing.Color.Gainsboro
        Me.RichTextBoxAbtOldCHLG.Location = New System.Drawing.Point(9, 4)
        Me.RichTextBoxAbtOldCHLG.MaximumSize = New System.Drawing.Size(572, 355)
        Me.RichTextBoxAbtOldCHLG.MinimumSize = New System.Drawing.Size(572, 355)
        Me.RichTextBoxAbtOldCHLG.Name = "RichTextBoxAbtOldCHLG"
        Me.RichTextBoxAbtOldCHLG.ReadOnly = True
        Me.RichTextBoxAbtOldCHLG.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBoxAbtOldCHLG.Size = New System.Drawing.Size(572, 355)
        Me.RichTextBoxAbtOldCHLG.TabIndex = 1
        Me.RichTextBoxAbtOldCHLG.Text = resources.GetString("RichTextBoxAbtOldCHLG.Text")
        '
        'PanelABTPayPal
        '
        Me.PanelABTPayPal.BackColor = System.Drawing.Color.Transparent
        Me.PanelABTPayPal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelABTPayPal.Controls.Add(Me.LabelABTAuthorGroup)
        Me.PanelABTPayPal.Controls.Add(Me.LabelABTSayThanks)
        Me.PanelABTPayPal.Controls.Add(Me.ButtonABTMaxDonation)
        Me.PanelABTPayPal.Controls.Add(Me.ButtonABTMidleDonation)
        Me.PanelABTPayPal.Controls.Add(Me.ButtonABTMinimumDonation)
        Me.PanelABTPayPal.Controls.Add(Me.LBLFreeDon)
        Me.PanelABTPayPal.Location = New System.Drawing.Point(601, 255)
        Me.PanelABTPayPal.Name = "PanelABTPayPal"
        Me.PanelABTPayPal.Size = New System.Drawing.Size(250, 171)
        Me.PanelABTPayPal.TabIndex = 4
        '
        'LabelABTAuthorGroup
        '
        Me.LabelABTAuthorGroup.AutoSize = True
        Me.LabelABTAuthorGroup.Font = New System.Drawing.Font("Lucida Handwriting", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelABTAuthorGroup.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelABTAuthorGroup.Location = New System.Drawing.Point(117, 154)
        Me.LabelABTAuthorGroup.Name = "LabelABTAuthorGroup"
        Me.LabelABTAuthorGroup.Size = New System.Drawing.Size(62, 14)
        Me.LabelABTAuthorGroup.TabIndex = 8
        Me.LabelABTAuthorGroup.Text = "VelvaNo Group"
        '
        'LabelABTSayThanks
        '
        Me.LabelABTSayThanks.AutoSize = True
        Me.LabelABTSayThanks.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelABTSayThanks.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelABTSayThanks.Location = New System.Drawing.Point(69, 139)
        Me.LabelABTSayThanks.Name = "LabelABTSayThanks"
        Me.LabelABTSayThanks.Size = New System.Drawing.Size(59, 14)
        Me.LabelABTSayThanks.TabIndex = 7
        Me.LabelABTSayThanks.Text = "Thank you,"
        '
        'ButtonABTMaxDonation
        '
        Me.ButtonABTMaxDonation.BackgroundImage = CType(resources.GetObject("ButtonABTMaxDonation.BackgroundImage"), System.Drawing.Image)
        Me.ButtonABTMaxDonation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonABTMaxDonation.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.ButtonABTMaxDonation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.ButtonABTMaxDonation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.ButtonABTMaxDonation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonABTMaxDonation.Location = New System.Drawing.Point(90, 114)
        Me.ButtonABTMaxDonation.Name = "ButtonABTMaxDonation"
        Me.ButtonABTMaxDonation.Size = New System.Drawing.Size(70, 16)
        Me.ButtonABTMaxDonation.TabIndex = 6
        Me.ButtonABTMaxDonation.UseVisualStyleBackColor = True
        '
        'ButtonABTMidleDonation
        '
        Me.ButtonABTMidleDonation.BackgroundImage = CType(resources.GetObject("ButtonABTMidleDonation.BackgroundImage"), System.Drawing.Image)
        Me.ButtonABTMidleDonation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonABTMidleDonation.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.ButtonABTMidleDonation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.ButtonABTMidleDonation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.ButtonABTMidleDonation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonABTMidleDonation.Location = New System.Drawing.Point(90, 85)
        Me.ButtonABTMidleDonation.Name = "ButtonABTMidleDonation"
        Me.ButtonABTMidleDonation.Size = New System.Drawing.Size(70, 16)
        Me.ButtonABTMidleDonation.TabIndex = 5
        Me.ButtonABTMidleDonation.UseVisualStyleBackColor = True
        '
        'ButtonABTMinimumDonation
        '
        Me.ButtonABTMinimumDonation.BackgroundImage = CType(resources.GetObject("ButtonABTMinimumDonation.BackgroundImage"), System.Drawing.Image)
        Me.ButtonABTMinimumDonation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonABTMinimumDonation.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonABTMinimumDonation.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.ButtonABTMinimumDonation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.ButtonABTMinimumDonation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.ButtonABTMinimumDonation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonABTMinimumDonation.Location = New System.Drawing.Point(90, 56)
        Me.ButtonABTMinimumDonation.Name = "ButtonABTMinimumDonation"
        Me.ButtonABTMinimumDonation.Size = New System.Drawing.Size(70, 16)
        Me.ButtonABTMinimumDonation.TabIndex = 4
        Me.ButtonABTMinimumDonation.UseVisualStyleBackColor = True
        '
        'LBLFreeDon
        '
        Me.LBLFreeDon.AutoSize = True
        Me.LBLFreeDon.ForeColor = System.Drawing.Color.DarkGray
        Me.LBLFreeDon.Location = New System.Drawing.Point(0, 3)
        Me.LBLFreeDon.MaximumSize = New System.Drawing.Size(248, 39)
        Me.LBLFreeDon.MinimumSize = New System.Drawing.Size(248, 26)
        Me.LBLFreeDon.Name = "LBLFreeDon"
        Me.LBLFreeDon.Size = New System.Drawing.Size(248, 39)
    End Sub

End Class
End Namespace
