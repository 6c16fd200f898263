Imports System.IO

Namespace W8_Sidebar
''' <summary>
''' Deletes a file or folder through the shell (SHFileOperation), with no confirmation. JFileErraser
''' falls back to it when a managed delete throws. A failure throws too, so the caller leaves its
''' counters as they are.
''' </summary>
Public NotInheritable Class FileOperationAPIWrapper
    Private Const FO_DELETE As Integer = 3
    Private Const FOF_SILENT As Short = &H4
    Private Const FOF_NOCONFIRMATION As Short = &H10
    Private Const FOF_ALLOWUNDO As Short = &H40
    Private Const FOF_NOERRORUI As Short = &H400

    Private Sub New()
    End Sub

    ''' <summary>
    ''' FOF_ALLOWUNDO sends the path to the recycle bin instead of deleting it. Errors are shown.
    ''' </summary>
    Public Shared Sub MoveToRecycleBin(ByVal path As String)
        Delete(path, FOF_ALLOWUNDO Or FOF_NOCONFIRMATION Or FOF_SILENT)
    End Sub

    ''' <summary>
    ''' Deletes permanently and shows nothing, not even errors.
    ''' </summary>
    Public Shared Sub DeleteCompletelySilent(ByVal path As String)
        Delete(path, FOF_NOCONFIRMATION Or FOF_SILENT Or FOF_NOERRORUI)
    End Sub

    Private Shared Sub Delete(ByVal path As String, ByVal flags As Short)
        Dim fileOp As New NativeMethods.SHFILEOPSTRUCT
        fileOp.wFunc = FO_DELETE
        ' The marshaller ends the string with one null; the second ends the list of paths.
        fileOp.pFrom = path & vbNullChar
        fileOp.fFlags = flags
        Dim result As Integer = NativeMethods.SHFileOperation(fileOp)
        If result <> 0 Then
            Throw New IOException("SHFileOperation failed with code " & result & " for " & path)
        End If
    End Sub
End Class
End Namespace
