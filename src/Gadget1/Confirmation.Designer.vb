Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Confirmation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Confirmation))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RoundButton4 = New Gadget1.RoundButton()
        Me.RoundButton3 = New Gadget1.RoundButton()
        Me.RoundButton2 = New Gadget1.RoundButton()
        Me.RoundButton1 = New Gadget1.RoundButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Button1.Location = New System.Drawing.Point(106, 20)
        Me.Button1.MaximumSize = New System.Drawing.Size(215, 30)
        Me.Button1.MinimumSize = New System.Drawing.Size(215, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(215, 30)
        Me.Button1.TabIndex = 4
        Me.Button1.TabStop = False
        Me.Button1.Text = "Confirm"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Black
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Button2.Location = New System.Drawing.Point(106, 50)
        Me.Button2.MaximumSize = New System.Drawing.Size(215, 30)
        Me.Button2.MinimumSize = New System.Drawing.Size(215, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(215, 30)
        Me.Button2.TabIndex = 5
        Me.Button2.TabStop = False
        Me.Button2.Text = " Hibernation ?"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Black
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button3.FlatAppearance.BorderSize = 2
        Me.Button3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(55, 3)
        Me.Button3.MaximumSize = New System.Drawing.Size(315, 98)
        Me.Button3.MinimumSize = New System.Drawing.Size(315, 98)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(315, 98)
        Me.Button3.TabIndex = 6
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = False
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
        Me.Button4.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button4.Location = New System.Drawing.Point(106, 75)
        Me.Button4.MaximumSize = New System.Drawing.Size(95, 23)
        Me.Button4.MinimumSize = New System.Drawing.Size(95, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(95, 23)
        Me.Button4.TabIndex = 11
        Me.Button4.TabStop = False
        Me.Button4.Text = "0 Bytes"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Black
        Me.Button5.BackgroundImage = My.Resources.Resources.background
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button5.Location = New System.Drawing.Point(226, 75)
        Me.Button5.MaximumSize = New System.Drawing.Size(95, 23)
        Me.Button5.MinimumSize = New System.Drawing.Size(95, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(95, 23)
        Me.Button5.TabIndex = 12
        Me.Button5.TabStop = False
        Me.Button5.Text = "View Items"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label1.Location = New System.Drawing.Point(106, 81)
        Me.Label1.MaximumSize = New System.Drawing.Size(215, 16)
        Me.Label1.MinimumSize = New System.Drawing.Size(215, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 16)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Do you want to download it ?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RoundButton4
        '
        Me.RoundButton4.BackColor = System.Drawing.Color.Black
        Me.RoundButton4.BackgroundImage = My.Resources.Resources.background
        Me.RoundButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoundButton4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton4.FlatAppearance.BorderSize = 0
        Me.RoundButton4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RoundButton4.ForeColor = System.Drawing.Color.Red
        Me.RoundButton4.Location = New System.Drawing.Point(335, 17)
        Me.RoundButton4.MinimumSize = New System.Drawing.Size(70, 70)
        Me.RoundButton4.Name = "RoundButton4"
        Me.RoundButton4.Size = New System.Drawing.Size(75, 70)
        Me.RoundButton4.TabIndex = 10
        Me.RoundButton4.TabStop = False
        Me.RoundButton4.Text = "No"
        Me.RoundButton4.UseVisualStyleBackColor = False
        '
        'RoundButton3
        '
        Me.RoundButton3.BackColor = System.Drawing.Color.Black
        Me.RoundButton3.BackgroundImage = My.Resources.Resources.background
        Me.RoundButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RoundButton3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton3.FlatAppearance.BorderSize = 0
        Me.RoundButton3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RoundButton3.ForeColor = System.Drawing.Color.LimeGreen
        Me.RoundButton3.Location = New System.Drawing.Point(17, 17)
        Me.RoundButton3.MinimumSize = New System.Drawing.Size(70, 70)
        Me.RoundButton3.Name = "RoundButton3"
        Me.RoundButton3.Size = New System.Drawing.Size(75, 70)
        Me.RoundButton3.TabIndex = 9
        Me.RoundButton3.TabStop = False
        Me.RoundButton3.Text = "Yes"
        Me.RoundButton3.UseVisualStyleBackColor = False
        '
        'RoundButton2
        '
        Me.RoundButton2.BackColor = System.Drawing.Color.Black
        Me.RoundButton2.BackgroundImage = CType(resources.GetObject("RoundButton2.BackgroundImage"), System.Drawing.Image)
        Me.RoundButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatAppearance.BorderSize = 3
        Me.RoundButton2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton2.Location = New System.Drawing.Point(322, 2)
        Me.RoundButton2.MaximumSize = New System.Drawing.Size(99, 99)
        Me.RoundButton2.MinimumSize = New System.Drawing.Size(99, 99)
        Me.RoundButton2.Name = "RoundButton2"
        Me.RoundButton2.Size = New System.Drawing.Size(99, 99)
        Me.RoundButton2.TabIndex = 8
        Me.RoundButton2.TabStop = False
        Me.RoundButton2.UseVisualStyleBackColor = False
        '
        'RoundButton1
        '
        Me.RoundButton1.BackColor = System.Drawing.Color.Black
        Me.RoundButton1.BackgroundImage = CType(resources.GetObject("RoundButton1.BackgroundImage"), System.Drawing.Image)
        Me.RoundButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoundButton1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatAppearance.BorderSize = 3
        Me.RoundButton1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.RoundButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RoundButton1.Location = New System.Drawing.Point(5, 2)
        Me.RoundButton1.MaximumSize = New System.Drawing.Size(99, 99)
        Me.RoundButton1.MinimumSize = New System.Drawing.Size(99, 99)
        Me.RoundButton1.Name = "RoundButton1"
        Me.RoundButton1.Size = New System.Drawing.Size(99, 99)
        Me.RoundButton1.TabIndex = 7
        Me.RoundButton1.TabStop = False
        Me.RoundButton1.UseVisualStyleBackColor = False
        '
        'Confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.img
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(425, 105)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.RoundButton4)
        Me.Controls.Add(Me.RoundButton3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RoundButton2)
        Me.Controls.Add(Me.RoundButton1)
        Me.Controls.Add(Me.Button3)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximumSize = New System.Drawing.Size(425, 105)
        Me.MinimumSize = New System.Drawing.Size(425, 105)
        Me.Name = "Confirmation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents RoundButton1 As Gadget1.RoundButton
    Friend WithEvents RoundButton2 As Gadget1.RoundButton
    Friend WithEvents RoundButton3 As Gadget1.RoundButton
    Friend WithEvents RoundButton4 As Gadget1.RoundButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
