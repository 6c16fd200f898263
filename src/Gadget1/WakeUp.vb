Namespace Gadget1
''' <summary>
''' Asks when the computer should wake from sleep. Form1.TryToSleep arms the waitable timer only
''' while its own DateTimePicker1 holds the same time as DTPkr1, so every change is copied there.
''' </summary>
Public Class WakeUp

    Private Sub WakeUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting the value raises ValueChanged, which copies it to Form1.
        DTPkr1.Value = Now.AddHours(1)
    End Sub

    Private Sub DTPkr1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPkr1.ValueChanged
        Form1.DateTimePicker1.Value = DTPkr1.Value
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Form1.TryToSleep()
    End Sub

End Class
End Namespace
