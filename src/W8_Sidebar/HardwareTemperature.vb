' Finds the CPU, GPU, mainboard and boot disk through OpenHardwareMonitor and exposes their names
' and temperatures as strings. The library is an embedded resource. Load copies it to the temp
' folder and loads it from there, while the resolve handler LoadDLLFromStream loads it from
' memory. Main opens a Computer, then StartSearchHardware picks one hardware item and one
' temperature sensor per kind and stores them in module fields through the m* properties. The
' value properties refresh their hardware on each read and format the sensor reading.
' TryCloseTemps shuts the Computer down and sets cp to Nothing, after which every reading falls
' back to "0.0".
Imports System.ComponentModel
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.IO
Imports System.ServiceProcess
Imports System.Runtime.Interopservices
Imports OpenHardwareMonitor.Hardware
Imports System.Globalization

Namespace W8_Sidebar
Module HardwareTemperature

    ''' <summary>
    ''' Text searched for in each disk's report to pick the boot disk. It must be set before Main
    ''' runs, because a Nothing value makes String.Contains throw inside StartSearchHardware.
    ''' </summary>
    Public __mBootSys As String
    ''' <summary>
    ''' The open hardware session. Every m* getter and setter checks it: while it is Nothing, the
    ''' getters return Nothing and the setters discard the value.
    ''' </summary>
    Private cp As Computer
    ''' <summary>
    ''' Hardware and temperature sensor pairs, one per kind. StartSearchHardware fills them through
    ''' the m* properties, and the value properties read them.
    ''' </summary>
    Public __CPUTYPE As IHardware
    Private __CPUTEMPERATURE As ISensor
    Public __MAINBOARDTYPE As IHardware
    Private __MAINBOARDTEMPERATURE As ISensor
    Public __VIDEOTYPE As IHardware
    Private __VIDEOTEMPERATURE As ISensor
    Public __HDDTYPE As IHardware
    Private __HDDTEMPERATURE As ISensor

    ''' <summary>
    ''' Extracts the embedded library to the temp folder and loads it from that path. The SHA-1 of
    ''' the resource bytes is compared with the SHA-1 of any file already there, so an identical
    ''' copy is reused and a missing or different one is overwritten.
    ''' </summary>
    Public Function Load() As Assembly
        Dim resource As String = "W8_Sidebar.OpenHardwareMonitorLib.dll"
        Dim currentAssembly As Assembly
        currentAssembly = Assembly.GetExecutingAssembly()

        Dim buf As Byte() = Nothing
        Using stream As Stream = currentAssembly.GetManifestResourceStream(resource)
            ' VB array bounds are upper indices, so New Byte(n - 1) gives exactly n elements for
            ' the whole resource.
            buf = New Byte(CInt(stream.Length) - 1) {}
            stream.Read(buf, 0, CInt(stream.Length))
        End Using

        Dim asm As Byte() = buf
        Dim alreadyExists As Boolean = False
        Dim tempPath As String = ""

        Using sha1 = New SHA1CryptoServiceProvider()
            ' BitConverter puts dashes between bytes, which are then removed: bytes 0A 1B become
            ' "0A-1B" and then "0A1B".
            Dim hash As String = BitConverter.ToString(sha1.ComputeHash(asm)).Replace("-", String.Empty)
            ' The file name is fixed, so later runs find and compare the same file.
            tempPath = Path.GetTempPath() & "OpenHardwareMonitorLib.dll"

            If File.Exists(tempPath) Then
                Dim alreadyExistsAsm As Byte() = File.ReadAllBytes(tempPath)
                Dim alreadyExistsHash As String = BitConverter.ToString(sha1.ComputeHash(alreadyExistsAsm)).Replace("-", String.Empty)

                ' Equal digests mean the file on disk already holds the same bytes, so the write
                ' below is skipped.
                If hash = alreadyExistsHash Then
                    alreadyExists = True
                Else
                    alreadyExists = False
                End If
            Else
                alreadyExists = False
            End If
        End Using

        If alreadyExists = False Then
            File.WriteAllBytes(tempPath, asm)
        End If

        ' Loads from the path whether the file was just written or reused.
        Return Assembly.LoadFile(tempPath)

    End Function


    ''' <summary>
    ''' Has the AssemblyResolve handler signature. It answers only requests whose simple name
    ''' contains OpenHardwareMonitorLib and loads the embedded copy straight from memory without
    ''' writing a file. For any other name it returns Nothing, so the runtime treats that request as
    ''' unresolved.
    ''' </summary>
    Public Function LoadDLLFromStream(ByVal sender As Object, ByVal args As ResolveEventArgs) As Assembly
        ' AssemblyName strips the version, culture and key parts: "OpenHardwareMonitorLib,
        ' Culture=neutral, PublicKeyToken=null" gives "OpenHardwareMonitorLib".
        Dim name As String = New AssemblyName(args.Name).Name

        If name.Contains("OpenHardwareMonitorLib") Then
            Dim ns = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceNames()

            If ns.Contains("OpenHardwareMonitorLib") Then
                MsgBox(ns(1))
            End If

            Using stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("W8_Sidebar.OpenHardwareMonitorLib.dll")
                ' CInt(Length - 1) as the upper bound again yields exactly Length bytes.
                Dim buf = New Byte(CInt(stream.Length - 1)) {}
                stream.Read(buf, 0, buf.Length)
                Return Assembly.Load(buf)
            End Using
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Opens the hardware session, turns on each sensor group and runs the search. Any exception
    ''' along the way goes to TryCloseTemps, which closes what was opened and clears cp, so the
    ''' readings then report "0.0".
    ''' </summary>
    Public Sub Main()
        Try
            cp = New Computer()
            cp.Open()
            cp.HDDEnabled = True
            cp.FanControllerEnabled = True
            cp.RAMEnabled = True
            cp.GPUEnabled = True
            cp.MainboardEnabled = True
            cp.CPUEnabled = True
            StartSearchHardware()
        Catch ex As Exception
            TryCloseTemps()
        End Try
    End Sub

    Private Sub StartSearchHardware()
        Try
            ' Every hardware item is visited. When several share a kind, a later one overwrites an
            ' earlier one, so the last CPU or GPU in the list is kept.
            For zmHE = 0 To cp.Hardware.Count - 1
                Dim mHardwareElement = cp.Hardware.ElementAt(zmHE)
                mHardwareElement.Update()

                If mHardwareElement.HardwareType = HardwareType.CPU Then
                    mCPUElement = mHardwareElement
                End If

                ' ATI and NVIDIA adapters both count as the video device.
                If mHardwareElement.HardwareType = HardwareType.GpuAti Or mHardwareElement.HardwareType = HardwareType.GpuNvidia Then
                    mVIDEOElement = mHardwareElement
                End If


                If mHardwareElement.HardwareType = HardwareType.Mainboard Then
                    Try
                        mHardwareElement.Update()
                        __HMainboardName = mHardwareElement.Name
                        ' Only the name is kept from the top-level mainboard. The stored element
                        ' is one of its sub-hardware items, and each pass overwrites it, so the
                        ' last sub-item wins. With no sub-hardware, the mainboard element stays
                        ' Nothing.
                        For zMbHE = 0 To mHardwareElement.SubHardware.Count - 1
                            Dim mMainboardHardwareElement As IHardware = mHardwareElement.SubHardware.ElementAt(zMbHE)
                            mMainboardHardwareElement.Update()
                            mMAINBOARDlement = mMainboardHardwareElement
                        Next
                    Catch ex As Exception
                    End Try
                End If

                If mHardwareElement.HardwareType = HardwareType.HDD Then
                    mHardwareElement.Update()
                    ' If several disks match, the last one wins. If __mBootSys is Nothing,
                    ' Contains throws and the outer Catch ends the whole search, so later items
                    ' and every sensor lookup are skipped.
                    If mHardwareElement.GetReport().Contains(__mBootSys) Then
                        mHDDElement = mHardwareElement
                    End If

                End If
            Next

            If __CPUTYPE IsNot Nothing Then
                __CPUTYPE.Update()
                Try
                    ' Takes the first temperature sensor in the CPU's list. If there is none, the
                    ' CPU sensor stays Nothing and its readings return "0.0".
                    For zCPUHE = 0 To __CPUTYPE.Sensors.Count - 1
                        Dim cpuTHE As ISensor = __CPUTYPE.Sensors.ElementAt(zCPUHE)
                        If cpuTHE.SensorType = SensorType.Temperature Then
                            mCPUTemp = cpuTHE
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If

            ' Prefers a temperature sensor whose index is above 0 and whose reading is positive,
            ' and the last such sensor wins. Otherwise it falls back to the first temperature
            ' sensor. With sensors listed as index 0 at 30, index 1 at 0 and index 2 at 41, index
            ' 2 is chosen. With only index 0 at 30 and index 1 at 0, index 0 is chosen.
            If __MAINBOARDTYPE IsNot Nothing Then
                __MAINBOARDTYPE.Update()
                Dim MBTEMPRANGE As New List(Of ISensor)
                Try
                    MBTEMPRANGE.Clear()
                    For zMBTHE = 0 To __MAINBOARDTYPE.Sensors.Count - 1
                        Dim MBTTHE As ISensor = __MAINBOARDTYPE.Sensors.ElementAt(zMBTHE)
                        __MAINBOARDTYPE.Update()
                        If MBTTHE.SensorType = SensorType.Temperature Then
                            MBTEMPRANGE.Add(MBTTHE)
                            If MBTTHE.Index > 0 Then
                                ' A sensor with no reading compares as Nothing, which If treats as
                                ' False, so that sensor is passed over.
                                If MBTTHE.Value > 0 Then
                                    mMAINBOARDTemp = MBTTHE
                                End If
                            End If
                        End If
                    Next

                    ' With no temperature sensors at all, ElementAt(0) throws, the Catch swallows
                    ' it, and the mainboard sensor stays Nothing.
                    If mMAINBOARDTemp Is Nothing Then
                        mMAINBOARDTemp = MBTEMPRANGE.ElementAt(0)
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Same first-temperature-sensor rule as for the CPU.
            If __VIDEOTYPE IsNot Nothing Then
                __VIDEOTYPE.Update()
                Try
                    For zVIDEOHE = 0 To __VIDEOTYPE.Sensors.Count - 1
                        Dim vHE As ISensor = __VIDEOTYPE.Sensors.ElementAt(zVIDEOHE)
                        If vHE.SensorType = SensorType.Temperature Then
                            mVIDEOTemp = vHE
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If


            ' Same first-temperature-sensor rule for the chosen boot disk.
            If __HDDTYPE IsNot Nothing Then
                __HDDTYPE.Update()
                Try
                    For zHDDHE = 0 To __HDDTYPE.Sensors.Count - 1
                        Dim HI As ISensor = __HDDTYPE.Sensors.ElementAt(zHDDHE)
                        If HI.SensorType = SensorType.Temperature Then
                            mHDDTemp = HI
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the field directly rather than through cp, so the name is still returned after
    ''' TryCloseTemps.
    ''' </summary>
    Public ReadOnly Property HPROCname As String
        Get
            If __CPUTYPE IsNot Nothing Then Return __CPUTYPE.Name
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Both accessors depend on cp, so a value assigned before Main creates the Computer is
    ''' dropped.
    ''' </summary>
    Private Property mCPUElement As IHardware
        Get
            If Not cp Is Nothing Then Return __CPUTYPE
            Return Nothing
        End Get
        Set(ByVal value As IHardware)
            If Not cp Is Nothing Then
                __CPUTYPE = value
            End If
        End Set
    End Property

    Private Property mCPUTemp As ISensor
        Get
            If Not cp Is Nothing Then Return __CPUTEMPERATURE
            Return Nothing
        End Get
        Set(ByVal value As ISensor)
            If Not cp Is Nothing Then
                __CPUTEMPERATURE = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Last formatted strings, kept public next to the properties that produce them.
    ''' </summary>
    Public __CPUTEMPvalue As String
    Public __CPUTEMPvalueFahr As String
    ''' <summary>
    ''' Refreshes the CPU so the sensor holds a new reading, then rounds to one decimal with
    ''' invariant formatting: 45.67 gives "45.7" with a dot whatever the system locale. A missing
    ''' item or sensor throws inside the Try and yields "0.0", and so does a sensor with no reading.
    ''' </summary>
    Public ReadOnly Property mCPUTempValue As String
        Get
            If Not cp Is Nothing Then
                Try
                    __CPUTYPE.Update()

                    If __CPUTEMPERATURE.Value IsNot Nothing Then
                        __CPUTEMPvalue = Math.Round(CDbl(__CPUTEMPERATURE.Value), 01).ToString(NumberFormatInfo.InvariantInfo)
                        Return __CPUTEMPvalue
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If

            Return "0.0"
        End Get
    End Property


    Public ReadOnly Property mCPUTempValueFahr As String
        Get
            If Not cp Is Nothing Then
                Try

                    __CPUTYPE.Update()
                    If __CPUTEMPERATURE.Value IsNot Nothing Then
                        ' Converts with F = C × 1.8 + 32 and rounds to a whole number: 45.67 °C
                        ' gives 114.206, which becomes "114".
                        __CPUTEMPvalueFahr = Math.Round(CDbl(__CPUTEMPERATURE.Value) * CDbl(1.8) + CDbl(32), 00).ToString(NumberFormatInfo.InvariantInfo)
                        Return __CPUTEMPvalueFahr
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property

    ''' <summary>
    ''' Set only by StartSearchHardware and not cleared by TryCloseTemps. It stays Nothing until a
    ''' mainboard is found.
    ''' </summary>
    Private __HMainboardName As String
    Public ReadOnly Property HMAINBOARDname As String
        Get
            Return __HMainboardName
        End Get
    End Property

    ''' <summary>
    ''' Holds a sub-hardware item of the mainboard, not the mainboard itself, and its Update
    ''' refreshes the sensor read below.
    ''' </summary>
    Public Property mMAINBOARDlement As IHardware
        Get
            If Not cp Is Nothing Then Return __MAINBOARDTYPE
            Return Nothing
        End Get
        Set(ByVal value As IHardware)
            If Not cp Is Nothing Then
                __MAINBOARDTYPE = value
            End If
        End Set
    End Property

    Private Property mMAINBOARDTemp As ISensor
        Get
            If Not cp Is Nothing Then Return __MAINBOARDTEMPERATURE
            Return Nothing
        End Get
        Set(ByVal value As ISensor)
            If Not cp Is Nothing Then
                __MAINBOARDTEMPERATURE = value
            End If
        End Set
    End Property

    Public __MAINBOARDTEMPvalue As String
    Public __MAINBOARDTEMPvalueFahr As String
    ''' <summary>
    ''' Same refresh, round and format steps as the CPU reading, applied to the mainboard sensor
    ''' chosen during the search.
    ''' </summary>
    Public ReadOnly Property mMAINBOARDTempValue As String
        Get
            If Not cp Is Nothing Then
                Try
                    __MAINBOARDTYPE.Update()

                    If __MAINBOARDTEMPERATURE.Value IsNot Nothing Then
                        __MAINBOARDTEMPvalue = Math.Round(CDbl(__MAINBOARDTEMPERATURE.Value), 01).ToString(NumberFormatInfo.InvariantInfo)
                        Return __MAINBOARDTEMPvalue
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    Public ReadOnly Property mMAINBOARDTempValueFahr As String
        Get
            If Not cp Is Nothing Then
                Try
                    __MAINBOARDTYPE.Update()
                    If __MAINBOARDTEMPERATURE.Value IsNot Nothing Then
                        __MAINBOARDTEMPvalueFahr = Math.Round(CDbl(__MAINBOARDTEMPERATURE.Value) * CDbl(1.8) + CDbl(32), 00).ToString(NumberFormatInfo.InvariantInfo)
                        Return __MAINBOARDTEMPvalueFahr
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    Public ReadOnly Property HVIDEOname As String
        Get
            If __VIDEOTYPE IsNot Nothing Then Return __VIDEOTYPE.Name
            Return ""
        End Get
    End Property
    Public Property mVIDEOElement As IHardware
        Get
            If Not cp Is Nothing Then Return __VIDEOTYPE
            Return Nothing
        End Get
        Set(ByVal value As IHardware)
            If Not cp Is Nothing Then
                __VIDEOTYPE = value
            End If
        End Set
    End Property

    Private Property mVIDEOTemp As ISensor
        Get
            If Not cp Is Nothing Then Return __VIDEOTEMPERATURE
            Return Nothing
        End Get
        Set(ByVal value As ISensor)
            If Not cp Is Nothing Then
                __VIDEOTEMPERATURE = value
            End If
        End Set
    End Property

    Public __VIDEOTEMPvalue As String
    Public __VIDEOTEMPvalueFahr As String
    ''' <summary>
    ''' Same steps again for the GPU sensor, with the same "0.0" fallbacks.
    ''' </summary>
    Public ReadOnly Property mVIDEOTempValue As String
        Get
            If Not cp Is Nothing Then
                Try
                    __VIDEOTYPE.Update()

                    If __VIDEOTEMPERATURE.Value IsNot Nothing Then
                        __VIDEOTEMPvalue = Math.Round(CDbl(__VIDEOTEMPERATURE.Value), 01).ToString(NumberFormatInfo.InvariantInfo)
                        Return __VIDEOTEMPvalue
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    Public ReadOnly Property mVIDEOTempValueFahr As String
        Get
            If Not cp Is Nothing Then
                Try
                    __VIDEOTYPE.Update()
                    If __VIDEOTEMPERATURE.Value IsNot Nothing Then
                        __VIDEOTEMPvalueFahr = Math.Round(CDbl(__VIDEOTEMPERATURE.Value) * CDbl(1.8) + CDbl(32), 00).ToString(NumberFormatInfo.InvariantInfo)
                        Return __VIDEOTEMPvalueFahr
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    Private __isSSD As Boolean
    Public ReadOnly Property HDISKname As String
        Get
            If __HDDTYPE IsNot Nothing Then Return __HDDTYPE.Name
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Tests the runtime class name of the disk object for "SSD", so the answer depends on which
    ''' library class represents the drive.
    ''' </summary>
    Public ReadOnly Property IsSSD As Boolean
        Get
            If __HDDTYPE IsNot Nothing Then Return __HDDTYPE.GetType().Name.Contains("SSD")
            Return False
        End Get
    End Property

    Public Property mHDDElement As IHardware
        Get
            If Not cp Is Nothing Then Return __HDDTYPE
            Return Nothing
        End Get
        Set(ByVal value As IHardware)
            If Not cp Is Nothing Then
                __HDDTYPE = value
            End If
        End Set
    End Property

    Private Property mHDDTemp As ISensor
        Get
            If Not cp Is Nothing Then Return __HDDTEMPERATURE
            Return Nothing
        End Get
        Set(ByVal value As ISensor)
            If Not cp Is Nothing Then
                __HDDTEMPERATURE = value
            End If
        End Set
    End Property

    Public __HDDTEMPvalue As String
    Public __HDDTEMPvalueFahr As String
    Public ReadOnly Property mHDDTempValue As String
        Get
            If Not cp Is Nothing Then
                Try
                    ' Here the value is read before Update runs, so the string reflects the
                    ' previous refresh and Update affects the next call.
                    If __HDDTEMPERATURE.Value IsNot Nothing Then
                        __HDDTYPE.Update()
                        __HDDTEMPvalue = Math.Round(CDbl(__HDDTEMPERATURE.Value), 01).ToString(NumberFormatInfo.InvariantInfo)
                        Return __HDDTEMPvalue
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    Public ReadOnly Property mHDDTempValueFahr As String
        Get
            If Not cp Is Nothing Then
                Try
                    If __HDDTEMPERATURE.Value IsNot Nothing Then
                        __HDDTYPE.Update()
                        __HDDTEMPvalueFahr = Math.Round(CDbl(__HDDTEMPERATURE.Value) * CDbl(1.8) + CDbl(32), 00).ToString(NumberFormatInfo.InvariantInfo)
                        Return __HDDTEMPvalueFahr
                    End If
                    Return "0.0"
                Catch ex As Exception
                    Return "0.0"
                End Try
            End If
            Return "0.0"
        End Get
    End Property
    ''' <summary>
    ''' Turns off each sensor group and closes the session, ignoring failures. It then sets cp to
    ''' Nothing, so the m* getters return Nothing and the value properties return "0.0". The chosen
    ''' hardware, sensor and name fields keep their values.
    ''' </summary>
    Public Sub TryCloseTemps() 'Надо закрывать сущности WMI, кто не закрыл сам может скушать процессор
        Try
            If Not cp Is Nothing Then
                Try
                    cp.HDDEnabled = False
                    cp.FanControllerEnabled = False
                    cp.RAMEnabled = False
                    cp.GPUEnabled = False
                    cp.MainboardEnabled = False
                    cp.CPUEnabled = False
                    cp.Close()
                Catch ex As Exception
                End Try
            End If
            ' Cleared even when closing failed, because the inner Catch has already swallowed that
            ' failure.
            cp = Nothing
        Catch ex As Exception
        Finally
            ' Runs whether or not the block above throws.
            TryDisposeWMIProviderProcess()
        End Try

    End Sub


    ''' <summary>
    ''' Lists all running processes and calls Dispose on each Process object named WmiPrvSE, which
    ''' releases this program's handle to it. Errors from listing or disposing are ignored.
    ''' </summary>
    Public Sub TryDisposeWMIProviderProcess()
        Try

            Dim procList = Process.GetProcesses()
            For Each proc As Process In procList
                If proc.ProcessName = "WmiPrvSE" Then
                    Try
                        proc.Dispose()
                    Catch ex As Exception
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module

End Namespace
