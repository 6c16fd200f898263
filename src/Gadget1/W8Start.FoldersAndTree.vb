' Handles the start menu's right-column shortcuts and its program tree. Each shortcut click
' resolves a folder path or command, hides the menu through AfterCommandClick, and starts
' Explorer, a control panel page or the registry editor. TryGetDownloadsFolder also fills the
' shared fields PathVideos, PathPictures, PathMusic and PathGames, which the library fallbacks and
' the Games shortcut read afterwards. A right-click on a tree node stores that node's name, paths
' and parent in fields that the context-menu handlers read later, so those handlers depend on the
' right-click having run first. Pinning adds a row to both start menu grids and rewrites the start
' menu text file. Program lookups scan the comma-separated records in FormFill.TreeBackUpList and
' match field 0 against the node's display text.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Security.Policy
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32

Imports System.Runtime.CompilerServices
Imports Gadget1.W8TaskButton 'Imports for XPM projects
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Namespace Gadget1
'class W8Start start menu contains inclusing Workspace 8 class
''' <summary>
''' Windows 8 style Start Menu
''' </summary>

Partial Public Class W8Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the path to the per-user Libraries folder under roaming application data, and returns
    ''' an empty string if the lookup throws.
    ''' </summary>
    Private Function GetLibraryFolder() As String
        Try

            Dim userDoc = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData.ToString()
            ' This takes the roaming application data folder, for example
            ' C:\Users\x\AppData\Roaming, and the combine then adds Microsoft\Windows\Libraries.
            Dim corden As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            Dim libFolder = "Microsoft\Windows\Libraries"
            Return System.IO.Path.Combine(corden, libFolder)
        Catch ex As Exception
            Return ""

        End Try
    End Function
    'THE SYS FOLDER 

#Region "FOLDER CONSTANT DOWNLOADS ..Just factory folders for the right panel"
    ''' <summary>
    ''' The Downloads path can be empty when no known folder matched, and then Process.Start throws;
    ''' the empty Catch swallows that error, so the click appears to do nothing.
    ''' </summary>
    Private Sub LabelDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelDown.Click
        Try
            Dim ressx As String = TryObtainDownloadsLocation()
            ' AfterCommandClick runs before the start, so the menu is already hidden even when the
            ' launch then fails.
            AfterCommandClick()
            Process.Start(ressx).Dispose()
            ressx = Nothing
        Catch ex As Exception

        End Try

    End Sub
    'first find at least if theses folders exists, otherwise fall back to the home directory
    Public Function TryObtainDownloadsLocation() As String

        ' Only an exception triggers the fallback. An empty result from TryGetDownloadsFolder is
        ' returned as it is, not replaced by the home-directory path.
        Try
            Return TryGetDownloadsFolder()
        Catch ex As Exception
            Dim Home As String = GetHomeDir()
            Return System.IO.Path.Combine(Home, "Downloads")
        End Try
    End Function
    ''' <summary>
    ''' Asks the shell for every value of the KnownFolder enum and collects each resolved path in
    ''' the shared KnownFolderlst. It then classifies the paths by substring: a later match
    ''' overwrites an earlier one, so the last matching path in enum order wins for each category.
    ''' </summary>
    Private Shared Function TryGetDownloadsFolder() As String
        Dim KnownFoldR As String = ""
        ' The list is cleared first so that repeated calls do not pile up duplicate paths.
        KnownFolderlst.Clear()
        Dim isknown As KnownFolder
        Dim folderPath As String
        For Each isknown In [Enum].GetValues(GetType(KnownFolder))
            Try

                ' Folders that do not exist on this machine make the call throw ExternalException.
                ' Such values are skipped and the loop continues with the next one.
                folderPath = KnownFolders.GetPath(isknown)
                KnownFolderlst.Add(folderPath)
            Catch ex As Runtime.InteropServices.ExternalException
            End Try
        Next
        Dim item As String
        For Each item In KnownFolderlst
            ' The tests are plain substring checks, so one path can set several fields. For
            ' example, a path such as C:\Users\x\Music\Videos would set both PathMusic and
            ' PathVideos.
            If item.Contains("Videos") Then
                PathVideos = item
            End If
            If item.Contains("Pictures") Then
                PathPictures = item
            End If
            If item.Contains("Music") Then
                PathMusic = item
            End If
            If item.Contains("Games") Then
                PathGames = item
            End If
            If item.Contains("Downloads") Then
                KnownFoldR = item
            End If
        Next

        ' Returns an empty string when no collected path contains "Downloads".
        Return KnownFoldR
    End Function


#End Region
#Region "RIGHT COLUMN LIBRARIES ALSO KNOWN FOLDERS"
    'GAMES SEARCH FOR PATH
    Private Sub LabelGames_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelGames.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                ' The call is made only for its side effect of refreshing PathGames; its return
                ' value is not needed for the Games folder.
                Dim gz As String = TryGetDownloadsFolder()
                AfterCommandClick()
                ' If no known-folder path contained "Games", PathGames keeps whatever value it
                ' held before, and a start with an empty or stale path is swallowed by the Catch.
                Process.Start(PathGames).Dispose()
                gz = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub LabelMusic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelMusic.Click
        Try
            Dim msc As String = TryGetRealMusicLibrary()
            AfterCommandClick()
            Process.Start(msc).Dispose()
            msc = Nothing
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Tries the library lookup first. If that throws, it re-scans the known folders and returns
    ''' the Music path that the scan cached.
    ''' </summary>
    Public Function TryGetRealMusicLibrary() As String
        Try
            Return CombineLibraries("Music")
        Catch ex As Exception
            Dim no As String = TryGetDownloadsFolder()
            Return PathMusic
        End Try
    End Function

    Private Sub LabelPictures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelPictures.Click
        Try
            Dim pict As String = TryObtPicturesLibrary()
            AfterCommandClick()
            Process.Start(pict).Dispose()
            pict = Nothing
        Catch ex As Exception

        End Try

    End Sub
    'Pictures
    Public Function TryObtPicturesLibrary() As String
        ' Follows the same pattern as the Music lookup: the library result first, then the
        ' Pictures path cached by a fresh known-folder scan.
        Try
            Return CombineLibraries("Pictures")
        Catch ex As Exception
            Dim dpj As String = TryGetDownloadsFolder()
            Return PathPictures
        End Try
    End Function

    Private Sub LabelVideos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelVideos.Click
        Try
            Dim vid As String = TryRealVideosLibrary()
            AfterCommandClick()
            Process.Start(vid).Dispose()
            vid = Nothing

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Follows the same pattern for Videos; the fallback returns PathVideos as it stands after the
    ''' re-scan.
    ''' </summary>
    Public Function TryRealVideosLibrary() As String
        Try
            Return CombineLibraries("Videos")
        Catch ex As Exception
            Dim nx As String = TryGetDownloadsFolder()
            Return PathVideos
        End Try
    End Function
#End Region
    'computer 
    Private Sub LabelComp_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelComp.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                AfterCommandClick()
                ' With Wait set to False, Shell returns as soon as Explorer is started, and the
                ' window opens maximized and focused.
                Shell("explorer.exe """, AppWinStyle.MaximizedFocus, False, -1)
            Catch ex As Exception
            End Try
        End If
    End Sub
    'controlpanel
    Private Sub LabelCtrlPan_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelCtrlPan.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                AfterCommandClick()
                'like this works without any path
                Dim ms As Boolean = ShowControlPanel()
            Catch ex As Exception
            End Try
        End If
    End Sub
    'Method controlpanel
    Public Function ShowControlPanel() As Boolean
        ' The result is True whenever Shell did not throw. It confirms only that rundll32 was
        ' started, not that the panel actually appeared.
        Dim hspc As Boolean = False
        Try
            'System32 just launch form there
            Shell("rundll32 shell32,Control_RunDLL", Microsoft.VisualBasic.AppWinStyle.NormalFocus, False, -1)
            Dim owj As Boolean = (Err.Number = 0)
            hspc = True
        Catch ex As Exception
        End Try
        Return hspc

    End Function
    'Run - THE SYSTEM FOLDER
    ' or open a system folder 
    Private Sub LabelRun_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelRun.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                AfterCommandClick()
                ' The shell::: argument tells Explorer to open the shell folder identified by that
                ' class ID instead of a file-system path.
                Process.Start("explorer.exe ", " shell:::{2559a1f3-21d7-11d4-bdaf-00c04f60b9f0}").Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub
    'Devices And Printers - Access the devices and printers folder
    Private Sub LabelDevPrint_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelDevPrint.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                ' Builds the full path of control.exe in the System directory. Its /name switch
                ' selects a control panel applet by its canonical name.
                Dim devprint As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.System), "control.exe")
                AfterCommandClick()
                Process.Start(devprint, "/name Microsoft.DevicesAndPrinters").Dispose()
                devprint = Nothing
            Catch ex As Exception
            End Try
        End If
    End Sub
    ' CHANGE DEFAULT PROGRAMS
    ''' <summary>
    ''' Open the Default Programs page of the control panel
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub LabelDefPeg_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelDefPeg.MouseClick
        If e.Button = MouseButtons.Left Then
            Dim ABC As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Default Programs"
            Dim devprint As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.System), "control.exe")
            ' Unlike the other handlers, this one starts control.exe before hiding the menu and
            ' outside any Try. If the start throws, the menu stays visible and the exception
            ' leaves the handler.
            Process.Start(devprint, "/name Microsoft.DefaultPrograms").Dispose()
            AfterCommandClick()
            devprint = Nothing
        End If
    End Sub
    'LAUNCH RUN THROUT REGEDIT.EXE AS ADMINISTRATOR IF UAC ACTIVATED OTHERWISE JUST LAUNCH FILE 
    Private Sub LabelRegEdit_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LabelRegEdit.MouseClick
        If e.Button = MouseButtons.Left Then
            Try
                AfterCommandClick()
                TryLaunchRegistryEditor()
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hides the administrative tools panel, the explorer panel, Panel3 and the form itself. Each
    ''' hide sits in its own Try so that a failure on one control does not stop the rest from being
    ''' hidden.
    ''' </summary>
    Private Sub AfterCommandClick()
        Try
            AdminTool.Visible = False
        Catch ex As Exception
        End Try

        Try
            W8Explorer.Visible = False
        Catch ex As Exception
        End Try
        Try
            Panel3.Visible = False
        Catch ex As Exception
        End Try
        Try
            Me.Visible = False
        Catch ex As Exception
        End Try

    End Sub
    ' launch the regedit file.exe 
    ' or ignore it 
    Private Sub TryLaunchRegistryEditor()
        ' Starts regedit through the shell. Only the returned Process handle is disposed
        ' afterwards, and the editor itself keeps running.
        Dim startedProcess As System.Diagnostics.Process = Nothing
        Dim startInfo As New ProcessStartInfo()
        startInfo.FileName = "regedit.exe"
        ' Get the current windows version.
        If Environment.OSVersion.Version.Major >= 6 Then
            startInfo.Verb = "runas"
        End If
        startInfo.Arguments = ""
        startInfo.WindowStyle = ProcessWindowStyle.Normal
        startInfo.UseShellExecute = True
        Try
            startedProcess = System.Diagnostics.Process.Start(startInfo)
        Catch ex As Exception
            ' The user probably clicked the "Cancel" button
            ' on the UAC prompt.
        Finally
            ' Dispose of the started process.
            If startedProcess IsNot Nothing Then
                startedProcess.Dispose()
            End If
        End Try
    End Sub
#Region "TREE"
    ''' <summary>
    ''' Deselect all rows of the start menu grid
    ''' </summary>
    Private Sub rwkk()
        ' Walks every row and clears the Selected flag wherever it is set, leaving the grid with
        ' no selection.
        For xx As Integer = 0 To Me.DGVFirstProg.Rows.Count - 1
            If Me.DGVFirstProg.Rows(xx).Selected Then
                Me.DGVFirstProg.Rows(xx).Selected = False
            End If
        Next
    End Sub
    Private Sub DGVFirstProg_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVFirstProg.KeyDown

    End Sub
    Private Sub DGVFirstProg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DGVFirstProg.KeyPress
        ' Tab inside the grid moves focus to Panel2 instead of the grid's next cell.
        If e.KeyChar = ChrW(Keys.Tab) Then
            Me.Panel2.Focus()
        End If
    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click

    End Sub

    Private Sub TreeView1_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown

        ' A right press clears the selection before NodeMouseClick runs. The click handler then
        ' selects the node explicitly, so the right-clicked node is the one highlighted while the
        ' menu is open.
        If e.Button = MouseButtons.Right Then
            TreeView1.SelectedNode = Nothing

        End If
    End Sub

    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' The selection is cleared up front. Left clicks on leaf nodes therefore leave nothing
        ' highlighted, and only the expand and right-click paths select a node again.
        TreeView1.SelectedNode = Nothing
        Try

            Dim nToRead As TreeNode = e.Node
            If nToRead IsNot Nothing Then
                ' These fields outlive the click. OpenLocationToolStripMenuItem_Click later reads
                ' PathToBeOpen, and OpenFileLocation uses it together with ParentOfFullPath.
                PathToBeOpen = (nToRead.Text) 'passing to open file locationtool PathTOIP
                FullPathToBeOpen = nToRead.FullPath
                ' Copying the normal image index into the selected index keeps the icon unchanged
                ' when the node becomes selected.
                nToRead.SelectedImageIndex = nToRead.ImageIndex
                ' GetNodeCount(True) counts every descendant, not only the direct children. Any
                ' value above zero marks the node as a folder, and zero marks it as a program
                ' entry.
                CheckChild = (nToRead.GetNodeCount(True))
                If e.Button <> MouseButtons.Right Then
                    ' A non-right click expands a folder node or launches a leaf by its display
                    ' text.
                    If CheckChild > 0 Then
                        TreeView1.SelectedNode = nToRead
                        nToRead.Expand()
                    ElseIf CheckChild = 0 Then
                        Try
                            LaunchSelectedPath((nToRead.Text))
                        Catch ex As Exception
                        End Try

                    End If
                ElseIf e.Button = MouseButtons.Right Then
                    TreeView1.SelectedNode = nToRead 'This one line did the trick to overcome the glitch
                    treeidx = nToRead.Index
                    NameItemToStart = nToRead.Text
                    ' Caches the three lookups by display name that
                    ' PinToStartMenuToolStripMenuItem_Click needs: the existing file from field 2,
                    ' and the existing file from field 3, looked up twice.
                    runToStart = ExePathToStartMenu((nToRead.Text))
                    trexToStart = TryToGetExePath((nToRead.Text))
                    ItemToStartMenu = AddToStartMenuSelectedPath((nToRead.Text))
                    Dim t2 As Point
                    ' Reads the screen cursor position into t2, and the menu is shown 15 pixels to
                    ' the right of that point.
                    Dim msp As Long = GetCursorPos(t2)
                    If CheckChild = 0 Then
                        Try
                            ' Root nodes have no parent, so reading Parent.Text throws. The empty
                            ' string stored in the Catch makes CheckIfAccesories treat the item
                            ' like one from the listed folders.
                            ParentOfFullPath = (e.Node.Parent.Text)
                        Catch ex As Exception
                            ParentOfFullPath = ""
                        End Try
                        PinToStartMenuToolStripMenuItem.Visible = True
                        ' SeeIfDGVContainsSH also reports True once the grid holds 15 rows, but
                        ' fullness is tested first here, so a full grid always gets the "maximum"
                        ' text.
                        If CheckIfDGVIsFull() = False Then
                            PinToStartMenuToolStripMenuItem.Enabled = True
                            If (SeeIfDGVContainsSH(nToRead.Text) = False) Then
                                ' The click handlers compare these exact strings to decide what to
                                ' do, so any change to a caption must also be made in
                                ' PinToStartMenuToolStripMenuItem_Click and
                                ' OpenLocationToolStripMenuItem_Click.
                                OpenLocationToolStripMenuItem.Text = "Open File Location"
                                PinToStartMenuToolStripMenuItem.Text = "Pin to Start Menu"
                                ContextMenuStrip1.Show(t2.X + 15, t2.Y)
                            ElseIf (SeeIfDGVContainsSH(nToRead.Text) = True) Then
                                OpenLocationToolStripMenuItem.Text = "Open File Location"
                                PinToStartMenuToolStripMenuItem.Text = "Already in Start Menu"
                                ContextMenuStrip1.Show(t2.X + 15, t2.Y)
                            End If

                        ElseIf CheckIfDGVIsFull() = True Then
                            OpenLocationToolStripMenuItem.Text = "Open File Location"
                            PinToStartMenuToolStripMenuItem.Text = "Already 15 Items (maximum) in Start Menu"
                            PinToStartMenuToolStripMenuItem.Enabled = False
                            ContextMenuStrip1.Show(t2.X + 15, t2.Y)
                        End If
                    ElseIf CheckChild > 0 Then
                        ' Folder nodes cannot be pinned. Only the open action stays, with a
                        ' caption that routes it to OpenDirectoryLocation.
                        PinToStartMenuToolStripMenuItem.Visible = False
                        OpenLocationToolStripMenuItem.Text = "Open Directory"
                        ContextMenuStrip1.Show(t2.X + 15, t2.Y)
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Makes sure the start menu directory and file exist, then rewrites the file from the grid.
    ''' Both branches end in the same write.
    ''' </summary>
    Public Sub CreateStartMenuTX()
        If System.IO.Directory.Exists(DirStartMenu) = False Then
            System.IO.Directory.CreateDirectory(DirStartMenu)
        End If
        If System.IO.File.Exists(StartMenuTX) = False Then
            ' The FileStream returned by Create is disposed at once, so its handle is closed
            ' before the StreamWriter opens the same file.
            System.IO.File.Create(StartMenuTX).Dispose()
            WriteStartMenuToFile()
        ElseIf System.IO.File.Exists(StartMenuTX) = True Then
            WriteStartMenuToFile()

        End If

    End Sub
    ''' <summary>
    ''' Write new datagridview1 to txt file fterv ad new item in it 
    ''' </summary>
    Public Sub WriteStartMenuToFile()
        Try
            ' With an empty grid nothing is written, and the file keeps its previous contents.
            If Me.DGVFirstProg.Rows.Count > 0 Then
                ' Passing False for append truncates the file, so every call writes the full grid
                ' again.
                Using SW As IO.StreamWriter = New IO.StreamWriter(StartMenuTX, False)
                    Dim xg As Integer
                    Dim na As String
                    Dim exe As String
                    Dim tex As String
                    Dim st As String

                    For xg = 0 To Me.DGVFirstProg.Rows.Count - 1

                        na = TGetDGVFrstCellValue(xg, 1)
                        exe = TGetDGVFrstCellValue(xg, 2)
                        tex = TGetDGVFrstCellValue(xg, 3)
                        ' Each line starts with a comma, so the empty first field puts name,
                        ' program path and icon path at indices 1 to 3, the same as their grid
                        ' columns. For example, the values Paint, a.exe and a.lnk give the line
                        ' ",Paint,a.exe,a.lnk".
                        st = "," + na + "," + exe + "," + tex
                        SW.WriteLine(st)
                        na = Nothing
                        exe = Nothing
                        tex = Nothing
                        st = Nothing

                    Next
                End Using
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Function TGetDGVFrstCellValue(xz As Integer, clv As Integer) As String
        Try
            ' A missing cell value or a bad index makes this throw, and the caller then gets an
            ' empty string instead of an exception.
            Return Me.DGVFirstProg.Rows(xz).Cells(clv).Value.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ' Details View Larger Icons are Change start menu 
    Private Sub PinToStartMenuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PinToStartMenuToolStripMenuItem.Click
        Try
            ' Only the "Pin to Start Menu" caption pins anything. The "Already …" captions make
            ' the click do nothing.
            If PinToStartMenuToolStripMenuItem.Text = "Pin to Start Menu" Then
                ' The duplicate check is repeated because the grid may have changed since the
                ' context menu was opened.
                If SeeIfDGVContainsSH(NameItemToStart) = False Then

                    Dim iconpath As System.Drawing.Bitmap
                    iconpath = FormFill.GettingIcoAndBitmapLarge(trexToStart, runToStart, True)
                    ' The value order matches the grid columns: icon, name, program path, icon
                    ' path. WriteStartMenuToFile relies on columns 1 to 3 holding the three
                    ' strings.
                    Dim KAB() As Object = {iconpath, NameItemToStart, runToStart, trexToStart}
                    Me.DGVFirstProg.Rows.Add(KAB)
                    ' The same row is also added to the orb's program grid, so both lists show the
                    ' new item without a reload.
                    W8_Orb.ProgramsDGV.Rows.Add(KAB) 'Provisoirement
                    CreateStartMenuTX()
                    iconpath = Nothing
                    KAB = Nothing
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ' Details View Larger Icons are Change start menu ...open file location
    ''' <summary>
    ''' Open starta menu file location if item was not in start menu to make sure the directory exists check if directory exists
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub OpenLocationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLocationToolStripMenuItem.Click
        Try

            ' Dispatches on the caption that the right-click set: leaf nodes open the containing
            ' folder of their file, and folder nodes open the directory itself.
            If OpenLocationToolStripMenuItem.Text = "Open File Location" Then
                Try
                    OpenFileLocation(PathToBeOpen, ParentOfFullPath)
                Catch ex As Exception
                End Try


            ElseIf OpenLocationToolStripMenuItem.Text = "Open Directory" Then
                Try
                    OpenDirectoryLocation(PathToBeOpen)
                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Open Directory
    ''' </summary>
    ''' <param name="nTxt"></param>
    Private Sub OpenDirectoryLocation(ByVal nTxt As String)
        Try
            ' The loop does not stop at the first match. Every record whose name matches and whose
            ' field 2 is an existing directory opens its own Explorer window.
            For Each pthbD In FormFill.TreeBackUpList
                Dim prox() As String = pthbD.Split(","c)
                If prox(0) = nTxt Then
                    Try
                        If prox(2) IsNot Nothing Then
                            Dim dir As String = prox(2)
                            If System.IO.Directory.Exists(dir) Then
                                Process.Start("explorer.exe", dir).Dispose()
                                AfterCommandClick()
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Open si Fichier il est Dans Un sous Dossier OUVRE Le Premier Programme
    ''' </summary>
    ''' <param name="nTxt">'' The Name Of The File Programs'</param>
    Private Sub OpenFileLocation(ByVal nTxt As String, ByVal parTxt As String)
        Try
            For Each pthb In FormFill.TreeBackUpList
                Dim reb() As String = pthb.Split(","c)
                ' Outside the folders that CheckIfAccesories lists, field 3 must contain the
                ' parent node's name, which separates same-named programs. In the listed folders
                ' and at root level, the first name match wins.
                If reb(0) = nTxt And (CheckIfAccesories(parTxt) = False) Then
                    ' For example, with the parent "Games", a record named "Chess" is used only if
                    ' its field 3 contains "Games". A same-named record from another folder is
                    ' passed over.
                    If reb(3).Contains(parTxt) Then 'ParentNameOfItem
                        If reb(3) IsNot Nothing Then 'If param sous Dossier Select L'emplacement
                            TryLaunchFileLocation(reb(3))
                            Exit Sub
                        End If
                        reb = Nothing
                    End If
                ElseIf reb(0) = nTxt And CheckIfAccesories(parTxt) = True Then
                    If reb(3) IsNot Nothing Then
                        TryLaunchFileLocation(reb(3))
                        Exit Sub
                    End If
                    reb = Nothing
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The comparison is exact and case-sensitive, so a parent node's text must match one of these
    ''' strings character for character. An empty parent means a root-level node.
    ''' </summary>
    Private Function CheckIfAccesories(ByVal pth As String) As Boolean
        If pth = "" Then
            Return True
        ElseIf pth = "Accesories" Then
            Return True
        ElseIf pth = "Administrative Tools" Then
            Return True
        ElseIf pth = "Maintenance" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Does nothing when the file is missing, and in that case the menu stays visible.
    ''' </summary>
    Private Sub TryLaunchFileLocation(ByVal flc As String)
        Try
            If System.IO.File.Exists(flc) Then
                ' The /select switch opens the containing folder with the file highlighted. The
                ' path is quoted so that spaces in it survive.
                Shell("explorer /select,""" + flc + """", AppWinStyle.NormalFocus, False, -1)
                AfterCommandClick()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Check if Datagridview is Full In Start Menu
    ''' </summary>
    ''' <returns></returns>
    Private Function CheckIfDGVIsFull() As Boolean
        ' Reports full at 15 or more rows, the cap also shown in the context-menu caption.
        Dim doui As Boolean = False
        Try
            If (Me.DGVFirstProg.Rows.Count > 0) Then
                If (Me.DGVFirstProg.Rows.Count >= 15) Then
                    doui = True
                End If
            End If
        Catch
        End Try
        Return doui
    End Function
    ''' <summary>
    ''' Start Menu dgv contains
    ''' </summary>
    ''' <param name="xrw"></param>
    ''' <returns></returns>
    Private Function SeeIfDGVContainsSH(ByVal xrw As String) As Boolean
        ' Returns True either when the name is already in column 1 or when the grid already holds
        ' 15 rows. Callers therefore see a full grid as "already contains".
        Try
            If (Me.DGVFirstProg.Rows.Count > 0) Then
                If (Me.DGVFirstProg.Rows.Count >= 15) Then
                    Return True
                End If
                Dim ti As Integer
                For ti = 0 To Me.DGVFirstProg.Rows.Count - 1
                    ' A row whose name cell is empty throws here. The Catch then returns False
                    ' even if a later row would have matched.
                    Dim nx As String = (Me.DGVFirstProg.Rows(ti).Cells(1).Value.ToString)
                    If nx = xrw Then
                        Return True
                    End If
                    nx = Nothing
                Next
            End If
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Returns field 2 of the matching record, but only when that path is an existing file. Later
    ''' matches overwrite earlier ones, so the last matching record wins, and the result is empty
    ''' when none qualifies.
    ''' </summary>
    Private Function ExePathToStartMenu(ByVal nTxt As String) As String 'To pass it to start menu orb exe path 
        Dim exePath As String = ""
        Try

            For Each pthb In FormFill.TreeBackUpList
                Dim reb() As String = pthb.Split(","c)
                If reb(0) = nTxt Then
                    Try
                        If reb(2) IsNot Nothing Then
                            Dim hoy As String = reb(2)
                            If System.IO.File.Exists(hoy) Then
                                exePath = hoy
                            End If
                            hoy = Nothing
                        End If
                    Catch ex As Exception
                    End Try
                End If
                reb = Nothing
            Next
        Catch ex As Exception

        End Try
        Return exePath

    End Function
    ''' <summary>
    ''' Applies the same last-match rule to field 3, again keeping only a path that names an
    ''' existing file.
    ''' </summary>
    Private Function TryToGetExePath(ByVal pnTxt As String) As String 'Passing to start menu The Icon path
        Dim exePat As String = ""
        Try

            For Each pthb In FormFill.TreeBackUpList
                Dim reb() As String = pthb.Split(","c)
                If reb(0) = pnTxt Then
                    Try
                        If reb(3) IsNot Nothing Then
                            Dim hoy As String = reb(3)
                            If System.IO.File.Exists(hoy) Then
                                exePat = hoy
                            End If
                            hoy = Nothing
                        End If
                    Catch ex As Exception
                    End Try

                End If
                reb = Nothing
            Next
        Catch ex As Exception

        End Try
        Return exePat
    End Function
    ''' <summary>
    ''' Uses the same field-3 lookup as TryToGetExePath and stores its result separately in
    ''' ItemToStartMenu.
    ''' </summary>
    Private Function AddToStartMenuSelectedPath(ByVal nTxt As String) As String 'To pass it to start menu orb exe path 
        Dim exePath As String = ""
        Try

            For Each pthb In FormFill.TreeBackUpList
                Dim reb() As String = pthb.Split(","c)
                If reb(0) = nTxt Then
                    Try
                        If reb(3) IsNot Nothing Then
                            Dim hoy As String = reb(3)
                            If System.IO.File.Exists(hoy) Then
                                exePath = hoy
                            End If
                            hoy = Nothing
                        End If
                    Catch ex As Exception
                    End Try

                End If
                reb = Nothing
            Next
        Catch ex As Exception

        End Try
        Return exePath

    End Function
#End Region
End Class
End Namespace
