Namespace Gadget1
Partial Public Class Form1

    ''' <summary>
    ''' Timer9 compares this count with the one taken at the last drive identification, so a drive
    ''' plugged in or removed starts a new one.
    ''' </summary>
    Public Class CheckNewRemDR
        ''' <summary>
        ''' Returns how many drives are ready now, or lastCount when they cannot be read.
        ''' </summary>
        Public Shared Function CheckForRemovableDrive(ByVal lastCount As Integer) As Integer
            Try
                Return IO.DriveInfo.GetDrives().Count(Function(d) d.IsReady)
            Catch ex As Exception
                Return lastCount
            End Try
        End Function
    End Class

End Class
End Namespace
