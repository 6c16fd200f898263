Imports Gadget1

''' <summary>
''' The Settings form: start mode, desktop refresh, network adapter and the shutdown timer
''' saved to their files and read back, and the start-elevated logon task.
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1SettingsTests
    Private ReadOnly app As Gadget1Fixture

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
    End Sub

    ''' <summary>The tray menu's Settings entry opens or, saving, closes the form; returns it open.</summary>
    Private Function ToggleSettings() As Settings
        Dim s As Settings = Nothing
        Run(Sub()
                ' The hibernation check that ends the toggle is powrprof's, which Mono lacks.
                Assert.Throws(Of DllNotFoundException)(Sub() DefaultOf(Of FWIN)().SettingsToolStripMenuItem.PerformClick())
                s = CType(Application.OpenForms("Settings"), Settings)
            End Sub)
        Return s
    End Function

    <Fact>
    Public Sub SettingsAreSavedReadBackAndTheElevatedStartRegistersItsLogonTask()
        Dim docs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar")
        Dim task As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "TaskScheduler", "W8 Sidebar")
        Dim firstLine = Function(f As String) File.ReadLines(Path.Combine(docs, f)).First()
        Dim m As Gadget1.Form1 = app.Main
        Dim adapter As String = Nothing
        File.Delete(task)

        Dim s As Settings = ToggleSettings()
        Run(Sub()
                Assert.True(s.Visible)
                Assert.Equal(m.TopMost, s.TopMost)
                Assert.Equal(m.Top, s.Top)
                Assert.True(s.Right = m.Left - 5 OrElse s.Left = m.Right + 5)
                Assert.False(s.CheckBox6.Checked OrElse s.CheckBox7.Checked)
                s.CheckBox7.Checked = True
                s.CheckBox8.Checked = True
                s.ComboBox2.SelectedItem = "5"
                s.ComboBox1.SelectedIndex = 0
                adapter = s.ComboBox1.Text
                s.CheckBox1.Checked = True
                s.CheckBox5.Checked = True
                s.DateTimePicker1.Value = Date.Today.AddHours(3)
            End Sub)
        Assert.Null(ToggleSettings())
        Assert.Equal("Start=2", firstLine("Settings.txt"))
        Assert.Equal("Refresh=5", firstLine("Refresh.txt"))
        Assert.Equal(adapter, firstLine("NetAdapter Settings"))
        Assert.Equal("03:00(shutdown)-repeat", firstLine("Shutdown Settings"))
        Assert.True(File.Exists(Path.Combine(docs, "ADMIN.txt")))
        Assert.True(WaitFor(Function() m.Label47.Text = "03:00" AndAlso m.Label56.Text = "Repeat", 5000))
        Run(Sub() Assert.True(m.Timer35.Enabled AndAlso m.Timer35.Interval = 5 * 60000))

        ' The next start registers the logon task that starts the sidebar elevated.
        Run(Sub() FilesFoldersCreation.CreateAllFilesAndFolders())
        Assert.Contains("Trigger=TASK_TRIGGER_LOGON", File.ReadAllLines(task))
        Assert.Contains("RunLevel=TASK_RUNLEVEL_HIGHEST", File.ReadAllLines(task))

        ' Opened again, the form shows what was saved; leaving Start=2 and the timers undoes them.
        s = ToggleSettings()
        Run(Sub()
                Assert.True(s.CheckBox7.Checked AndAlso s.CheckBox8.Checked AndAlso s.CheckBox1.Checked AndAlso s.CheckBox5.Checked)
                Assert.Equal("5", s.ComboBox2.SelectedItem)
                Assert.Equal(adapter, s.Label4.Text)
                Assert.Equal("03:00", s.DateTimePicker1.Value.ToString("HH:mm"))
                s.CheckBox7.Checked = False
                s.CheckBox8.Checked = False
                s.CheckBox1.Checked = False
            End Sub)
        ToggleSettings()
        Assert.Equal("Start=0", firstLine("Settings.txt"))
        Assert.Equal("Refresh=0", firstLine("Refresh.txt"))
        Assert.Equal("none", firstLine("Shutdown Settings"))
        Assert.True(WaitFor(Function() m.Label47.Text = "--:--:--", 5000))
        Run(Sub() FilesFoldersCreation.CreateAllFilesAndFolders())
        Assert.False(File.Exists(task))
        Assert.False(File.Exists(Path.Combine(docs, "Elevated.txt")))
    End Sub
End Class
