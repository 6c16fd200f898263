Namespace W8_Sidebar
''' <summary>
''' Asks when the computer should wake from sleep and what to do then: play a sound, run a program
''' or open a web page. Sleep starts after the chosen number of seconds.
''' </summary>
Public Class WakeUp
    Inherits System.Windows.Forms.Form

    Friend WithEvents DTPickerWakeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBoxProgram As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxWeb As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSound As System.Windows.Forms.TextBox
    Friend WithEvents NumericSleepIn As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonSleep As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

    Sub New()
        Me.DTPickerWakeTime = New System.Windows.Forms.DateTimePicker()
        Me.TextBoxProgram = New System.Windows.Forms.TextBox()
        Me.TextBoxWeb = New System.Windows.Forms.TextBox()
        Me.TextBoxSound = New System.Windows.Forms.TextBox()
        Me.NumericSleepIn = New System.Windows.Forms.NumericUpDown()
        Me.ButtonSleep = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Dim rows() As String = {"Wake up at:", "Run program:", "Open web page:", "Play sound:", "Sleep in (seconds):"}
        Dim fields() As Control = {DTPickerWakeTime, TextBoxProgram, TextBoxWeb, TextBoxSound, NumericSleepIn}
        For i As Integer = 0 To rows.Length - 1
            Dim lbl As New System.Windows.Forms.Label()
            lbl.AutoSize = True
            lbl.Location = New System.Drawing.Point(10, 14 + i * 28)
            lbl.Text = rows(i)
            fields(i).Location = New System.Drawing.Point(120, 10 + i * 28)
            fields(i).Size = New System.Drawing.Size(200, 22)
            Me.Controls.Add(lbl)
            Me.Controls.Add(fields(i))
        Next
        Me.DTPickerWakeTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPickerWakeTime.CustomFormat = "dd-MMM-yyyy HH:mm"
        Me.DTPickerWakeTime.Value = Date.Now.AddHours(1)
        Me.NumericSleepIn.Minimum = 2
        Me.NumericSleepIn.Maximum = 3600
        Me.NumericSleepIn.Value = 10
        Me.ButtonSleep.Location = New System.Drawing.Point(120, 152)
        Me.ButtonSleep.Size = New System.Drawing.Size(95, 25)
        Me.ButtonSleep.Text = "Sleep"
        Me.ButtonCancel.Location = New System.Drawing.Point(225, 152)
        Me.ButtonCancel.Size = New System.Drawing.Size(95, 25)
        Me.ButtonCancel.Text = "Cancel"
        Me.Controls.Add(Me.ButtonSleep)
        Me.Controls.Add(Me.ButtonCancel)
        Me.BackColor = System.Drawing.Color.FromArgb(58, 58, 58)
        Me.ForeColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(335, 190)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Name = "WakeUp"
        Me.Text = "Set WakeUp Timer"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>
    ''' Hands the choices to Form1, whose postpone timer counts the seconds down, sets the waitable
    ''' timer and suspends; the postpone timer closes this form.
    ''' </summary>
    Private Sub ButtonSleep_Click(sender As Object, e As EventArgs) Handles ButtonSleep.Click
        Form1.ThisIsTimeToAwake = DTPickerWakeTime.Value
        Form1.ProgramToRunAtAwake = TextBoxProgram.Text.Trim()
        Form1.WEBToOpenAtAwake = TextBoxWeb.Text.Trim()
        Form1.SoundToPlayAtAwake = TextBoxSound.Text.Trim()
        Form1.SecondsToAsleep = CInt(NumericSleepIn.Value)
        Form1.ConstructPostponeTimer()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

End Class
End Namespace
