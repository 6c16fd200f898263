' Runs one countdown pass over the task grid each time it is constructed: every row of
' Form1.reminder__Pan.mTasksDGV gets the time left until its column-1 date written to column 3,
' mirrored into W8_Main_Info's grid while that form is visible. Rows whose column-6 text ends in
' "-Enabled" are timed, and rows ending in "-Disabled" show "Disabled". In a task's last seconds
' the pass picks the files to start from the Form1.reminder__Pan listboxes, fills and shows the
' Remember window, starts those files, and hands over from RunningTSKTimer to WaitTSKTimer. The
' other members read grid cells and build the text for Remember's labels and buttons.
Imports System.Drawing
Imports System.Windows.Forms
Namespace W8_Sidebar
Friend Class ScheduleTimerRunning

    ''' <summary>
    ''' Construction does the whole pass; the object keeps no state of its own.
    ''' </summary>
    Public Sub New()
        Main()
    End Sub

    Private Sub Main()
        Try
            ' Each row has its own Try, so a row that throws, such as one with an unparsable
            ' column-1 date, is skipped while the remaining rows are still counted down.
            For cnt As Integer = 0 To Form1.reminder__Pan.mTasksDGV.Rows.Count - 1
                Try
                    ' A blank or unreadable cell comes back as "", which is neither enabled nor
                    ' disabled, so such a row is left untouched.
                    Dim xrm As String = GetDGVCellValueString(cnt, 6)
                    If CheckIfScheduleEnabled(xrm) = True Then
                        ' Positive while the task is still ahead; for example, due 90 seconds from
                        ' now gives 0 days, 0 h, 1 min, 30 s.
                        Dim tspan As TimeSpan = GetTheTimeSpan(cnt)
                        Dim wsp As String = SetTimeSpanToString(tspan)
                        If W8_Main_Info.Visible = True Then
                            ' Uses the same row index in both grids, so their rows must stay in
                            ' the same order.
                            W8_Main_Info.DGVTasks.Rows(cnt).Cells(3).Value = wsp
                        End If

                        Form1.reminder__Pan.mTasksDGV.Rows(cnt).Cells(3).Value = wsp

                        ' Actions fire only with under one minute left. An overdue task has
                        ' negative components, so once over a second late it matches no check.
                        If tspan.Days = 0 Then
                            If tspan.Hours = 0 Then
                                If tspan.Minutes = 0 Then
                                    ' Held False for the whole final minute, not only at the 10-
                                    ' and 5-second marks.
                                    Form1.reminder__Pan.delay__TskLstClean = False
                                    ' Matches only on a pass made while 10 to just under 11
                                    ' seconds remain.
                                    If tspan.Seconds = 10 Then

                                        Form1.reminder__Pan.delay__TskLstClean = False
                                        Form1.reminder__Pan.rCheckEnabledTask()
                                    End If
                                    ' At 5 seconds left, the column-2 text is compared with item 4
                                    ' of each listbox, using the text after the first '*'. A
                                    ' matching listbox supplies items 2, 3 and 5 as torun, toweb
                                    ' and toplay, and the last match wins.
                                    If tspan.Seconds = 5 Then

                                        Form1.reminder__Pan.delay__TskLstClean = False
                                        Dim tskdir As String = GetDGVCellValueString(cnt, 2)
                                        ' A blank column-2 text is skipped, because
                                        ' GetSplittedListItem returns "" for a short or
                                        ' unsplittable listbox and would match it.
                                        If Not String.IsNullOrWhiteSpace(tskdir) Then

                                            For Each hj As ListBox In Form1.reminder__Pan.LSTSCHDTSK
                                                For x As Integer = 0 To hj.Items.Count - 1
                                                    If GetSplittedListItem(hj, 4) = tskdir Then
                                                        Form1.reminder__Pan.torun = GetSplittedListItem(hj, 2)
                                                        Form1.reminder__Pan.toweb = GetSplittedListItem(hj, 3)
                                                        Form1.reminder__Pan.toplay = GetSplittedListItem(hj, 5)
                                                    End If
                                                Next
                                            Next
                                        End If
                                    End If


                                    ' Seconds is truncated toward zero, so this fires from just
                                    ' under 2 seconds left until just under 1 second past due.
                                    ' A pass must land in that window, or the reminder is not shown.
                                    If tspan.Seconds >= 0 AndAlso tspan.Seconds <= 1 Then
                                        ' When there are waiting messages, the window lists them.
                                        If Form1.reminder__Pan.waitingList.Count > 0 Then

                                            ' Column 8 holds the date shown on Button5; if it does
                                            ' not parse, the raw text is shown instead.
                                            Dim wmindex As String = GetDGVCellValueString(cnt, 8)
                                            Remember.Button5.Text = TryGetRemButtonDate(cnt, wmindex)

                                            Dim xr As String = GetDGVCellValueString(cnt, 6)
                                            Remember.theTaskName = xr
                                            ' Refills Remember.allPendingTasks and shows how many
                                            ' other messages wait.
                                            SetLabelPending(cnt, xr)

                                            Dim Reoccur As String = GetIfRepeat(cnt)
                                            Remember.LabelAnnounce.Text = TrySetLabelAnounce(Reoccur)
                                            ' Column 7 holds the repeat interval, with "00:00"
                                            ' meaning none; it drives both the announce text and
                                            ' the repeat controls.
                                            EnOrDisButton(Reoccur)

                                            Dim dg As String = GetDGVCellValueString(cnt, 2)
                                            RichTextBoxWrap.WrapString.Main(dg, Remember.RichTextBox1, 240)

                                            ' Tasks listed in allPendingTasks are started by
                                            ' Remember's RunTSKSch.MainPrg; with none listed, this
                                            ' task's files are started here.
                                            Try
                                                ' An empty or invalid path makes Process.Start
                                                ' throw, and that is ignored. Finally clears torun
                                                ' either way, so a path is used for one reminder
                                                ' only.
                                                If Remember.allPendingTasks.Count = 0 Then Process.Start(Form1.reminder__Pan.torun).Dispose()
                                            Catch Exrun As Exception

                                            Finally
                                                Form1.reminder__Pan.torun = ""
                                            End Try
                                            Try
                                                If Remember.allPendingTasks.Count = 0 Then Process.Start(Form1.reminder__Pan.toweb).Dispose()
                                            Catch ExWeb As Exception

                                            Finally
                                                Form1.reminder__Pan.toweb = ""
                                            End Try
                                            Try
                                                ' BackgroundLoop keeps the sound repeating after
                                                ' this call returns, until the audio is stopped.
                                                If Remember.allPendingTasks.Count = 0 Then My.Computer.Audio.Play(Form1.reminder__Pan.toplay, AudioPlayMode.BackgroundLoop)
                                            Catch ExPlay As Exception

                                            Finally
                                                Form1.reminder__Pan.toplay = ""
                                            End Try

                                            ' Remember is reached through its default form
                                            ' instance, so every reminder reuses the same window.
                                            Remember.Show()

                                            If W8_Main_Info.Visible = True Then
                                                ' Shows a zero countdown in place of the value
                                                ' written at the top of this pass.
                                                W8_Main_Info.DGVTasks.Rows(cnt).Cells(3).Value = "0 days" & vbNewLine & "00:00:00"
                                            End If

                                            Form1.reminder__Pan.mTasksDGV.Rows(cnt).Cells(3).Value = "0 days" & vbNewLine & "00:00:00"


                                            ' The interval is set before Start, so WaitTSKTimer's
                                            ' first tick comes 5000 ms later.
                                            Form1.reminder__Pan.WaitTSKTimer.Interval = 5000
                                            Form1.reminder__Pan.WaitTSKTimer.Start()
                                            Form1.reminder__Pan.RunningTSKTimer.Stop()


                                        Else
                                            ' With no waiting messages, the pending label and
                                            ' messages button are hidden and the files are started
                                            ' without checking allPendingTasks.
                                            Dim xy_ As String = GetDGVCellValueString(cnt, 8)
                                            Remember.Button5.Text = TryGetRemButtonDate(cnt, xy_)

                                            Dim xn As String = GetDGVCellValueString(cnt, 6)
                                            Remember.theTaskName = xn
                                            Remember.LabelPending.Text = ""
                                            Remember.LabelPending.Visible = False
                                            Remember.ButtonMessages.Visible = False

                                            Dim xn_ As String = GetIfRepeat(cnt)
                                            Remember.LabelAnnounce.Text = TrySetLabelAnounce(xn_)
                                            EnOrDisButton(xn_)

                                            Dim dg As String = GetDGVCellValueString(cnt, 2)
                                            RichTextBoxWrap.WrapString.Main(dg, Remember.RichTextBox1, 240)



                                            Try
                                                Process.Start(Form1.reminder__Pan.torun).Dispose()
                                            Catch Exrun As Exception

                                            Finally
                                                Form1.reminder__Pan.torun = ""
                                            End Try
                                            Try
                                                Process.Start(Form1.reminder__Pan.toweb).Dispose()
                                            Catch ExWeb As Exception

                                            Finally
                                                Form1.reminder__Pan.toweb = ""
                                            End Try
                                            Try
                                                My.Computer.Audio.Play(Form1.reminder__Pan.toplay, AudioPlayMode.BackgroundLoop)
                                            Catch ExPlay As Exception

                                            Finally
                                                Form1.reminder__Pan.toplay = ""
                                            End Try

                                            Remember.Show()

                                            If W8_Main_Info.Visible = True Then
                                                W8_Main_Info.DGVTasks.Rows(cnt).Cells(3).Value = "0 days" & vbNewLine & "00:00:00"
                                            End If

                                            Form1.reminder__Pan.mTasksDGV.Rows(cnt).Cells(3).Value = "0 days" & vbNewLine & "00:00:00"


                                            Form1.reminder__Pan.WaitTSKTimer.Interval = 5000
                                            Form1.reminder__Pan.WaitTSKTimer.Start()

                                            Form1.reminder__Pan.RunningTSKTimer.Stop()

                                        End If

                                    End If

                                End If
                            End If
                        End If
                    Else
                        ' EndsWith alone decides this; both tests run because And does not
                        ' short-circuit. Only the W8_Main_Info cell is greyed.
                        If xrm.Contains("-Disabled") And xrm.EndsWith("-Disabled") Then
                            If W8_Main_Info.Visible = True Then
                                W8_Main_Info.DGVTasks.Rows(cnt).Cells(3).Value = "Disabled"
                            End If
                            Form1.reminder__Pan.mTasksDGV.Rows(cnt).Cells(3).Value = "Disabled"
                            If W8_Main_Info.Visible = True Then
                                W8_Main_Info.DGVTasks.Rows(cnt).Cells(3).Style.ForeColor = Color.DimGray
                            End If

                        End If
                    End If
                    xrm = Nothing
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception

        End Try

        ' The clock labels on W8_Main_Info are refreshed only while PanelRemSetNewTsk is visible,
        ' showing a long date and a 24-hour time.
        Try
            If W8_Main_Info.PanelRemSetNewTsk.Visible = True Then
                W8_Main_Info.LblDateNow.Text = Date.Now.ToString("dddd, dd MMMM, yyyy")
                W8_Main_Info.LblTimeNow.Text = Date.Now.ToString("HH:mm:ss")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the part of item x after the first '*' and before any second one, so "a*b*c" gives
    ''' "b". A missing item, or text without '*', throws inside the Try and gives "".
    ''' </summary>
    Public Function GetSplittedListItem(ByVal mlist As ListBox, ByVal x As Integer) As String
        Try
            Return mlist.Items(x).ToString.Split("*")(1)
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Case-sensitive suffix test: "Work-Enabled" gives True and "Work-enabled" gives False.
    ''' </summary>
    Private Function CheckIfScheduleEnabled(ByVal srmk As String) As Boolean
        If srmk.EndsWith("-Enabled") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The text uses the count minus one: 2 gives "You have 1 more message", 3 gives "You have 2
    ''' more messages" and 1 gives "You have 0 more messages". Zero or less gives "", which hides
    ''' the label.
    ''' </summary>
    Public Shared Function SetCountOfPendingTasks(ByVal cnt As Integer) As String
        If cnt >= 1 Then
            If cnt = 2 Then
                Return "You have " & (cnt - 1).ToString & " more message"
            Else
                Return "You have " & (cnt - 1).ToString & " more messages"
            End If
        Else
            Return ""
        End If
    End Function

    Private Function CheckIfPendingTasks(ByVal rz As Integer, ByVal tkn As String, ByVal wlst As List(Of String())) As Integer

        ' Clears the passed list first, which is Remember.allPendingTasks when called from
        ' SetLabelPending, so each reminder starts from an empty list.
        wlst.Clear()

        If Form1.reminder__Pan.waitingList.Count > 0 Then
            ' Waiting entries are matched on element 1 against this row's column-1 text; equal
            ' ones are left out, and each element-7 value is kept once, first seen first.
            ' Other-task entries with element 7 values A, A and B give a count of 2.
            Dim tske As String = GetDGVCellValueString(rz, 1)
            For Each ost As String() In Form1.reminder__Pan.waitingList
                Dim hhj As Boolean = CompareTaskNames(ost(1), tske)
                If hhj = False Then
                    Dim fdc As Boolean = SortListDuplicates(ost(7), wlst)
                    If fdc = False Then
                        wlst.Add(ost)
                    End If
                End If
            Next
        End If
        Return wlst.Count
    End Function

    ''' <summary>
    ''' Returns True when the strings differ and False when they are equal.
    ''' </summary>
    Private Function CompareTaskNames(ByVal a As String, ByVal b As String) As Boolean
        If a = b Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' True as soon as an entry of lst has element 7 equal to sr. An empty list, or any exception
    ''' while searching, gives False.
    ''' </summary>
    Private Function SortListDuplicates(ByVal sr As String, ByVal lst As List(Of String())) As Boolean
        Dim dr As Boolean = False
        Try
            For Each df As String() In lst
                If df(7).Equals(sr) = True Then
                    dr = True
                    Exit For
                Else
                    dr = False
                End If
            Next
        Catch ex As Exception
            dr = False
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns the first listbox in LSTSCHDTSK whose Name equals the row's column-6 text, or a new
    ''' empty ListBox when none does.
    ''' </summary>
    Private Function FindPendingListboxes(ByVal rw As Integer) As ListBox
        Dim sch As New ListBox
        Dim stm As String = Form1.reminder__Pan.mTasksDGV.Rows(rw).Cells(6).Value.ToString

        For Each lst As ListBox In Form1.reminder__Pan.LSTSCHDTSK
            If lst.Name = stm Then
                sch.Name = lst.Name
                sch = lst
                Exit For
            End If
        Next
        Return sch
    End Function

    ''' <summary>
    ''' For example, three other waiting tasks with distinct element 7 give "You have 2 more
    ''' messages" and show the messages button; none gives "" and hides both.
    ''' </summary>
    Public Sub SetLabelPending(ByVal rz As Integer, ByVal tkn As String)
        Dim x As Integer = CheckIfPendingTasks(rz, tkn, Remember.allPendingTasks)
        Dim y As String = SetCountOfPendingTasks(x)
        If y = "" Then
            Remember.LabelPending.Text = ""
            Remember.LabelPending.Visible = False
            Remember.ButtonMessages.Visible = False
        ElseIf y <> "" Then
            Remember.LabelPending.Text = y
            Remember.LabelPending.Visible = True
            Remember.ButtonMessages.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' "00:00" means no repeat and greys out the repeat controls. Any other value is shown through
    ''' SetRepTimeText, so "02:30" becomes "02 : 30".
    ''' </summary>
    Public Shared Sub EnOrDisButton(ByVal stm As String)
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
    ''' Splits on ':' and rebuilds the text with " : " between hours and minutes. Text without ':'
    ''' has no kl(1) and throws to the caller.
    ''' </summary>
    Public Shared Function SetRepTimeText(ByVal stm As String)
        Dim kl As String() = (stm.Split(":"))

        Dim hr As String = kl(0).Trim(":").TrimEnd

        Dim hrs As String = hr & " :"

        Dim mint As String = " " & kl(1).Trim(":").TrimStart

        Dim rep As String = hrs & mint

        Return rep

    End Function

    ''' <summary>
    ''' Any failure, such as a row or column out of range or an empty cell, returns "" instead of
    ''' throwing.
    ''' </summary>
    Private Function GetDGVCellValueString(ByVal rzv As Integer, ByVal clv As Integer) As String
        Try
            Return Form1.reminder__Pan.mTasksDGV.Rows(rzv).Cells(clv).Value.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Column 1 is parsed with the current culture; an empty or unparsable value throws, and Main's
    ''' per-row Try absorbs it.
    ''' </summary>
    Private Function GetTheTimeSpan(ByVal zx As Integer) As TimeSpan
        Dim kx As Date = Convert.ToDateTime(GetDGVCellValueString(zx, 1))
        Dim sp As TimeSpan
        sp = kx - Date.Now

        Return sp
    End Function
    ''' <summary>
    ''' For example, 1 day 2 h 3 min 4 s gives "01 Days 02:03:04", and an overdue span of -5 s gives
    ''' "00 Days 00:00:-5".
    ''' </summary>
    Private Function SetTimeSpanToString(ByVal hts As TimeSpan) As String
        Return formnum(hts.Days) & " Days " & formnum(hts.Hours) & ":" &
            formnum(hts.Minutes) & ":" & formnum(hts.Seconds)
    End Function
    Public Shared Function TrySetLabelAnounce(ByVal rpt As String) As String
        If rpt.Equals("00:00") Then
            Return "This task will" & vbNewLine & "not be repeated"
        Else
            Return "This task will be" & vbNewLine & " repeated every"
        End If
    End Function

    ''' <summary>
    ''' Builds text shaped like "Task Time : dd-MMMM-yyyy   at   HH:mm" from column 8, starting with
    ''' "Initial Task Time : " for repeating tasks. Unparsable text comes back unchanged.
    ''' </summary>
    Private Function TryGetRemButtonDate(ByVal inx As Integer, ByVal skr As String) As String
        Try
            Dim dat As Date = Convert.ToDateTime(skr)
            Dim mrd As String = dat.ToString("dd-MMMM-yyyy")

            Dim repr As String
            Dim rpx As String
            rpx = SetRemButtonText(inx)

            Dim mrt As String = dat.ToString("HH:mm")
            repr = rpx & mrd & "   at   " & mrt
            Return repr
        Catch ex As Exception
            Return skr
        End Try
    End Function

    Private Function SetRemButtonText(ByVal inx As Integer) As String

        Dim rpt As String = GetIfRepeat(inx)

        Dim strm As String = SetInitialTaskTime(rpt)

        Return strm

    End Function

    Public Shared Function SetInitialTaskTime(ByVal rpt As String) As String
        If rpt.Equals("00:00") Then
            Return "Task Time : "
        Else
            Return "Initial Task Time : "
        End If
    End Function

    ''' <summary>
    ''' Unlike GetDGVCellValueString, this throws on an empty cell, so Main then skips that row.
    ''' </summary>
    Private Function GetIfRepeat(ByVal inx As Integer) As String
        Return Form1.reminder__Pan.mTasksDGV.Rows(inx).Cells(7).Value.ToString
    End Function

    ''' <summary>
    ''' Text of up to 33 characters is written into the middle of lns, with single spaces above and
    ''' below, and lns itself is returned, so the caller's array must hold at least three elements.
    ''' Longer text goes through SplitLongString.
    ''' </summary>
    Public Function TrySplitTaskLabel(ByVal lns() As String, ByVal srf As String) As String()

        Dim hrb() As String = {}

        Try
            If srf.Length > 33 Then
                Dim ps() As String = SplitLongString(srf)
                hrb = ps
            ElseIf srf.Length <= 33 Then
                lns(0) = " "
                lns(1) = srf
                lns(2) = " "
                hrb = lns

            End If
        Catch ex As Exception
            ' Any exception gives three empty lines.
            Dim nb(2) As String
            nb(0) = ""
            nb(1) = ""
            nb(2) = ""
            hrb = nb
        End Try

        Return hrb
    End Function

    ''' <summary>
    ''' Cuts up to three chunks in turn, each from what the previous one left. Three chunks return
    ''' as {x, y, z}, two as {"", x, y} and one as {"", x, ""}, so short text sits on the middle
    ''' line; text past the third chunk is dropped.
    ''' </summary>
    Private Function SplitLongString(ByVal swr As String) As String()

        Try
            Dim x As String = SplitToTwentyFive(swr)
            Dim navek As Integer = x.Length
            If swr.Length > navek Then
                Dim othr As String = swr.Substring(navek)
                Dim y As String = SplitToTwentyFive(othr)
                Dim secnd As Integer = y.Length
                If othr.Length > secnd Then
                    Dim lthr As String = othr.Substring(secnd)
                    Dim z As String = SplitToTwentyFive(lthr)
                    Dim lns() As String

                    lns = {x, y, z}
                    Return lns

                Else
                    Dim lns() As String = {"", x, y}
                    Return lns
                End If
            Else
                Dim lns() As String = {"", x, ""}
                Return lns
            End If
        Catch ex As Exception
            Dim lns() As String = {"", "", ""}
            Return lns
        End Try
    End Function

    Private Function SplitToTwentyFive(ByVal rfv As String) As String
        ' When the last space in the whole string is at index 33 or earlier, the chunk runs up to
        ' and including it, so "one two three" gives "one two ". Otherwise SplitToSpace cuts at
        ' 33.
        If rfv.Contains(" ") And rfv.LastIndexOf(" ") <= 33 Then

            Dim ds As String = rfv.Substring(0, rfv.LastIndexOf(" ") + 1)
            Return ds
        Else
            Dim de As String = SplitToSpace(rfv)

            Return de
        End If
    End Function

    Private Function SplitToSpace(ByVal dfr As String) As String
        If dfr.Contains(" ") Then
            ' Reached only when the last space lies past index 33, so the string has at least 35
            ' characters and Substring(0, 33) stays in range.
            Dim tr As String = dfr.Substring(0, 33)
            If tr.Contains(" ") Then
                ' Cuts after the last space within the first 33 characters and keeps that space;
                ' with no space there, all 33 characters are kept.
                Dim dt As String = tr.Substring(0, tr.LastIndexOf(" ") + 1)
                Return dt
            Else
                Return tr
            End If
        ElseIf dfr.Length > 33 Then
            Return dfr.Substring(0, 33)
        Else
            Return dfr
        End If
    End Function

    ''' <summary>
    ''' Pads 0 to 9 to two digits; negatives are left as they are, so -5 stays "-5".
    ''' </summary>
    Private Function formnum(ByVal num As Integer) As String
        If num >= 0 AndAlso num < 10 Then
            Return "0" & num.ToString
        Else
            Return num.ToString
        End If
    End Function


End Class
End Namespace
