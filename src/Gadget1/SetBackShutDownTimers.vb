' Restores a saved power-action schedule from the file at Form1.note and re-arms the countdown on
' the forms. Main stops Timer27 and has OpenFil.GetAllDat read the file's first line into the
' shared fullrestore. Unless that line is "none", GetAllDat also parses its leading time into
' Form1.restime and Form1.FutureDate. Main then sets the action label and the Settings checkboxes
' from keywords in the line, and starts Timer13 while the target time is still ahead. Once the
' time has passed, a "repeat" schedule is moved to its next occurrence, while a "once" schedule is
' cleared by writing "none" back to the file.
Imports System.IO


Namespace Gadget1
Public Class SetBackShutDownTimers

    ''' <summary>
    ''' Holds the raw first line read by GetAllDat, and Main tests it only by substring. Its initial
    ''' empty value is not "none", so it passes Main's first check.
    ''' </summary>
    Private Shared fullrestore As String = ""
    Private Shared schedTime As Double = 0

    ''' <summary>
    ''' Parses both strings and, if the first is not later than the second, moves it one day ahead.
    ''' It stores the result in Form1.FutureDate and returns that date, not a time span. Example:
    ''' fdat "today 08:00:00" with sdat "today 09:30:00" yields tomorrow 08:00.
    ''' </summary>
    Public Shared Function GetDateDiff(fdat As String, sdat As String) As DateTime
        Dim selectedDate As New DateTime()
        Try
            selectedDate = Convert.ToDateTime(fdat)
            Dim selectedtime As DateTime = Convert.ToDateTime(sdat)
            ' Uses <=, so a target equal to the current time also rolls over to the next day.
            If selectedDate <= selectedtime Then
                selectedDate = Convert.ToDateTime(fdat).AddDays(1)
            End If
            Form1.FutureDate = selectedDate
            Dim dateDiff As DateTime
            dateDiff = selectedDate
            GetDateDiff = dateDiff

        Catch ex As Exception
            ' On a parse failure the error is passed on to the caller and Form1.FutureDate is left
            ' unchanged.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Builds the current date and time, and today's date joined with Form1.restime plus ":00", so
    ''' restime is expected in hours:minutes form. It returns the next occurrence of that clock
    ''' time: today if it is still ahead, otherwise tomorrow.
    ''' </summary>
    Public Shared Function CheckForFutureDate() As DateTime
        Dim dateTimeDay As String = Now.ToShortDateString()
        Dim spaceD As String = " "
        Dim cd As DateTime = Now
        Dim dc As String = dateTimeDay & spaceD & cd.ToString("HH:mm:ss")
        Dim df As String = Now.ToShortDateString() & " " & Form1.restime & ":00"
        Dim scheckedFuture = GetDateDiff(df, dc)
        CheckForFutureDate = scheckedFuture
    End Function


    Public Shared Sub Main()
        ' Timer27 is stopped before the restore and is not restarted here.
        Form1.Timer27.Stop()
        Try
            If File.Exists(Form1.note) Then

                ' Must run first, because it fills fullrestore and, unless the line is "none",
                ' sets Form1.restime and Form1.FutureDate, which all the following checks read.
                Dim sdsd As Boolean = OpenFil.GetAllDat(Form1.note)
                If fullrestore.ToString <> "none" Then
                    Form1.Label47.Text = Form1.restime
                    If DateTime.Compare(Form1.FutureDate, Now) > 0 Then
                        ' Pushes the target one minute later when it falls in the current hour on
                        ' the next minute. Example: now 10:29:40 with a target of 10:30 gives
                        ' 10:31.
                        If Form1.FutureDate.Hour = Now.Hour And Form1.FutureDate.Minute = Now.AddMinutes(1).Minute Then
                            Form1.FutureDate = Form1.FutureDate.AddMinutes(1)
                        End If
                        ' The first keyword that matches wins, in the order shutdown, restart,
                        ' hibernate, sleep. A line with none of them leaves the label and
                        ' checkboxes as they were.
                        If fullrestore.ToString.Contains("shutdown") Then

                            Form1.Label45.Text = "Computer shutdown in :"
                            Settings.CheckBox1.CheckState = CheckState.Checked
                        ElseIf fullrestore.ToString.Contains("restart") Then
                            Form1.Label45.Text = "Computer restart in :"
                            Settings.CheckBox2.CheckState = CheckState.Checked
                        ElseIf fullrestore.ToString.Contains("hibernate") Then
                            Form1.Label45.Text = "Computer hibernate in :"
                            Settings.CheckBox3.CheckState = CheckState.Checked
                        ElseIf fullrestore.ToString.Contains("sleep") Then
                            Form1.Label45.Text = "Computer sleep in :"
                            Settings.CheckBox4.CheckState = CheckState.Checked
                        End If
                        If fullrestore.ToString.Contains("repeat") Then
                            Settings.CheckBox5.CheckState = CheckState.Checked
                            Form1.Label56.Text = "Repeat"
                        ElseIf fullrestore.ToString.Contains("once") Then

                            Settings.CheckBox5.CheckState = CheckState.Unchecked
                            Form1.Label56.Text = "Once"
                        End If
                        Form1.Label57.Text = "Cancel"
                        Form1.Label46.ForeColor = Color.DarkTurquoise
                        Form1.Timer13.Start()
                    End If
                    ' A FutureDate exactly equal to Now matches neither this test nor the earlier
                    ' one.
                    If DateTime.Compare(Form1.FutureDate, Now) < 0 Then
                        If fullrestore.ToString.Contains("repeat") Then
                            Dim nextNewDate As DateTime
                            ' Re-derives the target from Form1.restime, so a repeating schedule
                            ' lands on today or tomorrow at the same clock time.
                            nextNewDate = CheckForFutureDate()
                            Form1.FutureDate = nextNewDate
                            Form1.Label56.Text = "Repeat"
                            Settings.CheckBox5.CheckState = CheckState.Checked
                            If fullrestore.ToString.Contains("shutdown") Then

                                Form1.Label45.Text = "Computer shutdown in :"
                                Settings.CheckBox1.CheckState = CheckState.Checked
                            ElseIf fullrestore.ToString.Contains("restart") Then
                                Form1.Label45.Text = "Computer restart in :"
                                Settings.CheckBox2.CheckState = CheckState.Checked
                            ElseIf fullrestore.ToString.Contains("hibernate") Then
                                Form1.Label45.Text = "Computer hibernate in :"
                                Settings.CheckBox3.CheckState = CheckState.Checked
                            ElseIf fullrestore.ToString.Contains("sleep") Then
                                Form1.Label45.Text = "Computer sleep in :"
                                Settings.CheckBox4.CheckState = CheckState.Checked
                            End If
                            Form1.Label57.Text = "Cancel"
                            Form1.Label46.ForeColor = Color.DarkTurquoise
                            Form1.Timer13.Start()
                        ElseIf fullrestore.ToString.Contains("once") Then
                            Form1.Timer13.Stop()
                            Form1.Label45.Text = "Computer shut down in :"
                            Form1.Label46.Text = "--:--:--"
                            Form1.Label47.Text = "--:--:--"
                            ' Overwrites the whole file with "none", so later calls take the
                            ' cleared branch.
                            Dim sws As New StreamWriter(Form1.note, False)
                            sws.WriteLine("none")
                            sws.Flush()
                            sws.Close()
                        End If
                    End If
                Else
                    If fullrestore.ToString = "none" Then
                        Form1.Timer13.Stop()
                        Form1.Label45.Text = "Computer shut down in :"
                        Form1.Label46.Text = "--:--:--"
                        Form1.Label47.Text = "--:--:--"
                    End If
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub


    Private Class OpenFil


        ''' <summary>
        ''' Reads only the file's first line and returns False on any failure. In that case
        ''' fullrestore keeps its previous value.
        ''' </summary>
        Public Shared Function GetAllDat(ByVal st As String) As Boolean

            Dim backup As String = ""
            Try
                Dim readaft As New StreamReader(st)
                backup = readaft.ReadLine
                readaft.DiscardBufferedData()
                readaft.Close()

                fullrestore = backup
                If backup <> "none" Then
                    Dim naf = GetStringTime(backup)
                    Form1.FutureDate = naf
                End If
                GetAllDat = True
            Catch ez As Exception
                GetAllDat = False
            End Try

        End Function

        ''' <summary>
        ''' Takes the text before the first "(" as the clock time. Example: "22:15(shutdown)" sets
        ''' restime to "22:15" and returns today at 22:15:00.
        ''' </summary>
        Public Shared Function GetStringTime(ByVal sr As String) As DateTime

            Try
                Dim sn = sr.ToString
                Dim sparer = sn.Split("("c)
                Dim ad1 As String = sparer(0)
                Form1.restime = ad1.Trim("("c)
                Dim naf As DateTime = Convert.ToDateTime(Now.ToShortDateString() & " " & Form1.restime & ":00")
                GetStringTime = naf
            Catch ex As Exception
                ' On a parse failure it returns the current time, so Main does not treat the
                ' target as ahead and does not start the countdown for it.
                Dim naf As DateTime = Convert.ToDateTime(Now.ToShortDateString() & " " & Now.ToLongTimeString)
                GetStringTime = naf
            End Try

        End Function


    End Class


End Class
End Namespace
