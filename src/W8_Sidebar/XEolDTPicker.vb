Namespace W8_Sidebar
''' <summary>
''' A DateTimePicker that takes BackDisabledColor as its back colour while disabled. It accepts a
''' transparent BackColor, which a plain DateTimePicker refuses.
''' </summary>
Public Class XEolDTPicker
    Inherits DateTimePicker

    Private enabledBackColor As Color = SystemColors.Window

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property BackDisabledColor As Color = SystemColors.Control

    Public Property SelectedFieldBackColor As Color = SystemColors.Highlight

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        If Enabled Then
            BackColor = enabledBackColor
        Else
            enabledBackColor = BackColor
            BackColor = BackDisabledColor
        End If
        MyBase.OnEnabledChanged(e)
    End Sub

End Class
End Namespace
