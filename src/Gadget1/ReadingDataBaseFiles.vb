Imports System.IO

Namespace Gadget1
''' <summary>
''' Reads the W8 Searcher database: W8SearcherDB.db holds one record a line, ",path,last write
''' time,readable size,bytes", and ACN DataBase.db one file or folder name a line for the
''' autocomplete.
''' </summary>
Public NotInheritable Class ReadingDataBaseFiles

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Each line is split at its commas, so field 1 is the path.
    ''' </summary>
    Public Shared Sub rdatbsebas(ByVal st As String, ByVal fulist As List(Of String()))
        Dim ReadADB As New StreamReader(st)
        While ReadADB.Peek() <> -1
            fulist.Add(ReadADB.ReadLine().Split(","c))
        End While
        ReadADB.Close()
    End Sub

    Public Shared Sub rdatautofil(ByVal ast As String, ByVal autolist As List(Of String))
        autolist.AddRange(File.ReadAllLines(ast))
    End Sub

End Class
End Namespace
