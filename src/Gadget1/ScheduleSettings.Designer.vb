Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScheduleSettings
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
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RichTextBoxTaskLab = New System.Windows.Forms.RichTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CheckBoxRepeat = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ComboBoxHour = New System.Windows.Forms.ComboBox()
        Me.LabelHour = New System.Windows.Forms.Label()
        Me.ComboBoxMinute = New System.Windows.Forms.ComboBox()
        Me.LabelMinute = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(10, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.Text = "Label10"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.chronometer
        Me.PictureBox1.Location = New System.Drawing.Point(536, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.BackColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(10, 54)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(272, 64)
        Me.Panel6.Controls.Add(Me.RichTextBoxTaskLab)
        Me.Panel6.Controls.Add(Me.Label8)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Label8.Visible = False
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 13)
        Me.Label8.Text = "Type here the label of your task"
        '
        'RichTextBoxTaskLab
        '
        Me.RichTextBoxTaskLab.BackColor = System.Drawing.Color.Black
        Me.RichTextBoxTaskLab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxTaskLab.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxTaskLab.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.RichTextBoxTaskLab.Location = New System.Drawing.Point(4, 2)
        Me.RichTextBoxTaskLab.Name = "RichTextBoxTaskLab"
        Me.RichTextBoxTaskLab.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBoxTaskLab.Size = New System.Drawing.Size(262, 58)
        Me.RichTextBoxTaskLab.TabIndex = 1
        Me.RichTextBoxTaskLab.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(292, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.Text = "Label It !"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(10, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(558, 28)
        Me.Panel1.Controls.Add(Me.CheckBox4)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox1.ForeColor = System.Drawing.Color.Orange
        Me.CheckBox1.Location = New System.Drawing.Point(6, 5)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Once"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox2.ForeColor = System.Drawing.Color.Orange
        Me.CheckBox2.Location = New System.Drawing.Point(120, 5)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "Every Day"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox3.ForeColor = System.Drawing.Color.Orange
        Me.CheckBox3.Location = New System.Drawing.Point(250, 5)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Days of the Week"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox4.ForeColor = System.Drawing.Color.Orange
        Me.CheckBox4.Location = New System.Drawing.Point(420, 5)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "Monthly"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(10, 160)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(558, 28)
        Me.Panel3.Controls.Add(Me.CheckBox11)
        Me.Panel3.Controls.Add(Me.CheckBox10)
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox8)
        Me.Panel3.Controls.Add(Me.CheckBox7)
        Me.Panel3.Controls.Add(Me.CheckBox6)
        Me.Panel3.Controls.Add(Me.CheckBox5)
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox5.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox5.Location = New System.Drawing.Point(6, 5)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabIndex = 0
        Me.CheckBox5.Text = "Monday"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox6.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox6.Location = New System.Drawing.Point(85, 5)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabIndex = 1
        Me.CheckBox6.Text = "Tuesday"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox7.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox7.Location = New System.Drawing.Point(164, 5)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabIndex = 2
        Me.CheckBox7.Text = "Wednesday"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox8.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox8.Location = New System.Drawing.Point(243, 5)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabIndex = 3
        Me.CheckBox8.Text = "Thursday"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox9.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox9.Location = New System.Drawing.Point(322, 5)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabIndex = 4
        Me.CheckBox9.Text = "Friday"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox10.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox10.Location = New System.Drawing.Point(401, 5)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabIndex = 5
        Me.CheckBox10.Text = "Saturday"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox11.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox11.Location = New System.Drawing.Point(480, 5)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.TabIndex = 6
        Me.CheckBox11.Text = "Sunday"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(10, 192)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(558, 50)
        Me.Panel4.Controls.Add(Me.CheckBox23)
        Me.Panel4.Controls.Add(Me.CheckBox22)
        Me.Panel4.Controls.Add(Me.CheckBox21)
        Me.Panel4.Controls.Add(Me.CheckBox20)
        Me.Panel4.Controls.Add(Me.CheckBox19)
        Me.Panel4.Controls.Add(Me.CheckBox18)
        Me.Panel4.Controls.Add(Me.CheckBox17)
        Me.Panel4.Controls.Add(Me.CheckBox16)
        Me.Panel4.Controls.Add(Me.CheckBox15)
        Me.Panel4.Controls.Add(Me.CheckBox14)
        Me.Panel4.Controls.Add(Me.CheckBox13)
        Me.Panel4.Controls.Add(Me.CheckBox12)
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox12.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox12.Location = New System.Drawing.Point(6, 5)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.TabIndex = 0
        Me.CheckBox12.Text = "January"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox13.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox13.Location = New System.Drawing.Point(98, 5)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.TabIndex = 1
        Me.CheckBox13.Text = "February"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox14.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox14.Location = New System.Drawing.Point(190, 5)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.TabIndex = 2
        Me.CheckBox14.Text = "March"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox15.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox15.Location = New System.Drawing.Point(282, 5)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.TabIndex = 3
        Me.CheckBox15.Text = "April"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox16.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox16.Location = New System.Drawing.Point(374, 5)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.TabIndex = 4
        Me.CheckBox16.Text = "May"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox17.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox17.Location = New System.Drawing.Point(466, 5)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.TabIndex = 5
        Me.CheckBox17.Text = "June"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox18.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox18.Location = New System.Drawing.Point(6, 27)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.TabIndex = 6
        Me.CheckBox18.Text = "July"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.AutoSize = True
        Me.CheckBox19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox19.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox19.Location = New System.Drawing.Point(98, 27)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.TabIndex = 7
        Me.CheckBox19.Text = "August"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.AutoSize = True
        Me.CheckBox20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox20.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox20.Location = New System.Drawing.Point(190, 27)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.TabIndex = 8
        Me.CheckBox20.Text = "September"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.AutoSize = True
        Me.CheckBox21.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox21.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox21.Location = New System.Drawing.Point(282, 27)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.TabIndex = 9
        Me.CheckBox21.Text = "October"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.AutoSize = True
        Me.CheckBox22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox22.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox22.Location = New System.Drawing.Point(374, 27)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.TabIndex = 10
        Me.CheckBox22.Text = "November"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.AutoSize = True
        Me.CheckBox23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox23.ForeColor = System.Drawing.Color.Gray
        Me.CheckBox23.Location = New System.Drawing.Point(466, 27)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.TabIndex = 11
        Me.CheckBox23.Text = "December"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Silver
        Me.Label14.Location = New System.Drawing.Point(10, 256)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.Text = "Time :"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarForeColor = System.Drawing.Color.DeepSkyBlue
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(56, 252)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(90, 20)
        Me.DateTimePicker1.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Silver
        Me.Label5.Visible = False
        Me.Label5.Location = New System.Drawing.Point(160, 256)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.Text = "Date :"
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Location = New System.Drawing.Point(202, 252)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(170, 20)
        Me.DateTimePicker3.TabIndex = 3
        Me.DateTimePicker3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Silver
        Me.Label2.Visible = False
        Me.Label2.Location = New System.Drawing.Point(160, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.Text = "Day of the month :"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(266, 252)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(50, 20)
        Me.DateTimePicker2.TabIndex = 4
        Me.DateTimePicker2.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(390, 248)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(178, 58)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.CheckBoxRepeat)
        '
        'CheckBoxRepeat
        '
        Me.CheckBoxRepeat.AutoSize = True
        Me.CheckBoxRepeat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBoxRepeat.ForeColor = System.Drawing.Color.Gray
        Me.CheckBoxRepeat.Location = New System.Drawing.Point(6, 5)
        Me.CheckBoxRepeat.Name = "CheckBoxRepeat"
        Me.CheckBoxRepeat.TabIndex = 0
        Me.CheckBoxRepeat.Text = "Repeat every"
        Me.CheckBoxRepeat.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Enabled = False
        Me.Panel8.Location = New System.Drawing.Point(4, 26)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(168, 26)
        Me.Panel8.Controls.Add(Me.LabelMinute)
        Me.Panel8.Controls.Add(Me.ComboBoxMinute)
        Me.Panel8.Controls.Add(Me.LabelHour)
        Me.Panel8.Controls.Add(Me.ComboBoxHour)
        '
        'ComboBoxHour
        '
        Me.ComboBoxHour.BackColor = System.Drawing.Color.Black
        Me.ComboBoxHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHour.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxHour.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ComboBoxHour.FormattingEnabled = True
        Me.ComboBoxHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboBoxHour.Location = New System.Drawing.Point(2, 2)
        Me.ComboBoxHour.Name = "ComboBoxHour"
        Me.ComboBoxHour.Size = New System.Drawing.Size(44, 21)
        Me.ComboBoxHour.TabIndex = 0
        '
        'LabelHour
        '
        Me.LabelHour.AutoSize = True
        Me.LabelHour.ForeColor = System.Drawing.Color.Silver
        Me.LabelHour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelHour.Location = New System.Drawing.Point(48, 6)
        Me.LabelHour.Name = "LabelHour"
        Me.LabelHour.Size = New System.Drawing.Size(13, 13)
        Me.LabelHour.Text = "h"
        '
        'ComboBoxMinute
        '
        Me.ComboBoxMinute.BackColor = System.Drawing.Color.Black
        Me.ComboBoxMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMinute.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxMinute.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.ComboBoxMinute.FormattingEnabled = True
        Me.ComboBoxMinute.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.ComboBoxMinute.Location = New System.Drawing.Point(72, 2)
        Me.ComboBoxMinute.Name = "ComboBoxMinute"
        Me.ComboBoxMinute.Size = New System.Drawing.Size(44, 21)
        Me.ComboBoxMinute.TabIndex = 0
        '
        'LabelMinute
        '
        Me.LabelMinute.AutoSize = True
        Me.LabelMinute.ForeColor = System.Drawing.Color.Silver
        Me.LabelMinute.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMinute.Location = New System.Drawing.Point(118, 6)
        Me.LabelMinute.Name = "LabelMinute"
        Me.LabelMinute.Size = New System.Drawing.Size(23, 13)
        Me.LabelMinute.Text = "min"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.TextBox1.Location = New System.Drawing.Point(10, 318)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(400, 20)
        Me.TextBox1.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button1.Location = New System.Drawing.Point(416, 316)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Program..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button5.Location = New System.Drawing.Point(532, 316)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 23)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "X"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Black
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.TextBox2.Location = New System.Drawing.Point(10, 348)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(400, 20)
        Me.TextBox2.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Silver
        Me.Label13.Location = New System.Drawing.Point(420, 351)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.Text = "Web Address"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button7.Location = New System.Drawing.Point(532, 346)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 23)
        Me.Button7.TabIndex = 9
        Me.Button7.Text = "X"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.Black
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox4.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.TextBox4.Location = New System.Drawing.Point(10, 378)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(400, 20)
        Me.TextBox4.TabIndex = 10
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button4.Location = New System.Drawing.Point(416, 376)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(62, 23)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Sound..."
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button6.Enabled = False
        Me.Button6.Location = New System.Drawing.Point(482, 376)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 23)
        Me.Button6.TabIndex = 12
        Me.Button6.Text = "Test"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button8.Location = New System.Drawing.Point(532, 376)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 23)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "X"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(382, 420)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 28)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Finish"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Button3.Location = New System.Drawing.Point(478, 420)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 28)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "Cancel"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        '
        'OpenFileDialog2
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'ScheduleSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(578, 460)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ScheduleSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminder"
        Me.TopMost = True
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label10)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
End Namespace
