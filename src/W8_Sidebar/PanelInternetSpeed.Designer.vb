Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelInternetSpeed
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lab__maintitlenetspeed = New System.Windows.Forms.Label()
        Me.lab__titleDown = New System.Windows.Forms.Label()
        Me.lab__titleUp = New System.Windows.Forms.Label()
        Me.Lbl__DownSpeed = New System.Windows.Forms.Label()
        Me.Lbl__SpeedUp = New System.Windows.Forms.Label()
        Me.Lbl__KiloMegaDown = New System.Windows.Forms.Label()
        Me.Lbl__UploadKiloMega = New System.Windows.Forms.Label()
        Me.Lbl__ExtIP = New System.Windows.Forms.Label()
        Me.TimerNormalNetSpeed = New System.Windows.Forms.Timer(Me.components)
        Me.TimerErrorNet = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVerifyNetIP = New System.Windows.Forms.Timer(Me.components)
        Me.TimerReCheckIPsevenSec = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCheckIfNetConected = New System.Windows.Forms.Timer(Me.components)
        Me.LBLTRAFFIC = New System.Windows.Forms.Label()
        Me.up__SPBar = New W8_Sidebar.SmoothProgressBar()
        Me.down__SPBar = New W8_Sidebar.SmoothProgressBar()
        Me.SuspendLayout()
        '
        'lab__maintitlenetspeed
        '
        Me.lab__maintitlenetspeed.AutoSize = True
        Me.lab__maintitlenetspeed.BackColor = System.Drawing.Color.Transparent
        Me.lab__maintitlenetspeed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lab__maintitlenetspeed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab__maintitlenetspeed.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.lab__maintitlenetspeed.Location = New System.Drawing.Point(0, 1)
        Me.lab__maintitlenetspeed.MaximumSize = New System.Drawing.Size(148, 13)
        Me.lab__maintitlenetspeed.MinimumSize = New System.Drawing.Size(148, 13)
        Me.lab__maintitlenetspeed.Name = "lab__maintitlenetspeed"
        Me.lab__maintitlenetspeed.Size = New System.Drawing.Size(148, 13)
        Me.lab__maintitlenetspeed.TabIndex = 0
        Me.lab__maintitlenetspeed.Text = "   Net Speed"
        '
        'lab__titleDown
        '
        Me.lab__titleDown.AutoSize = True
        Me.lab__titleDown.BackColor = System.Drawing.Color.Transparent
        Me.lab__titleDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.lab__titleDown.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab__titleDown.ForeColor = System.Drawing.Color.White
        Me.lab__titleDown.Location = New System.Drawing.Point(1, 17)
        Me.lab__titleDown.MaximumSize = New System.Drawing.Size(20, 13)
        Me.lab__titleDown.MinimumSize = New System.Drawing.Size(20, 13)
        Me.lab__titleDown.Name = "lab__titleDown"
        Me.lab__titleDown.Size = New System.Drawing.Size(20, 13)
        Me.lab__titleDown.TabIndex = 0
        Me.lab__titleDown.Text = "DL"
        Me.lab__titleDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lab__titleUp
        '
        Me.lab__titleUp.AutoSize = True
        Me.lab__titleUp.BackColor = System.Drawing.Color.Transparent
        Me.lab__titleUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lab__titleUp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab__titleUp.ForeColor = System.Drawing.Color.White
        Me.lab__titleUp.Location = New System.Drawing.Point(1, 33)
        Me.lab__titleUp.MaximumSize = New System.Drawing.Size(20, 13)
        Me.lab__titleUp.MinimumSize = New System.Drawing.Size(20, 13)
        Me.lab__titleUp.Name = "lab__titleUp"
        Me.lab__titleUp.Size = New System.Drawing.Size(20, 13)
        Me.lab__titleUp.TabIndex = 0
        Me.lab__titleUp.Text = "UL"
        Me.lab__titleUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl__DownSpeed
        '
        Me.Lbl__DownSpeed.AutoSize = True
        Me.Lbl__DownSpeed.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__DownSpeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl__DownSpeed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl__DownSpeed.ForeColor = System.Drawing.Color.White
        Me.Lbl__DownSpeed.Location = New System.Drawing.Point(22, 17)
        Me.Lbl__DownSpeed.MaximumSize = New System.Drawing.Size(32, 13)
        Me.Lbl__DownSpeed.MinimumSize = New System.Drawing.Size(32, 13)
        Me.Lbl__DownSpeed.Name = "Lbl__DownSpeed"
        Me.Lbl__DownSpeed.Size = New System.Drawing.Size(32, 13)
        Me.Lbl__DownSpeed.TabIndex = 0
        Me.Lbl__DownSpeed.Text = "0"
        Me.Lbl__DownSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl__SpeedUp
        '
        Me.Lbl__SpeedUp.AutoSize = True
        Me.Lbl__SpeedUp.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__SpeedUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl__SpeedUp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl__SpeedUp.ForeColor = System.Drawing.Color.White
        Me.Lbl__SpeedUp.Location = New System.Drawing.Point(22, 33)
        Me.Lbl__SpeedUp.MaximumSize = New System.Drawing.Size(32, 13)
        Me.Lbl__SpeedUp.MinimumSize = New System.Drawing.Size(32, 13)
        Me.Lbl__SpeedUp.Name = "Lbl__SpeedUp"
        Me.Lbl__SpeedUp.Size = New System.Drawing.Size(32, 13)
        Me.Lbl__SpeedUp.TabIndex = 0
        Me.Lbl__SpeedUp.Text = "0"
        Me.Lbl__SpeedUp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl__KiloMegaDown
        '
        Me.Lbl__KiloMegaDown.AutoSize = True
        Me.Lbl__KiloMegaDown.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__KiloMegaDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl__KiloMegaDown.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl__KiloMegaDown.ForeColor = System.Drawing.Color.White
        Me.Lbl__KiloMegaDown.Location = New System.Drawing.Point(50, 17)
        Me.Lbl__KiloMegaDown.Name = "Lbl__KiloMegaDown"
        Me.Lbl__KiloMegaDown.Size = New System.Drawing.Size(33, 13)
        Me.Lbl__KiloMegaDown.TabIndex = 0
        Me.Lbl__KiloMegaDown.Text = "MB/s"
        Me.Lbl__KiloMegaDown.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl__UploadKiloMega
        '
        Me.Lbl__UploadKiloMega.AutoSize = True
        Me.Lbl__UploadKiloMega.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__UploadKiloMega.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl__UploadKiloMega.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl__UploadKiloMega.ForeColor = System.Drawing.Color.White
        Me.Lbl__UploadKiloMega.Location = New System.Drawing.Point(50, 33)
        Me.Lbl__UploadKiloMega.Name = "Lbl__UploadKiloMega"
        Me.Lbl__UploadKiloMega.Size = New System.Drawing.Size(33, 13)
        Me.Lbl__UploadKiloMega.TabIndex = 0
        Me.Lbl__UploadKiloMega.Text = "MB/s"
        Me.Lbl__UploadKiloMega.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl__ExtIP
        '
        Me.Lbl__ExtIP.AutoSize = True
        Me.Lbl__ExtIP.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__ExtIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl__ExtIP.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Lbl__ExtIP.ForeColor = System.Drawing.Color.DarkOrange
        Me.Lbl__ExtIP.Location = New System.Drawing.Point(0, 47)
        Me.Lbl__ExtIP.MaximumSize = New System.Drawing.Size(148, 13)
        Me.Lbl__ExtIP.MinimumSize = New System.Drawing.Size(148, 13)
        Me.Lbl__ExtIP.Name = "Lbl__ExtIP"
        Me.Lbl__ExtIP.Size = New System.Drawing.Size(148, 13)
        Me.Lbl__ExtIP.TabIndex = 0
        Me.Lbl__ExtIP.Text = "IP :"
        Me.Lbl__ExtIP.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TimerNormalNetSpeed
        '
        Me.TimerNormalNetSpeed.Interval = 125
        '
        'TimerErrorNet
        '
        Me.TimerErrorNet.Interval = 125
        '
        'TimerVerifyNetIP
        '
        Me.TimerVerifyNetIP.Interval = 120000
        '
        'TimerReCheckIPsevenSec
        '
        Me.TimerReCheckIPsevenSec.Interval = 5000
        '
        'TimerCheckIfNetConected
        '
        Me.TimerCheckIfNetConected.Interval = 7000
        '
        'LBLTRAFFIC
        '
        Me.LBLTRAFFIC.AutoSize = True
        Me.LBLTRAFFIC.BackColor = System.Drawing.Color.Transparent
        Me.LBLTRAFFIC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLTRAFFIC.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LBLTRAFFIC.Location = New System.Drawing.Point(69, 1)
        Me.LBLTRAFFIC.MaximumSize = New System.Drawing.Size(81, 13)
        Me.LBLTRAFFIC.MinimumSize = New System.Drawing.Size(81, 13)
        Me.LBLTRAFFIC.Name = "LBLTRAFFIC"
        Me.LBLTRAFFIC.Size = New System.Drawing.Size(81, 13)
        Me.LBLTRAFFIC.TabIndex = 1
        Me.LBLTRAFFIC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'up__SPBar
        '
        Me.up__SPBar.BackColor = System.Drawing.Color.Transparent
        Me.up__SPBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.up__SPBar.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.up__SPBar.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.up__SPBar.Location = New System.Drawing.Point(83, 38)
        Me.up__SPBar.Maximum = 30
        Me.up__SPBar.MaximumSize = New System.Drawing.Size(64, 5)
        Me.up__SPBar.Minimum = 0
        Me.up__SPBar.MinimumSize = New System.Drawing.Size(64, 5)
        Me.up__SPBar.Name = "up__SPBar"
        Me.up__SPBar.ProgressBarColor = System.Drawing.Color.Red
        Me.up__SPBar.Size = New System.Drawing.Size(64, 5)
        Me.up__SPBar.TabIndex = 0
        Me.up__SPBar.TabStop = False
        Me.up__SPBar.Value = 5
        '
        'down__SPBar
        '
        Me.down__SPBar.BackColor = System.Drawing.Color.Transparent
        Me.down__SPBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.down__SPBar.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.down__SPBar.ForeColor = System.Drawing.Color.LightSkyBlue
        Me.down__SPBar.Location = New System.Drawing.Point(83, 22)
        Me.down__SPBar.Maximum = 30
        Me.down__SPBar.MaximumSize = New System.Drawing.Size(64, 5)
        Me.down__SPBar.Minimum = 0
        Me.down__SPBar.MinimumSize = New System.Drawing.Size(64, 5)
        Me.down__SPBar.Name = "down__SPBar"
        Me.down__SPBar.ProgressBarColor = System.Drawing.Color.LimeGreen
        Me.down__SPBar.Size = New System.Drawing.Size(64, 5)
        Me.down__SPBar.TabIndex = 0
        Me.down__SPBar.TabStop = False
        Me.down__SPBar.Value = 5
        '
        'PanelInternetSpeed
        '
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.LBLTRAFFIC)
        Me.Controls.Add(Me.lab__maintitlenetspeed)
        Me.Controls.Add(Me.up__SPBar)
        Me.Controls.Add(Me.down__SPBar)
        Me.Controls.Add(Me.Lbl__ExtIP)
        Me.Controls.Add(Me.Lbl__UploadKiloMega)
        Me.Controls.Add(Me.Lbl__KiloMegaDown)
        Me.Controls.Add(Me.Lbl__SpeedUp)
        Me.Controls.Add(Me.Lbl__DownSpeed)
        Me.Controls.Add(Me.lab__titleUp)
        Me.Controls.Add(Me.lab__titleDown)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Location = New System.Drawing.Point(0, 3)
        Me.Name = "PanelInternetSpeed"
        Me.Size = New System.Drawing.Size(150, 63)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lab__maintitlenetspeed As System.Windows.Forms.Label
    Friend WithEvents lab__titleDown As System.Windows.Forms.Label
    Friend WithEvents lab__titleUp As System.Windows.Forms.Label
    Friend WithEvents Lbl__DownSpeed As System.Windows.Forms.Label
    Friend WithEvents Lbl__SpeedUp As System.Windows.Forms.Label
    Friend WithEvents Lbl__KiloMegaDown As System.Windows.Forms.Label
    Friend WithEvents Lbl__UploadKiloMega As System.Windows.Forms.Label
    Friend WithEvents Lbl__ExtIP As System.Windows.Forms.Label
    Friend WithEvents down__SPBar As SmoothProgressBar
    Friend WithEvents up__SPBar As SmoothProgressBar
    Friend WithEvents TimerNormalNetSpeed As System.Windows.Forms.Timer
    Friend WithEvents TimerErrorNet As System.Windows.Forms.Timer
    Friend WithEvents TimerVerifyNetIP As System.Windows.Forms.Timer
    Friend WithEvents TimerReCheckIPsevenSec As System.Windows.Forms.Timer
    Friend WithEvents TimerCheckIfNetConected As System.Windows.Forms.Timer
    Friend WithEvents LBLTRAFFIC As System.Windows.Forms.Label
End Class
End Namespace
