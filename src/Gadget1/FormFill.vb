Imports System.IO

Namespace Gadget1
''' <summary>
''' Fills the start menu's data: the All Programs tree from the Start Menu program folders, and the
''' pinned programs from StartMenuItems.txt.
''' </summary>
Public NotInheritable Class FormFill

    ''' <summary>
    ''' One line a tree node, matched by node text in field 0. A program gives
    ''' "name,image index,launch path,shortcut path", a folder "name,image index,folder path".
    ''' </summary>
    Public Shared TreeBackUpList As New List(Of String)

    ''' <summary>
    ''' Builds W8_Orb.BackTreeView from the all-users and the user's program folders, whose
    ''' folders of the same name merge. The icons go to iml under the launch path, which marks
    ''' the ".msc" ones that CopyTreesNod.ReplaceImages swaps. The pinned grid dgv is filled later,
    ''' by TryFillFirstShortcutsDGV.
    ''' </summary>
    Public Shared Function FillAllTreesView(ByVal dgv As DataGridView, ByVal iml As ImageList) As TreeView
        TreeBackUpList.Clear()
        For Each root As String In {Environment.GetFolderPath(Environment.SpecialFolder.CommonPrograms), Environment.GetFolderPath(Environment.SpecialFolder.Programs)}
            AddFolderNodes(root, W8_Orb.BackTreeView.Nodes, iml)
        Next
        Return W8_Orb.BackTreeView
    End Function

    Private Shared Sub AddFolderNodes(ByVal dir As String, ByVal nodes As TreeNodeCollection, ByVal iml As ImageList)
        If Not Directory.Exists(dir) Then Exit Sub
        For Each subDir As String In Directory.GetDirectories(dir)
            Dim nm As String = Path.GetFileName(subDir)
            Dim node As TreeNode = nodes(nm)
            If node Is Nothing Then
                Dim idx As Integer = AddImage(iml, subDir, AdminTool.GTSHPICT.GetSpecialIconsToBitmap(subDir))
                node = nodes.Add(nm, nm, idx, idx)
                TreeBackUpList.Add(nm & "," & idx & "," & subDir)
            End If
            AddFolderNodes(subDir, node.Nodes, iml)
        Next
        For Each fil As String In Directory.GetFiles(dir)
            Dim ext As String = Path.GetExtension(fil).ToLower
            If ext = ".lnk" Or ext = ".url" Or ext = ".exe" Or ext = ".msc" Then
                Dim nm As String = Path.GetFileNameWithoutExtension(fil)
                Dim run As String = fil
                If ext = ".lnk" Then run = ShortcutTarget(fil)
                Dim idx As Integer = AddImage(iml, run, CheckIfIcoBitmapLarge(fil, nm, False))
                nodes.Add(nm, nm, idx, idx)
                TreeBackUpList.Add(nm & "," & idx & "," & run & "," & fil)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the picture's index in iml, or -1 when there is no picture.
    ''' </summary>
    Private Shared Function AddImage(ByVal iml As ImageList, ByVal key As String, ByVal bmp As Bitmap) As Integer
        If bmp Is Nothing Then Return -1
        iml.Images.Add(key, bmp)
        Return iml.Images.Count - 1
    End Function

    ''' <summary>
    ''' A shortcut whose target cannot be read is launched as itself.
    ''' </summary>
    Private Shared Function ShortcutTarget(ByVal lnk As String) As String
        Try
            Dim wsh As New IWshRuntimeLibrary.WshShell
            Dim target As String = CType(wsh.CreateShortcut(lnk), IWshRuntimeLibrary.IWshShortcut).TargetPath
            If target <> "" Then Return target
        Catch ex As Exception
        End Try
        Return lnk
    End Function

    ''' <summary>
    ''' Refills dgv with the pinned programs saved in StartMenuItems.txt, one ",name,launch
    ''' path,target" line each, as rows {icon, name, launch path, target}.
    ''' </summary>
    Public Shared Sub TryFillFirstShortcutsDGV(ByVal dgv As DataGridView)
        Try
            dgv.Rows.Clear()
            If Not File.Exists(W8Start.StartMenuTX) Then Exit Sub
            For Each lne As String In File.ReadAllLines(W8Start.StartMenuTX)
                Dim fld As String() = lne.Split(","c)
                If fld.Length >= 4 Then
                    dgv.Rows.Add(GettingIcoAndBitmapLarge(fld(3), fld(2), True), fld(1), fld(2), fld(3))
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The icon of the file at pth as a bitmap, 32 pixels square when large and 16 otherwise; an
    ''' ".ico" file is its own picture. Nothing when the file has no readable icon. nam is the
    ''' name the file is listed under.
    ''' </summary>
    Public Shared Function CheckIfIcoBitmapLarge(ByVal pth As String, ByVal nam As String, ByVal large As Boolean) As Bitmap
        Dim side As Integer = If(large, 32, 16)
        Try
            Using ico As Icon = If(pth.ToLower.EndsWith(".ico"), New Icon(pth), Icon.ExtractAssociatedIcon(pth))
                Return New Bitmap(ico.ToBitmap, side, side)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The icon of the target when it is a file, else of the launch path.
    ''' </summary>
    Public Shared Function GettingIcoAndBitmapLarge(ByVal trgt As String, ByVal run As String, ByVal large As Boolean) As Bitmap
        If File.Exists(trgt) Then Return CheckIfIcoBitmapLarge(trgt, Path.GetFileNameWithoutExtension(trgt), large)
        Return CheckIfIcoBitmapLarge(run, Path.GetFileNameWithoutExtension(run), large)
    End Function

End Class
End Namespace
