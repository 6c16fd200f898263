''' <summary>
''' The Gadget1 program, started once as its My.Application starts it, for every test here.
''' </summary>
Public Class Gadget1Fixture
    Public ReadOnly Main As Gadget1.Form1

    Public Sub New()
        Main = CType(StartProgram(GetType(Gadget1.Form1)), Gadget1.Form1)
        WaitFor(Function() Main.Visible AndAlso Main.Label35.Text.StartsWith("RAM: "), 20000)
        ' The start's files and saved timers are made and read back after 2.5 s.
        Pump(3000)
    End Sub
End Class

<CollectionDefinition("Gadget1")>
Public Class Gadget1Collection
    Implements ICollectionFixture(Of Gadget1Fixture)
End Class

<Collection("Gadget1")>
Public Class Gadget1StartTests
    Private ReadOnly app As Gadget1Fixture

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub TheGadgetStartsAndShowsDrivesCpuAndRam()
        Dim f As Gadget1.Form1 = app.Main
        Dim firstDrive As String = DriveInfo.GetDrives().First(Function(d) d.IsReady).Name.TrimEnd("\"c)
        Run(Sub()
                Assert.True(f.Visible)
                ' The first drive slot names this machine's first drive and fills its bar.
                Assert.True(f.Label2.Visible)
                Assert.Equal(firstDrive, f.Label2.Text)
                Assert.InRange(f.SmoothProgressBar1.Value, 1, f.SmoothProgressBar1.Maximum)
                Assert.True(f.SmoothProgressBarCPU1.Visible)
                Assert.StartsWith("RAM: ", f.Label35.Text)
            End Sub)
    End Sub
End Class
