' Names eleven user folders, numbered 0 (Contacts) through 10 (Videos) in declaration order.
Namespace W8_Sidebar
    Public Enum KnownFolder
        Contacts
        Desktop
        Documents
        Downloads
        Favorites
        Links
        Music
        Pictures
        SavedGames
        SavedSearches
        Videos
    End Enum
End Namespace
