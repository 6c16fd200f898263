' Compares file versions read from executables' version resources, using System.Version ordering.
' CompareFileVersions requires a strictly greater version and matching FileDescription strings.
' CheckIfNewVersionBiggerThanOld compares a version string against a file's version. An unreadable
' file version becomes 0.0, so it never counts as newer.
Imports System
Imports System.IO

Namespace W8_Sidebar
''' <summary>Compare 2 files but use only the one dll.file.version.</summary>
Public NotInheritable Class CompareFilesVersions
    Private Sub New()
    End Sub
    ''' <summary>Compare 2 files but use only the one dll.file.version.</summary>
    Public Shared Function CheckIfNeedNewVersion(myfilePath As String, defaultPath As String) As Boolean
        Return CompareFileVersions(myfilePath, defaultPath)
    End Function
    ''' <summary>Compare only the ProductVersion/FileVersion of each file.</summary>
    Private Shared Function CompareFileVersions(myfilePath As String, defaultPath As String) As Boolean
        Dim VersionOfMyFile As Version = GetFileVersionValue(myfilePath)
        Dim VersionOfDefaultFile As Version = GetFileVersionValue(defaultPath)
        Dim namesAreSame As Boolean = GetFileDescription(myfilePath, defaultPath)
        ' True only if both hold; e.g. 1.2.10 versus 1.2.9 is greater because components compare
        ' numerically.
        Select Case VersionOfMyFile > VersionOfDefaultFile AndAlso namesAreSame
            Case True : Return True
            Case False : Return False
        End Select
    End Function
    Public Shared Function CheckIfNewVersionBiggerThanOld(newvers As String, myvers As String) As Boolean
        ' Throws if newvers is not a version of two to four numeric parts; callers must catch
        ' this.
        Dim VersionOfNewFile As Version = System.Version.Parse(newvers)
        Dim VersionOfMyFile As Version = GetFileVersionValue(myvers)
        Select Case VersionOfNewFile > VersionOfMyFile
            Case True : Return True
            Case False : Return False
        End Select
    End Function
    ''' <summary>Convert any string like 1.2.3 into 123 as integer.</summary>
    Private Shared Function CheckVersionAsInteger(mVersion As String) As Integer
        ' Digits are concatenated, so 1.2.10 gives 1210 and 1.3.0 gives 130; the result does not
        ' preserve version order.
        CheckVersionAsInteger = CInt(mVersion.Replace(".", String.Empty))
    End Function
    ''' <summary>Read the file version and convert it like 1.2.3 into 123 as integer.</summary>
    Private Shared Function GetFileVersion(filePath As String) As Integer
        Dim VersionOfFile As Integer = 0
        Try
            ' Any failure leaves 0.
            VersionOfFile = CheckVersionAsInteger(System.Version.Parse(FileVersionInfo.GetVersionInfo(filePath).FileVersion).ToString)
        Catch ex As Exception
        End Try
        Return VersionOfFile
    End Function
    ''' <summary>Read the file version; any failure returns 0.0, which compares as older.</summary>
    Private Shared Function GetFileVersionValue(filePath As String) As Version
        Try
            Return System.Version.Parse(FileVersionInfo.GetVersionInfo(filePath).FileVersion)
        Catch ex As Exception
            Return New Version()
        End Try
    End Function
    Private Shared Function GetFileDescription(myfilePath As String, defaultPath As String) As Boolean
        Dim productNameMyFile As String = FileVersionInfo.GetVersionInfo(myfilePath).FileDescription
        Dim productNameDefaultFile As String = FileVersionInfo.GetVersionInfo(defaultPath).FileDescription
        ' Culture-sensitive, case-sensitive comparison; two Nothing descriptions count as equal.
        If String.Compare(productNameMyFile, productNameDefaultFile) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
End Namespace
