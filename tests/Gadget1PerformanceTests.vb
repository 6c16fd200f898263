Imports System.Reflection
Imports Microsoft.Win32
Imports Gadget1

''' <summary>
''' Computer Performance (start-up items, AddStartUp, last boot times) and System Information
''' (MySysInfos through TryGetWMIdata).
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1PerformanceTests
    Private ReadOnly app As Gadget1Fixture

    Public Sub New(ByVal fixture As Gadget1Fixture)
        app = fixture
    End Sub

    <Fact>
    Public Sub ComputerPerformanceListsStartUpItemsAddsOneAndShowsTheLastShutdownCommand()
        Const runKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
        Try
            Run(Sub()
                    ' The time Form1 records before it asks Windows to shut down.
                    app.Main.OperationTimers()
                    DefaultOf(Of FWIN)().PerformanceToolStripMenuItem.PerformClick()
                    Dim perf As RestartTimes = CType(Application.OpenForms("RestartTimes"), RestartTimes)
                    Assert.True(perf.Visible)
                    Assert.StartsWith("Last shutdown command :  " & Date.Now.ToString("dd-MMM-yyyy") & " ", perf.Label1.Text)
                    Assert.Matches("^Last boot :  \d\d-\w+-\d{4} \d\d:\d\d:\d\d$", perf.Label2.Text)

                    perf.Button1.PerformClick()
                    Dim add As AddStartUp = CType(Application.OpenForms("AddStartUp"), AddStartUp)
                    add.ComboBox1.SelectedItem = "HKEY Current User\...\Run"
                    add.TextBox1.Text = "G15 item"
                    add.TextBox2.Text = "/usr/bin/g15 --start"
                    add.Button1.PerformClick()
                    Assert.True(add.IsDisposed)
                    Assert.Equal("/usr/bin/g15 --start", Registry.CurrentUser.OpenSubKey(runKey).GetValue("G15 item"))
                    ' AddStartUp has refreshed the list through Button18.
                    Dim rows = perf.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToList()
                    Assert.Contains("G15 item|/usr/bin/g15 --start|HKEY Current User\...\Run", rows)
                    ' The rows are drawn with their style's font.
                    perf.DataGridView1.DrawToBitmap(New Bitmap(perf.DataGridView1.Width, perf.DataGridView1.Height), perf.DataGridView1.ClientRectangle)

                    DefaultOf(Of FWIN)().PerformanceToolStripMenuItem.PerformClick()
                    Assert.True(perf.IsDisposed)
                End Sub)
        Finally
            Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(runKey, True)
                k?.DeleteValue("G15 item", False)
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub SystemInformationRunsEachCategorysQueryAndShowsWhatWmiThrows()
        Dim info As MySysInfos = Nothing
        Dim shown As New Concurrent.ConcurrentQueue(Of String)
        ' Shown from the query's own thread, while its searcher still stands.
        Dim onShown As EventHandler = Sub()
                                          Dim searcher As Object = GetType(W8_Sidebar.TryGetWMIdata).GetField("wmisearcher").GetValue(Nothing)
                                          If searcher IsNot Nothing Then shown.Enqueue(info.errLbl.Text & "|" & CStr(searcher.Query.QueryString))
                                      End Sub
        Dim notHere As String = New NotImplementedException().Message
        ' From the sidebar: no WMI service runs here, so the program says so and opens nothing.
        Dim clicking = Threading.Tasks.Task.Run(Sub() Run(Sub() Raise(app.Main.LabelSysInf, "OnClick", EventArgs.Empty)))
        Dim box As Form = Nothing
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                                     Return box IsNot Nothing
                                                 End Function, 5000))
        Dim said As String = CStr(box.Invoke(Function() box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
        box.Invoke(Sub() box.Close())
        clicking.Wait()
        Assert.Contains("'Windows Management Instrumentation Service'", said)
        ' As the sidebar opens it where the service runs; its Load queries the first category. Its
        ' status boxes are W8_Main_Info's, which the W8_Sidebar program in this process shares: they
        ' are left as they were.
        Dim boxWas As String = Nothing
        Run(Sub()
                Assert.Null(Application.OpenForms("MySysInfos"))
                boxWas = MySysInfos.myprobTxTbox.Text
                KeepPointerOff()
                info = DefaultOf(Of MySysInfos)()
                AddHandler info.errLbl.TextChanged, onShown
                info.Show()
            End Sub)
        ' Closing ends the WMI provider host.
        Dim provider As Process = StartWmiProviderHost()
        Try
            Assert.True(WaitFor(Function() shown.Contains(notHere & "|select * from Win32_MotherboardDevice"), 5000))
            For Each combo As ComboBox In {info.cmbxStorage, info.cmbxMemory, info.cmbxNetwork, info.cmbxSystemInfo, info.cmbxUserAccount, info.cmbxDeveloper}
                Assert.True(WaitFor(Function() info.LabelWait.Text = "OK" AndAlso info.buttonList.All(Function(b) b.Enabled), 5000))
                Run(Sub()
                        info.MainTabControlVertical.SelectedTab = CType(combo.Parent, TabPage)
                        combo.SelectedIndex = 0
                    End Sub)
                Dim query As String = "select * from Win32_" & combo.Items(0).ToString()
                Assert.True(WaitFor(Function() shown.Contains(notHere & "|" & query), 5000), query)
            Next
            Assert.True(WaitFor(Function() info.LabelWait.Text = "OK", 5000))
            Run(Sub() Assert.Empty(info.lstDeveloper.Items))
        Finally
            Run(Sub()
                    RemoveHandler info.errLbl.TextChanged, onShown
                    Raise(app.Main.LabelSysInf, "OnClick", EventArgs.Empty)
                    RemoveHandler MySysInfos.myprobTxTbox.TextChanged, AddressOf info.myprobTxTboxTextChange
                    RemoveHandler MySysInfos.errorTxTbox.TextChanged, AddressOf info.errorTxTboxTextChange
                    MySysInfos.myprobTxTbox.Text = boxWas
                End Sub)
        End Try
        Run(Sub() Assert.True(info.IsDisposed))
        Assert.True(provider.WaitForExit(5000))
    End Sub
End Class
