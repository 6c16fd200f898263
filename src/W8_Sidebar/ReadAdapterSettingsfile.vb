' Chooses which network adapter the sidebar tracks. Main lists every interface by description and
' also stores the NetworkInterface objects in Form1.NetInterfacesList for the traffic code. It
' then takes the adapter named on the first line of the settings file. Failing that, it picks the
' first adapter whose description does not look virtual and saves that choice for later starts.
' GetSelectedAdapterOldTraffic looks up the stored byte total for the chosen adapter in a list of
' split traffic lines.
Imports System.IO
Imports System.Management
Imports System.Net.NetworkInformation
Imports OpenHardwareMonitor.Hardware
Namespace W8_Sidebar
Module ReadAdapterSettingsFile

    Public Sub Main()

        W8_Main_Info.myNetAdaptersCollection = TryGetNetworkAdaptersColection()

        If W8_Main_Info.myNetAdaptersCollection.Count > 0 Then

            Dim _sfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\NetAdapter Settings"

            Try

                Dim _savedAdapter As String = Nothing

                ' A missing settings file is not read, so it leads to the default pick below,
                ' as does an existing file with a blank first line.
                If File.Exists(_sfile) Then
                    Using sr As New StreamReader(_sfile)
                        _savedAdapter = sr.ReadLine
                    End Using
                End If

                If Not String.IsNullOrWhiteSpace(_savedAdapter) Then
                    Try
                        ' The saved name is used as-is, without checking that it is still in the
                        ' current adapter list.
                        Form1.selected__NtwAdapter = _savedAdapter
                        W8_Main_Info.UserNetAdapterSettings = _savedAdapter
                    Catch ex As Exception

                    End Try
                Else
                    If W8_Main_Info.myNetAdaptersCollection.Count > 0 Then
                        Try

                            For Each _na In W8_Main_Info.myNetAdaptersCollection
                                ' Interfaces are tried in the order GetAllNetworkInterfaces
                                ' returned them, and the first one that passes wins.
                                Dim _bond As Boolean = CheckVirtualAdapters(_na)


                                If _bond Then
                                    Form1.selected__NtwAdapter = _na
                                    W8_Main_Info.UserNetAdapterSettings = _na
                                    Exit For
                                End If
                            Next

                            If Not String.IsNullOrWhiteSpace(Form1.selected__NtwAdapter) Then
                                ' Saving the pick means later starts take the saved-name branch
                                ' and skip this filtering.
                                Using sw As New StreamWriter(_sfile)
                                    sw.WriteLine(Form1.selected__NtwAdapter)
                                End Using
                            End If

                        Catch ex As Exception

                        End Try
                    End If
                End If

            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Each entry is a split "description,total" line, and the last entry matching _mval wins. A
    ''' total that CLng cannot parse sets 0 for that entry. A non-empty list with no match leaves
    ''' the previous value in place.
    ''' </summary>
    Public Sub GetSelectedAdapterOldTraffic(_mval As String, _inList As List(Of String()))

        Dim _ofile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\NetAdaptersTrafic.txt"

        If _inList.Count > 0 Then
            Try
                For Each _epl As String() In _inList
                    Try
                        If _epl(0) = _mval Then
                            Form1._selAdapOldTraffic = CLng(_epl(1))
                        End If
                    Catch ex As Exception
                        Form1._selAdapOldTraffic = 0
                    End Try
                Next
            Catch ex As Exception

            End Try
        Else
            Form1._selAdapOldTraffic = 0
        End If

    End Sub

    Private Function CheckVirtualAdapters(_vad As String) As Boolean

        Dim _bool As Boolean = True

        ' The check ignores case: a description containing "Pseudo-Interface" or "Virtual" is
        ' rejected, and anything else is accepted.
        If _vad.ToLower.Contains("pseudo") OrElse _vad.ToLower.Contains("virtual") Then
            _bool = False
        End If

        Return _bool

    End Function

    Private Function CheckIfNoAdaptersListed() As Boolean

        Return Form1.NetAdaptersOldTraffic.Count = 0

    End Function

    Private Function TryGetNetworkAdaptersColection() As List(Of String)

        Dim _noAdapterListed As Boolean = CheckIfNoAdaptersListed()
        Dim netInter As NetworkInterface

        Dim _nadapters As New List(Of String)


        Dim netAaSets As NetworkInterface()
        Dim _nad As New List(Of NetworkInterface)
        _nad.Clear()

        _nadapters.Clear()

        netAaSets = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim ip4 As Net.NetworkInformation.IPv4InterfaceStatistics
        Dim ipp As IPInterfaceProperties

        ' No filtering happens here. The description list and the interface list are filled in the
        ' same order, so index i refers to the same adapter in both.
        For Each netInter In netAaSets
            ipp = netInter.GetIPProperties
            ip4 = netInter.GetIPv4Statistics

            _nad.Add(netInter)
            _nadapters.Add(netInter.Description)


        Next

        Form1.NetInterfacesList = _nad

        Return _nadapters

    End Function

End Module
End Namespace
