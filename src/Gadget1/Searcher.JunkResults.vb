' Collects junk file and folder paths in JunkList, shows them in DataGridView1 with last-write
' time and size, keeps a running byte total in fqr, and lets the user delete entries one at a time
' or in bulk. When a search ends, SearchEndaddRows starts a worker thread running ADDBack, which
' reads each path's metadata and hands every row to the UI thread through Invoke. After the loop,
' ADDBack sorts the grid and calls RestOFjob, which copies the rows into backup grids, sends a
' comma-joined list to Form1 and resets shared flags. While work runs, mouse handlers on most
' controls move focus to Panel1, and they are removed afterwards. Label6's summary is rebuilt in
' many places, adding Form1.GOZSZ and Form1.GozCount when CheckBox11 is checked.
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D

Namespace Gadget1
Partial Public Class Searcher
    Inherits Form

    ''' <summary>
    ''' The string errassStop picks the mode: "zero" shows live progress plus elapsed time, and
    ''' "100%" shows the finished text. Any other value leaves Label12 unchanged, but the bar is
    ''' still recolored.
    ''' </summary>
    Private Sub ErasserTimer_Tick(sender As Object, e As EventArgs) Handles ErasserTimer.Tick
        Dim Nartist = ErasserStopwatch.Elapsed
        Dim OKKBollinger As String = SetLBLElapsed(Nartist)

        If errassStop = "zero" Then
            ' The bar is rescaled first so that GetErraserSBarValue reads the current Value and
            ' Maximum, and the elapsed text is also kept in errassCounterStop.
            ErrasserBarScale()
            Dim scstring As String = GetErraserSBarValue(SPBar1.Value, SPBar1.Maximum)
            Dim Kollager As String = scstring & OKKBollinger
            errassCounterStop = OKKBollinger
            Label12.Text = Kollager

        ElseIf errassStop = "100%" Then

            Dim Kollager As String = "100%" & OKKBollinger
            Label12.Text = Kollager
            Application.DoEvents()

        End If
        ErrasserBarColor()
        Nartist = Nothing
        OKKBollinger = Nothing

    End Sub

    ''' <summary>
    ''' The four ranges do not overlap and together cover every value, so exactly one color applies;
    ''' for example, PrimPGB 450 fails the first two tests and passes the third, giving orange.
    ''' </summary>
    Private Sub ErrasserBarColor()

        If PrimPGB <= 100 Then SPBar1.ProgressBarColor = Color.PaleGreen

        If PrimPGB > 100 And PrimPGB <= 300 Then SPBar1.ProgressBarColor = Color.NavajoWhite

        If PrimPGB > 300 And PrimPGB <= 600 Then SPBar1.ProgressBarColor = Color.Orange

        If PrimPGB > 600 Then SPBar1.ProgressBarColor = Color.Red

    End Sub

    Private Sub ErrasserBarScale()
        ' Maximum is set before Value and is one above ErrasserCounter, so a counter of 0 still
        ' gives a maximum of 1; a PrimPGB of zero or below is shown as 0.
        SPBar1.Maximum = ErrasserCounter + 1
        If PrimPGB > 0 Then SPBar1.Value = PrimPGB Else SPBar1.Value = 0

    End Sub


    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Private Sub UpdateDataDirectoryGridView(dirky As String, tmr As String)
        ' JunkList is the duplicate guard, so a path already listed adds no row. Folder rows leave
        ' both size columns blank and do not change fqr.
        If Not JunkList.Items.Contains(dirky) Then
            JunkList.Items.Add(dirky)
            Dim ARRJL() As String = New String() {"", dirky, tmr, "", ""}
            FilesReservedList.Add(ARRJL)
            DataGridView1.Rows.Add(ARRJL)
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If
    End Sub

    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Private Sub NoDuplicatesInList(ByVal lstww As ListBox, ByVal strww As String, ByVal lastWrite As String, ByVal fileLength As Long)

        ' File rows keep the raw length as text in column 4, so that a later single-item delete
        ' can parse it and subtract it from fqr.
        If Not lstww.Items.Contains(strww) Then
            lstww.Items.Add(strww)
            Dim ARRAY() As String = New String() {"", strww, lastWrite, GetSizeReadable(fileLength), fileLength.ToString}
            fqr += fileLength
            FilesReservedList.Add(ARRAY)

            DataGridView1.Rows.Add(ARRAY)
            Label6.Text = GetSizeReadable(fqr) & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If

    End Sub

    Private Function DGVtimewrite(ByRef strww As String) As String
        ' Both helpers overwrite the shared field FileInfRead, so its value is whatever path was
        ' read last.
        FileInfRead = My.Computer.FileSystem.GetFileInfo(strww)

        Return FileInfRead.LastWriteTime.ToString
    End Function
    Private Function DGVfilesize(ByRef strww As String) As Long
        FileInfRead = My.Computer.FileSystem.GetFileInfo(strww)

        Return FileInfRead.Length
    End Function

    ''' <summary>
    ''' Returns the directory's last-write time as text, not a size.
    ''' </summary>
    Private Function DGVDIRsize(ByRef Dstrww As String) As String
        DirInfRead = My.Computer.FileSystem.GetDirectoryInfo(Dstrww)

        Return DirInfRead.LastWriteTime.ToString
    End Function

    ''' <summary>
    ''' Rebuilds FirstFileListBackUp and Form1.BKKDgv as copies of DataGridView1. Both are cleared
    ''' first so that row index ERfl lines up in all three grids.
    ''' </summary>
    Private Sub LBLUpdate(tPd As Long)

        Label6.Text = GetSizeReadable(tPd).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"
        FirstFileListBackUp.Rows.Clear()

        Form1.BKKDgv.Rows.Clear()
        Application.DoEvents()

        If DataGridView1.Rows.Count > 0 Then
            For ERfl As Integer = 0 To DataGridView1.Rows.Count - 1
                Dim row = DataGridView1.Rows(ERfl)

                FirstFileListBackUp.Rows.Add(TryCast(row.Clone(), DataGridViewRow))
                Form1.BKKDgv.Rows.Add(TryCast(row.Clone(), DataGridViewRow))

                ' DataGridViewRow.Clone does not carry cell values, so each value is copied by
                ' column index after the cloned row is added.
                For Each olCell As DataGridViewCell In row.Cells

                    FirstFileListBackUp.Rows(ERfl).Cells(olCell.ColumnIndex).Value = olCell.Value
                    Form1.BKKDgv.Rows(ERfl).Cells(olCell.ColumnIndex).Value = olCell.Value
                Next
            Next

        End If

    End Sub

    Private Sub LoadFilesReservedList()
        DataGridView1.Rows.Clear()
        Application.DoEvents()
        ' Restores the grid from the string arrays that were stored as rows were added, leaving
        ' fqr as it was.
        For Each Rdg In FilesReservedList

            DataGridView1.Rows.Add(Rdg)

        Next

        If CheckBox11.CheckState = CheckState.Checked Then
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"

        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If

    End Sub

    Private Sub SearchEndaddRows()

        If JunkList.Items.Count > 0 Then

            ' fqr and djk are zeroed before the thread starts, so ADDBack's callbacks total sizes
            ' from nothing.
            Timer5.Stop()
            fqr = 0
            djk = 0

            FillJnkDGV = New Threading.Thread(AddressOf ADDBack)
            FillJnkDGV.IsBackground = True
            FillJnkDGV.Priority = Threading.ThreadPriority.Highest
            FillJnkDGV.Start()


        End If

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. A path that is neither a file nor a folder is skipped, and an
    ''' exception on one item is swallowed so that the loop goes on to the next.
    ''' </summary>
    Private Sub ADDBack()
        If JunkList.Items.Count > 0 Then
            For info = 0 To JunkList.Items.Count - 1

                Try
                    Dim fileSystem As New IWshRuntimeLibrary.FileSystemObject
                    Dim fh = JunkList.Items(info)

                    If fileSystem.FileExists(fh) Then
                        Dim qzm As Long = fileSystem.GetFile(fh).Size

                        Dim dirtm As String = fileSystem.GetFile(fh).DateLastModified.ToString

                        ' Invoke blocks until the UI thread has added the row, so fqr grows in
                        ' list order and is complete before RestOFjob reads it.
                        DataGridView1.Invoke(New JunkFlCallback(AddressOf ADDJunkFlBack), fh.ToString, dirtm, qzm)

                    ElseIf fileSystem.FolderExists(fh) Then
                        Dim dirtm As String = fileSystem.GetFolder(fh).DateLastModified.ToString
                        DataGridView1.Invoke(New JunkDirCallback(AddressOf ADDJunkDirBack), fh.ToString, dirtm)

                    End If

                Catch ex As Exception

                End Try


            Next

            ' These three steps must run in this order: remove the handlers, then sort, then
            ' finish, each on the UI thread.
            DataGridView1.Invoke(New FlCabck(AddressOf SrchRemoveMuseEnterHandlers))
            Me.Invoke(New DGVSORT(AddressOf DRVSorting), DataGridView1)

            DataGridView1.Invoke(New FlCabck(AddressOf RestOFjob))

        End If
    End Sub
    Private Sub ADDJunkFlBack(ByRef dh As String, ByRef dirtmh As String, ByRef qzm As Long)
        ' Runs on the UI thread through Invoke. The size is added to fqr and stored twice: through
        ' GetSizeReadable in column 3 and as raw text in column 4.
        fqr += qzm

        Dim ARRJL() As String = New String() {"", dh, dirtmh, GetSizeReadable(qzm), qzm.ToString}
        FirstFileListBackUp.Rows.Add(ARRJL)
        DataGridView1.Rows.Add(ARRJL)
        Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

    End Sub

    Private Sub ADDJunkDirBack(ByRef dh As String, ByRef dirtmh As String)
        ' Folder rows carry no size, so fqr is only read here for the label.
        Dim ARRJL() As String = New String() {"", dh, dirtmh, "", ""}
        FirstFileListBackUp.Rows.Add(ARRJL)
        DataGridView1.Rows.Add(ARRJL)
        Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

    End Sub

    ''' <summary>
    ''' LBLUpdate clears and refills FirstFileListBackUp, replacing the rows the callbacks added. It
    ''' runs before FillGarbList, so Form1 gets the sorted grid contents.
    ''' </summary>
    Private Sub RestOFjob()
        Timer5.Stop()
        Timer7.Stop()
        RBSizeAndCount.Main()
        Me.Invoke(New LBL6Callback(AddressOf LBLUpdate), fqr)
        ' fqr is handed to Form1 here, before the handlers and flags are reset below.
        Form1.NumGarbSize = fqr
        FillGarbList()
        ClearRowSelection()

        Form1.CleanImageChange()

        Application.DoEvents()
        Threading.Thread.Sleep(200)

        SrchRemoveMuseEnterHandlers()
        RemMEntHandl()

        sTARTcL.Text = ""
        jnkdat.Text = ""
        AnounceTmp.Text = ""
        If CheckBox11.CheckState = CheckState.Checked Then
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"

        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If
        Dim closed As Boolean = CloseAllThreads.TryClosingThreads()
        Form1.ActivateRecyChecker = ""

        ' FallAll is cleared and Form1.ActivateRecyChecker emptied, so a later run starts from
        ' these values.
        FallAll = 0

        GC.Collect()


    End Sub
    Private Sub LoadFirstFileListBackUp()

        DataGridView1.Rows.Clear()
        Application.DoEvents()

        ' The rows are refilled by LoadDGVFilesBackUp.Main on the grid's thread, then selection is
        ' cleared so that no stale row stays chosen.
        DataGridView1.Invoke(New FILLBACKFL(AddressOf LoadDGVFilesBackUp.Main))
        DataGridView1.Update()

        ClearRowSelection()

        If CheckBox11.CheckState = CheckState.Checked Then
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"

        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If

    End Sub

    ''' <summary>
    ''' Each row becomes a line with a leading comma, for example ",C:\x,T,," for a folder row whose
    ''' size cells are empty. A null in column 1 or 2 throws, which ends the whole fill before
    ''' TransferToDGV runs.
    ''' </summary>
    Private Sub FillGarbList()
        Try
            If DataGridView1.Rows.Count > 0 Then
                Dim bh As String = ""
                Dim rg As String = ""
                Dim sa As String = ""
                Dim vd As String = ""
                Dim dbn As String = ""

                ' Form1.proviz is emptied first, so it holds exactly one line per current grid
                ' row.
                Form1.proviz.Clear()
                Application.DoEvents()

                For i As Integer = 0 To DataGridView1.Rows.Count - 1

                    bh = DataGridView1.Rows(i).Cells(1).Value.ToString
                    rg = DataGridView1.Rows(i).Cells(2).Value.ToString
                    If DataGridView1.Rows(i).Cells(3).Value IsNot Nothing Then vd = DataGridView1.Rows(i).Cells(3).Value.ToString Else vd = ""
                    If DataGridView1.Rows(i).Cells(4).Value IsNot Nothing Then dbn = DataGridView1.Rows(i).Cells(4).Value.ToString Else dbn = ""

                    sa = "," & bh & "," & rg & "," & vd & "," & dbn
                    Form1.proviz.Add(sa)

                Next

                Form1.TransferToDGV()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the checked case recounts through RBSizeAndCount.Main and clears
    ''' Form1.ActivateRecyChecker; the unchecked case just refreshes the label.
    ''' </summary>
    Private Sub EmptyRec()
        If CheckBox11.CheckState = CheckState.Checked Then
            RBSizeAndCount.Main()
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"
            Form1.ActivateRecyChecker = ""
        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If


    End Sub

    Private Sub GetDist(ByRef ListBoxSource As ListBox)
        Try
            ' The distinct array is built before the list is cleared, so if Cast(Of String) throws
            ' on a non-string item, the exception is swallowed and the list is left unchanged.
            Dim uniqueArr() As String = ListBoxSource.Items.Cast(Of Object).Distinct().Select(Function(o) o).Cast(Of String).ToArray
            ListBoxSource.Items.Clear()
            ListBoxSource.Items.AddRange(uniqueArr)

            Array.Clear(uniqueArr, 0, uniqueArr.Length)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TempClipBoard()
        If CheckBox10.CheckState = CheckState.Checked Then
            Try

                ' Runs only when CheckBox10 is checked; a clipboard failure is ignored.
                My.Computer.Clipboard.Clear()

            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub AddMEntHand()
        ' GetNextControl with forward True walks all child controls in tab order, including nested
        ' ones. Each call adds another copy of the three handlers, so it should be paired with one
        ' RemMEntHandl.
        Dim ctr As Control = GetNextControl(Me, True)
        While (Not ctr Is Nothing)
            ' Button2, Button3 and DataGridView1 are left out so that they keep their own mouse
            ' behavior.
            If ctr.Name <> "Button2" And ctr.Name <> "Button3" And ctr.Name <> "DataGridView1" Then

                AddHandler ctr.MouseDown, AddressOf Ckwr_MouseClick
                AddHandler ctr.MouseDoubleClick, AddressOf Ckwr_MouseClick
                AddHandler ctr.MouseClick, AddressOf Ckwr_MouseClick


            End If
            ctr = GetNextControl(ctr, True)
        End While

        Button6.Text = "Wait..."
        Button6.ForeColor = Color.Orange


    End Sub
    Public Sub TRAddCom()
        AddMEntHand()

    End Sub
    Private Sub RemMEntHandl()
        Dim ctr As Control = GetNextControl(Me, True)

        While (Not ctr Is Nothing)
            ' The skipped names must match AddMEntHand, or handlers would be left attached. This
            ' restores Button6 to its "Clean" state.
            If ctr.Name <> "Button2" And ctr.Name <> "Button3" And ctr.Name <> "DataGridView1" Then

                RemoveHandler ctr.MouseDown, AddressOf Ckwr_MouseClick
                RemoveHandler ctr.MouseDoubleClick, AddressOf Ckwr_MouseClick
                RemoveHandler ctr.MouseClick, AddressOf Ckwr_MouseClick

            End If
            ctr = GetNextControl(ctr, True)

        End While

        Button6.Text = "Clean"
        Button6.ForeColor = Color.Red
        Form1.CleanImageChange()

    End Sub
    Private Sub Ckwr_MouseClick(sender As Object, e As EventArgs)
        Dim ctr = CType(sender, Control)
        ' Any click on a hooked control moves focus to Panel1.
        Panel1.Select()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' Panel2 hidden starts the file clean through Form1.Sterg with ClassInvokerStoper set to
        ' 1. Panel2 shown deletes registry entries at once when TextBox2 is empty, or asks Form1
        ' for confirmation otherwise.
        If Panel2.Visible = False Then
            FSWOnCreatedOnDeletion.ClassInvokerStoper = 1

            fqr = 0
            Form1.TRANSFERKK.Text = "ARBEIT"
            Form1.Sterg()

        ElseIf Panel2.Visible = True And TextBox2.Text = "" Then
            If DataGridView1.Rows.Count >= 1 Then

                If CheckBox14.CheckState = CheckState.Checked Then BTNzeceEXEC()

                AddwMouseEnterHandlers()
                DeleteJunkRegistryKEY()

            End If

        ElseIf Panel2.Visible = True And TextBox2.Text <> "" Then

            Form1.CleanShowConfirm()

        End If

    End Sub
    ''' <summary>
    ''' Called after confirmation; it waits one second on the UI thread between BTNzeceEXEC and the
    ''' registry deletion.
    ''' </summary>
    Public Sub DeletionConfirm()
        If DataGridView1.Rows.Count >= 1 Then
            BTNzeceEXEC()

            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            ContinDeletFromSearch()

        End If


    End Sub

    Private Sub ContinDeletFromSearch()
        DeleteJunkRegistryKEY()

    End Sub

    Private Sub RefreshJunkListFromDGV()
        ' An empty grid leaves JunkList untouched rather than emptying it.
        If DataGridView1.Rows.Count > 0 Then
            JunkList.Items.Clear()
            Dim infostring As String
            For leb As Integer = 0 To DataGridView1.Rows.Count - 1

                infostring = DataGridView1.Rows(leb).Cells(1).Value.ToString
                JunkList.Items.Add(infostring)

            Next

        End If
    End Sub

    Private Sub Timer7_Tick(sender As Object, e As EventArgs) Handles Timer7.Tick

        ' Refreshes Label6 while the scan runs; RestOFjob stops this timer.
        If CheckBox11.CheckState = CheckState.Checked Then
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"

        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

        End If
    End Sub

    ''' <summary>
    ''' True for an existing file or folder, false otherwise.
    ''' </summary>
    Private Function GetFilOrFol(sx As String) As Boolean
        If IO.File.Exists(sx) Then
            Return True

        ElseIf IO.Directory.Exists(sx) Then
            Return True

        Else
            Return False
        End If

    End Function

    Public Sub ReanalyzeAfterClean()

        ' The grid is emptied before the rescan. ClassInvokerStoper goes back to 0, undoing
        ' Button6's 1, before the recycle watchers restart.
        DataGridView1.Rows.Clear()
        StartSchAllTmp()
        Application.DoEvents()
        Form1.CheckRecycle()
        Form1.WriteGarbage()
        SrchRemoveMuseEnterHandlers()

        RemMEntHandl()
        StergelaGoz.Text = ""
        Form1.TRANSFERKK.Text = ""
        FSWOnCreatedOnDeletion.ClassInvokerStoper = 0
        Form1.StartRecyWatchers()
        GC.Collect()

    End Sub

    Private Sub ClearRowSelection()
        ' ItemToDelete is cleared along with the selection, so no right-click target stays in
        ' effect.
        ItemToDelete = Nothing
        For x As Integer = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(x).Selected Then
                DataGridView1.Rows(x).Selected = False

            End If
        Next

    End Sub

    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then

            DataGridView1.Rows(e.RowIndex).Selected = True
            ridx = e.RowIndex

            Dim resd As Point
            ' GetCursorPos fills resd with the cursor position, which places the context menu
            ' under the cursor.
            Dim reso As Long = GetCursorPos(resd)
            If DataGridView1.Rows(e.RowIndex).Selected Then
                ItemToDelete = DataGridView1.Rows(ridx).Cells(1).Value.ToString

                If Panel1.Visible Then
                    If Panel2.Visible = False Then

                        CannotDelete(ItemToDelete)
                        ContextMenuStrip1.Show(resd.X, resd.Y)

                    ElseIf Panel2.Visible = True Then

                        ' The first six characters are dropped, plus one backslash if it follows.
                        ' For example, "ABCDEF\Soft\X" gives Substring(7) "Soft\X", and
                        ' KeyStringBack removes a further leading backslash if one is present. A
                        ' string shorter than six characters throws here.
                        If ItemToDelete.Substring(6).StartsWith("\") Then kdel = KeyStringBack(ItemToDelete.Substring(7)) Else kdel = KeyStringBack(ItemToDelete.Substring(6))

                        RightClickRegValToDel = DataGridView1.Rows(ridx).Cells(2).Value.ToString
                        ContextMenuStrip2.Show(resd.X, resd.Y)

                    End If

                End If


                resd = Nothing

            End If


        End If
    End Sub

    ''' <summary>
    ''' Removes one leading backslash only: "\\a" becomes "\a".
    ''' </summary>
    Private Shared Function KeyStringBack(ByVal st As String) As String
        If st.StartsWith("\") Then
            Return st.Substring(1)
        End If
        Return st
    End Function

    Private Sub CannotDelete(s As String)

        ' FilIsInUse may run twice, opening the file each time. The menu item turns red when the
        ' file cannot be opened exclusively.
        If FilIsInUse(s) = False Then

            DeleteSelectedItemToolStripMenuItem.BackColor = Color.White
            DeleteSelectedItemToolStripMenuItem.ForeColor = Color.Black

            DeleteSelectedItemToolStripMenuItem.Text = "Delete Selected Item"

        ElseIf FilIsInUse(s) = True Then

            DeleteSelectedItemToolStripMenuItem.BackColor = Color.Red
            DeleteSelectedItemToolStripMenuItem.ForeColor = Color.White

            DeleteSelectedItemToolStripMenuItem.Text = "Can't delete. File is in use !"

        End If

    End Sub

    Private Sub DeleteSelectedItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedItemToolStripMenuItem.Click


        ' The row is removed and its size subtracted only when the delete succeeded. Folder rows
        ' have an empty column 4, so fqr stays the same for them.
        If Panel2.Visible = False Then

            Dim alpita As String = DataGridView1.Rows(ridx).Cells(1).Value.ToString
            Dim Dnmlpita As String = DataGridView1.Rows(ridx).Cells(4).Value.ToString
            Try
                If DelFFRightClick(alpita) Then

                    DataGridView1.Rows.RemoveAt(ridx)
                    DataGridView1.Update()
                    DataGridView1.Refresh()

                    If Dnmlpita <> "" Then
                        Dim parsitor As Long = CLng(Dnmlpita)
                        fqr -= parsitor
                    End If

                    If CheckBox11.CheckState = CheckState.Checked Then
                        Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"

                    ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
                        Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"

                    End If

                End If

            Catch ex As Exception

            End Try

        ElseIf Panel2.Visible = True Then


        End If

    End Sub

    ''' <summary>
    ''' Tries to open the file with FileShare.None. Any failure, including a missing file or a
    ''' folder path, is reported as in use.
    ''' </summary>
    Private Shared Function FilIsInUse(ByRef delstr As String) As Boolean
        Dim fileinuse As Boolean = True

        Try
            Dim Fl_in_use As IO.FileStream = IO.File.Open(delstr, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            fileinuse = False
            Fl_in_use.Close()
            Return False
        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Directory.Delete is not recursive, so a non-empty folder throws and gives False. A path that
    ''' is neither a file nor a folder also gives False.
    ''' </summary>
    Private Function DelFFRightClick(yk As String) As Boolean
        Try
            If IO.Directory.Exists(yk) Then
                IO.Directory.Delete(yk)
                Return True

            ElseIf IO.File.Exists(yk) Then
                IO.File.Delete(yk)
                Return True

            End If


        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Each option box writes "OKGO" or an empty string to a Form1 label and sets a 1/0 flag. The
    ''' Indeterminate state changes neither.
    ''' </summary>
    Private Sub CheckBox3_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckStateChanged
        If CheckBox3.CheckState = CheckState.Checked Then
            Form1.clninttemp.Text = "OKGO"
            TempIntFiles = 1
        ElseIf CheckBox3.CheckState = CheckState.Unchecked Then
            Form1.clninttemp.Text = ""
            TempIntFiles = 0
        End If

    End Sub

    Private Sub CheckBox4_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckStateChanged
        If CheckBox4.CheckState = CheckState.Checked Then
            Form1.clnhist.Text = "OKGO"
            Hist = 1
        ElseIf CheckBox4.CheckState = CheckState.Unchecked Then
            Form1.clnhist.Text = ""
            Hist = 0
        End If

    End Sub

    Private Sub CheckBox5_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckStateChanged
        If CheckBox5.CheckState = CheckState.Checked Then
            Form1.clncooki.Text = "OKGO"
            Cook = 1
        ElseIf CheckBox5.CheckState = CheckState.Unchecked Then
            Form1.clncooki.Text = ""
            Cook = 0
        End If
    End Sub

    Private Sub CheckBox6_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckStateChanged
        If CheckBox6.CheckState = CheckState.Checked Then
            Form1.clnerr.Text = "OKGO"
            ERRRep = 1
        ElseIf CheckBox6.CheckState = CheckState.Unchecked Then
            Form1.clnerr.Text = ""
            ERRRep = 0
        End If
    End Sub

    Private Sub CheckBox7_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckStateChanged
        If CheckBox7.CheckState = CheckState.Checked Then
            Form1.clnwinlog.Text = "OKGO"
            WLOG = 1
        ElseIf CheckBox7.CheckState = CheckState.Unchecked Then
            Form1.clnwinlog.Text = ""
            WLOG = 0
        End If
    End Sub

    Private Sub CheckBox8_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckStateChanged
        If CheckBox8.CheckState = CheckState.Checked Then
            Form1.clnwinupdat.Text = "OKGO"
            DownWUP = 1
        ElseIf CheckBox8.CheckState = CheckState.Unchecked Then
            Form1.clnwinupdat.Text = ""
            DownWUP = 0
        End If
    End Sub

    Private Sub CheckBox9_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckStateChanged
        If CheckBox9.CheckState = CheckState.Checked Then
            Form1.clntmp.Text = "OKGO"
            TMPFL = 1
        ElseIf CheckBox9.CheckState = CheckState.Unchecked Then
            Form1.clntmp.Text = ""
            TMPFL = 0
        End If
    End Sub

    ''' <summary>
    ''' Only the Form1 label is set here; TempClipBoard reads CheckBox10 directly.
    ''' </summary>
    Private Sub CheckBox10_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckStateChanged
        If CheckBox10.CheckState = CheckState.Checked Then
            Form1.clnclipb.Text = "OKGO"
        ElseIf CheckBox10.CheckState = CheckState.Unchecked Then
            Form1.clnclipb.Text = ""
        End If

    End Sub

End Class
End Namespace
