Namespace Gadget1
Partial Public Class Form1

    Public Class TryGetDNS
        ''' <summary>
        ''' The first IPv4 address in this computer's DNS entry, or "" when there is none or the
        ''' lookup fails.
        ''' </summary>
        Public Shared Function GetPersIP() As String
            Try
                For Each addr As System.Net.IPAddress In System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
                    If addr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                        Return addr.ToString
                    End If
                Next
            Catch ex As Exception
            End Try
            Return ""
        End Function
    End Class

End Class
End Namespace
