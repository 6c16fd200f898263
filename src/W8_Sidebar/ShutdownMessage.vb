Namespace W8_Sidebar
''' <summary>
''' The warning shown for the last 30 seconds before an automatic shutdown: PanelPowerCommand
''' writes the countdown to LabelCouNTDown and the time now to LblTNow on every tick. A click on the
''' countdown cancels this shutdown, since the panel's own Cancel is disabled for those 30 seconds.
''' </summary>
Public Class ShutdownMessage
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelCouNTDown As System.Windows.Forms.Label
    Friend WithEvents LblTNow As System.Windows.Forms.Label

    Sub New()
        Me.LabelCouNTDown = New System.Windows.Forms.Label()
        Me.LblTNow = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.LblTNow.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblTNow.Size = New System.Drawing.Size(220, 24)
        Me.LblTNow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCouNTDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCouNTDown.Font = New System.Drawing.Font("Segoe UI", 18.0!)
        Me.LabelCouNTDown.ForeColor = System.Drawing.Color.DarkOrange
        Me.LabelCouNTDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCouNTDown.Text = "00:00:30"
        Me.LabelCouNTDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Controls.Add(Me.LabelCouNTDown)
        Me.Controls.Add(Me.LblTNow)
        Me.BackColor = System.Drawing.Color.Black
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(220, 80)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Name = "ShutdownMessage"
        Me.ResumeLayout(False)
    End Sub

    Private Sub LabelCouNTDown_Click(sender As Object, e As EventArgs) Handles LabelCouNTDown.Click
        Form1.power__Pan.CancelingShutDownEvent()
        Me.Close()
    End Sub

End Class
End Namespace
