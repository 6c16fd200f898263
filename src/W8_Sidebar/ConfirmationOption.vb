' Stores the power-off confirmation mode ("Always", "Restricted" or "Off") as the first line of a
' text file and maps it onto Form1's two confirmation flags. Main either loads the saved mode or
' stores a new one, and both routes set the flags through SetConfirmationProperties.
Imports System.IO
Namespace W8_Sidebar
Module ConfirmationOption

    Public Sub Main(_read As Boolean, _write As Boolean, _choice As String)

        Dim _xfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\ShowConfirmation.txt"

        ' Reading wins when both flags are True; with neither set, nothing happens.
        If _read Then
            ReadSavedOption(_xfile)
        ElseIf _write Then
            WriteNewOption(_xfile, _choice)
        End If

    End Sub

    Private Sub ReadSavedOption(_sfile As String)

        Dim _confirmOption As String = Nothing

        If File.Exists(_sfile) Then

            Try
                Using sr As New StreamReader(_sfile)
                    _confirmOption = sr.ReadLine
                End Using
            Catch ex As Exception
                ' A read failure falls back to Always without rewriting the file.
                SetConfirmationProperties("Always")
                Exit Sub
            End Try

            If Not String.IsNullOrWhiteSpace(_confirmOption) Then
                SetConfirmationProperties(_confirmOption)
            Else
                Form1.ShowPowerOffConfirmation = True
                Form1.RestrictedPowerOffConfirmation = False
                WriteNewOption(_sfile, "Always")
            End If
        Else
            Form1.ShowPowerOffConfirmation = True
            Form1.RestrictedPowerOffConfirmation = False
            WriteNewOption(_sfile, "Always")
        End If

    End Sub

    Private Sub SetConfirmationProperties(_userChoice As String)
        ' Matching is case-sensitive. Any other text, including Nothing, gets the Always defaults,
        ' and the two flags are never both True.
        If _userChoice = "Always" Then
            Form1.ShowPowerOffConfirmation = True
            Form1.RestrictedPowerOffConfirmation = False

        ElseIf _userChoice = "Restricted" Then
            Form1.RestrictedPowerOffConfirmation = True
            Form1.ShowPowerOffConfirmation = False

        ElseIf _userChoice = "Off" Then
            Form1.ShowPowerOffConfirmation = False
            Form1.RestrictedPowerOffConfirmation = False

        Else
            Form1.ShowPowerOffConfirmation = True
            Form1.RestrictedPowerOffConfirmation = False

        End If
    End Sub

    Private Sub WriteNewOption(_sfile As String, _choice As String)

        If Not File.Exists(_sfile) Then
            File.Create(_sfile).Dispose()
        End If

        ' A blank choice leaves the file as it was (empty if it was just created) and still
        ' applies the Always defaults below.
        If Not String.IsNullOrWhiteSpace(_choice) Then
            Using sr As New StreamWriter(_sfile)
                sr.WriteLine(_choice)
            End Using
        End If

        SetConfirmationProperties(_choice)

    End Sub

End Module
End Namespace
