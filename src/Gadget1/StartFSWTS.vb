Imports System.Threading

Namespace Gadget1
Partial Public Class Form1

    ''' <summary>
    ''' Starts the junk-file watchers on a background thread, since creating them walks many
    ''' folders and pauses between the groups.
    ''' </summary>
    Public Class StartFSWTS
        Public Shared Sub ThrWork()
            Dim fswThread As New Thread(AddressOf FSWOnCreatedOnDeletion.ConstructFSW.CreateAllFSWs)
            fswThread.IsBackground = True
            fswThread.Start()
        End Sub
    End Class

End Class
End Namespace
