Imports System.IO
Imports System.Net.NetworkInformation

Namespace Gadget1
Partial Public Class Form1

    Public Class FindNetAdapters
        ''' <summary>
        ''' Takes the first network adapter, saves its name in the NetAdapter Settings file and
        ''' returns it; "" when there is no adapter. A failed write still returns the name.
        ''' </summary>
        Public Shared Function WriteNetAdaperToFile() As String
            Dim adap As String = ""
            Try
                adap = NetworkInterface.GetAllNetworkInterfaces()(0).Description
                Using sw As New StreamWriter(networkadap, False)
                    sw.WriteLine(adap)
                End Using
            Catch ex As Exception
            End Try
            Return adap
        End Function
    End Class

End Class
End Namespace
