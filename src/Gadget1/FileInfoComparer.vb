' Orders paths by timestamp: each argument's ToString is read as a path and the resulting DateTime
' values are compared, so earlier times sort first.
Imports System.IO

Namespace Gadget1
Public Class FileInfoComparer
    Implements IComparer

    ''' <summary>
    ''' Sorting with this comparer places the least recently written file first.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim FirstFileToCmp As FileInfo = New FileInfo(x.ToString())
        Dim SecondFileToCmp As FileInfo = New FileInfo(y.ToString())
        Return (System.DateTime.Compare(FirstFileToCmp.LastWriteTime, SecondFileToCmp.LastWriteTime))
    End Function

    ''' <summary>
    ''' Outside IComparer, so callers must invoke it directly.
    ''' </summary>
    Public Function CompareDir(ByVal x As Object, ByVal y As Object) As Integer
        Dim FirstFileToCmp As DirectoryInfo = New DirectoryInfo(x.ToString())
        Dim SecondFileToCmp As DirectoryInfo = New DirectoryInfo(y.ToString())
        Return (System.DateTime.Compare(FirstFileToCmp.CreationTime, SecondFileToCmp.CreationTime))
    End Function

End Class
End Namespace
