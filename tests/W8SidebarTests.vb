Imports W8_Sidebar

''' <summary>
''' The W8_Sidebar program, started once as its My.Application starts it, for every test here.
''' </summary>
Public Class W8SidebarFixture
    Public ReadOnly Main As Form1

    ''' <summary>
    ''' The user's Local\Temp is there before the start, as on any machine, so the junk watchers are
    ''' made for it. Under Mono the user folder that the cleaner reads is ApplicationData itself.
    ''' </summary>
    Shared Sub New()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "Local\Temp")
    End Sub

    Public Sub New()
        ' Mono keeps HKEY_LOCAL_MACHINE in a machine-wide folder; this run's goes under its HOME.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "machine"))
        Main = CType(StartProgram(GetType(Form1)), Form1)
        ' FirstFormLoad runs about a second after the form is shown, then the panels are built.
        WaitFor(Function() Main.Visible AndAlso Main.PortPanelCPU.Controls.OfType(Of PanelCPU)().Any(), 20000)
        Pump(3000)
    End Sub
End Class

<CollectionDefinition("W8_Sidebar")>
Public Class W8SidebarCollection
    Implements ICollectionFixture(Of W8SidebarFixture)
End Class

<Collection("W8_Sidebar")>
Public Class W8SidebarStartTests
    Private ReadOnly app As W8SidebarFixture

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub TheSidebarStartsAndShowsItsPanels()
        Dim f As Form1 = app.Main
        Assert.True(f.Visible)
        Run(Sub()
                Assert.True(f.PortPanelCPU.Controls.OfType(Of PanelCPU)().Any())
                Assert.True(f.PanelAllDrives.Controls.OfType(Of PanelDrive)().Any())
                Assert.True(f.PortPanelNet.Controls.OfType(Of PanelInternetSpeed)().Any())
                Assert.True(f.PortPanelAutoShutDown.Controls.OfType(Of PanelPowerCommand)().Any())
            End Sub)
        ' The start creates the program's folder in the user's Documents.
        Assert.True(Directory.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar")))
    End Sub
End Class
