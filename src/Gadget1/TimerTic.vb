' Refreshes a monitoring form from Windows performance counters and drive information. CPUTimersSM
' holds one tick handler per counter: each samples a counter held on Form1, writes the result into
' that form's labels and progress bars, and then passes the bar to Form1.SMPRBar even when
' sampling failed. DriveWatch shows size and usage for the drive in one row of Form1.ListBox1. On
' a first pass it also picks the drive's icon and attaches file system watchers, without adding a
' second watcher for a path Form1's lists already hold. The shared pthfsw field carries the
' current drive root from VRFDRVS to TrySetDriveImage, so VRFDRVS must set it first.
Namespace Gadget1
Public Class CPUTimersSM

    ''' <summary>
    ''' Refreshes the total CPU label, the first core bar and the memory bar and labels. Any
    ''' exception skips the rest of the Try, but SMPRBar still runs on the first bar.
    ''' </summary>
    Public Shared Sub TiTick()

        Try
            ' CPUUsage 0 shows a truncated whole percentage and 1 shows two decimals. Any other
            ' value leaves Label34 unchanged.
            If Form1.CPUUsage = 0 Then

                Form1.Label34.Text = GetPCountValToStrg(Form1.PCTOT) & "%"

            ElseIf Form1.CPUUsage = 1 Then

                Form1.Label34.Text = GetPdoubleCountValToStrg(Form1.PCTOT) & "%"

            End If


            Form1.SmoothProgressBarCPU1.Value = GetPerfCountVal(Form1.PC1)


            ' PCMEM is sampled twice, once for the bar and once for the label, so the two can show
            ' slightly different readings.
            Form1.SmoothProgressBar19.Value = GetPerfCountVal(Form1.PCMEM)

            Form1.Label35.Text = "RAM: " & GetPCountValToStrg(Form1.PCMEM) & " MB"

            Form1.Label36.Text = AvailabeMemoryPercent()

        Catch ex As Exception

        End Try

        Form1.SMPRBar(Form1.SmoothProgressBarCPU1)
    End Sub

    Private Shared Function AvailabeMemoryPercent() As String

        ' Shows used memory as a percentage. Example: 8 GB total, 2 GB available gives 25.0, and
        ' 100 - 25 = 75, so "75%".
        Return Math.Round(100D - Math.Round((CDec(My.Computer.Info.AvailablePhysicalMemory) * 100D) / CDec(My.Computer.Info.TotalPhysicalMemory), 1), 0).ToString & "%"

    End Function
    ''' <summary>
    ''' NextValue returns a Single that is rounded here to two decimals, for example 37.456 becomes
    ''' 37.46. Each call takes a fresh sample.
    ''' </summary>
    Private Shared Function GetDoublePerfCountVal(ByVal pfc As System.Diagnostics.PerformanceCounter) As Double
        Return Math.Round(pfc.NextValue, 2)
    End Function
    Private Shared Function GetPdoubleCountValToStrg(ByVal prfc As System.Diagnostics.PerformanceCounter) As String
        Return GetDoublePerfCountVal(prfc).ToString
    End Function
    ''' <summary>
    ''' Fix truncates toward zero, so 37.9 becomes 37 rather than 38.
    ''' </summary>
    Private Shared Function GetPerfCountVal(ByVal pfc As System.Diagnostics.PerformanceCounter) As Integer
        Return CInt(Fix(pfc.NextValue))
    End Function
    Private Shared Function GetPCountValToStrg(ByVal prfc As System.Diagnostics.PerformanceCounter) As String
        Return GetPerfCountVal(prfc).ToString
    End Function
    ''' <summary>
    ''' Same pattern as TiTick for the second counter: sample it, truncate it into the bar, swallow
    ''' any failure, then always hand the bar to SMPRBar.
    ''' </summary>
    Public Shared Sub SecTimTic()

        Try
            Form1.SmoothProgressBarCPU2.Value = CInt(Fix(Form1.PC2.NextValue))

        Catch ex As Exception

        End Try

        Form1.SMPRBar(Form1.SmoothProgressBarCPU2)

    End Sub
    ''' <summary>
    ''' Third counter. The bar keeps its old value if NextValue or the assignment throws.
    ''' </summary>
    Public Shared Sub ThirdTimTic()
        Try
            Form1.SmoothProgressBarCPU3.Value = CInt(Fix(Form1.PC3.NextValue))

        Catch ex As Exception

        End Try

        Form1.SMPRBar(Form1.SmoothProgressBarCPU3)

    End Sub
    ''' <summary>
    ''' Fourth counter, handled the same way as the others.
    ''' </summary>
    Public Shared Sub FourthTimTic()

        Try
            Form1.SmoothProgressBarCPU4.Value = CInt(Fix(Form1.PC4.NextValue))

        Catch ex As Exception

        End Try
        Form1.SMPRBar(Form1.SmoothProgressBarCPU4)

    End Sub
    ''' <summary>
    ''' Fifth counter, same sample, truncate, then SMPRBar sequence.
    ''' </summary>
    Public Shared Sub CinqueTimTic()

        Try
            Form1.SmoothProgressBarCPU5.Value = CInt(Fix(Form1.PC5.NextValue))

        Catch ex As Exception

        End Try
        Form1.SMPRBar(Form1.SmoothProgressBarCPU5)

    End Sub
    ''' <summary>
    ''' Sixth counter.
    ''' </summary>
    Public Shared Sub SixTimTic()

        Try
            Form1.SmoothProgressBarCPU6.Value = CInt(Fix(Form1.PC6.NextValue))

        Catch ex As Exception

        End Try

        Form1.SMPRBar(Form1.SmoothProgressBarCPU6)

    End Sub
    ''' <summary>
    ''' Seventh counter.
    ''' </summary>
    Public Shared Sub SevenTimTic()

        Try
            Form1.SmoothProgressBarCPU7.Value = CInt(Fix(Form1.PC7.NextValue))
        Catch ex As Exception

        End Try
        Form1.SMPRBar(Form1.SmoothProgressBarCPU7)

    End Sub
    ''' <summary>
    ''' Eighth counter.
    ''' </summary>
    Public Shared Sub EightTimTic()

        Try
            Form1.SmoothProgressBarCPU8.Value = CInt(Fix(Form1.PC8.NextValue))
        Catch ex As Exception

        End Try
        Form1.SMPRBar(Form1.SmoothProgressBarCPU8)

    End Sub
    ''' <summary>
    ''' Shows a clock speed in MHz. It chooses between the live sample and Form1.rVal.
    ''' </summary>
    Public Shared Sub TwentyFiveTimTic()
        Try

            ' PerformanceCounter1 is read again for each test below, so the zero checks use newer
            ' samples than curVal.
            Dim curVal As Integer = CInt(Fix(Form1.PerformanceCounter1.NextValue))

            If CInt(Fix(Form1.PerformanceCounter1.NextValue)) <> 0 Then
                ' Falls back to rVal when the sample is at least 100 below it. For example, with
                ' rVal 3600 and curVal 3400 the difference is 200 and "3600  MHz" is shown, but
                ' with curVal 3550 it is 50 and "3550  MHz" is shown.
                If (Form1.rVal - curVal) >= 100 Then
                    Form1.Label73.Text = Form1.rVal.ToString & "  MHz"
                Else

                    Form1.Label73.Text = curVal.ToString & "  MHz"

                End If
            ElseIf CInt(Fix(Form1.PerformanceCounter1.NextValue)) = 0 Then
                Form1.Label73.Text = Form1.rVal.ToString & "  MHz"
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
Public Class DriveWatch

    ''' <summary>
    ''' 2^30, 2^20 and 2^10 bytes, used to scale byte counts to GB, MB and KB.
    ''' </summary>
    Private Const grandegig As Long = 1073741824

    Private Const mediummeg As Long = 1048576

    Private Const smallkillo As Long = 1024

    ''' <summary>
    ''' Root path of the drive being processed, for example "C:\". VRFDRVS resets it and
    ''' TrySetDriveImage reads it.
    ''' </summary>
    Private Shared pthfsw As String = ""
    Public Shared drTyp__0 As Integer = 0
    Public Shared drTyp__1 As Integer = 0
    Public Shared drTyp__2 As Integer = 0
    Public Shared drTyp__3 As Integer = 0
    Public Shared drTyp__4 As Integer = 0
    Public Shared drTyp__5 As Integer = 0
    Public Shared drTyp__6 As Integer = 0
    Public Shared drTyp__7 As Integer = 0
    Public Shared drTyp__8 As Integer = 0
    Public Shared drTyp__9 As Integer = 0
    Public Shared drTyp__10 As Integer = 0
    Public Shared drTyp__11 As Integer = 0
    Public Shared drTyp__12 As Integer = 0
    Public Shared drTyp__13 As Integer = 0
    Public Shared drTyp__14 As Integer = 0

    ''' <summary>
    ''' Puts all fifteen drTyp__ fields back to 0.
    ''' </summary>
    Public Shared Sub ResetDrivesTypes()
        DriveWatch.drTyp__0 = 0
        DriveWatch.drTyp__1 = 0
        DriveWatch.drTyp__2 = 0
        DriveWatch.drTyp__3 = 0
        DriveWatch.drTyp__4 = 0
        DriveWatch.drTyp__5 = 0
        DriveWatch.drTyp__6 = 0
        DriveWatch.drTyp__7 = 0
        DriveWatch.drTyp__8 = 0
        DriveWatch.drTyp__9 = 0
        DriveWatch.drTyp__10 = 0
        DriveWatch.drTyp__11 = 0
        DriveWatch.drTyp__12 = 0
        DriveWatch.drTyp__13 = 0
        DriveWatch.drTyp__14 = 0
    End Sub
    ''' <summary>
    ''' Sets all fifteen drTyp__ fields to 55.
    ''' </summary>
    Public Shared Sub SetDRChecker()


        DriveWatch.drTyp__0 = 55
        DriveWatch.drTyp__1 = 55
        DriveWatch.drTyp__2 = 55
        DriveWatch.drTyp__3 = 55
        DriveWatch.drTyp__4 = 55
        DriveWatch.drTyp__5 = 55
        DriveWatch.drTyp__6 = 55
        DriveWatch.drTyp__7 = 55
        DriveWatch.drTyp__8 = 55
        DriveWatch.drTyp__9 = 55
        DriveWatch.drTyp__10 = 55
        DriveWatch.drTyp__11 = 55
        DriveWatch.drTyp__12 = 55
        DriveWatch.drTyp__13 = 55
        DriveWatch.drTyp__14 = 55

    End Sub

    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Public Shared Sub VRFDRVS(ByRef letterlbl As Label, ByRef x As Integer, ByRef ima As PictureBox, ByRef fsw As IO.FileSystemWatcher, ByRef gigalbl As Label, ByRef smoothprb As SmoothProgressBar, ByRef percentlbl As Label, ByRef recyfsw As IO.FileSystemWatcher, ck As Integer)
        pthfsw = ""

        Try


            ' The letter label is set before the drive is queried, so it updates even when the
            ' drive is not ready.
            letterlbl.Text = Form1.ListBox1.Items(x).ToString
            ' A trailing backslash turns an entry like "C:" into the root path "C:\".
            Dim itm As String = Form1.ListBox1.Items(x).ToString & "\"
            Dim dr As System.IO.DriveInfo = My.Computer.FileSystem.GetDriveInfo(itm)
            pthfsw = itm
            If dr.IsReady Then

                Dim cpf As Int64 = dr.TotalFreeSpace
                Dim cpd As Int64 = dr.TotalSize


                If ck = 0 Then
                    Try
                        Dim ctyp As String = dr.DriveType.ToString
                        Dim disname As String = dr.Name


                        TrySetDriveImage(ctyp, disname, ima, fsw, pthfsw, recyfsw)

                    Catch ex As Exception

                    End Try

                End If

                Try
                    ' Drives of at least 1 GB, after rounding to two decimals, are shown in GB.
                    ' For example, 500 GB total with 120 GB free gives "120 GB", Maximum 502,
                    ' Value 380 and "76%".
                    If GetBIGHDiskSize(cpd, 2) >= 1 Then
                        gigalbl.Text = GetHDBigFreeSpace(cpf, 2).ToString & " GB"
                        smoothprb.Maximum = PRGBMaxBigVal(cpd, 0)
                        percentlbl.Text = SetGrandLabel(cpd, cpf)
                        smoothprb.Value = BigSmoothPrgBarValue(cpd, cpf)
                    ElseIf GetBIGHDiskSize(cpd, 2) < 1 Then
                        gigalbl.Text = GetHDMediumFreeSpace(cpf, 0).ToString & " MB"
                        smoothprb.Maximum = MediumPRGBMaxVal(cpd, 0)
                        percentlbl.Text = SetMediumLabel(cpd, cpf)
                        smoothprb.Value = MediumSmoothPrgBarValue(cpd, cpf)
                    ElseIf GetMediumHDiskSize(cpd, 2) < 1 Then
                        gigalbl.Text = GetSmallHDFreeSpace(cpf, 0).ToString & " MB"
                        smoothprb.Maximum = SmallPRGBMaxVal(cpd, 0)
                        percentlbl.Text = SetSmallLabel(cpd, cpf)
                        smoothprb.Value = SmallSmoothPrgBarValue(cpd, cpf)
                    End If

                    ' With no free space, the free text is replaced by the total size of the files
                    ' directly in the root folder.
                    If cpf = 0 Then

                        Dim tid As Int64 = 0

                        For Each fplpath As String In My.Computer.FileSystem.GetFiles(itm)

                            Dim finfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fplpath)

                            tid = tid + finfo.Length
                            finfo = Nothing

                        Next

                        If Math.Round((cpd / grandegig), 2) >= 1 Then

                            gigalbl.Text = Math.Round((tid / grandegig), 2).ToString & " GB"

                        ElseIf Math.Round((cpd / grandegig), 2) < 1 Then

                            gigalbl.Text = Math.Round((tid / mediummeg), 2).ToString & " MB"

                        ElseIf Math.Round((cpd / mediummeg), 2) < 1 Then

                            gigalbl.Text = Math.Round((tid / smallkillo), 2).ToString & " MB"
                        End If
                    End If


                Catch ex As Exception


                    Try
                        ' Recovery path for a drive whose total size reads 0: shows the summed
                        ' root file size and a full bar at "100%".
                        If cpd = 0 Then

                            Dim tid As Int64 = 0

                            For Each fplpath As String In My.Computer.FileSystem.GetFiles(itm)

                                Dim finfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fplpath)

                                tid = tid + finfo.Length
                                finfo = Nothing

                            Next

                            percentlbl.Text = "100%"


                            If tid >= grandegig Then

                                gigalbl.Text = Math.Round(CDec(tid) / grandegig, 2).ToString & " GB"

                            ElseIf tid < grandegig Then

                                gigalbl.Text = Math.Round(CDec(tid) / mediummeg, 2).ToString & " MB"

                            End If

                            smoothprb.Maximum = 100
                            smoothprb.Value = 100

                        End If

                    Catch ex2 As Exception

                    End Try
                End Try


                Try
                    ' Reads the used percentage back from the label text. "93%" splits to "93",
                    ' and at 90 or above the bar turns red on blue.
                    Dim perstr As String = percentlbl.Text.ToString
                    Dim perstra() As String = perstr.Split("%"c)
                    Dim dvalint As String = perstra(0)
                    ' If the text before % is not an integer, CInt throws and the bar colours stay
                    ' as they were.
                    Dim val As Integer = CInt(dvalint.Trim("%"c))

                    If val >= 90 Then

                        smoothprb.BackColor = Color.DodgerBlue
                        smoothprb.ProgressBarColor = Color.Red

                    ElseIf val < 90 Then

                        smoothprb.BackColor = Color.DimGray
                        smoothprb.ProgressBarColor = Color.DodgerBlue

                    End If
                    perstra = Nothing
                    val = Nothing
                Catch ex As Exception

                End Try

            End If
        Catch ex3 As Exception

        End Try


    End Sub
    ''' <summary>
    ''' In VB, / on Long values gives a Double, so the size is not cut to a whole number before
    ''' rounding.
    ''' </summary>
    Private Shared Function GetBIGHDiskSize(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / grandegig), d)


    End Function
    Private Shared Function GetHDBigFreeSpace(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / grandegig), d)


    End Function
    ''' <summary>
    ''' Keeps Maximum two units above the rounded total. The used value is the rounded total minus
    ''' the rounded free space, so it cannot go past Maximum.
    ''' </summary>
    Private Shared Function PRGBMaxBigVal(ByVal hdsz As Int64, ByVal d As Integer) As Integer

        Return CInt(Math.Round((hdsz / grandegig), d)) + 2

    End Function
    Private Shared Function GetMediumHDiskSize(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / mediummeg), d)

    End Function
    Private Shared Function GetHDMediumFreeSpace(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / mediummeg), d)

    End Function
    Private Shared Function MediumPRGBMaxVal(ByVal hdsz As Int64, ByVal d As Integer) As Integer

        Return CInt(Math.Round((hdsz / mediummeg), d)) + 2

    End Function
    Private Shared Function GetSmallHDiskSize(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / smallkillo), d)

    End Function
    Private Shared Function GetSmallHDFreeSpace(ByVal hdsz As Int64, ByVal d As Integer) As Double

        Return Math.Round((hdsz / smallkillo), d)

    End Function
    Private Shared Function SmallPRGBMaxVal(ByVal hdsz As Int64, ByVal d As Integer) As Integer

        Return CInt(Math.Round((hdsz / smallkillo), d)) + 2

    End Function
    ''' <summary>
    ''' Both sizes are rounded to whole GB before subtracting. Math.Round on Double rounds halves to
    ''' even, so 2.5 becomes 2.
    ''' </summary>
    Private Shared Function BigSmoothPrgBarValue(ByVal hdSz As Int64, ByVal hFree As Int64) As Integer


        Return CInt(GetBIGHDiskSize(hdSz, 0) - GetHDBigFreeSpace(hFree, 0))


    End Function
    Private Shared Function MediumSmoothPrgBarValue(ByVal hdSz As Int64, ByVal hFree As Int64) As Integer


        ' Rounds both to whole MB. Free space is scaled with GetMediumHDiskSize, which gives the
        ' same result as GetHDMediumFreeSpace.
        Return CInt(GetMediumHDiskSize(hdSz, 0) - GetMediumHDiskSize(hFree, 0))

    End Function
    Private Shared Function SmallSmoothPrgBarValue(ByVal hdSz As Int64, ByVal hFree As Int64) As Integer

        ' Same calculation in KB units.
        Return CInt(GetSmallHDiskSize(hdSz, 0) - GetSmallHDiskSize(hFree, 0))

    End Function
    Private Shared Function SetGrandLabel(ByVal hdsz As Int64, ByVal hFree As Int64) As String


        ' Used percentage equals 100 minus free times 100 over total. Free is rounded to two
        ' decimals and total to a whole number, for example 100 - 120*100/500 = 76 gives "76%".
        Return Math.Round(100 - ((GetHDBigFreeSpace(hFree, 2) * 100) / (GetBIGHDiskSize(hdsz, 0))), 0).ToString & "%"

    End Function
    Private Shared Function SetMediumLabel(ByVal hdsz As Int64, ByVal hFree As Int64) As String


        ' MB version of the used percentage, with the same rounding.
        Return Math.Round(100 - ((GetHDMediumFreeSpace(hFree, 2) * 100) / (GetMediumHDiskSize(hdsz, 0))), 0).ToString & "%"

    End Function
    Private Shared Function SetSmallLabel(ByVal hdsz As Int64, ByVal hFree As Int64) As String


        ' KB version of the used percentage.
        Return Math.Round(100 - ((GetSmallHDFreeSpace(hFree, 2) * 100) / (GetSmallHDiskSize(hdsz, 0))), 0).ToString & "%"

    End Function

    ''' <summary>
    ''' Chooses the icon from the DriveType name and adds removable drives to the safe-remove and
    ''' CDDVDList lists. It then attaches a root watcher and, where present, a recycle bin watcher.
    ''' It uses pthfsw rather than drPath; VRFDRVS sets both to the same root.
    ''' </summary>
    Private Shared Sub TrySetDriveImage(ByVal drTyp As String, ByVal drName As String, ByVal pctbox As PictureBox, ByVal flsw As IO.FileSystemWatcher, ByVal drPath As String, ByVal rWt As IO.FileSystemWatcher)

        ' These three drive types share the hard disk icon.
        If drTyp = "Fixed" Or drTyp = "NoRootDirectory" Or drTyp = "Unknown" Then

            Try
                pctbox.Image = My.Resources.hdd6
            Catch ex As Exception

            End Try

        End If

        If drTyp = "CDRom" Then

            Try
                pctbox.Image = My.Resources.dvd

            Catch ex As Exception

            End Try
        End If

        If drTyp = "Removable" Then


            Try


                pctbox.Image = My.Resources.usb

            Catch ex As Exception

            End Try

            ' Contains checks keep repeated first passes from adding the same watcher or drive
            ' name twice.
            If Not Form1.SafeRemoveList.Contains(flsw) Then
                Form1.SafeRemoveList.Add(flsw)
            End If

            If Not Form1.CDDVDList.Items.Contains(drName) Then
                Form1.CDDVDList.Items.Add(drName)
            End If

        End If

        If drTyp = "Network" Then
            Try
                pctbox.Image = My.Resources.Network

            Catch ex As Exception

            End Try
        End If

        Try

            ' Only a root path that no watcher in ListOfFixedWatchers already has gets watched.
            ' The watcher is added to that list before raising events is enabled.
            If Not FindOutIfContainsFixedWatchers(pthfsw) = True Then

                flsw.Path = pthfsw

                flsw.NotifyFilter = IO.NotifyFilters.FileName Or
                 IO.NotifyFilters.DirectoryName Or
                 IO.NotifyFilters.Size Or
                 IO.NotifyFilters.LastWrite Or
                 IO.NotifyFilters.LastAccess


                Form1.ListOfFixedWatchers.Add(flsw)


                flsw.EnableRaisingEvents = True


            End If
        Catch ex As Exception

        End Try


        Try
            ' The recycle folder is looked up at the drive root, for example "C:\$RECYCLE.BIN".
            If IO.Directory.Exists(pthfsw & "$RECYCLE.BIN") Then

                Dim foldpath As String = pthfsw & "$RECYCLE.BIN"
                Dim foi As Boolean = FindOutIfContainsRecyfsw(foldpath)

                ' The path check stops a later pass from wiring the three handlers a second time
                ' or adding another list entry for the same folder.
                If foi = False Then

                    rWt.Path = pthfsw & "$RECYCLE.BIN"

                    rWt.NotifyFilter = IO.NotifyFilters.FileName Or
                     IO.NotifyFilters.DirectoryName Or
                     IO.NotifyFilters.Size Or
                     IO.NotifyFilters.LastWrite Or
                     IO.NotifyFilters.LastAccess


                    rWt.EnableRaisingEvents = True


                    AddHandler rWt.Changed, AddressOf Form1.Recycle_Changed
                    AddHandler rWt.Created, AddressOf Form1.Recycle_Changed
                    AddHandler rWt.Deleted, AddressOf Form1.Recycle_Changed

                    Form1.RecyWatchers.Add(rWt)

                ElseIf foi = True Then


                End If
            End If
        Catch ex As Exception

        End Try

        ' The eject timer starts at 100 ms whenever CDDVDList holds any name. This list is filled
        ' only for Removable drives in this method.
        If Form1.CDDVDList.Items.Count > 0 Then

            Form1.TimerEject.Interval = 100

            Form1.TimerEject.Start()

        End If
    End Sub
    ''' <summary>
    ''' Reports whether any watcher in ListOfFixedWatchers has exactly this Path. An empty list or
    ''' any exception gives False.
    ''' </summary>
    Private Shared Function FindOutIfContainsFixedWatchers(ByVal st As String) As Boolean

        Dim ft As Boolean = False

        Try

            If Form1.ListOfFixedWatchers.Count > 0 Then

                For Each rfx As System.IO.FileSystemWatcher In Form1.ListOfFixedWatchers

                    If rfx.Path = st Then

                        ft = True
                        Exit For

                    End If

                Next

            Else

                ft = False

            End If
        Catch ex As Exception
            ft = False
        End Try
        Return ft
    End Function
    ''' <summary>
    ''' Same lookup over Form1.RecyWatchers, used for recycle bin folders.
    ''' </summary>
    Private Shared Function FindOutIfContainsRecyfsw(ByVal st As String) As Boolean
        Dim ft As Boolean = False

        Try

            If Form1.RecyWatchers.Count > 0 Then

                For Each rfx As System.IO.FileSystemWatcher In Form1.RecyWatchers

                    If rfx.Path = st Then

                        ft = True
                        Exit For

                    End If

                Next

            Else

                ft = False

            End If

        Catch ex As Exception
            ft = False
        End Try
        Return ft
    End Function
End Class
End Namespace
