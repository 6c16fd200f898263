Namespace W8_Sidebar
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
        Me.LabelCFRMTitle = New System.Windows.Forms.Label()
        Me.LabelConfirmWakeUp = New System.Windows.Forms.Label()
        Me.LabelDoIt = New System.Windows.Forms.Label()
        Me.LabelCancelAct = New System.Windows.Forms.Label()
        Me.LabelConfirmAction = New System.Windows.Forms.Label()
        Me.LabelTimeNow = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelCFRMTitle
        '
        Me.LabelCFRMTitle.AutoSize = True
        Me.LabelCFRMTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelCFRMTitle.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelCFRMTitle.Location = New System.Drawing.Point(15, 9)
        Me.LabelCFRMTitle.MaximumSize = New System.Drawing.Size(320, 16)
        Me.LabelCFRMTitle.MinimumSize = New System.Drawing.Size(320, 16)
        Me.LabelCFRMTitle.Name = "LabelCFRMTitle"
        Me.LabelCFRMTitle.Size = New System.Drawing.Size(320, 16)
        Me.LabelCFRMTitle.TabIndex = 9
        Me.LabelCFRMTitle.Text = "W8 Sidebar Power State Change Message"
        Me.LabelCFRMTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelConfirmWakeUp
        '
        Me.LabelConfirmWakeUp.AutoSize = True
        Me.LabelConfirmWakeUp.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelConfirmWakeUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelConfirmWakeUp.ForeColor = System.Drawing.Color.White
        Me.LabelConfirmWakeUp.Location = New System.Drawing.Point(105, 94)
        Me.LabelConfirmWakeUp.MaximumSize = New System.Drawing.Size(140, 20)
        Me.LabelConfirmWakeUp.MinimumSize = New System.Drawing.Size(140, 20)
        Me.LabelConfirmWakeUp.Name = "LabelConfirmWakeUp"
        Me.LabelConfirmWakeUp.Size = New System.Drawing.Size(140, 20)
        Me.LabelConfirmWakeUp.TabIndex = 8
        Me.LabelConfirmWakeUp.Text = "Set WakeUp Timer"
        Me.LabelConfirmWakeUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDoIt
        '
        Me.LabelDoIt.AutoSize = True
        Me.LabelDoIt.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelDoIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelDoIt.ForeColor = System.Drawing.Color.White
        Me.LabelDoIt.Location = New System.Drawing.Point(265, 94)
        Me.LabelDoIt.MaximumSize = New System.Drawing.Size(70, 20)
        Me.LabelDoIt.MinimumSize = New System.Drawing.Size(70, 20)
        Me.LabelDoIt.Name = "LabelDoIt"
        Me.LabelDoIt.Size = New System.Drawing.Size(70, 20)
        Me.LabelDoIt.TabIndex = 7
        Me.LabelDoIt.Text = "Yes"
        Me.LabelDoIt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelCancelAct
        '
        Me.LabelCancelAct.AutoSize = True
        Me.LabelCancelAct.BackColor = System.Drawing.Color.DarkSlateGray
        Me.LabelCancelAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCancelAct.ForeColor = System.Drawing.Color.White
        Me.LabelCancelAct.Location = New System.Drawing.Point(15, 94)
        Me.LabelCancelAct.MaximumSize = New System.Drawing.Size(70, 20)
        Me.LabelCancelAct.MinimumSize = New System.Drawing.Size(70, 20)
        Me.LabelCancelAct.Name = "LabelCancelAct"
        Me.LabelCancelAct.Size = New System.Drawing.Size(70, 20)
        Me.LabelCancelAct.TabIndex = 6
        Me.LabelCancelAct.Text = "No"
        Me.LabelCancelAct.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelConfirmAction
        '
        Me.LabelConfirmAction.AutoSize = True
        Me.LabelConfirmAction.BackColor = System.Drawing.Color.Transparent
        Me.LabelConfirmAction.ForeColor = System.Drawing.Color.White
        Me.LabelConfirmAction.Location = New System.Drawing.Point(15, 54)
        Me.LabelConfirmAction.MaximumSize = New System.Drawing.Size(320, 16)
        Me.LabelConfirmAction.MinimumSize = New System.Drawing.Size(320, 16)
        Me.LabelConfirmAction.Name = "LabelConfirmAction"
        Me.LabelConfirmAction.Size = New System.Drawing.Size(320, 16)
        Me.LabelConfirmAction.TabIndex = 5
        Me.LabelConfirmAction.Text = "Confirm Shut down ?"
        Me.LabelConfirmAction.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelTimeNow
        '
        Me.LabelTimeNow.AutoSize = True
        Me.LabelTimeNow.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTimeNow.ForeColor = System.Drawing.Color.Gray
        Me.LabelTimeNow.Location = New System.Drawing.Point(15, 28)
        Me.LabelTimeNow.MinimumSize = New System.Drawing.Size(320, 13)
        Me.LabelTimeNow.Name = "LabelTimeNow"
        Me.LabelTimeNow.Size = New System.Drawing.Size(320, 13)
        Me.LabelTimeNow.TabIndex = 10
        Me.LabelTimeNow.Text = "00:00:00"
        Me.LabelTimeNow.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Confirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(28, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(33, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(350, 124)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelTimeNow)
        Me.Controls.Add(Me.LabelCFRMTitle)
        Me.Controls.Add(Me.LabelConfirmWakeUp)
        Me.Controls.Add(Me.LabelDoIt)
        Me.Controls.Add(Me.LabelCancelAct)
        Me.Controls.Add(Me.LabelConfirmAction)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Confirmation"
        Me.Opacity = 0.97R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmation"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelCFRMTitle As System.Windows.Forms.Label
    Friend WithEvents LabelConfirmWakeUp As System.Windows.Forms.Label
    Friend WithEvents LabelDoIt As System.Windows.Forms.Label
    Friend WithEvents LabelCancelAct As System.Windows.Forms.Label
    Friend WithEvents LabelConfirmAction As System.Windows.Forms.Label
    Friend WithEvents LabelTimeNow As System.Windows.Forms.Label
End Class
End Namespace
