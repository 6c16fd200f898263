' Works out the date-time string a task should next fire at. RetriveDateWithRepeat keeps the given
' date and time when they are more than 5 seconds ahead. Otherwise, for a repeat other than
' "00:00", CalculateRepeatTime steps forward by the repeat interval until past that mark, and uses
' the result only if it falls today.
Namespace W8_Sidebar
Friend Class rCKRepeater

    ''' <summary>
    ''' Prefixes "0" to anything below 10, so 7 becomes "07".
    ''' </summary>
    Private Function formnum(ByVal num As Integer) As String
        If num < 10 Then
            Return "0" & num.ToString
        Else
            Return num.ToString
        End If
    End Function

    ''' <summary>
    ''' "02:30" gives 2; a non-numeric part fails the String-to-Integer conversion and gives 0.
    ''' </summary>
    Private Function HourSplitRepeat(ByVal rep As String) As Integer
        Try
            Dim rs As String = (rep.Split(":")(0))
            Dim rpt As Integer = rs
            Return rpt
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function MinuteSplitRepeat(ByVal rep As String) As Integer
        Try
            Dim rs As String = (rep.Split(":")(1))
            Dim rpt As Integer = rs
            Return rpt
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Function ComposeDateString(ByVal datk As String, ByVal timk As String) As String
        ' Adds seconds, so date text plus "14:30" gives that date followed by " 14:30:00".
        Return datk & " " & timk & ":00"
    End Function

    Private Function CompareNormalDate(ByVal dat As String, ByVal tim As String) As Boolean
        Dim prodt As String = ComposeDateString(dat, tim)
        Dim normT As Date = Convert.ToDateTime(prodt)
        If normT > Date.Now.AddSeconds(5) Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Function AddRepeatInterval(ByVal dat As Date, ByVal a As Integer, ByVal b As Integer) As Date
        Return dat.AddHours(a).AddMinutes(b)
    End Function

    Private Sub RecursiveCalculateDate(ByVal dat As String, ByVal hNor As Integer, ByVal minNor As Integer, ByVal hPlus As Integer, ByVal minPlus As Integer, ByVal sLst As List(Of Date))
        Try
            Dim mdm As String = dat & " " & formnum(hNor) & ":" & formnum(minNor) & ":00"
            ' An unparsable composed string throws into the Catch and leaves sLst empty, so the
            ' caller returns the unchanged date and time.
            Dim normT As Date = Convert.ToDateTime(mdm)

            Dim nxT As New Date
            If normT < Date.Now.AddSeconds(5) Then
                ' A zero or negative interval would never pass the mark, so the loop is skipped
                ' and nothing is added.
                If AddRepeatInterval(normT, hPlus, minPlus) <= normT Then Exit Sub
                ' For example, with a start of 08:00, a repeat of 02:30 and the time now 12:00,
                ' the steps give 10:30 and then 13:00, which is added.
                Do
                    nxT = AddRepeatInterval(normT, hPlus, minPlus)
                    normT = nxT

                Loop While normT < Date.Now.AddSeconds(5)
                sLst.Add(normT)
            ElseIf normT >= Date.Now.AddSeconds(5) Then
                sLst.Add(normT)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Function CalculateRepeatTime(ByVal dat As String, ByVal tim As String, ByVal rep As String) As String
        Dim timeHNor As Integer = HourSplitRepeat(tim)
        Dim timeMinNor As Integer = MinuteSplitRepeat(tim)
        Dim timeHPlus As Integer = HourSplitRepeat(rep)
        Dim timeMinPlus As Integer = MinuteSplitRepeat(rep)
        Dim sLst As New List(Of Date)
        sLst.Clear()
        RecursiveCalculateDate(dat, timeHNor, timeMinNor, timeHPlus, timeMinPlus, sLst)
        If sLst.Count > 0 Then
            Dim ck As Date = sLst(0)
            ' A next time on a later day is dropped in favour of the original string. The two
            ' results differ in format: "dd-MMM-yyyy HH:mm:ss" against the caller's own date text.
            If ck.Year = Now.Year And ck.Month = Now.Month And ck.Day = Now.Day Then
                Return ck.ToString("dd-MMM-yyyy HH:mm:ss")
            Else
                Return ComposeDateString(dat, tim)
            End If
        Else
            Return ComposeDateString(dat, tim)
        End If
    End Function

    ''' <summary>
    ''' Joins date text kshDt with the time of day of dat and parses the result again.
    ''' </summary>
    Public Function ExtractTimeFromStringDate(ByVal kshDt As String, ByVal dat As String) As Date
        Dim dbr As Date = Convert.ToDateTime(dat)
        Dim prdat As String = dbr.ToString("HH:mm:ss")
        Dim crdat As String = kshDt & " " & prdat
        Return Convert.ToDateTime(crdat)
    End Function

    Public Function RetriveDateWithRepeat(ByVal dat As String, ByVal tim As String, ByVal rep As String) As String
        Dim cmpr As Boolean = CompareNormalDate(dat, tim)
        If cmpr = True Then
            Return ComposeDateString(dat, tim)
        Else
            If rep <> "00:00" Then
                Return CalculateRepeatTime(dat, tim, rep)
            Else
                Return ComposeDateString(dat, tim)
            End If

        End If
    End Function


End Class
End Namespace
