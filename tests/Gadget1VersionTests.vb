Imports System.IO.Compression
Imports Gadget1

''' <summary>
''' Version check, changelog, self-update and the page links, against an update server on
''' this machine.
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1VersionTests
    Private ReadOnly app As Gadget1Fixture

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub TheUpdateCheckShowsTheNewVersionsChangelogAndDownloadsAndUnzipsIt()
        Dim docs As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "W8 Sidebar")
        Dim installed As String = Path.Combine(docs, "W8 Sidebar.exe")
        ' The version sits at characters 23 to 52 of the changelog, padded with "_".
        Dim changelog As String = "W8 Sidebar change log: " & """9.9.9.9""".PadRight(30, "_"c) & vbLf & "- G18 change"
        ' The update site: its package's program is no program here, so starting it fails at
        ' Process.Start, the sidebar says so and stays.
        Dim site As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "G18 update site")
        Directory.CreateDirectory(Path.Combine(site, "package"))
        File.WriteAllText(Path.Combine(site, "changelog.txt"), changelog)
        File.WriteAllText(Path.Combine(site, "package", "W8 Sidebar.exe"), "G18 package")
        ZipFile.CreateFromDirectory(Path.Combine(site, "package"), Path.Combine(site, "package.zip"))
        ' The update server, which also stands for the site that the reachability check reaches.
        Dim base As String = Nothing
        Dim server As Process = W8UpdateTests.Serve(site, base)
        Dim oldLog As String = Gadget1.Form1.ChangeLogStr
        Dim oldZip As String = Gadget1.Form1.DownLinkStr
        ' The installed copy whose version the check compares (1.0.0.0).
        File.Copy(GetType(Gadget1.Form1).Assembly.Location, installed, True)
        Try
            Gadget1.Form1.UpdateServer = base
            Gadget1.Form1.ChangeLogStr = base & "/changelog.txt"
            Gadget1.Form1.DownLinkStr = base & "/package.zip"
            Dim vc As Version_Changes = Nothing
            ' The sidebar's hourly check opens the window when the changelog names another version.
            Run(Sub()
                    KeepPointerOff()
                    app.Main.ReFinalizeUpdate()
                End Sub)
            Assert.True(WaitFor(Function()
                                    vc = CType(Application.OpenForms("Version_Changes"), Version_Changes)
                                    Return vc IsNot Nothing AndAlso vc.Button2.Visible
                                End Function, 20000))
            Run(Sub()
                    Assert.Equal("A new version of W8 Sidebar is ready (v.9.9.9.9)", vc.Label4.Text)
                    Assert.Equal("W8 Sidebar version on this computer : v.1.0.0.0", vc.Label2.Text)
                    Assert.EndsWith("- G18 change", vc.RichTextBox3.Text)
                End Sub)
            Dim clicking = Threading.Tasks.Task.Run(Sub() Run(Sub() vc.Button2.PerformClick()))
            Dim box As Form = Nothing
            Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                         box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                                         Return box IsNot Nothing
                                                     End Function, 60000))
            Dim said As String = CStr(box.Invoke(Function() box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)))
            box.Invoke(Sub() box.Close())
            clicking.Wait()
            Assert.Equal("The update could not be started.", said)
            Assert.Equal("G18 package", File.ReadAllText(Path.Combine(docs, "Updates", "W8 Sidebar v.9.9.9.9", "W8 Sidebar.exe")))
            Assert.True(File.Exists(Path.Combine(docs, "TMPEXE.txt")))
            Run(Sub()
                    Assert.True(app.Main.Visible)
                    vc.ThanksButton.PerformClick()
                    Assert.True(vc.PanelPayPal.Visible)
                    ' The pages open through Process.Start, which finds no browser here.
                    For Each link As Button In {vc.ButtonDon2, vc.ButtDonat3, vc.ButtonMaxDonation}
                        link.PerformClick()
                    Next
                    Dim homepage = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Raise(vc.Label6, "OnClick", EventArgs.Empty))
                    Assert.IsType(Of ComponentModel.Win32Exception)(homepage.InnerException)
                    Using msg As W8SidebarMessage = DefaultOf(Of W8SidebarMessage)()
                        Dim page = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Raise(msg.RichTextBox1, "OnLinkClicked", New LinkClickedEventArgs("link")))
                        Assert.IsType(Of ComponentModel.Win32Exception)(page.InnerException)
                    End Using
                    vc.Close()
                End Sub)
        Finally
            Gadget1.Form1.UpdateServer = Nothing
            Gadget1.Form1.ChangeLogStr = oldLog
            Gadget1.Form1.DownLinkStr = oldZip
            server.Kill()
            ' Left behind, these would have the next start replace the installed copy.
            File.Delete(installed)
            File.Delete(Path.Combine(docs, "TMPEXE.txt"))
        End Try
    End Sub
End Class
