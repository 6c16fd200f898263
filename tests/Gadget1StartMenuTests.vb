Imports System.Reflection

''' <summary>
''' The start orb and the start menu: Form1 opens W8_Orb when "StartMenu StartUp.txt" says
''' "StartWith"; a left press on the orb toggles W8Start, whose pinned list is kept in
''' StartMenuItems.txt. Pinned programs are made scripts that leave "name.ran" when started.
''' </summary>
<Collection("Gadget1")>
Public Class Gadget1StartMenuTests
    Implements IDisposable
    Private Shared ReadOnly home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Private Shared ReadOnly menuDir As String = Path.Combine(home, "W8 Sidebar", "StartMenu")
    Private Shared ReadOnly items As String = Path.Combine(menuDir, "StartMenuItems.txt")

    Public Sub New(ByVal fixture As Gadget1Fixture)
    End Sub

    ''' <summary>The menu and the orb close as they do with the sidebar.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() Gadget1.Form1.TryFRMOrbClose.TryClosingStartMenu())
    End Sub

    Private Shared Function MakeProgram(ByVal name As String) As String
        Dim prog As String = Path.Combine(home, "made", name & ".exe")
        Directory.CreateDirectory(Path.GetDirectoryName(prog))
        File.WriteAllText(prog, "#!/bin/sh" & vbLf & "touch """ & Path.ChangeExtension(prog, ".ran") & """" & vbLf)
        Process.Start("chmod", "+x """ & prog & """").WaitForExit()
        Return prog
    End Function

    ''' <summary>Opens the orb as Form1 does at start, with the pinned list saved as lines, then the menu.</summary>
    Private Shared Function OpenOrbAndMenu(ByVal lines As String()) As Gadget1.W8Start
        Directory.CreateDirectory(menuDir)
        File.WriteAllText(Path.Combine(menuDir, "StartMenu StartUp.txt"), "StartWith" & vbLf)
        File.WriteAllLines(items, lines)
        Run(Sub() Gadget1.Form1.ORBThreadVerify.Main())
        Assert.True(WaitFor(Function() DefaultOf(Of Gadget1.W8_Orb)().Visible AndAlso Gadget1.W8_Orb.VisibilCounter = 1, 15000), "orb not loaded")
        Return ClickOrb()
    End Function

    Private Shared Function ClickOrb() As Gadget1.W8Start
        Dim m As Gadget1.W8Start = Nothing
        Run(Sub() Raise(DefaultOf(Of Gadget1.W8_Orb)(), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0)))
        Assert.True(WaitFor(Function()
                                m = DefaultOf(Of Gadget1.W8Start)()
                                Return m.Visible
                            End Function, 5000), "menu not shown")
        Return m
    End Function

    ''' <summary>Pins prog with the settings panel's button, typing it in the file dialog that opens.</summary>
    Private Shared Sub Pin(ByVal m As Gadget1.W8Start, ByVal prog As String)
        Run(Sub()
                Dim t As New Timer With {.Interval = 500}
                AddHandler t.Tick, Sub()
                                       t.Stop()
                                       Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(m.OpenFileDialogPinFile)
                                       CType(field("fileNameComboBox"), ComboBox).Text = prog
                                       CType(field("openSaveButton"), Button).PerformClick()
                                   End Sub
                t.Start()
                Raise(m.LabelTransparency, "OnClick", EventArgs.Empty)
                m.ButtonPinFile.PerformClick()
            End Sub)
    End Sub

    Private Shared Function RowNames(ByVal dgv As DataGridView) As String()
        Return dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray
    End Function

    Private Shared Function RowPoint(ByVal dgv As DataGridView, ByVal row As Integer) As Point
        Dim r As Rectangle = dgv.GetRowDisplayRectangle(row, False)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    ''' <summary>Presses the left button on row from and drops it at the grid's point to.</summary>
    Private Shared Sub Drag(ByVal g As DataGridView, ByVal from As Integer, ByVal [to] As Point)
        Dim p As Point = RowPoint(g, from)
        Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        Dim target As Point = g.PointToScreen([to])
        Raise(g, "OnDragDrop", New DragEventArgs(New DataObject(g.Rows(from)), 1, target.X, target.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    Private Shared Function Line(ByVal prog As String) As String
        Return "," & Path.GetFileNameWithoutExtension(prog) & "," & prog & "," & prog
    End Function

    <Fact>
    Public Sub TheOrbOpensTheMenuWhosePinnedFilesLaunchReorderUnpinAndAreReadBack()
        Dim alpha As String = MakeProgram("Alpha")
        Dim beta As String = MakeProgram("Beta")
        Dim m As Gadget1.W8Start = OpenOrbAndMenu({})
        Pin(m, alpha)
        Pin(m, beta)
        Assert.Equal({Line(alpha), Line(beta)}, File.ReadAllLines(items))

        ' A left click on a pinned row starts it and hides the menu.
        Run(Sub() Raise(m.DGVFirstProg, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))))
        Assert.True(WaitFor(Function() File.Exists(Path.ChangeExtension(alpha, ".ran")), 5000), "not launched")
        Run(Sub() Assert.False(m.Visible))

        ' Opened again, Beta is dragged onto Alpha's row.
        m = ClickOrb()
        Run(Sub()
                Assert.Equal({"Alpha", "Beta"}, RowNames(m.DGVFirstProg))
                Drag(m.DGVFirstProg, 1, RowPoint(m.DGVFirstProg, 0))
                Assert.Equal({"Beta", "Alpha"}, RowNames(m.DGVFirstProg))
                Assert.Equal({"Beta", "Alpha"}, RowNames(Gadget1.W8_Orb.ProgramsDGV))
            End Sub)
        Assert.Equal({Line(beta), Line(alpha)}, File.ReadAllLines(items))

        ' A right click marks Alpha for the unpin menu, shown at the cursor: GetCursorPos is user32, not here.
        Run(Sub()
                Dim ex As Exception = Record.Exception(Sub() Raise(m.DGVFirstProg, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(1, 1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))))
                Assert.IsAssignableFrom(Of TypeLoadException)(ex.InnerException)
                m.RemoveFromStartMenuToolStripMenuItem.PerformClick()
                Assert.Equal({"Beta"}, RowNames(m.DGVFirstProg))
            End Sub)
        Assert.Equal({Line(beta)}, File.ReadAllLines(items))

        ' The options are saved as the settings panel closes.
        Run(Sub()
                Raise(m.LabelTransparency, "OnClick", EventArgs.Empty)
                m.CheckBoxConfirmation.Checked = False
                m.CheckBoxMExplorer.Checked = False
                m.TrackBarTransparency.Value = 70
                Raise(m.LabelTransparency, "OnClick", EventArgs.Empty)
            End Sub)

        ' The menu hidden with the orb, the orb closed and opened anew: all is read back.
        Run(Sub()
                Raise(DefaultOf(Of Gadget1.W8_Orb)(), "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
                DefaultOf(Of Gadget1.W8_Orb)().CloseW8StartMenuToolStripMenuItem.PerformClick()
            End Sub)
        m = OpenOrbAndMenu(File.ReadAllLines(items))
        Run(Sub()
                Assert.Equal({"Beta"}, RowNames(m.DGVFirstProg))
                Assert.False(m.CheckBoxConfirmation.Checked)
                Assert.False(m.CheckBoxMExplorer.Checked)
                Assert.True(m.CheckBoxStart.Checked)
                Assert.Equal(70, m.TrackBarTransparency.Value)
                Assert.Equal(0.7, m.Opacity, 2)
            End Sub)
    End Sub

    <Fact>
    Public Sub AFileOfTheSameNameOrAnotherTypeIsNotPinnedAndARowDroppedBelowTheListGoesLast()
        Dim alpha As String = MakeProgram("Alpha")
        Dim beta As String = MakeProgram("Beta")
        Dim notes As String = Path.Combine(home, "made", "notes.txt")
        File.WriteAllText(notes, "")
        ' A saved line of fewer than four fields is skipped.
        Dim m As Gadget1.W8Start = OpenOrbAndMenu({Line(alpha), ",Broken", Line(beta)})
        Run(Sub() Assert.Equal({"Alpha", "Beta"}, RowNames(m.DGVFirstProg)))
        Pin(m, beta)
        Pin(m, notes)
        Run(Sub()
                Assert.Equal(notes, m.OpenFileDialogPinFile.FileName)
                Assert.Equal({"Alpha", "Beta"}, RowNames(m.DGVFirstProg))
                Assert.True(m.DGVFirstProg.Rows(1).Selected)
                Drag(m.DGVFirstProg, 0, New Point(10, m.DGVFirstProg.Height - 5))
                Assert.Equal({"Beta", "Alpha"}, RowNames(m.DGVFirstProg))
            End Sub)
        Assert.Equal({Line(beta), Line(alpha)}, File.ReadAllLines(items))
    End Sub

    <Fact>
    Public Sub TheAdminToolsFlyoutTogglesAndTheShutdownMenuOpensFromTheKeyboard()
        Dim m As Gadget1.W8Start = OpenOrbAndMenu({})
        Run(Sub()
                Raise(m.LabAdmTools, "OnClick", EventArgs.Empty)
                Dim tools As Form = DefaultOf(Of Gadget1.AdminTool)()
                Assert.True(tools.Visible, "flyout")
                ' Beside the menu's right edge, as the menu sits in the screen's left half.
                Assert.Equal(New Point(m.Left + 415, m.Top + m.PictureBox1.Top), tools.Location)
                Raise(m.LabAdmTools, "OnClick", EventArgs.Empty)
                Assert.False(tools.Visible)

                ' Space on the focused button raises Click, not MouseClick.
                Dim opened As Boolean = False
                AddHandler m.ContextMenuStrip3.Opened, Sub() opened = True
                Raise(m.ButtonSHTDOption, "OnKeyUp", New KeyEventArgs(Keys.Space))
                Assert.True(opened, "shutdown menu")
                m.ContextMenuStrip3.Close()
            End Sub)
    End Sub
End Class
