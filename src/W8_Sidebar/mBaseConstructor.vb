' Builds the sidebar's startup layout from key=value lines in Visible Panels.txt. Main suspends
' Form1's layout and reads the settings into module flags and Form1 fields. It then moves through
' mCheckHeadLowestPoint, mSetControlsPosition, CalculateMainPosition.GetMyLong,
' mShowVisibleUserSetPanels and SetMyBaseProperties, so the flags must be read before any
' positions are computed. The temperatures panel is shown only when the process runs in the
' Administrators role. Keys missing from the file, or with bad values, fall back to fixed
' defaults.
Imports System.IO

Namespace W8_Sidebar
Module mBaseConstructor

    Private base__vNote As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Visible Panels.txt"
    Private TemperaturesVisible As Boolean
    Private DrivesVisible As Boolean
    Private NetVisible As Boolean
    Private AutoShutDownVisible As Boolean
    Private RememberVisible As Boolean
    Private PerformanceVisible As Boolean
    Private drivesHeight As Integer

    Public Sub Main()

        ' Suspending layout lets the many size and location changes below apply as one batch;
        ' ResumeLayout(False) then does not force an immediate layout pass.
        Form1.SuspendLayout()

        GetPanelsVisible()

        Dim ex As Boolean = mCheckHeadLowestPoint()

        Form1.ResumeLayout(False)
        ' Mouse-enter handlers are redone only after every panel has reached its final position.
        Form1.RemoveAndAddElementMouseEnterHandle()


    End Sub

    Private Function mIsAdministrator() As Boolean
        ' Under UAC, a process that is not elevated is normally not in the Administrators role, so
        ' this returns False.
        Dim id As Security.Principal.WindowsIdentity = Security.Principal.WindowsIdentity.GetCurrent()
        Dim p As Security.Principal.WindowsPrincipal = New Security.Principal.WindowsPrincipal(id)
        Return p.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

    Private Function SetIfPanelIsVisible(savedLst() As String, _kindof As String) As Boolean

        ' This is an exact whole-line match against the array elements, unlike the prefix matching
        ' used by the lookups below.
        Return savedLst.Contains(_kindof)

    End Function

    ''' <summary>
    ''' For a line such as "DrivesProgressBarColor=-16776961", the text after "=" is parsed as a
    ''' packed ARGB integer, here opaque blue. The last line starting with the key wins, since the
    ''' loop never stops early. A missing "=" (index 1 throws) or a non-numeric value returns the
    ''' default colour.
    ''' </summary>
    Private Function SetUserColors(savedLst() As String, _kindof As String, _defcol As Color) As Color
        Dim xcol As Color = Nothing
        Dim coLstr As String = Nothing
        For Each strg As String In savedLst
            If strg.StartsWith(_kindof) Then
                coLstr = strg
            End If
        Next

        If Not String.IsNullOrWhiteSpace(coLstr) Then
            Try
                Dim _col As String = coLstr.Split("=")(1).Trim("=")
                Dim _ic = Integer.Parse(_col)
                xcol = Color.FromArgb(_ic)
            Catch ex As Exception
                xcol = _defcol
            End Try
        Else
            xcol = _defcol
        End If
        Return xcol
    End Function


    ''' <summary>
    ''' Uses the same last-prefix-match and after-"=" rule as SetUserColors. Convert.ToBoolean
    ''' accepts "True" or "False" in any case and throws on anything else, which returns the
    ''' default.
    ''' </summary>
    Private Function SetUserDefaults(savedLst() As String, _kindof As String, _defbol As Boolean) As Boolean
        Dim _esv As Boolean

        Dim coLstr As String = Nothing
        For Each strg As String In savedLst
            If strg.StartsWith(_kindof) Then
                coLstr = strg
            End If
        Next

        If Not String.IsNullOrWhiteSpace(coLstr) Then
            Try
                Dim _col As String = coLstr.Split("=")(1).Trim("=")
                Dim _ic = _col
                _esv = Convert.ToBoolean(_ic)
            Catch ex As Exception
                _esv = _defbol
            End Try
        Else
            _esv = _defbol
        End If
        Return _esv
    End Function

    ''' <summary>
    ''' Returns Nothing, not "", when no line matches or the line has no "=", because the swallowed
    ''' exception leaves the result unset.
    ''' </summary>
    Private Function SetUserStringDefaults(savedLst() As String, _kindof As String) As String

        Dim _esv As String = Nothing

        Dim coLstr As String = Nothing
        For Each strg As String In savedLst
            If strg.StartsWith(_kindof) Then
                coLstr = strg
            End If
        Next

        If Not String.IsNullOrWhiteSpace(coLstr) Then
            Try
                Dim _col As String = coLstr.Split("=")(1).Trim("=")
                _esv = _col
            Catch ex As Exception

            End Try

        End If
        Return _esv
    End Function
    ''' <summary>
    ''' Returns the whole last line starting with the key, key included and unparsed, or Nothing if
    ''' none matches.
    ''' </summary>
    Private Function GetComposedByMultipleStrings(savedLst() As String, _kindof As String) As String
        Dim _gghl As String = Nothing
        For Each strg As String In savedLst
            If strg.StartsWith(_kindof) Then
                _gghl = strg
            End If
        Next
        Return _gghl
    End Function
    Private Sub GetPanelsVisible()

        If Not File.Exists(base__vNote) Then

            ' Without a settings file, every panel except temperatures is shown. ShowTraffic,
            ' MonthlyTrafficValue and FullLimitedTraffic are not assigned in this branch.
            TemperaturesVisible = mIsAdministrator()
            DrivesVisible = True
            NetVisible = True
            AutoShutDownVisible = True
            RememberVisible = True
            PerformanceVisible = True
            Form1.__drvBarColor = Color.DodgerBlue
            Form1.__cpuCoreColor = Color.LimeGreen
            Form1.__ramFREEBarColor = Color.DeepSkyBlue
            Form1.__ramUSEDBarColor = Color.OrangeRed
            Form1.__show_freeram = True
            Form1._xshowFahrenheit = False
            Form1._xshowusedspace = True
            Form1._disabledDetectionByUser = True
        Else

            Dim savedLst() = File.ReadAllLines(base__vNote).ToArray()

            ' Each key has its own Try, so a failure on one key falls back to that key's default
            ' without touching the others.
            Try
                DrivesVisible = SetUserDefaults(savedLst, "ShowDrivesPanel", True)
            Catch ex As Exception
                DrivesVisible = True
            End Try
            Try
                NetVisible = SetUserDefaults(savedLst, "ShowNetPanel", True)
            Catch ex As Exception
                NetVisible = True
            End Try
            Try
                AutoShutDownVisible = SetUserDefaults(savedLst, "ShowAutoShutDownPanel", True)
            Catch ex As Exception
                AutoShutDownVisible = True
            End Try
            Try
                RememberVisible = SetUserDefaults(savedLst, "ShowReminderPanel", True)
            Catch ex As Exception
                RememberVisible = True
            End Try
            Try
                PerformanceVisible = SetUserDefaults(savedLst, "ShowPerformancePanel", True)
            Catch ex As Exception
                PerformanceVisible = True
            End Try
            Try
                Form1.__drvBarColor = SetUserColors(savedLst, "DrivesProgressBarColor", Color.DodgerBlue)
            Catch ex As Exception
                Form1.__drvBarColor = Color.DodgerBlue
            End Try
            Try
                Form1.__cpuCoreColor = SetUserColors(savedLst, "CPUCoreProgressBarColor", Color.LimeGreen)
            Catch ex As Exception
                Form1.__cpuCoreColor = Color.LimeGreen
            End Try
            Try
                Form1.__ramFREEBarColor = SetUserColors(savedLst, "RamProgressBarFREEColor", Color.DeepSkyBlue)
            Catch ex As Exception
                Form1.__ramFREEBarColor = Color.DeepSkyBlue
            End Try
            Try
                Form1.__ramUSEDBarColor = SetUserColors(savedLst, "RamUSEDProgressBarColor", Color.OrangeRed)
            Catch ex As Exception
                Form1.__ramUSEDBarColor = Color.OrangeRed
            End Try
            Try
                Form1.__show_freeram = SetUserDefaults(savedLst, "ShowFreeRAM", True)
            Catch ex As Exception
                Form1.__show_freeram = True
            End Try
            Try
                Form1._xshowFahrenheit = SetUserDefaults(savedLst, "ShowFahrenheit", False)
            Catch ex As Exception
                Form1._xshowFahrenheit = False
            End Try
            Try
                Form1._xshowusedspace = SetUserDefaults(savedLst, "ShowDrivesUsedSpace", True)
            Catch ex As Exception
                Form1._xshowusedspace = True
            End Try
            Try
                Form1._disabledDetectionByUser = SetUserDefaults(savedLst, "AutomaticJunkFilesDetection", True)
            Catch ex As Exception
                Form1._disabledDetectionByUser = True
            End Try

            Try
                Form1.ShowTraffic = SetUserDefaults(savedLst, "ShowTraffic", True)
            Catch ex As Exception
                Form1.ShowTraffic = True
            End Try
            Try
                Form1.MonthlyTrafficValue = SetUserStringDefaults(savedLst, "MonthlyTrafficValue")
            Catch ex As Exception
                Form1.MonthlyTrafficValue = ""
            End Try
            Try
                Form1.FullLimitedTraffic = GetComposedByMultipleStrings(savedLst, "TrafficLimit")
            Catch ex As Exception
                Form1.FullLimitedTraffic = ""
            End Try



            ' A saved True cannot show temperatures without administrator rights; the non-admin
            ' branch ignores the key entirely.
            If mIsAdministrator() Then
                '#################################################################
                Try
                    TemperaturesVisible = SetUserDefaults(savedLst, "ShowTemperaturesPanel", True)
                Catch ex As Exception
                    TemperaturesVisible = True
                End Try
                '#################################################################
            Else
                TemperaturesVisible = False
            End If

            ' ShowDrivesPanel is assigned again in SetMyBaseProperties once the layout is done.
            Form1.ShowDrivesPanel = DrivesVisible

        End If

    End Sub

    Private Function GetDrivesPanelHeight() As Integer

        If DrivesVisible = True Then
            Dim num_of_drives As Integer = GetMyDrivesInfos.Main()
            ' Each drive row takes 25 pixels plus 7 for the panel, so 3 drives give 3 * 25 + 7 =
            ' 82.
            Return (num_of_drives * 25) + 7
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' The caller discards the result. Success returns -1, and the catch's False becomes 0 by VB's
    ''' implicit conversion.
    ''' </summary>
    Private Function mCheckHeadLowestPoint() As Integer
        '##########################################################
        '##########################################################
        Try

            If TemperaturesVisible Then
            Else
                ' Without temperatures, the content below the CPU panel starts at y=121.
                Form1.PortPanelCPU.Size = New Size(150, 101)
                Form1.partpan__cpusize = 121
                mSetControlsPosition()
            End If

            '##########################################################
            If TemperaturesVisible = True Then
                ' With temperatures, that panel sits at y=121 and the content below starts at 182,
                ' leaving it 61 pixels.
                Form1.PortPanelTemperatures.Location = New Point(4, 121)
                Form1.PortPanelCPU.Size = New Size(150, 101)
                Form1.partpan__cpusize = 182
                mSetControlsPosition()
            End If
            Return -1
            '##########################################################
            '###########################################################
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub mSetControlsPosition()
        Dim drvheight As Integer = 0
        '###########################################################
        If DrivesVisible = True Then
            drvheight = GetDrivesPanelHeight()
        Else
            ' When drives are hidden, Form1's drive lists are cleared here and the returned value
            ' is not used.
            Dim tret = Form1.CleanOldListsAndPDrives()
            drvheight = 0
        End If
        ' The CPU offset, drive height and visibility flags go to GetMyLong first, because
        ' mShowVisibleUserSetPanels then reads CalculateMainPosition.main_Size and the lct_
        ' positions.
        CalculateMainPosition.GetMyLong(Form1.partpan__cpusize,
                                    drvheight,
                                    DrivesVisible,
                                    NetVisible,
                                    AutoShutDownVisible,
                                    RememberVisible,
                                    PerformanceVisible)

        mShowVisibleUserSetPanels()

    End Sub

    Public Sub mShowVisibleUserSetPanels()


        ' The width is fixed at 158. Only the height follows the computed layout, and
        ' initialSidebarH keeps that starting height.
        Form1.ClientSize = New Size(158, CalculateMainPosition.main_Size)

        Form1.initialSidebarH = Form1.ClientSize.Height
        '################################################################################
        Form1.PortPanelDrives.Location = New Point(4, CalculateMainPosition.lct_DRV)
        Form1.PortPanelSettings.Location = New Point(4, CalculateMainPosition.lct_SETT)
        Form1.PortPanelNet.Location = New Point(4, CalculateMainPosition.lct_NET)
        Form1.PortPanelAutoShutDown.Location = New Point(4, CalculateMainPosition.lct_SHT)
        Form1.PortPanelReminder.Location = New Point(4, CalculateMainPosition.lct_REM)
        Form1.PortPanelPerformance.Location = New Point(4, CalculateMainPosition.lct_PRF)

        SetMyBaseProperties()

    End Sub

    Private Sub SetMyBaseProperties()
        Form1.ShowDrivesPanel = DrivesVisible
        ' The first drive check runs only when the drives panel is shown.
        If DrivesVisible = True Then Form1.FirstCheckOfDrives()

        Form1.ShowNetPanel = NetVisible
        Form1.ShowAutoShutDownPanel = AutoShutDownVisible
        Form1.ShowReminderPanel = RememberVisible
        Form1.ShowPerformancePanel = PerformanceVisible
        Form1.ShowTemperaturesPanel = TemperaturesVisible
        ' This receives the value read from the AutomaticJunkFilesDetection key, which defaults to
        ' True.
        Form1.AutomaticJunkFilesDetection = Form1._disabledDetectionByUser

    End Sub

End Module
End Namespace
