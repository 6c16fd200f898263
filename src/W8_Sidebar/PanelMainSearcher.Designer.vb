Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelMainSearcher
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            CleanForClose()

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelSRCHER = New System.Windows.Forms.Panel()
        Me.LabelSRCHResultsFrom = New System.Windows.Forms.Label()
        Me.LabelWithWinFil = New System.Windows.Forms.Label()
        Me.LabelDoSearchFilDir = New System.Windows.Forms.Label()
        Me.TextBoxSearchFor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxSrchAutoComp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMatch = New System.Windows.Forms.CheckBox()
        Me.CheckBoxWinFolder = New System.Windows.Forms.CheckBox()
        Me.LabelRFRSHdatabase = New System.Windows.Forms.Label()
        Me.DGVSearchFilDir = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TimerWatchCount = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSearchTime = New System.Windows.Forms.Timer(Me.components)
        Me.PanelSRCHER.SuspendLayout()
        CType(Me.DGVSearchFilDir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelSRCHER
        '
        Me.PanelSRCHER.BackColor = System.Drawing.Color.Transparent
        Me.PanelSRCHER.Controls.Add(Me.LabelSRCHResultsFrom)
        Me.PanelSRCHER.Controls.Add(Me.LabelWithWinFil)
        Me.PanelSRCHER.Controls.Add(Me.LabelDoSearchFilDir)
        Me.PanelSRCHER.Controls.Add(Me.TextBoxSearchFor)
        Me.PanelSRCHER.Controls.Add(Me.Label4)
        Me.PanelSRCHER.Controls.Add(Me.CheckBoxSrchAutoComp)
        Me.PanelSRCHER.Controls.Add(Me.CheckBoxMatch)
        Me.PanelSRCHER.Controls.Add(Me.CheckBoxWinFolder)
        Me.PanelSRCHER.Controls.Add(Me.LabelRFRSHdatabase)
        Me.PanelSRCHER.Location = New System.Drawing.Point(3, 1)
        Me.PanelSRCHER.Name = "PanelSRCHER"
        Me.PanelSRCHER.Size = New System.Drawing.Size(855, 70)
        Me.PanelSRCHER.TabIndex = 18
        '
        'LabelSRCHResultsFrom
        '
        Me.LabelSRCHResultsFrom.AutoSize = True
        Me.LabelSRCHResultsFrom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSRCHResultsFrom.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelSRCHResultsFrom.Location = New System.Drawing.Point(243, 36)
        Me.LabelSRCHResultsFrom.MinimumSize = New System.Drawing.Size(368, 13)
        Me.LabelSRCHResultsFrom.Name = "LabelSRCHResultsFrom"
        Me.LabelSRCHResultsFrom.Size = New System.Drawing.Size(368, 13)
        Me.LabelSRCHResultsFrom.TabIndex = 20
        Me.LabelSRCHResultsFrom.Text = "0  results  from  0  items"
        Me.LabelSRCHResultsFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelWithWinFil
        '
        Me.LabelWithWinFil.AutoSize = True
        Me.LabelWithWinFil.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWithWinFil.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LabelWithWinFil.Location = New System.Drawing.Point(243, 52)
        Me.LabelWithWinFil.MinimumSize = New System.Drawing.Size(368, 13)
        Me.LabelWithWinFil.Name = "LabelWithWinFil"
        Me.LabelWithWinFil.Size = New System.Drawing.Size(368, 13)
        Me.LabelWithWinFil.TabIndex = 21
        Me.LabelWithWinFil.Text = "Database Contains Windows Files"
        Me.LabelWithWinFil.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDoSearchFilDir
        '
        Me.LabelDoSearchFilDir.AutoSize = True
        Me.LabelDoSearchFilDir.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelDoSearchFilDir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDoSearchFilDir.ForeColor = System.Drawing.Color.White
        Me.LabelDoSearchFilDir.Location = New System.Drawing.Point(617, 11)
        Me.LabelDoSearchFilDir.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelDoSearchFilDir.Name = "LabelDoSearchFilDir"
        Me.LabelDoSearchFilDir.Size = New System.Drawing.Size(75, 22)
        Me.LabelDoSearchFilDir.TabIndex = 19
        Me.LabelDoSearchFilDir.Text = "Search"
        Me.LabelDoSearchFilDir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxSearchFor
        '
        Me.TextBoxSearchFor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.TextBoxSearchFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxSearchFor.ForeColor = System.Drawing.Color.White
        Me.TextBoxSearchFor.Location = New System.Drawing.Point(243, 12)
        Me.TextBoxSearchFor.Name = "TextBoxSearchFor"
        Me.TextBoxSearchFor.Size = New System.Drawing.Size(368, 20)
        Me.TextBoxSearchFor.TabIndex = 18
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label4.Location = New System.Drawing.Point(177, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Look for :"
        '
        'CheckBoxSrchAutoComp
        '
        Me.CheckBoxSrchAutoComp.AutoSize = True
        Me.CheckBoxSrchAutoComp.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSrchAutoComp.ForeColor = System.Drawing.Color.LightSlateGray
        Me.CheckBoxSrchAutoComp.Location = New System.Drawing.Point(717, 43)
        Me.CheckBoxSrchAutoComp.Name = "CheckBoxSrchAutoComp"
        Me.CheckBoxSrchAutoComp.Size = New System.Drawing.Size(92, 17)
        Me.CheckBoxSrchAutoComp.TabIndex = 16
        Me.CheckBoxSrchAutoComp.Text = "AutoComplete"
        Me.CheckBoxSrchAutoComp.UseVisualStyleBackColor = False
        '
        'CheckBoxMatch
        '
        Me.CheckBoxMatch.AutoSize = True
        Me.CheckBoxMatch.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMatch.ForeColor = System.Drawing.Color.LightSlateGray
        Me.CheckBoxMatch.Location = New System.Drawing.Point(717, 14)
        Me.CheckBoxMatch.Name = "CheckBoxMatch"
        Me.CheckBoxMatch.Size = New System.Drawing.Size(106, 17)
        Me.CheckBoxMatch.TabIndex = 15
        Me.CheckBoxMatch.Text = "Matching exactly"
        Me.CheckBoxMatch.UseVisualStyleBackColor = False
        '
        'CheckBoxWinFolder
        '
        Me.CheckBoxWinFolder.AutoSize = True
        Me.CheckBoxWinFolder.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxWinFolder.ForeColor = System.Drawing.Color.Silver
        Me.CheckBoxWinFolder.Location = New System.Drawing.Point(10, 43)
        Me.CheckBoxWinFolder.Name = "CheckBoxWinFolder"
        Me.CheckBoxWinFolder.Size = New System.Drawing.Size(132, 17)
        Me.CheckBoxWinFolder.TabIndex = 14
        Me.CheckBoxWinFolder.Text = "Include Windows Files"
        Me.CheckBoxWinFolder.UseVisualStyleBackColor = False
        '
        'LabelRFRSHdatabase
        '
        Me.LabelRFRSHdatabase.AutoSize = True
        Me.LabelRFRSHdatabase.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelRFRSHdatabase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelRFRSHdatabase.ForeColor = System.Drawing.Color.White
        Me.LabelRFRSHdatabase.Location = New System.Drawing.Point(30, 11)
        Me.LabelRFRSHdatabase.MinimumSize = New System.Drawing.Size(75, 22)
        Me.LabelRFRSHdatabase.Name = "LabelRFRSHdatabase"
        Me.LabelRFRSHdatabase.Size = New System.Drawing.Size(95, 22)
        Me.LabelRFRSHdatabase.TabIndex = 13
        Me.LabelRFRSHdatabase.Text = "Refresh Database"
        Me.LabelRFRSHdatabase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DGVSearchFilDir
        '
        Me.DGVSearchFilDir.AllowUserToAddRows = False
        Me.DGVSearchFilDir.AllowUserToDeleteRows = False
        Me.DGVSearchFilDir.AllowUserToResizeColumns = False
        Me.DGVSearchFilDir.AllowUserToResizeRows = False
        Me.DGVSearchFilDir.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DGVSearchFilDir.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVSearchFilDir.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVSearchFilDir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVSearchFilDir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.DGVSearchFilDir.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVSearchFilDir.EnableHeadersVisualStyles = False
        Me.DGVSearchFilDir.GridColor = System.Drawing.Color.FromArgb(CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.DGVSearchFilDir.Location = New System.Drawing.Point(0, 72)
        Me.DGVSearchFilDir.MultiSelect = False
        Me.DGVSearchFilDir.Name = "DGVSearchFilDir"
        Me.DGVSearchFilDir.ReadOnly = True
        Me.DGVSearchFilDir.RowHeadersVisible = False
        Me.DGVSearchFilDir.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Transparent
        Me.DGVSearchFilDir.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGVSearchFilDir.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.LightGray
        Me.DGVSearchFilDir.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.DGVSearchFilDir.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DGVSearchFilDir.RowTemplate.ReadOnly = True
        Me.DGVSearchFilDir.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVSearchFilDir.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVSearchFilDir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVSearchFilDir.Size = New System.Drawing.Size(860, 358)
        Me.DGVSearchFilDir.TabIndex = 19
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "No."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn6.Width = 40
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn7.HeaderText = "Directory / File   Name"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn7.Width = 545
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn8.HeaderText = "   Last Modified Date"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn9.HeaderText = "   Size"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn10.HeaderText = "Size As Long"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 130
        '
        'TimerWatchCount
        '
        Me.TimerWatchCount.Interval = 10
        '
        'TimerSearchTime
        '
        Me.TimerSearchTime.Interval = 10
        '
        'PanelMainSearcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.DGVSearchFilDir)
        Me.Controls.Add(Me.PanelSRCHER)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.Name = "PanelMainSearcher"
        Me.Size = New System.Drawing.Size(860, 435)
        Me.PanelSRCHER.ResumeLayout(False)
        Me.PanelSRCHER.PerformLayout()
        CType(Me.DGVSearchFilDir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSRCHER As System.Windows.Forms.Panel
    Friend WithEvents LabelWithWinFil As System.Windows.Forms.Label
    Friend WithEvents LabelSRCHResultsFrom As System.Windows.Forms.Label
    Friend WithEvents LabelDoSearchFilDir As System.Windows.Forms.Label
    Friend WithEvents TextBoxSearchFor As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSrchAutoComp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMatch As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxWinFolder As System.Windows.Forms.CheckBox
    Friend WithEvents LabelRFRSHdatabase As System.Windows.Forms.Label
    Friend WithEvents DGVSearchFilDir As System.Windows.Forms.DataGridView
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TimerWatchCount As System.Windows.Forms.Timer
    Friend WithEvents TimerSearchTime As System.Windows.Forms.Timer
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
