' Stand-in for the Shell32 COM library (Microsoft Shell Controls and Automation): shell folders
' on Linux. The recycle bin is the desktop Trash ($XDG_DATA_HOME/Trash/files, else
' $HOME/.local/share/Trash/files), a path is its folder, and a .zip file is a folder of its entries
' that CopyHere extracts.
Namespace Shell32

    Public Enum ShellSpecialFolderConstants
        ssfBITBUCKET = 10
    End Enum

    Public Class Shell
        ''' <summary>
        ''' A special folder constant or a path; Nothing when the folder does not exist.
        ''' </summary>
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            If TypeOf vDir Is String Then
                Dim p As String = CStr(vDir)
                If Directory.Exists(p) OrElse (File.Exists(p) AndAlso p.EndsWith(".zip", StringComparison.OrdinalIgnoreCase)) Then Return New Folder(p)
                Return Nothing
            End If
            If CInt(vDir) <> ShellSpecialFolderConstants.ssfBITBUCKET Then Return Nothing
            Dim data As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
            If String.IsNullOrEmpty(data) Then data = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".local", "share")
            Return New Folder(Directory.CreateDirectory(Path.Combine(data, "Trash", "files")).FullName)
        End Function
    End Class

    Public Class Folder
        Private ReadOnly folderPath As String

        Friend Sub New(ByVal p As String)
            folderPath = p
        End Sub

        ''' <summary>
        ''' The folder's entries as they are now; for a zip, the names at its top level.
        ''' </summary>
        Public Function Items() As FolderItems
            If Directory.Exists(folderPath) Then
                Return New FolderItems(Directory.GetFileSystemEntries(folderPath).Select(Function(e) New FolderItem(Path.GetFileName(e), e, Nothing)))
            End If
            Using zip = ZipFile.OpenRead(folderPath)
                Dim names = zip.Entries.Select(Function(e) e.FullName.Replace("\"c, "/"c).Split("/"c)(0)).Where(Function(n) n <> "").Distinct()
                Return New FolderItems(names.Select(Function(n) New FolderItem(n, Path.Combine(folderPath, n), folderPath)).ToList())
            End Using
        End Function

        ''' <summary>
        ''' Copies a FolderItems, a FolderItem or a path into this folder, overwriting what is
        ''' there; zip items are extracted. The options are not read.
        ''' </summary>
        Public Sub CopyHere(ByVal vItem As Object, Optional ByVal vOptions As Object = Nothing)
            If TypeOf vItem Is FolderItems Then
                For Each it In CType(vItem, FolderItems).List
                    it.CopyTo(folderPath)
                Next
            ElseIf TypeOf vItem Is FolderItem Then
                CType(vItem, FolderItem).CopyTo(folderPath)
            Else
                Dim p As String = CStr(vItem)
                Call New FolderItem(Path.GetFileName(p), p, Nothing).CopyTo(folderPath)
            End If
        End Sub
    End Class

    Public Class FolderItems
        Friend ReadOnly List As List(Of FolderItem)

        Friend Sub New(ByVal found As IEnumerable(Of FolderItem))
            List = found.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As FolderItem
            Get
                Return List(CInt(index))
            End Get
        End Property
    End Class

    Public Class FolderItem
        Private ReadOnly zipPath As String

        Friend Sub New(ByVal itemName As String, ByVal itemPath As String, ByVal zip As String)
            Name = itemName
            Path = itemPath
            zipPath = zip
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Path As String

        Friend Sub CopyTo(ByVal target As String)
            If zipPath Is Nothing Then
                If Directory.Exists(Path) Then
                    FileIO.FileSystem.CopyDirectory(Path, IO.Path.Combine(target, Name), True)
                Else
                    File.Copy(Path, IO.Path.Combine(target, Name), True)
                End If
                Return
            End If
            Using zip = ZipFile.OpenRead(zipPath)
                For Each e In zip.Entries
                    Dim entryName As String = e.FullName.Replace("\"c, "/"c)
                    If entryName <> Name AndAlso Not entryName.StartsWith(Name & "/") Then Continue For
                    Dim dest As String = IO.Path.Combine(target, entryName)
                    If entryName.EndsWith("/") Then
                        Directory.CreateDirectory(dest)
                    Else
                        Directory.CreateDirectory(IO.Path.GetDirectoryName(dest))
                        e.ExtractToFile(dest, True)
                    End If
                Next
            End Using
        End Sub
    End Class
End Namespace
