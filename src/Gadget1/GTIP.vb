Imports System.IO
Imports System.Net

Namespace Gadget1
Partial Public Class Form1

    ''' <summary>
    ''' Looks up the public IP address; runs on the BGPIP thread.
    ''' </summary>
    Public Class GTIP
        ''' <summary>
        ''' Reads the address from the check page ("... Current IP Address: x.x.x.x ...") into ip
        ''' and returns it. A failed request leaves ip "", as GetIP set it.
        ''' </summary>
        Public Shared Function Main() As String
            Try
                Using wc As New WebClient()
                    wc.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR1.0.3705;)")
                    wc.Proxy = WebRequest.GetSystemWebProxy()
                    wc.Proxy.Credentials = CredentialCache.DefaultNetworkCredentials
                    Dim page As String = wc.DownloadString("http://checkip.dyndns.org/")
                    page = page.Replace("<html><head><title>Current IP Check</title></head><body>", "").Replace("</body></html>", "")
                    ip = page.Split(":"c)(1).Trim
                End Using
            Catch ex As Exception
            End Try
            Return ip
        End Function
    End Class

End Class
End Namespace
