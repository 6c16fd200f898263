Imports System
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports System.Security.AccessControl
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.Management
Imports OpenHardwareMonitor
Imports OpenHardwareMonitor.Hardware

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(W8_Main_Info))

        '
        'LBLFreeDon
        '
        Me.LBLFreeDon.TabIndex = 0
        Me.LBLFreeDon.Text = "FREE donation suggested if you like the program and wish to support its future de" & _
            "velopment"
        Me.LBLFreeDon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelABTwithBtns
        '
        Me.PanelABTwithBtns.BackColor = System.Drawing.Color.Transparent
        Me.PanelABTwithBtns.Controls.Add(Me.LabelABTGoHomePage)
        Me.PanelABTwithBtns.Controls.Add(Me.LabelABTDownAndInst)
        Me.PanelABTwithBtns.Controls.Add(Me.LabelABTOnlyDown)
        Me.PanelABTwithBtns.Controls.Add(Me.LabelABTChkUpdt)
        Me.PanelABTwithBtns.Location = New System.Drawing.Point(601, 67)
        Me.PanelABTwithBtns.Name = "PanelABTwithBtns"
        Me.PanelABTwithBtns.Size = New System.Drawing.Size(250, 126)
        Me.PanelABTwithBtns.TabIndex = 3
        '
        'LabelABTGoHomePage
        '
        Me.LabelABTGoHomePage.AutoSize = True
        Me.LabelABTGoHomePage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelABTGoHomePage.ForeColor = System.Drawing.Color.Turquoise
        Me.LabelABTGoHomePage.Location = New System.Drawing.Point(25, 99)
        Me.LabelABTGoHomePage.MaximumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTGoHomePage.MinimumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTGoHomePage.Name = "LabelABTGoHomePage"
        Me.LabelABTGoHomePage.Size = New System.Drawing.Size(200, 20)
        Me.LabelABTGoHomePage.TabIndex = 7
        Me.LabelABTGoHomePage.Text = "Visit Homepage"
        Me.LabelABTGoHomePage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelABTDownAndInst
        '
        Me.LabelABTDownAndInst.AutoSize = True
        Me.LabelABTDownAndInst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelABTDownAndInst.ForeColor = System.Drawing.Color.Turquoise
        Me.LabelABTDownAndInst.Location = New System.Drawing.Point(25, 67)
        Me.LabelABTDownAndInst.MaximumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTDownAndInst.MinimumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTDownAndInst.Name = "LabelABTDownAndInst"
        Me.LabelABTDownAndInst.Size = New System.Drawing.Size(200, 20)
        Me.LabelABTDownAndInst.TabIndex = 6
        Me.LabelABTDownAndInst.Text = "Download && Update"
        Me.LabelABTDownAndInst.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMinfo.SetToolTip(Me.LabelABTDownAndInst, "Automatic update" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(if new version available)")
        '
        'LabelABTOnlyDown
        '
        Me.LabelABTOnlyDown.AutoSize = True
        Me.LabelABTOnlyDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelABTOnlyDown.ForeColor = System.Drawing.Color.Turquoise
        Me.LabelABTOnlyDown.Location = New System.Drawing.Point(25, 35)
        Me.LabelABTOnlyDown.MaximumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTOnlyDown.MinimumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTOnlyDown.Name = "LabelABTOnlyDown"
        Me.LabelABTOnlyDown.Size = New System.Drawing.Size(200, 20)
        Me.LabelABTOnlyDown.TabIndex = 5
        Me.LabelABTOnlyDown.Text = "Download"
        Me.LabelABTOnlyDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipMinfo.SetToolTip(Me.LabelABTOnlyDown, "Manually download the last " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "program version")
        '
        'LabelABTChkUpdt
        '
        Me.LabelABTChkUpdt.AutoSize = True
        Me.LabelABTChkUpdt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelABTChkUpdt.ForeColor = System.Drawing.Color.Turquoise
        Me.LabelABTChkUpdt.Location = New System.Drawing.Point(25, 3)
        Me.LabelABTChkUpdt.MaximumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTChkUpdt.MinimumSize = New System.Drawing.Size(200, 20)
        Me.LabelABTChkUpdt.Name = "LabelABTChkUpdt"
        Me.LabelABTChkUpdt.Size = New System.Drawing.Size(200, 20)
        Me.LabelABTChkUpdt.TabIndex = 4
        Me.LabelABTChkUpdt.Text = "Check for update"
        Me.LabelABTChkUpdt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAbtWhatnew
        '
        Me.LabelAbtWhatnew.AutoSize = True
        Me.LabelAbtWhatnew.BackColor = System.Drawing.Color.Transparent
        Me.LabelAbtWhatnew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAbtWhatnew.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LabelAbtWhatnew.Location = New System.Drawing.Point(9, 50)
        Me.LabelAbtWhatnew.Name = "LabelAbtWhatnew"
        Me.LabelAbtWhatnew.Size = New System.Drawing.Size(77, 13)
        Me.LabelAbtWhatnew.TabIndex = 2
        Me.LabelAbtWhatnew.Text = "What's new:"
        '
        'PanelABTVersions
        '
        Me.PanelABTVersions.BackColor = System.Drawing.Color.Transparent
        Me.PanelABTVersions.Controls.Add(Me.LabelInformHowDownload)
        Me.PanelABTVersions.Controls.Add(Me.LabelABTLastAvailableVersion)
        Me.PanelABTVersions.Controls.Add(Me.LabelABTMachineVersion)
        Me.PanelABTVersions.Location = New System.Drawing.Point(206, 5)
        Me.PanelABTVersions.Name = "PanelABTVersions"
        Me.PanelABTVersions.Size = New System.Drawing.Size(450, 60)
        Me.PanelABTVersions.TabIndex = 1
        '
        'LabelInformHowDownload
        '
        Me.LabelInformHowDownload.AutoSize = True
        Me.LabelInformHowDownload.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInformHowDownload.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelInformHowDownload.Location = New System.Drawing.Point(11, 45)
        Me.LabelInformHowDownload.Name = "LabelInformHowDownload"
        Me.LabelInformHowDownload.Size = New System.Drawing.Size(428, 12)
        Me.LabelInformHowDownload.TabIndex = 2
        Me.LabelInformHowDownload.Text = "Note:  If you need to download the last version from its homepage, press ""Downlo" & _
            "ad"""
        Me.LabelInformHowDownload.Visible = False
        '
        'LabelABTLastAvailableVersion
        '
        Me.LabelABTLastAvailableVersion.AutoSize = True
        Me.LabelABTLastAvailableVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelABTLastAvailableVersion.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelABTLastAvailableVersion.Location = New System.Drawing.Point(5, 29)
        Me.LabelABTLastAvailableVersion.MaximumSize = New System.Drawing.Size(440, 13)
        Me.LabelABTLastAvailableVersion.MinimumSize = New System.Drawing.Size(440, 13)
        Me.LabelABTLastAvailableVersion.Name = "LabelABTLastAvailableVersion"
        Me.LabelABTLastAvailableVersion.Size = New System.Drawing.Size(440, 13)
        Me.LabelABTLastAvailableVersion.TabIndex = 1
        Me.LabelABTLastAvailableVersion.Text = "You are using the latest version"
        Me.LabelABTLastAvailableVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelABTMachineVersion
        '
        Me.LabelABTMachineVersion.AutoSize = True
        Me.LabelABTMachineVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelABTMachineVersion.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelABTMachineVersion.Location = New System.Drawing.Point(5, 9)
        Me.LabelABTMachineVersion.MaximumSize = New System.Drawing.Size(440, 13)
        Me.LabelABTMachineVersion.MinimumSize = New System.Drawing.Size(440, 13)
        Me.LabelABTMachineVersion.Name = "LabelABTMachineVersion"
        Me.LabelABTMachineVersion.Size = New System.Drawing.Size(440, 13)
        Me.LabelABTMachineVersion.TabIndex = 0
        Me.LabelABTMachineVersion.Text = "W8 Sidebar version on this computer : v.7.5"
        Me.LabelABTMachineVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'W8_Main_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(890, 500)
        Me.Controls.Add(Me.LabelPoweredbyVelvaNo)
        Me.Controls.Add(Me.MyBaseTransparentControl)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(890, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(890, 500)
        Me.Name = "W8_Main_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "W8 Tools"
        Me.CtextMStripTSK.ResumeLayout(False)
        Me.MyBaseTransparentControl.ResumeLayout(False)
        Me.MyBaseTransparentControl.PerformLayout()
        Me.TabMainInfo.ResumeLayout(False)
        Me.TabPageNetwork.ResumeLayout(False)
        Me.TabPageNetwork.PerformLayout()
        Me.TabPageSysInfos.ResumeLayout(False)
        Me.TabPageSysInfos.PerformLayout()
        Me.PanelSysInfoWaitStopSearch.ResumeLayout(False)
        Me.PanelSysInfoWaitStopSearch.PerformLayout()
        Me.TabControlSystemInfo.ResumeLayout(False)
        Me.tabHardware.ResumeLayout(False)
        Me.tabHardware.PerformLayout()
        Me.tabStorage.ResumeLayout(False)
        Me.tabStorage.PerformLayout()
        Me.tabMemory.ResumeLayout(False)
        Me.tabMemory.PerformLayout()
        Me.tabNetwork.ResumeLayout(False)
        Me.tabNetwork.PerformLayout()
        Me.tabSystemInfo.ResumeLayout(False)
        Me.tabSystemInfo.PerformLayout()
        Me.tabUserAccount.ResumeLayout(False)
        Me.tabUserAccount.PerformLayout()
        Me.tabDeveloper.ResumeLayout(False)
        Me.tabDeveloper.PerformLayout()
        Me.TabPageReminder.ResumeLayout(False)
        Me.TabPageReminder.PerformLayout()
        Me.PanelRemSetNewTsk.ResumeLayout(False)
        Me.PanelRemSetNewTsk.PerformLayout()
        Me.PanelDateTimeNOW.ResumeLayout(False)
        Me.PanelDateTimeNOW.PerformLayout()
        Me.PanelFinalizeTask.ResumeLayout(False)
        Me.PanelFinalizeTask.PerformLayout()
        Me.PanelSetTskActions.ResumeLayout(False)
        Me.PanelSetTskActions.PerformLayout()
        Me.PanelSetTskMonthly.ResumeLayout(False)
        Me.PanelSetTskMonthly.PerformLayout()
        Me.PanelSetTskWeekky.ResumeLayout(False)
        Me.PanelSetTskWeekky.PerformLayout()
        Me.PanelREMPortDTPs.ResumeLayout(False)
        Me.PanelREMPortDTPs.PerformLayout()
        Me.PanelRemCBxKindOf.ResumeLayout(False)
        Me.PanelRemCBxKindOf.PerformLayout()
        CType(Me.DGVTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPageSettings.ResumeLayout(False)
        Me.TabPageSettings.PerformLayout()
        Me.PanelSettFunctionality.ResumeLayout(False)
        Me.PanelSettFunctionality.PerformLayout()
        Me.PanelSetAppearance.ResumeLayout(False)
        Me.PanelSetAppearance.PerformLayout()
        Me.PanelSettingsOfVisiblePanels.ResumeLayout(False)
        Me.PanelSettingsOfVisiblePanels.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSetMiscellaneous.ResumeLayout(False)
        Me.PanelSetMiscellaneous.PerformLayout()
        CType(Me.NumUpDownSetRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelStartWith.ResumeLayout(False)
        Me.PanelStartWith.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAutoSHTD.ResumeLayout(False)
        Me.PanelAutoSHTD.PerformLayout()
        Me.PanelSettShDownAll.ResumeLayout(False)
        Me.PanelSettShDownAll.PerformLayout()
        Me.PanelNetCard.ResumeLayout(False)
        Me.PanelNetCard.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAbout.ResumeLayout(False)
        Me.TabPageAbout.PerformLayout()
        Me.PanelABTPortRTBs.ResumeLayout(False)
        Me.PanelABTPayPal.ResumeLayout(False)
        Me.PanelABTPayPal.PerformLayout()
        Me.PanelABTwithBtns.ResumeLayout(False)
        Me.PanelABTwithBtns.PerformLayout()
        Me.PanelABTVersions.ResumeLayout(False)
        Me.PanelABTVersions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
