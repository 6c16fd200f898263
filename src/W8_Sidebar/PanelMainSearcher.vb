' A Windows Forms search panel that builds a flat text index of every file and folder on all ready
' drives, then searches that index by name. A build runs one thread per drive through
' SearchAndCreateDataBase.FastestCollector, and each thread fills its own pair of ArrayLists. The
' last thread to finish merges and sorts the lists, writes the index and name files, and reloads
' them into DATABASELIST and AutoComp. A search scans DATABASELIST on a background thread and
' marshals each match to the grid with Invoke. The database folder is kept as the first line of a
' settings file under My Documents, and controls are disabled by DisaCtrl while a load, build or
' search runs and re-enabled by CtrlEna when it ends.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Namespace W8_Sidebar
''' Description of PanelMainSearcher.
Public Class PanelMainSearcher
   ''' <summary>
   ''' The back colour is stored before the checkbox paint handlers are attached, because
   ''' CBoxx_Paint fills with it. Controls are disabled before VerifyDataBase runs, so nothing can
   ''' be used until a finished load or one of VerifyDataBase's no-database branches enables
   ''' controls again.
   ''' </summary>
   Sub New(ByVal _bkCol As Color)
      ' This call is required by the designer.
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      Me.Location = New Point(1, 1)

      MainSCHBackColors = _bkCol
      AddCBXXPaintingHandler()
      DGVSearchFilDir.BackgroundColor = _bkCol
      DGVSearchFilDir.RowTemplate.DefaultCellStyle.BackColor = _bkCol
      DGVSearchFilDir.ColumnHeadersDefaultCellStyle.BackColor = _bkCol
      TextBoxSearchFor.BackColor = _bkCol
      DisaCtrl()
      VerifyDataBase()
   End Sub

   ''' <summary>
   ''' Colour used by CBoxx_Paint to clear each checkbox, kept in _scolor. RefreshForNewBackColor
   ''' changes only the grid and text box colours, not this value.
   ''' </summary>
   Protected Property MainSCHBackColors As Color
      Get
         Return _scolor
      End Get
      Set(ByVal value As Color)
         _scolor = value
      End Set
   End Property
#Region " cbx "
   ''' <summary>
   ''' Recolours the grid, its row template, its header and the search box with the same four
   ''' assignments the constructor makes.
   ''' </summary>
   Public Sub RefreshForNewBackColor(_backCol As Color)
      DGVSearchFilDir.BackgroundColor = _backCol
      DGVSearchFilDir.RowTemplate.DefaultCellStyle.BackColor = _backCol
      DGVSearchFilDir.ColumnHeadersDefaultCellStyle.BackColor = _backCol
      TextBoxSearchFor.BackColor = _backCol
   End Sub
   ''' <summary>
   ''' Only checkboxes directly inside PanelSRCHER's own Controls collection get the custom painter;
   ''' checkboxes nested in a child container are not enumerated.
   ''' </summary>
   Private Sub AddCBXXPaintingHandler()
      For Each cbx1 _
      As CheckBox In PanelSRCHER.Controls.OfType(Of CheckBox)
         AddHandler cbx1.Paint, AddressOf CBoxx_Paint
      Next
   End Sub
   ''' <summary>
   ''' Owner-draws over the normal checkbox look. It clears the area, draws a square box of side sx,
   ''' draws a Wingdings glyph in the box when checked, and draws the text to the right starting at
   ''' x = sx. Colours show the state: a red mark with sky-blue text when checked and enabled,
   ''' slate-grey text when only enabled, and grey when disabled.
   ''' </summary>
   Private Sub CBoxx_Paint(ByVal sender As Object, ByVal pevent As PaintEventArgs)
      Dim cbx As CheckBox = DirectCast(sender, CheckBox)
      Dim sld As New SolidBrush(MainSCHBackColors)
      Dim sf As New StringFormat
      ' Font.Size is the panel's font size, not the checkbox font. The brush, format and font are
      ' created on each paint and disposed at the end.
      Dim wf As New Font("Wingdings", Font.Size, FontStyle.Bold)
      sf.Alignment = StringAlignment.Center
      sf.LineAlignment = StringAlignment.Center
      ' sx is the text height measured with the checkbox font, wrapping at the panel width, and it
      ' serves as both the box side and the text offset. For example, a text 15.6 px tall gives sx
      ' = 16: the box spans 0 to 15 and the text starts at x = 16.
      Dim sx As Integer = CInt(pevent.Graphics.MeasureString(cbx.Text, cbx.Font, Me.Width).Height)
      ' Fills using the panel's size; drawing is clipped to the checkbox, so the effect is to
      ' clear the whole control.
      pevent.Graphics.FillRectangle(sld, 0, 0, Me.Width, Me.Height)

      If cbx.Checked And cbx.Enabled Then
         ' The glyph rectangle sits sx \ 10 pixels lower than the box, which is 1 px when sx = 16.
         pevent.Graphics.DrawString(Chr(252), wf, Brushes.Red,
                                    (New Rectangle(0, sx \ 10, sx, sx)), sf)
         pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, (New Rectangle(0, 0, sx - 1, sx - 1)))

         pevent.Graphics.DrawString(cbx.Text, cbx.Font,
                                    Brushes.DeepSkyBlue, sx, 0)
      ElseIf cbx.Enabled Then
         pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, (New Rectangle(0, 0, sx - 1, sx - 1)))

         pevent.Graphics.DrawString(cbx.Text, cbx.Font, Brushes.LightSlateGray,
                                    sx, 0)
      ElseIf cbx.Checked And Not cbx.Enabled Then
         pevent.Graphics.DrawString(Chr(252), wf, Brushes.Gray,
                                   (New Rectangle(0, sx \ 10, sx, sx)), sf)
         pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, (New Rectangle(0, 0, sx - 1, sx - 1)))

         pevent.Graphics.DrawString(cbx.Text, cbx.Font, Brushes.Gray, sx, 0)
      Else
         pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, (New Rectangle(0, 0, sx - 1, sx - 1)))

         pevent.Graphics.DrawString(cbx.Text, cbx.Font, Brushes.Gray, sx, 0)
      End If
      sld.Dispose()
      wf.Dispose()
      sf.Dispose()
   End Sub
#End Region
End Class
End Namespace

Namespace W8_Sidebar
Partial Public Class PanelMainSearcher
#Region " Search DataGridView methods "
   ''' <summary>
   ''' Hovering gives the grid focus and selects the row under the pointer, and CellMouseLeave
   ''' clears it, so the selection follows the mouse. Header cells report RowIndex -1 and are
   ''' skipped.
   ''' </summary>
   Private Sub DGVSearchFilDir_CellMouseEnter(ByVal sender As Object,
      ByVal e As DataGridViewCellEventArgs) _
         Handles DGVSearchFilDir.CellMouseEnter
      Me.Select()
      DGVSearchFilDir.Focus()

      If e.RowIndex >= 0 Then DGVSearchFilDir.Rows(e.RowIndex).Selected = True
   End Sub
   Private Sub DGVSearchFilDir_CellMouseLeave(ByVal sender As Object,
                                              ByVal e As DataGridViewCellEventArgs) _
         Handles DGVSearchFilDir.CellMouseLeave
      If e.RowIndex >= 0 Then DGVSearchFilDir.Rows(e.RowIndex).Selected = False
   End Sub
   ''' <summary>
   ''' Double-clicking a result opens Explorer with that item selected. Cells(1) holds the full
   ''' path; it is wrapped in quotes so that a path with spaces stays one argument of /select. Any
   ''' failure, such as an empty cell, is ignored.
   ''' </summary>
   Private Sub DGVSearchFilDir_CellContentDoubleClick(ByVal sender As Object,
                                                     ByVal e As DataGridViewCellEventArgs) _
       Handles DGVSearchFilDir.CellContentDoubleClick
      If e.RowIndex >= 0 Then
         Try
            Dim Fstr As String = GetDoublequotesString(DGVSearchFilDir.Rows(e.RowIndex).Cells(1).Value.ToString)
            Process.Start("Explorer.exe", String.Format("/select,{0}", Fstr))
         Catch ex As Exception

         End Try
      End If
   End Sub
   Private Sub DGVSearchFilDir_RowPrePaint(ByVal sender As Object,
                                           ByVal e As DataGridViewRowPrePaintEventArgs) _
         Handles DGVSearchFilDir.RowPrePaint
      If e.RowIndex >= 0 Then
         ' Column 0 is rewritten with the display position on every paint. After a sort the
         ' numbers show the new order, not the order in which matches were found. Only a changed
         ' number is written: writing repaints the row again under Mono.
         If Not Equals(DGVSearchFilDir.Rows(e.RowIndex).Cells(0).Value, e.RowIndex + 1) Then DGVSearchFilDir.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
      End If
   End Sub

   ''' <summary>
   ''' Records which column was pressed, since the ColumnHeaderMouseClick that follows uses it to
   ''' choose the sort. Columns 0 and 1 give 1 (path), column 2 gives 2 (date), and column 3 gives 4
   ''' (size, compared on cell 4). Any other column leaves dgvINdX unchanged.
   ''' </summary>
   Private Sub DGVSearchFilDir_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVSearchFilDir.CellMouseDown
      If e.ColumnIndex = 3 Then
         dgvINdX = 4
      End If
      If e.ColumnIndex = 0 Or e.ColumnIndex = 1 Then
         dgvINdX = 1
      End If

      If e.ColumnIndex = 2 Then
         dgvINdX = 2
      End If
   End Sub

   ''' <summary>
   ''' Each of sJunkOrder, sDateOrder and sNameOrder flips between 0 and 1, and 0 means the next
   ''' click sorts descending. Sorting one kind sets the other two to 1, so switching columns starts
   ''' ascending. Example: the first path click (sNameOrder 0) sorts descending and sets 1, and the
   ''' next click sorts ascending. With no rows, or dgvINdX still 0, nothing happens.
   ''' </summary>
   Private Sub DGVSearchFilDir_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVSearchFilDir.ColumnHeaderMouseClick
      Dim cr As Integer = DGVSearchFilDir.Rows.Count
      If cr > 0 Then
         Select Case dgvINdX
            Case 4
               Select Case sJunkOrder
                  Case 0
                     DGVSearchFilDir.Sort(New SizeRowComparer(SortOrder.Descending))
                     sJunkOrder = 1
                  Case 1
                     DGVSearchFilDir.Sort(New SizeRowComparer(SortOrder.Ascending))
                     sJunkOrder = 0
               End Select
               sDateOrder = 1
               sNameOrder = 1
               ' Clears any hover selection after the rows have moved.
               UnSelectDGVRows()
            Case 2
               Select Case sDateOrder
                  Case 0
                     DGVSearchFilDir.Sort(
                        New DateRowComparer(SortOrder.Descending))
                     sDateOrder = 1
                  Case 1
                     DGVSearchFilDir.Sort(
                        New DateRowComparer(SortOrder.Ascending))
                     sDateOrder = 0
               End Select
               sJunkOrder = 1
               sNameOrder = 1
               UnSelectDGVRows()
            Case 1
               Select Case sNameOrder
                  Case 0
                     DGVSearchFilDir.Sort(
                        New RowComparer(SortOrder.Descending))
                     sNameOrder = 1
                  Case 1
                     DGVSearchFilDir.Sort(
                        New RowComparer(SortOrder.Ascending))
                     sNameOrder = 0
               End Select
               sJunkOrder = 1
               sDateOrder = 1
               UnSelectDGVRows()

         End Select
      Else

      End If
   End Sub

#Region " Controls events "
   Private Sub LabelRFRSHdatabase_Click(sender As Object, e As EventArgs) Handles LabelRFRSHdatabase.Click
      ButtonFourPerform()
   End Sub

   Private Sub LabelDoSearchFilDir_Click(sender As Object, e As EventArgs) Handles LabelDoSearchFilDir.Click
      TryStartSearchThruDB()
   End Sub

   ''' <summary>
   ''' A search needs a loaded index. With more than 10 entries in DATABASELIST it searches;
   ''' otherwise it takes the create/refresh path. An index of 10 or fewer items, or an empty list,
   ''' therefore opens the database flow instead.
   ''' </summary>
   Private Sub TryStartSearchThruDB()
      If DATABASELIST.Count > 10 Then
         srcbtnexecute()
      ElseIf DATABASELIST.Count <= 10 Then
         ButtonFourPerform()
      End If
   End Sub

   Private Sub LabelRFRSHdatabase_MouseEnter(sender As Object, e As EventArgs) Handles LabelRFRSHdatabase.MouseEnter
      LabelRFRSHdatabase.ForeColor = Color.Orange
   End Sub

   Private Sub LabelRFRSHdatabase_MouseLeave(sender As Object, e As EventArgs) Handles LabelRFRSHdatabase.MouseLeave
      LabelRFRSHdatabase.ForeColor = Color.White
   End Sub

   Private Sub LabelDoSearchFilDir_MouseEnter(sender As Object, e As EventArgs) Handles LabelDoSearchFilDir.MouseEnter
      LabelDoSearchFilDir.ForeColor = Color.Orange
   End Sub

   Private Sub LabelDoSearchFilDir_MouseLeave(sender As Object, e As EventArgs) Handles LabelDoSearchFilDir.MouseLeave
      LabelDoSearchFilDir.ForeColor = Color.White
   End Sub

   ''' <summary>
   ''' Enter runs the same check as clicking the search label.
   ''' </summary>
   Private Sub TextBoxSearchFor_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxSearchFor.KeyDown
      If e.KeyCode = Keys.Enter Then TryStartSearchThruDB()
   End Sub

   ''' <summary>
   ''' Emptying the query also empties the result grid.
   ''' </summary>
   Private Sub TextBoxSearchFor_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearchFor.TextChanged
      If TextBoxSearchFor.TextLength = 0 Then DGVSearchFilDir.Rows.Clear()
   End Sub

   Private Sub TextBoxSearchFor_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxSearchFor.DoubleClick
      If TextBoxSearchFor.TextLength <> 0 Then TextBoxSearchFor.SelectAll()
   End Sub

   ''' <summary>
   ''' Hovering focuses the box, as hovering the grid focuses the grid.
   ''' </summary>
   Private Sub TextBoxSearchFor_MouseEnter(sender As Object, e As EventArgs) Handles TextBoxSearchFor.MouseEnter
      TextBoxSearchFor.Select()
   End Sub

   ''' <summary>
   ''' This handler also fires when AutoCompRefill sets the checkbox state after a load. The
   ''' conditionalWin values written here are replaced when StartConstructDBThreads assigns
   ''' includeWin again before collecting, so FastestCollector sees the setter's constants.
   ''' </summary>
   Private Sub CheckBoxWinFolder_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWinFolder.CheckedChanged
      If CheckBoxWinFolder.CheckState = CheckState.Checked Then
         SearchAndCreateDataBase.includeWin = True
         SearchAndCreateDataBase.conditionalWin = "  """"\"
         CheckBoxWinFolder.ForeColor = Color.DeepSkyBlue
      Else
         SearchAndCreateDataBase.includeWin = False
         SearchAndCreateDataBase.conditionalWin = "C:\Windows"
         CheckBoxWinFolder.ForeColor = Color.LightSlateGray
      End If
   End Sub

   Private Sub CheckBoxMatch_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxMatch.CheckedChanged
      If CheckBoxMatch.CheckState = CheckState.Checked Then
         CheckBoxMatch.ForeColor = Color.DeepSkyBlue
      Else
         CheckBoxMatch.ForeColor = Color.LightSlateGray
      End If
   End Sub

   ''' <summary>
   ''' Toggling auto-complete also rebuilds the text box's suggestion source.
   ''' </summary>
   Private Sub CheckBoxSrchAutoComp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxSrchAutoComp.CheckedChanged
      If CheckBoxSrchAutoComp.CheckState = CheckState.Checked Then
         CheckBoxSrchAutoComp.ForeColor = Color.DeepSkyBlue
      Else
         CheckBoxSrchAutoComp.ForeColor = Color.LightSlateGray
      End If
      SetTheAutocompleteMode()
   End Sub

   ''' <summary>
   ''' Suggest mode uses AutoComp, the item names loaded from the name file; unchecking detaches it.
   ''' RefreshDataBase unchecks the box before clearing AutoComp, and CleanAfterDB and
   ''' AutoCompRefill check it after the list is filled.
   ''' </summary>
   Private Sub SetTheAutocompleteMode()
      If CheckBoxSrchAutoComp.CheckState = CheckState.Checked Then
         TextBoxSearchFor.AutoCompleteMode = AutoCompleteMode.Suggest
         TextBoxSearchFor.AutoCompleteSource = AutoCompleteSource.CustomSource
         TextBoxSearchFor.AutoCompleteCustomSource = AutoComp
      Else
         TextBoxSearchFor.AutoCompleteMode = AutoCompleteMode.None
         TextBoxSearchFor.AutoCompleteSource = AutoCompleteSource.None
         TextBoxSearchFor.AutoCompleteCustomSource = Nothing
      End If
   End Sub
#End Region

#Region " row sorting comparers "
   ''' <summary>
   ''' Orders rows by the path text in cell 1, then by cell 0 as text, multiplied by 1 or -1 for
   ''' direction. Cell 0 compares as text, so "10" sorts before "9". A SortOrder other than
   ''' Ascending or Descending leaves the modifier at 1.
   ''' </summary>
   Private NotInheritable Class RowComparer : Implements IComparer
      Private sortOrderModifier As Integer = 1
      Public Sub New(ByVal sortOrder As SortOrder)
         If sortOrder = Windows.Forms.SortOrder.Descending Then
            sortOrderModifier = -1
         ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
            sortOrderModifier = 1
         End If
      End Sub
      Public Function Compare(ByVal x As Object,
                              ByVal y As Object) As Integer _
            Implements IComparer.Compare

         Dim DataGridViewRow1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
         Dim DataGridViewRow2 As DataGridViewRow = DirectCast(y, DataGridViewRow)

         ' Sort based on the name column.
         Dim CompareResult As Integer =
             String.Compare(
             DataGridViewRow1.Cells(1).Value.ToString(),
             DataGridViewRow2.Cells(1).Value.ToString())

         ' If the names are equal, sort based on the number column.
         If CompareResult = 0 Then
            CompareResult =
                String.Compare(DataGridViewRow1.Cells(0).Value.ToString(),
                DataGridViewRow2.Cells(0).Value.ToString())
         End If
         Return CompareResult * sortOrderModifier
      End Function
   End Class


   ''' <summary>
   ''' Orders rows by the date text in cell 2, parsed with Convert.ToDateTime under the current
   ''' culture, then by path. The text was written with LastWriteTime.ToString, so build and sort
   ''' must use the same culture. An unparsable or empty cell raises an exception during the sort.
   ''' </summary>
   Private NotInheritable Class DateRowComparer : Implements IComparer
      Private sortOrderModifier As Integer = 1
      Public Sub New(ByVal sortOrder As SortOrder)
         If sortOrder = Windows.Forms.SortOrder.Descending Then
            sortOrderModifier = -1
         ElseIf sortOrder = Windows.Forms.SortOrder.Ascending Then
            sortOrderModifier = 1
         End If
      End Sub
      Public Function Compare(ByVal x As Object,
                              ByVal y As Object) As Integer _
            Implements IComparer.Compare
         Dim DataGridViewRow1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
         Dim DataGridViewRow2 As DataGridViewRow = DirectCast(y, DataGridViewRow)
         ' Sort based on the date column.
         Dim CompResults As Integer =
             Date.Compare(Convert.ToDateTime(DataGridViewRow1.Cells(2).Value.ToString()),
                        Convert.ToDateTime(DataGridViewRow2.Cells(2).Value.ToString()))
         If CompResults = 0 Then
            CompResults = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(),
                       DataGridViewRow2.Cells(1).Value.ToString())
         End If
         Return CompResults * sortOrderModifier
      End Function
   End Class

   ''' <summary>
   ''' Orders rows by the byte count in cell 4 as a Long, then by path. A folder line has no size
   ''' fields, so its cell 4 is Nothing, and CLng gives 0; folders therefore sort together with
   ''' zero-length files.
   ''' </summary>
   Private NotInheritable Class SizeRowComparer : Implements IComparer
      Private sortSizeOrderModifier As Integer = 1
      Public Sub New(ByVal sortSizeOrder As SortOrder)
         If sortSizeOrder = Windows.Forms.SortOrder.Descending Then
            sortSizeOrderModifier = -1
         ElseIf sortSizeOrder = Windows.Forms.SortOrder.Ascending Then
            sortSizeOrderModifier = 1
         End If
      End Sub
      Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
         Dim DataGridViewRow1 As DataGridViewRow = DirectCast(x, DataGridViewRow)
         Dim DataGridViewRow2 As DataGridViewRow = DirectCast(y, DataGridViewRow)
         Dim CompResults As Integer = ((CLng(DataGridViewRow1.Cells(4).Value)).CompareTo(CLng(DataGridViewRow2.Cells(4).Value)))
         If CompResults = 0 Then
            CompResults = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(),
                       DataGridViewRow2.Cells(1).Value.ToString())
         End If
         Return CompResults * sortSizeOrderModifier
      End Function

      ''' <summary>
      ''' Reads cell 4 as a Long and returns 0 when the value is missing or not a number.
      ''' </summary>
      Private Shared Function GetVal(rw As DataGridViewRow) As Long
         Try
            Dim ImWhatINeed As Long = CLng(rw.Cells(4).Value.ToString)
            Return ImWhatINeed
         Catch ex As Exception
            Return 0
         End Try
      End Function
   End Class

#End Region
   ''' <summary>
   ''' Signature used to marshal one result row from a search thread to AddResultRow on the UI
   ''' thread.
   ''' </summary>
   Private Delegate Sub AddResultRowCallback(ads As String())
#End Region
End Class
End Namespace

Namespace W8_Sidebar
Partial Public Class PanelMainSearcher
#Region " Create all fases "
   ''' Start Searcher and init objects
#Region " Start Searcher and init objects "
   ''' <summary>
   ''' Backing field of MainSCHBackColors.
   ''' </summary>
   Dim _scolor As Color
#End Region

#Region " Declare general variables "
   ''' <summary>
   ''' Settings file whose first line is the folder holding the two database files. VerifyDataBase
   ''' and ButtonFourPerform read it, and TryOldFolder and ChooseDataBaseFolder rewrite it.
   ''' </summary>
   Dim settdbpath As String =
      My.Computer.FileSystem.SpecialDirectories.MyDocuments _
      & "\W8 Sidebar\Searcher\Searcher.txt"
   ''' <summary>
   ''' cdb and cdbauto are the index and name file paths used by the build and reload steps. The
   ''' prov variants hold the paths chosen in the folder dialog until both files exist.
   ''' </summary>
   Dim cdb As String = ""
   Dim cdbauto As String = ""
   Dim cdbprov As String = ""
   Dim DBFolder As String = ""
   Dim cdbautoprov As String = ""

   ''' <summary>
   ''' Collector threads of the current build, kept so that ThreadsStoping and
   ''' StopAndCleanThreadList can abort them.
   ''' </summary>
   Dim ThreadList As New List(Of System.Threading.Thread)

   ''' <summary>
   ''' Item count shown in the result labels, set after each load or build.
   ''' </summary>
   Dim DBSearchCounts As Integer
   ''' <summary>
   ''' The loaded index: one array per line, split at double quotes. A file line yields five parts
   ''' (empty, path, date, readable size, byte count) and a folder line yields three, so an array
   ''' maps directly onto grid cells 0 to 4.
   ''' </summary>
   Dim DATABASELIST As New List(Of String())
   ''' <summary>
   ''' Item names from the name file, used as the auto-complete source.
   ''' </summary>
   Dim AutoComp As New AutoCompleteStringCollection

   ''' <summary>
   ''' Root names of ready drives. DrvCount is their number, and ThreadsCount counts finished
   ''' collector threads so that the last one triggers the merge.
   ''' </summary>
   Dim DrivesList As New ArrayList()
   Dim DrvCount As Integer = 0
   Dim ThreadsCount As Integer = 0
   ''' <summary>
   ''' One ArrayList per drive: DGVStrings receives index lines and DirFilNames receives plain
   ''' names. Each collector thread adds only to its own pair.
   ''' </summary>
   Dim DGVStrings As New List(Of ArrayList)
   Dim DirFilNames As New List(Of ArrayList)

   ''' <summary>
   ''' Merged and sorted contents of all per-drive lists, written out by WriteDataBaseFiles.
   ''' </summary>
   Dim ProvizFullList As New ArrayList()
   Dim ProvNamesList As New ArrayList()
   Dim DBItemsCount As Integer = 0

   ''' <summary>
   ''' StopWatch times a search and DBStopWatchCON times a build. lblstopwatch keeps the last
   ''' formatted search time for FinishSearch.
   ''' </summary>
   Dim StopWatch As New Stopwatch
   Dim DBStopWatchCON As New Stopwatch
   Dim lblstopwatch As String

   ''' <summary>
   ''' Sort toggles and the pressed column kind; ColumnHeaderMouseClick reads and updates them.
   ''' </summary>
   Dim sJunkOrder As Integer = 0
   Dim sDateOrder As Integer = 0
   Dim sNameOrder As Integer = 0
   Dim dgvINdX As Integer = 0

#End Region

#Region " Method 1 Read Database "
#Region " NEXT STEPS AFTER DATABASE IS VERIFIED "
   ''' <summary>
   ''' Runs at construction. If the settings file's first line names an existing folder that holds
   ''' both database files, PathToDBok loads the index in the background. If the index file's first
   ''' line starts with a comma, ButtonFourPerform rebuilds it instead. Every other case labels the
   ''' panel "Create Database" and enables only the refresh label and the Windows checkbox.
   ''' </summary>
   Private Sub VerifyDataBase()
      If File.Exists(settdbpath) Then
         Dim SettDBinfo As New FileInfo(settdbpath)
         Dim SettDBlen As Long = SettDBinfo.Length
         ' A settings file of 5 bytes or fewer, such as the empty one ButtonFourPerform creates,
         ' counts as no database.
         If SettDBlen > 5 Then
            LabelRFRSHdatabase.Text = "Refresh Database"
            LabelWithWinFil.Text = "Wait..."
            Dim rrd As New StreamReader(settdbpath)
            Dim SettDBLine As String = rrd.ReadLine.ToString
            rrd.DiscardBufferedData()
            rrd.Close()
            Dim cdbstr As String = SettDBLine & "\W8SearcherDB.db"
            Dim cdbautstr As String = SettDBLine & "\ACN DataBase.db"
            If Directory.Exists(SettDBLine) Then
               If File.Exists(cdbstr) And File.Exists(cdbautstr) Then
                  If Not VerifySplitStringChanges(cdbstr) Then
                     PathToDBok(cdbstr, cdbautstr, SettDBLine)
                  Else
                     ButtonFourPerform()
                  End If
               Else
                  LabelRFRSHdatabase.Text = "Create Database"
                  LabelWithWinFil.Text = "No Database"
                  LabelRFRSHdatabase.Enabled = True
                  CheckBoxWinFolder.Enabled = True
               End If
            Else
               LabelRFRSHdatabase.Text = "Create Database"
               LabelWithWinFil.Text = "No Database"
               If File.Exists(SettDBLine) Then
                  LabelRFRSHdatabase.Enabled = True
                  CheckBoxWinFolder.Enabled = True
               Else
                  LabelRFRSHdatabase.Enabled = True
                  CheckBoxWinFolder.Enabled = True
               End If
            End If
         Else
            LabelRFRSHdatabase.Text = "Create Database"
            LabelWithWinFil.Text = "No Database"
            If SettDBlen < 3 Then
               LabelRFRSHdatabase.Enabled = True
               CheckBoxWinFolder.Enabled = True
            Else
               LabelRFRSHdatabase.Enabled = True
               CheckBoxWinFolder.Enabled = True
            End If
         End If
      Else
         LabelRFRSHdatabase.Text = "Create Database"
         LabelWithWinFil.Text = "No Database"
         LabelRFRSHdatabase.Enabled = True
         CheckBoxWinFolder.Enabled = True
      End If
   End Sub
   ''' <summary>
   ''' Reads the first character of the index file's first line and reports whether it is a comma.
   ''' An empty or unreadable file throws inside the Try, leaves the string empty, and gives False.
   ''' </summary>
   Private Function VerifySplitStringChanges(ByVal bsrt As String) As Boolean
      Dim oficialechar As String = ""
      Dim fls As Boolean = False
      Try
         Using sr As New StreamReader(bsrt)
            oficialechar = sr.ReadLine().First
         End Using
      Catch ex As Exception
      End Try
      If oficialechar.StartsWith(",") Then
         Return True
      Else
         Return False
      End If
   End Function
   ''' <summary>
   ''' Clears the loaded lists, then loads both files on a background thread. Meanwhile this thread
   ''' deletes a file named Searcher4 DataBase.db in the same folder, if one is there.
   ''' </summary>
   Private Sub PathToDBok(ByVal ccf As String,
                          ByVal bmf As String,
                          ByVal oldfip As String)
      DATABASELIST.Clear()
      AutoComp.Clear()
      DBSearchCounts = 0
      ' Being a background thread, it does not keep the process alive on exit.
      Dim THR1 As New System.Threading.Thread(
         Sub() PathToDBokStart(ccf, bmf))
      THR1.IsBackground = True
      THR1.Priority = System.Threading.ThreadPriority.Highest
      THR1.Start()

      Dim DBDeleteOldName As String = oldfip & "\Searcher4 DataBase.db"
      If File.Exists(DBDeleteOldName) Then
         File.Delete(DBDeleteOldName)
      End If
   End Sub

   ''' <summary>
   ''' Runs on the load thread and fills DATABASELIST and AutoComp directly. The controls disabled
   ''' in the constructor stay off until PathToDBokEnding reports back, so no search reads the lists
   ''' while they fill.
   ''' </summary>
   Private Sub PathToDBokStart(ByVal ccf As String,
                               ByVal bmf As String)
      ReadingDataBaseFiles.rdatbsebas(ccf, DATABASELIST)
      ReadingDataBaseFiles.rdatautofil(bmf, AutoComp)
      ThreadPool.QueueUserWorkItem(AddressOf PathToDBokEnding)
   End Sub

   ''' <summary>
   ''' Runs on a pool thread and hands over to the UI thread, where AutoCompRefill changes controls.
   ''' Any exception from the refill is swallowed.
   ''' </summary>
   Private Sub PathToDBokEnding()
      Try
         If Me.InvokeRequired Then
            Try
               Me.Invoke(Sub() AutoCompRefill())
            Catch ex As Exception
            End Try
         Else
            Try
               AutoCompRefill()
            Catch exx As Exception
            End Try
         End If
      Catch
      End Try
   End Sub

      ''' <summary>
      ''' Marks the index as containing Windows files if any row has an element exactly equal to
      ''' "C:\Windows\assembly". Contains on the array compares whole elements. Setting the Windows
      ''' checkbox fires its CheckedChanged handler, and SetExplicitLabelWithWinFil then sets
      ''' includeWin to match.
      ''' </summary>
      Private Sub AutoCompRefill()
         For Each rowz As String() In DATABASELIST
            ' For example, a folder row split into an empty string, "C:\Windows\assembly" and a
            ' date matches, but a file inside that folder does not, because its path element is
            ' longer.
            If rowz.Contains("C:\Windows\assembly") Then
               ReadingDataBaseFiles.IsWinIncluded = True
               Exit For
            End If
         Next

         DBSearchCounts = DATABASELIST.Count
         LabelSRCHResultsFrom.Text = _
            "DataBase Contains :  " & DBSearchCounts.ToString & "  items  "
         CtrlEna()
         ' Checking auto-complete attaches AutoComp now that it is filled.
         CheckBoxSrchAutoComp.CheckState = CheckState.Checked
         If ReadingDataBaseFiles.IsWinIncluded Then
            CheckBoxWinFolder.CheckState = CheckState.Checked
            SetExplicitLabelWithWinFil(True)
         Else
            CheckBoxWinFolder.CheckState = CheckState.Unchecked
            SetExplicitLabelWithWinFil(False)
         End If
         LabelWithWinFil.Visible = True
         CleanUsedMemory()
         GC.Collect()
      End Sub
      ''' <summary>
      ''' Entry point for create or refresh. A settings line whose folder holds both files rebuilds
      ''' there, and a non-empty line without them goes to TryOldFolder. An empty line, a short file
      ''' or no file leads to the folder dialog; a missing settings file is first created empty.
      ''' </summary>
      Private Sub ButtonFourPerform()
         If File.Exists(settdbpath) Then

         Dim SettDBinfo As New FileInfo(settdbpath)
         Dim SettDBlen As Long = SettDBinfo.Length
         If SettDBlen > 5 Then
            Dim rdwr As New StreamReader(settdbpath)
            Dim SettDBLine As String = rdwr.ReadLine()
            rdwr.DiscardBufferedData()
            rdwr.Close()
            ' In Visual Basic string comparison, a Nothing line also equals "".
            If SettDBLine = "" And Not GetDBFilesExist(SettDBLine) Then
               ChooseDataBaseFolder()
            ElseIf Not SettDBLine = "" And
               Not GetDBFilesExist(SettDBLine) Then
               TryOldFolder(SettDBLine)
            ElseIf Not SettDBLine = "" And GetDBFilesExist(SettDBLine) Then
               cdb = SettDBLine & "\W8SearcherDB.db"
               cdbauto = SettDBLine & "\ACN DataBase.db"
               RefreshDataBase()
            End If
         Else
            ChooseDataBaseFolder()
         End If
      Else
         If Not File.Exists(settdbpath) Then
            ' File.Create throws if the Searcher folder does not exist. The empty settings file
            ' counts as no path until ChooseDataBaseFolder writes one.
            File.Create(settdbpath).Dispose()
            ChooseDataBaseFolder()
         End If
      End If
   End Sub

   ''' <summary>
   ''' Tries to recover a settings line that is not a folder holding both files. A line naming an
   ''' existing file inside a folder ending with "W8 Searcher DataBase" saves that folder as the new
   ''' setting. A folder path ending with that name whose parent exists is used as it stands. Both
   ''' cases create empty database files and rebuild; anything else, or any exception, opens the
   ''' folder dialog.
   ''' </summary>
   Private Sub TryOldFolder(ByRef fr As String)
      Try
         If File.Exists(fr) Then
            ' Db exist
            Dim svc As String = Path.GetDirectoryName(fr) & "\"
            ' svc already ends with a backslash, so the file names below are appended without one.
            If Directory.Exists(svc) And svc.EndsWith("W8 Searcher DataBase\") Then
               ' Parent Folder exist
               Dim rrd As New StreamWriter(settdbpath, False)
               rrd.WriteLine(svc)
               rrd.Flush()
               rrd.Close()

               cdb = svc & "W8SearcherDB.db"
               cdbauto = svc & "ACN DataBase.db"
               ' Empty files are created so that GetDBFilesExist passes. RefreshDataBase then
               ' overwrites them.
               File.Create(cdb).Dispose()
               File.Create(cdbauto).Dispose()
               Application.DoEvents()
               Thread.Sleep(100)
               If GetDBFilesExist(svc) Then
                  RefreshDataBase()
               End If
            Else
               ChooseDataBaseFolder()
            End If
         Else
            ' Only the parent is checked. If the folder itself is missing, File.Create throws and
            ' the Catch falls back to the dialog.
            If Directory.Exists(Path.GetDirectoryName(fr)) And
               fr.EndsWith("W8 Searcher DataBase") Then
               cdb = fr & "\W8SearcherDB.db"
               cdbauto = fr & "\ACN DataBase.db"
               File.Create(cdb).Dispose()
               File.Create(cdbauto).Dispose()
               Application.DoEvents()
               Thread.Sleep(100)
               If GetDBFilesExist(fr) Then
                  RefreshDataBase()
               End If
            Else
               ChooseDataBaseFolder()
            End If
         End If
      Catch ex As Exception
         ChooseDataBaseFolder()
      End Try
   End Sub

   ''' <summary>
   ''' Asks for a parent folder, creates a "W8 Searcher DataBase" folder in it, stores that folder
   ''' in the settings file, creates any missing database files and rebuilds. Cancel re-enables the
   ''' controls, and any other dialog result leaves them as they were. An exception, such as a
   ''' settings folder that does not exist, is shown in a message box after the controls are
   ''' re-enabled.
   ''' </summary>
   Private Sub ChooseDataBaseFolder()
      FolderBrowserDialog1.Description = Space(32) & """Create Data Base""" & vbCrLf &
                        Space(10) & "Select a directory where you want to keep" & vbCrLf &
                        Space(30) & "W8 Searcher DataBase"
      Dim dlgResult As DialogResult = FolderBrowserDialog1.ShowDialog()
      If dlgResult = Windows.Forms.DialogResult.OK Then
         ' Controls are disabled before any file work so that a second build cannot start
         ' meanwhile.
         DisaCtrl()
         cdbprov = FolderBrowserDialog1.SelectedPath & "\W8 Searcher DataBase\W8SearcherDB.db"
         cdbautoprov = FolderBrowserDialog1.SelectedPath & "\W8 Searcher DataBase\ACN DataBase.db"
         DBFolder = FolderBrowserDialog1.SelectedPath & "\W8 Searcher DataBase"
         Try
            If Not Directory.Exists(DBFolder) Then
               My.Computer.FileSystem.CreateDirectory(DBFolder)
            End If
            Using ssz As New StreamWriter(settdbpath, False)
               ssz.WriteLine(DBFolder)
            End Using
            If Not File.Exists(cdbprov) Then
               File.Create(cdbprov).Dispose()
            End If
            If Not File.Exists(cdbautoprov) Then
               File.Create(cdbautoprov).Dispose()
            End If
            If File.Exists(cdbprov) And File.Exists(cdbautoprov) Then
               cdb = cdbprov
               cdbauto = cdbautoprov
               ' A file of this name in the new folder is removed before the rebuild, as
               ' PathToDBok also does.
               Dim fldb As String = DBFolder & "\Searcher4 DataBase.db"
               If File.Exists(fldb) Then
                  File.Delete(fldb)
               End If
               DisaCtrl()
               RefreshDataBase()
            End If
         Catch ex As Exception
            CtrlEna()
            MessageBox.Show(ex.Message)
         End Try
      ElseIf dlgResult = Windows.Forms.DialogResult.Cancel Then
         CtrlEna()
         TextBoxSearchFor.Select()
      End If
   End Sub
   ''' <summary>
   ''' CtrlEna and DisaCtrl toggle the same six controls, and loads, builds and searches are
   ''' bracketed by them.
   ''' </summary>
   Private Sub CtrlEna()
      LabelDoSearchFilDir.Enabled = True
      LabelRFRSHdatabase.Enabled = True
      CheckBoxMatch.Enabled = True
      CheckBoxSrchAutoComp.Enabled = True
      TextBoxSearchFor.Enabled = True
      CheckBoxWinFolder.Enabled = True
   End Sub

   Private Sub DisaCtrl()
      LabelRFRSHdatabase.Enabled = False
      LabelDoSearchFilDir.Enabled = False
      CheckBoxMatch.Enabled = False
      CheckBoxSrchAutoComp.Enabled = False
      TextBoxSearchFor.Enabled = False
      CheckBoxWinFolder.Enabled = False
   End Sub

   ''' <summary>
   ''' Wraps a path in double quotes unless it already starts with one, so C:\My Files\a.txt becomes
   ''' "C:\My Files\a.txt". A Nothing wstr throws at StartsWith, which the caller catches.
   ''' </summary>
   Private Function GetDoublequotesString(wstr As String) As String
      If Not wstr.StartsWith("""") Then
         Dim fnsr As String
         Try
            fnsr = """" & wstr & """"
         Catch ex As Exception
            fnsr = wstr
         End Try
         Return fnsr
      Else
         Return wstr
      End If
   End Function

   ''' <summary>
   ''' True only when both file names exist directly under sr, which must be given without a
   ''' trailing backslash.
   ''' </summary>
   Private Function GetDBFilesExist(ByRef sr As String) As Boolean
      If File.Exists(sr & "\W8SearcherDB.db") And
                           File.Exists(sr & "\ACN DataBase.db") Then
         Return True
      Else
         Return False
      End If
   End Function
   ''' <summary>
   ''' Clears the selection of every row and ignores errors.
   ''' </summary>
   Private Sub UnSelectDGVRows()
      Try
         If DGVSearchFilDir.Rows.Count > 0 Then
            For i As Integer = 0 To _
               DGVSearchFilDir.Rows.Count - 1
               If DGVSearchFilDir.Rows(i).Selected Then
                  DGVSearchFilDir.Rows(i).Selected = False
               End If
            Next
         End If
      Catch ex As Exception
      End Try
   End Sub
   ''' <summary>
   ''' Build progress text: the shared item counter and the elapsed
   ''' hours:minutes:seconds:milliseconds. Milliseconds are padded to at least two digits, so 1 h 2
   ''' min 3.045 s shows as 01:02:03:45 and 3.5 s as 00:00:03:500.
   ''' </summary>
   Private Function ReturnDBCountAndTimeSpan(elapsed As TimeSpan) As String
      Try
         Return SearchAndCreateDataBase.fldrCounter.ToString & "  items  " & "( " & _
                           String.Format("{0:00}:{1:00}:{2:00}:{3:00}",
                                         Math.Floor(elapsed.TotalHours),
                                                      elapsed.Minutes,
                                                      elapsed.Seconds,
                                                      elapsed.Milliseconds) & " )"
      Catch
         Return ""
      End Try

   End Function

   ''' <summary>
   ''' Search progress text. It also stores the time in lblstopwatch, which FinishSearch reuses, so
   ''' the final label shows the time of the last timer tick.
   ''' </summary>
   Private Function ReturnCountAndElapsedTime(elapsed As TimeSpan) As String
      Try
         lblstopwatch = "( " & String.Format("{0:00}:{1:00}:{2:00}:{3:00}",
                                               Math.Floor(
                                                        elapsed.TotalHours),
                                                       elapsed.Minutes,
                                                       elapsed.Seconds,
                                                       elapsed.Milliseconds) & " )"
         Return DGVSearchFilDir.Rows.Count.ToString & "  results  from  " & _
                              DBSearchCounts.ToString & "  items  " & lblstopwatch
      Catch
         Return ""
      End Try
   End Function
   ''' <summary>
   ''' Returns whether cnwz occurs anywhere in afg; the equality and StartsWith tests give the same
   ''' answer as Contains. An empty cnwz matches everything. A nonzero con converts to True.
   ''' </summary>
   Private Function CompareDBStrings(ByVal afg As String,
                                     ByVal cnwz As String) As Boolean
      Dim con As Integer
      If afg.Contains(cnwz) OrElse afg = cnwz Then
         con = 1
      ElseIf afg.StartsWith(cnwz) Then
         con = 1
      Else
         con = 0
      End If
      If con Then
         Return True
      Else
         Return False
      End If
   End Function
   Private Function CKBWinFolderIsCheched() As Boolean
      Return CheckBoxWinFolder.CheckState = CheckState.Checked
   End Function

   ''' <summary>
   ''' Shows whether the index includes Windows files and sets includeWin, which also selects
   ''' conditionalWin for the next build.
   ''' </summary>
   Private Sub SetExplicitLabelWithWinFil(ByVal isChecked As Boolean)
      If isChecked Then
         LabelWithWinFil.Text = "Database Contains Windows Files"
         SearchAndCreateDataBase.includeWin = True
      Else
         LabelWithWinFil.Text = "Database Does Not Contain Any Windows File"
         SearchAndCreateDataBase.includeWin = False
      End If
   End Sub
#End Region

#Region " 4 refresh or create database and FillDataBase with files "
   ''' <summary>
   ''' Resets everything for a full rebuild: clears the results and the loaded lists, aborts running
   ''' collector threads and zeroes the counters. It then matches includeWin to the checkbox,
   ''' disables the controls and starts one collector per drive. Unchecking auto-complete detaches
   ''' AutoComp before the list is cleared.
   ''' </summary>
   Private Sub RefreshDataBase()
      LabelRFRSHdatabase.Text = "Refresh Database"
      LabelWithWinFil.Text = "Wait..."
      DGVSearchFilDir.Rows.Clear()
      ' The progress label refreshes every 10 ms during a build.
      TimerWatchCount.Interval = 10
      TextBoxSearchFor.Text = ""

      DBStopWatchCON.Reset()
      LabelSRCHResultsFrom.Text =
         SearchAndCreateDataBase.fldrCounter.ToString & "  items  (00:00:00:000)"
      CheckBoxSrchAutoComp.CheckState = CheckState.Unchecked

      ThreadsStoping()
      ThreadList.Clear()
      ProvizFullList.Clear()
      ProvNamesList.Clear()
      DGVStrings.Clear()
      DirFilNames.Clear()
      DATABASELIST.Clear()
      AutoComp.Clear()
      DBItemsCount = 0
      SearchAndCreateDataBase.fldrCounter = 0
      DrivesList.Clear()
      DrvCount = 0
      ThreadsCount = 0
      SetExplicitLabelWithWinFil(CKBWinFolderIsCheched())

      Application.DoEvents()
      Thread.Sleep(100)
      DisaCtrl()
      StartConstructDBThreads()
   End Sub
   ''' <summary>
   ''' Only drives that report IsReady are collected. Each drive's fresh ArrayLists are registered
   ''' in DGVStrings and DirFilNames before its thread starts, so ENDCOUNTDRIV merges them in drive
   ''' order. With no ready drive, no thread starts and the controls stay disabled.
   ''' </summary>
   Private Sub StartConstructDBThreads()
      Dim dinfo() As DriveInfo = DriveInfo.GetDrives()
      For Each itemBv4 As DriveInfo In dinfo
         If itemBv4.IsReady = True Then
            DrivesList.Add(itemBv4.Name)
         End If
      Next
      DrvCount = DrivesList.Count
      ' Set again just before the collectors start, so their filter matches the checkbox at this
      ' moment.
      SearchAndCreateDataBase.includeWin = CheckBoxWinFolder.Checked

      If DrvCount > 0 Then
         Dim Wth As Thread
         For Each drv As String In DrivesList
            Dim ExtArrayList As New ArrayList
            Dim BdListAC As New ArrayList
            ExtArrayList.Clear()
            Dim DrFNm As New ArrayList
            DrFNm.Clear()
            DirFilNames.Add(DrFNm)
            DGVStrings.Add(ExtArrayList)
            ' drv, ExtArrayList and DrFNm belong to this iteration, so each lambda captures its
            ' own drive and lists.
            Wth = New Thread(Sub() START_COLLECT_DATA(drv, ExtArrayList, DrFNm))
            Wth.IsBackground = True
            Wth.Priority = ThreadPriority.Highest
            ThreadList.Add(Wth)
            Wth.Start()
         Next
         TimerWatchCount.Start()
         DBStopWatchCON.Start()
      End If
   End Sub

   ''' <summary>
   ''' Collector thread body: walks one drive, then queues COUNTDRIV on the thread pool.
   ''' </summary>
   Private Sub START_COLLECT_DATA(GH As String, VYL As ArrayList, TZ As ArrayList)
      SearchAndCreateDataBase.FastestCollector(GH, VYL, TZ)
      ThreadPool.QueueUserWorkItem(AddressOf COUNTDRIV)
   End Sub
   ''' <summary>
   ''' Interlocked.Increment gives each finishing collector a distinct count, so only the one that
   ''' brings ThreadsCount to DrvCount goes on. With drives C and D, the first finisher gets 1 and
   ''' leaves, and the second gets 2 and triggers the merge on the UI thread.
   ''' </summary>
   Private Sub COUNTDRIV()
      Try
         If Interlocked.Increment(ThreadsCount) <> DrvCount Then Exit Sub
         If Me.InvokeRequired Then
            Try
               Me.Invoke(Sub() ENDCOUNTDRIV())
            Catch ex As Exception
            End Try
         Else
            Try

               ENDCOUNTDRIV()
            Catch exx As Exception
            End Try
         End If
      Catch
      End Try
   End Sub

   ''' <summary>
   ''' Runs on the UI thread. It concatenates the per-drive lists in drive order, sorts both merged
   ''' lists with ArrayList's default comparer and writes the files. Every index line starts with a
   ''' quote and then the path, so the index is ordered by path.
   ''' </summary>
   Private Sub ENDCOUNTDRIV()
      If ThreadsCount = DrvCount Then
         Try
            For Each productList As ArrayList In DGVStrings
               Try
                  ProvizFullList.AddRange(productList)
               Catch ex As Exception
               End Try
            Next
         Catch e As Exception

         End Try
         Try
            For Each productList As ArrayList In DirFilNames
               Try
                  ProvNamesList.AddRange(productList)
               Catch ex As Exception
               End Try
            Next
         Catch e As Exception

         End Try

         Try
            ProvizFullList.Sort()
         Catch ex As Exception
         End Try
         Try
            ProvNamesList.Sort()
         Catch ex As Exception
         End Try

         ' On the build path this already runs on the UI thread, so the direct branch is taken.
         If Me.InvokeRequired Then
            Try
               Me.Invoke(Sub() WriteDataBaseFiles())
            Catch ex As Exception
            End Try
         Else
            Try
               WriteDataBaseFiles()
            Catch exx As Exception
            End Try
         End If
      End If
   End Sub

   ''' <summary>
   ''' Overwrites both database files, with one index line per item in the first and one name per
   ''' line in the second. It then continues the build on the UI thread.
   ''' </summary>
   Private Sub WriteDataBaseFiles()
      Dim einstr As New StreamWriter(cdb, False)
      For Each CLK3v4 As String In ProvizFullList
         einstr.WriteLine(CLK3v4)
         CLK3v4 = Nothing
      Next
      einstr.Flush()
      einstr.Close()

      Dim ACeinstr As New StreamWriter(cdbauto, False)
      For Each xJMAC As String In ProvNamesList
         ACeinstr.WriteLine(xJMAC)
         xJMAC = Nothing
      Next
      ACeinstr.Flush()
      ACeinstr.Close()
      Try
         If Me.InvokeRequired Then
            Me.Invoke(Sub() CLLISTFIL())
         Else
            CLLISTFIL()
         End If
      Catch ex As Exception
      End Try
      GC.Collect()
   End Sub
   ''' <summary>
   ''' Once the files are written, empties and shrinks the per-drive and merged lists, since the
   ''' index is reloaded from disk.
   ''' </summary>
   Private Sub CLLISTFIL()
      ThreadsStoping()
      TimerWatchCount.Stop()
      DBStopWatchCON.Stop()
      For Each productList As ArrayList In DGVStrings
         productList.Clear()
         productList.TrimToSize()
      Next
      For Each productList As ArrayList In DirFilNames
         productList.Clear()
         productList.TrimToSize()
      Next
      DGVStrings.Clear()
      DGVStrings.TrimExcess()
      DirFilNames.Clear()
      DirFilNames.TrimExcess()
      ProvizFullList.Clear()
      ProvizFullList.TrimToSize()
      ProvNamesList.Clear()
      ProvNamesList.TrimToSize()

      Application.DoEvents()

      If Me.InvokeRequired Then
         Me.Invoke(Sub() RefillDataBaseAC())
      Else
         RefillDataBaseAC()
      End If
   End Sub
   ''' <summary>
   ''' Reloads DATABASELIST and AutoComp from the files just written, with the same quote split as
   ''' ReadingDataBaseFiles.rdatbsebas. If either file is missing, nothing follows and the controls
   ''' stay disabled.
   ''' </summary>
   Private Sub RefillDataBaseAC()
      If File.Exists(cdb) And File.Exists(cdbauto) Then
         Dim rdr As New StreamReader(cdb)
         While (rdr.Peek() <> -1)
            Dim Line As String = rdr.ReadLine()
            Dim LinearrayDatabase As String() = Line.Split(New Char() {""""c})
            DATABASELIST.Add(LinearrayDatabase)
            Line = Nothing
            LinearrayDatabase = Nothing
         End While

         rdr.DiscardBufferedData()
         rdr.Close()

         Dim rdrreader2 As New StreamReader(cdbauto)
         While (rdrreader2.Peek() <> -1)
            Dim Line As String = rdrreader2.ReadLine()
            AutoComp.Add(Line)
            Line = Nothing
         End While
         rdrreader2.DiscardBufferedData()
         rdrreader2.Close()

         If Me.InvokeRequired Then
            Me.Invoke(Sub() CleanAfterDB())
         Else
            CleanAfterDB()
         End If
      End If
   End Sub

   ''' <summary>
   ''' Final step of a build: shows the count, re-enables the controls and turns on auto-complete.
   ''' fldrCounter is zeroed only after the progress timer has stopped reading it.
   ''' </summary>
   Private Sub CleanAfterDB()
      DBSearchCounts = DATABASELIST.Count

      LabelSRCHResultsFrom.Text =
         "DataBase Contains :  " & DBSearchCounts.ToString & "  items  "
      CtrlEna()
      CheckBoxSrchAutoComp.CheckState = CheckState.Checked
      Application.DoEvents()

      SearchAndCreateDataBase.fldrCounter = 0
      GC.Collect()
      CleanUsedMemory()
      GC.Collect()
   End Sub
#End Region

#End Region

#Region " Method 2 Search through dataBase "
   ''' <summary>
   ''' Aborts each live collector thread, ignoring failures, then empties ThreadList.
   ''' </summary>
   Private Sub ThreadsStoping()
      Try
         For Each thrs As Thread In ThreadList
            If thrs.IsAlive Then
               Try
                  thrs.Abort()
               Catch ex As Exception
               End Try
            End If
         Next
         ThreadList.Clear()
         ThreadList.TrimExcess()
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Forces a collection, then creates and drops a clsMemory instance.
   ''' </summary>
   Private Sub CleanUsedMemory()
      GC.Collect()
      Try
         Dim memCleaner As New clsMemory
         memCleaner = Nothing
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Starts a search on a background thread: exact-name matching (Srchall) when Match is checked,
   ''' substring matching (SearchDB) otherwise. Both threads read DATABASELIST while they run, so
   ''' the controls that could start a rebuild are disabled. An empty query only focuses the box.
   ''' </summary>
   Private Sub srcbtnexecute()
      If Not TextBoxSearchFor.Text = "" Then
         DGVSearchFilDir.Rows.Clear()
         StopWatch.Reset()
         lblstopwatch = "(00:00:00:000)"
         LabelSRCHResultsFrom.Text = "0  results  from  0  items"
         Application.DoEvents()
         If CheckBoxMatch.CheckState = CheckState.Checked Then
            Dim ostr As New Thread(AddressOf Srchall)
            ostr.IsBackground = True
            ostr.Priority = ThreadPriority.Highest
            ostr.Start()
            TimerSearchTime.Start()
            StopWatch.Start()
         Else
            Dim str As New Thread(AddressOf SearchDB)
            str.IsBackground = True
            str.Priority = ThreadPriority.Highest
            str.Start()
            TimerSearchTime.Start()
            StopWatch.Start()
         End If
         ' The controls stay disabled until FinishSearch runs at the end of the scan.
         DisaCtrl()
      Else
         TextBoxSearchFor.Select()
      End If
   End Sub

   ''' <summary>
   ''' Exact-name search. An entry is a candidate when its lowercased path contains the query. It is
   ''' added only if the query equals the file name, the name without extension, or that name plus
   ''' extension. Query "notes" matches C:\Docs\Notes.txt and a folder C:\Docs\notes, but not
   ''' C:\Docs\notes2.txt.
   ''' </summary>
   Private Sub Srchall()
      ' The query is read once when the thread starts; later edits do not change the running scan.
      Dim stf As String = TextBoxSearchFor.Text.ToLower
      Try
         For Each sbstrV1 As String() In DATABASELIST
            If sbstrV1(1).ToLower.Contains(stf) Then
               Try
                  Dim FN As String = sbstrV1(1).Substring(
                                      sbstrV1(1).LastIndexOf("\") + 1)
                  Dim NoExtN As String = System.IO.Path.GetFileNameWithoutExtension(sbstrV1(1))
                  Dim EXN As String = System.IO.Path.GetExtension(sbstrV1(1))
                  Dim NO_path_NoExtN As String = NoExtN.Substring(
                                      NoExtN.LastIndexOf("\") + 1)

                  If NO_path_NoExtN.ToLower = stf Or
                     NO_path_NoExtN.ToLower & EXN = stf Or
                     FN.ToLower = stf Then

                     ' The row array is wrapped in an outer array so Invoke passes it as the
                     ' single argument of AddResultRow, instead of spreading its strings as separate
                     ' arguments. Invoke blocks the scan until the row is added on the UI thread.
                     DGVSearchFilDir.Invoke(New AddResultRowCallback(AddressOf AddResultRow), {sbstrV1})
                  Else
                     ' Exit Try skips the clean-up assignments for a non-match, and the loop moves
                     ' on to the next entry.
                     Exit Try
                  End If
                  FN = Nothing
                  NoExtN = Nothing
                  EXN = Nothing
                  NO_path_NoExtN = Nothing
               Catch ex As Exception
                  Try
                     Dim FN As String = sbstrV1(1).Substring(
                  sbstrV1(1).LastIndexOf("\") + 1)
                     If FN.ToLower = stf Then

                        DGVSearchFilDir.Invoke(New AddResultRowCallback(AddressOf AddResultRow), {sbstrV1})
                     Else
                        Exit Try
                     End If
                     FN = Nothing
                  Catch
                  End Try
               End Try
            End If
            sbstrV1 = Nothing
         Next
         Try
            If Me.InvokeRequired Then
               Try
                  Me.Invoke(Sub() FinishSearch())
               Catch ex As Exception
               End Try
            Else
               Try
                  FinishSearch()
               Catch exx As Exception
               End Try
            End If
         Catch

         End Try
      Catch exOuter As Exception
         ' A line with fewer than two fields throws at sbstrV1(1) and lands here. That ends the
         ' whole scan, but rows already added stay and FinishSearch still re-enables the controls.
         Try
            If Me.InvokeRequired Then
               Try
                  Me.Invoke(Sub() FinishSearch())
               Catch ex As Exception
               End Try
            Else
               Try
                  FinishSearch()
               Catch exx As Exception
               End Try
            End If
         Catch

         End Try
      End Try
   End Sub

   ''' <summary>
   ''' Substring search: every entry whose lowercased path contains the query is added, files and
   ''' folders alike. Query "doc" finds C:\Docs\a.txt as well as C:\x\doc.pdf.
   ''' </summary>
   Private Sub SearchDB()
      Dim stf As String = TextBoxSearchFor.Text.ToLower
      Try
         For Each sbstr As String() In DATABASELIST
            Dim ssz As String = sbstr(1).ToLower
            Dim aro As Boolean = CompareDBStrings(ssz, stf)
            If aro Then
               ' Invoke blocks this thread until the UI has added the row, so a large result set
               ' runs at the pace of the UI thread.
               DGVSearchFilDir.Invoke(New AddResultRowCallback(AddressOf AddResultRow), {sbstr})
            End If
            ssz = Nothing
            sbstr = Nothing
         Next
         Try
            If Me.InvokeRequired Then
               Try
                  Me.Invoke(Sub() FinishSearch())
               Catch ex As Exception
               End Try
            Else
               Try
                  FinishSearch()
               Catch exx As Exception
               End Try
            End If
         Catch
         End Try

      Catch exOuter As Exception
         Try
            If Me.InvokeRequired Then
               Try
                  Me.Invoke(Sub() FinishSearch())
               Catch ex As Exception
               End Try
            Else
               Try
                  FinishSearch()
               Catch exx As Exception
               End Try
            End If
         Catch

         End Try
      End Try
   End Sub
   ''' <summary>
   ''' Adds a split index line as cells. Element 0 is empty and goes to the number column, which
   ''' RowPrePaint fills; the rest go to path, date, size and bytes.
   ''' </summary>
   Private Sub AddResultRow(ByVal pds As String())
      DGVSearchFilDir.Rows.Add(pds)
   End Sub
   ''' <summary>
   ''' Runs FinishSearch on the UI thread, marshalling when needed and ignoring failures.
   ''' </summary>
   Private Sub FinishSearchOnUIThread()
      Try
         If Me.InvokeRequired Then
            Me.Invoke(Sub() FinishSearch())
         Else
            FinishSearch()
         End If
      Catch
      End Try
   End Sub
   ''' <summary>
   ''' Stops timing and shows the final count with the time last formatted by the search timer. It
   ''' then clears the hover selection and re-enables the controls.
   ''' </summary>
   Private Sub FinishSearch()
      TimerSearchTime.Stop()
      StopWatch.Stop()
      LabelSRCHResultsFrom.Text = _
         DGVSearchFilDir.Rows.Count.ToString & "  results  from  " & _
                              DBSearchCounts.ToString & "  items  " & lblstopwatch
      UnSelectDGVRows()
      CtrlEna()
      GC.Collect()
   End Sub
   ''' <summary>
   ''' Ticks every 10 ms during a build and shows the growing shared counter.
   ''' </summary>
   Private Sub TimerWatchCount_Tick(sender As Object, e As EventArgs) Handles TimerWatchCount.Tick
      Dim ts As TimeSpan = DBStopWatchCON.Elapsed
      LabelSRCHResultsFrom.Text = ReturnDBCountAndTimeSpan(ts)
      Me.Text = "W8 Searcher"
   End Sub

   ''' <summary>
   ''' Updates the result count and elapsed time while a search runs, and refreshes lblstopwatch.
   ''' </summary>
   Private Sub TimerSearchTime_Tick(sender As Object, e As EventArgs) Handles TimerSearchTime.Tick
      Dim ts As TimeSpan = StopWatch.Elapsed
      LabelSRCHResultsFrom.Text = ReturnCountAndElapsedTime(ts)
      Me.Text = "W8 Searcher"
   End Sub
#End Region

#Region " CleanForClose or while switch panels "
#Region " clean for swith or while closed app "
   ''' <summary>
   ''' Releases everything for a close or panel switch: stops the collector threads, clears the
   ''' results, the per-drive and merged lists, the loaded index and the suggestions.
   ''' </summary>
   Private Sub CleanForClose()
      StopAndCleanThreadList()
      CleanDGVRows()
      CleanArrays()
      CleanListsOfString()
      CleanUsedMemory()
   End Sub


#End Region
   Private Sub CleanListsOfString()
      Try
         DATABASELIST.Clear()
         DATABASELIST.TrimExcess()
         AutoComp.Clear()
      Catch ex As Exception
      End Try
   End Sub
   Public Sub CleanArrays()
      Try
         For Each productList As ArrayList In DGVStrings
            productList.Clear()
            productList.TrimToSize()
         Next
         For Each productList As ArrayList In DirFilNames
            productList.Clear()
            productList.TrimToSize()
         Next
         DrivesList.Clear()
         DGVStrings.Clear()
         DirFilNames.Clear()
         ProvizFullList.Clear()
         ProvNamesList.Clear()
         DrivesList.TrimToSize()
         DGVStrings.TrimExcess()
         DirFilNames.TrimExcess()
         ProvizFullList.TrimToSize()
         ProvNamesList.TrimToSize()
      Catch ex As Exception

      End Try
   End Sub
   Private Sub CleanDGVRows()
      Try
         DGVSearchFilDir.Rows.Clear()
         DGVSearchFilDir.Refresh()
      Catch ex As Exception

      End Try
   End Sub
   ''' <summary>
   ''' Threads whose ThreadState equals Running are interrupted and aborted, with failures ignored;
   ''' the list is then cleared.
   ''' </summary>
   Private Sub StopAndCleanThreadList()
      Try
         For Each thrs As Thread In ThreadList
            If thrs.ThreadState = System.Threading.ThreadState.Running Then
               Try
                  thrs.Interrupt()
                  thrs.Abort()
               Catch ex As Exception

               End Try
            End If
         Next
         ThreadList.Clear()
      Catch ex As Exception

      End Try
   End Sub
#End Region

#Region " Read DataBase Files Class "
   ''' <summary>
   ''' Shared helpers that load the two database files into collections owned by the caller, called
   ''' from the background load thread.
   ''' </summary>
   Public NotInheritable Class ReadingDataBaseFiles
      ''' <summary>
      ''' Set True by AutoCompRefill when the index holds the Windows assembly folder, and reset by
      ''' rdatautofil at each load.
      ''' </summary>
      Public Shared IsWinIncluded As Boolean = False
      Private Sub New()

      End Sub
      ''' <summary>
      ''' Appends without clearing, so the caller empties fulist first. A file line, with a quote
      ''' before each of path, date, readable size and byte count, splits into an empty string
      ''' followed by those four fields.
      ''' </summary>
      Public Shared Sub rdatbsebas(ByVal st As String,
                                   ByVal fulist As List(Of String()))
         Dim ReadADB As New StreamReader(st)
         ' Read the database file line by line, split each line
         ' at the double quotes and add the parts to the list.
         While (ReadADB.Peek() <> -1)
            Dim Line As String = ReadADB.ReadLine()
            Dim LinearrayDatabase As String() = Line.Split(New Char() {""""c})
            fulist.Add(LinearrayDatabase)
            Line = Nothing
            LinearrayDatabase = Nothing
         End While
         ReadADB.DiscardBufferedData()
         ReadADB.Close()

      End Sub
      ''' <summary>
      ''' Loads all names at once. Clearing IsWinIncluded here lets AutoCompRefill decide again for
      ''' the new index.
      ''' </summary>
      Public Shared Sub rdatautofil(ByVal ast As String,
                                  ByVal autolist As AutoCompleteStringCollection)
         IsWinIncluded = False
         autolist.AddRange(File.ReadAllLines(ast).ToArray)

      End Sub
   End Class
#End Region

#Region " find files and folders Class "
   ''' <summary>
   ''' Recursive collector used by all drive threads. Its Shared members fldrCounter, conditionalWin
   ''' and _checkWin are common to every thread.
   ''' </summary>
   Friend NotInheritable Class SearchAndCreateDataBase
      ''' <summary>
      ''' Prefix values given to conditionalWin by includeWin. FastestCollector skips any path
      ''' starting with conditionalWin, and the exclude value is the Windows folder on C:.
      ''' </summary>
      Public Const _INCLUDE_WIN As String = "  """",a,"

      Public Const _EX_CLUDE_WIN As String = "C:\" &
                                              "Windows"
      Friend Shared _checkWin As Boolean = False
      ''' <summary>
      ''' Running count of collected items. Every collector thread increments it, and the build
      ''' timer shows it.
      ''' </summary>
      Public Shared fldrCounter As Integer = 0
      Public Shared conditionalWin As String = Nothing
      ''' <summary>
      ''' Setting includeWin also selects the matching conditionalWin prefix, so assigning this
      ''' property is what switches the filter.
      ''' </summary>
      Friend Shared Property includeWin As Boolean
         Get
            Return _checkWin
         End Get

         Set(ByVal Value As Boolean)
            If Value Then
               conditionalWin = _INCLUDE_WIN
            Else
               conditionalWin = _EX_CLUDE_WIN
            End If
            _checkWin = Value
         End Set
      End Property


      Private Sub New()
      End Sub

      ''' <summary>
      ''' Depth-first walk from StartPath. Each file not under conditionalWin adds an index line
      ''' (quoted path, last write time, readable size, byte count) to DirectoryList and its name to
      ''' TZ. Each qualifying folder adds a shorter line (path and time) and is then walked itself.
      ''' An exception, such as access denied, abandons the rest of that folder only, because each
      ''' level has its own Try.
      ''' </summary>
      Public Shared Sub FastestCollector(ByVal StartPath As String,
                                         DirectoryList As ArrayList,
                                         TZ As ArrayList)
         Try
            Dim DirInfo As New DirectoryInfo(StartPath)
            For Each fil As FileInfo In DirInfo.GetFiles("*", SearchOption.TopDirectoryOnly)
               If Not fil.FullName.StartsWith(conditionalWin) Then
                  Try
                     ' The quote is the field separator on reload, and Windows file names cannot
                     ' contain it.
                     DirectoryList.Add("""" & fil.FullName & """" & _
                                       fil.LastWriteTime.ToString _
                                       & """" & GetSizeReadable(fil.Length) & """" & _
                                        fil.Length.ToString)
                     TZ.Add(fil.Name)
                     fldrCounter += 1
                  Catch ex As Exception
                  End Try
               End If
            Next
            For Each dir As DirectoryInfo In DirInfo.GetDirectories()
               ' Links to folders are passed over, as in Gadget1's collector: their loops never end.
               If Not dir.FullName.StartsWith(conditionalWin) AndAlso (dir.Attributes And FileAttributes.ReparsePoint) = 0 Then
                  Dim x As New DirectoryInfo(dir.FullName)
                  DirectoryList.Add("""" & x.FullName & """" & _
                                    x.LastWriteTime.ToString)
                  TZ.Add(x.Name)
                  fldrCounter += 1
                  FastestCollector(x.FullName, DirectoryList, TZ)
               End If
            Next
         Catch ex As Exception
         End Try
      End Sub

      ''' <summary>
      ''' Convert an input byte size to human readable file size
      ''' </summary>
      ''' <param name="i">Input size</param>
      ''' <returns>Readable value</returns>
      Public Shared Function GetSizeReadable(ByVal i As Long) As String
         ' Picks a unit by threshold, shifts the value so that it counts 1/1024 steps of that
         ' unit, then divides by 1024 to keep three decimals. For 1,572,864 bytes, which is at
         ' least &H100000, the unit is MB; shifted right by 10 it is 1536, and 1536 / 1024 gives
         ' "1.5 MB". Below 1024 the plain count is shown with " B".
         Dim suffix As String
         Dim readable As Double
         Dim absolute_i As Long
         If i < 0 Then
            absolute_i = -i
         Else
            absolute_i = i
         End If

         ' The thresholds are 2^60, 2^50, 2^40, 2^30 and 2^20, followed by 1024 for KB.
         If absolute_i >= &H1000000000000000 Then
                   ' Exabyte
                   suffix = "EB"
                   readable = (i >> 50)
         ElseIf absolute_i >= &H4000000000000 Then
                   ' Petabyte
                   suffix = "PB"
                   readable = (i >> 40)
         ElseIf absolute_i >= &H10000000000 Then
                   ' Terabyte
                   suffix = "TB"
                   readable = (i >> 30)
         ElseIf absolute_i >= &H40000000 Then
                   ' Gigabyte
                   suffix = "GB"
                   readable = (i >> 20)
         ElseIf absolute_i >= &H100000 Then
                   ' Megabyte
                   suffix = "MB"
                   readable = (i >> 10)
         ElseIf absolute_i >= 1024 Then
                   ' Kilobyte
                   suffix = "KB"
                   readable = i
         Else
            ' Byte
            Return i.ToString("0 B")
         End If
         readable = (readable / 1024)
         ' Up to three decimals with a space before the suffix, so 2048 bytes gives "2 KB".
         Return readable.ToString("0.### ") & suffix
      End Function

   End Class
#End Region
#End Region
End Class
End Namespace
