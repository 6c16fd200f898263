Namespace Gadget1
''' <summary>
''' Shared helpers only; every reader turns any failure into 0, so callers never see an exception.
''' </summary>
Public Class WinUpdateWatch

    ''' <summary>
    ''' The result is an update count; 0 means none found or nothing could be read.
    ''' </summary>
    Public Shared Function Main() As Integer
        Return GetWinUpdatesVal()
    End Function
    'Gadget will change to white icon if updates are available
    Private Shared Function GetWinUpdatesVal() As Integer
        Dim checkSevenVal As Integer
        ' True selects the three-value check; otherwise the single UAS count is used.
        If Form1.operatingSystemVersion = True Then
            Try
                checkSevenVal = CheckWinEightUpdateValues()
            Catch ex As Exception
                checkSevenVal = 0
            End Try
            'When checking Windows 7 the gadget will change to the white icon if there is an Download of Important Updates available
            'or for Windows 8 Updates or Recommended Updates.
        Else
            Try
                checkSevenVal = ReadWinSevenValues()
            Catch ex As Exception
                checkSevenVal = 0
            End Try
        End If
        Return checkSevenVal
    End Function
    Private Shared Function ReadWinSevenValues() As Integer
        Try
            Dim registryRoot As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update\UAS"
            Dim registryPointer As String = "UpdateCount"
            ' A missing value yields the "" default; if GetValue returns Nothing instead, ToString
            ' throws. Both cases end in the Catch.
            Dim registryValue As String = My.Computer.Registry.GetValue(registryRoot, registryPointer, "").ToString
            ' CInt("") or non-numeric text throws and the Catch returns 0; "3" gives 3.
            Return CInt(registryValue)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Shared Function ReadWinEightPOneValues() As Integer
        Try
            Dim registryRoot As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update"
            Dim registryPointer As String = "UpdatesAvailableForInstallLogon"
            Dim registryValue As String = My.Computer.Registry.GetValue(registryRoot, registryPointer, "").ToString
            Return CInt(registryValue)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Shared Function DownloadLogonEightValues() As Integer
        Try
            Dim registryRoot As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update"
            Dim registryPointer As String = "UpdatesAvailableForDownloadLogon"
            Dim registryValue As String = My.Computer.Registry.GetValue(registryRoot, registryPointer, "").ToString
            Return CInt(registryValue)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Private Shared Function InstallLogonWinEightValues() As Integer
        Try
            Dim registryRoot As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate\Auto Update"
            Dim registryPointer As String = "UpdatesAvailableForInstallLogon"
            Dim registryValue As String = My.Computer.Registry.GetValue(registryRoot, registryPointer, "").ToString
            Return CInt(registryValue)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    'With the following method I want to determine what the highest value of an string from 1 to 3 could become and return that value.
    'I am checking for values only but executing them is pointless. Which is why need to find the highest value and display the
    'appropriate Windows Update Notifier Icon changing value. I am using a List of Integers and check for the highest value with LINQ and
    'Enumerables which is then returned as an Integer value.
    Private Shared Function CheckWinEightUpdateValues() As Integer
        Dim readVal As Integer = ReadWinEightPOneValues()
        Dim downVal As Integer = DownloadLogonEightValues()
        Dim installval As Integer = InstallLogonWinEightValues()
        Dim resultVal As Integer = 0
        ' The list always holds exactly three entries, so Max always has a value to return.
        Dim iWindowUpdateNotifyIconCheck As List(Of Integer) = New List(Of Integer)(New Integer() {readVal, downVal, installval})
        Try
            ' Example: readings 0, 2 and 1 give 2, so the largest single count decides the icon.
            resultVal = iWindowUpdateNotifyIconCheck.Max()
        Catch ex As Exception
        End Try
        iWindowUpdateNotifyIconCheck.Clear()
        readVal = Nothing
        downVal = Nothing
        installval = Nothing
        Return resultVal
    End Function

    Public Shared Function OpSysMain() As Boolean
        Dim osFullName As String = GetOperatingSystemFullName()
        Dim osVers As Boolean = CompareWinEightVers()
        ' And evaluates both sides; a failed name lookup returns "", which never matches the
        ' prefix, so the result is False.
        If osFullName.StartsWith("Microsoft Windows 8") And osVers = True Then
            Return True
        End If
        Return False
    End Function
    Private Shared Function GetOperatingSystemFullName() As String
        Try
            Dim sIFullOS As New Microsoft.VisualBasic.Devices.ComputerInfo
            Return sIFullOS.OSFullName
        Catch ex As Exception

            Return ""
        End Try
    End Function
    Private Shared Function CompareWinEightVers() As Boolean
        Const beginEight As String = "6.2"
        Dim myOSVers As String = GetOperatingSystemVersion()
        ' Only version strings beginning "6.2" or "6.3" pass, such as "6.3.x".
        If myOSVers.StartsWith(beginEight) Then Return True
        Const beginEightp1 As String = "6.3"
        If myOSVers.StartsWith(beginEightp1) Then Return True
        Return False
    End Function
    Private Shared Function GetOperatingSystemVersion() As String
        Try
            Dim sIFullOS As New Microsoft.VisualBasic.Devices.ComputerInfo
            Return sIFullOS.OSVersion
        Catch ex As Exception

            Return ""
        End Try
    End Function
End Class
End Namespace
