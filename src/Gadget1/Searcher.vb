' Runs one window as either a file searcher or a junk cleaner, chosen by its caption when it
' loads. As the cleaner, it starts a background thread that waits, then marshals back to the UI
' thread to copy Form1's saved junk rows into DataGridView1. It then totals their size, fills the
' progress bar and copies Form1's garbage list into the shared JunkList. As the searcher, Button1
' runs SearchDB or Srchall on a background thread, picked by CheckBox1, while Timer1 shows the
' elapsed time and result counts. Most working state sits in Shared fields, so worker threads and
' every instance of the form read and write the same lists, counters and threads.
#Region "Imports"

Imports System
Imports System.IO
Imports System.Collections
Imports System.Collections.Generic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports Shell32
Imports System.Threading
Imports Microsoft.Win32


#End Region

Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Button12 As System.Windows.Forms.Button
  Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
  Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
  Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
  Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
  Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Timer8 As System.Windows.Forms.Timer
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents DeleteSelectedValueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Timer9 As System.Windows.Forms.Timer
  Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Timer10 As System.Windows.Forms.Timer
  Friend WithEvents SPBar1 As SmoothProgressBar
  Friend WithEvents ProgBarTimer As System.Windows.Forms.Timer
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents ErasserTimer As System.Windows.Forms.Timer

  ''' <summary>
  ''' Resolved once, when the type is first used, from the current user's special folders.
  ''' </summary>
  Public Shared fpdoc As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
  Public Shared fpcurusdat As String = ""
  Public Shared fpdesk As String = My.Computer.FileSystem.SpecialDirectories.Desktop
  Public Shared fpmus As String = My.Computer.FileSystem.SpecialDirectories.MyMusic
  Public Shared fppict As String = My.Computer.FileSystem.SpecialDirectories.MyPictures
  Public Shared fpprogrfil As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
  Public Shared fptemp As String = My.Computer.FileSystem.SpecialDirectories.Temp
  ''' <summary>
  ''' The settings file and registry backup folder are both built under the user's Documents folder.
  ''' </summary>
  Public Shared settdbpath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Searcher\Searcher.txt"
  Public Shared rgkybckup As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Registry BackUp\"
  Public Shared cdb As String = ""
  Public Shared cdbauto As String = ""
  Public Shared cdbprov As String = ""
  Public Shared DBFolder As String = ""
  Public Shared cdbautoprov As String = ""
  ''' <summary>
  ''' Shared controls that are never placed on a form; they work as in-memory lists and text holders
  ''' that threads and instances share.
  ''' </summary>
  Public Shared dlist As New System.Windows.Forms.ListBox
  Public Shared temptarg As New System.Windows.Forms.ListBox
  Public Shared targetrestore As New System.Windows.Forms.ListBox
  Public Shared djend As New System.Windows.Forms.TextBox
  Public Shared basedat As New System.Windows.Forms.TextBox
  Public Shared jnkdat As New System.Windows.Forms.TextBox
  Public Shared sTARTcL As New System.Windows.Forms.TextBox
  Public Shared AnounceTmp As New System.Windows.Forms.TextBox
  Public Shared StergelaGoz As New System.Windows.Forms.TextBox
  Public Shared lbb As New System.Windows.Forms.ListBox
  Public Shared aLLlbb As New System.Windows.Forms.ListBox
  Public Shared JunkList As New System.Windows.Forms.ListBox
  Public Shared UXZ As Integer = 0
  Public Shared ValueList As New List(Of String)
  Public Shared ValueNameList As New List(Of String)
  Public Shared KeyNameList As New List(Of String)
  Public Shared TempIntFiles As Integer = 0
  Public Shared Hist As Integer = 0
  Public Shared Cook As Integer = 0
  Public Shared ERRRep As Integer = 0
  Public Shared WLOG As Integer = 0
  Public Shared DownWUP As Integer = 0
  Public Shared TMPFL As Integer = 0
  ''' <summary>
  ''' Off-screen grid; Searcher_Load rebuilds it with exactly five text columns each time the form
  ''' loads.
  ''' </summary>
  Public Shared FirstFileListBackUp As New System.Windows.Forms.DataGridView
  Public Shared cu As String = Environment.UserName
  Public Shared Ident As String = Environment.UserDomainName & "\\" & Environment.UserName
  ''' <summary>
  ''' The Shell object and the Recycle Bin namespace folder are obtained once, when the type
  ''' initializes.
  ''' </summary>
  Public Shared SH As Shell32.Shell = New Shell32.Shell
  Public Shared RecycleBin As Shell32.Folder = SH.NameSpace(Shell32.ShellSpecialFolderConstants.ssfBITBUCKET)
  Public Shared dblist As New List(Of String)
  Public Shared CNTTTHHRR As Integer = 0
  Public Shared CNTFINTHR As Integer = 0
  Public Shared autoreserve As New List(Of String)
  Public Shared DrivesList As New ArrayList
  Public Shared DrvCount As Integer = 0
  Public Shared ThreadsCount As Integer = 0
  Public Shared DGVStrings As New List(Of ArrayList)
  Public Shared DirFilNames As New List(Of ArrayList)
  Public Shared ProvizFullList As New ArrayList
  Public Shared ProvNamesList As New ArrayList
  Public Shared DBItemsCount As Integer = 0
  Public Shared ThreadList As New List(Of Thread)
  Public Shared FallAll As Integer = 0
  Public Shared ListOfTempList As New List(Of ArrayList)
  Public Shared PGBmax As Integer = 0
  Public Shared FirstPGB As Integer = 0
  Public Shared SecondPGB As Integer = 0
  Public Shared ThirdPGB As Integer = 0
  Public Shared arrTempIntFiles As New ArrayList
  Public Shared arrHistoryFiles As New ArrayList
  Public Shared arrCookiFiles As New ArrayList
  Public Shared arrErrorFiles As New ArrayList
  Public Shared arrWinlogFiles As New ArrayList
  Public Shared arrDownWinUpdateFiles As New ArrayList
  Public Shared arrAllTemporaryFiles As New ArrayList
  Public Shared arrTemporaryJFiles As New ArrayList
  Public Shared ErrasserCounter As Integer = 0
  Public Shared ErrasserMax As Integer = 0
  Public Shared PrimPGB As Integer = 0
  Public Shared FilesReservedList As New List(Of String())
  Public Shared checkerwho As Integer = 0
  Public Shared ReservedRegistryList As New List(Of String())
  Public Shared ListOfJunkRegForMain As New List(Of String())
  Public Shared BACKUPRGLIST As New List(Of String)
  ''' <summary>
  ''' The four registry roots are opened once and shared.
  ''' </summary>
  Public Shared SearchCurentUser As RegistryKey = Registry.CurrentUser
  Public Shared SearchUsers As RegistryKey = Registry.Users
  Public Shared SearchRoot As RegistryKey = Registry.ClassesRoot
  Public Shared SearchLocalMachine As RegistryKey = Registry.LocalMachine
  Public Shared CNTER As Integer = 0
  Public Shared djk As Integer = 0
  ''' <summary>
  ''' The scan and sort threads are Shared, so CloseAllThreads can stop them from any instance.
  ''' </summary>
  Public Shared ADFG, AllTemporaryFiles, TempIntFilesTH, HistoryFiles, CookiFiles, ErrorFiles, WinlogFiles, DownWinUpdateFiles, TemporaryJFiles, SortingJunkLST As Thread
  ''' <summary>
  ''' RemDupl keeps the most recent backup-loading thread, so LoadBKKDgv can test and abort it from
  ''' the UI thread.
  ''' </summary>
  Private Shared FillJnkDGV, RemDupl As Thread
  Private Shared ridx As Integer
  Private Shared ItemToDelete As String
  Private Shared kdel As String
  Private Shared RightClickRegValToDel As String
  Public XTIM As DateTime
  Public stopfp As String = ""
  Public counterstop As String = ""
  Public errassStop As String = ""
  Public errassCounterStop As String = ""
  Dim StopWatch As New Stopwatch
  Dim DBStopWatchCON As New Stopwatch
  Dim JunkSearchStopwatch As New Stopwatch
  ''' <summary>
  ''' StopWatch times a search; Timer1 reads it on each tick for the elapsed-time label.
  ''' </summary>
  Dim ErasserStopwatch As New Stopwatch
  ''' <summary>
  ''' One record a database line, split at its commas; field 1 holds the path.
  ''' </summary>
  Dim DATABASELIST As New List(Of String())
  ''' <summary>
  ''' Suggestion source for TextBox1 while CheckBox2 is checked; it is emptied on every load.
  ''' </summary>
  Dim AutoComp As New AutoCompleteStringCollection
  ''' <summary>
  ''' Shown by Timer1 as the number of items searched.
  ''' </summary>
  Dim DBSearchCounts As Integer = 0
  Dim KOUNT As Integer = 0
  Dim trdrives() As DriveInfo
  Dim DirAList As New ArrayList
  Dim DirCList As New ArrayList
  Dim firstinfRead, secinfRead, FileInfRead, infoReader As FileInfo
  Dim DirInfRead, dirinfReader As DirectoryInfo
  ''' <summary>
  ''' Win32 message ids: non-client hit test and non-client left-button double-click.
  ''' </summary>
  Private Const WM_NCHITTEST As Integer = &H84
  Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3

    ''' <summary>
    ''' The cursor's position on the screen, where the grid's menus open; nonzero on success.
    ''' </summary>
    Private Shared Function GetCursorPos(ByRef lpPoint As Point) As Integer
        ' Takes the position from Control.MousePosition, so this never fails and always returns 1.
        lpPoint = Control.MousePosition
        Return 1
    End Function

    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Dropping the caption double-click before default handling stops it from toggling the
        ' window between maximized and restored.
        If m.Msg = WM_NCLBUTTONDBLCLK Then
            Return
        End If
        MyBase.WndProc(m)
        ' A hit-test result of 1 (client area) is reported as 2 (caption), so the user can drag
        ' the window by any point inside it.
        If m.Msg = WM_NCHITTEST AndAlso m.Result = CType(1, IntPtr) Then
            m.Result = CType(2, IntPtr)
        End If
    End Sub

    ''' <summary>
    ''' Depth-first collection: all direct children of StartPath are added before any of them is
    ''' entered. For A with children B and C, and B holding B1, the list becomes A\B, A\C, A\B\B1.
    ''' Because each call has its own Try, a folder that cannot be read loses only its own subtree,
    ''' not the rest of the walk.
    ''' </summary>
    Private Sub GetDirectories(ByVal StartPath As String, ByRef DirectoryList As ArrayList)
        Dim Dirs() As String
        Dim MyDir As String
        Dim ex As Exception
        Try
            Dirs = Directory.GetDirectories(StartPath)
            DirectoryList.AddRange(Dirs)
            For Each MyDir In Dirs
                GetDirectories(MyDir, DirectoryList)
            Next
        Catch ex
        End Try
    End Sub

    Private Sub Searcher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Col1, Col2, Col3, Col4, Col5 As DataGridViewTextBoxColumn
        Dim UserPath As String
        Dim PathParts() As String
        Dim ex As Exception
        Try
            JunkList.Items.Clear()
        Catch ex
        End Try
        ' The drive list is captured once per load.
        trdrives = DriveInfo.GetDrives()
        Button1.Enabled = True
        Button4.Enabled = True
        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        CheckBox14.Visible = False
        Label9.Visible = False
        Label11.Visible = False
        checkerwho = 0
        PathParts = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Split(New String() {"Roaming"}, StringSplitOptions.None)
        UserPath = PathParts(0).Trim("R"c).ToString
        fpcurusdat = UserPath
        ' Existing columns are dropped first, so repeated loads do not stack extra columns.
        FirstFileListBackUp.ColumnCount = 0
        Col1 = New DataGridViewTextBoxColumn
        Col2 = New DataGridViewTextBoxColumn
        Col3 = New DataGridViewTextBoxColumn
        Col4 = New DataGridViewTextBoxColumn
        Col5 = New DataGridViewTextBoxColumn
        FirstFileListBackUp.Columns.Add(Col1)
        FirstFileListBackUp.Columns.Add(Col2)
        FirstFileListBackUp.Columns.Add(Col3)
        FirstFileListBackUp.Columns.Add(Col4)
        FirstFileListBackUp.Columns.Add(Col5)
        FirstFileListBackUp.RowTemplate.Height = 22
        ' With the new-row placeholder off, Rows.Count counts only data rows.
        FirstFileListBackUp.AllowUserToAddRows = False
        FirstFileListBackUp.Rows.Clear()
        DataGridView1.Rows.Clear()
        targetrestore.Items.Clear()
        setchkback()
        DATABASELIST.Clear()
        AutoComp.Clear()
        KOUNT = 0
        TextBox1.Select()
        ' The caption selects the mode; any other caption skips both branches.
        If Me.Text = "W8 Cleaner" Then
            Panel1.Size = New Size(875, 65)
            Panel1.Location = New Point(0, 26)
            PrepLoadBKKDgv()
        ElseIf Me.Text = "W8 Searcher" Then
            Timer10.Start()
        End If
        Timer7.Interval = 100
        ' Runs right after PrepLoadBKKDgv, and both test Form1.BKKDgv: with rows, the loader
        ' thread starts; with none, the totals are reset here.
        CheckForZeroBK()
    End Sub

    ''' <summary>
    ''' The thread object is always created but only started when Form1's backup grid has rows.
    ''' </summary>
    Private Sub PrepLoadBKKDgv()
        RemDupl = New Thread(AddressOf LoadBKKDgvWorker)
        RemDupl.IsBackground = True
        RemDupl.Priority = ThreadPriority.Highest
        If Form1.BKKDgv.Rows.Count > 0 Then
            RemDupl.Start()
        End If
    End Sub

    Private Sub LoadBKKDgvWorker()
        StartLoadBKKDgv()
    End Sub

    ''' <summary>
    ''' With no junk rows saved in Form1's backup grid, the totals left from an earlier scan are
    ''' cleared, so the cleaner opens at zero.
    ''' </summary>
    Private Sub CheckForZeroBK()
        If Form1.BKKDgv.Rows.Count = 0 Then
            fqr = 0
            FirstFileListBackUp.Rows.Clear()
            SPBar1.Value = 0
            Label6.Text = "0 Bytes in 0 items"
        End If
    End Sub

    ''' <summary>
    ''' The 300 ms sleep is on the worker. Invoke then runs LoadBKKDgv on the UI thread that owns
    ''' DataGridView1 and blocks this worker until it returns.
    ''' </summary>
    Private Sub StartLoadBKKDgv()
        Thread.Sleep(300)
        DataGridView1.Invoke(New LoadBKKDgvCallback(AddressOf LoadBKKDgv))
    End Sub

    Private Sub LoadBKKDgv()
        Try
            ' RemDupl is still blocked inside Invoke at this point, so IsAlive is normally true;
            ' any exception from Abort is swallowed.
            If RemDupl.IsAlive Then
                RemDupl.Abort()
            End If
        Catch ex As Exception
        End Try
        Thread.Sleep(200)
        ' These mouse-enter handlers are attached only for the reload and are removed again in
        ' RMVHNDL.
        SrchAddwMuseEnterHandlers()
        ' fqr starts from Form1's stored junk size and feeds the size label below.
        fqr = Form1.NumGarbSize
        FirstLoadDGVFilesBackUp.Main(Form1.BKKDgv, DataGridView1)
        ClearRowSelection()
        ' CheckBox11 adds Form1's GOZ totals to the grid's. For example, with fqr 1000, GOZSZ 500,
        ' 3 rows and GozCount 2, the label shows the readable form of 1500 in 5 items, and CNTER
        ' becomes 5.
        If CheckBox11.CheckState = CheckState.Checked Then
            Label6.Text = GetSizeReadable(fqr + Form1.GOZSZ).ToString & " in " & (DataGridView1.Rows.Count + Form1.GozCount).ToString & " items"
            CNTER = CInt(DataGridView1.Rows.Count + Form1.GozCount)
        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            Label6.Text = GetSizeReadable(fqr).ToString & " in " & DataGridView1.Rows.Count.ToString & " items"
            CNTER = DataGridView1.Rows.Count
        End If
        ' Both branches set the bar to its maximum around ProgBarColor, so the row count does not
        ' change what happens here.
        If DataGridView1.Rows.Count > 0 Then
            SPBar1.Value = SPBar1.Maximum
            ProgBarColor()
            SPBar1.Value = SPBar1.Maximum
        ElseIf DataGridView1.Rows.Count = 0 Then
            SPBar1.Value = SPBar1.Maximum
            ProgBarColor()
            SPBar1.Value = SPBar1.Maximum
        End If
        ' AddGarb runs after the totals are shown, so JunkList refills on its own thread while the
        ' form is already usable.
        AddGarb()
        Thread.Sleep(100)
        RMVHNDL()
    End Sub

    ''' <summary>
    ''' Detaches the handlers added in LoadBKKDgv, then forces a garbage collection.
    ''' </summary>
    Private Sub RMVHNDL()
        SrchRemoveMuseEnterHandlers()
        RemMEntHandl()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' JunkList is cleared whatever happens, but refilled only when Form1.garbclean has items; with
    ''' an empty garbclean it stays empty.
    ''' </summary>
    Private Sub AddGarb()
        Try
            JunkList.Items.Clear()
        Catch ex As Exception
        End Try
        If Form1.garbclean.Items.Count > 0 Then
            Dim GarbThread As New Thread(AddressOf StartAddGarbN)
            GarbThread.IsBackground = True
            GarbThread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Copies each item's text, in order, from Form1's list into the shared JunkList from a worker
    ''' thread. An exception stops the copy and leaves the items added so far.
    ''' </summary>
    Private Sub StartAddGarbN()
        Dim GarbItem As String
        Dim i As Integer
        Dim ex As Exception
        Try
            If Form1.garbclean.Items.Count > 0 Then
                For i = 0 To Form1.garbclean.Items.Count - 1
                    GarbItem = Form1.garbclean.Items(i).ToString
                    JunkList.Items.Add(GarbItem)
                Next
            End If
        Catch ex
        End Try
    End Sub

    ''' <summary>
    ''' While the shared jnkdat text reads "Gat", SearchEndaddRows runs on every tick.
    ''' </summary>
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        If jnkdat.Text = "Gat" Then
            SearchEndaddRows()
        End If
    End Sub

    ''' <summary>
    ''' Hours come from TotalHours, so the count passes 24 instead of wrapping. The "00" format
    ''' prints milliseconds with at least two digits, so 1 h 2 min 3 s 45 ms shows as ( 01:02:03:45
    ''' ). The caption is reset to "W8 Searcher" on each tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim Elapsed As TimeSpan = StopWatch.Elapsed
        lblstopwatch.Text = "( " & String.Format("{0:00}:{1:00}:{2:00}:{3:00}", Math.Floor(Elapsed.TotalHours), Elapsed.Minutes, Elapsed.Seconds, Elapsed.Milliseconds) & " )"
        Label1.Text = DataGridView1.Rows.Count.ToString & "  results  from  " & DBSearchCounts.ToString & "  items  " & lblstopwatch.Text.ToString
        MyBase.Text = "W8 Searcher"
    End Sub

    ''' <summary>
    ''' Reverses DisaCtrl, re-enabling the same four controls as a group.
    ''' </summary>
    Private Sub CtrlEna()
        Button4.Enabled = True
        Button1.Enabled = True
        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
    End Sub

    ''' <summary>
    ''' Called when a search starts, so a second search cannot be launched while one is running.
    ''' </summary>
    Private Sub DisaCtrl()
        Button1.Enabled = False
        Button4.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
    End Sub

    ''' <summary>
    ''' Checking the box attaches AutoComp as a suggest-only source; unchecking detaches it
    ''' completely.
    ''' </summary>
    Private Sub CheckBox2_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        If CheckBox2.CheckState = CheckState.Checked Then
            TextBox1.AutoCompleteMode = AutoCompleteMode.Suggest
            TextBox1.AutoCompleteSource = AutoCompleteSource.CustomSource
            TextBox1.AutoCompleteCustomSource = AutoComp
        ElseIf CheckBox2.CheckState = CheckState.Unchecked Then
            TextBox1.AutoCompleteMode = AutoCompleteMode.None
            TextBox1.AutoCompleteSource = AutoCompleteSource.None
            TextBox1.AutoCompleteCustomSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A search runs only when more than 10 database records are loaded. With 10 or fewer, for
    ''' example 10, the click is passed on to Button4 instead.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If DATABASELIST.Count > 10 Then
            srcbtnexecute()
        ElseIf DATABASELIST.Count <= 10 Then
            Button4.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' An empty query only returns focus to TextBox1. Otherwise the shared lists, grid, stopwatch
    ''' and labels are cleared before the worker starts, so results from the last search never mix
    ''' in.
    ''' </summary>
    Private Sub srcbtnexecute()
        If TextBox1.Text <> "" Then
            dlist.Items.Clear()
            temptarg.Items.Clear()
            targetrestore.Items.Clear()
            DataGridView1.Rows.Clear()
            StopWatch.Reset()
            lblstopwatch.Text = "00:00:00:000"
            Label1.Text = "0  results  from  0  items"
            ' Sets Timer3's interval to 100 ms.
            Timer3.Interval = 100
            ' Lets the cleared grid and labels repaint before the worker thread starts.
            System.Windows.Forms.Application.DoEvents()
            ' CheckBox1 picks the worker: checked runs Srchall, unchecked runs SearchDB. Both are
            ' background threads, so they do not keep the process alive after the form closes.
            If CheckBox1.CheckState = CheckState.Checked Then
                Dim SrchThread As New Thread(AddressOf Srchall)
                SrchThread.IsBackground = True
                SrchThread.Priority = ThreadPriority.Highest
                SrchThread.Start()
                Timer1.Start()
                StopWatch.Start()
            ElseIf CheckBox1.CheckState = CheckState.Unchecked Then
                Dim DBThread As New Thread(AddressOf SearchDB)
                DBThread.IsBackground = True
                DBThread.Priority = ThreadPriority.Highest
                DBThread.Start()
                Timer1.Start()
                StopWatch.Start()
            End If
            DisaCtrl()
        Else
            TextBox1.Select()
        End If
    End Sub

  End Class
End Namespace
