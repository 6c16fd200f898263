Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelScheduler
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
        Me.LabelReminder = New System.Windows.Forms.Label()
        Me.LabelMainShowNextTsk = New System.Windows.Forms.Label()
        Me.LblMainFormTime = New System.Windows.Forms.Label()
        Me.LblMainFormMonth = New System.Windows.Forms.Label()
        Me.LblMainFormYear = New System.Windows.Forms.Label()
        Me.LabelInTm = New System.Windows.Forms.Label()
        Me.LabelAtTm = New System.Windows.Forms.Label()
        Me.LabelOnDate = New System.Windows.Forms.Label()
        Me.RunningTSKTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WaitTSKTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelReminder
        '
        Me.LabelReminder.AutoSize = True
        Me.LabelReminder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelReminder.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelReminder.Location = New System.Drawing.Point(1, 1)
        Me.LabelReminder.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LabelReminder.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LabelReminder.Name = "LabelReminder"
        Me.LabelReminder.Size = New System.Drawing.Size(148, 13)
        Me.LabelReminder.TabIndex = 0
        Me.LabelReminder.Text = "Reminder"
        Me.LabelReminder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMainShowNextTsk
        '
        Me.LabelMainShowNextTsk.AutoSize = True
        Me.LabelMainShowNextTsk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelMainShowNextTsk.ForeColor = System.Drawing.Color.SlateGray
        Me.LabelMainShowNextTsk.Location = New System.Drawing.Point(113, 1)
        Me.LabelMainShowNextTsk.MaximumSize = New System.Drawing.Size(36, 13)
        Me.LabelMainShowNextTsk.MinimumSize = New System.Drawing.Size(36, 13)
        Me.LabelMainShowNextTsk.Name = "LabelMainShowNextTsk"
        Me.LabelMainShowNextTsk.Size = New System.Drawing.Size(36, 13)
        Me.LabelMainShowNextTsk.TabIndex = 1
        Me.LabelMainShowNextTsk.Text = "Show"
        '
        'LblMainFormTime
        '
        Me.LblMainFormTime.AutoSize = True
        Me.LblMainFormTime.ForeColor = System.Drawing.Color.DarkOrange
        Me.LblMainFormTime.Location = New System.Drawing.Point(1, 17)
        Me.LblMainFormTime.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormTime.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormTime.Name = "LblMainFormTime"
        Me.LblMainFormTime.Size = New System.Drawing.Size(148, 13)
        Me.LblMainFormTime.TabIndex = 2
        Me.LblMainFormTime.Text = "00:00:00"
        Me.LblMainFormTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblMainFormMonth
        '
        Me.LblMainFormMonth.AutoSize = True
        Me.LblMainFormMonth.ForeColor = System.Drawing.Color.DarkOrange
        Me.LblMainFormMonth.Location = New System.Drawing.Point(1, 30)
        Me.LblMainFormMonth.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormMonth.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormMonth.Name = "LblMainFormMonth"
        Me.LblMainFormMonth.Size = New System.Drawing.Size(148, 13)
        Me.LblMainFormMonth.TabIndex = 3
        Me.LblMainFormMonth.Text = "----------"
        Me.LblMainFormMonth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblMainFormYear
        '
        Me.LblMainFormYear.AutoSize = True
        Me.LblMainFormYear.ForeColor = System.Drawing.Color.DarkOrange
        Me.LblMainFormYear.Location = New System.Drawing.Point(1, 43)
        Me.LblMainFormYear.MaximumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormYear.MinimumSize = New System.Drawing.Size(148, 13)
        Me.LblMainFormYear.Name = "LblMainFormYear"
        Me.LblMainFormYear.Size = New System.Drawing.Size(148, 13)
        Me.LblMainFormYear.TabIndex = 4
        Me.LblMainFormYear.Text = "------------"
        Me.LblMainFormYear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelInTm
        '
        Me.LabelInTm.AutoSize = True
        Me.LabelInTm.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelInTm.Location = New System.Drawing.Point(1, 17)
        Me.LabelInTm.MaximumSize = New System.Drawing.Size(23, 13)
        Me.LabelInTm.MinimumSize = New System.Drawing.Size(23, 13)
        Me.LabelInTm.Name = "LabelInTm"
        Me.LabelInTm.Size = New System.Drawing.Size(23, 13)
        Me.LabelInTm.TabIndex = 5
        Me.LabelInTm.Text = "in :"
        '
        'LabelAtTm
        '
        Me.LabelAtTm.AutoSize = True
        Me.LabelAtTm.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelAtTm.Location = New System.Drawing.Point(14, 30)
        Me.LabelAtTm.MaximumSize = New System.Drawing.Size(23, 13)
        Me.LabelAtTm.MinimumSize = New System.Drawing.Size(23, 13)
        Me.LabelAtTm.Name = "LabelAtTm"
        Me.LabelAtTm.Size = New System.Drawing.Size(23, 13)
        Me.LabelAtTm.TabIndex = 6
        Me.LabelAtTm.Text = "at :"
        '
        'LabelOnDate
        '
        Me.LabelOnDate.AutoSize = True
        Me.LabelOnDate.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelOnDate.Location = New System.Drawing.Point(1, 43)
        Me.LabelOnDate.MaximumSize = New System.Drawing.Size(27, 13)
        Me.LabelOnDate.MinimumSize = New System.Drawing.Size(27, 13)
        Me.LabelOnDate.Name = "LabelOnDate"
        Me.LabelOnDate.Size = New System.Drawing.Size(27, 13)
        Me.LabelOnDate.TabIndex = 7
        Me.LabelOnDate.Text = "on :"
        '
        'RunningTSKTimer
        '
        Me.RunningTSKTimer.Interval = 1000
        '
        'WaitTSKTimer
        '
        Me.WaitTSKTimer.Interval = 5000
        '
        'PanelScheduler
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.LabelOnDate)
        Me.Controls.Add(Me.LabelAtTm)
        Me.Controls.Add(Me.LabelInTm)
        Me.Controls.Add(Me.LblMainFormYear)
        Me.Controls.Add(Me.LblMainFormMonth)
        Me.Controls.Add(Me.LblMainFormTime)
        Me.Controls.Add(Me.LabelMainShowNextTsk)
        Me.Controls.Add(Me.LabelReminder)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.Location = New System.Drawing.Point(0, 3)
        Me.MaximumSize = New System.Drawing.Size(150, 60)
        Me.MinimumSize = New System.Drawing.Size(150, 60)
        Me.Name = "PanelScheduler"
        Me.Size = New System.Drawing.Size(150, 60)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelReminder As System.Windows.Forms.Label
    Friend WithEvents LabelMainShowNextTsk As System.Windows.Forms.Label
    Friend WithEvents LblMainFormTime As System.Windows.Forms.Label
    Friend WithEvents LblMainFormMonth As System.Windows.Forms.Label
    Friend WithEvents LblMainFormYear As System.Windows.Forms.Label
    Friend WithEvents LabelInTm As System.Windows.Forms.Label
    Friend WithEvents LabelAtTm As System.Windows.Forms.Label
    Friend WithEvents LabelOnDate As System.Windows.Forms.Label
    Friend WithEvents RunningTSKTimer As System.Windows.Forms.Timer
    Friend WithEvents WaitTSKTimer As System.Windows.Forms.Timer

End Class
End Namespace
