' Code-behind for a start-menu style form. On Load it places the form at the default desktop
' location, sets opacity and control states, and wires label hover colouring across every label
' after Panel2. It also subclasses its own handle so that when a WM_ACTIVATE reports deactivation
' it posts WM_CLOSE to itself. Hovering or clicking the admin-tools label releases that subclass
' before opening AdminTool, and leaving the form re-attaches it. The program grid launches the
' path in column 2 and offers a context menu that removes the row from this grid and from
' W8_Orb.ProgramsDGV, then rewrites the items file.
Imports System.Collections.Generic
Imports System.Linq
Imports System.IO
Imports System.Threading

Namespace Gadget1
Partial Public Class W8Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both hover handlers skip this label by name, so hovering never changes its colour.
    ''' </summary>
    Friend WithEvents LabelXEol As System.Windows.Forms.Label


    Public Shared DirStartMenu As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu"

    ''' <summary>
    ''' Points to the items text file inside the same folder as DirStartMenu, but builds the folder
    ''' string again, so a change to one path must be repeated in the other.
    ''' </summary>
    Public Shared StartMenuTX As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu" & "\StartMenuItems.txt"
 
    Private Shared KnownFolderlst As New List(Of String)
    Private Shared PathGames As String = ""
    Private Shared PathMusic As String = ""
    Private Shared PathPictures As String = ""
    Private Shared PathVideos As String = ""
    Private Shared treeidx As Integer = 0

#Region "ADM_TOOLS"

    ''' <summary>
    ''' Walks the controls in tab order starting after Panel2 until GetNextControl returns Nothing.
    ''' MouseEnter, MouseMove and MouseHover all go to one handler, so the highlight is reapplied
    ''' while the pointer moves. A second call would attach duplicate handlers; Form1_Load calls it
    ''' once.
    ''' </summary>
    Private Sub AddLabMouseEnterHandlers()
        Dim con As Control = GetNextControl(Panel2, True)
        Do While con IsNot Nothing
            If TypeOf con Is Label Then
                AddHandler con.MouseEnter, AddressOf Ctrl_MouseEnter
                AddHandler con.MouseMove, AddressOf Ctrl_MouseEnter
                AddHandler con.MouseHover, AddressOf Ctrl_MouseEnter

            End If
            con = GetNextControl(con, True)
        Loop

    End Sub

    ''' <summary>
    ''' Highlights the hovered label and gives it focus. The colour stays until Ctrl_MouseLeave
    ''' resets it.
    ''' </summary>
    Private Sub Ctrl_MouseEnter(sender As Object, e As EventArgs)
        Dim con As Control
        con = DirectCast(sender, Control)
        If con.Name = "LabelXEol" Then Exit Sub
        con.Select()
        con.ForeColor = Color.DeepSkyBlue

        con.Focus()

    End Sub


    ''' <summary>
    ''' Uses the same tab-order walk as AddLabMouseEnterHandlers, so the same set of labels gets a
    ''' leave handler.
    ''' </summary>
    Private Sub AddLabMouseLeaveHandlers()
        Dim con As Control = GetNextControl(Panel2, True)


        Do While con IsNot Nothing

            If TypeOf con Is Label Then

                AddHandler con.MouseLeave, AddressOf Ctrl_MouseLeave

            End If
            con = GetNextControl(con, True)
        Loop
    End Sub


    ''' <summary>
    ''' Five labels are exempt from the reset to white. LabelUser and LabelDonate get their own
    ''' fixed colours back. LabelXEol, LabelFreeDon and LabelTY keep whatever colour they currently
    ''' have.
    ''' </summary>
    Private Sub Ctrl_MouseLeave(sender As Object, e As EventArgs)
        Dim con As Control
        con = DirectCast(sender, Control)
        If con.Name = "LabelUser" Or con.Name = "LabelXEol" _
            Or con.Name = "LabelDonate" Or con.Name = "LabelFreeDon" _
            Or con.Name = "LabelTY" Then

            If con.Name = "LabelUser" Then
                con.ForeColor = Color.DeepSkyBlue
            ElseIf con.Name = "LabelDonate" Then
                con.ForeColor = Color.DarkCyan
            End If

            Exit Sub
        Else
            con.ForeColor = Color.White
        End If
        

    End Sub
#End Region

#Region "MY_W8_START_LOC"

    ''' <summary>
    ''' Uses the default desktop location from SettLocat. The stored old location is not read here.
    ''' </summary>
    Private Sub W8StartLocation()
        Me.Location = W8StartDefaultDesktopLocation()

    End Sub

    Private Function W8StartReadOldLocation() As Point
        Return SettLocat.SReadOldLocation()


    End Function

    Private Function W8StartDefaultDesktopLocation() As Point
        Return SettLocat.SDefaultDesktopLocation
    End Function

#End Region

    ''' <summary>
    ''' Always gives the single-screen point; the dual-screen calculation is not used on this path.
    ''' </summary>
    Private Function SettMyLocation() As Point

        Return MySingleLoc()


    End Function
    
    Private Function MySingleLoc() As Point

        Return CalculateScreens.SingleScreen()


    End Function

    Private Function MyDualScreenLoc() As Point

        Return CalculateScreens.DualScreen()


    End Function

    ''' <summary>
    ''' Load runs in a fixed order: position, hide the donation panel and Panel3, then gate the
    ''' desktop-start checkbox on W8_Orb.winVers.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        W8StartLocation()

        PanelDonation.Visible = False
       
        Panel3.Visible = False
        Dim chsk As Boolean = CheckCKStartUp()
        Dim desktstart As Boolean
        If Not W8_Orb.winVers Then
            CheckBoxStartFromDesktop.Enabled = False
            Label2.Enabled = False
        ElseIf W8_Orb.winVers Then
            CheckBoxStartFromDesktop.Enabled = True
            Label2.Enabled = True
            desktstart = CheckDesktopMetroStartUp()

        End If
        Dim Mexp As Boolean = TrySetMWExplorer()

        ' The saved transparency goes to both the track bar and the opacity, so it must lie within
        ' the track bar's range or setting Value throws. For example, 85 gives Opacity 0.85.
        Dim tr As Integer = SetTransparency.GetStartMenuTransparency()
        TrackBarTransparency.Value = tr
        Me.Opacity = tr / 100

        Me.LabelUser.Text = Environment.UserName
        SetMyListView()
        AddLabMouseEnterHandlers()
        AddLabMouseLeaveHandlers()
        ChangeForeAndBackColorSettingsLabel()
        ' AddMMClk needs Me.Handle, which already exists during Load.
        AddMMClk()

        HandAding()
        Dim hib As Boolean
        hib = SetHibernateCM()
    End Sub

    ''' <summary>
    ''' Enables or disables the Hibernate menu item from Form1's check. It returns False only when
    ''' the check throws, and then the menu item is left unchanged.
    ''' </summary>
    Public Function SetHibernateCM() As Boolean

        Try
            Dim boo As Boolean = Form1.CheckIfHibernateAllowed()
            If boo = True Then
                HibernateToolStripMenuItem.Enabled = True
                HibernateToolStripMenuItem.Text = "Hibernate"
            ElseIf boo = False Then
                HibernateToolStripMenuItem.Enabled = False
                HibernateToolStripMenuItem.Text = "Hibernate(disabled)"
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Attaching ImageList1 lets TreeView1 node image indexes resolve to images.
    ''' </summary>
    Public Sub SetMyListView()
        TreeView1.ImageList = ImageList1
        TreeView1.Scrollable = True

    End Sub

    ''' <summary>
    ''' Works as a toggle. If AdminTool is hidden, W8Explorer is hidden and the subclass is released
    ''' before AdminTool opens at the single-screen point. If AdminTool is shown, it is hidden.
    ''' </summary>
    Private Sub LabAdmTools_Click(sender As Object, e As EventArgs) Handles LabAdmTools.Click
        If ((AdminTool.Visible = False)) Then
            W8Explorer.Visible = False
            Dim mmpos As Point = SettMyLocation()
            moosMouseHandleClass.ReleaseHandle()
            AdminTool.TryAdminToolLoad(mmpos)
            Return
        End If
        If ((AdminTool.Visible = True)) Then
            AdminTool.Visible = False
            Return
        End If
    End Sub

    ''' <summary>
    ''' Hovering opens AdminTool the same way as a click, but never hides it.
    ''' </summary>
    Private Sub LabAdmTools_MouseEnter(sender As Object, e As EventArgs) Handles LabAdmTools.MouseEnter

        If ((AdminTool.Visible = False)) Then
            W8Explorer.Visible = False
            Dim mmpos As Point = SettMyLocation()
            moosMouseHandleClass.ReleaseHandle()
            AdminTool.TryAdminToolLoad(mmpos)
            Return
        End If
    End Sub
    Private Sub LabAdmTools_MouseLeave(sender As Object, e As EventArgs) Handles LabAdmTools.MouseLeave

    End Sub

    ''' <summary>
    ''' Entering Panel2 or the form itself hides both flyout windows; any error while hiding is
    ''' ignored.
    ''' </summary>
    Private Sub Panel2_MouseEnter(sender As Object, e As EventArgs) Handles Panel2.MouseEnter, MyBase.MouseEnter

        If AdminTool.Visible = True Then
            Try
                AdminTool.Visible = False
            Catch ex As Exception

            End Try
        End If

        If W8Explorer.Visible = True Then
            Try
                W8Explorer.Visible = False
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Jam runs when the window handle is created and UnJam when it is destroyed, so the two are
    ''' paired with the window's lifetime.
    ''' </summary>
    Private Sub Form1_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated

        KeyboardJammer.Jam()

    End Sub
    Private Sub Form1_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed

        KeyboardJammer.UnJam()

    End Sub

    ''' <summary>
    ''' Replaced by a new instance on every AddMMClk call; its CallBackProc event drives the
    ''' close-on-deactivate behaviour.
    ''' </summary>
    Private WithEvents moosMouseHandleClass As W8Start.MouseHandleClass

    ''' <summary>
    ''' Acts only while the form is visible. A WM_ACTIVATE whose WParam is WA_INACTIVE makes it post
    ''' WM_CLOSE to the receiving window. The message is queued rather than sent, so the close runs
    ''' after the current message finishes.
    ''' </summary>
    Private Sub mobjSubclassing_CallBackProc(ByRef m As System.Windows.Forms.Message) Handles moosMouseHandleClass.CallBackProc
        If Me.Visible Then
            If m.Msg = WM_ACTIVATE Then
                Dim wparm As IntPtr = m.WParam
                If wparm.ToInt32() = WA_INACTIVE Then
                    PostMessage(m.HWnd.ToInt32, WM_CLOSE, 0, 0)
                    GC.Collect()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases any previous instance first. On the first call the field is Nothing, and the
    ''' resulting exception is swallowed inside RemoveMMCLK.
    ''' </summary>
    Public Sub AddMMClk()
        RemoveMMCLK()
        Try

            moosMouseHandleClass = New MouseHandleClass(Me.Handle)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemoveMMCLK()

        Try
            moosMouseHandleClass.ReleaseHandle()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Re-attaches the subclass after the pointer leaves the form or Panel2, restoring
    ''' close-on-deactivate after the admin-tools label released it.
    ''' </summary>
    Private Sub W8Start_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave, _
                                                                                    Panel2.MouseLeave
        AddMMClk()

    End Sub


    ''' <summary>
    ''' Focuses the grid on first hover so the row highlight shows. Header cells have RowIndex -1
    ''' and are skipped.
    ''' </summary>
    Private Sub DGVFirstProg_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFirstProg.CellMouseEnter

        If Not DGVFirstProg.Focused Then
            DGVFirstProg.Focus()
            If e.RowIndex >= 0 Then
                DGVFirstProg.Rows(e.RowIndex).Selected = True
            End If
        End If

        If e.RowIndex >= 0 Then
            DGVFirstProg.Rows(e.RowIndex).Selected = True

        End If

    End Sub
    Private Sub DGVFirstProg_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFirstProg.CellMouseLeave
        If e.RowIndex >= 0 Then
            DGVFirstProg.Rows(e.RowIndex).Selected = False

        End If
    End Sub


    ''' <summary>
    ''' A left click launches column 2 of the row and calls AfterCommandClick only if the launch did
    ''' not throw. A right click records the row in ShortCutToDel and shows ContextMenuStrip2 at the
    ''' screen cursor position from GetCursorPos.
    ''' </summary>
    Private Sub DGVFirstProg_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVFirstProg.CellMouseUp
        Dim pth As String
        Dim cursorloc As Point
        If e.Button = System.Windows.Forms.MouseButtons.Left And (e.RowIndex >= 0) Then
            Try
                pth = DGVFirstProg.Rows.Item(e.RowIndex).Cells(2).Value.ToString
                System.Diagnostics.Process.Start(pth).Dispose()
                AfterCommandClick()
            Catch ex As Exception

            End Try
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right And (e.RowIndex >= 0) Then
            DGVFirstProg.Rows(e.RowIndex).Selected = True
            ShortCutToDel = e.RowIndex
            Dim isntx As Long = GetCursorPos(cursorloc)
            If DGVFirstProg.Rows(e.RowIndex).Selected Then
                ContextMenuStrip2.Show(cursorloc.X, cursorloc.Y)
            End If
        End If


    End Sub


    ''' <summary>
    ''' Refreshes the add state and rewrites the items file only when the row removal reported
    ''' success.
    ''' </summary>
    Private Sub RemoveFromStartMenuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveFromStartMenuToolStripMenuItem.Click
        Dim [rem] As Boolean = RemoveSHCTfromDGV(ShortCutToDel)
        If [rem] Then
            EnableDisableShortcutsAdd()

            WriteStartMenuToFile()
        End If

    End Sub

    ''' <summary>
    ''' Removes the same index from W8_Orb.ProgramsDGV and then from DGVFirstProg, which relies on
    ''' both grids keeping rows in the same order. An index out of range makes it return False.
    ''' </summary>
    Private Function RemoveSHCTfromDGV(ByVal INDX As Integer) As Boolean
        Try
            W8_Orb.ProgramsDGV.Rows.RemoveAt(INDX)
            DGVFirstProg.Rows.RemoveAt(INDX)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Calls AfterCommandClick before launching the profile folder, whereas the grid calls it after
    ''' the launch.
    ''' </summary>
    Private Sub LabelUser_MouseClick(sender As Object, e As MouseEventArgs) Handles LabelUser.MouseClick

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Try
                Dim usHomeDir As String = GetHomeDir()
                AfterCommandClick()
                System.Diagnostics.Process.Start(usHomeDir).Dispose()
                usHomeDir = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub LabelDoc_Click(sender As Object, e As EventArgs) Handles LabelDoc.Click
        Try
            Dim usMyDocDir As String = TryObtainDocuDirectory()
            AfterCommandClick()
            System.Diagnostics.Process.Start(usMyDocDir).Dispose()
            usMyDocDir = Nothing
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Produces a library file path. For example, a library folder X gives
    ''' "X\Documents.library-ms". It falls back to the plain Documents path on error.
    ''' </summary>
    Public Function TryObtainDocuDirectory() As String
        Try
            Return (CombineLibraries("Documents"))
        Catch ex As Exception
            Return GetMyDocumentsDir()

        End Try
    End Function

    ''' <summary>
    ''' Any failure in GetLibraryFolder yields the My Documents path instead, whatever library name
    ''' was asked for.
    ''' </summary>
    Private Function CombineLibraries(ByVal dr As String) As String
        Try
            Dim usHlfDir As String = GetLibraryFolder()
            Return usHlfDir + "\" + dr + ".library-ms"
        Catch ex As Exception
            Return GetMyDocumentsDir()

        End Try
    End Function

    ''' <summary>
    ''' Reads USERPROFILE directly and gives Nothing if the variable is not set.
    ''' </summary>
    Public Shared Function GetHomeDir() As String
        Return (Environment.GetEnvironmentVariable("USERPROFILE"))

    End Function

    Public Shared Function GetMyDocumentsDir() As String
        Return (Environment.GetFolderPath(Environment.SpecialFolder.Personal))

    End Function

    ''' <summary>
    ''' Reads the TEMP variable as is, while GetTempDir asks Path.GetTempPath, which returns a path
    ''' with a trailing backslash.
    ''' </summary>
    Public Shared Function GetEnvTempDir() As String
        Return (Environment.GetEnvironmentVariable("TEMP"))

    End Function

    Public Shared Function GetTempDir() As String
        Return (System.IO.Path.GetTempPath())

    End Function


End Class
End Namespace
