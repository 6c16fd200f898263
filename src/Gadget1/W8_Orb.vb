' Runs a small orb window that sits near the bottom-left corner of the primary screen and shows or
' hides the W8Start menu. Loading follows a fixed chain of threads and UI marshals: W8OrbLoading,
' PrepareAllLoad, EStartThr, GetAllPRG, StartThread, StartSearchingForTree, TreeConditionalRun and
' TermAllTrd. Along the way it fills the shared hidden grid, image list and tree, then copies them
' into W8Start. Five seconds after that, StartBrFrTimer starts Timer1, which keeps the orb on top.
' The shared fields TermAll and VisibilCounter gate the later steps, so the menu toggles only
' after a load has finished.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Environment
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing

Namespace Gadget1
Public Class W8_Orb

    ''' <summary>
    ''' Holds the thread running StartSearchingForTree; StartThread replaces it on each load.
    ''' </summary>
    Public Shared AddTreeItemsThread As Thread
    Private StartWThread As Thread

    ''' <summary>
    ''' Parameterless delegates passed to Me.Invoke so that worker-thread steps run on the form's UI
    ''' thread.
    ''' </summary>
    Public Delegate Sub FILLBACKTree()
    Private Delegate Sub SPLBD()
    Private Delegate Sub tmwt()

    ''' <summary>
    ''' Read once when the class is first used; only screenHeight is used, to place the orb 50
    ''' pixels above the bottom edge (height 1080 gives y = 1030).
    ''' </summary>
    Private Shared screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
    Private Shared screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

    ''' <summary>
    ''' Reset to 0 by StartThread and raised by TreeConditionalRun; TermAllTrd proceeds only when it
    ''' equals exactly 1, then sets it back to 0.
    ''' </summary>
    Public Shared TermAll As Integer = 0
    ''' <summary>
    ''' Never shown by this form: FormFill fills it, and FirstLoadProgDGVFilesBackUp copies its rows
    ''' into W8Start.DGVFirstProg.
    ''' </summary>
    Public Shared ProgramsDGV As New DataGridView

    ''' <summary>
    ''' Image source for BackTreeView; its images are copied in order into W8Start.ImageList1, so
    ''' node image indexes stay valid after copying.
    ''' </summary>
    Public Shared BKImageList As New ImageList
    Public Shared VisibilCounter As Integer = 0
    Private Shared TBXmous As New TextBox

    Public Shared ImgKeyLst As New List(Of String)
    ''' <summary>
    ''' Off-screen source tree that CopyTreeNodes clones into W8Start.TreeView1.
    ''' </summary>
    Public Shared BackTreeView As New TreeView

    ''' <summary>
    ''' Filled from the option text files; W8OrbLoading treats an empty value the same as the "Show
    ''' ..." value.
    ''' </summary>
    Public Shared confirmPanelOpt As String = ""
    Public Shared wexplorerPanelOpt As String = ""
    Public Shared winVers As Boolean = False

    ''' <summary>
    ''' Writes the cursor's screen coordinates into lpPoint; used to place the context menu where
    ''' the click happened.
    ''' </summary>
    <DllImport("User32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GetCursorPos(ByRef lpPoint As Point) As Integer
    End Function

    Private Sub W8_Orb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub THROrbLoad()
        Me.W8OrbLoading()
    End Sub


    ''' <summary>
    ''' Setting ColumnCount to 0 removes the previous columns, so repeated loads rebuild exactly
    ''' four columns (image, name, type, path) instead of adding more.
    ''' </summary>
    Public Sub BDGVConstruct()

        ProgramsDGV.ColumnCount = 0
        Dim imgcolum As New DataGridViewImageColumn
        Dim namecol As New DataGridViewTextBoxColumn
        Dim typecol As New DataGridViewTextBoxColumn
        Dim pathcol As New DataGridViewTextBoxColumn

        ProgramsDGV.Columns.Add(imgcolum)
        ProgramsDGV.Columns.Add(namecol)
        ProgramsDGV.Columns.Add(typecol)
        ProgramsDGV.Columns.Add(pathcol)
        ProgramsDGV.RowTemplate.Height = 37
        ProgramsDGV.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Hides the menu and resets VisibilCounter before any filling starts, so a click during
    ''' loading cannot toggle a half-built menu.
    ''' </summary>
    Public Sub W8OrbLoading()
        Try

            W8Start.Visible = False
            W8_Orb.VisibilCounter = 0
            Dim mypos As Point = Me.MyLocat
            Me.Location = mypos
            BDGVConstruct()
            W8Start.SetMyListView()
            Me.Show()

            ' The image format is set before anything is added, and both lists are emptied before
            ' the background fill repopulates BKImageList.
            BKImageList.ColorDepth = ColorDepth.Depth8Bit
            BKImageList.ImageSize = New Size(16, 16)

            BackTreeView.ImageList = BKImageList
            W8Start.TreeView1.ImageList = W8Start.ImageList1
            W8Start.ImageList1.Images.Clear()
            BKImageList.Images.Clear()

            ' Only Windows 8 enables the start-from-desktop checkbox and its label.
            winVers = W8_Orb.GettingOperatingSysInfo.OpSysMain

            If winVers = False Then
                W8Start.CheckBoxStartFromDesktop.Enabled = False
                W8Start.Label2.Enabled = False
            ElseIf winVers = True Then
                W8Start.CheckBoxStartFromDesktop.Enabled = True
                W8Start.Label2.Enabled = True
            End If

            ' These calls must run before the checks below because they fill confirmPanelOpt and
            ' wexplorerPanelOpt; on first run they create the files and store the default text.
            W8_Orb.ConfirmationOption.MainConfirm()
            W8_Orb.WExplorerOption.MainExplor()

            ' A value matching neither string leaves the checkbox in its current state.
            If confirmPanelOpt = "Show Confirmation Panel" Or confirmPanelOpt = "" Then
                W8Start.CheckBoxConfirmation.CheckState = CheckState.Checked
            ElseIf confirmPanelOpt = "NoConfirmationShow" Then
                W8Start.CheckBoxConfirmation.CheckState = CheckState.Unchecked
            End If

            If wexplorerPanelOpt = "Show Mini Explorer" Or wexplorerPanelOpt = "" Then
                W8Start.CheckBoxMExplorer.CheckState = CheckState.Checked
                ' Handler removal runs before handler addition here; in the NoExplorer branch only
                ' the removal runs.
                Dim [removehandler] As Boolean = W8Start.RemovingLLabelHandlers
                Dim [addhandler] As Boolean = W8Start.AddLinkLabelHandler
            ElseIf wexplorerPanelOpt = "NoExplorer" Then
                W8Start.CheckBoxMExplorer.CheckState = CheckState.Unchecked
                Dim removehand As Boolean = W8Start.RemovingLLabelHandlers
            End If


        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString())
        Finally
            ' Runs in Finally, so the background load still starts when a setup step above threw.
            PrepareAllLoad()
        End Try
    End Sub

    Private Sub PrepareAllLoad()

        StartWThread = New Thread(AddressOf EStartThr)
        StartWThread.IsBackground = True
        StartWThread.Start()

    End Sub

    ''' <summary>
    ''' Runs on StartWThread and marshals GetAllPRG to the UI thread, so GetAllPRG, including its
    ''' 100 ms sleep, runs on the UI thread.
    ''' </summary>
    Public Sub EStartThr()

        Try
            If Me.InvokeRequired Then
                Dim dde As New SPLBD(AddressOf GetAllPRG)
                Me.Invoke(dde)
            Else
                GetAllPRG()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Empties every list that the load refills, including the visible W8Start copies, so a reload
    ''' does not append duplicates.
    ''' </summary>
    Private Sub CleanForLoad()

        ProgramsDGV.Rows.Clear()
        W8Start.DGVFirstProg.Rows.Clear()
        W8Start.ImageList1.Images.Clear()
        BackTreeView.Nodes.Clear()
        W8Start.TreeView1.Nodes.Clear()
        ImgKeyLst.Clear()

    End Sub

    ''' <summary>
    ''' Clearing happens on the UI thread; afterwards a new background thread does the slow filling,
    ''' so the UI is blocked only for the clear and the short pause.
    ''' </summary>
    Public Sub GetAllPRG()
        Try
            If Me.InvokeRequired Then
                Dim dde As New FILLBACKTree(AddressOf CleanForLoad)
                Me.Invoke(dde)
            Else
                CleanForLoad()
            End If

        Catch ex As Exception

        End Try

        Thread.Sleep(100)
        StartThread()

    End Sub

    Private Sub StartThread()

        ' Reset before the new thread starts, so that its single TreeConditionalRun raises the
        ' count to exactly 1.
        TermAll = 0
        AddTreeItemsThread = New Thread(AddressOf StartSearchingForTree)
        AddTreeItemsThread.IsBackground = True
        AddTreeItemsThread.Priority = ThreadPriority.Highest
        AddTreeItemsThread.Start()

    End Sub

    ''' <summary>
    ''' Fills ProgramsDGV and BKImageList on this background thread, then hands the follow-up to a
    ''' thread-pool thread.
    ''' </summary>
    Private Sub StartSearchingForTree()
        Dim TSearchTree As TreeView = FormFill.FillAllTreesView(ProgramsDGV, BKImageList)
        ThreadPool.QueueUserWorkItem(AddressOf Me.TreeConditionalRun)
    End Sub

    Public Sub TreeConditionalRun()

        TermAll += 1
        TermAllTrd()

    End Sub

    ''' <summary>
    ''' Order matters: ReplaceImages must swap the .msc icons in BKImageList before FullFillDGVItems
    ''' copies that list into W8Start.ImageList1. VisibilCounter becomes 1 only after the copy,
    ''' which enables ShowHideProgMenu. Exceptions in the copy steps are swallowed, so the counter
    ''' is still set.
    ''' </summary>
    Private Sub TermAllTrd()

        If TermAll = 1 Then
            TermAll = 0

            Try
                If Me.InvokeRequired Then
                    Dim dde As New FILLBACKTree(AddressOf CopyTreesNod.ReplaceImages)
                    Me.Invoke(dde)
                Else
                    CopyTreesNod.ReplaceImages()
                End If

                If Me.InvokeRequired Then
                    Dim dde As New FILLBACKTree(AddressOf WSXRStart.FullFillDGVItems)
                    Me.Invoke(dde)
                Else
                    WSXRStart.FullFillDGVItems()
                End If

            Catch ex As Exception

            End Try
            VisibilCounter = 1
            Try
                If Me.InvokeRequired Then
                    Dim dde As New FILLBACKTree(AddressOf StartBrFrTimer)
                    Me.Invoke(dde)
                Else
                    Me.StartBrFrTimer()
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Scans FormFill.TreeBackUpList for "name,index" entries and returns the index of the first
    ''' entry whose name equals nTree; "Accessories,5" gives 5. Returns 0 when nothing matches or
    ''' parsing fails.
    ''' </summary>
    Private Function GetImageKey(ByVal nTree As String) As Integer

        Dim im As Integer = 0
        Try
            For Each item As String In FormFill.TreeBackUpList
                Dim itmsplit() As String = item.Split(","c)
                If itmsplit(0) = nTree Then
                    im = CInt(itmsplit(1))
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        Return im

    End Function

    Private Function MyLocat() As Point

        Return OrbPosition.GPos

    End Function

    ''' <summary>
    ''' Clears selections in both W8Start lists so the menu opens with nothing highlighted.
    ''' </summary>
    Private Sub UnselectTreeNodes()

        Try
            If W8Start.TreeView1.Nodes.Count > 0 Then
                W8Start.TreeView1.SelectedNode = Nothing
            End If
        Catch ex As Exception
        End Try
        Try
            If W8Start.DGVFirstProg.Rows.Count > 0 Then
                For rw As Integer = 0 To W8Start.DGVFirstProg.Rows.Count - 1
                    If W8Start.DGVFirstProg.Rows(rw).Selected = True Then
                        W8Start.DGVFirstProg.Rows(rw).Selected = False
                    End If
                Next
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Opening re-copies the tree, images and grid from the shared background copies each time, so
    ''' W8Start always reflects the last completed load.
    ''' </summary>
    Private Sub ShowHideProgMenu()

        ' The menu toggles only while VisibilCounter is 1. W8OrbLoading sets it to 0, and TermAllTrd
        ' to 1 once the lists are filled.
        If VisibilCounter = 1 Then
            If W8Start.Visible = False Then

                W8Start.DGVFirstProg.Rows.Clear()
                CopyTreesNod.CopyTreeNodes(BackTreeView, W8Start.TreeView1, BKImageList, W8Start.ImageList1)
                W8Start.AddMMClk()
                Dim skMout As Boolean = W8Start.TrySetMWExplorer()

                ' Lets pending messages, such as painting after the copy, be processed before the
                ' menu becomes visible.
                Application.DoEvents()

                W8Start.Visible = True
                Me.UnselectTreeNodes()
                ' Repositions W8Explorer after the menu is shown, using W8Start's screen
                ' calculation.
                Me.MyW8EXPlorer()
            Else
                If W8Start.Visible = True Then
                    W8Start.RemoveMMCLK()

                    W8Start.Visible = False
                    W8Start.RemoveMMCLK()
                End If
            End If

        End If

    End Sub

    Private Sub MyW8EXPlorer()
        Dim w8expos As Point = W8Start.CalculateScreens.w8ExplorerPos
        W8Explorer.Location = w8expos
    End Sub


    ''' <summary>
    ''' Despite its name, this handles MouseDown on the form and its picture box; right-click opens
    ''' the context menu at the cursor, and left-click toggles the menu.
    ''' </summary>
    Private Sub W8_Orb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, PictureBox1.MouseDown
        Dim clk As Point = Nothing
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim xMouse As Long = GetCursorPos(clk)
            Me.ContextMenuStrip1.Show(clk.X, clk.Y)
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ShowHideProgMenu()
        End If
    End Sub

    Private Sub CloseW8StartMenuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseW8StartMenuToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a background thread that waits 5 seconds and then marshals back to the UI thread to
    ''' start Timer1.
    ''' </summary>
    Public Sub StartBrFrTimer()

        Dim m As New Thread(AddressOf tkMain)
        m.IsBackground = True
        m.Start()

    End Sub

    Public Sub tkMain()
        Thread.Sleep(5000)

        Try
            If Me.InvokeRequired Then
                Dim dde As New tmwt(AddressOf ThreadBrFrTimer)
                Me.Invoke(dde)
            Else
                ThreadBrFrTimer()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When reached through tkMain's Invoke, this already runs on the UI thread, so it calls
    ''' StartingWTimer directly.
    ''' </summary>
    Public Sub ThreadBrFrTimer()

        Try
            If Me.InvokeRequired Then
                Dim dde As New tmwt(AddressOf StartingWTimer)
                Me.Invoke(dde)
            Else
                StartingWTimer()
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Timer1 starts only if the orb is visible at that moment; otherwise keep-on-top stays off
    ''' until the menu item turns it on.
    ''' </summary>
    Private Sub StartingWTimer()

        If Me.Visible = True Then
            Timer1.Start()
        End If

        GC.Collect()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each tick delegates to WatchVisibleForms, which handles keeping the orb on top.
        WatchVisibleForms.WOrbOnTop()

    End Sub

    Public Sub KeepMeOnTop()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Does nothing when myBactiv is True; otherwise it raises the orb only while the menu is
    ''' hidden.
    ''' </summary>
    Private Sub XWmes(ByVal myBactiv As Boolean)
        If myBactiv = True Then
            Return
        Else
            If W8Start.Visible = False Then
                Try
                    Me.TopMost = True
                    Me.BringToFront()
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Hovering brings the orb to the front only while the menu is closed, so it does not cover the
    ''' open menu.
    ''' </summary>
    Private Sub W8_Orb_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, PictureBox1.MouseEnter

        If W8Start.Visible = False Then
            Try
                Me.TopMost = True
                Me.BringToFront()
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Flips the menu item's check state and starts or stops Timer1 to match.
    ''' </summary>
    Private Sub KeepItOnTopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepItOnTopToolStripMenuItem.Click
        If KeepItOnTopToolStripMenuItem.CheckState = CheckState.Checked Then
            KeepItOnTopToolStripMenuItem.CheckState = CheckState.Unchecked
            Timer1.Stop()
        ElseIf KeepItOnTopToolStripMenuItem.CheckState = CheckState.Unchecked Then
            KeepItOnTopToolStripMenuItem.CheckState = CheckState.Checked
            Timer1.Start()
        End If
    End Sub

    Public Class WSXRStart

        Public Shared Sub Main()
            Dim FILLTV As TreeView = FormFill.FillAllTreesView(W8_Orb.ProgramsDGV, W8_Orb.BKImageList)
        End Sub
        Public Shared Function TreeMain() As Object
            Return FormFill.FillAllTreesView(W8_Orb.ProgramsDGV, W8_Orb.BKImageList)
        End Function

        ''' <summary>
        ''' Fills ProgramsDGV first, then clears W8Start's grid before CopyTreeNodes copies rows
        ''' into it again; without the clear, rows would be added twice.
        ''' </summary>
        Public Shared Sub FullFillDGVItems()
            FormFill.TryFillFirstShortcutsDGV(W8_Orb.ProgramsDGV)
            Thread.Sleep(100)

            Try
                W8Start.DGVFirstProg.Rows.Clear()
                CopyTreesNod.CopyTreeNodes(W8_Orb.BackTreeView, W8Start.TreeView1, W8_Orb.BKImageList, W8Start.ImageList1)
            Catch ex As Exception

            End Try

        End Sub

    End Class

    ''' <summary>
    ''' Copies rows 0 to Count-2 of firstdgv into seconddgv, skipping the last row; 5 rows copy
    ''' indexes 0 to 3. Each row is added as a clone, and cell values are then assigned by column
    ''' index. This assumes seconddgv starts empty, so that row i matches the added row. An
    ''' exception stops the copy silently, leaving the rows already copied in place.
    ''' </summary>
    Public Class FirstLoadProgDGVFilesBackUp

        Public Shared Sub Main(ByVal firstdgv As DataGridView, ByVal seconddgv As DataGridView)

            Try
                For i As Integer = 0 To firstdgv.Rows.Count - 2
                    Dim getRows As DataGridViewRow = firstdgv.Rows(i)
                    seconddgv.Rows.Add(TryCast(getRows.Clone, DataGridViewRow))
                    For Each cell As DataGridViewCell In getRows.Cells
                        seconddgv.Rows(i).Cells(cell.ColumnIndex).Value = cell.Value
                    Next
                Next

            Catch ex As Exception
            End Try

        End Sub

    End Class

    Public Class CopyTreesNod
        ''' <summary>
        ''' For each image whose key ends in ".msc", swaps in the bitmap from AdminTool.GTSHPICT at
        ''' the same index, so nodes that point at that index show the new icon. A failure leaves
        ''' the old image in place.
        ''' </summary>
        Public Shared Sub ReplaceImages()

            Dim pic As Bitmap = Nothing
            For nm As Integer = 0 To W8_Orb.BKImageList.Images.Count - 1

                Dim imExt As String = W8_Orb.BKImageList.Images.Keys(nm).ToString

                If imExt.EndsWith(".msc") Then
                    Try
                        pic = AdminTool.GTSHPICT.GetSpecialIconsToBitmap(imExt)
                        W8_Orb.BKImageList.Images(nm) = pic
                    Catch ex As Exception
                    End Try

                End If

                pic = Nothing

            Next

        End Sub

        ''' <summary>
        ''' Replaces dstTree and secondimglst entirely, and also copies ProgramsDGV into
        ''' W8Start.DGVFirstProg, whatever trees are passed. Images are added in the same order, so
        ''' each cloned node's image index points at the same picture.
        ''' </summary>
        Public Shared Sub CopyTreeNodes(ByVal srcTree As TreeView, ByVal dstTree As TreeView,
                                        ByVal firstimglst As ImageList, ByVal secondimglst As ImageList)

            dstTree.Nodes.Clear()
            secondimglst.Images.Clear()

            FirstLoadProgDGVFilesBackUp.Main(W8_Orb.ProgramsDGV, W8Start.DGVFirstProg)

            secondimglst.Images.AddRange(
                firstimglst.Images.OfType(Of Image).ToArray)
            ' Copies the top-level nodes into an array first, and then adds a clone of each to
            ' dstTree; clones are used because a node cannot belong to two trees.
            Dim TempTreeNodesArray As Array = Array.CreateInstance(GetType(TreeNode), srcTree.Nodes.Count)
            srcTree.Nodes.CopyTo(TempTreeNodesArray, 0)

            Dim i As Integer = 0
            dstTree.ImageIndex = 0

            For Each nd As TreeNode In TempTreeNodesArray
                dstTree.Nodes.Add(TryCast(nd.Clone, TreeNode))
            Next

        End Sub

    End Class


    ''' <summary>
    ''' Places the orb 2 pixels from the left and 50 pixels above the primary screen's bottom edge.
    ''' </summary>
    Private Class OrbPosition

        Public Shared Function GPos() As Point
            Try
                Dim xpos As Integer = 2
                Dim ypos As Integer = W8_Orb.screenHeight - 50
                Return New Point(xpos, ypos)
            Catch ex As Exception
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Persists the confirmation-panel choice as the first line of a text file in Documents\W8
    ''' Sidebar\StartMenu, creating the folder and a default file on first use.
    ''' </summary>
    Public Class ConfirmationOption

        Private Shared sconf As String = "ShowConfirmation.txt"
        Private Shared MainDir As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu")
        Private Shared ShowConfPanFile As String = Path.Combine(MainDir, sconf)

        Public Shared Sub MainConfirm()
            If Not Directory.Exists(MainDir) Then
                My.Computer.FileSystem.CreateDirectory(MainDir)
            End If
            ' On first run the file is created and the default is written, which also sets
            ' confirmPanelOpt; otherwise the first line is read back.
            If File.Exists(ShowConfPanFile) = False Then
                File.Create(ShowConfPanFile).Dispose()
                OptionWriteConf("Show Confirmation Panel")
            ElseIf File.Exists(ShowConfPanFile) = True Then
                Dim getshconfpan As String = CheckConfOpt()
                W8_Orb.confirmPanelOpt = getshconfpan
            End If

        End Sub

        ''' <summary>
        ''' Returns the file's first line, or an empty string if the file is missing or unreadable;
        ''' ReadLine on an empty file gives Nothing.
        ''' </summary>
        Public Shared Function CheckConfOpt() As String

            Dim conr As String = ""
            If File.Exists(ShowConfPanFile) = True Then
                Try
                    Dim confReader As New StreamReader(ShowConfPanFile)
                    Using confReader
                        conr = confReader.ReadLine()
                    End Using
                Catch ex As Exception
                End Try
            End If

            Return conr

        End Function

        ''' <summary>
        ''' Updates the shared option before writing, so the in-memory value changes even if the
        ''' write fails.
        ''' </summary>
        Public Shared Sub OptionWriteConf(ByVal myOpt As String)

            W8_Orb.confirmPanelOpt = myOpt

            Try
                Dim writer As New StreamWriter(ShowConfPanFile)
                Using writer
                    writer.WriteLine(myOpt)
                End Using
            Catch ex As Exception
            End Try

        End Sub

    End Class

    ''' <summary>
    ''' Works the same way as ConfirmationOption, but for the mini explorer choice, stored in its
    ''' own file in the same folder.
    ''' </summary>
    Public Class WExplorerOption

        Private Shared sexpl As String = "W8 Explorer.txt"
        Private Shared MainDir As String = (My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu")
        Private Shared ShowExplorerFile As String = Path.Combine(MainDir, sexpl)

        Public Shared Sub MainExplor()
            If Not Directory.Exists(MainDir) Then
                My.Computer.FileSystem.CreateDirectory(MainDir)
            End If
            If File.Exists(ShowExplorerFile) = False Then
                File.Create(ShowExplorerFile).Dispose()
                OptionWriteExplorer("Show Mini Explorer")
            ElseIf File.Exists(ShowExplorerFile) = True Then
                Dim getShexpl As String = CheckExplOpt()
                W8_Orb.wexplorerPanelOpt = getShexpl
            End If

        End Sub

        Public Shared Function CheckExplOpt() As String

            Dim conr As String = ""
            If File.Exists(ShowExplorerFile) = True Then
                Try
                    Dim confReader As New StreamReader(ShowExplorerFile)
                    Using confReader
                        conr = confReader.ReadLine()
                    End Using
                Catch ex As Exception
                End Try
            End If

            Return conr

        End Function

        Public Shared Sub OptionWriteExplorer(ByVal myOpt As String)

            W8_Orb.wexplorerPanelOpt = myOpt

            Try
                Dim writer As New StreamWriter(ShowExplorerFile)
                Using writer
                    writer.WriteLine(myOpt)
                End Using
            Catch ex As Exception
            End Try

        End Sub

    End Class


    ''' <summary>
    ''' Reports Windows 8 only when both the full OS name and the version string match.
    ''' </summary>
    Public Class GettingOperatingSysInfo

        Public Shared Function OpSysMain() As Boolean

            Dim allOsInfo As String = GetOperatingSystemFullName()
            Dim OVers As String = GetOperatingSystemVersion()

            ' Both tests must pass: "Microsoft Windows 8 Pro" with version "6.2.9200" gives True,
            ' and empty strings left by a failed lookup give False.
            If allOsInfo.StartsWith("Microsoft Windows 8 ") And OVers.StartsWith("6.2") Then
                Return True
            Else
                Return False
            End If

        End Function

        Public Shared Function GetOperatingSystemFullName() As String

            Dim fname As String = ""

            Try
                Dim infonew As New Microsoft.VisualBasic.Devices.ComputerInfo
                Dim osfullinfo As String = infonew.OSFullName
                fname = osfullinfo
            Catch ex As Exception
            End Try

            Return fname

        End Function

        Public Shared Function GetOperatingSystemVersion() As String

            Dim osVersion As String = ""

            Try

                Dim infonew As New Microsoft.VisualBasic.Devices.ComputerInfo
                Dim osmajorfullinfo As String = infonew.OSVersion
                osVersion = osmajorfullinfo
            Catch ex As Exception
            End Try

            Return osVersion

        End Function

    End Class

End Class

End Namespace
