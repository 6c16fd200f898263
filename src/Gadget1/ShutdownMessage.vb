Namespace Gadget1
''' <summary>
''' The warning shown for the last 30 seconds before an automatic shutdown, restart, hibernation or
''' sleep: Form1's Timer13 copies the countdown into Label2 while it is open.
''' </summary>
Public Class ShutdownMessage

    ''' <summary>
    ''' Clicking the countdown cancels the action: Form1's own Cancel (Label57) is disabled by now.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Form1.CancelingShutDownEvent()
        Me.Close()
    End Sub

End Class
End Namespace
