Imports System.Threading

Namespace W8_Sidebar
Public Class Remember
    'Obsługa komunikatów dla przesunięcia formularza
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2

    Public Shared theTaskName As String = "" 'pozwala by klikajac na button wylaczajacy czy usuwajacy - wiadomo ktory task "zabic"
    Public Shared allPendingTasks As New List(Of String()) 'lista wszystkich tasków, ktore trzeba jeszcze uruchomić - od razu po uruchomieniu taska w Forms1.Load, jest on usuwany z tej listy

    Public schRunChecker As Integer = 0 'pozwala wiedziec czy odpal ob. tasków, kiedy kilka tasków do uruch. W zależności czy jest tylko 1 task do uruchomienia czy kilka
    'Gdy jest tylko 1 task do uruchomienia - ktoś nacisnął porzez momentalnym uruchomieniem taska. Lista jest wtedy pusta i dlatego trzeba pobrac dane z label
    'W przypadku rownego "0" to pobieramy dane z listy

#Region " Jump Direction Point " 'Point k. annimate iteration

#End Region

#Region " Annimate label - RememberText_"

#End Region
    Private nCnt As Integer
    Private myNextRun As String()

#Region "Form_Load - Timer"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        schRunChecker = 0
        TrySetRTxtBoxLinesSpace()
        Application.DoEvents()
        Button1.Text = Date.Now.ToString("HH:mm:ss")
        Button4.Text = Date.Now.ToString("dd, MMM, yyyy")
        Timer1.Start()
        'Point start - left top to right center
        Timer2.Start()
        nCnt = 0
        ' ButtonMessages is hidden while tasks run. schRunChecker = 1 records that it must be
        ' shown again afterwards.
        If ButtonMessages.Visible = True Then
            schRunChecker = 1
            ButtonMessages.Visible = False
        End If
        TimerPending.Start()
    End Sub

    Private Sub Remember_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Button5.Text = " Remember !"
        Button3.Text = ""
    End Sub

#End Region

#Region " Point - Annim. to right "
    Private Sub RembPlusLocat()
        Dim RLeft As Point = LabelRem.Location
        ' Moves LabelRem 1 px per 5 ms tick between 99 and 368, then hands over to Timer3. A start
        ' X outside 99..367 leaves Timer2 ticking without moving or stopping.
        If RLeft.X >= 99 And RLeft.X < 368 Then
            LabelRem.Location = New Point(RLeft.X + 1, RLeft.Y)
        Else
            If RLeft.X >= 368 Then
                Timer2.Stop()
                Timer3.Start()
            End If
        End If
    End Sub

    Private Sub RembMinusLocat()
        Dim RLeft As Point = LabelRem.Location
        If RLeft.X > 100 And RLeft.X <= 370 Then
            LabelRem.Location = New Point(RLeft.X - 1, RLeft.Y)
        Else
            ' Bounces back to Timer2 near the left end. The 100/102 bounds overlap so the
            ' hand-over always fires.
            If RLeft.X <= 102 Then
                Timer3.Stop()
                Timer2.Start()
            End If
        End If
    End Sub
#End Region

#Region "RTxtBox Set Format"
    Public Sub TrySetRTxtBoxLinesSpace()
        Try
            ' A failure to set line spacing is ignored. Focus then moves to Button3, away from the
            ' text box.
            RTBLabSettings.setLineFormat(RichTextBox1, 5, 30)
        Catch ex As Exception
        End Try
        Button3.Select()
    End Sub
#End Region

#Region "Set Label Annimation"
    Private Sub SetLabAndBut(ByVal xz As Integer)
        'Autokasowanie napisu
        If xz = 1 Then
            LabelPending.Text = ""
            LabelPending.Visible = False
            ButtonMessages.Visible = False
        End If
    End Sub

#End Region

#Region "Try get DateTime"
    Private Function TryGetRemButtonDate(ByVal rptw As String, ByVal skr As String) As String
        Dim function_return As String
        Try
            ' Output is rptw, then the date as dd-MMMM-yyyy, "   at   " and HH:mm. Text that does
            ' not parse is returned unchanged, without rptw.
            Dim wynzmdecyduj As DateTime = Convert.ToDateTime(skr)
            Dim wynlast As String = wynzmdecyduj.ToString("dd-MMMM-yyyy")
            Dim wynlasth As String = wynzmdecyduj.ToString("HH:mm")
            Dim rettwy As String = rptw + wynlast + "   at   " + wynlasth
            function_return = rettwy
        Catch ex As Exception
            function_return = skr
        End Try
        Return function_return
    End Function

#End Region

#Region " Label Pending 'Visibility' "
    Private Sub LabelPending_VisibleChanged(sender As Object, e As EventArgs) Handles LabelPending.VisibleChanged
        If LabelPending.Visible = True Then
            If ButtonMessages.Visible = True Then
            End If
        End If
    End Sub

#End Region

#Region "MouseDown move Remember "
    Private Sub MoveRemember()
        Try
            NativeMethods.ReleaseCapture()
            ' Releasing capture and sending a caption click makes Windows drag the borderless form
            ' as if by its title bar.
            NativeMethods.SendMessage(Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Timers "
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Button1.Text = Date.Now.ToString("HH:mm:ss")
        Button4.Text = Date.Now.ToString("dd, MMM, yyyy")
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        RembPlusLocat()
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        RembMinusLocat()
    End Sub

    Private Sub TimerPending_Tick(sender As Object, e As EventArgs) Handles TimerPending.Tick
        RunAllPendingTasks()
    End Sub
#End Region

#Region " Jest taka opcja, by buttonem mozna bylo zamykac. Zamknieci formularza nie powoduje zakonczenia thred-a /\ "
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        My.Computer.Audio.Stop()
        RichTextBox1.Clear()
        ' The list and task name are Shared and outlive this form. They must be emptied here or
        ' the next popup would act on stale tasks.
        allPendingTasks.Clear() 'Clear pending tasks to run on next start if not all tasks ran
        allPendingTasks.TrimExcess()
        theTaskName = "" 'Make sure no unwanted task executed
        Close()
    End Sub

#End Region

#Region "Disable or Delete the selected task"

    Private Sub ButtonDisable_Click(sender As Object, e As EventArgs) Handles ButtonDisable.Click
        If theTaskName = "" Then
            Return
        End If
        Form1.reminder__Pan.DisableSelectedTask(theTaskName)
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        If theTaskName = "" Then
            Return
        End If
        Form1.reminder__Pan.DeleteTheTask(theTaskName)
    End Sub
#End Region

#Region "ButtonCancelRepeat_Click"
    Private Sub ButtonCancelRepeat_Click(sender As Object, e As EventArgs) Handles ButtonCancelRepeat.Click
        'W przypadku cyklicznych Zadań odpalonych i zatrzymanych - mozna anulowac ich dalszy rep i usunac je
        If theTaskName = "" Then
        Else
            Form1.reminder__Pan.CancelRepeat(theTaskName)
        End If
        Form1.reminder__Pan.WorkOnTrySchedule() 'Jesli bedzie sin. akt. zostanie zapisana, jesli nie nic sie nie zmieni i thrd sie skonczy
    End Sub

#End Region

#Region "ButtonMessages_Click"
    Private Sub ButtonMessages_Click(sender As Object, e As EventArgs) Handles ButtonMessages.Click
        CheckIfMoreMessages()
    End Sub
#End Region

#Region "MouseDown Moving"

    Private Sub Panel2_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel2.MouseDown
        MoveRemember()
    End Sub

    Private Sub RoundButton2_MouseDown(sender As Object, e As MouseEventArgs) Handles RoundButton2.MouseDown
        MoveRemember()
    End Sub

    Private Sub RoundButton1_MouseDown(sender As Object, e As MouseEventArgs) Handles RoundButton1.MouseDown
        MoveRemember()
    End Sub

    Private Sub TransparentControl1_MouseDown(sender As Object, e As MouseEventArgs) Handles TransparentControl1.MouseDown
        MoveRemember()
    End Sub
#End Region

#Region "Launch more than 1 task"
    Public Sub MultipleTasksRun()
        If ButtonMessages.Visible = True Then 'Jesli widoczny - zmien na false i zapamietaj by przywrocic na end-task
            schRunChecker = 1
            ButtonMessages.Visible = False
        End If
        TimerPending.Start()
    End Sub

    Private Sub RunAllPendingTasks() 'Wywoluje obsluge lst k. ma pobrac nazwe, plik itd...
        ' Stopped first so each Start gives exactly one run, 2000 ms later.
        TimerPending.Stop() 'jednorazowe sprawdzenie co 2 sek
        ' theTaskName is emptied by Close Reminder, so a tick still pending after closing starts
        ' nothing.
        If theTaskName = "" Then
        Else
            Dim tryRunTask As Boolean = TryAllPendingTasks()
            If tryRunTask = True Then
                ' Brings back the View messages button hidden in Load or MultipleTasksRun, but
                ' only after a successful run.
                If schRunChecker = 1 Then
                    ButtonMessages.Visible = True
                    schRunChecker = 0
                End If
            End If
        End If
    End Sub

    Private Function TryAllPendingTasks() As Boolean
        'Odpala kazde zadanie po kolei. Na sam koniec usuwa je z listy.. 
        'Tak jak w Forms1 ale ze tu nie ma requestu na czas, no i dodatkowo idzie usuniecie z listy
        Return RunTSKSch.MainPrg()
    End Function

#End Region

#Region "More messages?"
    Private Sub CheckIfMoreMessages()
        Try
            ' nCnt returns to 0 only on Load. Once it passes the last entry, further clicks do
            ' nothing.
            If nCnt <= allPendingTasks.Count - 1 Then
                myNextRun = allPendingTasks.Item(nCnt)
                ShowingPendingMessage(myNextRun) 'Podaje nast. Zadanie do pokazania.. Aby error i wyskoczyly przyciski z "liczbą" - trzeba uruchomic najpier. (.Run.)
                nCnt = nCnt + 1
            Else
                'Ostatni na liscie - poprostu nie rób nic (?). 
                'Jesli zrobimy tu cos - oznacza to ze nie zatrzyma sie zadna wartość nic nie bedzie a bedziemy miec ciagle kupe pytań..
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Reset list by list"
    Private Function ResetPendingList() As Boolean
        Dim nowalst As New List(Of String())
        Try
            nowalst.Clear()
            ' Copies every entry but the first, so the head of the list is dropped. An empty or
            ' one-entry list ends up empty and still returns True.
            For iz = 1 To allPendingTasks.Count - 1
                Dim gitem As String() = allPendingTasks.Item(iz)
                nowalst.Add(gitem)
            Next iz
            allPendingTasks.Clear()
            allPendingTasks.AddRange(nowalst)
            Return True
        Catch ex As Exception
            Return False
        Finally
            nowalst.Clear()
            nowalst.TrimExcess()
        End Try
    End Function
#End Region

#Region " Thats hist moment = reminder come true "

    Private Sub ShowingPendingMessage(ByVal tshw As String())
        Try
            ' Entry layout used here: 2 message, 6 task time, 7 task name, 8 repeat data.
            ' theTaskName decides what Disable, Delete and Cancel repeating act on, and which
            ' entries MainPrg removes.
            theTaskName = tshw(7)
            RichTextBoxWrap.WrapString.Main(tshw(2), RichTextBox1, 240)
            Dim setInitTaskTime As String = ScheduleTimerRunning.SetInitialTaskTime(tshw(8))
            Button5.Text = TryGetRemButtonDate(setInitTaskTime, tshw(6))
            LabelAnnounce.Text = ScheduleTimerRunning.TrySetLabelAnounce(tshw(8))
            LabelRepT.Text = ScheduleTimerRunning.SetRepTimeText(tshw(8))
            Button5.Focus()
            ScheduleTimerRunning.EnOrDisButton(tshw(8))
            ' nCnt is raised only after this call, so the count includes the entry now shown. For
            ' three entries the successive clicks give 3, 2 and 1, and at 1 SetLabAndBut hides the
            ' label and button.
            Dim cntr_forlist As Integer = allPendingTasks.Count - nCnt 'Musi zmniejszać sie.. Wiec im wiecej w kodzie - tym juz zmniejszają się, a nie tylko 1 się pokazuje... A nCnt zwiększa sie.. Czyli sie wyrownuje..
            If cntr_forlist >= 0 Then
                LabelPending.Text = ScheduleTimerRunning.SetCountOfPendingTasks(cntr_forlist)
                ButtonMessages.Visible = True
                SetLabAndBut(cntr_forlist)
            Else
                LabelPending.Text = ""
                LabelPending.Visible = False
                ButtonMessages.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Private constructor: only the Shared members are used.
    ''' </summary>
    Public NotInheritable Class RunTSKSch
        Private Sub New()
        End Sub

        Private Shared startedTasks As New List(Of String())

        Public Shared Function MainPrg() As Boolean 'Zwraca czy ok uruch tsk.
            Try
                If allPendingTasks.Count > 0 Then
                    PlayLastTaskSound()
                    ' The sound comes only from the last entry, but the two files at index 4 and 5
                    ' are started for every entry. A failure on one file is swallowed so the rest
                    ' still run.
                    For Each rTask In allPendingTasks
                        If startedTasks.Contains(rTask) Then Continue For
                        startedTasks.Add(rTask)
                        Dim procScr As String = rTask(4)
                        Dim procSnd As String = rTask(5)
                        Try
                            Process.Start(procScr).Dispose()
                            ' This pause blocks the calling thread. When reached from the
                            ' TimerPending tick, the popup stops responding for 200 ms per started
                            ' file.
                            Thread.Sleep(200)
                        Catch ex As Exception
                        End Try

                        Try
                            Process.Start(procSnd).Dispose()
                            Thread.Sleep(200)
                        Catch ex As Exception
                        End Try
                        procScr = ""
                        procSnd = ""
                    Next rTask

                    'Reset tasks - pomin te uruchomione i dodane do listy
                    For idx As Integer = allPendingTasks.Count - 1 To 0 Step -1
                        ' Walks backwards so RemoveAt does not shift entries not yet visited. Only
                        ' entries for the task named in theTaskName are removed. Others stay for
                        ' paging through View messages, even though their files were started
                        ' above.
                        Dim infoTaskName As String = allPendingTasks(idx)(7)
                        If infoTaskName = Remember.theTaskName Then
                            allPendingTasks.RemoveAt(idx)
                        End If
                    Next
                    startedTasks.RemoveAll(Function(s) Not allPendingTasks.Contains(s))
                    'End-Of-Reset
                Else
                    'If from last opened day + own rep 
                    Try
                        ' With an empty list, the sound left in toplay is played. It is cleared in
                        ' Finally so it plays at most once, even if playing fails.
                        My.Computer.Audio.Play(Form1.reminder__Pan.toplay, AudioPlayMode.BackgroundLoop)
                    Catch ex As Exception
                    Finally
                        Form1.reminder__Pan.toplay = ""
                    End Try
                End If
                ' True unless the outer block throws, including when nothing could be started.
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Sub PlayLastTaskSound()
            Try
                ' Called only when Count > 0, so posl is at least 0.
                Dim posl As Integer = allPendingTasks.Count - 1
                Dim vsnd As String = allPendingTasks.Item(posl)(3).ToString()
                If vsnd IsNot Nothing Then
                    Try
                        My.Computer.Audio.Play(vsnd, AudioPlayMode.BackgroundLoop)
                    Catch ex As Exception
                    End Try
                End If
                vsnd = Nothing
                posl = Nothing
            Catch ex As Exception
            End Try
        End Sub

    End Class

End Class
End Namespace
