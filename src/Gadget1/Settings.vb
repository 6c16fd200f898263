Imports System.IO

Namespace Gadget1
''' <summary>
''' The sidebar's settings: the automatic shutdown, restart, hibernation or sleep (CheckBox1 to 4,
''' DateTimePicker1, CheckBox5 to repeat it daily), starting with Windows (CheckBox6 Start=1,
''' CheckBox7 Start=2), the desktop refresh (CheckBox8, ComboBox2 minutes) and the network adapter
''' (ComboBox1, Label4). Form1.SettingsSetShowHide fills it on opening; on closing Form1 saves the
''' adapter and Settings.txt, then clicks Button2.
''' </summary>
Public Class Settings

    ''' <summary>
    ''' Keeps the form beside the sidebar: on its left, or on its right when the screen edge is too
    ''' near.
    ''' </summary>
    Public Sub SetMyLocation()
        Dim x As Integer = Form1.Left - Me.Width - 5
        If x < 0 Then x = Form1.Right + 5
        Me.Location = New Point(x, Form1.Top)
    End Sub

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each adap As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ComboBox1.Items.Add(adap.Description)
        Next
        ' The refresh boxes and the time follow what is running, so Button2 applies it unchanged.
        If Form1.Timer35.Enabled Then
            CheckBox8.CheckState = CheckState.Checked
            ComboBox2.SelectedItem = (Form1.Timer35.Interval \ 60000).ToString
        End If
        Form1.dtres()
        TopMost = Form1.TopMost
        SetMyLocation()
    End Sub

    ''' <summary>
    ''' The four actions and the two start modes each exclude one another.
    ''' </summary>
    Private Sub PowerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged
        If CType(sender, CheckBox).Checked Then
            For Each cb As CheckBox In New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4}
                If cb IsNot sender Then cb.Checked = False
            Next
        End If
    End Sub

    Private Sub StartCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged, CheckBox7.CheckedChanged
        If CheckBox6.Checked And CheckBox7.Checked Then
            If sender Is CheckBox6 Then CheckBox7.Checked = False Else CheckBox6.Checked = False
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Label4.Text = ComboBox1.Text
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveAutoShutdown()
        ApplyRefresh()
        ApplyStartWithWindows()
        ' Form1 has saved Label4's adapter; the speed counters take it from there.
        Form1.GetNetworkInterface()
    End Sub

    ''' <summary>
    ''' Writes the schedule line that SetBackShutDownTimers reads, e.g. "22:30(shutdown)-repeat",
    ''' or "none" with no action checked, and has Form1 load it.
    ''' </summary>
    Private Sub SaveAutoShutdown()
        Dim action As String = ""
        If CheckBox1.Checked Then
            action = "(shutdown)"
        ElseIf CheckBox2.Checked Then
            action = "(restart)"
        ElseIf CheckBox3.Checked Then
            action = "(hibernate)"
        ElseIf CheckBox4.Checked Then
            action = "(sleep)"
        End If
        Try
            Using sw As New StreamWriter(Form1.note, False)
                If action = "" Then
                    sw.WriteLine("none")
                Else
                    sw.WriteLine(DateTimePicker1.Value.ToString("HH:mm") & action & If(CheckBox5.Checked, "-repeat", "-once"))
                End If
            End Using
        Catch ex As Exception
        End Try
        Form1.RestoreTimers()
    End Sub

    ''' <summary>
    ''' Refreshes the desktop every ComboBox2 minutes while CheckBox8 is checked, and saves the
    ''' choice in Refresh.txt for the next start.
    ''' </summary>
    Private Sub ApplyRefresh()
        Dim minutes As Integer = 0
        If CheckBox8.Checked And ComboBox2.SelectedItem IsNot Nothing Then minutes = CInt(ComboBox2.SelectedItem)
        If minutes > 0 Then
            Form1.Timer35.Interval = minutes * 60000
            Form1.Timer35.Start()
        Else
            Form1.Timer35.Stop()
        End If
        Try
            Using sw As New StreamWriter(Form1.rfrsh, False)
                sw.WriteLine("Refresh=" & minutes.ToString)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Start=1 puts a "W8 Sidebar" shortcut to this program in the Startup folder. Start=2 leaves
    ''' ADMIN.txt, with which the next start registers the elevated logon task (TskSchdCrt); leaving
    ''' Start=2 turns it into Elevated.txt, with which the next start deletes that task.
    ''' </summary>
    Private Sub ApplyStartWithWindows()
        Dim lnk As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\W8 Sidebar.lnk"
        Dim adminFile As String = Form1.thePath & "\ADMIN.txt"
        Try
            If CheckBox6.Checked Then
                Dim shortc As IWshRuntimeLibrary.IWshShortcut = New IWshRuntimeLibrary.WshShell().CreateShortcut(lnk)
                shortc.TargetPath = Process.GetCurrentProcess().MainModule.FileName
                shortc.Save()
            ElseIf File.Exists(lnk) Then
                File.Delete(lnk)
            End If
            If CheckBox7.Checked Then
                If Not File.Exists(adminFile) Then File.Create(adminFile).Dispose()
            ElseIf File.Exists(adminFile) Then
                File.Delete(adminFile)
                File.Create(Form1.thePath & "\Elevated.txt").Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
