' Runs the start menu's "All Programs" switch, its pinned-shortcut grid, its settings panel and
' its power menu. Hovering a label tints it LightBlue and a mouse move starts Timer1. When Timer1
' ticks, the tinted label decides which view to bring forward. After each swap the hover handlers
' are detached, and Timer2 attaches them again on its next tick, so the view cannot flip straight
' back. Tree entries are resolved through FormFill.TreeBackUpList, whose records are
' comma-separated: node text first, an integer image index second and a path third. Power actions
' close the menu and the form, then call Form1 with or without a confirmation step, chosen by
' W8_Orb.confirmPanelOpt.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ServiceProcess
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Data

Imports System.IO
Imports System.Security.Permissions

Imports Microsoft.Win32

Namespace Gadget1
Partial Public Class W8Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the whole list with no Exit For, so every record whose first field equals nTxt has its
    ''' third field started when that field names an existing file. A record with fewer than three
    ''' fields throws inside the inner Try, which is swallowed, and the scan goes on. Example:
    ''' "Editor,3,C:\Apps\ed.exe" with nTxt "Editor" starts C:\Apps\ed.exe.
    ''' </summary>
    Private Sub LaunchSelectedPath(ByVal nTxt As String)
        Try
            For Each item As String In FormFill.TreeBackUpList
                Dim mySubString As String() = item.Split(",")
                If mySubString(0) = nTxt Then
                    Try
                        If Not mySubString(2) Is Nothing Then
                            Dim FolderPath As String = mySubString(2)
                            If System.IO.File.Exists(FolderPath) = True Then
                                Dim ProcessStartInfo As New ProcessStartInfo(FolderPath)
                                ' Dispose releases only this Process object's handle; the started
                                ' program keeps running.
                                Process.Start(ProcessStartInfo).Dispose()
                                ProcessStartInfo = Nothing
                            End If
                            FolderPath = Nothing
                        End If
                    Catch ex As Exception
                    End Try
                End If
                mySubString = Nothing
            Next
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Looks only at top-level nodes that have at least one descendant; GetNodeCount(True) counts
    ''' every level below the node. Each such node's own Text is split on commas. If the third field
    ''' is an existing directory, StateImageIndex becomes 0. Nodes without a third field throw and
    ''' are skipped by the Catch. Nodes whose directory is missing keep their current
    ''' StateImageIndex.
    ''' </summary>
    Public Sub SetFoldePicture()
        Dim rootCount As Integer
        For Each rootNode As TreeNode In TreeView1.Nodes
            rootCount = rootNode.GetNodeCount(True)
            If rootCount > 0 Then
                Dim LookFolder As String() = rootNode.Text.Split(",")
                Try
                    If Not LookFolder(2) Is Nothing Then
                        Dim FolderPath As String = LookFolder(2)
                        If System.IO.Directory.Exists(FolderPath) = True Then
                            rootNode.StateImageIndex = 0
                        End If
                        FolderPath = Nothing
                    End If
                Catch ex As Exception
                End Try
                LookFolder = Nothing
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the second field of the first record whose first field equals nTree, or 0 when
    ''' nothing matches. Example: "Tools,5,C:\x" with nTree "Tools" returns 5. If the matching
    ''' record has no second field, or that field is not numeric, the exception is caught and RetInt
    ''' is still 0.
    ''' </summary>
    Private Function GetImageIndx(ByVal nTree As String) As Integer
        Dim RetInt As Integer = 0
        Try
            For Each item As String In FormFill.TreeBackUpList
                Dim mySubString As String() = item.Split(",")
                If mySubString(0) = nTree Then
                    RetInt = CInt(mySubString(1))
                    Exit For
                End If
                mySubString = Nothing
            Next
        Catch ex As Exception

        End Try
        Return RetInt
    End Function


    ''' <summary>
    ''' Does the same lookup as GetImageIndx, so both return the same number for the same input.
    ''' </summary>
    Private Function GetImageKey(ByVal nTree As String) As Integer
        Dim RetInt As Integer = 0
        Try
            For Each item As String In FormFill.TreeBackUpList
                Dim mySubString As String() = item.Split(",")
                If mySubString(0) = nTree Then
                    RetInt = CInt(mySubString(1))
                    Exit For
                End If
                mySubString = Nothing
            Next
        Catch ex As Exception

        End Try
        Return RetInt
    End Function


    Private Sub TreeView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        Try

        Catch ex As Exception

        End Try
    End Sub

    
    ''' <summary>
    ''' Clearing SelectedNode as the pointer enters means no node shows as selected while the user
    ''' hovers over the tree.
    ''' </summary>
    Private Sub TreeView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.MouseEnter
        AdminTool.Visible = False
        TreeView1.Select()
        TreeView1.SelectedNode = Nothing
    End Sub

    Private Sub TreeView1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub


    ''' <summary>
    ''' Leaf nodes (LastNode is Nothing, so no children) get the Hand cursor. A node with children
    ''' resets the cursor to Arrow, but only once some node has been hovered before, because
    ''' previousNode starts as Nothing.
    ''' </summary>
    Private Sub TreeView1_NodeMouseHover(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseHoverEventArgs) Handles TreeView1.NodeMouseHover
        If Not previousNode Is Nothing Then
            Me.Cursor = Cursors.Arrow
        End If
        If e.Node.LastNode Is Nothing Then
            Me.Cursor = Cursors.Hand
        End If
        previousNode = e.Node

    End Sub

    Private Sub TreeView1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseMove

    End Sub


    ''' <summary>
    ''' Has no Handles clause; HandAding attaches it. Stopping both timers cancels a pending
    ''' re-attach and a pending swap.
    ''' </summary>
    Private Sub LabelAllPrograms_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        LabelAllPrograms.BackColor = Color.LightBlue
        Timer2.Stop()
        Timer1.Stop()
    End Sub

    Private Sub LabelBackAP_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        LabelBackAP.BackColor = Color.LightBlue
        Timer2.Stop()
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' This handler stays attached the whole time, so leaving a label always clears its tint and
    ''' cancels the Timer1 swap, even during the Timer2 cooldown.
    ''' </summary>
    Private Sub LabelAllPrograms_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelAllPrograms.MouseLeave
        LabelAllPrograms.BackColor = Color.WhiteSmoke
        Timer1.Stop()
    End Sub

    Private Sub LabelBackAP_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelBackAP.MouseLeave
        LabelBackAP.BackColor = Color.WhiteSmoke
        Timer1.Stop()
    End Sub

    ''' <summary>
    ''' Starts the Timer1 countdown; Timer1_Tick swaps the view only if the label is still tinted
    ''' when the timer fires.
    ''' </summary>
    Private Sub LabelAllPrograms_MouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Timer2.Stop()
        Timer1.Start()
    End Sub

    Private Sub LabelBackAP_MouseMove(ByVal sender As Object, ByVal e As EventArgs)
        Timer2.Stop()
        Timer1.Start()
    End Sub

    Private Sub LabelAllPrograms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelAllPrograms.Click
        ChangeAllProgramsLabelView()
    End Sub

    Private Sub LabelBackAP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBackAP.Click
        BackAPLBLChange()
    End Sub


    ''' <summary>
    ''' The LightBlue tint serves as the record of which label is hovered, and All Programs is
    ''' checked first. Handlers are detached before DoEvents so pending enter or move events for the
    ''' labels cannot re-enter while the view changes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If LabelAllPrograms.BackColor = Color.LightBlue Then
            RemHandRem()
            Application.DoEvents()
            ChangeAllProgramsLabelView()
        ElseIf LabelBackAP.BackColor = Color.LightBlue Then
            RemHandRem()
            Application.DoEvents()

            BackAPLBLChange()

        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        HandAding()

    End Sub

    ''' <summary>
    ''' Runs only from Timer2_Tick and stops Timer2 itself, so it re-attaches once per swap.
    ''' AddHandler does not check for an existing subscription, so each call must follow a
    ''' RemHandRem or the handlers would run several times per event.
    ''' </summary>
    Private Sub HandAding()

        AddHandler LabelAllPrograms.MouseEnter, AddressOf LabelAllPrograms_MouseEnter
        AddHandler LabelAllPrograms.MouseMove, AddressOf LabelAllPrograms_MouseMove
        AddHandler LabelBackAP.MouseEnter, AddressOf LabelBackAP_MouseEnter
        AddHandler LabelBackAP.MouseMove, AddressOf LabelBackAP_MouseMove

        Application.DoEvents()
        Timer2.Stop()

    End Sub

    ''' <summary>
    ''' Removing a handler that is not attached does nothing, so this is safe to call twice in a
    ''' row, as Timer1_Tick followed by the swap methods does.
    ''' </summary>
    Private Sub RemHandRem()
        Timer2.Stop()

        RemoveHandler LabelAllPrograms.MouseEnter, AddressOf LabelAllPrograms_MouseEnter
        RemoveHandler LabelBackAP.MouseEnter, AddressOf LabelBackAP_MouseEnter
        RemoveHandler LabelAllPrograms.MouseMove, AddressOf LabelAllPrograms_MouseMove
        RemoveHandler LabelBackAP.MouseMove, AddressOf LabelBackAP_MouseMove

        Application.DoEvents()

    End Sub


    ''' <summary>
    ''' Makes the same choice as Timer1_Tick but leaves the hover handlers attached and does not
    ''' call DoEvents.
    ''' </summary>
    Private Sub TcpvViewEffect()

        If LabelAllPrograms.BackColor = Color.LightBlue Then
            ChangeAllProgramsLabelView()
        ElseIf LabelBackAP.BackColor = Color.LightBlue Then
            BackAPLBLChange()
        End If
    End Sub

    ''' <summary>
    ''' Puts the tree and the back label in front. The back label is then tinted as if hovered,
    ''' because the pointer usually rests where the old label was. Handlers stay off until Timer2
    ''' ticks, so Timer2's interval is the shortest time before a hover can swap the view back.
    ''' </summary>
    Private Sub ChangeAllProgramsLabelView()
        LabelAllPrograms.BackColor = Color.WhiteSmoke
        LabelBackAP.BringToFront()
        TreeView1.BringToFront()

        LabelAllPrograms.BackColor = Color.WhiteSmoke
        LabelBackAP.BackColor = Color.LightBlue

        RemHandRem()
        Timer1.Stop()
        Timer2.Start()

    End Sub

    ''' <summary>
    ''' Mirrors ChangeAllProgramsLabelView: puts the grid and the All Programs label in front, tints
    ''' that label, and starts the same cooldown.
    ''' </summary>
    Private Sub BackAPLBLChange()
        LabelBackAP.BackColor = Color.WhiteSmoke
        LabelAllPrograms.BringToFront()
        DGVFirstProg.BringToFront()

        LabelAllPrograms.BackColor = Color.LightBlue
        LabelBackAP.BackColor = Color.WhiteSmoke

        RemHandRem()
        Timer1.Stop()
        Timer2.Start()
    End Sub


    ''' <summary>
    ''' Arms a drag of the row under the pointer, which DGVFirstProg_MouseMove starts once the
    ''' pointer leaves a drag-size square around this point. Outside any row nothing is armed.
    ''' </summary>
    Private Sub DGVFirstProg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVFirstProg.MouseDown
        fromIndex = DGVFirstProg.HitTest(e.X, e.Y).RowIndex
        If fromIndex >= 0 AndAlso e.Button = MouseButtons.Left Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' Centres a drag-size square on the press point. Example: DragSize 4x4 pressed at
            ' (100,50) gives the rectangle (98,48) of size 4x4.
            dragRect = New Rectangle(New Point(e.X - dragSize.Width \ 2, e.Y - dragSize.Height \ 2), dragSize)
        Else
            dragRect = Rectangle.Empty
        End If
    End Sub

    ''' <summary>
    ''' Drop coordinates arrive in screen space and must be converted before HitTest. A drop below
    ''' the last row gives RowIndex -1, which becomes RowCount-1 before the removal. With 5 rows
    ''' that is 4, and after RemoveAt leaves 4 rows, inserting at 4 appends the row. The row has to
    ''' be removed first because a row cannot be inserted into a grid while it still belongs to one.
    ''' The rebuild and the refill of W8_Orb.ProgramsDGV run on every drop, so both copies take the
    ''' new order.
    ''' </summary>
    Private Sub DGVFirstProg_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DGVFirstProg.DragDrop

        Dim clientPoint As Point = DGVFirstProg.PointToClient(New Point(e.X, e.Y))
        dragIndex = DGVFirstProg.HitTest(clientPoint.X, clientPoint.Y).RowIndex
        If e.Effect = DragDropEffects.Move Then
            Dim dragRow As DataGridViewRow = e.Data.GetData(GetType(DataGridViewRow))
            If dragIndex < 0 Then
                dragIndex = DGVFirstProg.RowCount - 1
            End If
            DGVFirstProg.Rows.RemoveAt(fromIndex)
            DGVFirstProg.Rows.Insert(dragIndex, dragRow)
        End If
        CreateStartMenuTX()
        FormFill.TryFillFirstShortcutsDGV(W8_Orb.ProgramsDGV)
    End Sub

    ''' <summary>
    ''' Setting Move on every drag-over lets DragDrop take its Move branch.
    ''' </summary>
    Private Sub DGVFirstProg_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DGVFirstProg.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub DGVFirstProg_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVFirstProg.MouseMove
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            If dragRect <> Rectangle.Empty AndAlso Not dragRect.Contains(e.X, e.Y) Then
                ' DoDragDrop does not return until the drop or cancel ends; the row object itself
                ' is the drag data that DragDrop reads back.
                DGVFirstProg.DoDragDrop(DGVFirstProg.Rows(fromIndex), DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub LabelTransparency_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTransparency.MouseEnter
        LabelTransparency.BackColor = Color.LightBlue
        LabelTransparency.ForeColor = Color.Black
    End Sub

    Private Sub LabelTransparency_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTransparency.MouseLeave
        LabelTransparency.BackColor = Color.WhiteSmoke
        LabelTransparency.ForeColor = Color.Gray
    End Sub

    ''' <summary>
    ''' Dividing with / gives a Double, so a value of 75 gives Opacity 0.75. traktransp is kept so
    ''' LBLTransClick can save it when the panel closes.
    ''' </summary>
    Private Sub TrackBarTransparency_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarTransparency.ValueChanged
        traktransp = TrackBarTransparency.Value
        Me.Opacity = traktransp / 100
        Label1.Text = "Opacity = " & traktransp.ToString & " %"
    End Sub

    ''' <summary>
    ''' Loads the checkboxes from the stored options before toggling the panel. An empty option
    ''' counts as "show". Changing CheckState raises CheckedChanged, which writes the same option
    ''' back. Any other stored value leaves the checkbox as it was.
    ''' </summary>
    Private Sub LabelTransparency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTransparency.Click
        If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
            CheckBoxConfirmation.CheckState = CheckState.Checked
        ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
            CheckBoxConfirmation.CheckState = CheckState.Unchecked
        End If
        Dim ts As Boolean = TrySetMWExplorer()
        LBLTransClick()
    End Sub

    ''' <summary>
    ''' Removing before adding keeps repeated calls from stacking a second subscription on each
    ''' label. It returns False only if something throws; an unrecognised option changes nothing and
    ''' still returns True.
    ''' </summary>
    Function TrySetMWExplorer() As Boolean
        Try
            If W8_Orb.wexplorerPanelOpt = "Show Mini Explorer" Or W8_Orb.wexplorerPanelOpt = "" Then
                CheckBoxMExplorer.CheckState = CheckState.Checked
                Dim rs As Boolean = RemovingLLabelHandlers()
                Dim cs As Boolean = AddLinkLabelHandler()
            ElseIf W8_Orb.wexplorerPanelOpt = "NoExplorer" Then
                CheckBoxMExplorer.CheckState = CheckState.Unchecked
                Dim ms As Boolean = RemovingLLabelHandlers()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' These handlers are tied to MouseHover, so they run when the pointer rests on a label, not
    ''' the moment it enters.
    ''' </summary>
    Function AddLinkLabelHandler() As Boolean
        Try
            AddHandler LabelDoc.MouseHover, AddressOf LabelDoc_MouseEnter
            AddHandler LabelUser.MouseHover, AddressOf LabelUser_MouseEnter
            AddHandler LabelDown.MouseHover, AddressOf LabelDown_MouseEnter
            AddHandler LabelMusic.MouseHover, AddressOf LabelMusic_MouseEnter
            AddHandler LabelPictures.MouseHover, AddressOf LabelPictures_MouseEnter
            AddHandler LabelVideos.MouseHover, AddressOf LabelVideos_MouseEnter
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function RemovingLLabelHandlers() As Boolean
        Try
            RemoveHandler LabelDoc.MouseHover, AddressOf LabelDoc_MouseEnter
            RemoveHandler LabelUser.MouseHover, AddressOf LabelUser_MouseEnter
            RemoveHandler LabelDown.MouseHover, AddressOf LabelDown_MouseEnter
            RemoveHandler LabelMusic.MouseHover, AddressOf LabelMusic_MouseEnter
            RemoveHandler LabelPictures.MouseHover, AddressOf LabelPictures_MouseEnter
            RemoveHandler LabelVideos.MouseHover, AddressOf LabelVideos_MouseEnter
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opening the panel refreshes the pin button first. Closing it writes traktransp through
    ''' SetTransparency, so the chosen opacity is saved only when the panel is closed through this
    ''' toggle.
    ''' </summary>
    Private Sub LBLTransClick()
        If Panel3.Visible = False Then
            EnableDisableShortcutsAdd()
            Panel3.BringToFront()
            Panel3.Visible = True
           
        ElseIf Panel3.Visible = True Then
            Dim ZbWrite As Boolean = SetTransparency.WriteTransparency(traktransp)

            Panel3.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Handles the panel's visibility and the label's colour changes. While the panel is visible,
    ''' any hover colour set on the label is replaced by the open-state colours, so the label stays
    ''' highlighted until the panel closes.
    ''' </summary>
    Private Sub Panel3_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTransparency.ForeColorChanged, LabelTransparency.BackColorChanged, Panel3.VisibleChanged
        If sender Is Panel3 OrElse Panel3.Visible Then
            ChangeForeAndBackColorSettingsLabel()
        End If
    End Sub
    Private Sub ChangeForeAndBackColorSettingsLabel()
        If Panel3.Visible = True Then
            LabelTransparency.Text = "Close StartMenu Settings  "
            LabelTransparency.BackColor = Color.LightBlue
            LabelTransparency.ForeColor = Color.Black
        ElseIf Panel3.Visible = False Then
            LabelTransparency.Text = "StartMenu Settings  "
            LabelTransparency.BackColor = Color.WhiteSmoke
            LabelTransparency.ForeColor = Color.Gray
        End If
    End Sub
    Private Sub Button2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        ButtonSHTDOption.ForeColor = Color.DeepSkyBlue
        Button2.ForeColor = Color.DeepSkyBlue
    End Sub
    Private Sub Button2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        ButtonSHTDOption.ForeColor = Color.White
        Button2.ForeColor = Color.White
    End Sub
    Private Sub ButtonSHTDOption_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSHTDOption.MouseEnter
        ' The menu opens on hover, not only on click; ContextMenuStrip3_MouseLeave closes it
        ' again.
        Dim pnt As Point = W8Start.ShutDownOptions()
        ContextMenuStrip3.Show(pnt)
        ButtonSHTDOption.ForeColor = Color.DeepSkyBlue
    End Sub
    Private Sub ButtonSHTDOption_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSHTDOption.MouseLeave
        ButtonSHTDOption.ForeColor = Color.White
    End Sub
    ''' <summary>
    ''' A button raises Click for a left mouse click, before MouseClick, and for Enter or Space, which
    ''' raise no MouseClick: this one handler opens the menu once in either case.
    ''' </summary>
    Private Sub ButtonSHTDOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSHTDOption.Click
        Dim pnt As Point = W8Start.ShutDownOptions()
        ContextMenuStrip3.Show(pnt)
    End Sub

    ''' <summary>
    ''' Shared, so it reads the default instance My.Forms.W8Start, not the caller. It places the
    ''' menu 400 px right of the form's left edge, with its bottom 24 px below Panel4's top.
    ''' Example: form at (100,200), Panel4.Y 500, menu height 120 gives Y2 = 200+500-120+24 = 604
    ''' and a point of (500,604). If any access throws, the default Point (0,0) is returned.
    ''' </summary>
    Shared Function ShutDownOptions() As Point
        Dim PrimaryHorizontal As Integer
        If Not Screen.PrimaryScreen Is Nothing Then
            With Screen.PrimaryScreen.Bounds
                PrimaryHorizontal = .Width
                Dim PrimaryVertical As Integer = .Height
            End With
        End If
        Dim point As Point

        Try
            Dim W8StartLocation As Point = My.Forms.W8Start.Bounds.Location
            Dim W8StartX As Integer = W8StartLocation.X
            Dim W8StartY As Integer = W8StartLocation.Y
            Dim btmShutDown As Integer = My.Forms.W8Start.Panel4.Location.Y
            Dim Y1 As Integer = My.Forms.W8Start.ContextMenuStrip3.Height
            Dim Y2 As Integer = W8StartY + btmShutDown - Y1 + 24
            point = New Point(W8StartX + 400, Y2)
        Catch ex As Exception

        End Try
        Return point
    End Function
    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        Me.TRYLOGOFFComp()
    End Sub
    ''' <summary>
    ''' The menu and this form close before Form1 is called. An empty option counts as asking for
    ''' confirmation. Any other option value ends after the close with no power action, and the
    ''' restart, sleep, hibernate and shutdown methods below follow the same pattern.
    ''' </summary>
    Sub TRYLOGOFFComp()
        Try
            ContextMenuStrip3.Close()
            Me.Close()
            If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
                Form1.TryLogoffC()
            ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
                Form1.LogoffComputer()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RestartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartToolStripMenuItem.Click
        Me.TRYRESTARTComp()
    End Sub
    Sub TRYRESTARTComp()
        Try
            ContextMenuStrip3.Close()
            Me.Close()
            If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
                Form1.TryRestartC()
            ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
                Form1.RestartComputer()
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub SleepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SleepToolStripMenuItem.Click
        Me.TRYSLEEPComp()
    End Sub
    Sub TRYSLEEPComp()
        Try
            ContextMenuStrip3.Close()
            Me.Close()
            If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
                Form1.TrySleepC()
            ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
                Form1.SleepComputer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub HibernateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HibernateToolStripMenuItem.Click
        Me.TRYHIBERNATEComp()
    End Sub
    Sub TRYHIBERNATEComp()
        Try
            ContextMenuStrip3.Close()
            Me.Close()
            If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
                Form1.TryHibernateC()
            ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
                Form1.HibernateComputer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Bound to MouseClick, so only a mouse click on Button2 starts a shutdown; a key press on the
    ''' focused button raises Click but not MouseClick.
    ''' </summary>
    Private Sub Button2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseClick
        Me.TRYSHUTdownComp()
    End Sub
    Sub TRYSHUTdownComp()
        Try
            ContextMenuStrip3.Close()
            Me.Close()
            If W8_Orb.confirmPanelOpt = "Show Confirmation Panel" Or W8_Orb.confirmPanelOpt = "" Then
                Form1.TryShutdownC()
            ElseIf W8_Orb.confirmPanelOpt = "NoConfirmationShow" Then
                Form1.ShutdownComputer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lets the hover-opened menu dismiss itself once the pointer moves off it.
    ''' </summary>
    Private Sub ContextMenuStrip3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip3.MouseLeave
        ContextMenuStrip3.Close()

    End Sub

    ''' <summary>
    ''' These exact strings are what LabelTransparency_Click and the TRY*Comp methods compare
    ''' against, so a change here must be matched there.
    ''' </summary>
    Private Sub CheckBoxConfirmation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxConfirmation.CheckedChanged
        If CheckBoxConfirmation.CheckState = CheckState.Checked Then
            W8_Orb.ConfirmationOption.OptionWriteConf("Show Confirmation Panel")
        ElseIf CheckBoxConfirmation.CheckState = CheckState.Unchecked Then
            W8_Orb.ConfirmationOption.OptionWriteConf("NoConfirmationShow")
        End If
    End Sub

    Private Sub CheckBoxStart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStart.CheckedChanged
        If CheckBoxStart.CheckState = CheckState.Unchecked Then
            StartMenuWithW8.WriteStartUpWay("Zero")
        ElseIf CheckBoxStart.CheckState = CheckState.Checked Then
            StartMenuWithW8.WriteStartUpWay("StartWith")
        End If
    End Sub

    ''' <summary>
    ''' Unchecking deletes the startup file and checking writes it. CheckDesktopMetroStartUp reads
    ''' the same path, so all three copies of the literal must stay identical.
    ''' </summary>
    Private Sub CheckBoxStartFromDesktop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStartFromDesktop.CheckedChanged
        If CheckBoxStartFromDesktop.CheckState = CheckState.Unchecked Then
            Dim FromDesktopStartFile As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\StartUp\ShowDesktopFirst.scf"
            Dim DeleteFromDesktop As Boolean = StartMenuWithW8.DeleteFromDesktopFirst(FromDesktopStartFile)
            FromDesktopStartFile = Nothing
        ElseIf CheckBoxStartFromDesktop.CheckState = CheckState.Checked Then
            Dim FromDesktopStartFile As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\StartUp\ShowDesktopFirst.scf"
            Dim TryAddToStartUp As Boolean = StartMenuWithW8.WriteForDesktopStart(FromDesktopStartFile)
            FromDesktopStartFile = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Setting CheckState here raises CheckBoxStart_CheckedChanged when the value changes, which
    ''' writes the same setting back through StartMenuWithW8.
    ''' </summary>
    Public Function CheckCKStartUp() As Boolean
        Try
            Dim tryCheckStart As Boolean = StartMenuWithW8.CheckStartUp
            If tryCheckStart = False Then
                CheckBoxStart.CheckState = CheckState.Unchecked
            ElseIf tryCheckStart = True Then
                CheckBoxStart.CheckState = CheckState.Checked
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty result leaves the checkbox untouched. The lookup runs before the Try, so an
    ''' exception from it reaches the caller rather than returning False.
    ''' </summary>
    Public Function CheckDesktopMetroStartUp() As Boolean
        Dim FromDesktopStartFile As String = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\StartUp\ShowDesktopFirst.scf"
        Dim retMTDesktop As String = StartMenuWithW8.RetriveTypeOfStart(FromDesktopStartFile)
        Try
            If retMTDesktop = "" Then

            ElseIf retMTDesktop = "metro" Then
                CheckBoxStartFromDesktop.CheckState = CheckState.Unchecked
            ElseIf retMTDesktop = "desktop" Then
                CheckBoxStartFromDesktop.CheckState = CheckState.Checked
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pinning is capped at 15 rows: at 15 or more the pin button is disabled.
    ''' </summary>
    Private Sub EnableDisableShortcutsAdd()
        Try
            If DGVFirstProg.Rows.Count >= 15 Then
                ButtonPinFile.Enabled = False
            ElseIf DGVFirstProg.Rows.Count < 15 Then
                ButtonPinFile.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' LBLTransClick runs while the panel is open, so it closes the panel and saves opacity before
    ''' the dialog appears. A Cancel restores with AddMMClk; on OK the chosen path and its bare name
    ''' go to AddingExtraFileToSM. Example: C:\Apps\Tool.exe gives the name "Tool".
    ''' </summary>
    Private Sub ButtonPinFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPinFile.Click
        LBLTransClick()
        RemoveMMCLK()

        With OpenFileDialogPinFile
            .Title = "W8 Sidebar  -  Start Menu  -  Select a File"
            .InitialDirectory = "c:\"
            .Filter = "*.exe , *.msc , *.lnk , *.url|*.exe; *.msc; *.lnk; *.url"
            .FileName = ""
            .DefaultExt = "*.exe , *.msc , *.lnk , *.url|*.exe; *.msc; *.lnk; *.url"
        End With
        Dim MyDialogResult As DialogResult = OpenFileDialogPinFile.ShowDialog()
        If MyDialogResult = DialogResult.OK Then
            Try
                ExeFileToPin = OpenFileDialogPinFile.FileName
                NewFileToBePinned = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialogPinFile.FileName)
                RemoveMMCLK()
                AddingExtraFileToSM(ExeFileToPin, NewFileToBePinned)
            Catch ex As Exception
            End Try
        ElseIf MyDialogResult = DialogResult.Cancel Then
            AddMMClk()
        End If
    End Sub

End Class
End Namespace
