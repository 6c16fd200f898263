Namespace Gadget1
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Remember))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.LabelRem = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelAnnounce = New System.Windows.Forms.Label()
        Me.LabelRepT = New System.Windows.Forms.Label()
        Me.ButtonCancelRepeat = New System.Windows.Forms.Button()
        Me.ButtonDisable = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.LabelHrs = New System.Windows.Forms.Label()
        Me.LabelPending = New System.Windows.Forms.Label()
        Me.ButtonMessages = New System.Windows.Forms.Button()
        Me.TimerPending = New System.Windows.Forms.Timer(Me.components)
        Me.RoundButton1 = New Gadget1.RoundButton()
        Me.RoundButton2 = New Gadget1.RoundButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button1.BackgroundImage = My.Resources.Resources.background
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Orange
        Me.Button1.Location = New System.Drawing.Point(19, 85)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 30)
        Me.Button1.TabIndex = 2
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button2.BackgroundImage = My.Resources.Resources.background
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Orange
        Me.Button2.Location = New System.Drawing.Point(498, 68)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(115, 30)
        Me.Button2.TabIndex = 3
        Me.Button2.TabStop = False
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = False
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
        Me.Button3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button3.Location = New System.Drawing.Point(155, 45)
        Me.Button3.MaximumSize = New System.Drawing.Size(324, 82)
        Me.Button3.MinimumSize = New System.Drawing.Size(324, 82)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(324, 82)
        Me.Button3.TabIndex = 4
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Black
        Me.Button4.BackgroundImage = My.Resources.Resources.background
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Orange
        Me.Button4.Location = New System.Drawing.Point(19, 52)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 30)
        Me.Button4.TabIndex = 5
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Black
        Me.Button5.BackgroundImage = My.Resources.Resources.background
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Orange
        Me.Button5.Location = New System.Drawing.Point(155, 19)
        Me.Button5.MaximumSize = New System.Drawing.Size(324, 23)
        Me.Button5.MinimumSize = New System.Drawing.Size(324, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(324, 23)
        Me.Button5.TabIndex = 6
        Me.Button5.TabStop = False
        Me.Button5.Text = "Task time"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(265, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "W8 Sidebar Reminder"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Black
        Me.Button6.BackgroundImage = My.Resources.Resources.background
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(80, 9)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(470, 149)
        Me.Button6.TabIndex = 11
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(36, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.MediumTurquoise
        Me.RichTextBox1.Location = New System.Drawing.Point(161, 50)
        Me.RichTextBox1.MaximumSize = New System.Drawing.Size(312, 72)
        Me.RichTextBox1.MinimumSize = New System.Drawing.Size(312, 72)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(312, 72)
        Me.RichTextBox1.TabIndex = 12
        Me.RichTextBox1.Text = " " & Global.Microsoft.VisualBasic.ChrW(10) & " " & Global.Microsoft.VisualBasic.ChrW(10) & " "
        '
        'LabelRem
        '
        Me.LabelRem.AutoSize = True
        Me.LabelRem.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LabelRem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRem.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelRem.Location = New System.Drawing.Point(276, 9)
        Me.LabelRem.Name = "LabelRem"
        Me.LabelRem.Size = New System.Drawing.Size(83, 13)
        Me.LabelRem.TabIndex = 14
        Me.LabelRem.Text = " Remember !"
        '
        'Timer2
        '
        Me.Timer2.Interval = 5
        '
        'Timer3
        '
        Me.Timer3.Interval = 5
        '
        'LabelAnnounce
        '
        Me.LabelAnnounce.AutoSize = True
        Me.LabelAnnounce.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.LabelAnnounce.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAnnounce.ForeColor = System.Drawing.Color.Orange
        Me.LabelAnnounce.Location = New System.Drawing.Point(511, 22)
        Me.LabelAnnounce.MaximumSize = New System.Drawing.Size(88, 26)
        Me.LabelAnnounce.MinimumSize = New System.Drawing.Size(88, 26)
        Me.LabelAnnounce.Name = "LabelAnnounce"
        Me.LabelAnnounce.Size = New System.Drawing.Size(88, 26)
        Me.LabelAnnounce.TabIndex = 15
        Me.LabelAnnounce.Text = "Task will be" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "repeated every"
        Me.LabelAnnounce.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelRepT
        '
        Me.LabelRepT.AutoSize = True
        Me.LabelRepT.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.LabelRepT.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRepT.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelRepT.Location = New System.Drawing.Point(510, 45)
        Me.LabelRepT.MaximumSize = New System.Drawing.Size(88, 13)
        Me.LabelRepT.MinimumSize = New System.Drawing.Size(88, 13)
        Me.LabelRepT.Name = "LabelRepT"
        Me.LabelRepT.Size = New System.Drawing.Size(88, 13)
        Me.LabelRepT.TabIndex = 16
        Me.LabelRepT.Text = "00 : 00"
        Me.LabelRepT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCancelRepeat
        '
        Me.ButtonCancelRepeat.BackColor = System.Drawing.Color.Black
        Me.ButtonCancelRepeat.BackgroundImage = My.Resources.Resources.background
        Me.ButtonCancelRepeat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCancelRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCancelRepeat.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancelRepeat.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonCancelRepeat.Location = New System.Drawing.Point(505, 100)
        Me.ButtonCancelRepeat.Name = "ButtonCancelRepeat"
        Me.ButtonCancelRepeat.Size = New System.Drawing.Size(100, 20)
        Me.ButtonCancelRepeat.TabIndex = 17
        Me.ButtonCancelRepeat.Text = "Cancel repeating"
        Me.ButtonCancelRepeat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCancelRepeat.UseVisualStyleBackColor = False
        '
        'ButtonDisable
        '
        Me.ButtonDisable.BackColor = System.Drawing.Color.Black
        Me.ButtonDisable.BackgroundImage = My.Resources.Resources.background
        Me.ButtonDisable.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDisable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDisable.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDisable.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonDisable.Location = New System.Drawing.Point(32, 27)
        Me.ButtonDisable.Name = "ButtonDisable"
        Me.ButtonDisable.Size = New System.Drawing.Size(95, 20)
        Me.ButtonDisable.TabIndex = 18
        Me.ButtonDisable.Text = "Disable Task"
        Me.ButtonDisable.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDisable.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.Color.Black
        Me.ButtonDelete.BackgroundImage = My.Resources.Resources.background
        Me.ButtonDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDelete.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDelete.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonDelete.Location = New System.Drawing.Point(32, 119)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(95, 20)
        Me.ButtonDelete.TabIndex = 19
        Me.ButtonDelete.Text = "Delete Task"
        Me.ButtonDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'LabelHrs
        '
        Me.LabelHrs.AutoSize = True
        Me.LabelHrs.BackColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.LabelHrs.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHrs.ForeColor = System.Drawing.Color.Gray
        Me.LabelHrs.Location = New System.Drawing.Point(530, 55)
        Me.LabelHrs.Name = "LabelHrs"
        Me.LabelHrs.Size = New System.Drawing.Size(49, 12)
        Me.LabelHrs.TabIndex = 20
        Me.LabelHrs.Text = "hrs : min"
        Me.LabelHrs.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelPending
        '
        Me.LabelPending.AutoSize = True
        Me.LabelPending.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.LabelPending.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPending.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelPending.Location = New System.Drawing.Point(187, 126)
        Me.LabelPending.MaximumSize = New System.Drawing.Size(260, 13)
        Me.LabelPending.MinimumSize = New System.Drawing.Size(260, 13)
        Me.LabelPending.Name = "LabelPending"
        Me.LabelPending.Size = New System.Drawing.Size(260, 13)
        Me.LabelPending.TabIndex = 21
        Me.LabelPending.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonMessages
        '
        Me.ButtonMessages.BackColor = System.Drawing.Color.Black
        Me.ButtonMessages.BackgroundImage = My.Resources.Resources.background
        Me.ButtonMessages.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonMessages.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMessages.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMessages.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ButtonMessages.Location = New System.Drawing.Point(508, 122)
        Me.ButtonMessages.MaximumSize = New System.Drawing.Size(95, 20)
        Me.ButtonMessages.MinimumSize = New System.Drawing.Size(95, 20)
        Me.ButtonMessages.Name = "ButtonMessages"
        Me.ButtonMessages.Size = New System.Drawing.Size(95, 20)
        Me.ButtonMessages.TabIndex = 22
        Me.ButtonMessages.Text = "View messages"
        Me.ButtonMessages.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonMessages.UseVisualStyleBackColor = False
        '
        'TimerPending
        '
        Me.TimerPending.Interval = 2000
        '
        'RoundButton1
        '
        Me.RoundButton1.BackColor = System.Drawing.Color.Black
        Me.RoundButton1.BackgroundImage = CType(resources.GetObject("RoundButton1.BackgroundImage"), System.Drawing.Image)
        Me.RoundButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatAppearance.BorderSize = 2
        Me.RoundButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton1.Location = New System.Drawing.Point(4, 8)
        Me.RoundButton1.MinimumSize = New System.Drawing.Size(114, 114)
        Me.RoundButton1.Name = "RoundButton1"
        Me.RoundButton1.Size = New System.Drawing.Size(150, 150)
        Me.RoundButton1.TabIndex = 9
        Me.RoundButton1.TabStop = False
        Me.RoundButton1.UseVisualStyleBackColor = False
        '
        'RoundButton2
        '
        Me.RoundButton2.BackColor = System.Drawing.Color.Black
        Me.RoundButton2.BackgroundImage = CType(resources.GetObject("RoundButton2.BackgroundImage"), System.Drawing.Image)
        Me.RoundButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatAppearance.BorderSize = 2
        Me.RoundButton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton2.Location = New System.Drawing.Point(480, 8)
        Me.RoundButton2.Name = "RoundButton2"
        Me.RoundButton2.Size = New System.Drawing.Size(150, 150)
        Me.RoundButton2.TabIndex = 10
        Me.RoundButton2.TabStop = False
        Me.RoundButton2.UseVisualStyleBackColor = False
        '
        'Remember
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.img
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(634, 170)
        Me.Controls.Add(Me.ButtonMessages)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.LabelPending)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LabelAnnounce)
        Me.Controls.Add(Me.LabelRepT)
        Me.Controls.Add(Me.LabelHrs)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonDisable)
        Me.Controls.Add(Me.ButtonCancelRepeat)
        Me.Controls.Add(Me.LabelRem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RoundButton1)
        Me.Controls.Add(Me.RoundButton2)
        Me.Controls.Add(Me.Button6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(634, 170)
        Me.MinimumSize = New System.Drawing.Size(634, 170)
        Me.Name = "Remember"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "W8 Message"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RoundButton1 As Gadget1.RoundButton
    Friend WithEvents RoundButton2 As Gadget1.RoundButton
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents LabelRem As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents LabelAnnounce As System.Windows.Forms.Label
    Friend WithEvents LabelRepT As System.Windows.Forms.Label
    Friend WithEvents ButtonCancelRepeat As System.Windows.Forms.Button
    Friend WithEvents ButtonDisable As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents LabelHrs As System.Windows.Forms.Label
    Friend WithEvents LabelPending As System.Windows.Forms.Label
    Friend WithEvents ButtonMessages As System.Windows.Forms.Button
    Friend WithEvents TimerPending As System.Windows.Forms.Timer
End Class
End Namespace
