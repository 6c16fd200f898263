' Saves the sidebar's panel visibility, bar colors and display options as key=value lines in a
' text file under Form1.thePath, and loads them back into shared members of Form1 and
' W8_Main_Info. ReadVisiblePanelsOption reads the file once into an array of lines. It passes that
' array to three lookup helpers, one per kind of value, and each helper falls back to a hard-coded
' default. SetDefaultPanelsView supplies those same defaults when the file is missing or cannot be
' read. WriteVisiblePanelsOption rewrites the whole file in the format the helpers parse, so key
' names and value formats must stay matched on both sides.
Imports System.IO
Imports System.Windows.Forms

Namespace W8_Sidebar
Public NotInheritable Class PanelsChoice


    ''' <summary>
    ''' This is evaluated when an instance is constructed, so Form1.thePath must already hold the
    ''' settings folder by then; every read and write uses this path.
    ''' </summary>
    Dim Note As String = Path.Combine(Form1.thePath, "Visible Panels.txt")


    ''' <summary>
    ''' Matches whole lines exactly and case-sensitively: a bare key or "key=True" gives True, while
    ''' "key=False", "key=true" or a missing key gives False, so a file without a panel's line hides
    ''' that panel instead of showing it by default.
    ''' </summary>
    Private Function SetPanelIfVisible(savedLst As String(), _kindof As String) As Boolean

        Return savedLst.Contains(_kindof) OrElse savedLst.Contains(_kindof & "=" & Boolean.TrueString)

    End Function


    ''' <summary>
    ''' Takes the last line that starts with the key, so a later duplicate overrides an earlier one,
    ''' and parses the segment after the first '=' as a signed ARGB integer; for example
    ''' "CPUCoreProgressBarColor=-16777216" gives opaque black, while a missing line or non-numeric
    ''' text returns _defcol.
    ''' </summary>
    Private Function SetUserColors(savedLst As String(), _kindof As String, _defcol As Color) As Color

        Dim sColor As Color = Nothing
        Dim theColor As String = Nothing
        Dim retTemp As String

        For Each s As String In savedLst
            If s.StartsWith(_kindof) = True Then theColor = s
        Next
        If String.IsNullOrWhiteSpace(theColor) = False Then

            Try
                ' Index 1 throws when the line has no '=', and the Catch turns that into the
                ' default color.
                retTemp = theColor.Split("=")(1).Trim("=")
                sColor = Color.FromArgb(Integer.Parse(retTemp))
            Catch ex As Exception ' keep defaults
                sColor = _defcol
            End Try
        Else
            sColor = _defcol
        End If

        Return sColor

    End Function


    ''' <summary>
    ''' Uses the same last-match prefix lookup as SetUserColors, but the value goes through
    ''' Convert.ToBoolean, which accepts "True" or "False" in any letter case; anything else, such
    ''' as "ShowFahrenheit=yes", falls back to _defbol.
    ''' </summary>
    Private Function SetUserDefaults(savedLst As String(), _kindof As String, _defbol As Boolean) As Boolean

        Dim sUser As Boolean
        Dim xUser As String = Nothing
        Dim retTemp As String

        For Each s As String In savedLst
            ' This is a prefix match, so a key that begins another key's name would also pick up
            ' that line; key names must stay distinct as prefixes.
            If s.StartsWith(_kindof) = True Then xUser = s
        Next
        If (String.IsNullOrWhiteSpace(xUser) = False) Then

            Try
                retTemp = xUser.Split("=")(1).Trim("=")
                sUser = Convert.ToBoolean(retTemp)
            Catch ex As Exception ' keep default
                sUser = _defbol
            End Try
        Else
            sUser = _defbol
        End If

        Return sUser

    End Function

    ''' <summary>
    ''' Each assignment sits in its own Try, so one unreadable value resets only that setting, to
    ''' the same default SetDefaultPanelsView uses.
    ''' </summary>
    Public Sub ReadVisiblePanelsOption()

        ' When no file exists yet, the defaults are applied and the existence check below fails,
        ' so nothing is parsed; the file is not created here.
        If File.Exists(Note) = False Then SetDefaultPanelsView()

        Try

            If File.Exists(Note) = True Then

                ' A read failure here reaches the outer Catch and resets every setting to its
                ' default.
                Dim lines = File.ReadAllLines(Note).ToArray

                Try

                    Form1.ShowDrivesPanel = SetPanelIfVisible(lines, "ShowDrivesPanel")

                Catch ex As Exception
                    Form1.ShowDrivesPanel = True
                End Try
                Try

                    Form1.ShowNetPanel = SetPanelIfVisible(lines, "ShowNetPanel")

                Catch ex As Exception
                    Form1.ShowNetPanel = True
                End Try
                Try

                    Form1.ShowAutoShutDownPanel = SetPanelIfVisible(lines, "ShowAutoShutDownPanel")

                Catch ex As Exception
                    Form1.ShowAutoShutDownPanel = True
                End Try
                Try

                    Form1.ShowReminderPanel = SetPanelIfVisible(lines, "ShowReminderPanel")

                Catch ex As Exception
                    Form1.ShowReminderPanel = True
                End Try
                Try

                    Form1.ShowPerformancePanel = SetPanelIfVisible(lines, "ShowPerformancePanel")

                Catch ex As Exception
                    Form1.ShowPerformancePanel = True
                End Try
                Try

                    Form1.ShowTemperaturesPanel = SetPanelIfVisible(lines, "ShowTemperaturesPanel")

                Catch ex As Exception
                    Form1.ShowTemperaturesPanel = True
                End Try
                Try

                    ' Colors are saved through ToArgb, so a hand-edited named color such as "Red"
                    ' fails Integer.Parse and gives DodgerBlue.
                    Form1.DrivesProgressBarColor = SetUserColors(lines, "DrivesProgressBarColor", Color.DodgerBlue)

                Catch ex As Exception
                    Form1.DrivesProgressBarColor = Color.DodgerBlue
                End Try
                Try

                    Form1.CPUCoreProgressBarColor = SetUserColors(lines, "CPUCoreProgressBarColor", Color.LimeGreen)

                Catch ex As Exception
                    Form1.CPUCoreProgressBarColor = Color.LimeGreen
                End Try
                Try

                    Form1.RamProgressBarFREEColor = SetUserColors(lines, "RamProgressBarFREEColor", Color.DeepSkyBlue)

                Catch ex As Exception
                    Form1.RamProgressBarFREEColor = Color.DeepSkyBlue
                End Try
                Try

                    Form1.RamUSEDProgressBarColor = SetUserColors(lines, "RamUSEDProgressBarColor", Color.OrangeRed)

                Catch ex As Exception
                    Form1.RamUSEDProgressBarColor = Color.OrangeRed
                End Try
                Try

                    Form1.ShowFreeRAM = SetUserDefaults(lines, "ShowFreeRAM", True)

                Catch ex As Exception
                    Form1.ShowFreeRAM = True
                End Try
                Try

                    Form1.ShowFahrenheit = SetUserDefaults(lines, "ShowFahrenheit", False)

                Catch ex As Exception
                    Form1.ShowFahrenheit = False
                End Try
                Try

                    Form1.ShowDrivesUsedSpace = SetUserDefaults(lines, "ShowDrivesUsedSpace", True)

                Catch ex As Exception
                    Form1.ShowDrivesUsedSpace = True
                End Try
                Try

                    Form1.AutomaticJunkFilesDetection = SetUserDefaults(lines, "AutomaticJunkFilesDetection", True)

                Catch ex As Exception
                    Form1.AutomaticJunkFilesDetection = True
                End Try
                Try

                    ' The ShowTraffic line is read into W8_Main_Info.nShowTraffic, while saving
                    ' takes Form1.ShowTraffic.
                    W8_Main_Info.nShowTraffic = SetUserDefaults(lines, "ShowTraffic", True)

                Catch ex As Exception
                    W8_Main_Info.nShowTraffic = True
                End Try

            End If

        Catch ex As Exception
            SetDefaultPanelsView()
        End Try

    End Sub

    ''' <summary>
    ''' Gives each setting the same value as its fallback in ReadVisiblePanelsOption, and also sets
    ''' the underscore-prefixed Form1 members and Form1.ShowTraffic; nothing is written to disk, so
    ''' the file stays absent until WriteVisiblePanelsOption runs.
    ''' </summary>
    Private Sub SetDefaultPanelsView()

        Form1.ShowDrivesPanel = True
        Form1.ShowNetPanel = True
        Form1.ShowAutoShutDownPanel = True
        Form1.ShowReminderPanel = True
        Form1.ShowPerformancePanel = True
        Form1.ShowTemperaturesPanel = True
        Form1.DrivesProgressBarColor = Color.DodgerBlue
        Form1.CPUCoreProgressBarColor = Color.LimeGreen
        Form1.RamProgressBarFREEColor = Color.DeepSkyBlue
        Form1.RamUSEDProgressBarColor = Color.OrangeRed
        Form1.ShowFreeRAM = True
        Form1.ShowFahrenheit = False
        Form1.ShowDrivesUsedSpace = True
        Form1.AutomaticJunkFilesDetection = True
        Form1.__drvBarColor = Color.DodgerBlue
        Form1.__cpuCoreColor = Color.LimeGreen
        Form1.__ramFREEBarColor = Color.DeepSkyBlue
        Form1.__ramUSEDBarColor = Color.OrangeRed
        Form1.__show_freeram = True
        Form1._xshowFahrenheit = False
        Form1._xshowusedspace = True
        Form1._disabledDetectionByUser = True
        Form1.ShowTraffic = True


    End Sub

    ''' <summary>
    ''' Rebuilds the file in the key=value form the reader expects, with booleans written by
    ''' ToString as "True" or "False" and colors as ToArgb integers.
    ''' </summary>
    Public Sub WriteVisiblePanelsOption()

        If File.Exists(Note) = False Then
            ' Dispose closes the handle File.Create returns, so the StreamWriter below can open
            ' the file without a sharing conflict.
            File.Create(Note).Dispose()
        End If
        Try

            ' Passing False for append truncates the file, so each save replaces all lines.
            Using file As New StreamWriter(Note, False)

                ' While the settings tab is shown, the panel flags come straight from its
                ' checkboxes, so ticks not yet applied are saved; otherwise the flags already held
                ' by Form1 are written.
                If W8_Main_Info.Visible AndAlso W8_Main_Info.TabMainInfo.SelectedTab Is
                                                W8_Main_Info.TabMainInfo.TabPages("TabPageSettings") Then

                    file.WriteLine("ShowDrivesPanel=" & W8_Main_Info.CBxShowDrivesPanel.Checked.ToString)
                    file.WriteLine("ShowNetPanel=" & W8_Main_Info.CBxShowNetPanel.Checked.ToString)
                    file.WriteLine("ShowAutoShutDownPanel=" & W8_Main_Info.CBxShowAutoShutDownPanel.Checked.ToString)
                    file.WriteLine("ShowReminderPanel=" & W8_Main_Info.CBxShowReminderPanel.Checked.ToString)
                    file.WriteLine("ShowPerformancePanel=" & W8_Main_Info.CBxShowPerformancePanel.Checked.ToString)
                    file.WriteLine("ShowTemperaturesPanel=" & W8_Main_Info.CBxShowTemperaturesPanel.Checked.ToString)

                Else

                    file.WriteLine("ShowDrivesPanel=" & Form1.ShowDrivesPanel.ToString)
                    file.WriteLine("ShowNetPanel=" & Form1.ShowNetPanel.ToString)
                    file.WriteLine("ShowAutoShutDownPanel=" & Form1.ShowAutoShutDownPanel.ToString)
                    file.WriteLine("ShowReminderPanel=" & Form1.ShowReminderPanel.ToString)
                    file.WriteLine("ShowPerformancePanel=" & Form1.ShowPerformancePanel.ToString)
                    file.WriteLine("ShowTemperaturesPanel=" & Form1.ShowTemperaturesPanel.ToString)
                End If

                file.WriteLine("DrivesProgressBarColor=" & Form1.DrivesProgressBarColor.ToArgb.ToString)
                file.WriteLine("CPUCoreProgressBarColor=" & Form1.CPUCoreProgressBarColor.ToArgb.ToString)
                file.WriteLine("RamProgressBarFREEColor=" & Form1.RamProgressBarFREEColor.ToArgb.ToString)
                file.WriteLine("RamUSEDProgressBarColor=" & Form1.RamUSEDProgressBarColor.ToArgb.ToString)
                file.WriteLine("ShowFreeRAM=" & Form1.ShowFreeRAM.ToString)
                file.WriteLine("ShowFahrenheit=" & Form1.ShowFahrenheit.ToString)
                file.WriteLine("ShowDrivesUsedSpace=" & Form1.ShowDrivesUsedSpace.ToString)
                file.WriteLine("AutomaticJunkFilesDetection=" & Form1.AutomaticJunkFilesDetection.ToString)

                file.WriteLine("ShowTraffic=" & Form1.ShowTraffic.ToString)
                ' ReadVisiblePanelsOption does not parse these two lines; the traffic line uses
                ' commas, giving "TrafficLimit", the adapter name and the limit in that order.
                file.WriteLine("MonthlyTrafficValue=" & Form1.MonthlyTrafficValue)
                file.WriteLine("TrafficLimit" & "," & Form1.selected__NtwAdapter & "," & Form1.TrafficLimit)

            End Using

        Catch ex As Exception
            ' A failed save only warns the user and leaves the in-memory settings as they were.
            MessageBox.Show("The sidebar settings could not be saved." & Environment.NewLine & ex.Message,
                            "Settings", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub



End Class
End Namespace
