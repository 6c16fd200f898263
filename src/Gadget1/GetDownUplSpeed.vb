Namespace Gadget1
Partial Public Class Form1

    ''' <summary>
    ''' Turns the adapter counters' bytes per second into the speed text, sets its unit in dltxt or
    ''' uptxt and moves the speed bar, as NetDwlUplSpeed does for the netstat fallback.
    ''' </summary>
    Public Class GetDownUplSpeed
        Public Shared Function GetDlSpeed(ByVal bytesPerSec As Single) As String
            Return SpeedText(bytesPerSec, dltxt, Form1.SmoothProgressBar20)
        End Function

        Public Shared Function GetUpSpeed(ByVal bytesPerSec As Single) As String
            Return SpeedText(bytesPerSec, uptxt, Form1.SmoothProgressBar21)
        End Function

        ''' <summary>
        ''' Up to 1024 KB/s the speed is shown in whole KB/s, above that in MB/s with one decimal:
        ''' 102,400 gives "100" KB/s and 2,621,440 gives "2.5" MB/s. The bar's Maximum only grows, to
        ''' about 1.1 times the speed.
        ''' </summary>
        Private Shared Function SpeedText(ByVal bytesPerSec As Single, ByRef unit As String, ByVal bar As SmoothProgressBar) As String
            Dim kb As Integer = Convert.ToInt32(Fix(bytesPerSec / 1024))
            Dim temp As Integer = Convert.ToInt32(Fix(bytesPerSec / 10))
            Dim a As String
            If kb <= 1024 Then
                a = kb.ToString
                unit = "KB/s"
            Else
                a = Math.Round(kb / 1024, 1).ToString
                unit = "MB/s"
            End If
            If bar.Maximum < 11 * temp Then
                bar.Maximum = 11 * temp
            End If
            bar.Value = Convert.ToInt32(Fix(bytesPerSec))
            Return a
        End Function
    End Class

End Class
End Namespace
