Namespace Gadget1
Partial Class W8Start
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGVFirstProg = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabAdmTools = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBoxMExplorer = New System.Windows.Forms.CheckBox()
        Me.CheckBoxConfirmation = New System.Windows.Forms.CheckBox()
        Me.ButtonPinFile = New System.Windows.Forms.Button()
        Me.CheckBoxStartFromDesktop = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxStart = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBarTransparency = New System.Windows.Forms.TrackBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.LabelTransparency = New System.Windows.Forms.Label()
        Me.LabelAllPrograms = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.LabelBackAP = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelDonation = New System.Windows.Forms.Panel()
        Me.LabelTY = New System.Windows.Forms.Label()
        Me.MaxDonate = New System.Windows.Forms.Button()
        Me.Donate3Dol = New System.Windows.Forms.Button()
        Me.Pay2USD = New System.Windows.Forms.Button()
        Me.LabelFreeDon = New System.Windows.Forms.Label()
        Me.LabelDonate = New System.Windows.Forms.Label()
        Me.LabelVelvaNo = New System.Windows.Forms.Label()
        Me.LabelXEol = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ButtonSHTDOption = New System.Windows.Forms.Button()
        Me.LabelRegEdit = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelPictures = New System.Windows.Forms.Label()
        Me.LabelRun = New System.Windows.Forms.Label()
        Me.LabelCtrlPan = New System.Windows.Forms.Label()
        Me.LabelComp = New System.Windows.Forms.Label()
        Me.LabelDefPeg = New System.Windows.Forms.Label()
        Me.LabelDevPrint = New System.Windows.Forms.Label()
        Me.LabelVideos = New System.Windows.Forms.Label()
        Me.LabelMusic = New System.Windows.Forms.Label()
        Me.LabelGames = New System.Windows.Forms.Label()
        Me.LabelDown = New System.Windows.Forms.Label()
        Me.LabelDoc = New System.Windows.Forms.Label()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PinToStartMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RemoveFromStartMenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SleepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HibernateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialogPinFile = New System.Windows.Forms.OpenFileDialog()
        Me.MyToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DGVFirstProg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.TrackBarTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanelDonation.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGVFirstProg
        '
        Me.DGVFirstProg.AllowDrop = True
        Me.DGVFirstProg.AllowUserToAddRows = False
        Me.DGVFirstProg.AllowUserToDeleteRows = False
        Me.DGVFirstProg.AllowUserToResizeColumns = False
        Me.DGVFirstProg.AllowUserToResizeRows = False
        Me.DGVFirstProg.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVFirstProg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVFirstProg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVFirstProg.ColumnHeadersVisible = False
        Me.DGVFirstProg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVFirstProg.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVFirstProg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVFirstProg.EnableHeadersVisualStyles = False
        Me.DGVFirstProg.GridColor = System.Drawing.Color.WhiteSmoke
        Me.DGVFirstProg.Location = New System.Drawing.Point(0, 0)
        Me.DGVFirstProg.MaximumSize = New System.Drawing.Size(257, 565)
        Me.DGVFirstProg.MinimumSize = New System.Drawing.Size(257, 0)
        Me.DGVFirstProg.MultiSelect = False
        Me.DGVFirstProg.Name = "DGVFirstProg"
        Me.DGVFirstProg.ReadOnly = True
        Me.DGVFirstProg.RowHeadersVisible = False
        Me.DGVFirstProg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DGVFirstProg.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightBlue
        Me.DGVFirstProg.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGVFirstProg.RowTemplate.Height = 37
        Me.DGVFirstProg.RowTemplate.ReadOnly = True
        Me.DGVFirstProg.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVFirstProg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVFirstProg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVFirstProg.Size = New System.Drawing.Size(257, 565)
        Me.DGVFirstProg.TabIndex = 2
        Me.DGVFirstProg.TabStop = False
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "Icon"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column1.Width = 37
        '
        'Column2
        '
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 205
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "PathToExe"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'LabAdmTools
        '
        Me.LabAdmTools.AutoSize = True
        Me.LabAdmTools.BackColor = System.Drawing.Color.Transparent
        Me.LabAdmTools.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabAdmTools.ForeColor = System.Drawing.Color.White
        Me.LabAdmTools.Location = New System.Drawing.Point(10, 325)
        Me.LabAdmTools.MaximumSize = New System.Drawing.Size(140, 30)
        Me.LabAdmTools.MinimumSize = New System.Drawing.Size(140, 30)
        Me.LabAdmTools.Name = "LabAdmTools"
        Me.LabAdmTools.Size = New System.Drawing.Size(140, 30)
        Me.LabAdmTools.TabIndex = 3
        Me.LabAdmTools.Text = "Administrative Tools  >"
        Me.LabAdmTools.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.LabelTransparency)
        Me.Panel1.Controls.Add(Me.LabelAllPrograms)
        Me.Panel1.Controls.Add(Me.DGVFirstProg)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Controls.Add(Me.LabelBackAP)
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(258, 630)
        Me.Panel1.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.Resources.background
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.CheckBoxMExplorer)
        Me.Panel3.Controls.Add(Me.CheckBoxConfirmation)
        Me.Panel3.Controls.Add(Me.ButtonPinFile)
        Me.Panel3.Controls.Add(Me.CheckBoxStartFromDesktop)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.CheckBoxStart)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.TrackBarTransparency)
        Me.Panel3.Location = New System.Drawing.Point(0, 408)
        Me.Panel3.MaximumSize = New System.Drawing.Size(258, 193)
        Me.Panel3.MinimumSize = New System.Drawing.Size(258, 193)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(258, 193)
        Me.Panel3.TabIndex = 12
        '
        'CheckBoxMExplorer
        '
        Me.CheckBoxMExplorer.AutoSize = True
        Me.CheckBoxMExplorer.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMExplorer.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.CheckBoxMExplorer.Location = New System.Drawing.Point(25, 134)
        Me.CheckBoxMExplorer.Name = "CheckBoxMExplorer"
        Me.CheckBoxMExplorer.Size = New System.Drawing.Size(116, 17)
        Me.CheckBoxMExplorer.TabIndex = 7
        Me.CheckBoxMExplorer.Text = "Show Mini Explorer"
        Me.CheckBoxMExplorer.UseVisualStyleBackColor = False
        '
        'CheckBoxConfirmation
        '
        Me.CheckBoxConfirmation.AutoSize = True
        Me.CheckBoxConfirmation.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxConfirmation.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.CheckBoxConfirmation.Location = New System.Drawing.Point(25, 115)
        Me.CheckBoxConfirmation.Name = "CheckBoxConfirmation"
        Me.CheckBoxConfirmation.Size = New System.Drawing.Size(219, 17)
        Me.CheckBoxConfirmation.TabIndex = 6
        Me.CheckBoxConfirmation.Text = "Show ""Confirmation"" panel at Shut down"
        Me.CheckBoxConfirmation.UseVisualStyleBackColor = False
        '
        'ButtonPinFile
        '
        Me.ButtonPinFile.BackColor = System.Drawing.Color.Black
        Me.ButtonPinFile.BackgroundImage = My.Resources.Resources.background
        Me.ButtonPinFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonPinFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonPinFile.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.ButtonPinFile.Location = New System.Drawing.Point(22, 158)
        Me.ButtonPinFile.Name = "ButtonPinFile"
        Me.ButtonPinFile.Size = New System.Drawing.Size(215, 23)
        Me.ButtonPinFile.TabIndex = 5
        Me.ButtonPinFile.Text = "Pin an extra file to Start Menu"
        Me.MyToolTip.SetToolTip(Me.ButtonPinFile, "     You might want to pin to Start Menu " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a file that does not " & _
                "appear in ""All Programs""")
        Me.ButtonPinFile.UseVisualStyleBackColor = False
        '
        'CheckBoxStartFromDesktop
        '
        Me.CheckBoxStartFromDesktop.AutoSize = True
        Me.CheckBoxStartFromDesktop.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxStartFromDesktop.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.CheckBoxStartFromDesktop.Location = New System.Drawing.Point(25, 96)
        Me.CheckBoxStartFromDesktop.Name = "CheckBoxStartFromDesktop"
        Me.CheckBoxStartFromDesktop.Size = New System.Drawing.Size(150, 17)
        Me.CheckBoxStartFromDesktop.TabIndex = 3
        Me.CheckBoxStartFromDesktop.Text = "Start Windows to Desktop"
        Me.CheckBoxStartFromDesktop.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label2.Location = New System.Drawing.Point(168, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = " ( Win 8 only )"
        '
        'CheckBoxStart
        '
        Me.CheckBoxStart.AutoSize = True
        Me.CheckBoxStart.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxStart.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.CheckBoxStart.Location = New System.Drawing.Point(25, 77)
        Me.CheckBoxStart.Name = "CheckBoxStart"
        Me.CheckBoxStart.Size = New System.Drawing.Size(191, 17)
        Me.CheckBoxStart.TabIndex = 2
        Me.CheckBoxStart.Text = "Start ""StartMenu"" with W8 Sidebar"
        Me.CheckBoxStart.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(7, 60)
        Me.Label1.MinimumSize = New System.Drawing.Size(245, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "100 %"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBarTransparency
        '
        Me.TrackBarTransparency.LargeChange = 1
        Me.TrackBarTransparency.Location = New System.Drawing.Point(7, 9)
        Me.TrackBarTransparency.Maximum = 100
        Me.TrackBarTransparency.Minimum = 60
        Me.TrackBarTransparency.Name = "TrackBarTransparency"
        Me.TrackBarTransparency.Size = New System.Drawing.Size(243, 45)
        Me.TrackBarTransparency.TabIndex = 0
        Me.TrackBarTransparency.Value = 60
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Black
        Me.PictureBox4.Location = New System.Drawing.Point(2, 602)
        Me.PictureBox4.MaximumSize = New System.Drawing.Size(252, 1)
        Me.PictureBox4.MinimumSize = New System.Drawing.Size(252, 1)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(252, 1)
        Me.PictureBox4.TabIndex = 11
        Me.PictureBox4.TabStop = False
        '
        'LabelTransparency
        '
        Me.LabelTransparency.AutoSize = True
        Me.LabelTransparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTransparency.ForeColor = System.Drawing.Color.Gray
        Me.LabelTransparency.Location = New System.Drawing.Point(3, 605)
        Me.LabelTransparency.MinimumSize = New System.Drawing.Size(250, 22)
        Me.LabelTransparency.Name = "LabelTransparency"
        Me.LabelTransparency.Size = New System.Drawing.Size(250, 22)
        Me.LabelTransparency.TabIndex = 10
        Me.LabelTransparency.Text = "StartMenu Settings  "
        Me.LabelTransparency.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelAllPrograms
        '
        Me.LabelAllPrograms.AutoSize = True
        Me.LabelAllPrograms.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelAllPrograms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAllPrograms.ForeColor = System.Drawing.Color.Black
        Me.LabelAllPrograms.Location = New System.Drawing.Point(4, 570)
        Me.LabelAllPrograms.MinimumSize = New System.Drawing.Size(250, 28)
        Me.LabelAllPrograms.Name = "LabelAllPrograms"
        Me.LabelAllPrograms.Size = New System.Drawing.Size(250, 28)
        Me.LabelAllPrograms.TabIndex = 9
        Me.LabelAllPrograms.Text = "  >          All Programs"
        Me.LabelAllPrograms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.ForeColor = System.Drawing.Color.Black
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Indent = 19
        Me.TreeView1.ItemHeight = 21
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.ShowLines = False
        Me.TreeView1.ShowPlusMinus = False
        Me.TreeView1.Size = New System.Drawing.Size(255, 565)
        Me.TreeView1.TabIndex = 8
        '
        'LabelBackAP
        '
        Me.LabelBackAP.AutoSize = True
        Me.LabelBackAP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelBackAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBackAP.ForeColor = System.Drawing.Color.Black
        Me.LabelBackAP.Location = New System.Drawing.Point(4, 570)
        Me.LabelBackAP.MinimumSize = New System.Drawing.Size(250, 28)
        Me.LabelBackAP.Name = "LabelBackAP"
        Me.LabelBackAP.Size = New System.Drawing.Size(250, 28)
        Me.LabelBackAP.TabIndex = 13
        Me.LabelBackAP.Text = "  <          Back"
        Me.LabelBackAP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Black
        Me.Button2.BackgroundImage = My.Resources.Resources.background
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(1, 1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Shut Down"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.mbkgrd
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.PanelDonation)
        Me.Panel2.Controls.Add(Me.LabelDonate)
        Me.Panel2.Controls.Add(Me.LabelVelvaNo)
        Me.Panel2.Controls.Add(Me.LabelXEol)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.LabelRegEdit)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.LabelPictures)
        Me.Panel2.Controls.Add(Me.LabelRun)
        Me.Panel2.Controls.Add(Me.LabelCtrlPan)
        Me.Panel2.Controls.Add(Me.LabelComp)
        Me.Panel2.Controls.Add(Me.LabelDefPeg)
        Me.Panel2.Controls.Add(Me.LabelDevPrint)
        Me.Panel2.Controls.Add(Me.LabelVideos)
        Me.Panel2.Controls.Add(Me.LabelMusic)
        Me.Panel2.Controls.Add(Me.LabelGames)
        Me.Panel2.Controls.Add(Me.LabelDown)
        Me.Panel2.Controls.Add(Me.LabelDoc)
        Me.Panel2.Controls.Add(Me.LabelUser)
        Me.Panel2.Controls.Add(Me.LabAdmTools)
        Me.Panel2.Location = New System.Drawing.Point(268, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(152, 650)
        Me.Panel2.TabIndex = 5
        '
        'PanelDonation
        '
        Me.PanelDonation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDonation.Controls.Add(Me.LabelTY)
        Me.PanelDonation.Controls.Add(Me.MaxDonate)
        Me.PanelDonation.Controls.Add(Me.Donate3Dol)
        Me.PanelDonation.Controls.Add(Me.Pay2USD)
        Me.PanelDonation.Controls.Add(Me.LabelFreeDon)
        Me.PanelDonation.Location = New System.Drawing.Point(1, 490)
        Me.PanelDonation.Name = "PanelDonation"
        Me.PanelDonation.Size = New System.Drawing.Size(149, 92)
        Me.PanelDonation.TabIndex = 24
        '
        'LabelTY
        '
        Me.LabelTY.AutoSize = True
        Me.LabelTY.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelTY.Location = New System.Drawing.Point(44, 76)
        Me.LabelTY.Name = "LabelTY"
        Me.LabelTY.Size = New System.Drawing.Size(58, 13)
        Me.LabelTY.TabIndex = 4
        Me.LabelTY.Text = "Thank you"
        '
        'MaxDonate
        '
        Me.MaxDonate.BackgroundImage = My.Resources.Resources.DonMax
        Me.MaxDonate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MaxDonate.FlatAppearance.BorderSize = 0
        Me.MaxDonate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.MaxDonate.Location = New System.Drawing.Point(38, 57)
        Me.MaxDonate.Name = "MaxDonate"
        Me.MaxDonate.Size = New System.Drawing.Size(70, 16)
        Me.MaxDonate.TabIndex = 3
        Me.MaxDonate.UseVisualStyleBackColor = True
        '
        'Donate3Dol
        '
        Me.Donate3Dol.BackgroundImage = My.Resources.Resources.PPal3USD
        Me.Donate3Dol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Donate3Dol.FlatAppearance.BorderSize = 0
        Me.Donate3Dol.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Donate3Dol.Location = New System.Drawing.Point(76, 33)
        Me.Donate3Dol.Name = "Donate3Dol"
        Me.Donate3Dol.Size = New System.Drawing.Size(70, 16)
        Me.Donate3Dol.TabIndex = 2
        Me.Donate3Dol.UseVisualStyleBackColor = True
        '
        'Pay2USD
        '
        Me.Pay2USD.BackgroundImage = My.Resources.Resources.PayP2USD
        Me.Pay2USD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Pay2USD.FlatAppearance.BorderSize = 0
        Me.Pay2USD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Pay2USD.Location = New System.Drawing.Point(1, 33)
        Me.Pay2USD.Name = "Pay2USD"
        Me.Pay2USD.Size = New System.Drawing.Size(70, 16)
        Me.Pay2USD.TabIndex = 1
        Me.Pay2USD.UseVisualStyleBackColor = True
        '
        'LabelFreeDon
        '
        Me.LabelFreeDon.AutoSize = True
        Me.LabelFreeDon.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelFreeDon.Location = New System.Drawing.Point(5, 1)
        Me.LabelFreeDon.Name = "LabelFreeDon"
        Me.LabelFreeDon.Size = New System.Drawing.Size(131, 26)
        Me.LabelFreeDon.TabIndex = 0
        Me.LabelFreeDon.Text = "FREE donation suggested" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   if you love W8 Sidebar"
        '
        'LabelDonate
        '
        Me.LabelDonate.AutoSize = True
        Me.LabelDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelDonate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDonate.ForeColor = System.Drawing.Color.DarkCyan
        Me.LabelDonate.Location = New System.Drawing.Point(9, 633)
        Me.LabelDonate.Name = "LabelDonate"
        Me.LabelDonate.Size = New System.Drawing.Size(42, 13)
        Me.LabelDonate.TabIndex = 23
        Me.LabelDonate.Text = "Donate"
        '
        'LabelVelvaNo
        '
        Me.LabelVelvaNo.AutoSize = True
        Me.LabelVelvaNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVelvaNo.Font = New System.Drawing.Font("Lucida Handwriting", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVelvaNo.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelVelvaNo.Location = New System.Drawing.Point(60, 633)
        Me.LabelVelvaNo.Name = "LabelVelvaNo"
        Me.LabelVelvaNo.Size = New System.Drawing.Size(88, 14)
        Me.LabelVelvaNo.TabIndex = 22
        Me.LabelVelvaNo.Text = "Powered by VelvaNo"
        '
        'LabelXEol
        '
        Me.LabelXEol.AutoSize = True
        Me.LabelXEol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelXEol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelXEol.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelXEol.Location = New System.Drawing.Point(9, 614)
        Me.LabelXEol.Name = "LabelXEol"
        Me.LabelXEol.Size = New System.Drawing.Size(58, 13)
        Me.LabelXEol.TabIndex = 25
        Me.LabelXEol.Text = "Home page"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.ButtonSHTDOption)
        Me.Panel4.Location = New System.Drawing.Point(21, 583)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(128, 25)
        Me.Panel4.TabIndex = 21
        '
        'ButtonSHTDOption
        '
        Me.ButtonSHTDOption.BackColor = System.Drawing.Color.Black
        Me.ButtonSHTDOption.BackgroundImage = My.Resources.Resources.background
        Me.ButtonSHTDOption.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSHTDOption.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonSHTDOption.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSHTDOption.ForeColor = System.Drawing.Color.White
        Me.ButtonSHTDOption.Location = New System.Drawing.Point(80, 1)
        Me.ButtonSHTDOption.Name = "ButtonSHTDOption"
        Me.ButtonSHTDOption.Size = New System.Drawing.Size(25, 23)
        Me.ButtonSHTDOption.TabIndex = 20
        Me.ButtonSHTDOption.Text = ">"
        Me.ButtonSHTDOption.UseVisualStyleBackColor = False
        '
        'LabelRegEdit
        '
        Me.LabelRegEdit.AutoSize = True
        Me.LabelRegEdit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRegEdit.ForeColor = System.Drawing.Color.White
        Me.LabelRegEdit.Location = New System.Drawing.Point(10, 440)
        Me.LabelRegEdit.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelRegEdit.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelRegEdit.Name = "LabelRegEdit"
        Me.LabelRegEdit.Size = New System.Drawing.Size(140, 20)
        Me.LabelRegEdit.TabIndex = 19
        Me.LabelRegEdit.Text = "Registry Editor"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox3.Location = New System.Drawing.Point(8, 53)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(135, 2)
        Me.PictureBox3.TabIndex = 18
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox2.Location = New System.Drawing.Point(8, 364)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(135, 2)
        Me.PictureBox2.TabIndex = 17
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(8, 315)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(135, 2)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'LabelPictures
        '
        Me.LabelPictures.AutoSize = True
        Me.LabelPictures.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPictures.ForeColor = System.Drawing.Color.White
        Me.LabelPictures.Location = New System.Drawing.Point(10, 193)
        Me.LabelPictures.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelPictures.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelPictures.Name = "LabelPictures"
        Me.LabelPictures.Size = New System.Drawing.Size(140, 20)
        Me.LabelPictures.TabIndex = 15
        Me.LabelPictures.Text = "My Pictures"
        '
        'LabelRun
        '
        Me.LabelRun.AutoSize = True
        Me.LabelRun.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRun.ForeColor = System.Drawing.Color.White
        Me.LabelRun.Location = New System.Drawing.Point(10, 472)
        Me.LabelRun.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelRun.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelRun.Name = "LabelRun"
        Me.LabelRun.Size = New System.Drawing.Size(140, 20)
        Me.LabelRun.TabIndex = 14
        Me.LabelRun.Text = "Run..."
        '
        'LabelCtrlPan
        '
        Me.LabelCtrlPan.AutoSize = True
        Me.LabelCtrlPan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCtrlPan.ForeColor = System.Drawing.Color.White
        Me.LabelCtrlPan.Location = New System.Drawing.Point(10, 408)
        Me.LabelCtrlPan.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelCtrlPan.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelCtrlPan.Name = "LabelCtrlPan"
        Me.LabelCtrlPan.Size = New System.Drawing.Size(140, 20)
        Me.LabelCtrlPan.TabIndex = 13
        Me.LabelCtrlPan.Text = "Control Panel"
        '
        'LabelComp
        '
        Me.LabelComp.AutoSize = True
        Me.LabelComp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelComp.ForeColor = System.Drawing.Color.White
        Me.LabelComp.Location = New System.Drawing.Point(10, 376)
        Me.LabelComp.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelComp.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelComp.Name = "LabelComp"
        Me.LabelComp.Size = New System.Drawing.Size(140, 20)
        Me.LabelComp.TabIndex = 12
        Me.LabelComp.Text = "My Computer"
        '
        'LabelDefPeg
        '
        Me.LabelDefPeg.AutoSize = True
        Me.LabelDefPeg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDefPeg.ForeColor = System.Drawing.Color.White
        Me.LabelDefPeg.Location = New System.Drawing.Point(10, 286)
        Me.LabelDefPeg.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelDefPeg.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelDefPeg.Name = "LabelDefPeg"
        Me.LabelDefPeg.Size = New System.Drawing.Size(140, 20)
        Me.LabelDefPeg.TabIndex = 11
        Me.LabelDefPeg.Text = "Default Programs"
        '
        'LabelDevPrint
        '
        Me.LabelDevPrint.AutoSize = True
        Me.LabelDevPrint.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDevPrint.ForeColor = System.Drawing.Color.White
        Me.LabelDevPrint.Location = New System.Drawing.Point(10, 255)
        Me.LabelDevPrint.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelDevPrint.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelDevPrint.Name = "LabelDevPrint"
        Me.LabelDevPrint.Size = New System.Drawing.Size(140, 20)
        Me.LabelDevPrint.TabIndex = 10
        Me.LabelDevPrint.Text = "Devices and Printers"
        '
        'LabelVideos
        '
        Me.LabelVideos.AutoSize = True
        Me.LabelVideos.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVideos.ForeColor = System.Drawing.Color.White
        Me.LabelVideos.Location = New System.Drawing.Point(10, 224)
        Me.LabelVideos.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelVideos.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelVideos.Name = "LabelVideos"
        Me.LabelVideos.Size = New System.Drawing.Size(140, 20)
        Me.LabelVideos.TabIndex = 9
        Me.LabelVideos.Text = "My Videos"
        '
        'LabelMusic
        '
        Me.LabelMusic.AutoSize = True
        Me.LabelMusic.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMusic.ForeColor = System.Drawing.Color.White
        Me.LabelMusic.Location = New System.Drawing.Point(10, 162)
        Me.LabelMusic.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelMusic.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelMusic.Name = "LabelMusic"
        Me.LabelMusic.Size = New System.Drawing.Size(140, 20)
        Me.LabelMusic.TabIndex = 8
        Me.LabelMusic.Text = "My Music"
        '
        'LabelGames
        '
        Me.LabelGames.AutoSize = True
        Me.LabelGames.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGames.ForeColor = System.Drawing.Color.White
        Me.LabelGames.Location = New System.Drawing.Point(10, 131)
        Me.LabelGames.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelGames.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelGames.Name = "LabelGames"
        Me.LabelGames.Size = New System.Drawing.Size(140, 20)
        Me.LabelGames.TabIndex = 7
        Me.LabelGames.Text = "Saved Games"
        '
        'LabelDown
        '
        Me.LabelDown.AutoSize = True
        Me.LabelDown.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDown.ForeColor = System.Drawing.Color.White
        Me.LabelDown.Location = New System.Drawing.Point(10, 100)
        Me.LabelDown.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelDown.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelDown.Name = "LabelDown"
        Me.LabelDown.Size = New System.Drawing.Size(140, 20)
        Me.LabelDown.TabIndex = 6
        Me.LabelDown.Text = "Downloads"
        '
        'LabelDoc
        '
        Me.LabelDoc.AutoSize = True
        Me.LabelDoc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDoc.ForeColor = System.Drawing.Color.White
        Me.LabelDoc.Location = New System.Drawing.Point(10, 69)
        Me.LabelDoc.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelDoc.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelDoc.Name = "LabelDoc"
        Me.LabelDoc.Size = New System.Drawing.Size(140, 20)
        Me.LabelDoc.TabIndex = 5
        Me.LabelDoc.Text = "My Documents"
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUser.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelUser.Location = New System.Drawing.Point(10, 22)
        Me.LabelUser.MaximumSize = New System.Drawing.Size(140, 0)
        Me.LabelUser.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(140, 20)
        Me.LabelUser.TabIndex = 4
        Me.LabelUser.Text = "User"
        Me.MyToolTip.SetToolTip(Me.LabelUser, "Open your personal folder")
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PinToStartMenuToolStripMenuItem, Me.OpenLocationToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(149, 48)
        '
        'PinToStartMenuToolStripMenuItem
        '
        Me.PinToStartMenuToolStripMenuItem.Name = "PinToStartMenuToolStripMenuItem"
        Me.PinToStartMenuToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.PinToStartMenuToolStripMenuItem.Text = "Pin to Start Menu"
        '
        'OpenLocationToolStripMenuItem
        '
        Me.OpenLocationToolStripMenuItem.Name = "OpenLocationToolStripMenuItem"
        Me.OpenLocationToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.OpenLocationToolStripMenuItem.Text = "Open File Location"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveFromStartMenuToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(172, 26)
        '
        'RemoveFromStartMenuToolStripMenuItem
        '
        Me.RemoveFromStartMenuToolStripMenuItem.Name = "RemoveFromStartMenuToolStripMenuItem"
        Me.RemoveFromStartMenuToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.RemoveFromStartMenuToolStripMenuItem.Text = "Unpin from Start Menu"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogOffToolStripMenuItem, Me.ToolStripSeparator3, Me.RestartToolStripMenuItem, Me.ToolStripSeparator2, Me.SleepToolStripMenuItem, Me.ToolStripSeparator1, Me.HibernateToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(160, 110)
        '
        'LogOffToolStripMenuItem
        '
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.LogOffToolStripMenuItem.Text = "Log Off"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(156, 6)
        '
        'RestartToolStripMenuItem
        '
        Me.RestartToolStripMenuItem.Name = "RestartToolStripMenuItem"
        Me.RestartToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.RestartToolStripMenuItem.Text = "Restart"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(156, 6)
        '
        'SleepToolStripMenuItem
        '
        Me.SleepToolStripMenuItem.Name = "SleepToolStripMenuItem"
        Me.SleepToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SleepToolStripMenuItem.Text = "Sleep (Stand By)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(156, 6)
        '
        'HibernateToolStripMenuItem
        '
        Me.HibernateToolStripMenuItem.Name = "HibernateToolStripMenuItem"
        Me.HibernateToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.HibernateToolStripMenuItem.Text = "Hibernate"
        '
        'OpenFileDialogPinFile
        '
        Me.OpenFileDialogPinFile.FileName = "OpenFileDialog1"
        Me.OpenFileDialogPinFile.ReadOnlyChecked = True
        Me.OpenFileDialogPinFile.RestoreDirectory = True
        Me.OpenFileDialogPinFile.ShowReadOnly = True
        '
        'MyToolTip
        '
        Me.MyToolTip.AutoPopDelay = 5000
        Me.MyToolTip.InitialDelay = 50
        Me.MyToolTip.ReshowDelay = 100
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'W8Start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = My.Resources.Resources.background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(419, 650)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "W8Start"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        CType(Me.DGVFirstProg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.TrackBarTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelDonation.ResumeLayout(False)
        Me.PanelDonation.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
