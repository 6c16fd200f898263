Namespace W8_Sidebar
''' <summary>
''' Reads the pending Windows Update counts that Windows keeps in the registry. Every reader turns
''' a failure into 0, so callers never see an exception.
''' </summary>
Public NotInheritable Class WinUpdateWatch
    Private Const AutoUpdateKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The number of pending updates; 0 means none found or nothing could be read. Windows 8
    ''' (Form1.operatingSystemVersion) gives the larger of its download and install counts, other
    ''' versions the single UAS count.
    ''' </summary>
    Public Shared Function Main() As Integer
        If Form1.operatingSystemVersion Then
            Return Math.Max(ReadCount(AutoUpdateKey, "UpdatesAvailableForDownloadLogon"), ReadCount(AutoUpdateKey, "UpdatesAvailableForInstallLogon"))
        End If
        Return ReadCount(AutoUpdateKey & "\UAS", "UpdateCount")
    End Function

    ''' <summary>
    ''' A missing key or value reads as 0, and so does text that is not a number.
    ''' </summary>
    Private Shared Function ReadCount(ByVal key As String, ByVal valueName As String) As Integer
        Try
            Return CInt(My.Computer.Registry.GetValue(key, valueName, 0))
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' True on Windows 8 and 8.1 (versions 6.2 and 6.3). A failed lookup gives False.
    ''' </summary>
    Public Shared Function OpSysMain() As Boolean
        Try
            Dim info As New Microsoft.VisualBasic.Devices.ComputerInfo
            Return info.OSFullName.StartsWith("Microsoft Windows 8") AndAlso
                (info.OSVersion.StartsWith("6.2") OrElse info.OSVersion.StartsWith("6.3"))
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
