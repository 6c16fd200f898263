' Loads the start-with-Windows setting into Form1 as the raw first line of Settings.txt in the
' Documents folder, or as "Start=0" when the file is missing.
Imports System.IO
Imports Microsoft.Win32
Namespace W8_Sidebar
Module SidebarStartWithWindows

    Private m__startupOpt As String = Nothing
    Private setthy As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Settings.txt"

    Public Sub Main()

        Form1.SidebarStartWithWindowsOption = ReadStartUpUserOptFromFile()

    End Sub

    Public Function ReadStartUpUserOptFromFile() As String

        Dim _val As String = ""
        Dim sfile As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Settings.txt"

        'Startup 0
        If File.Exists(sfile) Then
            Using sr As New StreamReader(sfile)
                ' An empty file makes ReadLine return Nothing, which is passed on unchanged.
                _val = sr.ReadLine
            End Using

        Else

            _val = "Start=0"
        End If

        Return _val

    End Function

End Module
End Namespace
