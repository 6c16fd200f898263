Namespace Gadget1
Partial Public Class Form1

    Public Class TCloseNetProc
        ''' <summary>
        ''' Ends the netstat processes that NetDwlUplSpeed starts for the fallback speed reading, so
        ''' none outlives the sidebar. Each failure is ignored.
        ''' </summary>
        Public Shared Sub TCNetMain()
            Try
                For Each p As Process In Process.GetProcessesByName("netstat")
                    Try
                        p.Kill()
                    Catch ex As Exception
                    End Try
                    p.Dispose()
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Class

End Class
End Namespace
