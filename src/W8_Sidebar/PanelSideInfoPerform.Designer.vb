Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelSideInfoPerform
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBoxStandBy = New System.Windows.Forms.PictureBox()
        Me.LabelPrevStandBy = New System.Windows.Forms.Label()
        Me.LabelDragMove = New System.Windows.Forms.Label()
        Me.LabelSysInf = New System.Windows.Forms.Label()
        Me.LabelTimeBootUp = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabelComPerformance = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerKeepAlive = New System.Windows.Forms.Timer(Me.components)
        Me.PreventSleepTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSpin = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBoxStandBy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxStandBy
        '
        Me.PictureBoxStandBy.Location = New System.Drawing.Point(5, 61)
        Me.PictureBoxStandBy.MaximumSize = New System.Drawing.Size(18, 18)
        Me.PictureBoxStandBy.MinimumSize = New System.Drawing.Size(18, 18)
        Me.PictureBoxStandBy.Name = "PictureBoxStandBy"
        Me.PictureBoxStandBy.Size = New System.Drawing.Size(18, 18)
        Me.PictureBoxStandBy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxStandBy.TabIndex = 13
        Me.PictureBoxStandBy.TabStop = False
        Me.PictureBoxStandBy.Visible = False
        '
        'LabelPrevStandBy
        '
        Me.LabelPrevStandBy.AutoSize = True
        Me.LabelPrevStandBy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelPrevStandBy.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.LabelPrevStandBy.Location = New System.Drawing.Point(36, 64)
        Me.LabelPrevStandBy.MaximumSize = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.MinimumSize = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.Name = "LabelPrevStandBy"
        Me.LabelPrevStandBy.Size = New System.Drawing.Size(80, 13)
        Me.LabelPrevStandBy.TabIndex = 11
        Me.LabelPrevStandBy.Text = "Prevent Sleep"
        Me.LabelPrevStandBy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelDragMove
        '
        Me.LabelDragMove.AutoSize = True
        Me.LabelDragMove.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDragMove.ForeColor = System.Drawing.Color.DimGray
        Me.LabelDragMove.Location = New System.Drawing.Point(114, 63)
        Me.LabelDragMove.MaximumSize = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.MinimumSize = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.Name = "LabelDragMove"
        Me.LabelDragMove.Size = New System.Drawing.Size(34, 18)
        Me.LabelDragMove.TabIndex = 12
        Me.LabelDragMove.Text = "<"
        Me.LabelDragMove.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelDragMove, "Press mouse leftbutton and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "drag W8Sidebar over the desktop")
        '
        'LabelSysInf
        '
        Me.LabelSysInf.AutoSize = True
        Me.LabelSysInf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelSysInf.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelSysInf.Location = New System.Drawing.Point(2, 46)
        Me.LabelSysInf.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LabelSysInf.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LabelSysInf.Name = "LabelSysInf"
        Me.LabelSysInf.Size = New System.Drawing.Size(148, 13)
        Me.LabelSysInf.TabIndex = 10
        Me.LabelSysInf.Text = "System Information"
        Me.LabelSysInf.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelSysInf, "All about your system")
        '
        'LabelTimeBootUp
        '
        Me.LabelTimeBootUp.AutoSize = True
        Me.LabelTimeBootUp.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelTimeBootUp.Location = New System.Drawing.Point(1, 30)
        Me.LabelTimeBootUp.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LabelTimeBootUp.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LabelTimeBootUp.Name = "LabelTimeBootUp"
        Me.LabelTimeBootUp.Size = New System.Drawing.Size(148, 13)
        Me.LabelTimeBootUp.TabIndex = 9
        Me.LabelTimeBootUp.Text = "00:00:00"
        Me.LabelTimeBootUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(1, 17)
        Me.Label24.MaximumSize = New System.Drawing.Size(149, 13)
        Me.Label24.MinimumSize = New System.Drawing.Size(148, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(148, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Time since the Last Boot Up"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelComPerformance
        '
        Me.LabelComPerformance.AutoSize = True
        Me.LabelComPerformance.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelComPerformance.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelComPerformance.Location = New System.Drawing.Point(1, 2)
        Me.LabelComPerformance.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LabelComPerformance.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LabelComPerformance.Name = "LabelComPerformance"
        Me.LabelComPerformance.Size = New System.Drawing.Size(148, 13)
        Me.LabelComPerformance.TabIndex = 7
        Me.LabelComPerformance.Text = "Computer Performance"
        Me.LabelComPerformance.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LabelComPerformance, "View installed software," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uninstall programs," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "add or remove start-up programs...")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'TimerKeepAlive
        '
        Me.TimerKeepAlive.Interval = 10000
        '
        'PreventSleepTimer
        '
        Me.PreventSleepTimer.Interval = 500
        '
        'TimerSpin
        '
        Me.TimerSpin.Interval = 1000
        '
        'PanelSideInfoPerform
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.LabelComPerformance)
        Me.Controls.Add(Me.PictureBoxStandBy)
        Me.Controls.Add(Me.LabelPrevStandBy)
        Me.Controls.Add(Me.LabelDragMove)
        Me.Controls.Add(Me.LabelSysInf)
        Me.Controls.Add(Me.LabelTimeBootUp)
        Me.Controls.Add(Me.Label24)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "PanelSideInfoPerform"
        Me.Size = New System.Drawing.Size(150, 83)
        CType(Me.PictureBoxStandBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBoxStandBy As System.Windows.Forms.PictureBox
    Friend WithEvents LabelPrevStandBy As System.Windows.Forms.Label
    Friend WithEvents LabelDragMove As System.Windows.Forms.Label
    Friend WithEvents LabelSysInf As System.Windows.Forms.Label
    Friend WithEvents LabelTimeBootUp As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelComPerformance As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TimerKeepAlive As System.Windows.Forms.Timer
    Friend WithEvents PreventSleepTimer As System.Windows.Forms.Timer
    Friend WithEvents TimerSpin As System.Windows.Forms.Timer

End Class
End Namespace
