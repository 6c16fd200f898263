Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports OpenHardwareMonitor.Hardware
Imports System.Management
Imports System.Timers
Imports Microsoft.VisualBasic.Devices

Namespace W8_Sidebar
Partial Public Class PanelMainPerformance
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Setting the log-on time also stores it, formatted as "dd-MMM-yyyy HH:mm:ss", in
    ''' mLastShutDownTime.
    ''' </summary>
    Public Property mGetLogOnTime() As Date
        Get
            Return _xmGetLogOnTime
        End Get
        Set(ByVal Value As Date)
            mLastShutDownTime = DateToLongString(Value)
            _xmGetLogOnTime = Value
        End Set
    End Property

    Private Sub LabelCMDProcess_MouseEnter(sender As Object, e As EventArgs) Handles LblRunnProcess.MouseEnter, LabelCMDProcess.MouseEnter
        LabelCMDProcess.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCMDServices_MouseEnter(sender As Object, e As EventArgs) Handles LblRunnService.MouseEnter, LabelCMDServices.MouseEnter
        LabelCMDServices.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdPrograms_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdPrograms.MouseEnter
        LabelCmdPrograms.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdStartUp_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdStartUp.MouseEnter
        LabelCmdStartUp.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdAddStartUp_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdAddStartUp.MouseEnter
        LabelCmdAddStartUp.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdRegEdit_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdRegEdit.MouseEnter
        LabelCmdRegEdit.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdTricks_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdTricks.MouseEnter
        ' While the label reads "Close Windows Tricks", hover does not change its colour.
        If Not LabelCmdTricks.Text = "Close Windows Tricks" Then LabelCmdTricks.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCmdWEI_MouseEnter(sender As Object, e As EventArgs) Handles LabelCmdWEI.MouseEnter
        LabelCmdWEI.ForeColor = Color.Orange
    End Sub

    Private Sub LabelCMDProcess_MouseLeave(sender As Object, e As EventArgs) Handles LblRunnProcess.MouseLeave, LabelCMDProcess.MouseLeave
        LabelCMDProcess.ForeColor = Color.White
    End Sub

    Private Sub LabelCMDServices_MouseLeave(sender As Object, e As EventArgs) Handles LblRunnService.MouseLeave, LabelCMDServices.MouseLeave
        LabelCMDServices.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdPrograms_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdPrograms.MouseLeave
        LabelCmdPrograms.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdStartUp_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdStartUp.MouseLeave
        LabelCmdStartUp.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdAddStartUp_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdAddStartUp.MouseLeave
        LabelCmdAddStartUp.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdRegEdit_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdRegEdit.MouseLeave
        LabelCmdRegEdit.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdTricks_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdTricks.MouseLeave
        ' Same exception as MouseEnter, so the colour set for the close state survives hover.
        If Not LabelCmdTricks.Text = "Close Windows Tricks" Then LabelCmdTricks.ForeColor = Color.White
    End Sub

    Private Sub LabelCmdWEI_MouseLeave(sender As Object, e As EventArgs) Handles LabelCmdWEI.MouseLeave
        LabelCmdWEI.ForeColor = Color.White
    End Sub

    Private Sub LabelCMDProcess_MouseClick(sender As Object, e As MouseEventArgs) Handles LblRunnProcess.MouseClick, LabelCMDProcess.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then SetDGVforRunningProcesses()
    End Sub

    Private Sub LabelCMDServices_MouseClick(sender As Object, e As MouseEventArgs) Handles LblRunnService.MouseClick, LabelCMDServices.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then SetDGVforServices()
    End Sub

    Private Sub LabelCmdPrograms_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdPrograms.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then SetDGVforInstalledPrograms()
    End Sub

    Private Sub LabelCmdStartUp_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdStartUp.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then SetDGVforStartUp()
    End Sub

    Private Sub LabelCmdAddStartUp_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdAddStartUp.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then StartAddNewEntryConstructor()
    End Sub

    Private Sub LabelCmdRegEdit_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdRegEdit.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then OpenRegistryEditor()
    End Sub

    ''' <summary>
    ''' While __warnCheck is set, a click always closes the tricks panel. Otherwise, it toggles by
    ''' the panel's visibility.
    ''' </summary>
    Private Sub LabelCmdTricks_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdTricks.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not __warnCheck Then
                If Not PanelPerfTricks.Visible = True Then
                    OpenTricksPanel()
                Else
                    CloseTricksPanel()
                End If
            Else
                CloseTricksPanel()
            End If
        End If
    End Sub

    Private Sub LabelCmdWEI_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelCmdWEI.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then CheckIfWEIScore()
    End Sub

    Private Sub OpenRegistryEditor()
        Try
            Process.Start("regedit").Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The check boxes first take the machine's current settings while __cbxFirstChecker is off, so
    ''' nothing is written. Clicks after that apply each trick.
    ''' </summary>
    Private Sub OpenTricksPanel()
        __cbxFirstChecker = False
        Try
            IsHibernateOn = (Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Power", "HibernateEnabled", 0) = 1)
            IsNotepadOn = Registry.ClassesRoot.OpenSubKey("*\shell\Open with Notepad") IsNot Nothing
            IsOwnership = Registry.ClassesRoot.OpenSubKey("*\shell\runas") IsNot Nothing
            IsNoInternetWith = (Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoInternetOpenWith", 0) = 1)
            IsUnloadDll = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AlwaysUnloadDLL") IsNot Nothing
            IsNtfsDisable = (Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisable8dot3NameCreation", 0) = 1)
        Catch ex As Exception
        End Try
        __cbxFirstChecker = True
        PanelPerfTricks.Visible = True
        LabelCmdTricks.Text = "Close Windows Tricks"
        LabelCmdTricks.ForeColor = Color.Orange
    End Sub

    Private Sub CloseTricksPanel()
        __cbxFirstChecker = False
        PanelPerfTricks.Visible = False
        LabelCmdTricks.Text = "Windows Tricks"
        LabelCmdTricks.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Each click shows or hides the score panel, reading the scores again before it shows.
    ''' </summary>
    Private Sub CheckIfWEIScore()
        If Not PanelPerfWEI.Visible Then GetWEI()
        PanelPerfWEI.Visible = Not PanelPerfWEI.Visible
    End Sub

    ''' <summary>
    ''' Shows the WinSPR scores of the newest formal WinSAT assessment, names on the left and
    ''' values on the right. Without one, the panel reads "Not Available".
    ''' </summary>
    Private Sub GetWEI()
        Dim wNames As String = ""
        Dim wValues As String = ""
        Try
            Dim wDir As New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\Performance\WinSAT\DataStore")
            Dim wFile As FileInfo = wDir.GetFiles("*Formal.Assessment*.xml").OrderBy(Function(f) f.LastWriteTime).Last
            Dim wSpr As XElement = XDocument.Load(wFile.FullName).Root.Element("WinSPR")
            For Each wItem As String() In {New String() {"Base Score", "SystemScore"}, New String() {"Processor", "CpuScore"}, New String() {"Memory", "MemoryScore"}, _
                                           New String() {"Graphics", "GraphicsScore"}, New String() {"Gaming", "GamingScore"}, New String() {"Hard Disk", "DiskScore"}}
                wNames &= wItem(0) & vbCrLf
                wValues &= wSpr.Element(wItem(1)).Value & vbCrLf
            Next
        Catch ex As Exception
            wNames = "WEI Score" & vbCrLf & "Not Available"
            wValues = ""
        End Try
        LabelWEIData.Text = wNames
        LabelWEIValue.Text = wValues
    End Sub

#Region "On Demand Features Region"

    Private Sub LblResetNotifyArea_MouseClick(sender As Object, e As MouseEventArgs) Handles LblResetNotifyArea.MouseClick
        ClearWindowsIconArea()
    End Sub

    Private Sub LblClearEventsLogs_MouseClick(sender As Object, e As MouseEventArgs) Handles LblClearEventsLogs.MouseClick
        StopClearWindowsEvents()
    End Sub

    ''' <summary>
    ''' Removes the saved tray icon lists. Explorer rebuilds the notification area icons from
    ''' scratch the next time it starts.
    ''' </summary>
    Private Sub ClearWindowsIconArea()
        Try
            Using trayKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Classes\Local Settings\Software\Microsoft\Windows\CurrentVersion\TrayNotify", True)
                trayKey.DeleteValue("IconStreams", False)
                trayKey.DeleteValue("PastIconsStream", False)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears every event log on a background thread. A click while that thread still runs stops
    ''' it instead.
    ''' </summary>
    Private Sub StopClearWindowsEvents()
        If ClearEventsTHR IsNot Nothing AndAlso ClearEventsTHR.IsAlive Then
            ClearEventsTHR.Abort()
        Else
            ClearEventsTHR = New Threading.Thread(Sub()
                                                      Try
                                                          For Each evLog As EventLog In EventLog.GetEventLogs()
                                                              Try
                                                                  evLog.Clear()
                                                              Catch ex As Exception
                                                              End Try
                                                          Next
                                                      Catch ex As Exception
                                                      End Try
                                                  End Sub)
            ClearEventsTHR.IsBackground = True
            ClearEventsTHR.Start()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Double-click acts only in the start-up view. Column 2 is the file path, and "explorer
    ''' /select," opens its folder with the file highlighted. Errors are ignored.
    ''' </summary>
    Private Sub DGVmPerformance_CellContentDoubleClick(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles DGVmPerformance.CellContentDoubleClick
        If e.RowIndex >= 0 Then
            If LabelDisplayWhat.Text.Contains("Start Up Programs : ") Then
                Try
                    Dim fVal As String = Me.DGVmPerformance.Rows(e.RowIndex).Cells(2).Value.ToString
                    Shell("explorer /select," & Chr(34) & fVal & Chr(34), AppWinStyle.NormalFocus, False)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

#Region "Performance DataGridView Events"

    ''' <summary>
    ''' Only headers 0 and 1 sort. sRebootNameOrder toggles between 0 and 1, so clicks alternate
    ''' descending and ascending. Any other value leaves the grid unsorted.
    ''' </summary>
    Private Sub DGVmPerformance_ColumnHeaderMouseClick(sender As Object, e As Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVmPerformance.ColumnHeaderMouseClick
        If DGVmPerformance.Rows.Count > 0 Then
            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then
                Try
                    If sRebootNameOrder = 0 Then
                        Me.DGVmPerformance.Sort(New RowComparer(System.Windows.Forms.SortOrder.Descending))
                        sRebootNameOrder = 1
                    ElseIf sRebootNameOrder = 1 Then
                        Me.DGVmPerformance.Sort(New RowComparer(System.Windows.Forms.SortOrder.Ascending))
                        sRebootNameOrder = 0
                    End If
                    UnSelectDGVRows()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering selects the row under the mouse, and CellMouseLeave deselects it, so the highlight
    ''' follows the pointer.
    ''' </summary>
    Private Sub DGVmPerformance_CellMouseEnter(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles DGVmPerformance.CellMouseEnter
        Me.Select()
        DGVmPerformance.Focus()
        If e.RowIndex >= 0 Then DGVmPerformance.Rows(e.RowIndex).Selected = True
    End Sub

    Private Sub DGVmPerformance_CellMouseLeave(sender As Object, e As Windows.Forms.DataGridViewCellEventArgs) Handles DGVmPerformance.CellMouseLeave
        If e.RowIndex >= 0 Then DGVmPerformance.Rows(e.RowIndex).Selected = False
    End Sub

    ''' <summary>
    ''' Right-click only. The clicked row becomes current, and the context menu is picked from the
    ''' view named in LabelDisplayWhat.
    ''' </summary>
    Private Sub DGVmPerformance_CellMouseUp(sender As Object, e As Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVmPerformance.CellMouseUp
        Dim vrow As Integer = If(e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0, 1, 0)
        If vrow = 1 Then
            Me.DGVmPerformance.Rows(e.RowIndex).Selected = True
            idx = e.RowIndex
            Dim cur As New Point()
            ' ContextMenuStrip.Show(x, y) takes screen coordinates, so the cursor position is used
            ' rather than the cell-relative event position.
            Dim isOk As Long = NativeMethods.GetCursorPos(cur)
            If DGVmPerformance.Rows(e.RowIndex).Selected Then
                ' Column 1 of the clicked row is captured for the menu actions.
                RegKeyToDelete = Me.DGVmPerformance.Rows(idx).Cells(1).Value.ToString
                If LabelDisplayWhat.Text.Contains("Installed Software :") Then
                    ContextMenuStrip2.Show(cur.X, cur.Y)
                ElseIf LabelDisplayWhat.Text.Contains("Start Up Programs :") Then
                    ContextMenuStrip1.Show(cur.X, cur.Y)
                ElseIf LabelDisplayWhat.Text.Contains("Running  Services : ") Then
                    ' Column 5 holds the service state. For states other than Running or Stopped,
                    ' both menu items keep the visibility set on the previous right-click.
                    If Me.DGVmPerformance.Rows(idx).Cells(5).Value.ToString = "Running" Then
                        StopServiceToolStripMenuItem.Visible = True
                        StartServiceToolStripMenuItem.Visible = False
                    ElseIf Me.DGVmPerformance.Rows(idx).Cells(5).Value.ToString = "Stopped" Then
                        StopServiceToolStripMenuItem.Visible = False
                        StartServiceToolStripMenuItem.Visible = True
                    End If
                    ContextMenuStrip3.Show(cur.X, cur.Y)
                ElseIf LabelDisplayWhat.Text.Contains("Running  Processes : ") Then
                    ContextMenuStrip4.Show(cur.X, cur.Y)
                End If
                cur = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' W8_Main_Info is activated first so that the selection and focus calls below act in the
    ''' active form.
    ''' </summary>
    Private Sub DGVmPerformance_MouseEnter(sender As Object, e As EventArgs) Handles DGVmPerformance.MouseEnter
        If Not Form.ActiveForm Is W8_Main_Info Then W8_Main_Info.Activate()
        Me.Select()
        Me.ActiveControl = DGVmPerformance
        DGVmPerformance.Select()
        DGVmPerformance.Focus()
    End Sub

    Private Sub DGVmPerformance_MouseMove(sender As Object, e As MouseEventArgs) Handles DGVmPerformance.MouseMove
        Me.Select()
        DGVmPerformance.Select()
        DGVmPerformance.Focus()
    End Sub

    ''' <summary>
    ''' Column 0 is rewritten with the row's display position when it differs. The numbering
    ''' therefore follows the current sort order, not the stored data. Setting an unchanged number
    ''' would repaint the row again under Mono, and so on without end.
    ''' </summary>
    Private Sub DGVmPerformance_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGVmPerformance.RowPrePaint
        If e.RowIndex >= 0 AndAlso Not Equals(Me.DGVmPerformance.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then Me.DGVmPerformance.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

    ''' <summary>
    ''' Resets sRebootNameOrder to 0, so the next header click sorts descending.
    ''' </summary>
    Private Sub SortDGVsByFirstColumn()
        Me.DGVmPerformance.Sort(New RowComparer(System.Windows.Forms.SortOrder.Ascending))
        UnSelectDGVRows()
        sRebootNameOrder = 0
    End Sub

    ''' <summary>
    ''' RegKeyToDelete is cleared along with the selection, so a key picked before a sort or refresh
    ''' is not reused.
    ''' </summary>
    Private Sub UnSelectDGVRows()
        RegKeyToDelete = Nothing
        Try
            If DGVmPerformance.Rows.Count > 0 Then
                Dim X As Integer
                For X = 0 To DGVmPerformance.Rows.Count - 1
                    If DGVmPerformance.Rows(X).Selected = True Then
                        DGVmPerformance.Rows(X).Selected = False
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds a clockwise rounded outline starting at the top edge. Each corner arc fills an l-by-l
    ''' square, so radius 3 gives 6-by-6 corners.
    ''' </summary>
    Public Function RoundedRectangle(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath()
        Dim l As Integer = radius * 2
        path.AddLine(r.Left + l, r.Top, r.Right - l, r.Top)
        path.AddArc(Rectangle.FromLTRB(r.Right - l, r.Top, r.Right, r.Top + l), -90, 90)
        path.AddLine(r.Right, r.Top + l, r.Right, r.Bottom - l)
        path.AddArc(Rectangle.FromLTRB(r.Right - l, r.Bottom - l, r.Right, r.Bottom), _
            0, 90)
        path.AddLine(r.Right - l, r.Bottom, r.Left + l, r.Bottom)
        path.AddArc(Rectangle.FromLTRB(r.Left, r.Bottom - l, r.Left + l, r.Bottom), _
            90, 90)
        path.AddLine(r.Left, r.Bottom - l, r.Left, r.Top + l)
        path.AddArc(Rectangle.FromLTRB(r.Left, r.Top, r.Left + l, r.Top + l), 180, 90)
        path.CloseFigure()
        Return path
    End Function

    ''' <summary>
    ''' Throws ArgumentNullException for a null graphics. The caller's SmoothingMode is restored
    ''' after drawing.
    ''' </summary>
    Public Sub mDrawRoundedRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal pen As Pen, ByVal radius As Integer)
        If graphics Is Nothing Then Throw New ArgumentNullException("graphics")

        Dim mode As SmoothingMode = graphics.SmoothingMode

        Using path As GraphicsPath = RoundedRectangle(rectangle, radius)
            graphics.DrawPath(pen, path)
        End Using
        graphics.SmoothingMode = mode
    End Sub

    ''' <summary>
    ''' Shrinking width and height by one keeps a 1-pixel pen stroke on the right and bottom edges
    ''' inside the area.
    ''' </summary>
    Public Function GetInnerRectangle(ByVal nx As Rectangle) As Rectangle
        Return New Rectangle(nx.Location.X, nx.Location.Y, nx.Width - 1, nx.Height - 1)
    End Function

    Public Function GetRegionRectangle(ByVal nx As Rectangle) As Rectangle
        Return New Rectangle(nx.Location.X + 1, nx.Location.Y + 1, nx.Width, nx.Height)
    End Function

    ''' <summary>
    ''' Only direct children of PanelPerfTricks are styled. AddHandler adds again on each call, so
    ''' calling this twice doubles every handler.
    ''' </summary>
    Protected Sub AddCBXHandlers()
        For Each item As Control In PanelPerfTricks.Controls
            If TypeOf item Is CheckBox Then
                Dim cbx As CheckBox = CType(item, CheckBox)
                AddHandler cbx.Paint, AddressOf Me.CBX_Paint
                AddHandler cbx.MouseEnter, AddressOf Me.CBX_MouseEnter
                AddHandler cbx.MouseLeave, AddressOf Me.CBX_MouseLeave
                ' The clip region uses a rectangle shifted by one pixel with a radius of 3, giving
                ' the controls rounded corners.
                cbx.Region = New Region(RoundedRectangle(GetRegionRectangle(cbx.ClientRectangle), 3))
            ElseIf TypeOf item Is Label Then
                Dim lbx As Label = CType(item, Label)
                AddHandler lbx.Paint, AddressOf Me.LBX_Paint
                AddHandler lbx.MouseEnter, AddressOf Me.LBX_MouseEnter
                AddHandler lbx.MouseLeave, AddressOf Me.LBX_MouseLeave
                lbx.Region = New Region(RoundedRectangle(GetRegionRectangle(lbx.ClientRectangle), 3))
            End If
        Next
    End Sub

    Private Sub CBX_Paint(sender As Object, e As PaintEventArgs)
        Dim mCbx As CheckBox = DirectCast(sender, CheckBox)
        Dim mRect As Rectangle = GetInnerRectangle(e.ClipRectangle)
        Dim gr As Graphics = e.Graphics
        Using bb As New SolidBrush(Color.DimGray), pn As New Pen(bb, 1)
            mDrawRoundedRectangle(gr, mRect, pn, 5)
            bb.Dispose()
        End Using
    End Sub

    Private Sub LBX_Paint(sender As Object, e As PaintEventArgs)
        Dim mCbx As Label = DirectCast(sender, Label)
        Dim mRect As Rectangle = GetInnerRectangle(e.ClipRectangle)
        Dim gr As Graphics = e.Graphics
        Using bb As New SolidBrush(Color.DimGray), pn As New Pen(bb, 1)
            mDrawRoundedRectangle(gr, mRect, pn, 5)
            bb.Dispose()
        End Using
    End Sub

    Private Sub CBX_MouseEnter(sender As Object, e As EventArgs)
        Dim mCbx As CheckBox = DirectCast(sender, CheckBox)
        mCbx.BackColor = Color.DarkSlateGray
        mCbx.ForeColor = Color.Orange
    End Sub

    Private Sub LBX_MouseEnter(sender As Object, e As EventArgs)
        Dim mCbx As Label = DirectCast(sender, Label)
        mCbx.BackColor = Color.DarkSlateGray
        mCbx.ForeColor = Color.Orange
    End Sub

    ''' <summary>
    ''' The text colour shows the checked state on leave: white when checked, gray when not.
    ''' </summary>
    Private Sub CBX_MouseLeave(sender As Object, e As EventArgs)
        Dim mCbx As CheckBox = DirectCast(sender, CheckBox)
        mCbx.BackColor = Color.Transparent
        If mCbx.Checked = True Then
            mCbx.ForeColor = Color.White
        Else
            mCbx.ForeColor = Color.Gray
        End If
    End Sub

    Private Sub LBX_MouseLeave(sender As Object, e As EventArgs)
        Dim mCbx As Label = DirectCast(sender, Label)
        mCbx.BackColor = Color.Transparent
        mCbx.ForeColor = Color.White
    End Sub

#Region "W8 Sidebar Performance Tricks Panel Functions Region"

    ''' <summary>
    ''' The state flag is always updated. The system change runs only while __cbxFirstChecker is
    ''' set, so setting Checked without it only records the state.
    ''' </summary>
    Private Sub CbxHibernat_CheckedChanged(sender As Object, e As EventArgs) Handles CbxHibernat.CheckedChanged
        IsHibernateOn = CbxHibernat.Checked
        If __cbxFirstChecker Then EnableDisableHibernation()
    End Sub

    Private Sub CbxNotepad_CheckedChanged(sender As Object, e As EventArgs) Handles CbxNotepad.CheckedChanged
        IsNotepadOn = CbxNotepad.Checked
        If __cbxFirstChecker Then SetOpenWithNotepad()
    End Sub

    Private Sub CbxOwnership_CheckedChanged(sender As Object, e As EventArgs) Handles CbxOwnership.CheckedChanged
        IsOwnership = CbxOwnership.Checked
        If __cbxFirstChecker Then SetOwnership()
    End Sub

    Private Sub CbxNoInternet_CheckedChanged(sender As Object, e As EventArgs) Handles CbxNoInternet.CheckedChanged
        IsNoInternetWith = CbxNoInternet.Checked
        If __cbxFirstChecker Then SetNoInternetOpenWith()
    End Sub

    Private Sub CbxUnloadDll_CheckedChanged(sender As Object, e As EventArgs) Handles CbxUnloadDll.CheckedChanged
        IsUnloadDll = CbxUnloadDll.Checked
        If __cbxFirstChecker Then SetAlwaysUnloadDll()
    End Sub

    Private Sub CbxNtfsDisable_CheckedChanged(sender As Object, e As EventArgs) Handles CbxNtfsDisable.CheckedChanged
        IsNtfsDisable = CbxNtfsDisable.Checked
        If __cbxFirstChecker Then SetNtfsDisable()
    End Sub

    ''' <summary>
    ''' Each trick below writes its setting when its box is checked and takes it back when the box is
    ''' cleared. Most need the sidebar to run elevated; a refused write is ignored.
    ''' </summary>
    Private Sub EnableDisableHibernation()
        Try
            Dim psi As New ProcessStartInfo("powercfg.exe", If(IsHibernateOn, "/hibernate on", "/hibernate off"))
            psi.WindowStyle = ProcessWindowStyle.Hidden
            Process.Start(psi).Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetOpenWithNotepad()
        Try
            If IsNotepadOn Then
                Registry.SetValue("HKEY_CLASSES_ROOT\*\shell\Open with Notepad\command", "", "notepad.exe %1")
            Else
                Registry.ClassesRoot.DeleteSubKeyTree("*\shell\Open with Notepad", False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetOwnership()
        Try
            If IsOwnership Then
                Registry.SetValue("HKEY_CLASSES_ROOT\*\shell\runas", "", "Take Ownership")
                Registry.SetValue("HKEY_CLASSES_ROOT\*\shell\runas\command", "", "cmd.exe /c takeown /f ""%1"" && icacls ""%1"" /grant administrators:F")
                Registry.SetValue("HKEY_CLASSES_ROOT\Directory\shell\runas", "", "Take Ownership")
                Registry.SetValue("HKEY_CLASSES_ROOT\Directory\shell\runas\command", "", "cmd.exe /c takeown /f ""%1"" /r /d y && icacls ""%1"" /grant administrators:F /t")
            Else
                Registry.ClassesRoot.DeleteSubKeyTree("*\shell\runas", False)
                Registry.ClassesRoot.DeleteSubKeyTree("Directory\shell\runas", False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetNoInternetOpenWith()
        Try
            Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", "NoInternetOpenWith", If(IsNoInternetWith, 1, 0), RegistryValueKind.DWord)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetAlwaysUnloadDll()
        Try
            If IsUnloadDll Then
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AlwaysUnloadDLL", "", "1")
            Else
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\AlwaysUnloadDLL", False)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetNtfsDisable()
        Try
            Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisable8dot3NameCreation", If(IsNtfsDisable, 1, 0), RegistryValueKind.DWord)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Text that cannot be parsed yields Now instead of an exception.
    ''' </summary>
    Private Function GetStringAsLongDateTime(ByVal sr As String) As DateTime
        Dim xm As DateTime
        Try
            xm = Convert.ToDateTime(sr)
        Catch ex As Exception
            xm = Now
        End Try
        Return xm
    End Function

    Private Function GetLongDateTimeAsString(ByVal sr As String) As String
        Return GetStringAsLongDateTime(sr).ToString("dd-MMM-yyyy HH:mm:ss")
    End Function

    ''' <summary>
    ''' Formatting and parsing back through "dd-MMM-yyyy HH:mm:ss" truncates to whole seconds. This
    ''' keeps boot times comparable with the other second-precision values.
    ''' </summary>
    Private Function GetDateAsLongDate(ByVal dt As DateTime) As DateTime
        Return Convert.ToDateTime(Convert.ToDateTime(dt).ToString("dd-MMM-yyyy HH:mm:ss"))
    End Function

    Private Function DateToLongString(ByVal mStr As Date) As String
        Dim xStr As String
        Try
            xStr = mStr.ToString("dd-MMM-yyyy HH:mm:ss")
        Catch ex As Exception
            xStr = Now
        End Try
        Return xStr
    End Function

    ''' <summary>
    ''' Reads the ShutdownTime registry value as an 8-byte FILETIME and converts it to local time.
    ''' It throws if the key or value is absent. BootRebootTimes catches that.
    ''' </summary>
    Public Function GetLastSystemShutdown() As DateTime
        Dim tDate As DateTime
        Dim BinaryValue As Byte()
        Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey("System\CurrentControlSet\Control\Windows")
            BinaryValue = DirectCast(Key.GetValue("ShutdownTime"), Byte())
        End Using
        Dim longValue As Long = BitConverter.ToInt64(BinaryValue, 0)
        tDate = DateTime.FromFileTime(longValue)
        ' Rebuilding the value through the long date and time strings drops fractions of a second.
        ' Parsing uses the current culture, the same culture that formatted it.
        Dim sDate As String = Convert.ToDateTime(tDate).ToLongDateString
        Dim sTime As String = Convert.ToDateTime(tDate).ToLongTimeString
        Return Convert.ToDateTime(sDate & " " & sTime)
    End Function

    ''' <summary>
    ''' Folds the day part of a TimeSpan string into hours. For example, "1.02:30:15" gives 24 + 2 =
    ''' 26 and returns "26:30:15". Only the text between the first and second dot is kept after the
    ''' hours, so a fraction after the seconds is dropped. The text after the first dot must start
    ''' with two hour digits. A string with no dot is returned unchanged.
    ''' </summary>
    Public Function DaysToHours(ByVal dy As String) As String
        If dy.Contains(".") Then
            Dim lval As String = dy.Split(".")(0)
            Dim fval As Integer = lval.Trim(".")
            Dim tval As String = dy.Split(".")(1).Trim
            Dim hr As Integer = tval.Substring(0, 2)
            Dim m_d As String = tval.Substring(2)
            Dim k_d As String = (hr + (24 * fval)).ToString
            Return k_d & m_d
        Else
            Return dy
        End If
    End Function

    ''' <summary>
    ''' Returns fDat minus ldate. The result is negative when fDat is the earlier time.
    ''' </summary>
    Private Function GetStartTimeSpan(ByVal fDat As DateTime, ByVal ldate As DateTime) As TimeSpan
        Dim MyTimeSpan As TimeSpan
        MyTimeSpan = fDat - ldate
        Return MyTimeSpan
    End Function

    ''' <summary>
    ''' Fills the last-command, boot, log-on and shutdown fields, then the durations between them.
    ''' Every step sits in one Try. The first exception stops all later assignments silently, so
    ''' those fields keep their previous values.
    ''' </summary>
    Public Sub BootRebootTimes()
        Dim xVal As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\" & "Restart.txt"
        Try
            If File.Exists(xVal) Then
                Dim XFILE As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(xVal)
                ' A file of five bytes or fewer is treated as having no recorded command.
                If XFILE.Length > 5 Then
                    Dim crp As String = System.IO.File.ReadLines(xVal).First
                    If Not crp = "" Then
                        ' An unparseable first line does not fail here. GetStringAsLongDateTime
                        ' falls back to the current time.
                        mLastShutDownCmd = GetLongDateTimeAsString(crp)
                    Else
                        mLastShutDownCmd = "Not Available"
                    End If
                Else
                    mLastShutDownCmd = "Not Available"
                End If
                XFILE = Nothing
            Else
                mLastShutDownCmd = "Not Available"
            End If
            Dim xstOs As New System.Management.SelectQuery("SELECT LastBootUpTime FROM Win32_OperatingSystem WHERE Primary='true'")
            Dim xSearcher As New System.Management.ManagementObjectSearcher(xstOs)
            For Each res As Management.ManagementObject In xSearcher.Get
                ' LastBootUpTime arrives as a WMI DMTF string, so it needs
                ' ManagementDateTimeConverter rather than a plain date parse.
                Dim dat As System.DateTime = System.Management.ManagementDateTimeConverter.ToDateTime(res.Properties("LastBootUpTime").Value.ToString)
                mGetBootTime = GetDateAsLongDate(dat)
                dat = Nothing
                res.Dispose()
            Next
            xSearcher.Dispose()
            ' The log-on time is the creation time of the first "dwm" process. If no such process
            ' exists, indexing the empty array throws and the remaining steps are skipped.
            Dim dwmProcess() As Process = Process.GetProcessesByName("dwm")
            Dim mSelect As String = "select CreationDate from Win32_Process where ProcessId='" & dwmProcess(0).Id & "'"
            Dim searchProcess As New ManagementObjectSearcher("root\cimv2", mSelect)
            ' ElementAtOrDefault gives Nothing when WMI returns no row, and indexing that throws
            ' into the Catch below.
            Dim [cDate] As Object = CType(searchProcess.Get().Cast(Of Object)().ElementAtOrDefault(0), ManagementObject)("CreationDate")
            mLastLogOnTime = ManagementDateTimeConverter.ToDateTime(CStr([cDate])).ToString("dd-MMM-yyyy HH:mm:ss")
            searchProcess.Dispose()
            mGetShutDownTime = GetLastSystemShutdown()
            ' The spans are first minus second. Log-on lasted is log-on minus boot. Shutdown is
            ' the registry shutdown time minus mSavedShutDown. Boot is boot minus shutdown.
            ' Restart is log-on minus mSavedShutDown.
            Dim xlg As TimeSpan = GetStartTimeSpan(mGetLogOnTime, mGetBootTime)
            mLastedLogOn = xlg.ToString
            Dim xsh As TimeSpan = GetStartTimeSpan(mGetShutDownTime, mSavedShutDown)
            Dim xbo As TimeSpan = GetStartTimeSpan(mGetBootTime, mGetShutDownTime)
            Dim xrt As TimeSpan = GetStartTimeSpan(mGetLogOnTime, mSavedShutDown)
            ' Shutdown, boot and restart durations are only shown when Restart.txt supplied a
            ' last-shutdown command.
            If Not mLastShutDownCmd = "Not Available" Then
                ' Each span string has its day part folded into hours, so "1.02:30:15" is shown as
                ' "26:30:15". mLastedLogOn above keeps the plain TimeSpan format.
                mLastedShutDown = DaysToHours(xsh.ToString)
                mLastedBoot = DaysToHours(xbo.ToString)
                mLastedRestart = DaysToHours(xrt.ToString)
            Else
                mLastedShutDown = "Not Available"
                mLastedBoot = "Not Available"
                mLastedRestart = "Not Available"
            End If
            xstOs = Nothing
            xSearcher = Nothing
            searchProcess = Nothing
            dwmProcess = Nothing
            mSelect = Nothing
            [cDate] = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The title and value labels are highlighted together. On leave, the title goes back to
    ''' Gainsboro and the value to White.
    ''' </summary>
    Private Sub MarkLBLMouseOver(ByVal _flbl As Label, ByVal _slbl As Label, ByVal _xmrk As Boolean)
        If _xmrk = True Then
            _flbl.BackColor = Color.DarkSlateGray
            _slbl.BackColor = Color.DarkSlateGray
            _flbl.ForeColor = Color.Orange
            _slbl.ForeColor = Color.Orange
        Else
            _flbl.BackColor = Color.Transparent
            _slbl.BackColor = Color.Transparent
            _flbl.ForeColor = Color.Gainsboro
            _slbl.ForeColor = Color.White
        End If
    End Sub

    Private Sub Label1title_MouseEnter(sender As Object, e As EventArgs) Handles LblLastShutdownCmd.MouseEnter, Label1title.MouseEnter
        MarkLBLMouseOver(Label1title, LblLastShutdownCmd, True)
    End Sub

    Private Sub Label1title_MouseLeave(sender As Object, e As EventArgs) Handles LblLastShutdownCmd.MouseLeave, Label1title.MouseLeave
        MarkLBLMouseOver(Label1title, LblLastShutdownCmd, False)
    End Sub

    Private Sub Label2title_MouseEnter(sender As Object, e As EventArgs) Handles LblLastShtd.MouseEnter, Label2title.MouseEnter
        MarkLBLMouseOver(Label2title, LblLastShtd, True)
    End Sub

    Private Sub Label2title_MouseLeave(sender As Object, e As EventArgs) Handles LblLastShtd.MouseLeave, Label2title.MouseLeave
        MarkLBLMouseOver(Label2title, LblLastShtd, False)
    End Sub

    Private Sub Label3title_MouseEnter(sender As Object, e As EventArgs) Handles LblLastBootUp.MouseEnter, Label3title.MouseEnter
        MarkLBLMouseOver(Label3title, LblLastBootUp, True)
    End Sub

    Private Sub Label3title_MouseLeave(sender As Object, e As EventArgs) Handles LblLastBootUp.MouseLeave, Label3title.MouseLeave
        MarkLBLMouseOver(Label3title, LblLastBootUp, False)
    End Sub

    Private Sub Label4title_MouseEnter(sender As Object, e As EventArgs) Handles LblLastLogOn.MouseEnter, Label4title.MouseEnter
        MarkLBLMouseOver(Label4title, LblLastLogOn, True)
    End Sub

    Private Sub Label4title_MouseLeave(sender As Object, e As EventArgs) Handles LblLastLogOn.MouseLeave, Label4title.MouseLeave
        MarkLBLMouseOver(Label4title, LblLastLogOn, False)
    End Sub

    Private Sub Label5title_MouseEnter(sender As Object, e As EventArgs) Handles LblShutdownLasted.MouseEnter, Label5title.MouseEnter
        MarkLBLMouseOver(Label5title, LblShutdownLasted, True)
    End Sub

    Private Sub Label5title_MouseLeave(sender As Object, e As EventArgs) Handles LblShutdownLasted.MouseLeave, Label5title.MouseLeave
        MarkLBLMouseOver(Label5title, LblShutdownLasted, False)
    End Sub

    Private Sub Label6title_MouseEnter(sender As Object, e As EventArgs) Handles LblBootLasted.MouseEnter, Label6title.MouseEnter
        MarkLBLMouseOver(Label6title, LblBootLasted, True)
    End Sub

    Private Sub Label6title_MouseLeave(sender As Object, e As EventArgs) Handles LblBootLasted.MouseLeave, Label6title.MouseLeave
        MarkLBLMouseOver(Label6title, LblBootLasted, False)
    End Sub

    Private Sub Label7title_MouseEnter(sender As Object, e As EventArgs) Handles LblLogOnLasted.MouseEnter, Label7title.MouseEnter
        MarkLBLMouseOver(Label7title, LblLogOnLasted, True)
    End Sub

    Private Sub Label7title_MouseLeave(sender As Object, e As EventArgs) Handles LblLogOnLasted.MouseLeave, Label7title.MouseLeave
        MarkLBLMouseOver(Label7title, LblLogOnLasted, False)
    End Sub

    Private Sub Label8title_MouseEnter(sender As Object, e As EventArgs) Handles LblRestartLasted.MouseEnter, Label8title.MouseEnter
        MarkLBLMouseOver(Label8title, LblRestartLasted, True)
    End Sub

    Private Sub Label8title_MouseLeave(sender As Object, e As EventArgs) Handles LblRestartLasted.MouseLeave, Label8title.MouseLeave
        MarkLBLMouseOver(Label8title, LblRestartLasted, False)
    End Sub

End Class
End Namespace
