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

''' <summary>
''' The same picker under the name that W8_Main_Info's designer creates.
''' </summary>
Public Class VelvaNoDTPicker
    Inherits XEolDTPicker
End Class
End Namespace
