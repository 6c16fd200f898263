' Turns the first line of the Shutdown Settings file in My Documents\W8 Sidebar into three Form1
' options: the power-down kind, whether it repeats, and its time. If the file is missing or that
' line is blank, Main writes the defaults "", "" and "00:00" instead.
Imports System.IO

Namespace W8_Sidebar
Module AutoPowerUserChoice

    Public Sub Main()

        Dim _dirPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\W8 Sidebar\Shutdown Settings"

        ' File.Exists is False for a directory, so a folder at this path also gets the defaults.
        If File.Exists(_dirPath) = True Then
            Dim _readstring As String = Nothing
            Using sr = New StreamReader(_dirPath)
                _readstring = sr.ReadLine()
            End Using

            If Not String.IsNullOrWhiteSpace(_readstring) Then

                Form1.KindOfPowerDownUserOption = SetSHTDopt(_readstring)

                Form1.RepeatPowerDownUserOption = SetRepeatPower(_readstring)

                Form1.TimeOfPowerDownUserOption = SetTimePowerDown(_readstring)

            Else
                Form1.KindOfPowerDownUserOption = ""

                Form1.RepeatPowerDownUserOption = ""

                Form1.TimeOfPowerDownUserOption = "00:00"
            End If
        Else
            Form1.KindOfPowerDownUserOption = ""

            Form1.RepeatPowerDownUserOption = ""

            Form1.TimeOfPowerDownUserOption = "00:00"

        End If

    End Sub

    Private Function SetSHTDopt(_xur As String) As String

        Dim _ret As String = Nothing
        ' Contains is case-sensitive and the tests run in order, so a line holding both "shutdown"
        ' and "restart" yields "Shut down".
        If _xur.Contains("shutdown") Then
            _ret = "Shut down"
        ElseIf _xur.Contains("restart") Then
            _ret = "Restart"
        ElseIf _xur.Contains("hibernate") Then
            _ret = "Hibernate"
        ElseIf _xur.Contains("sleep") Then
            _ret = "Sleep"
        Else
            _ret = ""
        End If

        Return _ret
    End Function

    Private Function SetRepeatPower(_xur As String) As String

        Dim _reti As String = Nothing
        If _xur.Contains("repeat") Then
            _reti = "Repeat"
        ElseIf _xur.Contains("once") Then
            _reti = "Once"
        Else
            _reti = ""
        End If

        Return _reti
    End Function

    Private Function SetTimePowerDown(_xur As String) As String
        Dim _rugbyer As String
        Try
            ' The time is the text before the first "(", so "22:30 (once)" gives "22:30 " with its
            ' space kept, because Trim strips only "(".
            _rugbyer = _xur.Split("(")(0).Trim("(")
        Catch ex As Exception
            _rugbyer = "00:00"
        End Try
        Return _rugbyer

    End Function

End Module
End Namespace
