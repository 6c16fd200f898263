' Stand-in for the OpenHardwareMonitor hardware sensor library (OpenHardwareMonitorLib.dll), which
' reads the machine's sensor chips: this one reports what Linux's hwmon folders hold. The folder is
' the environment variable OHM_HWMON_ROOT when set, else /sys/class/hwmon; each hwmonN in it is one
' chip ("name" file, temp*_input in millidegrees, temp*_label), read again on every Update.
Namespace OpenHardwareMonitor.Hardware

    Public Enum HardwareType
        Mainboard
        SuperIO
        CPU
        GpuNvidia
        GpuAti
        TBalancer
        Heatmaster
        HDD
    End Enum

    Public Enum SensorType
        Temperature
    End Enum

    Public Interface ISensor
        ReadOnly Property SensorType As SensorType
        ReadOnly Property Index As Integer
        ReadOnly Property Value As Single?
    End Interface

    Public Interface IHardware
        ReadOnly Property Name As String
        ReadOnly Property HardwareType As HardwareType
        ReadOnly Property SubHardware As IHardware()
        ReadOnly Property Sensors As ISensor()
        Sub Update()
        Function GetReport() As String
    End Interface

    Public Class Computer
        Private found As New List(Of IHardware)

        Public Property HDDEnabled As Boolean
        Public Property FanControllerEnabled As Boolean
        Public Property RAMEnabled As Boolean
        Public Property GPUEnabled As Boolean
        Public Property MainboardEnabled As Boolean
        Public Property CPUEnabled As Boolean

        ''' <summary>
        ''' The enabled groups at the time of the call; a missing or empty folder gives none.
        ''' </summary>
        Public ReadOnly Property Hardware As IHardware()
            Get
                Return found.Where(Function(h) IsEnabled(h.HardwareType)).ToArray()
            End Get
        End Property

        Private Function IsEnabled(ByVal t As HardwareType) As Boolean
            Select Case t
                Case HardwareType.CPU : Return CPUEnabled
                Case HardwareType.GpuAti, HardwareType.GpuNvidia : Return GPUEnabled
                Case HardwareType.HDD : Return HDDEnabled
                Case Else : Return MainboardEnabled
            End Select
        End Function

        Public Sub Open()
            found.Clear()
            Dim root As String = Environment.GetEnvironmentVariable("OHM_HWMON_ROOT")
            If String.IsNullOrEmpty(root) Then root = "/sys/class/hwmon"
            If Not Directory.Exists(root) Then Return
            Dim boardChips As New List(Of IHardware)
            For Each chipDir In Directory.GetDirectories(root).OrderBy(Function(d) d.Length).ThenBy(Function(d) d, StringComparer.Ordinal)
                Dim chip As String = ReadText(Path.Combine(chipDir, "name"))
                Dim kind As HardwareType
                Select Case chip
                    Case "coretemp", "k10temp", "zenpower" : kind = HardwareType.CPU
                    Case "amdgpu", "radeon" : kind = HardwareType.GpuAti
                    Case "nouveau", "nvidia" : kind = HardwareType.GpuNvidia
                    Case "drivetemp", "nvme" : kind = HardwareType.HDD
                    Case Else : kind = HardwareType.SuperIO
                End Select
                Dim model As String = ReadText(Path.Combine(chipDir, "device", "model"))
                If kind = HardwareType.CPU AndAlso model = "" Then model = ReadText("/proc/cpuinfo").Split(ChrW(10)).Where(Function(l) l.StartsWith("model name")).Select(Function(l) l.Substring(l.IndexOf(":"c) + 1).Trim()).FirstOrDefault()
                Dim hw As HwmonHardware
                Dim disks = If(kind = HardwareType.HDD, BlockDevices(Path.Combine(chipDir, "device")), New String() {})
                If disks.Any(Function(b) ReadText(Path.Combine(b, "queue", "rotational")) = "0") Then
                    hw = New HwmonSSD()
                Else
                    hw = New HwmonHardware()
                End If
                hw.Init(If(String.IsNullOrEmpty(model), chip, model), kind, chip, chipDir, disks)
                If kind = HardwareType.SuperIO Then boardChips.Add(hw) Else found.Add(hw)
            Next
            If boardChips.Count > 0 Then
                ' The chips that are neither processor, graphics nor disk hang under one mainboard.
                Dim board As New HwmonHardware()
                Dim boardName As String = ReadText("/sys/class/dmi/id/board_name")
                board.Init(If(boardName <> "", boardName, boardChips(0).Name), HardwareType.Mainboard, "", "", New String() {})
                board.SubHardware = boardChips.ToArray()
                found.Add(board)
            End If
        End Sub

        Public Sub Close()
            found.Clear()
        End Sub

        ''' <summary>
        ''' Disk folders (sda, nvme0n1) under a hwmon chip's device link: those that hold a "size"
        ''' file, directly or in its "block" folder.
        ''' </summary>
        Private Shared Function BlockDevices(ByVal device As String) As String()
            Dim places = {device, Path.Combine(device, "block")}.Where(Function(p) Directory.Exists(p))
            Return places.SelectMany(Function(p) Directory.GetDirectories(p)).Where(Function(d) File.Exists(Path.Combine(d, "size"))).ToArray()
        End Function

        Friend Shared Function ReadText(ByVal file As String) As String
            Try
                Return IO.File.ReadAllText(file).Trim()
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class

    Friend Class HwmonHardware
        Implements IHardware
        Private chip As String
        Private disks As String()

        Public Property Name As String Implements IHardware.Name
        Public Property HardwareType As HardwareType Implements IHardware.HardwareType
        Public Property SubHardware As IHardware() = New IHardware() {} Implements IHardware.SubHardware
        Public Property Sensors As ISensor() = New ISensor() {} Implements IHardware.Sensors

        Friend Sub Init(ByVal hwName As String, ByVal kind As HardwareType, ByVal chipName As String, ByVal dir As String, ByVal diskDirs As String())
            Name = hwName
            HardwareType = kind
            chip = chipName
            disks = diskDirs
            If dir = "" Then Return
            Dim inputs = Directory.GetFiles(dir, "temp*_input").OrderBy(Function(f) f.Length).ThenBy(Function(f) f, StringComparer.Ordinal).ToArray()
            Sensors = inputs.Select(Function(f, i) CType(New HwmonSensor(f, i), ISensor)).ToArray()
            Update()
        End Sub

        Public Sub Update() Implements IHardware.Update
            For Each s As HwmonSensor In Sensors
                s.Read()
            Next
            For Each h In SubHardware
                h.Update()
            Next
        End Sub

        ''' <summary>
        ''' Names the hardware, its chip, each disk device with the logical drives (mount points)
        ''' of its partitions, and each temperature.
        ''' </summary>
        Public Function GetReport() As String Implements IHardware.GetReport
            Dim r As New Text.StringBuilder()
            r.AppendLine("Name: " & Name)
            r.AppendLine("Hardware type: " & HardwareType.ToString())
            If chip <> "" Then r.AppendLine("Chip: " & chip)
            Dim mounts = Computer.ReadText("/proc/mounts").Split(ChrW(10)).Select(Function(l) l.Split(" "c)).Where(Function(p) p.Length > 1).ToArray()
            For Each disk In disks
                Dim dev As String = Path.GetFileName(disk)
                r.AppendLine("Device: /dev/" & dev)
                Dim parts = {dev}.Concat(Directory.GetDirectories(disk).Where(Function(d) File.Exists(Path.Combine(d, "partition"))).Select(Function(d) Path.GetFileName(d)))
                For Each m In mounts.Where(Function(p) parts.Contains(p(0).Replace("/dev/", "")))
                    r.AppendLine("Logical drive name: " & m(1).Replace("\040", " "))
                Next
            Next
            For Each s As HwmonSensor In Sensors
                r.AppendLine("Temperature #" & s.Index & If(s.Label <> "", " (" & s.Label & ")", "") & ": " & If(s.Value.HasValue, s.Value.ToString(), "-"))
            Next
            For Each h In SubHardware
                r.AppendLine().Append(h.GetReport())
            Next
            Return r.ToString()
        End Function
    End Class

    ''' <summary>
    ''' A disk whose block queue says it does not rotate.
    ''' </summary>
    Friend Class HwmonSSD
        Inherits HwmonHardware
    End Class

    Friend Class HwmonSensor
        Implements ISensor
        Private ReadOnly input As String
        Friend ReadOnly Label As String

        Public Sub New(ByVal inputFile As String, ByVal i As Integer)
            input = inputFile
            Index = i
            Label = Computer.ReadText(inputFile.Replace("_input", "_label"))
        End Sub

        Public ReadOnly Property SensorType As SensorType = SensorType.Temperature Implements ISensor.SensorType
        Public ReadOnly Property Index As Integer Implements ISensor.Index
        Public Property Value As Single? Implements ISensor.Value

        ''' <summary>
        ''' Millidegrees to degrees Celsius; an unreadable file gives no value.
        ''' </summary>
        Friend Sub Read()
            Dim milli As Integer
            If Integer.TryParse(Computer.ReadText(input), milli) Then Value = milli / 1000.0F Else Value = Nothing
        End Sub
    End Class
End Namespace
