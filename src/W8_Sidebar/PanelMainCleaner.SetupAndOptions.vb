' Builds and wires the cleaner panel: the constructor lays out the files and registry sub-panels,
' owner-draws their checkboxes in the supplied back colour, loads the saved checkbox choices, and
' then starts a background thread that later runs the first temp-file analysis on the UI thread.
' Each Clean* property keeps a checkbox, the matching Form1 flag and the checkbox text colour in
' step. The label click handlers first ask CheckIfSomethingIsWorking whether the panel is idle,
' then route to the file or the registry path depending on whether PanCleanReg is visible. Shared
' fields at the end hold the lists and counters that all instances and other classes use.
Imports System.IO
Imports System.Linq
Imports Microsoft.Win32
Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl
#Region "Components Declaration and Properties"
#Region "Components Withevents Declaration"
#End Region
    ''' <summary>
    ''' Draws a dark grey 1-pixel separator at y = 36, running from x = 3 to 3 pixels short of the
    ''' right edge, before the base paint runs.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        With Me.CreateGraphics()
            Dim pn As System.Drawing.Pen = New Pen(Color.FromArgb(64, 64, 64), 1)
            .DrawLine(pn, 3, 36, Me.Width - 3, 36)
            pn.Dispose()
            .Dispose()
        End With
        MyBase.OnPaint(e)
    End Sub
    ''' <summary>
    ''' Replaces the default checkbox look. The square's side equals the measured text height, so
    ''' for a text height of 15 a 14x14 border is drawn at the origin, the Wingdings glyph is
    ''' centred in a 15x15 box starting at y = 1 (15 \ 10), and the label starts at x = 15.
    ''' </summary>
    Private Sub CBoxx_Paint(sender As Object, pevent As System.Windows.Forms.PaintEventArgs)
        Dim cb As CheckBox = DirectCast(sender, CheckBox)
        Dim brush As New SolidBrush(SetDGVBackColor)
        Dim sf As New StringFormat()
        Dim wf As New Font("Wingdings", Me.Font.Size, FontStyle.Bold)
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        Dim height As Integer = Math.Round(pevent.Graphics.MeasureString(cb.Text, cb.Font, Me.Width).Height)
        ' Clears the area with the stored back colour using the panel's own width and height,
        ' which covers the whole checkbox.
        pevent.Graphics.FillRectangle(brush, 0, 0, Me.Width, Me.Height)
        ' Checked and enabled gets a red glyph and white text; enabled but unchecked gets no
        ' glyph; disabled but checked gets a grey glyph; every case except checked and enabled
        ' draws grey text.
        If cb.Checked And cb.Enabled Then
            pevent.Graphics.DrawString(Chr(252), wf, Brushes.Red, New Rectangle(0, height \ 10, height, height), sf)
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, height - 1, height - 1))
            pevent.Graphics.DrawString(cb.Text, cb.Font, Brushes.White, height, 0)
        ElseIf cb.Enabled Then
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, height - 1, height - 1))
            pevent.Graphics.DrawString(cb.Text, cb.Font, Brushes.Gray, height, 0)
        ElseIf cb.Checked And Not (cb.Enabled) Then
            pevent.Graphics.DrawString(Chr(252), wf, Brushes.Gray, New Rectangle(0, height \ 10, height, height), sf)
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, height - 1, height - 1))
            pevent.Graphics.DrawString(cb.Text, cb.Font, Brushes.Gray, height, 0)
        Else
            pevent.Graphics.DrawRectangle(SystemPens.ControlDarkDark, New Rectangle(0, 0, height - 1, height - 1))
            pevent.Graphics.DrawString(cb.Text, cb.Font, Brushes.Gray, height, 0)
        End If
        ' The brush, font and StringFormat are created on every paint, so they are disposed here
        ' each time.
        brush.Dispose()
        wf.Dispose()
        sf.Dispose()
    End Sub
#End Region
#Region "Constructor"
    Public Sub New(_bkCol As Drawing.Color)
        ' This call is required by the designer.
        InitializeComponent()
        ' _firstCBxCheck stays False until ReadUserOptionAndSetCBs ends, so it marks whether the
        ' saved options have been applied.
        Me.Location = New Point(1, 1)
        _firstCBxCheck = False
        _mJunkSize = 0
        ' The back colour must be stored before the paint handlers are attached, because
        ' CBoxx_Paint reads it through SetDGVBackColor.
        SetDGVBackColor = _bkCol
        'Add any initialization after the InitializeComponent() call.
        Me.PanelWarningDeletion.Location = New Point(5, 16)
        Me.PanelWarningDeletion.Size = New Size(850, 15)
        Me.PanelWarningDeletion.Visible = False
        Me.PanCleanReg.Location = New Point(3, 39)
        Me.PanCleanReg.Size = New Size(557, 70)
        Me.TextBoxSearchReg.BackColor = _bkCol
        Me.PanCleanReg.Visible = False
        AddCBXXPaintinHandler()
        GetUserDir() '--> Creates the value: fpcurusdat = Returns current usr Directory path.
        Me.LabelCleanerTitle.TextAlign = ContentAlignment.TopCenter
        Me.LabelCleanerTitle.Text = "Directory / Files Cleaner"
        Me.LabelCleanerTitle.Location = New Point(370, 2)
        Me.LabelCLNstopwatch.Location = New Point(280, 17)
        Me.LabelCLNstopwatch.MaximumSize = New Size(300, 13)
        Me.LabelCLNstopwatch.MinimumSize = New Size(300, 13)
        Me.LabelCLNstopwatch.Size = New Size(300, 13)
        Me.LabelCLNstopwatch.TextAlign = ContentAlignment.TopCenter
        Me.LabelCLNstopwatch.Text = "0':00'':00'''"
        Me.DGVmCleaner.BackgroundColor = _bkCol
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.BackColor = _bkCol
        Me.DGVmCleaner.ColumnHeadersDefaultCellStyle.BackColor = _bkCol
        Me.PanFilDirCleaner.Location = New Point(3, 39)
        Me.PanFilDirCleaner.Size = New Size(855, 70)
        Me.DGVmCleaner.Location = New Point(0, 110)
        Me.PanFilDirCleaner.Visible = True
        ReadUserOptionAndSetCBs()
        ' Runs last so that the checkbox options are already loaded when the delayed analysis
        ' starts.
        rCreateDelayedThread()
    End Sub
    ''' <summary>
    ''' Recolours only the grid; SetDGVBackColor, the checkbox paint and TextBoxSearchReg keep the
    ''' colour given to the constructor.
    ''' </summary>
    Public Sub RefreshForNewBackColor(_backCol As Drawing.Color)
        Me.DGVmCleaner.BackgroundColor = _backCol
        Me.DGVmCleaner.RowTemplate.DefaultCellStyle.BackColor = _backCol
        Me.DGVmCleaner.ColumnHeadersDefaultCellStyle.BackColor = _backCol
    End Sub
    ''' <summary>
    ''' Only checkboxes that are direct children of the two panels get the custom paint, because
    ''' Controls does not include nested controls.
    ''' </summary>
    Private Sub AddCBXXPaintinHandler()
        For Each cBx As CheckBox In PanFilDirCleaner.Controls.OfType(Of CheckBox)()
            AddHandler cBx.Paint, AddressOf CBoxx_Paint
        Next
        For Each cBx As CheckBox In PanCleanReg.Controls.OfType(Of CheckBox)()
            AddHandler cBx.Paint, AddressOf CBoxx_Paint
        Next
    End Sub
    Private Sub GetUserDir()
        Dim fpcurudat As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim fpstr() As String = fpcurudat.Split(New String() {"Roaming"}, StringSplitOptions.None)
        Dim rchmtoremoved As Char() = New Char(0) {"R"c}
        Dim curusrfpaftr As String = fpstr(0).Trim(rchmtoremoved)
        fpcurusdat = curusrfpaftr
        ' The same path is given to GetJunkFilesAndFolders so its searches start from the current
        ' user's folder.
        GetJunkFilesAndFolders.CurrUsrDirPath = curusrfpaftr
    End Sub
    ''' <summary>
    ''' A background thread is used so the constructor can return and the control can get a window
    ''' handle before the analysis is invoked.
    ''' </summary>
    Private Sub rCreateDelayedThread()
        Dim t As New System.Threading.Thread(AddressOf rStartAfterDelay)
        t.IsBackground = True
        t.Start()
    End Sub
    ''' <summary>
    ''' Waits 200 ms, then polls every 50 ms while the handle is missing and a parent exists. With
    ''' no parent it goes straight on, and it quits if the control is disposed.
    ''' </summary>
    Private Sub rStartAfterDelay()
        System.Threading.Thread.Sleep(200)
        Do While Not Me.IsHandleCreated AndAlso Me.Parent IsNot Nothing
            If Me.IsDisposed Then Return
            System.Threading.Thread.Sleep(50)
        Loop
        ' Invoke needs a created handle. Any exception here is caught and ignored, in which case
        ' the first analysis does not run.
        Try
            If Me.InvokeRequired Then
                Dim d As New MethodInvoker(AddressOf rCheckEnabledTask)
                Me.Invoke(d)
            Else
                Call rCheckEnabledTask()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub rCheckEnabledTask()
        Call StartSchAllTmp()
    End Sub
#Region "Set/Get Checkbox Properties"
    ''' <summary>
    ''' Each Clean* setter writes the checkbox, mirrors the value into the matching Form1 flag, and
    ''' sets the text white when on and grey when off.
    ''' </summary>
    Public Property CleanTempInternet As Boolean
        Get
            Return CBCTemporaryInternetFiles.Checked
        End Get
        Set(Value As Boolean)
            CBCTemporaryInternetFiles.Checked = Value
            Form1.clninttemp = Value
            CBCTemporaryInternetFiles.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanHistory As Boolean
        Get
            Return CBCHistory.Checked
        End Get
        Set(Value As Boolean)
            CBCHistory.Checked = Value
            Form1.clnhist = Value
            CBCHistory.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanCookies As Boolean
        Get
            Return CBCCookies.Checked
        End Get
        Set(Value As Boolean)
            CBCCookies.Checked = Value
            Form1.clncooki = Value
            CBCCookies.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanErrorReports As Boolean
        Get
            Return CBCErrorReports.Checked
        End Get
        Set(Value As Boolean)
            CBCErrorReports.Checked = Value
            Form1.clnerr = Value
            CBCErrorReports.ForeColor = SetCBForecolor(Value)
        End Set
    End Property

    Public Property CleanWindowsLogs As Boolean
        Get
            Return CBCWindowsLogs.Checked
        End Get
        Set(Value As Boolean)
            CBCWindowsLogs.Checked = Value
            Form1.clnwinlog = Value
            CBCWindowsLogs.ForeColor = SetCBForecolor(Value)
        End Set
    End Property

    Public Property CleanWindowsUpdates As Boolean
        Get
            Return CBCDownloadedWindowsUpdates.Checked
        End Get
        Set(Value As Boolean)
            CBCDownloadedWindowsUpdates.Checked = Value
            Form1.clnwinupdat = Value
            CBCDownloadedWindowsUpdates.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanAllTemporary As Boolean
        Get
            Return CBCTemporaryFiles.Checked
        End Get
        Set(Value As Boolean)
            CBCTemporaryFiles.Checked = Value
            Form1.clntmp = Value
            CBCTemporaryFiles.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanClipboard As Boolean
        Get
            Return CBCClearClipboard.Checked
        End Get
        Set(Value As Boolean)
            ' Turning the clipboard option on calls GetClipBoardSizeAndCount; turning it off
            ' zeroes both clipboard figures.
            If Value Then
                GetClipBoardSizeAndCount()
            Else
                ClipboardSize = 0
                ClipboardCount = 0
            End If
            CBCClearClipboard.Checked = Value
            Form1.clnclipb = Value
            CBCClearClipboard.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property ClipboardSize() As Long
        Get
            Return __clpbSize
        End Get
        Set(Value As Long)
            __clpbSize = Value
        End Set
    End Property
    Public Property ClipboardCount() As Integer
        Get
            Return __clpbCount
        End Get
        Set(Value As Integer)
            __clpbCount = Value
        End Set
    End Property
    ''' <summary>
    ''' Adds the clipboard size only while that option is checked; for example JunkSize 1000 plus
    ''' ClipboardSize 24 gives 1024.
    ''' </summary>
    Public ReadOnly Property TotalJunkSize() As Long
        Get
            If CleanClipboard Then
                Return (JunkSize + ClipboardSize)
            Else
                Return (JunkSize)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Counts one item per grid row, plus ClipboardCount while the clipboard option is checked.
    ''' </summary>
    Public ReadOnly Property TotalJunkCount() As Integer
        Get
            If CleanClipboard Then
                Return (DGVmCleaner.Rows.Count + ClipboardCount)
            Else
                Return (DGVmCleaner.Rows.Count)
            End If
        End Get
    End Property
    ''' <summary>
    ''' This setter and CleanEverythingToRecycleBin always leave the two checkboxes and the two
    ''' Form1 flags opposite to each other, so exactly one of the pair ends up on. Only the checkbox
    ''' being set gets its text colour updated.
    ''' </summary>
    Public Property CleanTheRecycleBin As Boolean
        Get
            Return Me.CBCEmptyRecycleBin.Checked
        End Get
        Set(Value As Boolean)
            CBCEmptyRecycleBin.Checked = Value
            CBCDeleteFilesForever.Checked = Not (Value)
            Form1.clnrecbin = Value
            Form1.clnforevtorec = Not (Value)
            CBCEmptyRecycleBin.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property CleanEverythingToRecycleBin As Boolean
        Get
            Return Me.CBCDeleteFilesForever.Checked
        End Get
        Set(Value As Boolean)
            CBCDeleteFilesForever.Checked = Value
            CBCEmptyRecycleBin.Checked = Not (Value)
            Form1.clnforevtorec = Value
            Form1.clnrecbin = Not (Value)
            CBCDeleteFilesForever.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    Public Property BackUpRegistryBeforeDelete() As Boolean
        Get
            Return Me.CBxBackUpRegistry.Checked
        End Get
        Set(Value As Boolean)
            CBxBackUpRegistry.Checked = Value
            CBxBackUpRegistry.ForeColor = SetCBForecolor(Value)
        End Set
    End Property
    ''' <summary>
    ''' A default property with a parameter, used as SetCBForecolor(value) to turn an on/off state
    ''' into white or grey.
    ''' </summary>
    Default Protected ReadOnly Property SetCBForecolor(_IsTrue As Boolean) As Drawing.Color
        Get
            If _IsTrue Then Return Drawing.Color.White
            Return Drawing.Color.Gray
        End Get
    End Property
    Protected Property SetDGVBackColor() As Drawing.Color
        Get
            Return _mbkColor
        End Get
        Set(Value As System.Drawing.Color)
            _mbkColor = Value
        End Set
    End Property
    Protected Property JunkSize() As Long
        Get
            Return _mJunkSize
        End Get
        Set(Value As Long)
            _mJunkSize = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' The settings file holds the Text of each checked checkbox, one per line. This method covers
    ''' only the checkboxes on PanFilDirCleaner and sets CheckState directly, without going through
    ''' the Clean* properties.
    ''' </summary>
    Private Sub ReadUserOptionAndSetCBs()
        Dim Sttngs As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Searcher\Cleaner Settings.txt"
        If File.Exists(Sttngs) Then
            Try
                ' Everything is unchecked first, so any checkbox whose text is not in the file
                ' ends up off.
                For Each ct As Control In Me.PanFilDirCleaner.Controls
                    If TypeOf ct Is CheckBox Then
                        DirectCast(ct, CheckBox).CheckState = CheckState.Unchecked
                    End If
                Next
            Catch ex As Exception
            End Try
            Dim CRds As String() = File.ReadAllLines(Sttngs)
            For Each ct As Control In Me.PanFilDirCleaner.Controls
                If TypeOf ct Is CheckBox Then
                    ' Each line must equal the checkbox Text exactly, case included, because
                    ' Contains on the string array uses the default string equality.
                    If CRds.Contains(ct.Text) Then _
                        DirectCast(ct, CheckBox).CheckState = CheckState.Checked
                End If
            Next
        Else
            ' With no settings file, every checkbox except CBCDeleteFilesForever is checked by
            ' default.
            For Each ct As Control In Me.PanFilDirCleaner.Controls
                If TypeOf ct Is CheckBox Then
                    If Not (ct.Name = "CBCDeleteFilesForever") Then
                        DirectCast(ct, CheckBox).CheckState = CheckState.Checked
                    End If
                End If
            Next
        End If
        _firstCBxCheck = True
    End Sub
    ''' <summary>
    ''' Saves only if the file already exists, overwriting it with the checked texts in the format
    ''' ReadUserOptionAndSetCBs reads. When there is no file, nothing is saved and the defaults
    ''' apply on the next load.
    ''' </summary>
    Private Sub WriteCleanerUserOptionSettings()
        Dim Sttngs As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Searcher\Cleaner Settings.txt"
        If File.Exists(Sttngs) Then
            Using strw As New IO.StreamWriter(Sttngs, False)
                For Each ct As Object In Me.PanFilDirCleaner.Controls
                    If TypeOf ct Is CheckBox Then
                        Dim sir As CheckBox = DirectCast(ct, CheckBox)
                        Dim cnt As String = sir.Text
                        If sir.CheckState = CheckState.Checked Then
                            strw.WriteLine(cnt)
                        End If
                    End If
                Next
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when idle. It returns False while the analyse label shows "Wait...", the
    ''' registry search label shows "Stop", or the deletion warning is visible.
    ''' </summary>
    Private Function CheckIfSomethingIsWorking() As Boolean
        If LabelCAnalyzeFiles.Text = "Wait..." OrElse LabelSearchReg.Text = "Stop" OrElse PanelWarningDeletion.Visible Then Return False
        Return True
    End Function
    Private Sub LabelCFiles_Click(sender As Object, e As EventArgs) Handles LabelCFiles.Click
        If CheckIfSomethingIsWorking() Then
            StopSearchingThruRegistry()
            SetDGVforFiles()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the files view needs CheckIfAllClean to return True; if the registry view is already
    ''' shown, it refreshes without that check.
    ''' </summary>
    Private Sub LabelCRegistry_Click(sender As Object, e As EventArgs) Handles LabelCRegistry.Click
        If CheckIfSomethingIsWorking() Then
            If Not (PanCleanReg.Visible) Then
                If CheckIfAllClean() Then
                    SetDGVforRegistry()
                End If
            Else
                SetDGVforRegistry()
            End If
        End If
    End Sub
    ''' <summary>
    ''' In the registry view it stops the running search, sets _regStoper to 1 and pauses the UI
    ''' thread for 200 ms before restarting the search.
    ''' </summary>
    Private Sub LabelCAnalyzeFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCAnalyzeFiles.Click
        If CheckIfSomethingIsWorking() Then
            If Not (PanCleanReg.Visible) Then
                StartSchAllTmp()
            ElseIf PanCleanReg.Visible Then
                StopSearchingThruRegistry()
                _regStoper = 1
                System.Threading.Thread.Sleep(200)
                StartToCheckThruRegistry()
            End If
        End If
    End Sub
    Private Sub LabelCCleanFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCCleanFiles.Click
        If CheckIfSomethingIsWorking() Then
            If Not (PanCleanReg.Visible) Then
                StartCleaningFoundedJunkFiles()
            ElseIf PanCleanReg.Visible Then
                ' In the registry view, cleaning goes on to CheckWarningCondition only when the
                ' grid has at least one row.
                If DGVmCleaner.Rows.Count >= 1 Then
                    CheckWarningCondition()
                End If
            End If
        End If
    End Sub
    Private Sub LabelSearchReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelSearchReg.Click
        ' Unlike the other handlers, this one checks only for "Wait...", so it still runs while
        ' the label shows "Stop" or the warning panel is open.
        If Not (LabelCAnalyzeFiles.Text = "Wait...") Then
            StartSearchThruReg()
        End If
    End Sub
    Private Sub LabelBackUpReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBackUpReg.Click
        If CheckIfSomethingIsWorking() Then
            PrepareRegistryBackUp()
        End If
    End Sub
#End Region
    'Globals
#Region "Globals"
#Region "RegistryCleaner"
    ''' <summary>
    ''' Shared members belong to the type, so every PanelMainCleaner instance and any other class
    ''' using them read and write the same lists, strings and counters.
    ''' </summary>
    Public Shared lbx As New ListBox
    Public Shared ResDGV As New List(Of String())
    Public Shared FallAll As Integer = 0
    Public Shared nErasedFlSiz As Long = 0
    Public Shared ListOfTempList As New List(Of ArrayList)
    Public Shared arrTempIntFiles As New ArrayList
    Public Shared arrHistoryFiles As New ArrayList
    Public Shared arrCookiFiles As New ArrayList
    Public Shared arrErrorFiles As New ArrayList
    Public Shared arrWinlogFiles As New ArrayList
    Public Shared arrDownWinUpdateFiles As New ArrayList
    Public Shared arrAllTemporaryFiles As New ArrayList
    Public Shared arrTemporaryJFiles As New ArrayList
    Public Shared checkerwho As Integer = 0
    ''' <summary>
    ''' Private, so only this class can change it, unlike ListOfJunkRegForMain below.
    ''' </summary>
    Private Shared ReservedRegistryList As New List(Of String())
    Public Shared ListOfJunkRegForMain As New List(Of String())
    Private Shared kypth As String = ""
    Private Shared usrkk As String = ""
    Private Shared usrkkclass As String = ""
    ''' <summary>
    ''' Registry root keys used as starting points for registry searches, set once when the type is
    ''' initialised.
    ''' </summary>
    Private Shared SearchCurentUser As RegistryKey = Registry.CurrentUser
    Private Shared SearchUsers As RegistryKey = Registry.Users
    Private Shared SearchRoot As RegistryKey = Registry.ClassesRoot
    Private Shared SearchLocalMachine As RegistryKey = Registry.LocalMachine
    Public Shared kkkey As String = ""
    Public Shared wrapkey As String = ""
    Private Shared vlname As String = ""
    Private Shared secvalu As String = ""
    ''' <summary>
    ''' Holds strings as a List(Of String), unlike the neighbouring lists of String arrays.
    ''' </summary>
    Public Shared BACKUPRGLIST As New List(Of String)
    Private Shared wrkkkey As String = ""
    Public Shared ErrasserCounter As Integer = 0
    ''' <summary>
    ''' Progress-bar counters shared as Integer, except fqr, which is a Long.
    ''' </summary>
    Public Shared PrimPGB As Integer = 0
    Public Shared CNTER As Integer = 0
    Public Shared fqr As Long = 0
    Public Shared PGBmax As Integer = 0
    Public Shared FirstPGB As Integer = 0
    Public Shared SecondPGB As Integer = 0
    Public Shared ThirdPGB As Integer = 0
#End Region '### RegistryCleaner
#End Region '### Globals
End Class
End Namespace
