Imports System.ServiceProcess

Namespace Gadget1
Partial Public Class Form1

    Public Class CheckWMIProvider
        ''' <summary>
        ''' True when the Windows Management Instrumentation service is running; False when it is
        ''' stopped or cannot be queried.
        ''' </summary>
        Public Shared Function Main() As Boolean
            Try
                Using sc As New ServiceController("Winmgmt")
                    Return sc.Status = ServiceControllerStatus.Running
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

End Class
End Namespace
