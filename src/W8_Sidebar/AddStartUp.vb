' A dialog form that registers an executable to run at logon. The entry goes either as a value
' under one of three registry Run keys or as a .lnk shortcut in the per-user or all-users Startup
' folder. Button3 browses for an .exe and fills the path and name boxes. Button1 checks that both
' are filled and then calls one writer, chosen by the combo box text. Button2 cancels. Each writer
' that succeeds waits half a second and closes through RecheckStartUpEntries, setting a flag on
' PanelMainPerformance to True, while cancel sets it to False. The registry writers share
' WriteToRegistry, which reports failure through its return value and the sException field.
Imports System
Imports Microsoft.Win32
Imports IWshRuntimeLibrary
Imports System.IO

Namespace W8_Sidebar
Class AddStartUp

    ''' <summary>
    ''' Holds the message of the last exception caught in WriteToRegistry; WriteToHKLM and
    ''' WriteToHKCU show it when the write returns False.
    ''' </summary>
    Dim sException As String
    ''' <summary>
    ''' WriteToRegistry sets this to the root key for the requested hive, and the value stays from
    ''' one call to the next.
    ''' </summary>
    Dim objParentKey As Microsoft.Win32.RegistryKey


    ''' <summary>
    ''' Places the form at the given point and sets its colour from the given value; the form and
    ''' all three buttons get the same background resource.
    ''' </summary>
    Public Sub New(_mPoint As System.Drawing.Point, _mbCol As System.Drawing.Color)
        MyBase.New()
        InitializeComponent()
        Me.Location = New Drawing.Point(_mPoint)
        Me.BackgroundImage = My.Resources.background
        Me.BackColor = _mbCol
        Button1.BackgroundImage = My.Resources.background
        Button2.BackgroundImage = My.Resources.background
        Button3.BackgroundImage = My.Resources.background

    End Sub


    Private Sub AddStartUp_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Preselects the first location so Button1 has a location string to compare.
        ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Common exit for every successful write: it sets the PanelMainPerformance flag to True before
    ''' closing, where Button2 sets it to False.
    ''' </summary>
    Private Sub RecheckStartUpEntries()
        PanelMainPerformance.FormAddStartUpCloseChecker = True
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Panel1.Select()
    End Sub

    ''' <summary>
    ''' Both the name (TextBox1) and the path (TextBox2) must hold non-whitespace text; otherwise
    ''' Button1 does nothing and shows no message.
    ''' </summary>
    Private Function CheckIfReadyToExecute() As Boolean
        If String.IsNullOrWhiteSpace(TextBox1.Text) OrElse String.IsNullOrWhiteSpace(TextBox2.Text) Then
            Return False
        End If
        Return True
    End Function

    Private Sub TextBox2_Click(sender As System.Object, e As System.EventArgs) Handles TextBox2.Click
        ' Clicking the path box hands focus straight to Panel1, so focus does not stay in the box.
        Panel1.Select()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If CheckIfReadyToExecute() = True Then
            ' The combo text is compared exactly against five literal captions; text that matches
            ' none writes nothing and leaves the dialog open.
            Dim _mLocation As String = ComboBox1.SelectedItem.ToString
            If _mLocation = "HKEY Local Machine\...\Run" Then
                WriteToHKLM()
            End If

            If _mLocation = "HKEY Local Machine Node\...\Run" Then
                WriteToHKLMSysWow()
            End If

            If _mLocation = "HKEY Current User\...\Run" Then
                WriteToHKCU()
            End If

            If _mLocation = "StartUp Folder" Then
                WriteToStartup()
            End If
            If _mLocation = "StartUp Folder All Users" Then
                WriteToAllUsers()
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        PanelMainPerformance.FormAddStartUpCloseChecker = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        ' The path is cleared first, so a cancelled browse leaves it empty and Button1 then
        ' refuses to run.
        TextBox2.Text = ""

        ' Starts the browse in the 32-bit Program Files folder when it exists, otherwise in plain
        ' Program Files.
        If (Directory.Exists("C:\Program Files (x86)")) Then
            OpenFileDialog1.InitialDirectory = "C:\Program Files (x86)"
        ElseIf (Not Directory.Exists("C:\Program Files (x86)")) Then
            OpenFileDialog1.InitialDirectory = "C:\Program Files"
        End If
        OpenFileDialog1.Filter = "exe files (*.exe)|*.exe"
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                TextBox2.Text = OpenFileDialog1.FileName
                ' The name defaults to the file name without its extension, e.g. C:\Tools\app.exe
                ' gives the path C:\Tools\app.exe and the name "app".
                TextBox1.Text = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub WriteToHKLM()
        Dim _mName As String = TextBox1.Text
        Dim _mPath As String = TextBox2.Text
        ' The name becomes the value name and the path becomes the value data under the
        ' machine-wide Run key.
        Dim _mRes As Boolean = WriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\Microsoft\Windows\CurrentVersion\Run\", _mName, _mPath)
        If Not _mRes Then
            System.Windows.Forms.MessageBox.Show(sException)
            Exit Sub
        End If
        ' After a successful write, waits half a second on the UI thread before closing.
        Threading.Thread.Sleep(500)
        RecheckStartUpEntries()
    End Sub

    Private Sub WriteToHKLMSysWow()
        Dim _mName As String = TextBox1.Text
        Dim _mPath As String = TextBox2.Text

        Dim _mRes As Boolean
        Try
            ' If this write fails, the entry goes to the plain HKLM Run key instead and the dialog
            ' closes there.
            _mRes = WriteToRegistry(RegistryHive.LocalMachine, "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run\", _mName, _mPath)
        Catch ex As Exception
            WriteToHKLM()
            Exit Sub
        End Try
        If Not _mRes Then
            WriteToHKLM()
            Exit Sub
        End If
        Threading.Thread.Sleep(500)
        RecheckStartUpEntries()
    End Sub

    Private Sub WriteToHKCU()
        Dim _mName As String = TextBox1.Text
        Dim _mPath As String = TextBox2.Text
        ' Same flow as WriteToHKLM, but under the current user's hive, and a failure is shown
        ' rather than retried elsewhere.
        Dim _mRes As Boolean = WriteToRegistry(RegistryHive.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Run\", _mName, _mPath)
        If Not _mRes Then
            System.Windows.Forms.MessageBox.Show(sException)
            Exit Sub
        End If
        Threading.Thread.Sleep(500)
        RecheckStartUpEntries()
    End Sub

    Private Sub WriteToStartup()

        Dim _mName As String = TextBox1.Text
        Dim _mPath As String = TextBox2.Text
        Dim objWSH As IWshRuntimeLibrary.WshShell
        Dim myShortcut As IWshRuntimeLibrary.IWshShortcut
        Dim StartupFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        Try
            objWSH = New WshShell

            ' The shortcut file is <Startup>\<name>.lnk and targets the chosen executable; any
            ' exception from the shell object is shown and the dialog stays open.
            myShortcut = objWSH.CreateShortcut(StartupFolder & "\" & _mName & ".lnk")
            myShortcut.TargetPath = _mPath
            myShortcut.Save()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Exit Sub

        Finally

        End Try
        Threading.Thread.Sleep(500)
        RecheckStartUpEntries()
    End Sub

    Private Sub WriteToAllUsers()
        Dim _mName As String = TextBox1.Text
        Dim _mPath As String = TextBox2.Text
        ' The folder is a fixed path that ends in a backslash, so the name is appended without
        ' adding a separator.
        Dim StartupFolder As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\"
        Dim objWSH As IWshRuntimeLibrary.WshShell
        Dim myShortcut As IWshRuntimeLibrary.IWshShortcut

        Try
            objWSH = New WshShell
            myShortcut = objWSH.CreateShortcut(StartupFolder & _mName & ".lnk")
            myShortcut.TargetPath = _mPath
            myShortcut.Save()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            Exit Sub

        End Try
        Threading.Thread.Sleep(500)
        RecheckStartUpEntries()
    End Sub

    ''' <summary>
    ''' Returns True once the value is set and False on any exception; callers decide whether to
    ''' close the dialog.
    ''' </summary>
    Public Function WriteToRegistry(ByVal ParentKeyHive As Microsoft.Win32.RegistryHive, _
                                  ByVal SubKeyName As System.String, _
                                  ByVal ValueName As System.String, _
                                  ByVal Value As System.Object) _
                                  As Boolean
        Try
            ' Maps the hive value to its root key; a hive not listed leaves objParentKey at its
            ' earlier value, which is Nothing on the first call, and the resulting exception
            ' becomes False below.
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    objParentKey = Microsoft.Win32.Registry.ClassesRoot
                Case Microsoft.Win32.RegistryHive.CurrentConfig
                    objParentKey = Microsoft.Win32.Registry.CurrentConfig
                Case Microsoft.Win32.RegistryHive.CurrentUser
                    objParentKey = Microsoft.Win32.Registry.CurrentUser
                Case RegistryHive.PerformanceData
                    objParentKey = Microsoft.Win32.Registry.PerformanceData
                Case RegistryHive.LocalMachine
                    objParentKey = Microsoft.Win32.Registry.LocalMachine
                Case RegistryHive.DynData
                    objParentKey = Microsoft.Win32.Registry.PerformanceData
                Case RegistryHive.Users
                    objParentKey = Microsoft.Win32.Registry.Users
            End Select

            ' Mono's registry takes "Run\" for another key than "Run"; Windows reads both as one.
            SubKeyName = SubKeyName.TrimEnd("\"c)
            Dim objSubKey As Microsoft.Win32.RegistryKey
            ' Opens the key writable; when it does not exist, CreateSubKey makes it, so a missing
            ' Run key is not an error.
            objSubKey = objParentKey.OpenSubKey(SubKeyName, True)

            If objSubKey Is Nothing Then
                objSubKey = objParentKey.CreateSubKey(SubKeyName)
            End If

            Try
                ' Close sits in Finally so the key handle is released even when SetValue throws;
                ' the outer Catch then turns that exception into False.
                objSubKey.SetValue(ValueName, Value)
            Finally
                objSubKey.Close()
            End Try
            Return True
        Catch ex As System.Exception
            ' Any failure lands here, such as lacking rights to HKLM or a Nothing root key, and
            ' the message is kept for the caller to show.
            sException = ex.Message
            Return False
        End Try
        Return True
    End Function

End Class
End Namespace
