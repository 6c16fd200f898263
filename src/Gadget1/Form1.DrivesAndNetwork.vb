' Keeps the form's drive slots and network readout current. File-system watcher events and picture
' clicks run a per-slot refresh through DriveWatch.VRFDRVS or open Explorer on the slot's drive. A
' polling timer compares the removable-drive count and rebuilds all slots when it changes. For
' network speed, GetNetworkInterface chooses either the saved adapter or detection; each path
' starts a background thread that at once marshals back to the UI thread to set the two speed
' counters. Timer10 then polls every 250 ms, with Timer28, Timer30, Timer31 and Timer11 handling
' fallback and retries. The IP display is driven by the shared fields ip, ipv4 and TGtIp, with
' Label50's text ("1" or "0") acting as the shared connected flag.
Imports System.Security.Permissions
Imports System.Security.Principal
Imports System.Threading
Imports System.Management
Imports System.ServiceProcess
Imports Microsoft
Imports Microsoft.Win32
Imports System.IO
Imports System.ComponentModel.Container
Imports System.Net
Imports System.Drawing.Drawing2D

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot indexes are zero-based, so ndrives9 passes 8 together with drTyp__8; each ndrivesN
    ''' passes its slot's labels, picture box, watcher, progress bar and recycle watcher in the same
    ''' argument order.
    ''' </summary>
    Public Sub ndrives9()
        DriveWatch.VRFDRVS(Label19, 8, PictureBox9, FileSystemWatcher9, Label31, SmoothProgressBar9, Label20, RecycleWatch9, DriveWatch.drTyp__8)
    End Sub

    ''' <summary>
    ''' Only Changed, Created and Deleted are wired, so a rename alone does not refresh the slot;
    ''' every exception from the refresh is swallowed so watcher events cannot surface errors for a
    ''' drive that has gone.
    ''' </summary>
    Private Sub FileSystemWatcher10_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher10.Changed, FileSystemWatcher10.Created, FileSystemWatcher10.Deleted
        Try
            ndrives10()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives10()
        DriveWatch.VRFDRVS(Label21, 9, PictureBox10, FileSystemWatcher10, Label32, SmoothProgressBar10, Label22, RecycleWatch10, DriveWatch.drTyp__9)
    End Sub

    Private Sub FileSystemWatcher11_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher11.Changed, FileSystemWatcher11.Created, FileSystemWatcher11.Deleted
        Try
            ndrives11()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives11()
        ' From slot 10 on, the control numbers no longer follow the slot number (Label58,
        ' PictureBox23, SmoothProgressBar22 for slot 10), so check the control mapping whenever
        ' slots are added or moved.
        DriveWatch.VRFDRVS(Label58, 10, PictureBox23, FileSystemWatcher11, Label59, SmoothProgressBar22, Label60, RecycleWatch11, DriveWatch.drTyp__10)
    End Sub

    Private Sub FileSystemWatcher12_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher12.Changed, FileSystemWatcher12.Created, FileSystemWatcher12.Deleted
        Try
            ndrives12()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives12()
        DriveWatch.VRFDRVS(Label61, 11, PictureBox24, FileSystemWatcher12, Label62, SmoothProgressBar23, Label63, RecycleWatch12, DriveWatch.drTyp__11)
    End Sub

    Private Sub FileSystemWatcher13_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher13.Changed, FileSystemWatcher13.Created, FileSystemWatcher13.Deleted
        Try
            ndrives13()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives13()
        DriveWatch.VRFDRVS(Label64, 12, PictureBox25, FileSystemWatcher13, Label65, SmoothProgressBar24, Label66, RecycleWatch13, DriveWatch.drTyp__12)
    End Sub

    Private Sub FileSystemWatcher14_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher14.Changed, FileSystemWatcher14.Created, FileSystemWatcher14.Deleted
        Try
            ndrives14()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives14()
        DriveWatch.VRFDRVS(Label67, 13, PictureBox26, FileSystemWatcher14, Label68, SmoothProgressBar25, Label69, RecycleWatch14, DriveWatch.drTyp__13)
    End Sub

    Private Sub FileSystemWatcher15_Changed(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs) Handles FileSystemWatcher15.Changed, FileSystemWatcher15.Created, FileSystemWatcher15.Deleted
        Try
            ndrives15()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ndrives15()
        DriveWatch.VRFDRVS(Label70, 14, PictureBox27, FileSystemWatcher15, Label71, SmoothProgressBar26, Label72, RecycleWatch15, DriveWatch.drTyp__14)

    End Sub

    Public Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        ' The drive list is rebuilt only when the current removable-drive count differs from
        ' ininrdrives; if that field is not kept current, DriveIdentification would run on every
        ' tick.
        Dim kkkk As Integer = CheckNewRemDR.CheckForRemovableDrive(ininrdrives)
        If kkkk <> ininrdrives Then
            DriveIdentification()
        End If
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The counter guard lets a refresh start only once; further clicks do nothing while
        ' refreshcounter stays 1.
        If refreshcounter = 0 Then
            refreshcounter = 1
            ' The recycle-bin size totals are cleared before WriteGarbage so the rebuild does not
            ' add to the old figures.
            NumGarbSize = 0
            GOZSZ = 0
            GarbSize = ""
            Location = DefaultDesktopLocation()

            WriteGarbage()
            ' Recycle watchers are stopped before the drives are re-identified, and DoEvents lets
            ' queued UI messages drain first; they are restarted here only when identification
            ' throws.
            StopRecyWatchers()
            Application.DoEvents()
            Try
                DriveIdentification()
                Me.Refresh()
            Catch ex As Exception
                StartRecyWatchers()
            End Try

        End If

    End Sub

    Private Sub Label55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label55.Click
        Me.Close()
    End Sub

    Private Function GetDriveFromListB(ByVal indx As Integer) As String
        Try
            ' An index beyond the list throws and yields "", which callers treat as "no drive in
            ' this slot".
            Return ListBox1.Items(indx).ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Sub GetLstItemForPictureClick(ByVal indx As Integer)
        Dim sDrive As String = GetDriveFromListB(indx)
        If sDrive <> "" Then
            Dim ssss As Process
            Try
                ' Explorer opens at the drive root: a list item "D:" becomes the argument "D:\".
                ssss = System.Diagnostics.Process.Start("explorer.exe", sDrive & "\")
                ssss.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the first slot refreshes itself on click, and it does so before the button test, so
        ' a right click on it still refreshes the slot.
        ndrives1()
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(0)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(1)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(2)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(3)
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(4)
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(5)
    End Sub


    Private Sub PictureBox7_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(6)
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(7)
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(8)
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(9)
    End Sub

    ''' <summary>
    ''' Pictures 23 to 27 belong to slots 10 to 14, matching the control mapping used by ndrives11
    ''' to ndrives15.
    ''' </summary>
    Private Sub PictureBox23_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(10)
    End Sub

    Private Sub PictureBox24_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(11)
    End Sub

    Private Sub PictureBox25_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If

        GetLstItemForPictureClick(12)
    End Sub


    Private Sub PictureBox26_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(13)
    End Sub

    Private Sub PictureBox27_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        GetLstItemForPictureClick(14)
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        ' RecountRecycleBin must run first because it sets GozCount and NumGarbSize, which the
        ' size text and dialog below read.
        RecountRecycleBin()
        GarbSize = GetSizeReadable(NumGarbSize)
        ' The confirmation dialog appears only when RecountRecycleBin left a nonzero item count.
        If GozCount <> 0 Then
            ' CInt turns the count into a whole number for the "( n items )" caption; for example
            ' 12 gives "( 12 items )".
            Dim honi As Integer = CInt(GozCount)
            Confirmation.Button4.Visible = True
            Confirmation.Button5.Visible = True
            Confirmation.Button4.Text = RecySize
            Confirmation.Button1.Text = " Empty Recycle Bin ?"
            Confirmation.Button2.Text = "( " & honi.ToString & " items )"
            If Confirmation.Button2.Text = "( " & honi.ToString & " items )" Then
                Confirmation.ShowDialog()
            End If

        ElseIf GozCount = 0 Then
        End If

    End Sub

    Private Sub PictureBox29_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        BKKDgv.Update()
        BKKDgv.Refresh()
        SearcherVSCleaner()
    End Sub

    Public Sub SearcherVSCleaner()
        ' A Searcher window that is already showing is left alone, so its current mode is never
        ' relabelled under the user.
        If Searcher.Visible = True Then
            Return
        Else
            Searcher.Text = "W8 Cleaner"
            Searcher.Label5.Text = "W8 Cleaner"
            Searcher.sTARTcL.Text = "Cleaner"
            Searcher.Panel1.Visible = True
            ' DoEvents lets the new captions paint before the window is shown.
            Application.DoEvents()
            If Searcher.Label5.Text = "W8 Cleaner" And Searcher.sTARTcL.Text = "Cleaner" Then
                Searcher.Show()
            End If

        End If
    End Sub

    Public Function IfNetWexist() As Boolean
        ' The saved adapter file at networkadap decides whether the stored adapter is reused or
        ' detection runs.
        If File.Exists(networkadap) Then Return True
        Return False
    End Function

    Public Sub GetNetworkInterface()
        If IfNetWexist() = True Then
            preAdapOKP()
        ElseIf IfNetWexist() = False Or Not CheckSettingsLabTX() Then
            NOpreAdap()
        End If
    End Sub

    Public Sub ThreadCreateFileAndDirs()
        ' Each background thread is marked IsBackground so it cannot keep the process alive after
        ' the form closes.
        Dim T(0) As Thread
        T(0) = New Thread(AddressOf PregCreFilDids)
        T(0).IsBackground = True
        T(0).Start()
    End Sub

    Public Sub PregCreFilDids()
        ' Waits as StartInvokeChkEnabledTask does: while the form is still being created,
        ' InvokeRequired may report False and the work would fill another thread's Form1.
        Thread.Sleep(2500)
        Try
            ' Invoke blocks the worker thread until the UI thread finishes the call.
            If Me.InvokeRequired Then
                Me.Invoke(New CRFILDIR(AddressOf CreateFileFolder))
            Else : CreateFileFolder()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CreateFileFolder()
        FilesFoldersCreation.CreateAllFilesAndFolders()
    End Sub

    Public Sub ThrToSetCleanerSettings()
        Dim T(0) As Thread
        T(0) = New Thread(AddressOf PreCompleteFSYS)
        T(0).IsBackground = True
        T(0).Start()
    End Sub

    Public Sub PreCompleteFSYS()
        Try
            ' Unlike PregCreFilDids there is no startup delay here, so this relies on the form's
            ' handle already existing when it runs.
            If Me.InvokeRequired Then
                Me.Invoke(New EndofFSWY(AddressOf CompleteFSyW))
            Else : CompleteFSyW()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub preAdapOKP()
        Dim T(0) As Thread
        T(0) = New Thread(AddressOf StartAdapOK)
        T(0).IsBackground = True
        T(0).Start()
    End Sub

    'Network and Adapter-Reading Of Adapter Info And Sets

    Public Sub StartAdapOK()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New AdapoK(AddressOf isadapok))
            Else : isadapok()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub isadapok()
        ' An empty saved adapter name, or a failure to assign it to the counters, falls back to
        ' detection through NOpreAdap.
        Dim kk As String = AdapterChecked.ReadFileAdapterSettings()
        If kk <> "" Then
            If SetNSDinstance(kk) = True Then
                ' A 250 ms interval gives four speed readings per second.
                Timer10.Interval = 250
                Timer10.Start()
            Else : NOpreAdap()
            End If
        Else : NOpreAdap()
        End If
    End Sub

    Public Sub NOpreAdap()
        Dim T(0) As Thread
        T(0) = New Thread(AddressOf NOStartNOAdap)
        T(0).IsBackground = True
        T(0).Start()
    End Sub


    Public Sub NOStartNOAdap()
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New WOAdap(AddressOf nonetadap))
            Else : nonetadap()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub nonetadap()
        ' Polling is stopped before the counters' instance is swapped, so no tick reads a counter
        ' mid-change; if the detected name cannot be set, Timer10 stays stopped.
        Timer10.Stop()
        Dim str As String = FindNetAdapters.WriteNetAdaperToFile()
        Dim kkk As Boolean = SetNSDinstance(str)
        If kkk = True Then
            Timer10.Interval = 250
            Timer10.Start()
        End If
    End Sub

    ''' <summary>
    ''' The download and upload counters always share one adapter instance; True only means neither
    ''' assignment threw, not that a reading will succeed.
    ''' </summary>
    Private Function SetNSDinstance(ByVal adp As String) As Boolean
        Try
            NetSpeedDown.InstanceName = adp
            NetSpeedUp.InstanceName = adp
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        T10Tick()
    End Sub

    Private Sub T10Tick()
        Try
            ' NextValue reads each counter and GetDownUplSpeed turns it into display text; any
            ' exception from either read moves the display to the fallback path.
            Dim ddl As String = GetDownUplSpeed.GetDlSpeed(NetSpeedDown.NextValue)
            Label42.Text = ddl
            Label40.Text = dltxt
            Dim dul As String = GetDownUplSpeed.GetUpSpeed(NetSpeedUp.NextValue)
            Label43.Text = dul
            Label41.Text = uptxt
            ddl = ""
            dul = ""
            ' A successful read stops the fallback timer and clears gg, returning to normal
            ' polling.
            Timer28.Stop()
            gg = 0
        Catch ex As Exception
            NormalTimerError()
        End Try
    End Sub

    Private Sub NormalTimerError()
        ' Fallback mode: polling stops, Timer28 fills the labels every 500 ms, Timer30 retries
        ' adapter setup every 120000 ms (two minutes), and gg = 1 marks the mode.
        Timer10.Stop()
        Timer28.Interval = 500
        Timer28.Start()
        Timer30.Interval = 120000
        Timer30.Start()
        gg = 1
    End Sub

    Private Sub Timer28_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer28.Tick
        ' AllMain fills the res* fields that the labels show; they are cleared after each tick so
        ' a failed round cannot re-show old values.
        Dim kk As Boolean = NetDwlUplSpeed.AllMain()
        Try
            Label42.Text = resddl
            Label40.Text = resdltxt
            Label43.Text = resdul
            Label41.Text = resuptxt
        Catch ex As Exception
        End Try
        resddl = ""
        resdltxt = ""
        resdul = ""
        resuptxt = ""
    End Sub

    Private Sub Timer30_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer30.Tick
        ' The retry continues only while Label49 shows the local "IPv4  : ..." form; once it shows
        ' "IP : ...", the timer stops itself.
        If Label49.Text.ToString.Contains("IPv4") Then
            Try
                GetNetworkInterface()
            Catch ex As Exception
            End Try
        ElseIf Not Label49.Text.ToString.Contains("IPv4") Then
            Timer30.Stop()
        End If
    End Sub

    Private Sub Label42_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label42.TextChanged
        ' An empty speed is shown as "0"; setting the text raises this event again, but the text
        ' is then "0", so it does not loop.
        If Label42.Text = "" Then
            Label42.Text = "0"
        End If
    End Sub

    Private Sub Label43_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.TextChanged
        If Label43.Text = "" Then
            Label43.Text = "0"
        End If
    End Sub

    Private Sub GetNetDnsH()
        ipv4 = ""
        ipv4 = TryGetDNS.GetPersIP()
        ' The public IP lookup starts only after a local IPv4 address was found.
        If ipv4 <> "" Then GetIP()

    End Sub

    Public Sub GetIP()
        ip = ""
        Timer31.Interval = 5000
        Try
            ' Any earlier lookup thread is aborted so only one runs; on the first call BGPIP may
            ' be Nothing, and the Try swallows that.
            If BGPIP.IsAlive = True Then
                BGPIP.Abort()
            End If
        Catch ex As Exception
        End Try
        ' Resetting TGtIp to 0 lets the next completion count to exactly 1 and reach the UI.
        TGtIp = 0
        BGPIP = New Thread(AddressOf StartGIP)
        BGPIP.IsBackground = True
        BGPIP.Priority = ThreadPriority.Highest
        BGPIP.Start()

    End Sub

    Private Sub StartGIP()
        Dim kk As String = GTIP.Main()
        ' Completion is counted on a thread-pool thread rather than on the lookup thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf CountGtIp))
    End Sub

    Private Sub CountGtIp()
        TGtIp += 1
        SuccessCountIP()
    End Sub

    Private Sub SuccessCountIP()
        ' Only the completion that brings TGtIp to 1 updates the UI; a count above 1 skips the
        ' update.
        If TGtIp = 1 Then
            Try
                If Me.InvokeRequired Then
                    Me.Invoke(New SndGIP(AddressOf EndOfGTIP))
                Else : EndOfGTIP()
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub EndOfGTIP()
        ' Label50 becomes the connected flag read by TimElevenTik: "1" with a public ip, "0" when
        ' only the local IPv4 (or nothing) is known.
        If ip <> "" Then
            Label50.Text = "1"
            Label49.Text = "IP : " & ip
        ElseIf ip = "" Then
            If ipv4 <> "" Then
                Label49.Text = "IPv4  : " & ipv4
            End If
            Label50.Text = "0"
        End If
        ' Timer31 rechecks ip every 5 s and Timer11 re-runs the flag check every 7 s.
        Timer31.Interval = 5000
        Timer31.Start()
        Timer11.Interval = 7000
        Timer11.Start()
    End Sub

    Public Sub Timer31_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer31.Tick
        ' Once ip is filled, speed polling starts and this recheck stops; until then it keeps
        ' showing the local address.
        If ip <> "" Then
            Label50.Text = "1"
            Label49.Text = "IP : " & ip
            Timer10.Interval = 250
            Timer10.Start()
            Timer31.Stop()
        ElseIf ip = "" Then
            Label49.Text = "IPv4  : " & ipv4
            Label50.Text = "0"
        End If
    End Sub

    Private Sub DelTmp()
        Try
            If File.Exists(networkadap) Then
                ' When a saved adapter file exists, the Settings adapter list is reset to its
                ' first entry.
                If Settings.ComboBox1.SelectedItem <> Settings.ComboBox1.Items(0) Then
                    Settings.ComboBox1.SelectedItem = Settings.ComboBox1.Items(0)
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer11_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer11.Tick
        TimElevenTik()
    End Sub

    Public Sub StartNetMonitorTimerTen()
        If Version_Changes.NetAV = "OK" Then
            Timer10.Interval = 250
            Timer10.Start()
        End If
    End Sub

    Private Sub TimElevenTik()
        ' Flag "0": the network test decides between starting a new IP lookup and stopping every
        ' network timer; flag "1" just resumes speed polling.
        If Label50.Text = "0" Then
            Version_Changes.TryToSeeIfNetAvailable()
            If Version_Changes.NetAV = "OK" Then
                Try
                    GetIP()
                Catch ex As Exception
                End Try
            Else
                Timer31.Stop()
                Timer10.Stop()
                Timer28.Stop()
            End If
        ElseIf Label50.Text = "1" Then
            Timer10.Interval = 250
            Timer10.Start()
            Timer31.Stop()
            If ip <> "" Then
                Label49.Text = "IP : " & ip
            End If
        End If
    End Sub

    Public Function CheckMyNetwork() As Boolean
        Dim myUri As Uri
        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse

        ' GetResponse blocks the calling thread until a response or an exception; any failure,
        ' such as DNS or a timeout, returns False.
        myUri = New Uri("http://www.bing.com/")
        myWebRequest = System.Net.WebRequest.Create(myUri)
        Try
            myWebResponse = myWebRequest.GetResponse
            myWebResponse.Close()
            myWebRequest = Nothing
            Return True
        Catch ex As Exception
            myWebRequest = Nothing
            Return False
        End Try
    End Function

    Private Shared Function CkNet(ByRef ntad As String) As String
        Dim oMS As ManagementObjectSearcher
        ' The adapter name is escaped for a quoted WQL literal: a\b'c becomes a\\b\'c, and Nothing
        ' becomes an empty name.
        Dim safeName As String = If(ntad, "").Replace("\", "\\").Replace("'", "\'")
        Dim Odress As String = "Select * from Win32_NetworkAdapter Where Name = '" & safeName & "'"
        oMS = New ManagementObjectSearcher("root\CIMV2", Odress)
        Dim status As Object
        Dim objItem As System.Management.ManagementObject

        ' If several adapters match, the last one wins; with no match, or a status outside 0 to
        ' 12, the shared ConStatus keeps its previous value and that is returned.
        For Each objItem In oMS.Get()
            status = objItem("NetConnectionStatus")
            Select Case objItem("NetConnectionStatus")
                Case 0
                    ConStatus = "Disconnected"
                Case 1
                    ConStatus = "Connecting"
                Case 2
                    ConStatus = "Connected"
                Case 3
                    ConStatus = "Disconnecting"
                Case 4
                    ConStatus = "Hardware not present"
                Case 5
                    ConStatus = "Hardware disabled"
                Case 6
                    ConStatus = "Hardware malfunction"
                Case 7
                    ConStatus = "Media disconnected"
                Case 8
                    ConStatus = "Authenticating"
                Case 9
                    ConStatus = "Authentication succeeded"
                Case 10
                    ConStatus = "Authentication failed"
                Case 11
                    ConStatus = "Invalid address"
                Case 12
                    ConStatus = "Credentials required"
            End Select

        Next
        Return ConStatus
    End Function

    Private Sub Label78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label78.Click
        Try
            ' Without a saved adapter file, detection runs first so the counters have an adapter
            ' before the connections view opens.
            If File.Exists(networkadap) Then
                OpenNetCon()
            Else : nonetadap()
                OpenNetCon()
            End If

        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
