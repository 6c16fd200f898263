Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Remember
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Remember))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelRem = New System.Windows.Forms.Label()
        Me.TransparentControl1 = New W8_Sidebar.TransparentControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ButtonDisable = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.LabelAnnounce = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ButtonCancelRepeat = New System.Windows.Forms.Button()
        Me.ButtonMessages = New System.Windows.Forms.Button()
        Me.LabelPending = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPending = New System.Windows.Forms.Timer(Me.components)
        Me.LabelRepT = New System.Windows.Forms.Label()
        Me.LabelHrs = New System.Windows.Forms.Label()
        Me.RoundButton2 = New W8_Sidebar.RoundButton()
        Me.RoundButton1 = New W8_Sidebar.RoundButton()
        Me.Panel2.SuspendLayout()
        Me.TransparentControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.BackgroundImage = My.Resources.Resources.background
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.LabelRem)
        Me.Panel2.Controls.Add(Me.TransparentControl1)
        Me.Panel2.Location = New System.Drawing.Point(74, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(546, 159)
        Me.Panel2.TabIndex = 3
        '
        'LabelRem
        '
        Me.LabelRem.AutoSize = True
        Me.LabelRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(29, Byte), Integer), CType(CType(31, Byte), Integer))
        Me.LabelRem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRem.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelRem.Location = New System.Drawing.Point(232, 0)
        Me.LabelRem.Name = "LabelRem"
        Me.LabelRem.Size = New System.Drawing.Size(83, 13)
        Me.LabelRem.TabIndex = 1
        Me.LabelRem.Text = " Remember !"
        '
        'TransparentControl1
        '
        Me.TransparentControl1.Controls.Add(Me.Label1)
        Me.TransparentControl1.Controls.Add(Me.RichTextBox1)
        Me.TransparentControl1.Controls.Add(Me.Button3)
        Me.TransparentControl1.Location = New System.Drawing.Point(0, 11)
        Me.TransparentControl1.MinimumSize = New System.Drawing.Size(100, 75)
        Me.TransparentControl1.Name = "TransparentControl1"
        Me.TransparentControl1.Opacity = 0.5R
        Me.TransparentControl1.Size = New System.Drawing.Size(546, 136)
        Me.TransparentControl1.TabIndex = 0
        Me.TransparentControl1.Text = "TransparentControl1"
        Me.TransparentControl1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(221, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "W8 Sidebar Reminder"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Silver
        Me.RichTextBox1.Location = New System.Drawing.Point(101, 32)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(348, 72)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Black
        Me.Button3.BackgroundImage = My.Resources.Resources.background
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(94, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(365, 82)
        Me.Button3.TabIndex = 0
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Orange
        Me.Button1.Location = New System.Drawing.Point(18, 102)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 25)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "--/---/----"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.Orange
        Me.Button4.Location = New System.Drawing.Point(18, 74)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(130, 25)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "00:00:00"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ButtonDisable
        '
        Me.ButtonDisable.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.ButtonDisable.BackgroundImage = CType(resources.GetObject("ButtonDisable.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDisable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDisable.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonDisable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDisable.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisable.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonDisable.Location = New System.Drawing.Point(32, 47)
        Me.ButtonDisable.Name = "ButtonDisable"
        Me.ButtonDisable.Size = New System.Drawing.Size(102, 25)
        Me.ButtonDisable.TabIndex = 24
        Me.ButtonDisable.Text = "Disable Task"
        Me.ButtonDisable.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.ButtonDelete.BackgroundImage = CType(resources.GetObject("ButtonDelete.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDelete.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDelete.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDelete.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonDelete.Location = New System.Drawing.Point(32, 129)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(102, 25)
        Me.ButtonDelete.TabIndex = 25
        Me.ButtonDelete.Text = "Delete Task"
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'LabelAnnounce
        '
        Me.LabelAnnounce.AutoSize = True
        Me.LabelAnnounce.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.LabelAnnounce.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnnounce.ForeColor = System.Drawing.Color.Orange
        Me.LabelAnnounce.Location = New System.Drawing.Point(574, 33)
        Me.LabelAnnounce.Name = "LabelAnnounce"
        Me.LabelAnnounce.Size = New System.Drawing.Size(80, 24)
        Me.LabelAnnounce.TabIndex = 26
        Me.LabelAnnounce.Text = "Task will be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "repeated every"
        Me.LabelAnnounce.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.ForeColor = System.Drawing.Color.Orange
        Me.Button2.Location = New System.Drawing.Point(551, 85)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 30)
        Me.Button2.TabIndex = 27
        Me.Button2.Text = "Close Reminder"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ButtonCancelRepeat
        '
        Me.ButtonCancelRepeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.ButtonCancelRepeat.BackgroundImage = CType(resources.GetObject("ButtonCancelRepeat.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCancelRepeat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCancelRepeat.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonCancelRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCancelRepeat.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelRepeat.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonCancelRepeat.Location = New System.Drawing.Point(558, 118)
        Me.ButtonCancelRepeat.Name = "ButtonCancelRepeat"
        Me.ButtonCancelRepeat.Size = New System.Drawing.Size(115, 20)
        Me.ButtonCancelRepeat.TabIndex = 28
        Me.ButtonCancelRepeat.Text = "Cancel repeating"
        Me.ButtonCancelRepeat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancelRepeat.UseVisualStyleBackColor = False
        '
        'ButtonMessages
        '
        Me.ButtonMessages.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.ButtonMessages.BackgroundImage = CType(resources.GetObject("ButtonMessages.BackgroundImage"), System.Drawing.Image)
        Me.ButtonMessages.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonMessages.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.ButtonMessages.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMessages.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMessages.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonMessages.Location = New System.Drawing.Point(568, 142)
        Me.ButtonMessages.Name = "ButtonMessages"
        Me.ButtonMessages.Size = New System.Drawing.Size(95, 20)
        Me.ButtonMessages.TabIndex = 29
        Me.ButtonMessages.Text = "View messages"
        Me.ButtonMessages.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonMessages.UseVisualStyleBackColor = False
        '
        'LabelPending
        '
        Me.LabelPending.AutoSize = True
        Me.LabelPending.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.LabelPending.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelPending.Location = New System.Drawing.Point(215, 144)
        Me.LabelPending.MinimumSize = New System.Drawing.Size(270, 13)
        Me.LabelPending.Name = "LabelPending"
        Me.LabelPending.Size = New System.Drawing.Size(270, 13)
        Me.LabelPending.TabIndex = 30
        Me.LabelPending.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Orange
        Me.Button5.Location = New System.Drawing.Point(168, 35)
        Me.Button5.MaximumSize = New System.Drawing.Size(365, 21)
        Me.Button5.MinimumSize = New System.Drawing.Size(365, 21)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(365, 21)
        Me.Button5.TabIndex = 31
        Me.Button5.Text = "Task time"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 5
        '
        'Timer3
        '
        Me.Timer3.Interval = 5
        '
        'TimerPending
        '
        Me.TimerPending.Interval = 2000
        '
        'LabelRepT
        '
        Me.LabelRepT.AutoSize = True
        Me.LabelRepT.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.LabelRepT.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelRepT.Location = New System.Drawing.Point(570, 59)
        Me.LabelRepT.MaximumSize = New System.Drawing.Size(88, 13)
        Me.LabelRepT.MinimumSize = New System.Drawing.Size(88, 13)
        Me.LabelRepT.Name = "LabelRepT"
        Me.LabelRepT.Size = New System.Drawing.Size(88, 13)
        Me.LabelRepT.TabIndex = 32
        Me.LabelRepT.Text = "00 : 00"
        Me.LabelRepT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHrs
        '
        Me.LabelHrs.AutoSize = True
        Me.LabelHrs.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.LabelHrs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHrs.ForeColor = System.Drawing.Color.Gray
        Me.LabelHrs.Location = New System.Drawing.Point(571, 70)
        Me.LabelHrs.MaximumSize = New System.Drawing.Size(88, 13)
        Me.LabelHrs.MinimumSize = New System.Drawing.Size(88, 13)
        Me.LabelHrs.Name = "LabelHrs"
        Me.LabelHrs.Size = New System.Drawing.Size(88, 13)
        Me.LabelHrs.TabIndex = 33
        Me.LabelHrs.Text = "hrs : min"
        Me.LabelHrs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RoundButton2
        '
        Me.RoundButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.RoundButton2.FlatAppearance.BorderSize = 12
        Me.RoundButton2.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton2.Location = New System.Drawing.Point(536, 21)
        Me.RoundButton2.Name = "RoundButton2"
        Me.RoundButton2.Size = New System.Drawing.Size(159, 159)
        Me.RoundButton2.TabIndex = 9
        Me.RoundButton2.UseVisualStyleBackColor = False
        '
        'RoundButton1
        '
        Me.RoundButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(26, Byte), Integer))
        Me.RoundButton1.FlatAppearance.BorderSize = 12
        Me.RoundButton1.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(5, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.RoundButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton1.Location = New System.Drawing.Point(3, 21)
        Me.RoundButton1.Name = "RoundButton1"
        Me.RoundButton1.Size = New System.Drawing.Size(159, 159)
        Me.RoundButton1.TabIndex = 8
        Me.RoundButton1.UseVisualStyleBackColor = False
        '
        'Remember
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(700, 200)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LabelRepT)
        Me.Controls.Add(Me.LabelHrs)
        Me.Controls.Add(Me.LabelAnnounce)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.LabelPending)
        Me.Controls.Add(Me.ButtonMessages)
        Me.Controls.Add(Me.ButtonCancelRepeat)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonDisable)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RoundButton2)
        Me.Controls.Add(Me.RoundButton1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Remember"
        Me.Opacity = 0.97R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Remember"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.White
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TransparentControl1.ResumeLayout(False)
        Me.TransparentControl1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TransparentControl1 As W8_Sidebar.TransparentControl
    Friend WithEvents RoundButton1 As W8_Sidebar.RoundButton
    Friend WithEvents RoundButton2 As W8_Sidebar.RoundButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ButtonDisable As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents LabelRem As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents TimerPending As System.Windows.Forms.Timer
End Class
End Namespace
