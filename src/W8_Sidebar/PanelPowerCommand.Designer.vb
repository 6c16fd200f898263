Imports System.ComponentModel

Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelPowerCommand
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanelPowerCommand))
        Me.LblTitleAutoShutdown = New System.Windows.Forms.Label()
        Me.LabelKindOfAutoSHD = New System.Windows.Forms.Label()
        Me.LabelShutDownIN = New System.Windows.Forms.Label()
        Me.LblIN = New System.Windows.Forms.Label()
        Me.LabelCancelShutDown = New System.Windows.Forms.Label()
        Me.LabelSHDat = New System.Windows.Forms.Label()
        Me.LblAT = New System.Windows.Forms.Label()
        Me.LabelOnceRepeat = New System.Windows.Forms.Label()
        Me.TimerWatchAutoShutDown = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDelayAutoShutDown = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxRestartMachine = New W8_Sidebar.RoundedPictureBox()
        Me.PictureBoxSleepState = New W8_Sidebar.RoundedPictureBox()
        Me.PictureBoxHibernation = New W8_Sidebar.RoundedPictureBox()
        Me.PictureBoxLogUserOff = New W8_Sidebar.RoundedPictureBox()
        Me.PictureBoxShutdownComputer = New W8_Sidebar.RoundedPictureBox()
        CType(Me.PictureBoxRestartMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSleepState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxHibernation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLogUserOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxShutdownComputer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblTitleAutoShutdown
        '
        Me.LblTitleAutoShutdown.AutoSize = True
        Me.LblTitleAutoShutdown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblTitleAutoShutdown.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LblTitleAutoShutdown.Location = New System.Drawing.Point(1, 1)
        Me.LblTitleAutoShutdown.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LblTitleAutoShutdown.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LblTitleAutoShutdown.Name = "LblTitleAutoShutdown"
        Me.LblTitleAutoShutdown.Size = New System.Drawing.Size(148, 13)
        Me.LblTitleAutoShutdown.TabIndex = 0
        Me.LblTitleAutoShutdown.Text = "Auto Shutdown"
        Me.LblTitleAutoShutdown.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelKindOfAutoSHD
        '
        Me.LabelKindOfAutoSHD.AutoSize = True
        Me.LabelKindOfAutoSHD.ForeColor = System.Drawing.Color.White
        Me.LabelKindOfAutoSHD.Location = New System.Drawing.Point(0, 15)
        Me.LabelKindOfAutoSHD.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LabelKindOfAutoSHD.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LabelKindOfAutoSHD.Name = "LabelKindOfAutoSHD"
        Me.LabelKindOfAutoSHD.Size = New System.Drawing.Size(148, 13)
        Me.LabelKindOfAutoSHD.TabIndex = 1
        Me.LabelKindOfAutoSHD.Text = "Computer shut down in :"
        Me.LabelKindOfAutoSHD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelShutDownIN
        '
        Me.LabelShutDownIN.AutoSize = True
        Me.LabelShutDownIN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShutDownIN.ForeColor = System.Drawing.Color.DarkTurquoise
        Me.LabelShutDownIN.Location = New System.Drawing.Point(0, 29)
        Me.LabelShutDownIN.MaximumSize = New System.Drawing.Size(148, 18)
        Me.LabelShutDownIN.MinimumSize = New System.Drawing.Size(148, 18)
        Me.LabelShutDownIN.Name = "LabelShutDownIN"
        Me.LabelShutDownIN.Size = New System.Drawing.Size(148, 18)
        Me.LabelShutDownIN.TabIndex = 2
        Me.LabelShutDownIN.Text = "--:--:--"
        Me.LabelShutDownIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblIN
        '
        Me.LblIN.AutoSize = True
        Me.LblIN.ForeColor = System.Drawing.Color.White
        Me.LblIN.Location = New System.Drawing.Point(18, 31)
        Me.LblIN.Name = "LblIN"
        Me.LblIN.Size = New System.Drawing.Size(23, 13)
        Me.LblIN.TabIndex = 3
        Me.LblIN.Text = "in :"
        '
        'LabelCancelShutDown
        '
        Me.LabelCancelShutDown.AutoSize = True
        Me.LabelCancelShutDown.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LabelCancelShutDown.Location = New System.Drawing.Point(105, 31)
        Me.LabelCancelShutDown.MaximumSize = New System.Drawing.Size(41, 13)
        Me.LabelCancelShutDown.MinimumSize = New System.Drawing.Size(41, 13)
        Me.LabelCancelShutDown.Name = "LabelCancelShutDown"
        Me.LabelCancelShutDown.Size = New System.Drawing.Size(41, 13)
        Me.LabelCancelShutDown.TabIndex = 4
        Me.LabelCancelShutDown.Text = "Cancel"
        Me.LabelCancelShutDown.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelSHDat
        '
        Me.LabelSHDat.AutoSize = True
        Me.LabelSHDat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSHDat.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelSHDat.Location = New System.Drawing.Point(0, 47)
        Me.LabelSHDat.MaximumSize = New System.Drawing.Size(148, 16)
        Me.LabelSHDat.MinimumSize = New System.Drawing.Size(148, 16)
        Me.LabelSHDat.Name = "LabelSHDat"
        Me.LabelSHDat.Size = New System.Drawing.Size(148, 16)
        Me.LabelSHDat.TabIndex = 5
        Me.LabelSHDat.Text = "--:--"
        Me.LabelSHDat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblAT
        '
        Me.LblAT.AutoSize = True
        Me.LblAT.ForeColor = System.Drawing.Color.White
        Me.LblAT.Location = New System.Drawing.Point(33, 47)
        Me.LblAT.Name = "LblAT"
        Me.LblAT.Size = New System.Drawing.Size(23, 13)
        Me.LblAT.TabIndex = 11
        Me.LblAT.Text = "at :"
        '
        'LabelOnceRepeat
        '
        Me.LabelOnceRepeat.AutoSize = True
        Me.LabelOnceRepeat.ForeColor = System.Drawing.Color.SlateGray
        Me.LabelOnceRepeat.Location = New System.Drawing.Point(105, 47)
        Me.LabelOnceRepeat.MaximumSize = New System.Drawing.Size(43, 13)
        Me.LabelOnceRepeat.MinimumSize = New System.Drawing.Size(43, 13)
        Me.LabelOnceRepeat.Name = "LabelOnceRepeat"
        Me.LabelOnceRepeat.Size = New System.Drawing.Size(43, 13)
        Me.LabelOnceRepeat.TabIndex = 12
        Me.LabelOnceRepeat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerWatchAutoShutDown
        '
        Me.TimerWatchAutoShutDown.Interval = 1000
        '
        'TimerDelayAutoShutDown
        '
        Me.TimerDelayAutoShutDown.Interval = 1000
        '
        'PictureBoxRestartMachine
        '
        Me.PictureBoxRestartMachine.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxRestartMachine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxRestartMachine.Image = CType(resources.GetObject("PictureBoxRestartMachine.Image"), System.Drawing.Image)
        Me.PictureBoxRestartMachine.Location = New System.Drawing.Point(34, 66)
        Me.PictureBoxRestartMachine.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxRestartMachine.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxRestartMachine.Name = "PictureBoxRestartMachine"
        Me.PictureBoxRestartMachine.Size = New System.Drawing.Size(21, 21)
        Me.PictureBoxRestartMachine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxRestartMachine.TabIndex = 7
        Me.PictureBoxRestartMachine.TabStop = False
        '
        'PictureBoxSleepState
        '
        Me.PictureBoxSleepState.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSleepState.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxSleepState.Image = CType(resources.GetObject("PictureBoxSleepState.Image"), System.Drawing.Image)
        Me.PictureBoxSleepState.Location = New System.Drawing.Point(121, 66)
        Me.PictureBoxSleepState.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxSleepState.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxSleepState.Name = "PictureBoxSleepState"
        Me.PictureBoxSleepState.Size = New System.Drawing.Size(21, 21)
        Me.PictureBoxSleepState.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxSleepState.TabIndex = 10
        Me.PictureBoxSleepState.TabStop = False
        '
        'PictureBoxHibernation
        '
        Me.PictureBoxHibernation.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxHibernation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxHibernation.Image = CType(resources.GetObject("PictureBoxHibernation.Image"), System.Drawing.Image)
        Me.PictureBoxHibernation.Location = New System.Drawing.Point(92, 66)
        Me.PictureBoxHibernation.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxHibernation.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxHibernation.Name = "PictureBoxHibernation"
        Me.PictureBoxHibernation.Size = New System.Drawing.Size(21, 21)
        Me.PictureBoxHibernation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxHibernation.TabIndex = 9
        Me.PictureBoxHibernation.TabStop = False
        '
        'PictureBoxLogUserOff
        '
        Me.PictureBoxLogUserOff.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxLogUserOff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxLogUserOff.Image = CType(resources.GetObject("PictureBoxLogUserOff.Image"), System.Drawing.Image)
        Me.PictureBoxLogUserOff.Location = New System.Drawing.Point(63, 66)
        Me.PictureBoxLogUserOff.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxLogUserOff.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxLogUserOff.Name = "PictureBoxLogUserOff"
        Me.PictureBoxLogUserOff.Size = New System.Drawing.Size(21, 21)
        Me.PictureBoxLogUserOff.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLogUserOff.TabIndex = 8
        Me.PictureBoxLogUserOff.TabStop = False
        '
        'PictureBoxShutdownComputer
        '
        Me.PictureBoxShutdownComputer.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxShutdownComputer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxShutdownComputer.Image = CType(resources.GetObject("PictureBoxShutdownComputer.Image"), System.Drawing.Image)
        Me.PictureBoxShutdownComputer.Location = New System.Drawing.Point(5, 66)
        Me.PictureBoxShutdownComputer.MaximumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxShutdownComputer.MinimumSize = New System.Drawing.Size(21, 21)
        Me.PictureBoxShutdownComputer.Name = "PictureBoxShutdownComputer"
        Me.PictureBoxShutdownComputer.Size = New System.Drawing.Size(21, 21)
        Me.PictureBoxShutdownComputer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxShutdownComputer.TabIndex = 6
        Me.PictureBoxShutdownComputer.TabStop = False
        '
        'PanelPowerCommand
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PictureBoxRestartMachine)
        Me.Controls.Add(Me.LabelOnceRepeat)
        Me.Controls.Add(Me.LblAT)
        Me.Controls.Add(Me.PictureBoxSleepState)
        Me.Controls.Add(Me.PictureBoxHibernation)
        Me.Controls.Add(Me.PictureBoxLogUserOff)
        Me.Controls.Add(Me.PictureBoxShutdownComputer)
        Me.Controls.Add(Me.LabelSHDat)
        Me.Controls.Add(Me.LabelCancelShutDown)
        Me.Controls.Add(Me.LblIN)
        Me.Controls.Add(Me.LabelShutDownIN)
        Me.Controls.Add(Me.LabelKindOfAutoSHD)
        Me.Controls.Add(Me.LblTitleAutoShutdown)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(0, 3)
        Me.Name = "PanelPowerCommand"
        Me.Size = New System.Drawing.Size(150, 90)
        CType(Me.PictureBoxRestartMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSleepState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxHibernation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLogUserOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxShutdownComputer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblTitleAutoShutdown As System.Windows.Forms.Label
    Friend WithEvents LabelKindOfAutoSHD As System.Windows.Forms.Label
    Friend WithEvents LabelShutDownIN As System.Windows.Forms.Label
    Friend WithEvents LblIN As System.Windows.Forms.Label
    Friend WithEvents LabelCancelShutDown As System.Windows.Forms.Label
    Friend WithEvents PictureBoxShutdownComputer As W8_Sidebar.RoundedPictureBox
    Friend WithEvents PictureBoxRestartMachine As W8_Sidebar.RoundedPictureBox
    Friend WithEvents PictureBoxLogUserOff As W8_Sidebar.RoundedPictureBox
    Friend WithEvents PictureBoxHibernation As W8_Sidebar.RoundedPictureBox
    Friend WithEvents PictureBoxSleepState As W8_Sidebar.RoundedPictureBox
    Friend WithEvents LblAT As System.Windows.Forms.Label
    Friend WithEvents LabelOnceRepeat As System.Windows.Forms.Label
    Friend WithEvents TimerWatchAutoShutDown As System.Windows.Forms.Timer
    Friend WithEvents TimerDelayAutoShutDown As System.Windows.Forms.Timer
    Friend WithEvents LabelSHDat As System.Windows.Forms.Label
End Class
End Namespace
