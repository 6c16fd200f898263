Namespace Gadget1
''' <summary>
''' Shows the last junk scan again: Searcher's grid gets the rows kept in its backup grid.
''' </summary>
Public NotInheritable Class LoadDGVFilesBackUp

    Private Sub New()
    End Sub

    Public Shared Sub Main()
        FirstLoadDGVFilesBackUp.Main(Searcher.FirstFileListBackUp, Searcher.DataGridView1)
    End Sub

End Class
End Namespace
