' Lets the user register a program to run at logon, either as a named value under a Run registry
' key or as a shortcut in a Startup folder. Browsing for an executable fills in both the path and
' a default name, and the add button stays disabled until both text boxes are non-empty. The add
' button matches the combo box text to one writer. Every writer reads the same two text boxes, and
' on success pauses half a second, clicks Button18 on the RestartTimes form and closes. The
' registry writers share WriteToRegistry, which reports a failure through sException instead of
' throwing.
Imports System.IO
Imports Microsoft.Win32
Imports IWshRuntimeLibrary

Namespace Gadget1
Public Class AddStartUp
    ''' <summary>
    ''' Holds the message of the last failed WriteToRegistry call, which the HKLM and HKCU writers
    ''' show when the call returns False.
    ''' </summary>
    Private sException As String
    ''' <summary>
    ''' Set on every WriteToRegistry call to the root key of the requested hive. Only the opened
    ''' subkey is closed, never this root.
    ''' </summary>
    Private objParentKey As RegistryKey

    Private Sub AddStartUp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starting on the first entry means SelectedItem is set before Button1 can be clicked.
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clearing the path disables Button1 through the TextChanged handler until a file is
        ' picked.
        TextBox2.Text = ""
        ' Prefers the 32-bit program folder when it exists, otherwise falls back to the plain one.
        If (Directory.Exists("C:\Program Files (x86)")) = True Then
            OpenFileDialog1.InitialDirectory = "C:\Program Files (x86)"
        ElseIf (Directory.Exists("C:\Program Files (x86)")) = False Then
            OpenFileDialog1.InitialDirectory = "C:\Program Files"
        End If
        OpenFileDialog1.Filter = "exe files (*.exe)|*.exe"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                TextBox2.Text = OpenFileDialog1.FileName
                ' The default entry name is the file name without folder or extension, so
                ' "C:\Program Files\App\tool.exe" gives "tool".
                TextBox1.Text = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Panel1.Select()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The five branches compare against exact item texts, so any other item text makes the
        ' click do nothing.
        Dim comboBoxContent As String = ComboBox1.SelectedItem.ToString()

        If comboBoxContent = "HKEY Local Machine\...\Run" Then
            WriteToHKLM()
        End If

        If comboBoxContent = "HKEY Local Machine Node\...\Run" Then
            WriteToHKLMSysWow()
        End If

        If comboBoxContent = "HKEY Current User\...\Run" Then
            WriteToHKCU()
        End If

        If comboBoxContent = "StartUp Folder" Then
            WriteToStartup()
        End If

        If comboBoxContent = "StartUp Folder All Users" Then
            WriteToAllUsers()
        End If

    End Sub
    Private Sub WriteToHKLM()
        Dim RegistryOperation As Boolean
        Dim startUpItemName As String = TextBox1.Text
        Dim startUpItemCommand As String = TextBox2.Text
        ' The trailing backslash on the key path is removed inside WriteToRegistry before the key
        ' is opened.
        RegistryOperation = WriteToRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
                    "SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", startUpItemName, startUpItemCommand)
        If Not RegistryOperation Then
            MessageBox.Show(sException)
            Return
        End If
        ' Runs only after a successful write. The Sleep blocks the UI thread for 500 ms before the
        ' other form's button is clicked.
        System.Threading.Thread.Sleep(500)
        RestartTimes.Button18.PerformClick()
        Me.Close()
    End Sub

    Private Sub WriteToHKLMSysWow()
        Dim RegistryOperation As Boolean
        Dim startUpItemName As String = TextBox1.Text
        Dim startUpItemCommand As String = TextBox2.Text
        Try
            ' If this write throws or returns False, the same name and command are written to the
            ' native HKLM Run key instead. Any error message then comes from that second attempt.
            RegistryOperation = WriteToRegistry(Microsoft.Win32.RegistryHive.LocalMachine, _
                    "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run\", startUpItemName, startUpItemCommand)
        Catch ex As Exception
            WriteToHKLM()
            Return
        End Try
        If Not RegistryOperation Then
            WriteToHKLM()
            Return
        End If
        System.Threading.Thread.Sleep(500)
        RestartTimes.Button18.PerformClick()
        Me.Close()
    End Sub

    Private Sub WriteToHKCU()
        Dim RegistryOperation As Boolean
        Dim startUpItemName As String = TextBox1.Text
        Dim startUpItemCommand As String = TextBox2.Text
        RegistryOperation = WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, _
                   "Software\Microsoft\Windows\CurrentVersion\Run\", startUpItemName, startUpItemCommand)
        If Not RegistryOperation Then
            MessageBox.Show(sException)
            Return
        End If
        System.Threading.Thread.Sleep(500)
        RestartTimes.Button18.PerformClick()
        Me.Close()
    End Sub

    Private Sub WriteToStartup()
        Dim startUpItemName As String = TextBox1.Text
        Dim startUpItemCommand As String = TextBox2.Text
        ' Resolves to the current user's Startup folder. The shortcut is named after TextBox1 with
        ' ".lnk" appended, so "tool" becomes "tool.lnk".
        Dim shortCutLocation = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        Try
            Dim WshShell As New WshShell
            ' An existing shortcut with this name is replaced, and an exception such as one from
            ' invalid file name characters is shown while the form stays open.
            Dim Shortcut As WshShortcut = CType(WshShell.CreateShortcut(shortCutLocation & "\" & startUpItemName & ".lnk"), IWshShortcut)
            Shortcut.TargetPath = startUpItemCommand
            Shortcut.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return

        End Try
        System.Threading.Thread.Sleep(500)
        RestartTimes.Button18.PerformClick()
        Me.Close()
    End Sub

    Private Sub WriteToAllUsers()
        Dim startUpItemName As String = TextBox1.Text
        Dim startUpItemCommand As String = TextBox2.Text
        ' This is a fixed all-users Startup path that already ends in a backslash, so the name is
        ' appended with no separator.
        Dim shortCutLocation = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\"
        Try
            Dim WshShell As New WshShell
            Dim Shortcut As WshShortcut = CType(WshShell.CreateShortcut(shortCutLocation & startUpItemName & ".lnk"), IWshShortcut)
            Shortcut.TargetPath = startUpItemCommand
            Shortcut.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return

        End Try
        System.Threading.Thread.Sleep(500)
        RestartTimes.Button18.PerformClick()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Takes a hive, a subkey path, a value name and a value. It returns True after the value is
    ''' set and False with sException filled on any exception, creating the subkey if it is missing.
    ''' </summary>
    Function WriteToRegistry(ByVal ParentKeyHive As Microsoft.Win32.RegistryHive, _
    ByVal SubKeyName As String, ByVal ValueName As String, ByVal Value As Object) As Boolean

        Dim objSubKey As RegistryKey = Nothing
        Try
            ' A hive not listed here leaves objParentKey as it was from the previous call.
            Select Case ParentKeyHive
                Case Microsoft.Win32.RegistryHive.ClassesRoot
                    objParentKey = Microsoft.Win32.Registry.ClassesRoot
                Case Microsoft.Win32.RegistryHive.CurrentConfig
                    objParentKey = Microsoft.Win32.Registry.CurrentConfig
                Case Microsoft.Win32.RegistryHive.CurrentUser
                    objParentKey = Microsoft.Win32.Registry.CurrentUser
                Case Microsoft.Win32.RegistryHive.DynData
                    objParentKey = Microsoft.Win32.Registry.PerformanceData
                Case Microsoft.Win32.RegistryHive.LocalMachine
                    objParentKey = Microsoft.Win32.Registry.LocalMachine
                Case Microsoft.Win32.RegistryHive.PerformanceData
                    objParentKey = Microsoft.Win32.Registry.PerformanceData
                Case Microsoft.Win32.RegistryHive.Users
                    objParentKey = Microsoft.Win32.Registry.Users
            End Select

            ' Mono's registry takes "Run\" for another key than "Run"; Windows reads both as one.
            SubKeyName = SubKeyName.TrimEnd("\"c)
            'Open the SubKeyName
            objSubKey = objParentKey.OpenSubKey(SubKeyName, True)

            'If the SubKey doesn't exists create it.
            If objSubKey Is Nothing Then
                ' CreateSubKey opens the key for writing, so the SetValue that follows works on
                ' both the opened and the created path.
                objSubKey = objParentKey.CreateSubKey(SubKeyName)
            End If

            'Set the value of the SubKey.
            objSubKey.SetValue(ValueName, Value)

            'Return successful.
            WriteToRegistry = True

        Catch ex As System.Exception
            ' Any exception from opening, creating or setting lands here, including a denial of
            ' write access to a LocalMachine key.
            sException = ex.Message

            'Return failure.
            WriteToRegistry = False
        Finally
            ' Runs on both success and failure, so the subkey handle is released even after an
            ' exception.
            If objSubKey IsNot Nothing Then objSubKey.Close()
        End Try

        Return WriteToRegistry
    End Function

    ''' <summary>
    ''' Also handles Button1.EnabledChanged. Setting Enabled raises that event only when the value
    ''' changes, and the second pass computes the same value, so it stops.
    ''' </summary>
    Private Sub Button1_EnabledChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged, Button1.EnabledChanged
        If TextBox1.Text <> "" Then
            If TextBox2.Text <> "" Then
                Button1.Enabled = True
            Else
                Button1.Enabled = False
            End If
        Else
            Button1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking the path box moves focus to Panel1.
    ''' </summary>
    Private Sub TextBox2_Click(sender As Object, e As EventArgs) Handles TextBox2.Click
        Panel1.Select()
    End Sub

End Class
End Namespace
