' Measures download and upload rates by running netstat -e, parsing two byte counters from its
' output and differencing them against the counters from the previous call. AllMain runs one
' cycle: GetDwUlSpd refreshes the shared spdo and spup, then DwlMain and UplMain format them as
' KB/s or MB/s and push them to Form1 fields and progress bars. The shared fields carry the
' previous counters and the first-call flag between cycles. The first cycle only stores a
' baseline, so it displays the earlier speeds, which start at zero.
Namespace Gadget1
Public Class NetDwlUplSpeed
    ''' <summary>
    ''' Set to False by the first GetDwUlSpd run, even one that fails to parse; while True, counters
    ''' are stored only as a baseline.
    ''' </summary>
    Private Shared First As Boolean = True
    Private Shared srnet As IO.StringReader
    Private Shared readerBytedOut As IO.StreamReader
    Private Shared LDown As Decimal = 0, LUp As Decimal = 0
    Private Shared spdo As Decimal = 0
    Private Shared spup As Decimal = 0

    ''' <summary>
    ''' Any exception from parsing, formatting or the progress bars, such as a rate too large for
    ''' Integer, makes the cycle return False; the result of GetDwUlSpd is ignored.
    ''' </summary>
    Public Shared Function AllMain() As Boolean
        Try
            Dim GetDwUlSpeed = GetDwUlSpd()
            Dim s = DwlMain()
            Form1.resddl = s

            Dim u = UplMain()
            Form1.resdul = u

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Shared Function DwlMain() As String
        Dim resdl, temp As Integer
        Dim a As String = ""
        ' Example: spdo = 3,000,000 gives resdl 2929, which exceeds 1024, so the text is 2929/1024
        ' rounded to 2.9 with MB/s; spdo = 500,000 gives 488 KB/s.
        resdl = Convert.ToInt32(Fix(spdo / 1024))
        temp = Convert.ToInt32(Fix(spdo / 10))
        Form1.resddl = temp
        If resdl <= 1024 Then
            a = resdl.ToString
            Form1.resdltxt = "KB/s"
        ElseIf resdl > 1024 Then
            Dim res As Double = Math.Round(resdl / 1024, 1)
            a = res.ToString
            Form1.resdltxt = "MB/s"
        End If
        With Form1.SmoothProgressBar20
            ' The maximum only ever grows, so the bar keeps the scale of the largest rate seen.
            If .Maximum < 11 * temp Then
                .Maximum = 11 * temp
            End If
            .Value = Convert.ToInt32(Fix(spdo))
        End With

        Return a

    End Function

    Public Shared Function UplMain() As String
        Dim resul As Integer
        Dim a As String = ""
        resul = Convert.ToInt32(Fix(spup / 1024))
        Dim temp As Integer = Convert.ToInt32(Fix(spup / 10))
        Form1.resdul = temp
        If resul <= 1024 Then
            a = resul.ToString
            Form1.resuptxt = "KB/s"

        ElseIf resul > 1024 Then
            Dim res As Double = Math.Round(resul / 1024, 1)
            a = res.ToString
            Form1.resuptxt = "MB/s"
        End If
        With Form1.SmoothProgressBar21
            If .Maximum < 11 * temp Then
                .Maximum = 11 * temp
            End If
            .Value = Convert.ToInt32(Fix(spup))
        End With
        Return a

    End Function

    Private Shared Function GetDwUlSpd() As Boolean
        Dim get_result As Boolean = False
        Try
            NetSpeed()
            Try
                Dim st_res As String = ""
                ' Only the fifth output line survives the loop, and it is parsed below as the two
                ' counters.
                For i As Integer = 1 To 5
                    st_res = srnet.ReadLine()
                Next
                srnet.Dispose()
                srnet.Close()
                If st_res <> "" Then
                    ' Fixed columns: characters 8 to 35 are the download counter and the rest is
                    ' the upload counter; a line shorter than 36 characters throws into the inner
                    ' Catch.
                    Dim xdw As String = st_res.Substring(8, 28).Trim
                    Dim xup As String = st_res.Substring(36, st_res.Length - 36).Trim

                    If First = False Then

                        ' The string counters are implicitly converted to Decimal when stored as
                        ' the next baseline.
                        spdo = GetDecDWL(xdw, LDown)
                        LDown = xdw
                        spup = GetDecUPL(xup, LUp)
                        LUp = xup
                        get_result = True
                    Else
                        LDown = xdw
                        LUp = xup
                    End If
                    xdw = ""
                    xup = ""
                End If
                st_res = ""
                Form1.gg = 1

            Catch ex As Exception
                ' A failed read or parse, including reading srnet when NetSpeed failed, reports
                ' zero for both speeds.
                spdo = 0
                spup = 0
            End Try
            First = False
        Catch ex As Exception
            get_result = False
        End Try
        Return get_result


    End Function

    Private Shared Function GetDecDWL(ByVal XDW As String, ByVal d As Decimal) As Decimal
        Dim retd As Decimal
        ' Increase since the last call, halved. Example: counters 1,000,000 then 1,400,000 give
        ' 200,000.
        retd = (CDec(XDW) - d) / 2
        Return retd

    End Function

    Private Shared Function GetDecUPL(ByVal XUP As String, ByVal u As Decimal) As Decimal
        Dim retu As Decimal
        retu = (CDec(XUP) - u) / 2
        Return retu

    End Function

    Private Shared Sub NetSpeed()
        Try
            Dim processs As Process = New Process
            Dim startInfo As ProcessStartInfo = New ProcessStartInfo
            startInfo.FileName = "cmd.exe"
            startInfo.Arguments = "/C netstat -e"
            startInfo.UseShellExecute = False
            startInfo.CreateNoWindow = True
            startInfo.RedirectStandardOutput = True
            processs.EnableRaisingEvents = False
            processs.StartInfo = startInfo
            processs.Start()
            readerBytedOut = processs.StandardOutput()
            ' Output is buffered so GetDwUlSpd can read its lines after the process objects are
            ' closed; any error here is swallowed and leaves srnet as it was.
            srnet = New IO.StringReader(readerBytedOut.ReadToEnd)
            processs.StandardOutput.DiscardBufferedData()
            processs.StandardOutput.Close()
            readerBytedOut.DiscardBufferedData()
            readerBytedOut.Close()
            processs.Dispose()
            processs.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
