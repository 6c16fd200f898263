Namespace Gadget1
    ''' <summary>
    ''' Documents can be made available from a variety of locations.
    ''' Applications obtain the locations of the Known Folders for
    ''' the current user by calling 
    ''' <see cref="KnownFolders.GetPath"/>.
    ''' </summary>
    Public Enum KnownFolder
        ''' <summary>
        ''' Numbers run 0 to 10 without gaps; renumbering changes what any stored or cast integer
        ''' means.
        ''' </summary>
        Contacts = 0
        Desktop = 1
        Documents = 2
        Downloads = 3
        Favorites = 4
        Links = 5
        Music = 6
        Pictures = 7
        SavedGames = 8
        SavedSearches = 9
        Videos = 10
    End Enum
End Namespace
