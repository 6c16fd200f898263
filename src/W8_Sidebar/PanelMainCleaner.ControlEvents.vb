' Handles the user-facing events of a cleaner panel that works in two modes, chosen by whether
' PanCleanReg is visible: a file mode and a registry mode, both using the grid DGVmCleaner. A
' mouse-down on a grid cell records a sort index that the next header click uses. A right-click
' stores the chosen row's item in shared fields (ItemToDelete, kdel, RightClickRegValToDel) before
' the matching context menu is shown. Option checkboxes copy their state into fields and write the
' settings only while _firstCBxCheck is True. Two timers drive SPBar1 and LabelCLNstopwatch:
' ProgBarTimer during a search, gated by stopfp, and ErasserTimer during erasing, gated by
' errassStop, which StartEraserTimerWork sets up and StopEraserTimer ends.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Threading
Imports System.ServiceProcess
Imports System.Management

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

#Region ""

    ''' <summary>
    ''' Restoring from a backup starts only when CheckIfSomethingIsWorking returns True; otherwise
    ''' the click does nothing.
    ''' </summary>
    Private Sub LabelRestoreReg_Click(sender As System.Object, e As System.EventArgs) Handles _
         LabelRestoreReg.Click

        If CheckIfSomethingIsWorking() = True Then

            PrepRestoreRegFromBackUpToDGV()

        End If

    End Sub

    Private Sub LblConfirmDelete_Click(sender As System.Object, e As System.EventArgs) Handles LblConfirmDelete.Click

        ConfirmRegistryDeletion()

    End Sub

    Private Sub LblEscapeWarn_Click(sender As System.Object, e As System.EventArgs) Handles LblEscapeWarn.Click

        CloseRegistryWarning()

        RemoveMouseEnterHandlers()

    End Sub

    ''' <summary>
    ''' Hover colouring is skipped while the label reads "Wait...". This keeps the red busy colour
    ''' set by SrchAddwMuseEnterHandlers from being replaced by orange or white.
    ''' </summary>
    Private Sub LabelCAnalyzeFiles_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelCAnalyzeFiles.MouseEnter

        If Me.LabelCAnalyzeFiles.Text <> "Wait..." Then
            Me.LabelCAnalyzeFiles.ForeColor = Color.Orange
        End If

    End Sub

    Private Sub LabelCAnalyzeFiles_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelCAnalyzeFiles.MouseLeave

        If Me.LabelCAnalyzeFiles.Text <> "Wait..." Then
            Me.LabelCAnalyzeFiles.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Same hover rule as the analyze label: while the text is "BackUp OK", the colour set
    ''' elsewhere stays as it is.
    ''' </summary>
    Private Sub LabelBackUpReg_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelBackUpReg.MouseEnter

        If Me.LabelBackUpReg.Text <> "BackUp OK" Then
            Me.LabelBackUpReg.ForeColor = Color.Orange
        End If

    End Sub

    Private Sub LabelBackUpReg_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelBackUpReg.MouseLeave

        If Me.LabelBackUpReg.Text <> "BackUp OK" Then
            Me.LabelBackUpReg.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' While the label reads "Restore OK", hovering leaves its colour alone.
    ''' </summary>
    Private Sub LabelRestoreReg_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelRestoreReg.MouseEnter

        If Me.LabelRestoreReg.Text <> "Restore OK" Then
            Me.LabelRestoreReg.ForeColor = Color.Orange
        End If

    End Sub

    Private Sub LabelRestoreReg_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelRestoreReg.MouseLeave

        If Me.LabelRestoreReg.Text <> "Restore OK" Then
            Me.LabelRestoreReg.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' While the search label reads "Stop", hovering leaves its colour alone.
    ''' </summary>
    Private Sub LabelSearchReg_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelSearchReg.MouseEnter

        If Me.LabelSearchReg.Text <> "Stop" Then
            Me.LabelSearchReg.ForeColor = Color.Orange
        End If

    End Sub

    Private Sub LabelSearchReg_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelSearchReg.MouseLeave

        If Me.LabelSearchReg.Text <> "Stop" Then
            Me.LabelSearchReg.ForeColor = Color.White
        End If

    End Sub

    Private Sub LabelCCleanFiles_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelCCleanFiles.MouseEnter

        If Me.LabelCCleanFiles.Text <> "Wait..." Then
            Me.LabelCCleanFiles.ForeColor = Color.Orange
        End If

    End Sub

    Private Sub LabelCCleanFiles_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelCCleanFiles.MouseLeave

        If Me.LabelCCleanFiles.Text <> "Wait..." Then
            Me.LabelCCleanFiles.ForeColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' These labels have no busy text, so hovering always switches them between orange and white.
    ''' </summary>
    Private Sub LabelCFiles_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelCFiles.MouseEnter

        Me.LabelCFiles.ForeColor = Color.Orange

    End Sub

    Private Sub LabelCFiles_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelCFiles.MouseLeave

        Me.LabelCFiles.ForeColor = Color.White

    End Sub

    Private Sub LabelCRegistry_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelCRegistry.MouseEnter

        Me.LabelCRegistry.ForeColor = Color.Orange

    End Sub

    Private Sub LabelCRegistry_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelCRegistry.MouseLeave

        Me.LabelCRegistry.ForeColor = Color.White

    End Sub

    Private Sub LblConfirmDelete_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LblConfirmDelete.MouseEnter

        Me.LblConfirmDelete.ForeColor = Color.Orange

    End Sub

    Private Sub LblConfirmDelete_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LblConfirmDelete.MouseLeave

        Me.LblConfirmDelete.ForeColor = Color.White

    End Sub

    Private Sub LblEscapeWarn_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LblEscapeWarn.MouseEnter

        Me.LblEscapeWarn.ForeColor = Color.Orange

    End Sub

    Private Sub LblEscapeWarn_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LblEscapeWarn.MouseLeave

        Me.LblEscapeWarn.ForeColor = Color.White

    End Sub
#End Region

#Region "FileDirectory"

    ''' <summary>
    ''' An emptied search box shows the placeholder label again and clears the grid. It also resets
    ''' RightClickRegValToDel, so it no longer refers to a row that is gone.
    ''' </summary>
    Private Sub TextBoxSearchReg_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxSearchReg.TextChanged

        If TextBoxSearchReg.Text = "" Then

            Me.LabelTBXRegMask.Visible = True

            DGVmCleaner.Rows.Clear()

            RightClickRegValToDel = Nothing

        Else

            Me.LabelTBXRegMask.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Hovering hides the placeholder and gives the box focus, so typing goes straight in.
    ''' </summary>
    Private Sub TextBoxSearchReg_MouseHover(sender As System.Object, e As System.EventArgs) Handles TextBoxSearchReg.MouseHover

        LabelTBXRegMask.Visible = False

        TextBoxSearchReg.Select()

    End Sub

    ''' <summary>
    ''' Despite its name this runs on LostFocus; the placeholder comes back only if the box is still
    ''' empty.
    ''' </summary>
    Private Sub TextBoxSearchReg_MouseLeave(sender As System.Object, e As System.EventArgs) Handles TextBoxSearchReg.LostFocus

        If TextBoxSearchReg.Text = "" Then

            LabelTBXRegMask.Visible = True

        End If

    End Sub
#End Region

#Region "DataGridView"

    ''' <summary>
    ''' LabelTBXRegMask sits over the text box as a placeholder. Clicking, right-clicking or
    ''' hovering it hides it and moves focus to the box.
    ''' </summary>
    Private Sub LabelTBXRegMask_Click(sender As System.Object, e As System.EventArgs) Handles LabelTBXRegMask.Click

        LabelTBXRegMask.Visible = False

        TextBoxSearchReg.Select()

    End Sub

    Private Sub LabelTBXRegMask_MouseUp(sender As System.Object, e As MouseEventArgs) Handles LabelTBXRegMask.MouseUp

        If e.Button = MouseButtons.Right Then

            LabelTBXRegMask.Visible = False

            TextBoxSearchReg.Select()

        End If

    End Sub

    Private Sub LabelTBXRegMask_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelTBXRegMask.MouseEnter

        LabelTBXRegMask.Visible = False

        TextBoxSearchReg.Select()

    End Sub

    ''' <summary>
    ''' Hovering a cell focuses the control and the grid, then selects the hovered row. Header cells
    ''' report row -1 and are skipped.
    ''' </summary>
    Private Sub DGVmCleaner_CellMouseEnter(sender As System.Object, e As DataGridViewCellEventArgs) Handles DGVmCleaner.CellMouseEnter

        Me.Select()

        DGVmCleaner.Focus()

        If e.RowIndex >= 0 Then

            DGVmCleaner.Rows.Item(e.RowIndex).Selected = True

        End If

    End Sub

    ''' <summary>
    ''' Pairs with CellMouseEnter: leaving a row drops its selection, so only the row under the
    ''' pointer stays highlighted.
    ''' </summary>
    Private Sub DGVmCleaner_CellMouseLeave(sender As System.Object, e As DataGridViewCellEventArgs) Handles DGVmCleaner.CellMouseLeave

        If e.RowIndex >= 0 Then

            With DGVmCleaner.Rows(e.RowIndex)

                .Selected = False

            End With

        End If


    End Sub

    ''' <summary>
    ''' Double-clicking a row opens its item. In file mode, Explorer starts with the column 1 path
    ''' selected. In registry mode, the key is written to regedit's LastKey value before regedit
    ''' starts, so regedit opens at that key. Header double-clicks (row -1) are ignored.
    ''' </summary>
    Private Sub DGVmCleaner_CellContentDoubleClick(sender As System.Object, e As DataGridViewCellEventArgs) Handles _
        DGVmCleaner.CellContentDoubleClick

        If e.RowIndex < 0 Then

            Exit Sub

        End If

        If PanCleanReg.Visible = False Then

            Dim cnt As String

            Try

                ' Quotes are added when the path contains a space or a comma. A failure to open
                ' Explorer is ignored.
                cnt = GetDoublequotesString(DGVmCleaner.Rows(e.RowIndex).Cells(1).Value.ToString)

                Process.Start("Explorer.exe", String.Format("/select,{0}", cnt))

            Catch ex As Exception

            End Try
           
        Else

            Dim regexp As String

            Dim wSucces As Boolean

            Dim gpk As Process

            Try

                ' Column 1 holds the key as displayed; GetRealRegKey converts it into the text
                ' written to LastKey. Any exception here is swallowed, so neither the write nor
                ' regedit happens and no error is shown.
                regexp = GetRealRegKey(DGVmCleaner.Rows(e.RowIndex).Cells(1).Value.ToString)

                wSucces = WriteToRegistry(RegistryHive.CurrentUser, "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit\", "LastKey", regexp)

                ' Starting regedit has its own Try, so a failure to launch it does not undo the
                ' LastKey value already written.
                Try

                    gpk = Process.Start("regedit")

                    gpk.Dispose()

                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub DGVmCleaner_RowPrePaint(sender As System.Object, e As DataGridViewRowPrePaintEventArgs) Handles DGVmCleaner.RowPrePaint

        If e.RowIndex < 0 Then

            Exit Sub

        End If

        ' Row numbers are rewritten on each paint, so column 0 follows the current display order
        ' after a sort. Only a changed number is written: writing repaints the row again under Mono.
        If Not Equals(DGVmCleaner.Rows.Item(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DGVmCleaner.Rows.Item(e.RowIndex).Cells(0).Value = e.RowIndex + 1

    End Sub

    ''' <summary>
    ''' Mouse-down comes before the header click, so this sets the sort that the next
    ''' ColumnHeaderMouseClick uses. Column 3 maps to 4 (size comparer), columns 0 and 1 map to 1
    ''' (name comparer), and column 2 maps to 2 (date comparer). In registry mode dgvINdX is left
    ''' unchanged.
    ''' </summary>
    Private Sub DGVmCleaner_CellMouseDown(sender As System.Object, e As DataGridViewCellMouseEventArgs) Handles DGVmCleaner.CellMouseDown

        If PanCleanReg.Visible = False Then

            If e.ColumnIndex = 3 Then dgvINdX = 4

            If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then dgvINdX = 1

            If e.ColumnIndex = 2 Then dgvINdX = 2

        End If

    End Sub

    ''' <summary>
    ''' Sorting happens only in file mode and only with at least one row. Each comparer keeps a 0/1
    ''' flag: 0 sorts descending and sets 1, while 1 sorts ascending and sets 0, so repeated clicks
    ''' alternate. Sorting by one column sets the other two flags to 1, so switching columns always
    ''' starts ascending.
    ''' </summary>
    Private Sub DGVmCleaner_ColumnHeaderMouseClick(sender As System.Object, e As DataGridViewCellMouseEventArgs) Handles _
        DGVmCleaner.ColumnHeaderMouseClick

        If PanCleanReg.Visible = False Then

            Dim nrows As Integer = DGVmCleaner.Rows.Count

            If nrows > 0 Then

                Select Case dgvINdX

                    Case 4

                        Select Case sJunkOrder

                            Case 0

                                DGVmCleaner.Sort(New SizeRowComparer(SortOrder.Descending))

                                sJunkOrder = 1

                            Case 1

                                DGVmCleaner.Sort(New SizeRowComparer(SortOrder.Ascending))

                                sJunkOrder = 0

                        End Select

                        sDateOrder = 1

                        sNameOrder = 1

                        ' Selection is cleared after every sort, so no row stays highlighted at
                        ' its new position.
                        UnSelectDGVRows()

                    Case 2

                        Select Case sDateOrder

                            Case 0

                                DGVmCleaner.Sort(New DateRowComparer(SortOrder.Descending))

                                sDateOrder = 1

                            Case 1

                                DGVmCleaner.Sort(New DateRowComparer(SortOrder.Ascending))

                                sDateOrder = 0

                        End Select

                        sJunkOrder = 1

                        sNameOrder = 1

                        UnSelectDGVRows()

                    Case 1

                        Select Case sNameOrder

                            Case 0

                                DGVmCleaner.Sort(New RowComparer(SortOrder.Descending))

                                sNameOrder = 1

                            Case 1

                                DGVmCleaner.Sort(New RowComparer(SortOrder.Ascending))

                                sNameOrder = 0

                        End Select

                        sJunkOrder = 1

                        sDateOrder = 1

                        UnSelectDGVRows()

                End Select

            Else


            End If

        End If

    End Sub

    ''' <summary>
    ''' Wraps the path in double quotes when it contains a space or a comma, because Explorer's
    ''' /select, argument is comma-separated. For example, C:\My Files\a.txt comes back enclosed in
    ''' quotes, while C:\a.txt is returned unchanged.
    ''' </summary>
    Private Function GetDoublequotesString(wstr As String) As String

        If wstr.Contains(" ") OrElse wstr.Contains(",") Then

            Try

                GetDoublequotesString = Chr(34) & wstr & Chr(34)

            Catch ex As Exception

                GetDoublequotesString = wstr

            End Try

        Else

            GetDoublequotesString = wstr

        End If

    End Function

    ''' <summary>
    ''' Clears the selection row by row. An empty grid skips the loop, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub UnSelectDGVRows()

        Try

            If DGVmCleaner.Rows.Count > 0 Then

                For i As Integer = 0 To DGVmCleaner.Rows.Count - 1

                    If DGVmCleaner.Rows(i).Selected = True Then

                        DGVmCleaner.Rows(i).Selected = False

                    End If

                Next

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Only a right-click on a data row does anything. It selects the row, saves its index in ridx
    ''' and its column 1 text in ItemToDelete, and reads the screen cursor position with
    ''' GetCursorPos. It then opens the file or the registry context menu at that point, depending
    ''' on whether PanCleanReg is visible.
    ''' </summary>
    Private Sub DGVmCleaner_CellMouseUp(sender As System.Object, e As DataGridViewCellMouseEventArgs) Handles DGVmCleaner.CellMouseUp

        Dim selectedRowCount As Integer

        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then

            selectedRowCount = 1

        Else

            selectedRowCount = 0

        End If

        If selectedRowCount >= 1 Then

            DGVmCleaner.Rows(e.RowIndex).Selected = True

            ridx = e.RowIndex

            Dim vox As Point

            Dim dwPos As Long

            dwPos = NativeMethods.GetCursorPos(vox)

            If DGVmCleaner.Rows(e.RowIndex).Selected Then

                ItemToDelete = DGVmCleaner.Rows(ridx).Cells(1).Value.ToString

                If PanCleanReg.Visible = False Then

                    CannotDelete(ItemToDelete)

                    ContextMenuStripFiles.Show(vox.X, vox.Y)

                Else

                    If PanCleanReg.Visible = True Then

                        ' The first six characters of the key text are dropped, and up to two
                        ' leading backslashes after them are removed. For example,
                        ' "XXXXXX\Software\App" gives kdel "Software\App", and "XXXXXX\\Software"
                        ' gives "Software" once KeyStringBack strips the second backslash.
                        If ItemToDelete.Substring(6).StartsWith("\") Then

                            kdel = KeyStringBack(ItemToDelete.Substring(7))

                        Else

                            kdel = KeyStringBack(ItemToDelete.Substring(6))

                        End If

                        ' Column 2 text is kept in RightClickRegValToDel for the registry context
                        ' menu; TextBoxSearchReg_TextChanged clears it when the search box is
                        ' emptied.
                        RightClickRegValToDel = DGVmCleaner.Rows(ridx).Cells(2).Value.ToString

                        ContextMenuStripRegistry.Show(vox.X, vox.Y)

                    End If

                End If

                vox = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes exactly one leading backslash: "\\a" becomes "\a", and "a" is returned unchanged.
    ''' </summary>
    Private Shared Function KeyStringBack(ByVal st As String) As String

        If st.StartsWith("\") Then

            KeyStringBack = st.Substring(1)

        Else

            KeyStringBack = st

        End If

    End Function

#End Region

#Region "CheckBoxes"

    ''' <summary>
    ''' Copies size and count from a new mGetClipboardSize into ClipboardSize and ClipboardCount. On
    ''' an exception, any field not yet assigned keeps its earlier value.
    ''' </summary>
    Public Sub GetClipBoardSizeAndCount()

        Try

            Dim clpboardsize As mGetClipboardSize

            clpboardsize = New mGetClipboardSize

            ClipboardSize = clpboardsize.ClipBoardSize

            ClipboardCount = clpboardsize.ClipBoardCount

            clpboardsize = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each option checkbox copies its state into the matching option field. The settings are
    ''' written only while _firstCBxCheck is True; changes made while it is False update the fields
    ''' without rewriting the stored options.
    ''' </summary>
    Private Sub CBCTemporaryInternetFiles_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles _
        CBCTemporaryInternetFiles.CheckedChanged

        CleanTempInternet = CBCTemporaryInternetFiles.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCHistory_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCHistory.CheckedChanged

        CleanHistory = CBCHistory.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCCookies_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCCookies.CheckedChanged

        CleanCookies = CBCCookies.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCErrorReports_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCErrorReports.CheckedChanged

        CleanErrorReports = CBCErrorReports.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCWindowsLogs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCWindowsLogs.CheckedChanged

        CleanWindowsLogs = CBCWindowsLogs.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCDownloadedWindowsUpdates_CheckedChanged( _
             sender As System.Object, e As System.EventArgs) Handles CBCDownloadedWindowsUpdates.CheckedChanged

        CleanWindowsUpdates = CBCDownloadedWindowsUpdates.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCTemporaryFiles_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCTemporaryFiles.CheckedChanged

        CleanAllTemporary = CBCTemporaryFiles.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    ''' <summary>
    ''' The clipboard, recycle-bin and delete-forever options also recompute LabelCFoundBytes
    ''' through SetLabelCFoundBytesText on every change, not only when settings are written.
    ''' </summary>
    Private Sub CBCClearClipboard_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCClearClipboard.CheckedChanged

        CleanClipboard = CBCClearClipboard.Checked

        LabelCFoundBytes.Text = SetLabelCFoundBytesText()

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If

    End Sub

    Private Sub CBCEmptyRecycleBin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCEmptyRecycleBin.CheckedChanged

        CleanTheRecycleBin = CBCEmptyRecycleBin.Checked

        LabelCFoundBytes.Text = SetLabelCFoundBytesText()

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If


    End Sub

    Private Sub CBCDeleteFilesForever_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBCDeleteFilesForever.CheckedChanged

        CleanEverythingToRecycleBin = CBCDeleteFilesForever.Checked

        LabelCFoundBytes.Text = SetLabelCFoundBytesText()

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If


    End Sub

    Private Sub CBxBackUpRegistry_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBxBackUpRegistry.CheckedChanged

        BackUpRegistryBeforeDelete = CBxBackUpRegistry.Checked

        If _firstCBxCheck Then

            WriteCleanerUserOptionSettings()

        End If


    End Sub

#End Region

#Region "Timer"

    ''' <summary>
    ''' Stops both stopwatches and both timers, so neither tick handler keeps updating the label
    ''' afterwards.
    ''' </summary>
    Private Sub StopShowLasted()

        JunkSearchStopwatch.Stop()

        ProgBarTimer.Stop()

        ErasserStopwatch.Stop()

        ErasserTimer.Stop()

    End Sub

    ''' <summary>
    ''' While stopfp is "zero", each tick rescales the bar and shows the percentage plus elapsed
    ''' time; for example, Value 30 of Maximum 120 gives "25%  -  5'' 120'''". The elapsed part is
    ''' kept in counterstop. When stopfp is "100%", the label shows "100%" with the elapsed time and
    ''' the bar is filled. Any other stopfp value only refreshes the colour and byte count.
    ''' </summary>
    Private Sub ProgBarTimer_Tick(sender As System.Object, e As System.EventArgs) Handles ProgBarTimer.Tick

        Dim ts As TimeSpan = JunkSearchStopwatch.Elapsed

        Dim ela As String = SetLBLElapsed(ts)

        If stopfp = "zero" Then

            Call ProgBarScale()

            Dim slb1 As String = FormatPercent(CDbl(SPBar1.Value / SPBar1.Maximum), 0)

            Dim slb2 = slb1 & ela

            counterstop = ela

            LabelCLNstopwatch.Text = slb2

        ElseIf stopfp = "100%" Then

            Dim slb2 = "100%" & ela

            LabelCLNstopwatch.Text = slb2

            SPBar1.Value = SPBar1.Maximum

            Application.DoEvents()

        End If

        ProgBarColor()

        ts = Nothing

        ela = Nothing

    End Sub

    ''' <summary>
    ''' Select Case takes the first matching case: CNTER at most 100 gives PaleGreen, and any larger
    ''' value gives NavajoWhite. The byte-count label is refreshed on every tick through
    ''' SetLabelCFoundBytesWhenSearching.
    ''' </summary>
    Private Sub ProgBarColor()

        Dim xProgr As Integer = CNTER

        Select Case xProgr

            Case Is <= 100

                Me.SPBar1.ProgressBarColor = Color.PaleGreen

            Case Is > -1

                Me.SPBar1.ProgressBarColor = Color.NavajoWhite

            Case Is > -1

                Me.SPBar1.ProgressBarColor = Color.Orange

            Case Is > 600

                Me.SPBar1.ProgressBarColor = Color.Red


        End Select

        Me.LabelCFoundBytes.Text = SetLabelCFoundBytesWhenSearching()

    End Sub

    ''' <summary>
    ''' When the recycle bin option is on, Form1's bin size and count are added to the search
    ''' totals. For example, fqr 1048576 plus GOZSZ 1048576, with CNTER 10 and GozCount 5, gives "2
    ''' MB in 15 items".
    ''' </summary>
    Private Function SetLabelCFoundBytesWhenSearching() As String

        If CleanTheRecycleBin = True Then

            SetLabelCFoundBytesWhenSearching = GetSizeReadable(fqr + Form1.GOZSZ) & " in " & CType(CNTER + Form1.GozCount, String) & " items"

        Else

            SetLabelCFoundBytesWhenSearching = GetSizeReadable(fqr) & " in " & CType(CNTER, String) & " items"

        End If

    End Function

    ''' <summary>
    ''' Chooses one of three cases from FirstPGB, SecondPGB and ThirdPGB. Maximum only ever grows,
    ''' and Value is then set inside it. For example, with FirstPGB 500, SecondPGB 40 and ThirdPGB
    ''' 0, a tenth of FirstPGB is 50, which is at least 40, so Maximum becomes at least 1000 and
    ''' Value becomes 167 (500 / 3, rounded). When no case matches, the bar is left as it is.
    ''' </summary>
    Private Sub ProgBarScale()

        Dim xBarValue As Integer = FirstPGB / 10

        Dim xBarValue2 As Integer = SecondPGB / 10

        Dim xBarValue3 As Integer = ThirdPGB / 10

        If xBarValue >= SecondPGB And ThirdPGB <= SecondPGB Then
            Try

                If SPBar1.Maximum < 20 * xBarValue Then

                    SPBar1.Maximum = 20 * xBarValue

                End If

                SPBar1.Value = CType(FirstPGB / 3, Integer)

            Catch ex As Exception

            End Try

        ElseIf FirstPGB < SecondPGB And ThirdPGB = 0 Then

            ' Example: FirstPGB 100, SecondPGB 300 and ThirdPGB 0 raise Maximum to at least 330
            ' and set Value to 200 (300 / 1.5).
            Try

                If SPBar1.Maximum < 11 * xBarValue2 Then

                    SPBar1.Maximum = 11 * xBarValue2

                End If

                SPBar1.Value = CType(SecondPGB / 1.5, Integer)

            Catch ex As Exception

            End Try

        ElseIf ThirdPGB > SecondPGB Then

            ' Example: ThirdPGB 600 above SecondPGB raises Maximum to at least 660 and sets Value
            ' to 599. In each case, any exception from setting Maximum or Value is swallowed.
            Try

                If SPBar1.Maximum < 11 * xBarValue3 Then

                    SPBar1.Maximum = 11 * xBarValue3

                End If

                SPBar1.Value = ThirdPGB - 1

            Catch ex As Exception

            End Try

        End If


    End Sub

#Region "Errasser Timer"

    ''' <summary>
    ''' Setting errassStop to "100%" makes any later ErasserTimer tick show "100%". The label is set
    ''' both before and after the stops, using the last elapsed text captured by ErasserTimer_Tick.
    ''' </summary>
    Public Sub StopEraserTimer()

        LabelCLNstopwatch.Text = "100%" & errassCounterStop

        ErasserStopwatch.Stop()

        errassStop = "100%"

        ErasserTimer.Stop()

        LabelCLNstopwatch.Text = "100%" & errassCounterStop

    End Sub

    ''' <summary>
    ''' Must run before erasing ticks begin: it stops the search timing, sets the counters and bar
    ''' range, and starts the eraser stopwatch from zero. For example, with 10 grid rows and
    ''' GozCount 5, ErrasserCounter is 16, PrimPGB is 15 and Maximum is 17.
    ''' </summary>
    Public Sub StartEraserTimerWork()

        JunkSearchStopwatch.Stop()

        ProgBarTimer.Stop()

        StopShowLasted()

        LabelCLNstopwatch.Visible = True

        LabelCLNstopwatch.Text = "00' : 00'''"

        PrimPGB = 0

        errassStop = "zero"

        ErrasserCounter = Form1.mBKKDgvRowsCount + Form1.GozCount + 1

        PrimPGB = Form1.mBKKDgvRowsCount + Form1.GozCount

        SPBar1.Maximum = ErrasserCounter + 1

        ErasserStopwatch.Reset()

        SPBar1.ProgressBarColor = Color.PaleGreen

        ' DoEvents lets the reset label and bar repaint before the 100 ms pause, which blocks the
        ' UI thread.
        Application.DoEvents()

        Thread.Sleep(100)

        PGBmax = 100

        ErasserTimer.Start()

        ErasserStopwatch.Start()

    End Sub

    ''' <summary>
    ''' Shows 1 minus vl/mx as a percentage, rounded to two places, so the figure rises as vl falls.
    ''' For example, Value 15 of Maximum 17 gives 1 - 0.88 = 0.12, shown as "12%".
    ''' </summary>
    Private Function GetErraserSBarValue(vl As Integer, mx As Integer) As String

        Try

            Dim erasval As Double = Math.Round(1 - (vl / mx), 2)

            GetErraserSBarValue = FormatPercent(erasval, 0)

        Catch ex As Exception

            GetErraserSBarValue = "0%"

        End Try

    End Function

    ''' <summary>
    ''' Mirrors ProgBarTimer_Tick for erasing, driven by errassStop. With "zero", the bar is
    ''' rescaled from PrimPGB and the elapsed text is stored in errassCounterStop for
    ''' StopEraserTimer. With "100%", the label keeps showing "100%" with the running time.
    ''' </summary>
    Private Sub ErasserTimer_Tick(sender As System.Object, e As System.EventArgs) Handles ErasserTimer.Tick

        Dim ts As TimeSpan = ErasserStopwatch.Elapsed

        Dim ela = SetLBLElapsed(ts)

        If errassStop = "zero" Then

            ErrasserBarScale()

            Dim slb1 As String = GetErraserSBarValue(SPBar1.Value, SPBar1.Maximum)

            Dim slb2 = slb1 & ela

            errassCounterStop = ela

            LabelCLNstopwatch.Text = slb2

        ElseIf errassStop = "100%" Then

            Dim slb2 = "100%" & ela

            LabelCLNstopwatch.Text = slb2

            Application.DoEvents()

        End If

        ErrasserBarColor()

        ts = Nothing

        ela = Nothing


    End Sub

    ''' <summary>
    ''' Uses the same first-match colouring as ProgBarColor, keyed on PrimPGB instead of CNTER.
    ''' </summary>
    Private Sub ErrasserBarColor()

        Dim xProgr As Integer = PrimPGB

        Select Case xProgr

            Case Is <= 100

                Me.SPBar1.ProgressBarColor = Color.PaleGreen

            Case Is > -1

                Me.SPBar1.ProgressBarColor = Color.NavajoWhite

            Case Is > -1

                Me.SPBar1.ProgressBarColor = Color.Orange

            Case Is > 600

                Me.SPBar1.ProgressBarColor = Color.Red

        End Select

        Me.LabelCFoundBytes.Text = SetLabelCFoundBytesWhenErase()

    End Sub

    ''' <summary>
    ''' Builds the same totals text as the searching label, but from nErasedFlSiz and PrimPGB; the
    ''' recycle bin's size and count are added when that option is on.
    ''' </summary>
    Private Function SetLabelCFoundBytesWhenErase() As String

        If CleanTheRecycleBin = True Then

            SetLabelCFoundBytesWhenErase = GetSizeReadable(nErasedFlSiz + Form1.GOZSZ) & " in " & CType(PrimPGB + Form1.GozCount, String) & " items"

        Else

            SetLabelCFoundBytesWhenErase = GetSizeReadable(nErasedFlSiz) & " in " & CType(PrimPGB, String) & " items"

        End If

    End Function

    ''' <summary>
    ''' Maximum is reset on every tick to ErrasserCounter + 1, which is two above PrimPGB's starting
    ''' value. A zero or negative PrimPGB shows an empty bar.
    ''' </summary>
    Private Sub ErrasserBarScale()

        SPBar1.Maximum = ErrasserCounter + 1

        If PrimPGB > 0 Then

            SPBar1.Value = PrimPGB

        Else

            SPBar1.Value = 0

        End If

    End Sub
#End Region


    ''' <summary>
    ''' Formats only the minutes, seconds and milliseconds components, so hours are never shown. For
    ''' example, 2 min 5.12 s gives "  -  2' 5'' 120'''", and under one minute the minutes part is
    ''' left out.
    ''' </summary>
    Private Function SetLBLElapsed(elps As TimeSpan) As String

        Try

            If elps.Minutes = 0 Then

                SetLBLElapsed = "  -  " & elps.Seconds.ToString & "'' " & elps.Milliseconds.ToString & "'''"

            Else

                SetLBLElapsed = "  -  " & elps.Minutes.ToString & "' " & elps.Seconds.ToString & "'' " & elps.Milliseconds.ToString & "'''"

            End If

        Catch ex As Exception

            SetLBLElapsed = ""

        End Try

    End Function

#End Region


    ''' <summary>
    ''' Picks the unit from thresholds on i, shifts i so that one more division by 1024 gives the
    ''' figure, and formats it with up to three decimals. For example, 1572864 reaches the MB
    ''' threshold, so i &gt;&gt; 10 is 1536, and 1536 / 1024 gives "1.5 MB". Likewise, 2048 gives "2
    ''' KB", and values under 1024 print as, for example, "512 B".
    ''' </summary>
    Private Function GetSizeReadable(ByVal i As Long) As String

        Dim size As Double

        Dim sign As String = (If(i < 0, "-", ""))

        Dim folSize = If(i < 0, -i, i)

        Dim readable As String = Nothing

        If i >= 1152921504606846976 Then

            readable = "EB"

            folSize = i >> 50

        ElseIf i >= 1125899906842624 Then

            readable = "PB"

            folSize = i >> 40

        ElseIf i >= 1099511627776 Then

            readable = "TB"

            folSize = i >> 30

        ElseIf i >= 1073741824 Then

            readable = "GB"

            folSize = i >> 20

        ElseIf i >= 1048576 Then

            readable = "MB"

            folSize = i >> 10

        ElseIf i >= 1024 Then

            readable = "KB"

            folSize = i

        Else

            Return i.ToString(sign & Convert.ToString("0 B"))

        End If

        size = folSize / 1024.0

        Return Convert.ToString(sign & size.ToString("0.### ")) & readable

    End Function

#Region "Handlers"

    ''' <summary>
    ''' Puts the analyze label into its busy state; the hover handlers skip "Wait...", so the red
    ''' stays. It then routes MouseDown and MouseDoubleClick of every control in PanFilDirCleaner,
    ''' except the grid and the byte-count label, to SrchCtrl_MouseClick. Each call attaches another
    ''' set, since AddHandler does not check for handlers already attached.
    ''' </summary>
    Private Sub SrchAddwMuseEnterHandlers()

        Dim dvb As Control

        LabelCAnalyzeFiles.Text = "Wait..."
        LabelCAnalyzeFiles.ForeColor = Color.Red

        For Each dvb In PanFilDirCleaner.Controls

            If Not dvb.Name = "DGVmCleaner" And Not dvb.Name = "LabelCFoundBytes" Then

                AddHandler dvb.MouseDown, AddressOf SrchCtrl_MouseClick

                AddHandler dvb.MouseDoubleClick, AddressOf SrchCtrl_MouseClick

            End If

        Next

    End Sub
#End Region


End Class
End Namespace
