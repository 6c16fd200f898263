' A reminder form that, when it loads, shows a live clock and date and bounces LabelRem left and
' right between two timers. TimerPending then fires once to run the shared allPendingTasks list
' through RunTSKSch.MainPrg. That call launches each entry's two commands, loops the last entry's
' sound and drops the entries whose slot 7 matches theTaskName. ButtonMessages steps through the
' remaining entries one click at a time, and each shown entry becomes theTaskName, which the
' disable, delete and cancel-repeat buttons pass to SearchSched. allPendingTasks and theTaskName
' are Shared, so callers outside the form fill them before it loads or before MultipleTasksRun.
Imports System.Runtime.InteropServices

Namespace Gadget1
Public Class Remember
    ''' <summary>
    ''' Passed by reference to SendMessage, so the field order and the 32-element tab array fix the
    ''' native layout; cbSize is set from Marshal.SizeOf of this layout.
    ''' </summary>
    Structure PARAFORMAT
        Dim cbSize As Integer
        Dim dwMask As UInt32
        Dim wNumbering As Short
        Dim wReserved As Short
        Dim dxStartIndent As Integer
        Dim dxRightIndent As Integer
        Dim dxOffset As Integer
        Dim wAlignment As Short
        Dim cTabCount As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)> _
        Dim rgxTabs() As Integer
        Dim dySpaceBefore As Integer
        Dim dySpaceAfter As Integer
        Dim dyLineSpacing As Integer
        Dim sStyle As Short
        Dim bLineSpacingRule As Byte
        Dim bOutlineLevel As Byte
        Dim wShadingWeight As Short
        Dim wShadingStyle As Short
        Dim wNumberingStart As Short
        Dim wNumberingStyle As Short
        Dim wNumberingTab As Short
        Dim wBorderSpace As Short
        Dim wBorderWidth As Short
        Dim wBorders As Short
    End Structure
    Const PFM_SPACEBEFORE As Integer = &H40
    Const PFM_SPACEAFTER As Integer = &H80
    Const PFM_LINESPACING As Integer = &H100
    Const SCF_DEFAULT As Integer = &H4
    Const EM_SETPARAFORMAT As Integer = (&H400 + 71)
    Const PFM_ALIGNMENT As Integer = &H8
    Const PFA_CENTER As Integer = 3
    Dim space As Integer = 0

    ''' <summary>
    ''' Slot 7 of the entry last shown, or the entry set by callers; an empty value blocks the task
    ''' buttons and RunAllPendingTasks.
    ''' </summary>
    Public Shared theTaskName As String = ""
    ''' <summary>
    ''' Each entry is a string array read by index: 2 is the message text, 3 a sound path, 4 and 5
    ''' are passed to Process.Start, 6 is a date string, 7 the task name and 8 goes to
    ''' ScheduleTimerRun.
    ''' </summary>
    Public Shared allPendingTasks As New List(Of String())

    ''' <summary>
    ''' Index of the next allPendingTasks entry that ButtonMessages will show; reset to 0 only on
    ''' load.
    ''' </summary>
    Dim nCnt As Integer
    Dim myNextRun As String()
    ''' <summary>
    ''' Set to 1 when ButtonMessages was visible and had to be hidden, so RunAllPendingTasks knows
    ''' to show it again.
    ''' </summary>
    Public schRunChecker As Integer = 0

    <DllImport("user32", CharSet:=CharSet.Auto)> _
    Private Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByRef lParam As Remember.PARAFORMAT) As IntPtr
    End Function

    ''' <summary>
    ''' Line spacing is set before the clock labels and timers start, and Application.DoEvents lets
    ''' the form process pending messages first.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        schRunChecker = 0
        TrySetRTxtBoxLinesSpace()
        Application.DoEvents()
        Button1.Text = System.DateTime.Now.ToString("HH:mm:ss") 'Timer
        Button4.Text = System.DateTime.Now.ToString("dd, MMM, yyyy") 'Timer
        Timer1.Start()
        Timer2.Start()
        nCnt = 0
        If ButtonMessages.Visible = True Then
            schRunChecker = 1
            ButtonMessages.Visible = False
        End If

        TimerPending.Start()

    End Sub

    ''' <summary>
    ''' Repeats the end of the load sequence so a form that is already open can process a new batch
    ''' of pending tasks.
    ''' </summary>
    Public Sub MultipleTasksRun()
        If ButtonMessages.Visible = True Then
            schRunChecker = 1
            ButtonMessages.Visible = False
        End If

        TimerPending.Start()

    End Sub


    ''' <summary>
    ''' Clears the shared list and name before closing, so a later load starts with no pending
    ''' entries.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Computer.Audio.Stop()
        RichTextBox1.Clear()
        allPendingTasks.Clear()
        theTaskName = ""
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Button1.Text = System.DateTime.Now.ToString("HH:mm:ss") 'Timer
        Button4.Text = System.DateTime.Now.ToString("dd, MMM, yyyy") 'Timer
    End Sub

    Private Sub Remember_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Button5.Text = " Remember !"
        Button3.Text = ""
    End Sub

    ''' <summary>
    ''' Only line spacing and alignment are applied, because dwMask names just those two fields; the
    ''' other PARAFORMAT values are ignored.
    ''' </summary>
    Private Sub setLineFormat(ByVal rule As Byte, ByVal space As Integer)
        Dim PF As New PARAFORMAT()
        PF.cbSize = Marshal.SizeOf(PF)
        PF.dwMask = PFM_LINESPACING Or PFM_ALIGNMENT
        PF.wAlignment = PFA_CENTER
        PF.dyLineSpacing = space
        PF.bLineSpacingRule = rule
        Dim ptr As New HandleRef(RichTextBox1, RichTextBox1.Handle)
        SendMessage(ptr, EM_SETPARAFORMAT, SCF_DEFAULT, PF)
    End Sub

    Public Sub TrySetRTxtBoxLinesSpace()
        Try
            ' Any exception from the native call is swallowed, so the box keeps its default
            ' spacing if the call fails.
            setLineFormat(5, 30)
        Catch ex As Exception

        End Try
        Me.Button3.Select()

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        RembPlusLocat()
    End Sub

    ''' <summary>
    ''' Starting from X 123, the label moves 2 pixels per tick: 125, 127 … 429, 431, and 431 meets
    ''' the 430 limit and hands over to Timer3. A label left of 123 never moves.
    ''' </summary>
    Private Sub RembPlusLocat()
        Dim myPoint As Point = LabelRem.Location
        If myPoint.X >= 123 And myPoint.X < 430 Then
            Dim newPoint As New Point(myPoint.X + 2, myPoint.Y)
            LabelRem.Location = newPoint
        ElseIf myPoint.X >= 430 Then
            Timer2.Stop()
            Timer3.Start()
        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        RembMinusLocat()
    End Sub

    ''' <summary>
    ''' Continuing the trace, the label moves 431, 429 … 125, 123; at 123 the first test fails and
    ''' the second passes, so Timer2 takes over again and the cycle repeats.
    ''' </summary>
    Private Sub RembMinusLocat()
        Dim myPoint As Point = LabelRem.Location
        If myPoint.X > 124 And myPoint.X <= 432 Then
            Dim newPoint As New Point(myPoint.X - 2, myPoint.Y)
            LabelRem.Location = newPoint

        ElseIf myPoint.X <= 126 Then
            Timer3.Stop()
            Timer2.Start()
        End If
    End Sub

    Private Sub ButtonDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisable.Click
        If theTaskName <> "" Then
            SearchSched.DisableSelectedTask(theTaskName)
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If theTaskName <> "" Then
            SearchSched.DeleteTheTask(theTaskName)
        End If
    End Sub

    ''' <summary>
    ''' WorkOnTrySchedule runs even when no task name is set.
    ''' </summary>
    Private Sub ButtonCancelRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancelRepeat.Click
        If theTaskName <> "" Then
            SearchSched.CancelRepeat(theTaskName)
        End If


        SearchSched.WorkOnTrySchedule()


    End Sub

    ''' <summary>
    ''' Stopping the timer first makes each TimerPending.Start produce exactly one run.
    ''' </summary>
    Private Sub RunAllPendingTasks()

        TimerPending.Stop()

        If theTaskName <> "" Then

            Dim gotit As Boolean = TryAllPendingTasks()

            ' ButtonMessages reappears only when it was hidden by the load or MultipleTasksRun
            ' check and MainPrg reported success.
            If gotit = True Then
                If schRunChecker = 1 Then
                    ButtonMessages.Visible = True
                    schRunChecker = 0
                End If
            End If
        End If
    End Sub

    Private Function TryAllPendingTasks() As Boolean
        Return RunTSKSch.MainPrg()
    End Function

    Private Sub ButtonMessages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMessages.Click
        CheckIfMoreMessages()
    End Sub

    ''' <summary>
    ''' Each click shows one entry and advances nCnt; once nCnt passes the last index, clicks do
    ''' nothing.
    ''' </summary>
    Private Sub CheckIfMoreMessages()

        Try

            If nCnt <= allPendingTasks.Count - 1 Then

                myNextRun = allPendingTasks.Item(nCnt)
                ShowingPendingMessage(myNextRun)
                nCnt += 1

            End If

        Catch ex As Exception


        End Try

    End Sub
    Private Function ResetPendingList() As Boolean
        Try
            Dim getNewList As New List(Of String())
            getNewList.Clear()
            Dim ccc As String()
            For cnji As Integer = 1 To allPendingTasks.Count - 1
                ccc = allPendingTasks.Item(cnji)
                getNewList.Add(ccc)
            Next

            allPendingTasks.Clear()
            allPendingTasks.AddRange(getNewList)

            Return True

        Catch ex As Exception

            Return False
        End Try
    End Function
    Private Sub ShowingPendingMessage(ByVal tshw As String())

        Try

            ' Showing an entry retargets the task buttons to this entry's name.
            theTaskName = tshw(7)

            RichTextBoxWrap.WrapString.Main(tshw(2), RichTextBox1, 240)
            Dim itwillRun As String = ScheduleTimerRun.SetInitialTaskTime(tshw(8))
            Button5.Text = TryGetRemButtonDate(itwillRun, tshw(6))

            LabelAnnounce.Text = ScheduleTimerRun.TrySetLabelAnounce(tshw(8))
            LabelRepT.Text = CStr(ScheduleTimerRun.SetRepTimeText(tshw(8)))
            Button5.Focus()
            ScheduleTimerRun.EnOrDisButton(tshw(8))

            ' nCnt has not been advanced yet here, so with 3 entries and nCnt 0 this gives 3; for
            ' the last entry, nCnt 2, it gives 1, and SetLabAndBut hides the button.
            Dim tskcount As Integer = allPendingTasks.Count - nCnt

            If tskcount >= 0 Then
                LabelPending.Text = ScheduleTimerRun.SetCountOfPendingTasks(tskcount)
                ButtonMessages.Visible = True
                SetLabAndBut(tskcount)
            Else
                LabelPending.Text = ""
                LabelPending.Visible = False
                ButtonMessages.Visible = False
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A count of 1 means the entry on screen is the last one, so the pending label and
    ''' ButtonMessages are hidden.
    ''' </summary>
    Private Sub SetLabAndBut(ByVal xz As Integer)
        If xz = 1 Then
            LabelPending.Text = ""
            LabelPending.Visible = False
            ButtonMessages.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Builds the prefix from rptw, then the day, full month name and year, then "at" with a
    ''' 24-hour time; if skr cannot be parsed, skr is returned without the prefix.
    ''' </summary>
    Private Function TryGetRemButtonDate(ByVal rptw As String, ByVal skr As String) As String

        Try
            Dim rdate As DateTime = Convert.ToDateTime(skr)
            Dim tstr As String = rdate.ToString("dd-MMMM-yyyy")
            Dim tstr2 As String = rdate.ToString("HH:mm")
            Dim tfullstr As String = rptw + tstr + "   at   " + tstr2

            Return tfullstr
        Catch ex As Exception
            Return skr
        End Try

    End Function

    Private Sub LabelPending_VisibleChanged(sender As Object, e As System.EventArgs) Handles LabelPending.VisibleChanged
        If LabelPending.Visible = True Then
            If ButtonMessages.Visible = True Then
            End If
        End If
    End Sub

    Private Sub TimerPending_Tick(sender As Object, e As System.EventArgs) Handles TimerPending.Tick
        RunAllPendingTasks()
    End Sub


    Public Class RunTSKSch


        ''' <summary>
        ''' Holds the array references already launched, so a later MainPrg call does not start the
        ''' same entries again; Contains compares arrays by reference.
        ''' </summary>
        Private Shared startedTasks As New List(Of String())

        Public Shared Function MainPrg() As Boolean
            Dim rslt As Boolean = False
            Try
                If allPendingTasks.Count > 0 Then
                    ' The last entry's sound loops in the background while the commands start,
                    ' until something calls Audio.Stop.
                    PlayLastTaskSound()
                    For Each sh As String() In allPendingTasks
                        If startedTasks.Contains(sh) Then Continue For
                        startedTasks.Add(sh)
                        Dim tshName As String = sh(4)
                        Dim tmsgrtw As String = sh(5)

                        Try
                            ' Each launch failure is ignored, so one bad command does not stop the
                            ' rest; the 200 ms sleeps run on the calling thread.
                            Process.Start(tshName).Dispose()
                            Threading.Thread.Sleep(200)
                        Catch ex As Exception
                        End Try
                        Try
                            Process.Start(tmsgrtw).Dispose()
                            Threading.Thread.Sleep(200)
                        Catch ex As Exception
                        End Try
                        tshName = ""
                        tmsgrtw = ""
                    Next
                    ' Iterating over a copy lets entries be removed from the live list inside the
                    ' loop.
                    For Each sh As String() In allPendingTasks.ToList()
                        Dim tst As String = sh(7)
                        If tst = theTaskName Then
                            allPendingTasks.Remove(sh)
                        End If
                    Next
                    ' Keeps startedTasks limited to entries still pending, so entries that were
                    ' removed do not keep their references in this list.
                    startedTasks.RemoveAll(Function(s) Not allPendingTasks.Contains(s))
                    rslt = True
                Else
                    ' With nothing pending, the form's toplay sound is looped instead and then
                    ' cleared, so it plays only once per value.
                    Try
                        My.Computer.Audio.Play(Form1.toplay, AudioPlayMode.BackgroundLoop)

                    Catch ex As Exception
                    Finally
                        Form1.toplay = ""
                    End Try
                    rslt = True
                End If
            Catch ex As Exception
                rslt = False
            End Try

            Return rslt

        End Function

        Private Shared Sub PlayLastTaskSound()

            Try
                Dim aid As String
                ' Throws on an empty list, but the outer Catch absorbs it; MainPrg only calls this
                ' when the count is above zero.
                Dim bid As Integer = allPendingTasks.Count - 1
                aid = allPendingTasks.Item(bid)(3).ToString

                If aid IsNot Nothing Then
                    Try
                        My.Computer.Audio.Play(aid, AudioPlayMode.BackgroundLoop)

                    Catch ex As Exception

                    End Try

                End If
                aid = Nothing
                bid = 0
            Catch ex As Exception

            End Try

        End Sub

    End Class

End Class
End Namespace
