' Declares Form1's delegate types and a check that starts or stops Form1's file-creation watchers
' based on row and update counts. It also has a helper that opens a URL through the shell and an
' entry point that loads panel choices through PanelsChoice.
Imports System.Management
Imports System.IO
Imports System.ServiceProcess

Namespace W8_Sidebar
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Delegate Sub HourlyUpdateCheckCallback()
    Private Delegate Sub StartThrB()
    Public Delegate Sub mRCB()
    Public Delegate Sub ENDofCBK()
    Private Delegate Sub UpDateDGV(ByRef tex As String)
    Public Delegate Sub LabelDragMove_MouseUpEventHandler(ByVal sender As Object, ByVal e As MouseEventArgs)

    Private Delegate Sub CALCULJunk(ByVal xz As Long)

    Public NotInheritable Class CheckRealJunk

        Private Sub New()
        End Sub

        Private Shared Function FileOrDirectoryExists(ByRef name As String) As Boolean
            Return File.Exists(name) OrElse Directory.Exists(name)
        End Function

        Public Shared Function CkeckFirstSixHundred() As Boolean
            ' The check trips when more than 600 rows are counted or any update is available. `Or`
            ' evaluates both sides. A trip passes False to the watchers, sets ClassInvokerStoper
            ' to 3, clears fswWorkingChecker and returns True.
            If Form1.mBKKDgvRowsCount > 600 Or Form1.WindUpdatesAvailable > 0 Then
                FSWOnCreatedOnDeletion.ConstructFSW.StopCreationFilesWatchersStart(False)
                FSWOnCreatedOnDeletion.ClassInvokerStoper = 3
                My.Forms.Form1.fswWorkingChecker = False
                Return True
            Else
                FSWOnCreatedOnDeletion.ConstructFSW.StopCreationFilesWatchersStart(True)
                My.Forms.Form1.fswWorkingChecker = True
                Return False
            End If
        End Function

    End Class

End Class

Public NotInheritable Class LaunchMyWebSite
    Private Sub New()
    End Sub
    Public Shared Sub WebMain(ByVal myWebUrl As String)
        Dim myProcess As New Process
        Try
            ' The shell opens the URL with its default handler. Launch errors are swallowed, and
            ' Dispose frees only the Process handle, not the started program.
            myProcess.StartInfo.UseShellExecute = True
            myProcess.StartInfo.FileName = myWebUrl
            myProcess.Start()
        Catch ex As Exception
        Finally
            myProcess.Dispose()
        End Try
    End Sub
End Class

Module VisibilityUseOption

    Public Sub Main()
        Dim panelsOpt As New PanelsChoice
        panelsOpt.ReadVisiblePanelsOption()
        panelsOpt = Nothing
    End Sub

End Module

End Namespace
