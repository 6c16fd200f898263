' Brings W8_Orb to the top only when none of the listed forms, FWIN's context menu or an active
' Form1 is showing, and ignores any exception raised along the way.
Namespace Gadget1
Public Class WatchVisibleForms

    Public Shared Sub WOrbOnTop()

        Try
            ' Exit Try skips KeepMeOnTop, so the orb is not raised over another open window.
            If (LookIfAnotherFormIsVisible()) Then Exit Try

            Try : W8_Orb.KeepMeOnTop() : Catch ex As Exception : End Try

        Catch ex As Exception : End Try

    End Sub

    Private Shared Function LookIfAnotherFormIsVisible() As Boolean

        If W8Start.Visible Then Return True
        If Searcher.Visible Then Return True
        If RestartTimes.Visible Then Return True
        If Scheduler.Visible Then Return True
        If Settings.Visible Then Return True
        If Net_Status.Visible Then Return True
        If ShutdownMessage.Visible Then Return True
        If Remember.Visible Then Return True
        If Confirmation.Visible Then Return True
        If MySysInfos.Visible Then Return True
        If FWIN.ContextMenuStrip1.Visible Then Return True
        ' Form1 counts only when it is the active form, not merely visible.
        If System.Windows.Forms.Form.ActiveForm Is Form1 Then Return True

        Return False

    End Function

End Class
End Namespace
