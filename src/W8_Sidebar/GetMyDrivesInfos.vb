' Refills Form1's two drive lists from DriveInfo.GetDrives and returns how many drives were
' listed. Each ready drive adds one letter and one volume label, so items at the same index in
' both lists describe the same drive.
Imports System.IO

Namespace W8_Sidebar
Public Class GetMyDrivesInfos
    Private Shared lstct As Integer = 0

    Private Sub New()
    End Sub

    Public Shared Function Main() As Integer

        Return RetriveDrivesLetter()

    End Function

    Private Shared Function RetriveDrivesLetter() As Integer
        Form1.AllComputerDrives.Items.Clear()
        Form1.AllVolumeNames.Items.Clear()
        Try


            Dim DrivesInfos() As DriveInfo = DriveInfo.GetDrives()
            Dim hdd As DriveInfo

            For Each hdd In DrivesInfos
                If hdd.IsReady Then

                    Dim label As String
                    Try
                        ' Reading the label can throw, and falling back to "" keeps both lists the
                        ' same length.
                        label = hdd.VolumeLabel
                    Catch
                        label = ""
                    End Try

                    Dim letter As String = GetLetter(hdd.Name)
                    Form1.AllComputerDrives.Items.Add(letter)

                    Form1.AllVolumeNames.Items.Add(label)
                    letter = Nothing


                End If
            Next
            ' lstct is shared, so if an exception comes before this line, the catch returns the
            ' previous call's count, or 0 on the first call.
            lstct = Form1.AllComputerDrives.Items.Count
            Dim ptct As Integer = lstct * 25

            Return lstct

        Catch ex As Exception

            Return lstct

        End Try


    End Function

    Private Shared Function GetLetter(ByVal sw As String) As String
        ' Turns a root such as "C:\" into "C:".
        Return sw.Split("\"c)(0).Trim("\"c)
    End Function


End Class
End Namespace
