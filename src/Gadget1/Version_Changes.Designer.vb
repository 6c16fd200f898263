Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Version_Changes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Version_Changes))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelPayPal = New System.Windows.Forms.Panel()
        Me.ButtonMaxDonation = New System.Windows.Forms.Button()
        Me.ButtDonat3 = New System.Windows.Forms.Button()
        Me.ButtonDon2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ThanksButton = New System.Windows.Forms.Button()
        Me.PanelPayPal.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.ForeColor = System.Drawing.Color.LightBlue
        Me.RichTextBox1.Location = New System.Drawing.Point(21, 21)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(572, 355)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.RichTextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox2.ForeColor = System.Drawing.Color.Azure
        Me.RichTextBox2.Location = New System.Drawing.Point(21, 91)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox2.Size = New System.Drawing.Size(572, 285)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = resources.GetString("RichTextBox2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Viner Hand ITC", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(590, 1)
        Me.Label3.MaximumSize = New System.Drawing.Size(23, 20)
        Me.Label3.MinimumSize = New System.Drawing.Size(23, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "X"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 83)
        Me.Label1.MaximumSize = New System.Drawing.Size(574, 2)
        Me.Label1.MinimumSize = New System.Drawing.Size(574, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(574, 2)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label2.Location = New System.Drawing.Point(98, 24)
        Me.Label2.MaximumSize = New System.Drawing.Size(420, 14)
        Me.Label2.MinimumSize = New System.Drawing.Size(420, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label4.Location = New System.Drawing.Point(98, 45)
        Me.Label4.MaximumSize = New System.Drawing.Size(420, 14)
        Me.Label4.MinimumSize = New System.Drawing.Size(420, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(420, 14)
        Me.Label4.TabIndex = 11
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(17, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Version Info"
        '
        'RichTextBox3
        '
        Me.RichTextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.RichTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox3.ForeColor = System.Drawing.Color.Azure
        Me.RichTextBox3.Location = New System.Drawing.Point(21, 91)
        Me.RichTextBox3.MaximumSize = New System.Drawing.Size(572, 285)
        Me.RichTextBox3.Name = "RichTextBox3"
        Me.RichTextBox3.ReadOnly = True
        Me.RichTextBox3.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox3.Size = New System.Drawing.Size(572, 285)
        Me.RichTextBox3.TabIndex = 15
        Me.RichTextBox3.Text = ""
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.Button1.Location = New System.Drawing.Point(519, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Check"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.Button2.Location = New System.Drawing.Point(244, 62)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 23)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Download && Update"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Lucida Handwriting", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Firebrick
        Me.Label6.Location = New System.Drawing.Point(508, 380)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 14)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Powered by VelvaNo"
        '
        'PanelPayPal
        '
        Me.PanelPayPal.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.PanelPayPal.Controls.Add(Me.ButtonMaxDonation)
        Me.PanelPayPal.Controls.Add(Me.ButtDonat3)
        Me.PanelPayPal.Controls.Add(Me.ButtonDon2)
        Me.PanelPayPal.Controls.Add(Me.Label7)
        Me.PanelPayPal.Location = New System.Drawing.Point(110, 21)
        Me.PanelPayPal.Name = "PanelPayPal"
        Me.PanelPayPal.Size = New System.Drawing.Size(396, 41)
        Me.PanelPayPal.TabIndex = 18
        '
        'ButtonMaxDonation
        '
        Me.ButtonMaxDonation.BackColor = System.Drawing.Color.Transparent
        Me.ButtonMaxDonation.BackgroundImage = My.Resources.Resources.DonMax
        Me.ButtonMaxDonation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonMaxDonation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonMaxDonation.Location = New System.Drawing.Point(267, 20)
        Me.ButtonMaxDonation.Name = "ButtonMaxDonation"
        Me.ButtonMaxDonation.Size = New System.Drawing.Size(70, 16)
        Me.ButtonMaxDonation.TabIndex = 3
        Me.ButtonMaxDonation.UseVisualStyleBackColor = False
        '
        'ButtDonat3
        '
        Me.ButtDonat3.BackColor = System.Drawing.Color.Transparent
        Me.ButtDonat3.BackgroundImage = My.Resources.Resources.PPal3USD
        Me.ButtDonat3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtDonat3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtDonat3.Location = New System.Drawing.Point(163, 20)
        Me.ButtDonat3.Name = "ButtDonat3"
        Me.ButtDonat3.Size = New System.Drawing.Size(70, 16)
        Me.ButtDonat3.TabIndex = 2
        Me.ButtDonat3.UseVisualStyleBackColor = False
        '
        'ButtonDon2
        '
        Me.ButtonDon2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonDon2.BackgroundImage = My.Resources.Resources.PayP2USD
        Me.ButtonDon2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonDon2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonDon2.Location = New System.Drawing.Point(59, 20)
        Me.ButtonDon2.Name = "ButtonDon2"
        Me.ButtonDon2.Size = New System.Drawing.Size(70, 16)
        Me.ButtonDon2.TabIndex = 1
        Me.ButtonDon2.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Label7.Location = New System.Drawing.Point(56, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(284, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "FREE donation suggested if you love W8 Sidebar"
        '
        'ThanksButton
        '
        Me.ThanksButton.BackColor = System.Drawing.Color.Black
        Me.ThanksButton.BackgroundImage = My.Resources.Resources.background
        Me.ThanksButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ThanksButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ThanksButton.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ThanksButton.ForeColor = System.Drawing.Color.LightSeaGreen
        Me.ThanksButton.Location = New System.Drawing.Point(21, 39)
        Me.ThanksButton.Name = "ThanksButton"
        Me.ThanksButton.Size = New System.Drawing.Size(75, 23)
        Me.ThanksButton.TabIndex = 19
        Me.ThanksButton.Text = "Donate"
        Me.ThanksButton.UseVisualStyleBackColor = False
        '
        'Version_Changes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(616, 400)
        Me.Controls.Add(Me.ThanksButton)
        Me.Controls.Add(Me.PanelPayPal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.RichTextBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ForeColor = System.Drawing.Color.LightBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Version_Changes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Version Info"
        Me.PanelPayPal.ResumeLayout(False)
        Me.PanelPayPal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelPayPal As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonMaxDonation As System.Windows.Forms.Button
    Friend WithEvents ButtDonat3 As System.Windows.Forms.Button
    Friend WithEvents ButtonDon2 As System.Windows.Forms.Button
    Friend WithEvents ThanksButton As System.Windows.Forms.Button
End Class
End Namespace
