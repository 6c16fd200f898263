' A tray icon and its context menu that control the sidebar windows. Most items forward to methods
' on the default Form1 instance. The Performance item toggles RestartTimes, and the Reminder item
' opens Scheduler modally. Other items start external processes. A left click on the tray icon
' opens the same menu that a right click does.
Imports System.Reflection

Namespace Gadget1
Public Class FWIN

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Form1.SettingsSetShowHide()
    End Sub

    Private Sub CleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanerToolStripMenuItem.Click
        Form1.SearcherVSCleaner()
    End Sub

    Private Sub PerformanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformanceToolStripMenuItem.Click
        ' Toggles the window: a hidden RestartTimes is shown modelessly, and a visible one is
        ' closed.
        If RestartTimes.Visible = False Then
            RestartTimes.Show()
        ElseIf RestartTimes.Visible = True Then
            RestartTimes.Close()
        End If
    End Sub

    Private Sub SearcherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearcherToolStripMenuItem.Click
        Form1.SearcherShowAlone()
    End Sub

    Private Sub ReminderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderToolStripMenuItem.Click
        ' ShowDialog throws if the form is already visible, so it is only called while Scheduler
        ' is hidden; the call blocks until Scheduler closes.
        If Scheduler.Visible = False Then
            Scheduler.ShowDialog()
        End If
    End Sub

    Private Sub RegistryEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistryEditorToolStripMenuItem.Click
        Try
            ' Dispose releases only the Process handle, and regedit keeps running. Any launch
            ' failure is swallowed, so the click then does nothing.
            Diagnostics.Process.Start("regedit").Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Using p As Process = Process.Start("https://updates.example/home/?ref=Check_Updates")
        End Using
    End Sub

    Private Sub ExitW8SidebarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitW8SidebarToolStripMenuItem.Click
        Form1.Close()
    End Sub

    Private Sub MinimizeW8SidebarToTrayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeW8SidebarToTrayToolStripMenuItem.Click
        Form1.MinimizeW8SidebarToTray()
    End Sub

    ''' <summary>
    ''' Relabels the item so the same menu entry restores the window.
    ''' </summary>
    Sub MinimizeChange()
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Maximize W8 Sidebar"
    End Sub

    Sub MaximizeChange()
        Me.MinimizeW8SidebarToTrayToolStripMenuItem.Text = "Minimize W8 Sidebar to Tray"
    End Sub

    Private Sub NotifyIcon1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = MouseButtons.Left Then
            ' NotifyIcon opens its menu only on a right click, so its non-public ShowContextMenu
            ' method is invoked through reflection to give a left click the same behaviour.
            Dim mi As MethodInfo = GetType(NotifyIcon).GetMethod("ShowContextMenu",
                                                                  BindingFlags.Instance Or BindingFlags.NonPublic)
            mi.Invoke(NotifyIcon1, Nothing)
        End If
    End Sub
End Class
End Namespace
