Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Net.NetworkInformation
Imports System.Diagnostics
Imports System.Management
Imports Microsoft.Win32
Imports System.Xml.Serialization
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports System.Security
Imports System.Security.Permissions
Imports System.ServiceProcess

Namespace W8_Sidebar
Partial Public Class PanelMainPerformance
    Inherits System.Windows.Forms.UserControl

    Private mAddNewStartUpForm As AddStartUp
    Private Shared ServRegDGV As System.Threading.Thread
    Private _mbakColor As Color

#Region "TimerEvents"

    Private Delegate Sub GetSoftDATEBckCall(ByRef input As String)
    Private Delegate Sub InstalledSoftFullClbck(ByRef aSoft As String, ByRef bSoft As String, ByRef CSoft As String, ByRef DSoft As String, ByRef EGSoft As String, ByRef FHSoft As String)
    Private Delegate Sub ProcessFullClbck(ByVal aP As String, ByVal bP As String)
    Private Delegate Sub ProcessMissingDescClbck(ByVal aP As String)
    Private Delegate Sub ServClbck(ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal f As String)
    Private Delegate Sub SetDGVOrderCall()
    Private Delegate Sub SetDGVSelectionCall()

    ''' <summary>
    ''' Every second: the processes running now, and the services counted when the services list
    ''' was last filled, as running / total.
    ''' </summary>
    Private Sub TimerProcServ_Tick(sender As Object, e As EventArgs) Handles TimerProcServ.Tick
        LblRunnProcess.Text = Process.GetProcesses().Length.ToString
        LblRunnService.Text = runningServicesCounter.ToString & " / " & totalServicesCounter.ToString
    End Sub

#End Region


#Region "SortFunction"

    ''' <summary>
    ''' Orders grid rows by column 1, then by column 0 when column 1 ties. SortOrder.None keeps the
    ''' ascending order.
    ''' </summary>
    Private Class RowComparer
        Implements System.Collections.IComparer

        Private sortOrderModifier As Integer = 1
        Private Sub New()
        End Sub 'New

        Public Sub New(sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub 'New


        Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            Dim CompareResult As Integer = [String].Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())

            If CompareResult = 0 Then
                CompareResult = [String].Compare(DataGridViewRow1.Cells(0).Value.ToString(), DataGridViewRow2.Cells(0).Value.ToString())
            End If

            ' Multiplying by -1 reverses the order for a descending sort and keeps the tie-break
            ' on column 0.
            Return CompareResult * sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders service rows by column 5, then by column 1 when column 5 ties.
    ''' </summary>
    Private Class ServicesRowComparer
        Implements System.Collections.IComparer

        Private sortOrderModifier As Integer = 1

        Public Sub New(sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub 'New


        Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            Dim CompareResult As Integer = [String].Compare(DataGridViewRow1.Cells(5).Value.ToString(), DataGridViewRow2.Cells(5).Value.ToString())

            If CompareResult = 0 Then
                CompareResult = [String].Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())
            End If

            Return CompareResult * sortOrderModifier
        End Function
    End Class

#End Region

    ''' <summary>
    ''' Returns an empty string when the row or cell index is out of range or the cell value is
    ''' Nothing. Callers test for that with IsNullOrWhiteSpace.
    ''' </summary>
    Private Function GetUnInstallerString(_xr As Integer, _yc As Integer) As String
        Try
            Return DGVmPerformance.Rows(_xr).Cells(_yc).Value.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub StopServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopServiceToolStripMenuItem.Click
        Dim ServiceName As String = GetUnInstallerString(idx, 1)
        If Not String.IsNullOrWhiteSpace(ServiceName) Then
            ' Waits up to 3000 ms for the Stopped state. The grid reloads even if the service did
            ' not stop in time.
            StopService(ServiceName, 3000)
            SetDGVforServices() 'Update data grid view
        End If
    End Sub

    'Needs elevated permission
    <PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")> _
    Public Sub StopService(serviceName As String, timeoutMilliseconds As Integer)
        Dim service As New ServiceController(serviceName)
        Try
            Dim timeout As TimeSpan = TimeSpan.FromMilliseconds(timeoutMilliseconds)
            service.Stop()
            ' WaitForStatus throws when the timeout runs out. The empty Catch swallows that along
            ' with any Stop failure, so the caller gets no result.
            service.WaitForStatus(ServiceControllerStatus.Stopped, timeout)
        Catch
        End Try
        ' Runs after the Try block, so the controller is released on failure too.
        service.Dispose()
    End Sub

    Private Sub StartServiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartServiceToolStripMenuItem.Click
        Dim ServiceName As String = DGVmPerformance.Rows(idx).Cells(1).Value.ToString
        StartService(ServiceName, 1000)
        SetDGVforServices() 'Update data grid view
    End Sub

    'Needs elevated permission
    <PermissionSetAttribute(SecurityAction.Demand, Name:="FullTrust")> _
    Public Sub StartService(serviceName As String, timeoutMilliseconds As Integer)
        Dim service As New ServiceController(serviceName)
        Try
            Dim timeout As TimeSpan = TimeSpan.FromMilliseconds(timeoutMilliseconds)
            service.Start()
            ' Start and timeout errors are swallowed as in StopService. The wait here is only 1000
            ' ms.
            service.WaitForStatus(ServiceControllerStatus.Running, timeout)
        Catch
        End Try
        service.Dispose()
    End Sub

    Private Sub StopProcessKillToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopProcessKillToolStripMenuItem.Click
        StopKillProcessTM()
    End Sub

    Private Sub StopKillProcessTM()
        Dim pname As String = GetUnInstallerString(idx, 1)
        If Not String.IsNullOrWhiteSpace(pname) Then
            Dim processes As Process() = Process.GetProcesses()
            Try
                For Each p As Process In processes
                    ' Ends every process that has this name, not just one. An exception from Kill
                    ' leaves the loop and skips the grid reload.
                    If p.ProcessName = pname Then
                        p.Kill()
                    End If
                Next
                SetDGVforRunningProcesses()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the selected program's uninstall command (column 5) and waits for it, then reads the
    ''' list again from the registry, not from SecondDGV, so that an uninstalled program is gone.
    ''' </summary>
    Private Sub UninstallProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UninstallProgramToolStripMenuItem.Click
        Dim unInstString As String = GetUnInstallerString(idx, 5)
        If Not String.IsNullOrWhiteSpace(unInstString) Then
            Try
                Shell(unInstString, AppWinStyle.NormalFocus, True)
            Catch ex As Exception
            End Try
            SecondDGV.Clear()
            SetDGVforInstalledPrograms()
        End If
    End Sub

    Private Sub LaunchRegEditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LaunchRegEditToolStripMenuItem.Click
        OpenRegistryEditorAt(GetUnInstallerString(idx, 6))
    End Sub

    ''' <summary>
    ''' Column 1 holds the start-up item's name and column 3 where it starts from: a Run value is
    ''' deleted from its key, a StartUp folder file from its folder. The list is then read again.
    ''' </summary>
    Private Sub DisableItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableItemToolStripMenuItem.Click
        Dim itemName As String = GetUnInstallerString(idx, 1)
        Dim itemPlace As String = GetUnInstallerString(idx, 3)
        If Not String.IsNullOrWhiteSpace(itemName) Then
            Try
                If itemPlace = "StartUp Folder" Then
                    My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & itemName)
                ElseIf itemPlace = "StartUp Folder All Users" Then
                    My.Computer.FileSystem.DeleteFile("C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\" & itemName)
                Else
                    Dim runKeyName As String = GetStartUpRunKey(itemPlace)
                    Dim runRoot As RegistryKey = If(runKeyName.StartsWith("HKEY_CURRENT_USER"), Registry.CurrentUser, Registry.LocalMachine)
                    Using runKey As RegistryKey = runRoot.OpenSubKey(runKeyName.Substring(runKeyName.IndexOf("\") + 1), True)
                        runKey.DeleteValue(itemName)
                    End Using
                End If
            Catch ex As Exception
            End Try
            SetDGVforStartUp()
        End If
    End Sub

    Private Sub OpenRegistryEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenRegistryEditorToolStripMenuItem.Click
        OpenRegistryEditorAt(GetStartUpRunKey(GetUnInstallerString(idx, 3)))
    End Sub

    ''' <summary>
    ''' The Run key that a start-up row's location (column 3) names, as PopulateRegStartup reads
    ''' it; "" for the StartUp folders.
    ''' </summary>
    Private Function GetStartUpRunKey(_place As String) As String
        Select Case _place
            Case "HKEY Local Machine\...\Run"
                Return "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
            Case "HKEY Local Machine Node\...\Run"
                Return "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run"
            Case "HKEY Current User\...\Run"
                Return "HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Regedit reopens at the key stored in its LastKey value, so that is written first. Without a
    ''' key, LastKey stays as it was.
    ''' </summary>
    Private Sub OpenRegistryEditorAt(_regKey As String)
        Try
            If Not String.IsNullOrWhiteSpace(_regKey) Then Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Applets\Regedit", "LastKey", _regKey)
        Catch ex As Exception
        End Try
        OpenRegistryEditor()
    End Sub

#Region "AddNewEntry"

    Public ReadOnly Property GetParentPoint As Point
        Get
            Dim mfLoc As Point = Me.ParentForm.Bounds.Location
            ' Offsets the dialog from the parent form's top-left corner. For example, a form at
            ' (100, 50) gives (450, 250). ParentForm must not be Nothing here.
            Dim _rloc As New Point(mfLoc.X + 350, mfLoc.Y + 200)
            Return _rloc
        End Get
    End Property

    Private Sub StartAddNewEntryConstructor()
        mAddNewStartUpForm = New AddStartUp(GetParentPoint, _mbakColor)
        ' The handler is attached before ShowDialog, which blocks until the dialog closes.
        AddHandler mAddNewStartUpForm.FormClosing, AddressOf AddFrm_closing
        mAddNewStartUpForm.ShowDialog()
    End Sub

    Private Sub AddFrm_closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        If FormAddStartUpCloseChecker Then
            ' The reload is deferred to a background thread instead of running inside FormClosing.
            PrepareWaitToCloseAddStartUp()
        Else
            RemoveAddStartUpCloseHandler()
        End If
    End Sub

    Public Sub PrepareWaitToCloseAddStartUp()
        Dim mwThread As New Thread(New ThreadStart(AddressOf WaitToCloseAddStartUp))
        mwThread.IsBackground = True
        mwThread.Start()
    End Sub

    Private Sub WaitToCloseAddStartUp()
        ' The 200 ms pause lets FormClosing return and the dialog close before the startup grid
        ' reloads on the UI thread through Invoke.
        Threading.Thread.Sleep(200)
        Try
            If Me.InvokeRequired Then
                Dim d As New MethodInvoker(AddressOf CloseAddStartUpForm)
                Me.Invoke(d)
            Else
                CloseAddStartUpForm()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub CloseAddStartUpForm()
        RemoveAddStartUpCloseHandler()
        SetDGVforStartUp()
    End Sub

    Private Sub RemoveAddStartUpCloseHandler()
        Try
            ' RemoveHandler on a Nothing form throws, and the Catch absorbs it. That makes a
            ' second call harmless.
            RemoveHandler mAddNewStartUpForm.FormClosing, AddressOf AddFrm_closing
            If Not mAddNewStartUpForm Is Nothing Then
                mAddNewStartUpForm = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub PerformanceThreadsClose()

        Try 'Get software data in DGV
            ' Only a thread in the Running state is stopped. One that is sleeping, waiting or not
            ' started is left alone. A Nothing thread throws into its own Catch, so the other two
            ' blocks still run.
            If InstSoftDGV.ThreadState = Threading.ThreadState.Running Then
                InstSoftDGV.Interrupt()
                InstSoftDGV.Abort()
                InstSoftDGV = Nothing
            End If
        Catch ex As Exception
        End Try

        Try 'Get process data in DGV
            If ProcRegDGV.ThreadState = Threading.ThreadState.Running Then
                ProcRegDGV.Interrupt()
                ProcRegDGV.Abort()
                ProcRegDGV = Nothing
            End If
        Catch ex As Exception
        End Try

        Try 'Get services data in DGV
            If ServRegDGV.ThreadState = Threading.ThreadState.Running Then
                ServRegDGV.Interrupt()
                ServRegDGV.Abort()
                ServRegDGV = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub

    Public Sub DoOnDisposal()
        ' Threads and timers are stopped before the grid and list are cleared. Because SecondDGV
        ' is shared, clearing it affects every instance.
        PerformanceThreadsClose()
        TimerProgress.Stop()
        TimerProcServ.Stop()
        DGVmPerformance.Rows.Clear()
        SecondDGV.Clear()
        SecondDGV.TrimExcess()
    End Sub


End Class
End Namespace
