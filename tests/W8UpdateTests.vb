Imports System.IO.Compression
Imports System.Reflection
Imports W8_Sidebar

''' <summary>
''' The About tab and updates, against an update server on this machine: the served tool that
''' stubs/UpdateServer uses (python3 -m http.server), serving a changelog and a package.
''' </summary>
<Collection("W8_Sidebar")>
Public Class W8UpdateTests
    Private ReadOnly app As W8SidebarFixture
    Private ReadOnly docs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar")
    Private Const Changelog As String = "W8 Sidebar - Changelog ""2.0.0.0""_____________________" & vbLf & "v.2.0.0.0 - the new release"

    Public Sub New(ByVal fixture As W8SidebarFixture)
        app = fixture
    End Sub

    ''' <summary>Serves the folder over HTTP on a free local port until disposed.</summary>
    Friend Shared Function Serve(ByVal folder As String, ByRef url As String) As Process
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        url = "http://localhost:" & port
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server " & port & " --bind 127.0.0.1 --directory """ & folder & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        For i = 1 To 50
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return server
    End Function

    <Fact>
    Public Sub TheAboutTabFindsTheNewVersionThenDownloadsAndUnzipsIt()
        Dim site As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "update site")
        Directory.CreateDirectory(Path.Combine(site, "package"))
        File.WriteAllText(Path.Combine(site, "changelog.txt"), Changelog)
        File.WriteAllText(Path.Combine(site, "package", "Readme.txt"), "W8 Sidebar 2.0.0.0")
        ZipFile.CreateFromDirectory(Path.Combine(site, "package"), Path.Combine(site, "package.zip"))
        ' The installed copy in Documents is this build.
        File.Copy(GetType(Form1).Assembly.Location, Path.Combine(docs, "W8 Sidebar.exe"), True)
        Dim url As String = Nothing
        Dim info As W8_Main_Info = Nothing
        Dim was As String() = {Form1.UpdateServer, Form1.ChangeLogStr, Form1.DownLinkStr}
        Using server As Process = Serve(site, url)
            Try
                Form1.UpdateServer = url
                Form1.ChangeLogStr = url & "/changelog.txt"
                Form1.DownLinkStr = url & "/package.zip"
                W8_Main_Info.NetABTAV = ""
                Run(Sub()
                        app.Main.AboutToolStripMenuItem.PerformClick()
                        info = CType(Application.OpenForms("W8_Main_Info"), W8_Main_Info)
                    End Sub)
                WaitFor(Function() info.LabelABTLastAvailableVersion.Text = "A new version of W8 Sidebar is ready (v.2.0.0.0)", 15000)
                Run(Sub() Assert.Equal("A new version of W8 Sidebar is ready (v.2.0.0.0)", info.LabelABTLastAvailableVersion.Text))
                Run(Sub() Assert.Equal(Changelog, info.RTBABTNewVersLog.Text.Replace(vbCrLf, vbLf)))

                ' The package holds no W8 Sidebar.exe, so the update stops before it would copy and
                ' start the new program and close this one.
                Run(Sub() Click(info.LabelABTDownAndInst))
                Run(Sub() Assert.True(app.Main.Visible))
                Dim upd As String = Path.Combine(docs, "Updates", "W8 Sidebar v.2.0.0.0")
                Assert.True(File.Exists(Path.Combine(upd, "W8 Sidebar.zip")))
                Assert.Equal("W8 Sidebar 2.0.0.0", File.ReadAllText(Path.Combine(upd, "Readme.txt")))
            Finally
                server.Kill()
                Form1.UpdateServer = was(0) : Form1.ChangeLogStr = was(1) : Form1.DownLinkStr = was(2)
                File.Delete(Path.Combine(docs, "TMPEXE.txt"))
                File.Delete(Path.Combine(docs, "W8 Sidebar.exe"))
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Versions are compared part by part; a file without a version counts as 0.
    ''' </summary>
    <Fact>
    Public Sub ANewVersionMustBeHigherThanTheFilesVersion()
        Dim exe As String = GetType(Form1).Assembly.Location
        Assert.True(CompareFilesVersions.CheckIfNewVersionBiggerThanOld("1.0.0.1", exe))
        Assert.True(CompareFilesVersions.CheckIfNewVersionBiggerThanOld("2.0", exe))
        Assert.False(CompareFilesVersions.CheckIfNewVersionBiggerThanOld("1.0.0.0", exe))
        Assert.False(CompareFilesVersions.CheckIfNewVersionBiggerThanOld("0.9.9.9", exe))
        Assert.True(CompareFilesVersions.CheckIfNewVersionBiggerThanOld("0.0.0.1", Path.Combine(docs, "no such file.exe")))
    End Sub
End Class
