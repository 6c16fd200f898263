Namespace Gadget1
''' <summary>
''' Loads the cleaner choices that Searcher saves in "Cleaner Settings.txt" (the caption of each
''' checked box, one a line) into Form1's flags, without opening the cleaner.
''' </summary>
Public NotInheritable Class TReadCleanerSettingsFromFile

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A flag reads "OKGO" when its caption is a line of the file and "" when it is not. Returns
    ''' False, leaving the flags as they were, when the file can't be read.
    ''' </summary>
    Public Shared Function TRSMain() As Boolean
        Try
            Dim saved As String() = IO.File.ReadAllLines(Form1.settincleaner)
            Form1.clninttemp.Text = If(saved.Contains("Temporary Internet Files"), "OKGO", "")
            Form1.clnhist.Text = If(saved.Contains("History"), "OKGO", "")
            Form1.clncooki.Text = If(saved.Contains("Cookies"), "OKGO", "")
            Form1.clnerr.Text = If(saved.Contains("Error Reports"), "OKGO", "")
            Form1.clnwinlog.Text = If(saved.Contains("Windows Logs"), "OKGO", "")
            Form1.clnwinupdat.Text = If(saved.Contains("Downloaded Windows Updates"), "OKGO", "")
            Form1.clntmp.Text = If(saved.Contains("Temporary  Files"), "OKGO", "")
            Form1.clnclipb.Text = If(saved.Contains("Clear Clipboard"), "OKGO", "")
            Form1.clnrecbin.Text = If(saved.Contains("Empty Recycle Bin"), "OKGO", "")
            If saved.Contains("Delete Files to Recycle Bin") Then Form1.CheckForCHK12() Else Form1.UnCheckCHK12()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
