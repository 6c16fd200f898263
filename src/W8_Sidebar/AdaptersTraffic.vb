' Keeps a running byte total for each adapter in a comma-separated text file under the user's
' Documents folder, with one "description,total" line per interface. ReadOldNetTraffic loads those
' lines into Form1's old-traffic list. WriteNetTraffic later rewrites the file from
' Form1.NetInterfacesList. It either adds the live IPv4 counters to each stored total, or, when
' the file was last written in an earlier month, restarts from the counters, less any last-day
' snapshot held in Form1.LastAdaptersTraffic. CheckLastBootTime queries WMI for the boot time, so
' CheckLastWriteTime can tell whether the file was written before the current session.
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading.Thread
Imports System.Management
Imports System.ServiceProcess
Namespace W8_Sidebar
Module AdaptersTraffic
    Public Sub ReadOldNetTraffic()

        Dim _netfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\NetAdaptersTrafic.txt"

        If File.Exists(_netfile) Then
            ' An empty file leaves the in-memory list untouched; only a file with lines clears and
            ' refills it.
            Dim _list = File.ReadAllLines(_netfile).ToArray
            If _list.Count > 0 Then

                Form1._adaptersOldTraffic.Clear()

                Try
                    For Each _f In _list
                        Try
                            ' Each entry becomes a string array with the adapter description at
                            ' index 0 and the total at index 1; a line without a comma is still
                            ' added, as a one-element array.
                            Dim _sp = _f.Split(",")
                            If Not Form1._adaptersOldTraffic.Contains(_sp) Then
                                Form1._adaptersOldTraffic.Add(_sp)
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try


            End If
        End If

    End Sub

    Public Function CheckLastBootTime() As DateTime

        Dim _ltime As DateTime = Nothing

        Dim selectQuery As New SelectQuery("SELECT LastBootUpTime FROM Win32_OperatingSystem WHERE Primary='true'")

        Dim mgmtSearcher As New ManagementObjectSearcher(selectQuery)

        For Each mo As ManagementObject In mgmtSearcher.Get()

            Dim _bd As DateTime = ManagementDateTimeConverter.ToDateTime(mo.Properties("LastBootUpTime").Value.ToString)
            ' Formatting to whole seconds and parsing back drops the fractional seconds of the WMI
            ' value, and both steps use the current culture. If WMI returns no row, the result
            ' stays DateTime.MinValue.
            _ltime = Convert.ToDateTime(Convert.ToDateTime(_bd).ToString("dd-MMM-yyyy HH:mm:ss"))

            _bd = Nothing


            mo.Dispose()

        Next

        mgmtSearcher.Dispose()

        Return _ltime

    End Function

    ''' <summary>
    ''' True when the given date falls in an earlier calendar month than now. With the current month
    ''' at 3, a date in month 12 of the previous year is True through the year branch, and month 2
    ''' of the same year is also True; the same month or a later date gives False.
    ''' </summary>
    Private Function CompareDateMonth(_fdat As Date) As Boolean


        Dim _ry As Integer = Now.Year
        Dim _qy As Integer = _fdat.Year

        Dim _rm As Integer = Now.Month
        Dim _qm As Integer = _fdat.Month


        If _ry = _qy Then
            Return _rm > _qm
        Else
            Return _ry > _qy
        End If

    End Function

    Public Function CheckLastWriteTime(_traf As String) As Boolean

        Dim fi As New FileInfo(_traf)
        Dim dt As DateTime = fi.LastWriteTime

        ' Each call runs a fresh WMI query; True means the file was last written before the
        ' machine booted.
        Return dt < CheckLastBootTime()

    End Function

    Public Sub WriteNetTraffic()

        Dim _netfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\NetAdaptersTrafic.txt"
        Dim _isNewMonth As Boolean = False

        ' The month check must read the file's timestamp before any write, since writing resets
        ' it. A newly created file is handled as a new month.
        If Not File.Exists(_netfile) Then
            File.Create(_netfile).Dispose()

            If Not Form1.NetInterfacesList.Count <= 0 AndAlso
                    Not Form1.NetAdaptersOldTraffic.Count <= 0 Then

                DoWriteNetTraffic(_netfile, True)

            Else
                Call Do_WriteNewNetTraffic(_netfile)
            End If

        Else
            'Check if month is different, for new record. 
            Dim fi As New FileInfo(_netfile)
            Dim dt As DateTime = fi.LastWriteTime

            _isNewMonth = CompareDateMonth(dt)

            If Not Form1.NetInterfacesList.Count <= 0 AndAlso
                    Not Form1.NetAdaptersOldTraffic.Count <= 0 Then

                'Older file...
                DoWriteNetTraffic(_netfile, _isNewMonth)

            Else
                Call Do_WriteNewNetTraffic(_netfile)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric or out-of-range text yields 0. Convert.ToInt64 rounds decimals to the nearest
    ''' even integer, so "12.5" gives 12 and "13.5" gives 14.
    ''' </summary>
    Private Function xConvertLimitToLong(_xsr As String) As Long

        Try
            Dim _cval As Decimal = CDec(_xsr)

            Dim lval As Long = Convert.ToInt64(_cval)

            Return lval

        Catch ex As Exception
            Return 0

        End Try

    End Function

    ''' <summary>
    ''' Returns the growth since this adapter's last-day snapshot. A stored 1000 and a current 1500
    ''' give 500, while a current 800 (the counters went backwards) gives 800. An adapter missing
    ''' from the snapshot gives 0, and the last matching entry wins.
    ''' </summary>
    Private Function GetLastDayTrafficDifference(adpt As String, trf As Long) As Long

        Dim _lgval As Long = 0
        Dim _xtraf As Long

        Try
            For Each _traf In Form1.LastAdaptersTraffic
                If _traf(0) = adpt Then

                    _xtraf = xConvertLimitToLong(_traf(1))

                    If trf > _xtraf Then
                        _lgval = trf - xConvertLimitToLong(_traf(1))
                    Else
                        _lgval = trf
                    End If
                End If
            Next
        Catch ex As Exception
            _lgval = trf
        End Try

        Return _lgval

    End Function

    Private Sub DoWriteNetTraffic(_sr As String, _isNewMonth As Boolean)

        If Not Form1.NetInterfacesList.Count <= 0 AndAlso
                    Not Form1.NetAdaptersOldTraffic.Count <= 0 Then

            Dim _netTraffc As New List(Of String)
            _netTraffc.Clear()

            Dim netiname As String = Nothing

            Dim _dsALL As Long = Nothing
            Dim _abOLD As Long = Nothing

            Dim _bytesReceived As Long = 0
            Dim _bytesSent As Long = 0

            Dim strval As String = Nothing

            Try

                For Each netiface In Form1.NetInterfacesList
                    Dim ip4 As IPv4InterfaceStatistics = netiface.GetIPv4Statistics
                    netiname = netiface.Description

                    _bytesReceived = ip4.BytesReceived
                    _bytesSent = ip4.BytesSent

                    ' In the same month this is the stored total plus the live counters. In a new
                    ' month it is only the traffic since the snapshot, or the raw counters when
                    ' there is no snapshot.
                    If Not _isNewMonth Then
                        _abOLD = GetOldValue(netiname)
                        _dsALL = _abOLD + _bytesReceived + _bytesSent
                    Else

                        If Form1.LastAdaptersTraffic.Count > 0 Then

                            Dim _dividbyTwo As Long = _bytesReceived + _bytesSent
                            _dsALL = GetLastDayTrafficDifference(netiname, _dividbyTwo)

                        Else
                            _dsALL = _bytesReceived + _bytesSent
                        End If
                    End If

                    strval = netiname & "," & _dsALL.ToString

                    ' Two interfaces with the same description and total produce a single line.
                    If Not _netTraffc.Contains(strval) Then
                        _netTraffc.Add(strval)
                    End If

                Next

            Catch ex As Exception
                _netTraffc.Clear()

            Finally
                ' Runs even after an exception, but the collected lines are dropped then, so the
                ' file keeps its earlier totals. When nothing was collected, the file is
                ' left untouched.
                If _netTraffc.Count > 0 Then
                    Using sw As New StreamWriter(_sr, False)
                        For Each _line In _netTraffc
                            sw.WriteLine(_line)
                        Next
                    End Using

                End If

            End Try

        End If

    End Sub

    ''' <summary>
    ''' The last matching entry wins and a missing adapter gives 0. A non-numeric total makes CLng
    ''' throw; DoWriteNetTraffic catches that by dropping all lines, so the file is not rewritten.
    ''' </summary>
    Private Function GetOldValue(_ld As String) As Long

        Dim _ptrf As Long = 0

        For Each _nta In Form1.NetAdaptersOldTraffic
            If _nta(0) = _ld Then
                _ptrf = CLng(_nta(1))
            End If
        Next

        Return _ptrf

    End Function

    ''' <summary>
    ''' Overwrites the file with each interface's raw received-plus-sent counters. An interface
    ''' whose statistics throw is skipped, and an empty interface list leaves the file as it was.
    ''' </summary>
    Private Sub Do_WriteNewNetTraffic(_sr As String)

        If Form1.NetInterfacesList.Count > 0 Then

            Using sw As New StreamWriter(_sr, False)

                Try
                    For Each _nic In Form1.NetInterfacesList
                        Try
                            Dim _nam As String = _nic.Description
                            Dim _prs As Long = _nic.GetIPv4Statistics.BytesReceived
                            Dim _pst As Long = _nic.GetIPv4Statistics.BytesSent

                            Dim _byt = _prs + _pst
                            sw.WriteLine(_nam & "," & _byt.ToString)

                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try

            End Using

        End If

    End Sub

End Module
End Namespace
