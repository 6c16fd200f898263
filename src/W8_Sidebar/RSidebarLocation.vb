' Decides where the sidebar window starts. It uses the saved "x,y" point in a Documents text file
' when that can be read, and otherwise a spot near the right edge of the primary screen. Main
' records the screen size both on Form1 and in module fields, stores the chosen point and marks
' the location as obtained on every path.
Imports System.Drawing
Imports System.IO
Namespace W8_Sidebar
Module RSidebarLocation

    ''' <summary>
    ''' Filled by Main. SDefaultDesktopLocation reads the width, so calling it before Main uses a
    ''' width of 0 and yields an x of -165.
    ''' </summary>
    Private mod_screenWidth, mod_screenHeight As Integer
    Private _xsidebarpos As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Desktop Location.txt"

    Private Function GetScreenLat() As Integer
        Return Screen.PrimaryScreen.Bounds.Width
    End Function
    Private Function GetScreenHight() As Integer
        Return Screen.PrimaryScreen.Bounds.Height
    End Function

    Public Sub Main()

        mod_screenWidth = GetScreenLat()
        mod_screenHeight = GetScreenHight()

        Form1.screenWidth = mod_screenWidth
        Form1.screenHeight = mod_screenHeight

        Try
            If File.Exists(_xsidebarpos) Then
                Dim loc = ReadOldLocation()
                Form1.SavedSidebarLocation = loc
                Form1.got__location = True
            Else
                Dim _dloc As Point = DefaultDesktopLocation()
                Form1.SavedSidebarLocation = _dloc
                Form1.got__location = True
            End If
        Catch ex As Exception
            Dim _dloc As Point = DefaultDesktopLocation()
            Form1.SavedSidebarLocation = New Point(_dloc)
            Form1.got__location = True

        End Try

    End Sub

    Private Function ReadOldLocation() As Point
        Return SReadOldLocation()
    End Function

    Public Function DefaultDesktopLocation() As Point
        Return SDefaultDesktopLocation()
    End Function

    Public Function SReadOldLocation() As Point
        Dim _line As String = Nothing
        Try
            Using sr As New StreamReader(_xsidebarpos)
                _line = sr.ReadLine
            End Using

            ' A line of "100,20" gives Point(100, 20). A line without a comma, or with non-numeric
            ' parts, throws and falls back to the default.
            If Not String.IsNullOrWhiteSpace(_line) Then

                Dim _sp = _line.Split(",")

                Dim _xc As Integer = CInt(_sp(0))
                Dim _yc As Integer = CInt(_sp(1))

                Return New Point(_xc, _yc)
            Else
                Return SDefaultDesktopLocation()
            End If

        Catch ex As Exception
            Return SDefaultDesktopLocation()
        End Try

    End Function

    Public Function SDefaultDesktopLocation() As Point

        'get default position on the right
        Dim _sidebarWidth As Integer = 165
        ' On a 1920-pixel-wide screen this gives (1755, 5).
        Dim lf As Integer = mod_screenWidth - _sidebarWidth
        Dim tp As Integer = 5

        Dim _pt As New Point(lf, tp)

        Return _pt

    End Function

End Module
End Namespace
