Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CkBxAugust.Location = New System.Drawing.Point(156, 62)
        Me.CkBxAugust.Name = "CkBxAugust"
        Me.CkBxAugust.Size = New System.Drawing.Size(65, 17)
        Me.CkBxAugust.TabIndex = 10
        Me.CkBxAugust.Text = "August"
        Me.CkBxAugust.UseVisualStyleBackColor = True
        '
        'CkBxJuly
        '
        Me.CkBxJuly.AutoSize = True
        Me.CkBxJuly.ForeColor = System.Drawing.Color.Silver
        Me.CkBxJuly.Location = New System.Drawing.Point(156, 43)
        Me.CkBxJuly.Name = "CkBxJuly"
        Me.CkBxJuly.Size = New System.Drawing.Size(48, 17)
        Me.CkBxJuly.TabIndex = 9
        Me.CkBxJuly.Text = "July"
        Me.CkBxJuly.UseVisualStyleBackColor = True
        '
        'CkBxJune
        '
        Me.CkBxJune.AutoSize = True
        Me.CkBxJune.ForeColor = System.Drawing.Color.Silver
        Me.CkBxJune.Location = New System.Drawing.Point(156, 24)
        Me.CkBxJune.Name = "CkBxJune"
        Me.CkBxJune.Size = New System.Drawing.Size(52, 17)
        Me.CkBxJune.TabIndex = 8
        Me.CkBxJune.Text = "June"
        Me.CkBxJune.UseVisualStyleBackColor = True
        '
        'CkBxMay
        '
        Me.CkBxMay.AutoSize = True
        Me.CkBxMay.ForeColor = System.Drawing.Color.Silver
        Me.CkBxMay.Location = New System.Drawing.Point(156, 5)
        Me.CkBxMay.Name = "CkBxMay"
        Me.CkBxMay.Size = New System.Drawing.Size(49, 17)
        Me.CkBxMay.TabIndex = 7
        Me.CkBxMay.Text = "May"
        Me.CkBxMay.UseVisualStyleBackColor = True
        '
        'CkBxApril
        '
        Me.CkBxApril.AutoSize = True
        Me.CkBxApril.ForeColor = System.Drawing.Color.Silver
        Me.CkBxApril.Location = New System.Drawing.Point(23, 62)
        Me.CkBxApril.Name = "CkBxApril"
        Me.CkBxApril.Size = New System.Drawing.Size(52, 17)
        Me.CkBxApril.TabIndex = 6
        Me.CkBxApril.Text = "April"
        Me.CkBxApril.UseVisualStyleBackColor = True
        '
        'CkBxMarch
        '
        Me.CkBxMarch.AutoSize = True
        Me.CkBxMarch.ForeColor = System.Drawing.Color.Silver
        Me.CkBxMarch.Location = New System.Drawing.Point(23, 43)
        Me.CkBxMarch.Name = "CkBxMarch"
        Me.CkBxMarch.Size = New System.Drawing.Size(60, 17)
        Me.CkBxMarch.TabIndex = 5
        Me.CkBxMarch.Text = "March"
        Me.CkBxMarch.UseVisualStyleBackColor = True
        '
        'CkBxFebruary
        '
        Me.CkBxFebruary.AutoSize = True
        Me.CkBxFebruary.ForeColor = System.Drawing.Color.Silver
        Me.CkBxFebruary.Location = New System.Drawing.Point(23, 24)
        Me.CkBxFebruary.Name = "CkBxFebruary"
        Me.CkBxFebruary.Size = New System.Drawing.Size(77, 17)
        Me.CkBxFebruary.TabIndex = 4
        Me.CkBxFebruary.Text = "February"
        Me.CkBxFebruary.UseVisualStyleBackColor = True
        '
        'CkBxJanuary
        '
        Me.CkBxJanuary.AutoSize = True
        Me.CkBxJanuary.ForeColor = System.Drawing.Color.Silver
        Me.CkBxJanuary.Location = New System.Drawing.Point(23, 5)
        Me.CkBxJanuary.Name = "CkBxJanuary"
        Me.CkBxJanuary.Size = New System.Drawing.Size(71, 17)
        Me.CkBxJanuary.TabIndex = 0
        Me.CkBxJanuary.Text = "January"
        Me.CkBxJanuary.UseVisualStyleBackColor = True
        '
        'PanelSetTskWeekky
        '
        Me.PanelSetTskWeekky.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxSunday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxSaturday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxFriday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxThursday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxWednesday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxTuesday)
        Me.PanelSetTskWeekky.Controls.Add(Me.CkBxMonday)
        Me.PanelSetTskWeekky.Location = New System.Drawing.Point(3, 115)
        Me.PanelSetTskWeekky.Name = "PanelSetTskWeekky"
        Me.PanelSetTskWeekky.Size = New System.Drawing.Size(388, 84)
        Me.PanelSetTskWeekky.TabIndex = 7
        '
        'CkBxSunday
        '
        Me.CkBxSunday.AutoSize = True
        Me.CkBxSunday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxSunday.Location = New System.Drawing.Point(254, 50)
        Me.CkBxSunday.Name = "CkBxSunday"
        Me.CkBxSunday.Size = New System.Drawing.Size(69, 17)
        Me.CkBxSunday.TabIndex = 6
        Me.CkBxSunday.Text = "Sunday"
        Me.CkBxSunday.UseVisualStyleBackColor = True
        '
        'CkBxSaturday
        '
        Me.CkBxSaturday.AutoSize = True
        Me.CkBxSaturday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxSaturday.Location = New System.Drawing.Point(154, 50)
        Me.CkBxSaturday.Name = "CkBxSaturday"
        Me.CkBxSaturday.Size = New System.Drawing.Size(78, 17)
        Me.CkBxSaturday.TabIndex = 5
        Me.CkBxSaturday.Text = "Saturday"
        Me.CkBxSaturday.UseVisualStyleBackColor = True
        '
        'CkBxFriday
        '
        Me.CkBxFriday.AutoSize = True
        Me.CkBxFriday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxFriday.Location = New System.Drawing.Point(71, 50)
        Me.CkBxFriday.Name = "CkBxFriday"
        Me.CkBxFriday.Size = New System.Drawing.Size(61, 17)
        Me.CkBxFriday.TabIndex = 4
        Me.CkBxFriday.Text = "Friday"
        Me.CkBxFriday.UseVisualStyleBackColor = True
        '
        'CkBxThursday
        '
        Me.CkBxThursday.AutoSize = True
        Me.CkBxThursday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxThursday.Location = New System.Drawing.Point(285, 18)
        Me.CkBxThursday.Name = "CkBxThursday"
        Me.CkBxThursday.Size = New System.Drawing.Size(79, 17)
        Me.CkBxThursday.TabIndex = 3
        Me.CkBxThursday.Text = "Thursday"
        Me.CkBxThursday.UseVisualStyleBackColor = True
        '
        'CkBxWednesday
        '
        Me.CkBxWednesday.AutoSize = True
        Me.CkBxWednesday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxWednesday.Location = New System.Drawing.Point(185, 18)
        Me.CkBxWednesday.Name = "CkBxWednesday"
        Me.CkBxWednesday.Size = New System.Drawing.Size(92, 17)
        Me.CkBxWednesday.TabIndex = 2
        Me.CkBxWednesday.Text = "Wednesday"
        Me.CkBxWednesday.UseVisualStyleBackColor = True
        '
        'CkBxTuesday
        '
        Me.CkBxTuesday.AutoSize = True
        Me.CkBxTuesday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxTuesday.Location = New System.Drawing.Point(103, 18)
        Me.CkBxTuesday.Name = "CkBxTuesday"
        Me.CkBxTuesday.Size = New System.Drawing.Size(74, 17)
        Me.CkBxTuesday.TabIndex = 1
        Me.CkBxTuesday.Text = "Tuesday"
        Me.CkBxTuesday.UseVisualStyleBackColor = True
        '
        'CkBxMonday
        '
        Me.CkBxMonday.AutoSize = True
        Me.CkBxMonday.ForeColor = System.Drawing.Color.Silver
        Me.CkBxMonday.Location = New System.Drawing.Point(25, 18)
        Me.CkBxMonday.Name = "CkBxMonday"
        Me.CkBxMonday.Size = New System.Drawing.Size(70, 17)
        Me.CkBxMonday.TabIndex = 0
        Me.CkBxMonday.Text = "Monday"
        Me.CkBxMonday.UseVisualStyleBackColor = True
        '
        'PanelREMPortDTPs
        '
        Me.PanelREMPortDTPs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelREMPortDTPs.Controls.Add(Me.DTPickerTskRepeater)
        Me.PanelREMPortDTPs.Controls.Add(Me.LabelREPhhmin)
        Me.PanelREMPortDTPs.Controls.Add(Me.CBXSetTskRepeat)
        Me.PanelREMPortDTPs.Controls.Add(Me.LabelSetTskDatum)
        Me.PanelREMPortDTPs.Controls.Add(Me.LabelSetTskDayM)
        Me.PanelREMPortDTPs.Controls.Add(Me.LabelSetTskTM)
        Me.PanelREMPortDTPs.Controls.Add(Me.DTPremDate)
        Me.PanelREMPortDTPs.Controls.Add(Me.DTPremDay)
        Me.PanelREMPortDTPs.Controls.Add(Me.DTPremTime)
        Me.PanelREMPortDTPs.Location = New System.Drawing.Point(103, 25)
        Me.PanelREMPortDTPs.Name = "PanelREMPortDTPs"
        Me.PanelREMPortDTPs.Size = New System.Drawing.Size(288, 84)
        Me.PanelREMPortDTPs.TabIndex = 6
        '
        'DTPickerTskRepeater
        '
        Me.DTPickerTskRepeater.BackColor = System.Drawing.Color.Transparent
        Me.DTPickerTskRepeater.BackDisabledColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DTPickerTskRepeater.CalendarFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPickerTskRepeater.CustomFormat = "HH:mm"
        Me.DTPickerTskRepeater.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPickerTskRepeater.ForeColor = System.Drawing.Color.Silver
        Me.DTPickerTskRepeater.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPickerTskRepeater.Location = New System.Drawing.Point(168, 55)
        Me.DTPickerTskRepeater.MaximumSize = New System.Drawing.Size(65, 23)
        Me.DTPickerTskRepeater.MinimumSize = New System.Drawing.Size(65, 23)
        Me.DTPickerTskRepeater.Name = "DTPickerTskRepeater"
        Me.DTPickerTskRepeater.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTPickerTskRepeater.ShowUpDown = True
        Me.DTPickerTskRepeater.Size = New System.Drawing.Size(65, 23)
        Me.DTPickerTskRepeater.TabIndex = 11
        '
        'LabelREPhhmin
        '
        Me.LabelREPhhmin.AutoSize = True
        Me.LabelREPhhmin.ForeColor = System.Drawing.Color.DimGray
        Me.LabelREPhhmin.Location = New System.Drawing.Point(167, 42)
        Me.LabelREPhhmin.Name = "LabelREPhhmin"
        Me.LabelREPhhmin.Size = New System.Drawing.Size(49, 13)
        Me.LabelREPhhmin.TabIndex = 12
        Me.LabelREPhhmin.Text = "HH:min"
        '
        'CBXSetTskRepeat
        '
        Me.CBXSetTskRepeat.AutoSize = True
        Me.CBXSetTskRepeat.ForeColor = System.Drawing.Color.Silver
        Me.CBXSetTskRepeat.Location = New System.Drawing.Point(34, 58)
        Me.CBXSetTskRepeat.Name = "CBXSetTskRepeat"
        Me.CBXSetTskRepeat.Size = New System.Drawing.Size(134, 17)
        Me.CBXSetTskRepeat.TabIndex = 9
        Me.CBXSetTskRepeat.Text = "Repeat Task Every"
        Me.CBXSetTskRepeat.UseVisualStyleBackColor = True
        '
        'LabelSetTskDatum
        '
        Me.LabelSetTskDatum.AutoSize = True
        Me.LabelSetTskDatum.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSetTskDatum.ForeColor = System.Drawing.Color.DimGray
        Me.LabelSetTskDatum.Location = New System.Drawing.Point(203, 3)
        Me.LabelSetTskDatum.Name = "LabelSetTskDatum"
        Me.LabelSetTskDatum.Size = New System.Drawing.Size(33, 13)
        Me.LabelSetTskDatum.TabIndex = 8
        Me.LabelSetTskDatum.Text = "Date"
        '
        'LabelSetTskDayM
        '
        Me.LabelSetTskDayM.AutoSize = True
        Me.LabelSetTskDayM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSetTskDayM.ForeColor = System.Drawing.Color.DimGray
        Me.LabelSetTskDayM.Location = New System.Drawing.Point(74, 3)
        Me.LabelSetTskDayM.Name = "LabelSetTskDayM"
        Me.LabelSetTskDayM.Size = New System.Drawing.Size(84, 13)
        Me.LabelSetTskDayM.TabIndex = 7
        Me.LabelSetTskDayM.Text = "Day of month"
        '
        'LabelSetTskTM
        '
        Me.LabelSetTskTM.AutoSize = True
        Me.LabelSetTskTM.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSetTskTM.ForeColor = System.Drawing.Color.DimGray
        Me.LabelSetTskTM.Location = New System.Drawing.Point(18, 3)
        Me.LabelSetTskTM.Name = "LabelSetTskTM"
        Me.LabelSetTskTM.Size = New System.Drawing.Size(35, 13)
        Me.LabelSetTskTM.TabIndex = 6
        Me.LabelSetTskTM.Text = "Time"
        '
        'DTPremDate
        '
        Me.DTPremDate.BackColor = System.Drawing.Color.Transparent
        Me.DTPremDate.BackDisabledColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DTPremDate.CustomFormat = "dd-MMM-yyyy"
        Me.DTPremDate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPremDate.ForeColor = System.Drawing.Color.Silver
        Me.DTPremDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPremDate.Location = New System.Drawing.Point(164, 16)
        Me.DTPremDate.MaximumSize = New System.Drawing.Size(112, 23)
        Me.DTPremDate.MinimumSize = New System.Drawing.Size(112, 23)
        Me.DTPremDate.Name = "DTPremDate"
        Me.DTPremDate.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTPremDate.Size = New System.Drawing.Size(112, 23)
        Me.DTPremDate.TabIndex = 5
        '
        'DTPremDay
        '
        Me.DTPremDay.BackColor = System.Drawing.Color.Transparent
        Me.DTPremDay.BackDisabledColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DTPremDay.CustomFormat = "dd"
        Me.DTPremDay.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPremDay.ForeColor = System.Drawing.Color.Silver
        Me.DTPremDay.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPremDay.Location = New System.Drawing.Point(94, 16)
        Me.DTPremDay.MaximumSize = New System.Drawing.Size(44, 23)
        Me.DTPremDay.MinimumSize = New System.Drawing.Size(44, 23)
        Me.DTPremDay.Name = "DTPremDay"
        Me.DTPremDay.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTPremDay.ShowUpDown = True
        Me.DTPremDay.Size = New System.Drawing.Size(44, 23)
        Me.DTPremDay.TabIndex = 4
        '
        'DTPremTime
        '
        Me.DTPremTime.BackColor = System.Drawing.Color.Transparent
        Me.DTPremTime.BackDisabledColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DTPremTime.CustomFormat = "HH:mm"
        Me.DTPremTime.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPremTime.ForeColor = System.Drawing.Color.Silver
        Me.DTPremTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPremTime.Location = New System.Drawing.Point(3, 16)
        Me.DTPremTime.MaximumSize = New System.Drawing.Size(65, 23)
        Me.DTPremTime.MinimumSize = New System.Drawing.Size(65, 23)
        Me.DTPremTime.Name = "DTPremTime"
        Me.DTPremTime.SelectedFieldBackColor = System.Drawing.Color.Teal
        Me.DTPremTime.ShowUpDown = True
        Me.DTPremTime.Size = New System.Drawing.Size(65, 23)
        Me.DTPremTime.TabIndex = 3
        '
        'LabRemTitleSetNew
        '
        Me.LabRemTitleSetNew.AutoSize = True
        Me.LabRemTitleSetNew.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabRemTitleSetNew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabRemTitleSetNew.ForeColor = System.Drawing.Color.White
        Me.LabRemTitleSetNew.Location = New System.Drawing.Point(22, 6)
        Me.LabRemTitleSetNew.MaximumSize = New System.Drawing.Size(350, 14)
        Me.LabRemTitleSetNew.MinimumSize = New System.Drawing.Size(350, 14)
        Me.LabRemTitleSetNew.Name = "LabRemTitleSetNew"
        Me.LabRemTitleSetNew.Size = New System.Drawing.Size(350, 14)
        Me.LabRemTitleSetNew.TabIndex = 5
        Me.LabRemTitleSetNew.Text = "Setup a New Task"
        Me.LabRemTitleSetNew.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelRemCBxKindOf
        '
        Me.PanelRemCBxKindOf.BackColor = System.Drawing.Color.Transparent
        Me.PanelRemCBxKindOf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRemCBxKindOf.Controls.Add(Me.CheckBoxRemMonthly)
        Me.PanelRemCBxKindOf.Controls.Add(Me.CheckBoxRemWeekly)
        Me.PanelRemCBxKindOf.Controls.Add(Me.CheckBoxRemDaily)
        Me.PanelRemCBxKindOf.Controls.Add(Me.CheckBoxRemOnce)
        Me.PanelRemCBxKindOf.Location = New System.Drawing.Point(3, 25)
        Me.PanelRemCBxKindOf.Name = "PanelRemCBxKindOf"
        Me.PanelRemCBxKindOf.Size = New System.Drawing.Size(94, 84)
        Me.PanelRemCBxKindOf.TabIndex = 4
        '
        'CheckBoxRemMonthly
        '
        Me.CheckBoxRemMonthly.AutoSize = True
        Me.CheckBoxRemMonthly.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxRemMonthly.Location = New System.Drawing.Point(3, 58)
        Me.CheckBoxRemMonthly.Name = "CheckBoxRemMonthly"
        Me.CheckBoxRemMonthly.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxRemMonthly.TabIndex = 7
        Me.CheckBoxRemMonthly.Text = "Monthly"
        Me.CheckBoxRemMonthly.UseVisualStyleBackColor = True
        '
        'CheckBoxRemWeekly
        '
        Me.CheckBoxRemWeekly.AutoSize = True
        Me.CheckBoxRemWeekly.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxRemWeekly.Location = New System.Drawing.Point(3, 41)
        Me.CheckBoxRemWeekly.Name = "CheckBoxRemWeekly"
        Me.CheckBoxRemWeekly.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxRemWeekly.TabIndex = 6
        Me.CheckBoxRemWeekly.Text = "Weekly"
        Me.CheckBoxRemWeekly.UseVisualStyleBackColor = True
        '
        'CheckBoxRemDaily
        '
        Me.CheckBoxRemDaily.AutoSize = True
        Me.CheckBoxRemDaily.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxRemDaily.Location = New System.Drawing.Point(3, 24)
        Me.CheckBoxRemDaily.Name = "CheckBoxRemDaily"
        Me.CheckBoxRemDaily.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxRemDaily.TabIndex = 5
        Me.CheckBoxRemDaily.Text = "Daily"
        Me.CheckBoxRemDaily.UseVisualStyleBackColor = True
        '
        'CheckBoxRemOnce
        '
        Me.CheckBoxRemOnce.AutoSize = True
        Me.CheckBoxRemOnce.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxRemOnce.Location = New System.Drawing.Point(3, 7)
        Me.CheckBoxRemOnce.Name = "CheckBoxRemOnce"
        Me.CheckBoxRemOnce.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxRemOnce.TabIndex = 4
        Me.CheckBoxRemOnce.Text = "Once"
        Me.CheckBoxRemOnce.UseVisualStyleBackColor = True
        '
        'TskTransparentDimmer
        '
        Me.TskTransparentDimmer.Location = New System.Drawing.Point(3, 13)
        Me.TskTransparentDimmer.MinimumSize = New System.Drawing.Size(100, 75)
        Me.TskTransparentDimmer.Name = "TskTransparentDimmer"
        Me.TskTransparentDimmer.Opacity = 0.0R
        Me.TskTransparentDimmer.Size = New System.Drawing.Size(100, 75)
        Me.TskTransparentDimmer.TabIndex = 15
        Me.TskTransparentDimmer.Text = "TransparentControl1"
        Me.TskTransparentDimmer.Transparent = True
        Me.TskTransparentDimmer.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        '
        'DGVTasks
        '
        Me.DGVTasks.AllowUserToAddRows = False
        Me.DGVTasks.AllowUserToDeleteRows = False
        Me.DGVTasks.AllowUserToResizeColumns = False
        Me.DGVTasks.AllowUserToResizeRows = False
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.DGVTasks.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle61
        Me.DGVTasks.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.DGVTasks.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle62.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVTasks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.DGVTasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVTasks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.DGVTasks.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVTasks.EnableHeadersVisualStyles = False
        Me.DGVTasks.GridColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.DGVTasks.Location = New System.Drawing.Point(6, 86)
        Me.DGVTasks.MultiSelect = False
        Me.DGVTasks.Name = "DGVTasks"
        Me.DGVTasks.ReadOnly = True
        Me.DGVTasks.RowHeadersVisible = False
        Me.DGVTasks.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVTasks.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.DGVTasks.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVTasks.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.LightGray
        Me.DGVTasks.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.DGVTasks.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DGVTasks.RowTemplate.Height = 40
        Me.DGVTasks.RowTemplate.ReadOnly = True
        Me.DGVTasks.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVTasks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVTasks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVTasks.Size = New System.Drawing.Size(860, 345)
        Me.DGVTasks.TabIndex = 14
        '
        'Column1
        '
        Me.Column1.HeaderText = "No."
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column1.Width = 35
        '
        'Column2
        '
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle63
        Me.Column2.HeaderText = " Task Time"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column2.Width = 120
        '
        'Column3
        '
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle64
        Me.Column3.HeaderText = "Task Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column3.Width = 230
        '
        'Column4
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle65.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle65
        Me.Column4.HeaderText = "Next Run in:"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column4.Width = 110
        '
        'Column5
        '
        DataGridViewCellStyle66.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle66
        Me.Column5.HeaderText = "Sound"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column5.Width = 130
        '
        'Column6
        '
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle67
        Me.Column6.HeaderText = "Action"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column6.Width = 210
        '
        'Column7
        '
        Me.Column7.HeaderText = "Liste Name"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column7.Visible = False
        '
        'Column8
        '
        Me.Column8.HeaderText = "Repeater"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column8.Visible = False
        '
        'Column9
        '
        Me.Column9.HeaderText = "Initial Task Time"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Column9.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(358, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 14)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "List of Scheduled Task"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.LblTskFoundResult)
        Me.Panel1.Controls.Add(Me.LblLookForTsk)
        Me.Panel1.Controls.Add(Me.TxtBxTskSrc)
        Me.Panel1.Controls.Add(Me.LblRemAddNewTsk)
        Me.Panel1.Location = New System.Drawing.Point(8, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(846, 45)
        Me.Panel1.TabIndex = 12
        '
        'LblTskFoundResult
        '
        Me.LblTskFoundResult.AutoSize = True
        Me.LblTskFoundResult.BackColor = System.Drawing.Color.Transparent
        Me.LblTskFoundResult.ForeColor = System.Drawing.Color.Silver
        Me.LblTskFoundResult.Location = New System.Drawing.Point(429, 16)
        Me.LblTskFoundResult.MinimumSize = New System.Drawing.Size(150, 13)
        Me.LblTskFoundResult.Name = "LblTskFoundResult"
        Me.LblTskFoundResult.Size = New System.Drawing.Size(150, 13)
        Me.LblTskFoundResult.TabIndex = 3
        Me.LblTskFoundResult.Text = "0 tasks found"
        '
        'LblLookForTsk
        '
        Me.LblLookForTsk.AutoSize = True
        Me.LblLookForTsk.BackColor = System.Drawing.Color.Transparent
        Me.LblLookForTsk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLookForTsk.ForeColor = System.Drawing.Color.Gray
        Me.LblLookForTsk.Location = New System.Drawing.Point(47, 16)
        Me.LblLookForTsk.Name = "LblLookForTsk"
        Me.LblLookForTsk.Size = New System.Drawing.Size(82, 13)
        Me.LblLookForTsk.TabIndex = 2
        Me.LblLookForTsk.Text = "Search Task:"
        '
        'TxtBxTskSrc
        '
        Me.TxtBxTskSrc.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.TxtBxTskSrc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBxTskSrc.ForeColor = System.Drawing.Color.LightGray
        Me.TxtBxTskSrc.Location = New System.Drawing.Point(132, 12)
        Me.TxtBxTskSrc.Name = "TxtBxTskSrc"
        Me.TxtBxTskSrc.Size = New System.Drawing.Size(291, 21)
        Me.TxtBxTskSrc.TabIndex = 1
        '
        'LblRemAddNewTsk
        '
        Me.LblRemAddNewTsk.AutoSize = True
        Me.LblRemAddNewTsk.BackColor = System.Drawing.Color.Transparent
        Me.LblRemAddNewTsk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRemAddNewTsk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRemAddNewTsk.ForeColor = System.Drawing.Color.Orange
        Me.LblRemAddNewTsk.Location = New System.Drawing.Point(620, 10)
        Me.LblRemAddNewTsk.MinimumSize = New System.Drawing.Size(110, 24)
        Me.LblRemAddNewTsk.Name = "LblRemAddNewTsk"
        Me.LblRemAddNewTsk.Size = New System.Drawing.Size(110, 24)
        Me.LblRemAddNewTsk.TabIndex = 0
        Me.LblRemAddNewTsk.Text = "Create New Task"
        Me.LblRemAddNewTsk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPageSettings
        '
        Me.TabPageSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.TabPageSettings.Controls.Add(Me.Label13)
        Me.TabPageSettings.Controls.Add(Me.PanelSettFunctionality)
        Me.TabPageSettings.Controls.Add(Me.PanelSetAppearance)
        Me.TabPageSettings.Controls.Add(Me.PanelSettingsOfVisiblePanels)
        Me.TabPageSettings.Controls.Add(Me.PanelSetMiscellaneous)
        Me.TabPageSettings.Controls.Add(Me.PanelStartWith)
        Me.TabPageSettings.Controls.Add(Me.PanelAutoSHTD)
        Me.TabPageSettings.Controls.Add(Me.PanelNetCard)
        Me.TabPageSettings.Controls.Add(Me.PictureBox1)
        Me.TabPageSettings.ForeColor = System.Drawing.Color.White
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 29)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSettings.Size = New System.Drawing.Size(862, 437)
        Me.TabPageSettings.TabIndex = 6
        Me.TabPageSettings.Text = "Settings"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.SlateGray
        Me.Label13.Location = New System.Drawing.Point(451, 409)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(391, 24)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Note: Any changes in the right half of the 'Settings Panel' are instantly made." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           To save them as " & _
    "defaults, click on the 'Save Changes' button."
        '
        'PanelSettFunctionality
        '
        Me.PanelSettFunctionality.BackColor = System.Drawing.Color.Transparent
        Me.PanelSettFunctionality.Controls.Add(Me.LabelATFD)
        Me.PanelSettFunctionality.Controls.Add(Me.Label18)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXAutomaticJunk)
        Me.PanelSettFunctionality.Controls.Add(Me.LabelSaveUserDefaults)
        Me.PanelSettFunctionality.Controls.Add(Me.Label10)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXDriveUsedSpace)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXDriveFreeSpace)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXTempFahrenheit)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXTempCelsius)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXUsedRam)
        Me.PanelSettFunctionality.Controls.Add(Me.CBXFreeRam)
        Me.PanelSettFunctionality.Controls.Add(Me.Label8)
        Me.PanelSettFunctionality.Controls.Add(Me.Label7)
        Me.PanelSettFunctionality.Controls.Add(Me.Label6)
        Me.PanelSettFunctionality.Controls.Add(Me.Label20)
        Me.PanelSettFunctionality.Location = New System.Drawing.Point(437, 210)
        Me.PanelSettFunctionality.Name = "PanelSettFunctionality"
        Me.PanelSettFunctionality.Size = New System.Drawing.Size(418, 193)
        Me.PanelSettFunctionality.TabIndex = 30
        '
        'LabelATFD
        '
        Me.LabelATFD.AutoSize = True
        Me.LabelATFD.ForeColor = System.Drawing.Color.Silver
        Me.LabelATFD.Location = New System.Drawing.Point(30, 91)
        Me.LabelATFD.Name = "LabelATFD"
        Me.LabelATFD.Size = New System.Drawing.Size(264, 13)
        Me.LabelATFD.TabIndex = 58
        Me.LabelATFD.Text = "Use Automatic Temporary Files Detection***"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.SlateGray
        Me.Label18.Location = New System.Drawing.Point(3, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(409, 24)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "*** - Depending on your processor, it may increase CPU Usage with up to 0.5%" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        - Changing its value wil" & _
    "l cause application restart when save changes"
        '
        'CBXAutomaticJunk
        '
        Me.CBXAutomaticJunk.AutoSize = True
        Me.CBXAutomaticJunk.ForeColor = System.Drawing.Color.Silver
        Me.CBXAutomaticJunk.Location = New System.Drawing.Point(297, 90)
        Me.CBXAutomaticJunk.Name = "CBXAutomaticJunk"
        Me.CBXAutomaticJunk.Size = New System.Drawing.Size(30, 17)
        Me.CBXAutomaticJunk.TabIndex = 56
        Me.CBXAutomaticJunk.Text = " "
        Me.CBXAutomaticJunk.UseVisualStyleBackColor = True
        '
        'LabelSaveUserDefaults
        '
        Me.LabelSaveUserDefaults.AutoSize = True
        Me.LabelSaveUserDefaults.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelSaveUserDefaults.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSaveUserDefaults.Location = New System.Drawing.Point(149, 111)
        Me.LabelSaveUserDefaults.MaximumSize = New System.Drawing.Size(120, 23)
        Me.LabelSaveUserDefaults.MinimumSize = New System.Drawing.Size(120, 23)
        Me.LabelSaveUserDefaults.Name = "LabelSaveUserDefaults"
        Me.LabelSaveUserDefaults.Size = New System.Drawing.Size(120, 23)
        Me.LabelSaveUserDefaults.TabIndex = 54
        Me.LabelSaveUserDefaults.Text = "Save Changes"
        Me.LabelSaveUserDefaults.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SlateGray
        Me.Label10.Location = New System.Drawing.Point(9, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(381, 24)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "** - The same settings will be used to display percentage (of free/of used);" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      - ProgressBars will" & _
    " always display the value of 'Used Space'"
        '
        'CBXDriveUsedSpace
        '
        Me.CBXDriveUsedSpace.AutoSize = True
        Me.CBXDriveUsedSpace.ForeColor = System.Drawing.Color.Silver
        Me.CBXDriveUsedSpace.Location = New System.Drawing.Point(297, 69)
        Me.CBXDriveUsedSpace.Name = "CBXDriveUsedSpace"
        Me.CBXDriveUsedSpace.Size = New System.Drawing.Size(93, 17)
        Me.CBXDriveUsedSpace.TabIndex = 45
        Me.CBXDriveUsedSpace.Text = "Used Space"
        Me.CBXDriveUsedSpace.UseVisualStyleBackColor = True
        '
        'CBXDriveFreeSpace
        '
        Me.CBXDriveFreeSpace.AutoSize = True
        Me.CBXDriveFreeSpace.ForeColor = System.Drawing.Color.Silver
        Me.CBXDriveFreeSpace.Location = New System.Drawing.Point(168, 69)
        Me.CBXDriveFreeSpace.Name = "CBXDriveFreeSpace"
        Me.CBXDriveFreeSpace.Size = New System.Drawing.Size(90, 17)
        Me.CBXDriveFreeSpace.TabIndex = 44
        Me.CBXDriveFreeSpace.Text = "Free Space"
        Me.CBXDriveFreeSpace.UseVisualStyleBackColor = True
        '
        'CBXTempFahrenheit
        '
        Me.CBXTempFahrenheit.AutoSize = True
        Me.CBXTempFahrenheit.ForeColor = System.Drawing.Color.Silver
        Me.CBXTempFahrenheit.Location = New System.Drawing.Point(297, 48)
        Me.CBXTempFahrenheit.Name = "CBXTempFahrenheit"
        Me.CBXTempFahrenheit.Size = New System.Drawing.Size(92, 17)
        Me.CBXTempFahrenheit.TabIndex = 43
        Me.CBXTempFahrenheit.Text = "°Fahrenheit"
        Me.CBXTempFahrenheit.UseVisualStyleBackColor = True
        '
        'CBXTempCelsius
        '
        Me.CBXTempCelsius.AutoSize = True
        Me.CBXTempCelsius.ForeColor = System.Drawing.Color.Silver
        Me.CBXTempCelsius.Location = New System.Drawing.Point(168, 48)
        Me.CBXTempCelsius.Name = "CBXTempCelsius"
        Me.CBXTempCelsius.Size = New System.Drawing.Size(73, 17)
        Me.CBXTempCelsius.TabIndex = 42
        Me.CBXTempCelsius.Text = "°Celsius"
        Me.CBXTempCelsius.UseVisualStyleBackColor = True
        '
        'CBXUsedRam
        '
        Me.CBXUsedRam.AutoSize = True
        Me.CBXUsedRam.ForeColor = System.Drawing.Color.Silver
        Me.CBXUsedRam.Location = New System.Drawing.Point(297, 27)
        Me.CBXUsedRam.Name = "CBXUsedRam"
        Me.CBXUsedRam.Size = New System.Drawing.Size(83, 17)
        Me.CBXUsedRam.TabIndex = 41
        Me.CBXUsedRam.Text = "Used RAM"
        Me.CBXUsedRam.UseVisualStyleBackColor = True
        '
        'CBXFreeRam
        '
        Me.CBXFreeRam.AutoSize = True
        Me.CBXFreeRam.ForeColor = System.Drawing.Color.Silver
        Me.CBXFreeRam.Location = New System.Drawing.Point(168, 27)
        Me.CBXFreeRam.Name = "CBXFreeRam"
        Me.CBXFreeRam.Size = New System.Drawing.Size(80, 17)
        Me.CBXFreeRam.TabIndex = 40
        Me.CBXFreeRam.Text = "Free RAM"
        Me.CBXFreeRam.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Silver
        Me.Label8.Location = New System.Drawing.Point(30, 71)
        Me.Label8.MinimumSize = New System.Drawing.Size(100, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Drives** :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Silver
        Me.Label7.Location = New System.Drawing.Point(30, 50)
        Me.Label7.MinimumSize = New System.Drawing.Size(100, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Temperatures :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(30, 29)
        Me.Label6.MinimumSize = New System.Drawing.Size(100, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "RAM :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label20.Location = New System.Drawing.Point(170, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 12)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Default Values"
        '
        'PanelSetAppearance
        '
        Me.PanelSetAppearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelSetAppearance.Controls.Add(Me.Label16)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarDriveDef)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarRUsedDef)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarRFreeDef)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarCoreDef)
        Me.PanelSetAppearance.Controls.Add(Me.LblDrivePBColorDEF)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarDriveOPT)
        Me.PanelSetAppearance.Controls.Add(Me.LblDrivesPBColorChoose)
        Me.PanelSetAppearance.Controls.Add(Me.Label15)
        Me.PanelSetAppearance.Controls.Add(Me.LblRAMPBColorUSEDEF)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarRUsedOPT)
        Me.PanelSetAppearance.Controls.Add(Me.LblRAMPBColorUsedChoose)
        Me.PanelSetAppearance.Controls.Add(Me.Label12)
        Me.PanelSetAppearance.Controls.Add(Me.LblRAMPBColorFreeDEF)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarRFreeOPT)
        Me.PanelSetAppearance.Controls.Add(Me.LblRAMPBColorFreeChoose)
        Me.PanelSetAppearance.Controls.Add(Me.Label9)
        Me.PanelSetAppearance.Controls.Add(Me.LblCOREPBColorDEF)
        Me.PanelSetAppearance.Controls.Add(Me.SPBarCoreOPT)
        Me.PanelSetAppearance.Controls.Add(Me.LblCPUPBColorChoose)
        Me.PanelSetAppearance.Controls.Add(Me.Label3)
        Me.PanelSetAppearance.Controls.Add(Me.Label4)
        Me.PanelSetAppearance.Location = New System.Drawing.Point(438, 13)
        Me.PanelSetAppearance.Name = "PanelSetAppearance"
        Me.PanelSetAppearance.Size = New System.Drawing.Size(418, 193)
        Me.PanelSetAppearance.TabIndex = 29
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.SlateGray
        Me.Label16.Location = New System.Drawing.Point(18, 175)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(383, 12)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "* Click RAM Label in Sidebar/CPU Panel to switch between 'free' and 'used'"
        '
        'SPBarDriveDef
        '
        Me.SPBarDriveDef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarDriveDef.Location = New System.Drawing.Point(334, 164)
        Me.SPBarDriveDef.Maximum = 100
        Me.SPBarDriveDef.MaximumSize = New System.Drawing.Size(75, 4)
        Me.SPBarDriveDef.Minimum = 0
        Me.SPBarDriveDef.MinimumSize = New System.Drawing.Size(75, 4)
        Me.SPBarDriveDef.Name = "SPBarDriveDef"
        Me.SPBarDriveDef.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SPBarDriveDef.Size = New System.Drawing.Size(75, 4)
        Me.SPBarDriveDef.TabIndex = 51
        Me.SPBarDriveDef.Value = 100
        '
        'SPBarRUsedDef
        '
        Me.SPBarRUsedDef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarRUsedDef.Location = New System.Drawing.Point(334, 126)
        Me.SPBarRUsedDef.Maximum = 100
        Me.SPBarRUsedDef.MaximumSize = New System.Drawing.Size(75, 4)
        Me.SPBarRUsedDef.Minimum = 0
        Me.SPBarRUsedDef.MinimumSize = New System.Drawing.Size(75, 4)
        Me.SPBarRUsedDef.Name = "SPBarRUsedDef"
        Me.SPBarRUsedDef.ProgressBarColor = System.Drawing.Color.OrangeRed
        Me.SPBarRUsedDef.Size = New System.Drawing.Size(75, 4)
        Me.SPBarRUsedDef.TabIndex = 50
        Me.SPBarRUsedDef.Value = 100
        '
        'SPBarRFreeDef
        '
        Me.SPBarRFreeDef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarRFreeDef.Location = New System.Drawing.Point(334, 88)
        Me.SPBarRFreeDef.Maximum = 100
        Me.SPBarRFreeDef.MaximumSize = New System.Drawing.Size(75, 4)
        Me.SPBarRFreeDef.Minimum = 0
        Me.SPBarRFreeDef.MinimumSize = New System.Drawing.Size(75, 4)
        Me.SPBarRFreeDef.Name = "SPBarRFreeDef"
        Me.SPBarRFreeDef.ProgressBarColor = System.Drawing.Color.DeepSkyBlue
        Me.SPBarRFreeDef.Size = New System.Drawing.Size(75, 4)
        Me.SPBarRFreeDef.TabIndex = 49
        Me.SPBarRFreeDef.Value = 100
        '
        'SPBarCoreDef
        '
        Me.SPBarCoreDef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarCoreDef.Location = New System.Drawing.Point(334, 50)
        Me.SPBarCoreDef.Maximum = 100
        Me.SPBarCoreDef.MaximumSize = New System.Drawing.Size(75, 4)
        Me.SPBarCoreDef.Minimum = 0
        Me.SPBarCoreDef.MinimumSize = New System.Drawing.Size(75, 4)
        Me.SPBarCoreDef.Name = "SPBarCoreDef"
        Me.SPBarCoreDef.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.SPBarCoreDef.Size = New System.Drawing.Size(75, 4)
        Me.SPBarCoreDef.TabIndex = 48
        Me.SPBarCoreDef.Value = 100
        '
        'LblDrivePBColorDEF
        '
        Me.LblDrivePBColorDEF.AutoSize = True
        Me.LblDrivePBColorDEF.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblDrivePBColorDEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDrivePBColorDEF.Location = New System.Drawing.Point(334, 145)
        Me.LblDrivePBColorDEF.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblDrivePBColorDEF.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblDrivePBColorDEF.Name = "LblDrivePBColorDEF"
        Me.LblDrivePBColorDEF.Size = New System.Drawing.Size(75, 18)
        Me.LblDrivePBColorDEF.TabIndex = 47
        Me.LblDrivePBColorDEF.Text = "Default"
        Me.LblDrivePBColorDEF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SPBarDriveOPT
        '
        Me.SPBarDriveOPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarDriveOPT.Location = New System.Drawing.Point(234, 164)
        Me.SPBarDriveOPT.Maximum = 100
        Me.SPBarDriveOPT.MaximumSize = New System.Drawing.Size(87, 4)
        Me.SPBarDriveOPT.Minimum = 0
        Me.SPBarDriveOPT.MinimumSize = New System.Drawing.Size(87, 4)
        Me.SPBarDriveOPT.Name = "SPBarDriveOPT"
        Me.SPBarDriveOPT.ProgressBarColor = System.Drawing.Color.DodgerBlue
        Me.SPBarDriveOPT.Size = New System.Drawing.Size(87, 4)
        Me.SPBarDriveOPT.TabIndex = 46
        Me.SPBarDriveOPT.Value = 100
        '
        'LblDrivesPBColorChoose
        '
        Me.LblDrivesPBColorChoose.AutoSize = True
        Me.LblDrivesPBColorChoose.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblDrivesPBColorChoose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblDrivesPBColorChoose.Location = New System.Drawing.Point(234, 145)
        Me.LblDrivesPBColorChoose.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblDrivesPBColorChoose.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblDrivesPBColorChoose.Name = "LblDrivesPBColorChoose"
        Me.LblDrivesPBColorChoose.Size = New System.Drawing.Size(87, 18)
        Me.LblDrivesPBColorChoose.TabIndex = 45
        Me.LblDrivesPBColorChoose.Text = "Choose Color"
        Me.LblDrivesPBColorChoose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Silver
        Me.Label15.Location = New System.Drawing.Point(7, 150)
        Me.Label15.MinimumSize = New System.Drawing.Size(200, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Set Drives ProgressBar Color"
        '
        'LblRAMPBColorUSEDEF
        '
        Me.LblRAMPBColorUSEDEF.AutoSize = True
        Me.LblRAMPBColorUSEDEF.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LblRAMPBColorUSEDEF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblRAMPBColorUSEDEF.Location = New System.Drawing.Point(334, 107)
        Me.LblRAMPBColorUSEDEF.MaximumSize = New System.Drawing.Size(95, 18)
        Me.LblRAMPBColorUSEDEF.MinimumSize = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorUSEDEF.Name = "LblRAMPBColorUSEDEF"
        Me.LblRAMPBColorUSEDEF.Size = New System.Drawing.Size(75, 18)
        Me.LblRAMPBColorUSEDEF.TabIndex = 43
        Me.LblRAMPBColorUSEDEF.Text = "Default"
        Me.LblRAMPBColorUSEDEF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SPBarRUsedOPT
        '
        Me.SPBarRUsedOPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SPBarRUsedOPT.Location = New System.Drawing.Point(234, 126)
        Me.SPBarRUsedOPT.Maximum = 100
        Me.SPBarRUsedOPT.MaximumSize = New System.Drawing.Size(87, 4)
        Me.SPBarRUsedOPT.Minimum = 0
        Me.SPBarRUsedOPT.MinimumSize = New System.Drawing.Size(87, 4)
        Me.SPBarRUsedOPT.Name = "SPBarRUsedOPT"
        Me.SPBarRUsedOPT.ProgressBarColor = System.Drawing.Color.OrangeRed
        Me.SPBarRUsedOPT.Size = New System.Drawing.Size(87, 4)
        Me.SPBarRUsedOPT.TabIndex = 42
        Me.SPBarRUsedOPT.Value = 100
        '
        'LblRAMPBColorUsedChoose
        '
        Me.LblRAMPBColorUsedChoose.AutoSize = True
        Me.LblRAMPBColorUsedChoose.BackColor = System.Drawing.Color.DarkSlateGray

    End Sub
End Class
End Namespace
