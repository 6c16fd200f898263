' Reads the first processor's name string and clock speed from the registry and writes them into
' Form1 when constructed. The full name, trimmed of its last word, goes to readValue, the MHz
' value goes to rVal, and the first word goes to LabelPlatformName. The name is read once and
' reused for both.
Imports System.Management

Namespace W8_Sidebar
Public Class GetCompInfos

    Public Sub New()
        Dim proc_str As String = RetriveProcessorName()
        Form1.readValue = proc_str
        Form1.rVal = RetriveFrequency()
        Form1.LabelPlatformName.Text = GetShortProcName(proc_str)
    End Sub

    Private Function RetriveProcessorName() As String
        Dim name As String = ""
        Dim resname As String = ""
        Try
            name = My.Computer.Registry.GetValue( _
         "HKEY_LOCAL_MACHINE\Hardware\DESCRIPTION\System\CentralProcessor\0", _
         "ProcessorNameString", _
         "").ToString()
            ' Cuts from the last space on, e.g. "Brand Model 3.20GHz" becomes "Brand Model"; a
            ' name with no space makes Substring throw, so the catch yields "".
            resname = name.Substring(0, name.LastIndexOf(" "))
            Return resname
        Catch ex As Exception
            resname = ""
            Return resname
        Finally
            name = Nothing

        End Try
    End Function

    Private Function GetShortProcName(ByVal proc_Name As String) As String

        Try
            ' With no space, IndexOf gives -1 and Substring throws, so the whole name is returned,
            ' including "".
            Return proc_Name.Substring(0, proc_Name.IndexOf(" "))
        Catch ex As Exception
            Return proc_Name
        End Try

    End Function

    Private Function RetriveFrequency() As Integer
        Dim strfreq As String = Nothing

        Try
            strfreq = My.Computer.Registry.GetValue( _
             "HKEY_LOCAL_MACHINE\Hardware\DESCRIPTION\System\CentralProcessor\0", _
             "~MHz", _
             "").ToString()
            ' A missing value comes back as "", which CInt rejects, so the catch returns 0.
            Dim proc_infos As Integer = CInt(strfreq)
            Return proc_infos
        Catch ex As Exception
            Dim mhz As Integer = 0
            Return mhz
        Finally
            strfreq = Nothing
        End Try

    End Function

    Private Function RetriveMemoryCapacity() As Integer
        Dim mem_inf As Integer = 0
        Try
            Dim pm As ULong = My.Computer.Info.TotalPhysicalMemory
            ' Bytes become rounded decimal megabytes, e.g. 8,000,000,000 gives 8000; any failure
            ' leaves 0.
            Dim integer_part As Integer = CInt(Math.Round(pm / 1000000, 0))
            mem_inf = integer_part

        Catch ex As Exception

        End Try

        Return mem_inf

    End Function

End Class

End Namespace
