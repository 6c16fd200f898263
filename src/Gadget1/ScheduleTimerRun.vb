' Drives a scheduler's countdown and reminder display. Each call walks the rows of
' Scheduler.DataGridView1 and writes the time left until each enabled row's target time into the
' countdown column. In an enabled task's last seconds, it prepares and then shows the Remember
' form. State is shared through Form1 fields (torun, toweb, toplay, waitingList, LSTSCHDTSK) and
' through Remember's controls and allPendingTasks, so the program, page and sound paths are set
' only if the second-05 lookup ran before the second-01/00 display. The remaining helpers format
' repeat times, dates and countdown text, count waiting messages, and break a long task label into
' up to three chunks cut near the 33rd character.
Imports System.Runtime.InteropServices

Imports Microsoft.Win32
Imports System.Management

Namespace Gadget1
Public Class ScheduleTimerRun
    ''' <summary>
    ''' Runs one pass over every row. Each row has its own Try, so a row with a missing or
    ''' unparsable cell is skipped and the rest still update. Returns True in every case, even when
    ''' the grid itself cannot be read.
    ''' </summary>
    Public Shared Function Main() As Boolean
        Try
            For i As Integer = 0 To Gadget1.Scheduler.DataGridView1.Rows.Count - 1
                Try
                    ' Column 6 holds the task name followed by a -Enabled or -Disabled suffix, and
                    ' that same text later becomes Remember.theTaskName.
                    Dim sValue As String = GetDGVCellValueString(i, 6)
                    If sValue.Contains("-Enabled") And sValue.EndsWith("-Enabled") Then
                        ' The span is target minus now, so it shrinks on each pass. With 1 day, 2
                        ' h, 5 min and 9 s left, the cell shows "01 Days 02:05:09".
                        Dim spn As TimeSpan = GetTheTimeSpan(i)
                        Gadget1.Scheduler.DataGridView1.Rows(i).Cells(3).Value = SetTimeSpanToString(spn)
                        ' Within the final minute, the seconds decide what happens: at 10 the
                        ' enabled tasks are rechecked, at 05 the program, page and sound are
                        ' looked up, and at 01 or 00 the reminder is shown. Each step fires only
                        ' if a tick lands in that second.
                        If spn.Days.ToString = "0" Then
                            ' An overdue row matches no check once over a second late, because
                            ' formnum turns negative parts into text such as "-3", never "00".
                            If (formnum(spn.Hours)) = "00" AndAlso (formnum(spn.Minutes)) = "00" Then
                                If (formnum(spn.Seconds)) = "10" Then
                                    Form1.CheckEnabledTask()
                                End If
                                If (formnum(spn.Seconds)) = "05" Then
                                    ' Column 2 text is matched against the part after the first
                                    ' '*' in a listbox's item 4. On a match, items 2, 3 and 5
                                    ' supply the program, page and sound paths. A listbox with
                                    ' items but fewer than six of them throws, and the row's Try
                                    ' catches it.
                                    Dim tnm As String = GetDGVCellValueString(i, 2)
                                    For Each lsb As ListBox In Form1.LSTSCHDTSK
                                        For x As Integer = 0 To lsb.Items.Count - 1
                                            Dim rout As String = lsb.Items(4).ToString
                                            ' Split("*"c)(1) is the text between the first and
                                            ' second asterisk; an item with no asterisk throws
                                            ' here.
                                            If rout.Split("*"c)(1) = tnm Then
                                                Form1.torun = lsb.Items(2).ToString.Split("*"c)(1)
                                                Form1.toweb = lsb.Items(3).ToString.Split("*"c)(1)
                                                Form1.toplay = lsb.Items(5).ToString.Split("*"c)(1)
                                            End If
                                        Next
                                    Next
                                End If
                                If (formnum(spn.Seconds)) = "01" OrElse (formnum(spn.Seconds)) = "00" Then
                                    ' When other messages are waiting, the reminder is shown
                                    ' without starting the program, page or sound. torun and
                                    ' toweb are cleared in that case; toplay is left to Remember,
                                    ' which plays it when no same-time task is listed.
                                    If Form1.waitingList.Count > 0 Then
                                        Form1.torun = ""
                                        Form1.toweb = ""
                                        ' Column 8 holds the date for Button5; if it does not
                                        ' parse as a date, the raw text is shown instead.
                                        Dim pkv As String = GetDGVCellValueString(i, 8)
                                        Remember.Button5.Text = TryGetRemButtonDate(i, pkv)
                                        Dim tsk As String = GetDGVCellValueString(i, 6)
                                        Remember.theTaskName = tsk
                                        ' Must run before the next line: it rebuilds
                                        ' Remember.allPendingTasks from waitingList and shows or
                                        ' hides the "more messages" label and button.
                                        SetLabelPending(i, tsk)
                                        If Remember.allPendingTasks.Count > 0 Then Form1.toplay = ""
                                        Dim rpt As String = GetIfRepeat(i)
                                        Remember.LabelAnnounce.Text = TrySetLabelAnounce(rpt)
                                        EnOrDisButton(rpt)
                                        Dim aux As String = GetDGVCellValueString(i, 2)
                                        RichTextBoxWrap.WrapString.Main(aux, Remember.RichTextBox1, 240)
                                        Remember.Show()
                                        ' The countdown cell is pinned at zero, Timer16 starts
                                        ' with a 5000 ms interval and Timer15 stops; both branches
                                        ' end with this same sequence.
                                        Gadget1.Scheduler.DataGridView1.Rows(i).Cells(3).Value = "0 days" + vbNewLine + "00:00:00"
                                        Form1.Timer16.Interval = 5000
                                        Form1.Timer16.Start()
                                        Form1.Timer15.Stop()
                                    Else
                                        Dim sVal As String = GetDGVCellValueString(i, 8)
                                        Remember.Button5.Text = TryGetRemButtonDate(i, sVal)
                                        Dim htk As String = GetDGVCellValueString(i, 6)
                                        Remember.theTaskName = htk
                                        ' With nothing waiting, the label and message button are
                                        ' hidden directly rather than through SetLabelPending, so
                                        ' allPendingTasks keeps whatever it held before.
                                        Remember.LabelPending.Text = ""
                                        Remember.LabelPending.Visible = False
                                        Remember.ButtonMessages.Visible = False
                                        Dim rpt As String = GetIfRepeat(i)
                                        Remember.LabelAnnounce.Text = TrySetLabelAnounce(rpt)
                                        EnOrDisButton(rpt)
                                        Dim aux As String = GetDGVCellValueString(i, 2)
                                        RichTextBoxWrap.WrapString.Main(aux, Remember.RichTextBox1, 240)

                                        ' Each launch has its own Try, so an empty or bad program
                                        ' path does not stop the page or sound. Finally clears
                                        ' each field so it cannot carry over to a later reminder.
                                        Try
                                            Process.Start(Form1.torun).Dispose()
                                        Catch ex As Exception
                                        Finally
                                            Form1.torun = ""
                                        End Try
                                        Try
                                            Process.Start(Form1.toweb).Dispose()
                                        Catch ex As Exception
                                        Finally
                                            Form1.toweb = ""
                                        End Try
                                        Try
                                            ' BackgroundLoop keeps repeating the sound after this
                                            ' call returns; an empty or missing file throws and is
                                            ' ignored.
                                            My.Computer.Audio.Play(Form1.toplay, AudioPlayMode.BackgroundLoop)
                                        Catch ex As Exception
                                        Finally
                                            Form1.toplay = ""
                                        End Try
                                        Remember.Show()
                                        Gadget1.Scheduler.DataGridView1.Rows(i).Cells(3).Value = "0 days" + vbNewLine + "00:00:00"
                                        Form1.Timer16.Interval = 5000
                                        Form1.Timer16.Start()
                                        Form1.Timer15.Stop()
                                    End If
                                End If
                            End If
                        End If
                    ElseIf sValue.Contains("-Disabled") And sValue.EndsWith("-Disabled") Then
                        ' Disabled rows show "Disabled" in red and skip all reminder checks.
                        Gadget1.Scheduler.DataGridView1.Rows(i).Cells(3).Value = "Disabled"
                        Gadget1.Scheduler.DataGridView1.Rows(i).Cells(3).Style.ForeColor = Color.Red
                    End If
                    sValue = Nothing

                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The count includes the current task, so only the others are reported. For example, 2 gives
    ''' "You have 1 more message", 4 gives "You have 3 more messages", and 0 or 1 gives "".
    ''' </summary>
    Public Shared Function SetCountOfPendingTasks(ByVal cnt As Integer) As String
        If cnt > 1 Then
            If cnt = 2 Then
                Return "You have " + (cnt - 1).ToString + " more message"
            Else
                Return "You have " + (cnt - 1).ToString + " more messages"
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Empties the given list, then refills it with waitingList entries whose element 1 equals the
    ''' row's column 1 value, keeping one entry per distinct element 7. Returns the new count.
    ''' </summary>
    Private Shared Function CheckIfPendingTasks(ByVal rz As Integer, ByVal tkn As String, ByVal wlst As List(Of String())) As Integer
        wlst.Clear()
        If Form1.waitingList.Count > 0 Then
            Dim cvl As String = GetDGVCellValueString(rz, 1)
            For Each elm As String() In Form1.waitingList
                ' CompareTaskNames returns True when the strings differ, so Not keeps only the
                ' matching entries.
                If Not CompareTaskNames(elm(1), cvl) Then
                    If Not SortListDuplicates(elm(7), wlst) Then
                        wlst.Add(elm)
                    End If
                End If
            Next
        End If
        Return wlst.Count
    End Function

    ''' <summary>
    ''' Returns False when the two strings are equal and True when they differ.
    ''' </summary>
    Private Shared Function CompareTaskNames(ByVal a As String, ByVal b As String) As Boolean
        If a = b Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Returns True once any entry's element 7 equals sr. An entry with fewer than eight elements
    ''' throws, which ends the search with False.
    ''' </summary>
    Private Shared Function SortListDuplicates(ByVal sr As String, ByVal lst As List(Of String())) As Boolean
        Dim ret As Boolean = False
        Try
            For Each y As String() In lst
                If y(7).Equals(sr) Then : ret = True : Exit For : Else : ret = False : End If
            Next
        Catch ex As Exception
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Returns the LSTSCHDTSK listbox whose Name equals the row's column 6 text, or a new empty
    ''' ListBox when none matches.
    ''' </summary>
    Private Shared Function FindPendingListboxes(ByVal rw As Integer) As ListBox
        Dim retListbox As New ListBox
        Dim tok As String = Gadget1.Scheduler.DataGridView1.Rows(rw).Cells(6).Value.ToString
        For Each ltb As ListBox In Form1.LSTSCHDTSK
            If ltb.Name = tok Then
                retListbox.Name = ltb.Name
                retListbox = ltb
                Exit For
            End If
        Next
        Return retListbox
    End Function

    ''' <summary>
    ''' Ties the count from CheckIfPendingTasks to Remember's pending label and message button: both
    ''' are shown with the text when it is non-empty, and hidden otherwise.
    ''' </summary>
    Public Shared Sub SetLabelPending(ByVal rz As Integer, ByVal tkn As String)
        Dim cntr As Integer = CheckIfPendingTasks(rz, tkn, Remember.allPendingTasks)
        Dim rslt As String = SetCountOfPendingTasks(cntr)
        If rslt = "" Then
            Remember.LabelPending.Text = ""
            Remember.LabelPending.Visible = False
            Remember.ButtonMessages.Visible = False
        ElseIf rslt <> "" Then
            Remember.LabelPending.Text = rslt
            Remember.LabelPending.Visible = True
            Remember.ButtonMessages.Visible = True
        End If
        rslt = ""
    End Sub

    '=========Remember functions=======================

    Public Shared Sub EnOrDisButton(ByVal stm As String)
        ' "00:00" is the no-repeat marker, the same one tested in TrySetLabelAnounce and
        ' SetInitialTaskTime.
        If stm.Equals("00:00") Then
            Remember.LabelRepT.Text = "00 : 00"
            Remember.LabelRepT.Enabled = False
            Remember.LabelHrs.Enabled = False
            Remember.ButtonCancelRepeat.Enabled = False
        Else
            Remember.LabelHrs.Enabled = True
            Remember.LabelRepT.Enabled = True
            Remember.LabelRepT.Text = SetRepTimeText(stm)
            Remember.ButtonCancelRepeat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' "02:30" becomes "02 :" plus " 30", giving "02 : 30" in the same spacing as "00 : 00". Input
    ''' without a colon throws an index error.
    ''' </summary>
    Public Shared Function SetRepTimeText(ByVal stm As String)
        Dim sp() As String = stm.Split(":"c)
        Dim asHrs As String = sp(0).Trim(":"c).TrimEnd + " :"
        Dim asMns As String = " " + sp(1).Trim(":"c).TrimStart
        Return asHrs + asMns
    End Function

    ''' <summary>
    ''' A cell whose Value is Nothing throws on ToString, which callers rely on their own Try to
    ''' absorb.
    ''' </summary>
    Private Shared Function GetDGVCellValueString(ByVal rzv As Integer, ByVal clv As Integer) As String
        Return Gadget1.Scheduler.DataGridView1.Rows(rzv).Cells(clv).Value.ToString
    End Function

    ''' <summary>
    ''' Parses column 1 with the current culture. The result turns negative once the target time has
    ''' passed.
    ''' </summary>
    Private Shared Function GetTheTimeSpan(ByVal zx As Integer) As TimeSpan
        Dim spn As TimeSpan
        Dim dtm As DateTime = Convert.ToDateTime(GetDGVCellValueString(zx, 1))
        spn = dtm - DateTime.Now
        Return spn
    End Function

    Private Shared Function SetTimeSpanToString(ByVal hts As TimeSpan) As String
        Return formnum(hts.Days) + " Days " + formnum(hts.Hours) + ":" + formnum(hts.Minutes) + ":" + formnum(hts.Seconds)
    End Function

    Public Shared Function TrySetLabelAnounce(ByVal rpt As String) As String
        If rpt.Equals("00:00") Then
            Return "This task will" + vbNewLine + "not be repeated"
        Else
            Return "This task will be" + vbNewLine + " repeated every"
        End If
    End Function

    ''' <summary>
    ''' Builds the prefix from the repeat column plus the date as dd-MMMM-yyyy, three spaces, "at",
    ''' three spaces, and a 24-hour HH:mm time. Any parse failure returns skr unchanged.
    ''' </summary>
    Private Shared Function TryGetRemButtonDate(ByVal inx As Integer, ByVal skr As String) As String
        Try
            Dim sdat As String
            Dim dat As DateTime = Convert.ToDateTime(skr)
            Dim tdt As String = dat.ToString("dd-MMMM-yyyy")
            Dim ttm As String = dat.ToString("HH:mm")
            Dim rtb As String = SetRemButtonText(inx)
            sdat = rtb + tdt + "   at   " + ttm
            Return sdat
        Catch ex As Exception
            Return skr
        End Try
    End Function

    Private Shared Function SetRemButtonText(ByVal inx As Integer) As String
        Dim rpt As String = GetIfRepeat(inx)
        Return SetInitialTaskTime(rpt)
    End Function

    ''' <summary>
    ''' A repeating task shows "Initial Task Time : " because its later runs fall at other times.
    ''' </summary>
    Public Shared Function SetInitialTaskTime(ByVal rpt As String) As String
        If rpt.Equals("00:00") Then
            Return "Task Time : "
        Else
            Return "Initial Task Time : "
        End If
    End Function

    ''' <summary>
    ''' Column 7 holds the repeat interval as hours:minutes, with "00:00" meaning no repeat.
    ''' </summary>
    Private Shared Function GetIfRepeat(ByVal inx As Integer) As String
        Return Gadget1.Scheduler.DataGridView1.Rows(inx).Cells(7).Value.ToString
    End Function

    ''' <summary>
    ''' Text of 33 characters or fewer goes into the middle slot of lns, which must have at least
    ''' three elements and is changed and returned. Longer text comes back as a new three-slot array
    ''' from SplitLongString. Any error, such as a null srf, yields three empty strings.
    ''' </summary>
    Public Shared Function TrySplitTaskLabel(ByVal lns() As String, ByVal srf As String) As String()
        Dim rtu(-1) As String
        Try
            If srf.Length > 33 Then
                Dim mls() As String = SplitLongString(srf)
                rtu = mls
            ElseIf srf.Length <= 33 Then
                lns(0) = " "
                lns(1) = srf
                lns(2) = " "
                rtu = lns
            End If
        Catch ex As Exception
            rtu = {"", "", ""}
        End Try
        Return rtu
    End Function

    ''' <summary>
    ''' Takes up to three chunks in turn, each from the previous remainder. Three chunks fill all
    ''' slots. Two chunks are shifted down to slots 1 and 2. One chunk sits alone in slot 1.
    ''' </summary>
    Private Shared Function SplitLongString(ByVal swr As String) As String()
        Dim oFrom As String
        Dim ssp As String
        Dim fov As String
        Dim spc1, spc2 As Integer
        Dim fov1 As String
        Dim tfo As String
        Try
            oFrom = SplitToTwentyFive(swr)
            spc1 = oFrom.Length
            If swr.Length > spc1 Then
                ssp = swr.Substring(spc1)
                fov = SplitToTwentyFive(ssp)
                spc2 = fov.Length
                ' Only the first chunk of this last remainder is returned; any text past it is not
                ' placed in the array.
                If ssp.Length > spc2 Then
                    fov1 = ssp.Substring(spc2)
                    tfo = SplitToTwentyFive(fov1)
                    Dim lrb(2) As String
                    lrb(0) = oFrom
                    lrb(1) = fov
                    lrb(2) = tfo
                    Return lrb
                Else
                    Dim ltrb(2) As String
                    ltrb(0) = ""
                    ltrb(1) = oFrom
                    ltrb(2) = fov
                    Return ltrb
                End If
            Else
                Dim remb(2) As String
                remb(0) = ""
                remb(1) = oFrom
                remb(2) = ""
                Return remb
            End If
        Catch ex As Exception
            Dim fbrm(2) As String
            fbrm(0) = ""
            fbrm(1) = ""
            fbrm(2) = ""
            Return fbrm
        End Try
    End Function


    ''' <summary>
    ''' If the last space is at index 33 or less, the chunk ends just after that space. For example,
    ''' "hello world" yields "hello ", leaving "world" for the next chunk.
    ''' </summary>
    Private Shared Function SplitToTwentyFive(ByVal rfv As String) As String
        If rfv.Contains(" ") And rfv.LastIndexOf(" ") <= 33 Then
            Return rfv.Substring(0, rfv.LastIndexOf(" ") + 1)
        Else
            Return SplitToSpace(rfv)
        End If
    End Function

    ''' <summary>
    ''' Reached when the last space lies beyond index 33. For a 50-character string with spaces at
    ''' 10, 20 and 40, the first 33 characters are cut back after the space at 20, giving 21
    ''' characters. With no space in those 33 characters, all 33 are returned.
    ''' </summary>
    Private Shared Function SplitToSpace(ByVal dfr As String) As String
        If dfr.Contains(" ") Then
            Dim spb As String = dfr.Substring(0, 33)
            If spb.Contains(" ") Then
                Return spb.Substring(0, spb.LastIndexOf(" ") + 1)
            Else
                Return spb
            End If
        ElseIf dfr.Length > 33 Then
            Return dfr.Substring(0, 33)
        Else
            Return dfr
        End If
    End Function

    Private Shared Function formnum(num As Integer) As String
        ' 7 becomes "07". Negative values get no "0" prefix, so -3 stays "-3".
        If num >= 0 AndAlso num < 10 Then
            Return "0" & num
        Else
            ' Returning num relies on implicit Integer-to-String conversion, so 42 becomes "42".
            Return num
        End If
    End Function
End Class
End Namespace
