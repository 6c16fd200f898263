Imports System.Net
Imports System.IO
Imports System
Imports System.Threading
Imports System.Threading.Thread
Namespace Gadget1
''' <summary>
''' A form that compares the installed program's file version with the version named in a change log
''' downloaded from Form1.ChangeLogStr. When the log names a different version, it downloads the
''' update archive, extracts it and starts the installer. The network and log results are passed
''' between threads through the shared fields NetAV and chlg.
''' </summary>
Public Class Version_Changes
    ''' <summary>
    ''' Holds the text of the last downloaded change log. It is set to "" when the download fails,
    ''' and CheckNetAndVersion treats "" as "could not check".
    ''' </summary>
    Public Shared chlg As String = ""
    ''' <summary>
    ''' Path of a marker file that DownloadWebArchive creates, if it is missing, after it extracts
    ''' an update.
    ''' </summary>
    Private Shared mytempor As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\TMPEXE.txt"
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCLIENT As Integer = &H1
    Private Const HTCAPTION As Integer = &H2
    Private Const WM_NCLBUTTONDBLCLK = &HA3

    Public Class VerifyNetThread
        ''' <summary>
        ''' Checks on a background thread whether the internet can be reached; the form then shows
        ''' the version result.
        ''' </summary>
        Public Shared Sub Main()
            Version_Changes.TryToSeeIfNetAvailable()
        End Sub
    End Class

    ''' <summary>
    ''' Result of the last reachability probe: "OK", "NOAccess", or "" when the probe itself failed
    ''' before making a request. StartCheckVersionLogs does nothing for "", so the status label
    ''' keeps showing "Checking...".
    ''' </summary>
    Public Shared NetAV As String
    Public Class TryNetAvailability
        Public Shared Function SearchForBing() As String
            Dim retStr As String = ""
            Try
                ' If() with two arguments uses Form1.UpdateServer unless it is Nothing, and
                ' otherwise falls back to the fixed search-site address. A malformed address
                ' throws here, and the outer Catch leaves retStr as "".
                Dim Uri As System.Uri = New System.Uri(If(Form1.UpdateServer, "http://www.bing.com"))
                Dim wRe As WebRequest = WebRequest.Create(Uri)
                Dim response As WebResponse
                Try
                    ' Any response counts as reachable. A failed request or an error status code
                    ' throws and is reported as "NOAccess".
                    response = wRe.GetResponse()
                    response.Close()
                    wRe = Nothing
                    retStr = "OK"
                Catch ee As Exception
                    wRe = Nothing
                    retStr = "NOAccess"
                End Try
                Uri = Nothing
            Catch ex As Exception
            End Try
            NetAV = retStr
            Return retStr
        End Function
    End Class

    Public Class TrySearchReadLog
        Public Shared Function TryReadLog() As String
            Dim retStr As String = ""
            Try
                Dim client As WebClient = New WebClient
                ' DownloadString blocks until the whole log has arrived. Any failure (network, bad
                ' address) yields "", which CheckNetAndVersion reports as "Can't check for the
                ' latest version".
                Dim readChange As String = client.DownloadString(Form1.ChangeLogStr)
                retStr = readChange
            Catch ex As Exception
                retStr = ""
            End Try
            chlg = retStr
            Return retStr
        End Function

    End Class

    <System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
   Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Dropping the non-client double-click stops the default window procedure from acting on a
        ' double-click on the title bar.
        If m.Msg = WM_NCLBUTTONDBLCLK Then Exit Sub
        MyBase.WndProc(m)
        Select Case m.Msg
            Case WM_NCHITTEST
                ' Reporting client-area hits as caption hits lets the user drag the borderless
                ' form by any point on it that is not a child control.
                If m.Result = HTCLIENT Then m.Result = HTCAPTION
        End Select
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicks on the read-only text box and on the two status labels move focus back to
    ''' RichTextBox2.
    ''' </summary>
    Private Sub RichTextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.Click, RichTextBox1.MouseDown, Label2.Click, Label4.Click
        RichTextBox2.Select()
    End Sub

    Private Sub Version_Changes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myVersionLocal As String = GetOwnVersion()
        PanelPayPal.Visible = False
        RichTextBox3.Visible = False
        Button2.Visible = False
        RichTextBox2.Visible = True
        Label2.Text = "W8 Sidebar version on this computer : v." & myVersionLocal
        Label4.ForeColor = Color.DarkGray
        Label4.Text = "Checking..."
        RichTextBox2.Select()
        ' Hooks MouseEnter on every child control before the check starts, so hovering anywhere
        ' refocuses the visible text box.
        AddMouseENHandle()
        Application.DoEvents()
        ' Starts the asynchronous chain: probe thread, then StartCheckVersionLogs on the UI
        ' thread, then log thread, then CheckNetAndVersion on the UI thread.
        VerifyNetThread.Main()
    End Sub

    Public Sub StartingFirstCheckThread()
        GetNetAvailability()
    End Sub

    ''' <summary>
    ''' GetNextControl with forward=True walks the tab order through nested containers as well, so
    ''' controls inside panels are included.
    ''' </summary>
    Private Sub AddMouseENHandle()
        Dim Ctrl As Control
        Ctrl = Me.GetNextControl(Me, True)
        While Not Ctrl Is Nothing
            AddHandler Ctrl.MouseEnter, AddressOf Me.Ctrl_MouseEn
            Ctrl = Me.GetNextControl(Ctrl, True)
        End While
    End Sub

    Private Sub Ctrl_MouseEn(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctrl As Control = CType(sender, Control)
        Me.Activate()
        ' RichTextBox2 wins when both boxes are visible. Otherwise the change-log box gets focus.
        If RichTextBox2.Visible = True Then
            RichTextBox2.Select()
            RichTextBox2.Focus()
        ElseIf RichTextBox3.Visible = True Then
            RichTextBox3.Select()
            RichTextBox3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the status and change-log text so that nothing from the previous check remains shown
    ''' when the form is shown again.
    ''' </summary>
    Private Sub Version_Changes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Label4.ForeColor = Color.DeepSkyBlue
        Label2.Text = ""
        Label4.Text = ""
        RichTextBox3.Text = ""
    End Sub

    'BUTTON CHECK CODE
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PanelPayPal.Visible = True Then PanelPayPal.Visible = False
        ' DoEvents before and after the label updates lets the "Wait..." and "Checking..." text
        ' paint, because the probe below blocks the UI thread.
        Application.DoEvents()
        Button1.Text = "Wait..."
        Label4.ForeColor = Color.DarkGray
        Label4.Text = "Checking..."
        Button1.ForeColor = Color.Orange
        Application.DoEvents()
        GetNetAvailability()
    End Sub

    Public Function GetOwnVersion() As String
        Dim myEXE As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
        Return System.Version.Parse(FileVersionInfo.GetVersionInfo(myEXE).FileVersion).ToString
    End Function

    ''' <summary>
    ''' Probes synchronously and starts the log check at once, then also starts the background
    ''' probe. When that probe finishes, it calls StartCheckVersionLogs a second time.
    ''' </summary>
    Public Sub GetNetAvailability()
        Dim retStr As String = TryNetAvailability.SearchForBing()
        NetAV = retStr
        StartCheckVersionLogs()
        Dim trdCheckNetAvailable As New System.Threading.Thread(AddressOf TRaCKBing)
        trdCheckNetAvailable.IsBackground = True
        trdCheckNetAvailable.Priority = System.Threading.ThreadPriority.Highest
        trdCheckNetAvailable.Start()
    End Sub

    Public Sub TryToSeeIfNetAvailable()
        Dim trdCheckNetAvailable As New System.Threading.Thread(AddressOf TRaCKBing)
        trdCheckNetAvailable.IsBackground = True
        trdCheckNetAvailable.Priority = System.Threading.ThreadPriority.Highest
        trdCheckNetAvailable.Start()
    End Sub
    Private Sub TRaCKBing()
        ' The returned string is not needed; SearchForBing stores the result in the shared NetAV
        ' field, which StartCheckVersionLogs reads.
        Dim retStr As String = TryNetAvailability.SearchForBing()
        ' Control hands off to a pool thread, which marshals StartCheckVersionLogs onto the UI
        ' thread, so that this probe thread can end.
        ThreadPool.QueueUserWorkItem(AddressOf EndOfAvailable)
    End Sub
    Private Sub EndOfAvailable()
        Try
            ' Invoke throws if the form has been closed or has no handle yet. The empty Catch
            ' drops the result in that case.
            Me.Invoke(New GetNetAv(AddressOf Me.StartCheckVersionLogs))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A parameterless delegate shared by both UI-thread callbacks, EndOfAvailable and
    ''' TransferLogs.
    ''' </summary>
    Private Delegate Sub GetNetAv()

    Private Delegate Sub ENDBK(ByRef chlg As String)
    Public Sub StartCheckVersionLogs()
        Try
            Dim myVersionLocal As String = GetOwnVersion()
            ' Branches on the shared probe result. "OK" starts the log download on its own thread.
            ' "NOAccess" shows the offline state and resets the buttons.
            If NetAV = "OK" Then
                SearchWebLogVersion()
            ElseIf NetAV = "NOAccess" Then
                RichTextBox3.Visible = False
                RichTextBox2.Visible = True
                Label2.Text = "W8 Sidebar version on this computer : v." & myVersionLocal
                Label4.Text = "Can't connect to the internet !"
                Label4.ForeColor = Color.Orange
                Button1.Text = "Check"
                Button1.ForeColor = Color.MediumSeaGreen
                Button2.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SearchWebLogVersion()
        Dim trdGetWebLog As New System.Threading.Thread(AddressOf BackGrndLogs)
        trdGetWebLog.IsBackground = True
        trdGetWebLog.Priority = System.Threading.ThreadPriority.Highest
        trdGetWebLog.Start()
    End Sub
    Private Sub BackGrndLogs()
        ' TryReadLog stores the log in the shared chlg field, which CheckNetAndVersion reads after
        ' the Invoke below.
        Dim retStr As String = TrySearchReadLog.TryReadLog()
        ThreadPool.QueueUserWorkItem(AddressOf TransferLogs)
    End Sub

    Private Sub TransferLogs()
        Try
            Me.Invoke(New GetNetAv(AddressOf Me.CheckNetAndVersion))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CheckNetAndVersion()
        Try
            Dim myVersionLocal As String = GetOwnVersion()
            If chlg <> "" Then
                RichTextBox2.Visible = False
                Dim ChangeLogLatestV As String = chlg.Substring(23, 30).Replace("_", "")
                ChangeLogLatestV = ChangeLogLatestV.Trim(ControlChars.Quote).Trim
                ' Any text difference, including a mismatch only in the number of version parts,
                ' is shown as a new version. In both cases the log is shown and the download
                ' button is enabled.
                If ChangeLogLatestV = myVersionLocal Then
                    Label4.ForeColor = Color.DeepSkyBlue
                    Label2.Text = "W8 Sidebar version on this computer : v." & myVersionLocal
                    Label4.Text = "You are using the latest version (v." & ChangeLogLatestV & ")"
                    RichTextBox3.Text = chlg
                    RichTextBox3.Visible = True
                    Button2.Visible = True
                ElseIf ChangeLogLatestV <> myVersionLocal Then
                    Label4.ForeColor = Color.Orange
                    Label2.Text = "W8 Sidebar version on this computer : v." & myVersionLocal
                    Label4.Text = "A new version of W8 Sidebar is ready (v." & ChangeLogLatestV & ")"
                    RichTextBox3.Text = chlg
                    RichTextBox3.Visible = True
                    Button2.Visible = True
                End If
            ElseIf chlg = "" Then
                RichTextBox3.Visible = False
                RichTextBox2.Visible = True
                Label2.Text = "W8 Sidebar version on this computer : " & myVersionLocal
                Label4.Text = "Can't check for the latest version !"
                Label4.ForeColor = Color.Orange
                Button2.Visible = False
            End If
            ' Runs after either branch, so the Check button is restored whether or not the log
            ' arrived.
            Button1.Text = "Check"
            Button1.ForeColor = Color.MediumSeaGreen
        Catch ex As Exception
        End Try
    End Sub
    'BUTTON DOWNLOAD CODE
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If PanelPayPal.Visible = True Then PanelPayPal.Visible = False
        Application.DoEvents()
        ReCheckFolder()
    End Sub

    Public Function IsDirectoryEmpty(ByVal path As String) As Boolean
        ' Throws if the path does not exist. The callers only use it on folders they have just
        ' checked or created.
        Return Not Directory.EnumerateFileSystemEntries(path).Any()
    End Function

    ''' <summary>
    ''' Deletes the top-level files, then each subfolder recursively. It returns True only if the
    ''' folder is then empty; any exception returns False.
    ''' </summary>
    Public Function DoFolderEmpty(ByVal pth As String) As Boolean
        Try
            For Each strFile As String In My.Computer.FileSystem.GetFiles _
            (pth)
                File.Delete(strFile)
            Next
            For Each strDir As String In My.Computer.FileSystem.GetDirectories _
            (pth)
                Directory.Delete(strDir, True)
            Next
            If IsDirectoryEmpty(pth) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub ReCheckFolder()
        If NetAV = "OK" Then
            If RichTextBox3.Visible = True Then
                If RichTextBox3.Text <> "" Then
                    ' Takes the version from the displayed change log, using the same slicing as
                    ' CheckNetAndVersion, so the download folder is named after that version.
                    Dim ChangeLogLatestV As String = RichTextBox3.Text.Substring(23, 30).Replace("_", "")
                    ChangeLogLatestV = ChangeLogLatestV.Trim(ControlChars.Quote).Trim
                    ' Each version gets its own Updates subfolder in the user's Documents folder.
                    Dim mydest As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Updates\W8 Sidebar v." & ChangeLogLatestV
                    Dim myEXE As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\W8 Sidebar.exe"
                    Dim myVersion As String = System.Version.Parse(FileVersionInfo.GetVersionInfo(myEXE).FileVersion).ToString
                    If myVersion = ChangeLogLatestV Then 'проверка дали е вече инсталирана последната версия на програмата
                        MessageBox.Show("You are already using the latest version (v." & ChangeLogLatestV & ")")
                    ElseIf myVersion <> ChangeLogLatestV Then 'ако не е същата версия пристъпва към проверка и подготовка за даунлоад
                        If Not Directory.Exists(mydest) Then
                            My.Computer.FileSystem.CreateDirectory(mydest)
                            Application.DoEvents()
                            ' Sleep blocks the UI thread for two seconds after the folder is
                            ' created and before downloading into it.
                            Threading.Thread.Sleep(2000)
                            PrepareDown(mydest)
                        ElseIf Directory.Exists(mydest) Then
                            If IsDirectoryEmpty(mydest) = True Then
                                Try
                                    ' An empty existing folder is deleted and recreated. Any
                                    ' failure silently skips the download.
                                    Directory.Delete(mydest)
                                    My.Computer.FileSystem.CreateDirectory(mydest)
                                    Application.DoEvents()
                                    Threading.Thread.Sleep(2000)
                                    PrepareDown(mydest)
                                Catch ex As Exception
                                End Try
                            ElseIf IsDirectoryEmpty(mydest) = False Then
                                ' A folder with leftovers is only reused if every entry could be
                                ' removed; otherwise nothing is downloaded.
                                If DoFolderEmpty(mydest) = True Then
                                    PrepareDown(mydest)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub PrepareDown(ByRef fol As String)
        Dim mdest As String = fol
        ' Downloads only if the target folder exists.
        If Directory.Exists(mdest) = True Then
            DownloadWebArchive(mdest)
        End If
    End Sub

    Private Sub DownloadWebArchive(ByRef destfl As String)
        Dim wClient As New WebClient
        Try
            ' DownloadFile blocks the UI until the archive is saved. On failure the user sees a
            ' message and no extraction is attempted.
            wClient.DownloadFile(Form1.DownLinkStr, destfl & "\W8 Sidebar.zip")
        Catch ex As Exception
            MessageBox.Show("The update could not be downloaded.")
            Exit Sub
        End Try
        Dim shellApp As New Shell32.Shell
        Dim Fldr1, Fldr2 As Shell32.Folder

        Fldr1 = shellApp.NameSpace(destfl)
        Fldr2 = shellApp.NameSpace(destfl & "\W8 Sidebar.zip")
        ' The shell treats the zip as a folder, so copying its items into the target folder
        ' extracts them next to the archive.
        Fldr1.CopyHere(Fldr2.Items, 16)
        If File.Exists(mytempor) = False Then
            File.Create(mytempor).Dispose()
            Threading.Thread.Sleep(2000)
        End If
        Dim mydestep As String = destfl & "\W8 Sidebar.exe"
        Dim extractUntil As Date = Now.AddSeconds(30)
        ' Polls every two seconds for up to 30 seconds until the installer appears or the folder
        ' holds more items than the zip. For example, a zip of 5 entries starts the folder at 1
        ' item (the zip itself), so the wait ends once it reaches 6.
        While Not File.Exists(mydestep) AndAlso Fldr1.Items.Count <= Fldr2.Items.Count AndAlso Now < extractUntil
            Application.DoEvents()
            Threading.Thread.Sleep(2000)
        End While
        Dim psinfo As New ProcessStartInfo(mydestep)
        ' The "runas" verb asks Windows to start the installer elevated. A refused prompt or a
        ' missing file throws and shows the error message.
        psinfo.Verb = "runas"
        Try
            Process.Start(psinfo)
            ' Form1 is closed only after the installer has started.
            Form1.Close()
        Catch ex As Exception
            MessageBox.Show("The update could not be started.")
        End Try

    End Sub

    Private Sub RichTextBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseDown
        ' Keeps the selection empty on every mouse down, move and up, so the text in both boxes
        ' cannot be highlighted.
        RichTextBox2.SelectionLength = 0
    End Sub

    Private Sub RichTextBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseDown
        RichTextBox3.SelectionLength = 0
    End Sub

    Private Sub RichTextBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RichTextBox2.SelectionLength = 0
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RichTextBox2.SelectionLength = 0
        End If
    End Sub

    Private Sub RichTextBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RichTextBox3.SelectionLength = 0
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RichTextBox3.SelectionLength = 0
        End If
    End Sub

    Private Sub RichTextBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseMove
        RichTextBox2.SelectionLength = 0
    End Sub

    Private Sub RichTextBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseMove
        RichTextBox3.SelectionLength = 0
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        ' Opens the home page in the default browser. The Using block disposes the returned
        ' Process.
        Using p As Process = Process.Start("https://homepage.example/home/?ref=W8_Updater")
        End Using
    End Sub

    Private Sub ThanksButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThanksButton.Click
        ' Each click toggles the donation panel. The Check and Download buttons also hide it
        ' before they start work.
        If PanelPayPal.Visible = False Then
            PanelPayPal.Visible = True
        ElseIf PanelPayPal.Visible = True Then
            PanelPayPal.Visible = False
        End If
    End Sub

    Private Sub ButtonDon2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDon2.Click
        Try
            ' Opens a donation page in the default browser. Any failure to start the browser is
            ' ignored.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=DONATION_BUTTON_ID_1").Dispose()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtDonat3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtDonat3.Click
        Try
            ' Opens the second donation page. Failures are ignored in the same way as the first.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=DONATION_BUTTON_ID_2").Dispose()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ButtonMaxDonation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMaxDonation.Click
        Try
            ' Opens the third donation page, with the same ignored-failure behaviour.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=DONATION_BUTTON_ID_3").Dispose()
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
