Imports System.IO

Namespace Gadget1
Partial Public Class Form1

    Public Class AdapterChecked
        ''' <summary>
        ''' The adapter saved in the NetAdapter Settings file (its first line), or "" when there is
        ''' none or the file cannot be read.
        ''' </summary>
        Public Shared Function ReadFileAdapterSettings() As String
            Dim adap As String = Nothing
            Try
                Using sr As New StreamReader(networkadap)
                    adap = sr.ReadLine()
                End Using
            Catch ex As Exception
            End Try
            If String.IsNullOrWhiteSpace(adap) Then Return ""
            Return adap
        End Function
    End Class

End Class
End Namespace
