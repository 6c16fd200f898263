' Stand-in for the Windows Script Host Object Model COM library (IWshRuntimeLibrary, wshom.ocx):
' shortcuts and file system facts. A shortcut is a plain text file of key=value lines
' (TargetPath, IconLocation) at the path given to CreateShortcut.
Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property IconLocation As String
        Sub Save()
    End Interface

    Public Class WshShell
        ''' <summary>
        ''' A shortcut for the path; an existing shortcut file gives back the values it holds.
        ''' </summary>
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut
        Private ReadOnly linkPath As String

        Friend Sub New(ByVal PathLink As String)
            linkPath = PathLink
            If Not IO.File.Exists(PathLink) Then Return
            For Each line In IO.File.ReadAllLines(PathLink)
                Dim at As Integer = line.IndexOf("="c)
                If at < 0 Then Continue For
                Select Case line.Substring(0, at)
                    Case "TargetPath" : TargetPath = line.Substring(at + 1)
                    Case "IconLocation" : IconLocation = line.Substring(at + 1)
                End Select
            Next
        End Sub

        Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath
        Public Property IconLocation As String = "" Implements IWshShortcut.IconLocation

        Public Sub Save() Implements IWshShortcut.Save
            IO.File.WriteAllLines(linkPath, {"TargetPath=" & TargetPath, "IconLocation=" & IconLocation})
        End Sub
    End Class

    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return IO.File.Exists(FileSpec)
        End Function

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return IO.Directory.Exists(FolderSpec)
        End Function

        Public Function GetFile(ByVal FilePath As String) As File
            If Not IO.File.Exists(FilePath) Then Throw New IO.FileNotFoundException("File not found", FilePath)
            Return New File(New IO.FileInfo(FilePath))
        End Function

        Public Function GetFolder(ByVal FolderPath As String) As Folder
            If Not IO.Directory.Exists(FolderPath) Then Throw New IO.DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(New IO.DirectoryInfo(FolderPath))
        End Function
    End Class

    Public Class File
        Private ReadOnly info As IO.FileInfo

        Friend Sub New(ByVal fileInfo As IO.FileInfo)
            info = fileInfo
        End Sub

        Public ReadOnly Property Size As Long
            Get
                Return info.Length
            End Get
        End Property

        Public ReadOnly Property DateLastModified As Date
            Get
                Return info.LastWriteTime
            End Get
        End Property
    End Class

    Public Class Folder
        Private ReadOnly info As IO.DirectoryInfo

        Friend Sub New(ByVal dirInfo As IO.DirectoryInfo)
            info = dirInfo
        End Sub

        Public ReadOnly Property DateLastModified As Date
            Get
                Return info.LastWriteTime
            End Get
        End Property
    End Class
End Namespace
