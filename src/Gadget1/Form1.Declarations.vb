Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading

Namespace Gadget1
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCLIENT As Integer = &H1
    Private Const HTCAPTION As Integer = &H2
    Private Const WM_NCLBUTTONDBLCLK As Integer = &HA3

    ''' <summary>
    ''' A Nothing root path empties the recycle bins of all drives. The result is an HRESULT.
    ''' </summary>
    <DllImport("Shell32.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function SHEmptyRecycleBin(ByVal hwnd As IntPtr, ByVal pszRootPath As String, ByVal dwFlags As RecycleFlags) As UInteger
    End Function
    <DllImport("shell32.dll")> _
    Private Shared Sub SHChangeNotify(ByVal wEventId As Integer, ByVal uFlags As Integer, ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)
    End Sub
    <DllImport("kernel32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function CreateWaitableTimer(ByVal lpTimerAttributes As IntPtr, ByVal bManualReset As Boolean, ByVal lpTimerName As String) As Microsoft.Win32.SafeHandles.SafeWaitHandle
    End Function
    ''' <summary>
    ''' A positive pDueTime is an absolute file time; fResume wakes the computer from sleep when
    ''' the timer fires.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> _
    Private Shared Function SetWaitableTimer(ByVal hTimer As Microsoft.Win32.SafeHandles.SafeWaitHandle, ByRef pDueTime As Long, ByVal lPeriod As Integer, ByVal pfnCompletionRoutine As IntPtr, ByVal lpArgToCompletionRoutine As IntPtr, ByVal fResume As Boolean) As Boolean
    End Function
    <DllImport("user32.dll")> _
    Private Shared Sub mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal dwData As Integer, ByVal dwExtraInfo As IntPtr)
    End Sub
    <DllImport("user32.dll")> _
    Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private Enum RecycleFlags As UInteger
        SHRB_NOCONFIRMATION = &H1
        SHRB_NOPROGRESSUI = &H2
        SHRB_NOSOUND = &H4
    End Enum

    Private Delegate Sub CRFILDIR()
    Private Delegate Sub EndofFSWY()
    Private Delegate Sub AdapoK()
    Private Delegate Sub WOAdap()
    Private Delegate Sub SndGIP()
    Private Delegate Sub CheckEnTsk()
    Private Delegate Sub StBkR()
    Private Delegate Sub ENDofCBK()
    Private Delegate Sub StartThrB()
    Private Delegate Sub FSyWClbck()
    Private Delegate Sub VERSCH()
    Private Delegate Sub CALCULJunk(ByRef zw As Long)

    Dim BGPIP As Thread
    Dim ChkVersion As Thread
    Dim rtt As Thread
    ''' <summary>
    ''' Completions of the public IP lookup since GetIP last started one.
    ''' </summary>
    Dim TGtIp As Integer
    Dim USBTimerCount As Integer
    ''' <summary>
    ''' The nearest the sidebar may come to the left and top screen edges.
    ''' </summary>
    Dim monitorLimit As Integer = 5
    ''' <summary>
    ''' Primary screen size, set by SidebarLocation. Shared, because SettLocat reads the width.
    ''' </summary>
    Shared screenHeight As Integer
    Shared screenWidth As Integer
    Dim watchersChecker As Integer
    ''' <summary>
    ''' The lowest top position that keeps the sidebar on screen, set by DriveIdentification.
    ''' </summary>
    Dim whatLeftUp As Integer
    ''' <summary>
    ''' Milliseconds to wait after waking before the wake actions run: 5 s, as W8_Sidebar waits.
    ''' </summary>
    Dim timinterv As Double = 5000
    Dim WakeUpbgWorker As New BackgroundWorker
    ''' <summary>
    ''' What DoWKKP opens, runs and plays after waking; empty means nothing.
    ''' </summary>
    Dim LinkToOpen As String = ""
    Dim ProgrToRun As String = ""
    Dim SoundToBePlayed As String = ""

    ''' <summary>
    ''' Runs once the watchers are started: reads the cleaner settings and reloads the junk
    ''' recorded in earlier sessions.
    ''' </summary>
    Private Sub CompleteFSyW()
        InCEPraX()
        ReadRecJunk()
    End Sub

    ''' <summary>
    ''' Back from the next-task view to the clock, the way Label74 reads "Show" again.
    ''' </summary>
    Private Sub HideFirstTask()
        If Label74.Text = "Hide" Then
            ShowDTime()
            Label51.Text = "Reminder"
            Label74.Text = "Show"
            Label75.Visible = False : Label76.Visible = False : Label77.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Takes the soonest enabled task for the next-task view. A result equal to now means there is
    ''' no task, and the view is reset and its "Show" label hidden.
    ''' </summary>
    Public Sub proxitask()
        Dim st As Date = SearchSched.GetProxiTask()
        If st.CompareTo(Now()) <> 0 Then
            Label74.Visible = True
            nextshowtime = st
            nextshowhour = st
            nextshowdate = st
            nextshowresult = st - Now()
        Else
            Label51.Text = "Reminder"
            Label74.Text = "Show"
            Label74.Visible = False
            Label75.Visible = False : Label76.Visible = False : Label77.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The thread-pool callback after erasing for good; it counts the completion as ONETry does.
    ''' </summary>
    Public Sub ONETryFOrEv(ByVal state As Object)
        ONETry()
    End Sub

    Public Shared Function GetSizeReadable(ByVal i As Long) As String
        Return FSWOnCreatedOnDeletion.GtSzRdbl(i)
    End Function

    ''' <summary>
    ''' Opens Searcher for searching only, the counterpart of SearcherVSCleaner.
    ''' </summary>
    Public Sub SearcherShowAlone()
        If Searcher.Visible = True Then
            Return
        Else
            Searcher.Text = "W8 Searcher"
            Searcher.Label5.Text = "W8 Searcher"
            Searcher.sTARTcL.Text = ""
            Searcher.Panel1.Visible = False
            Searcher.Show()
        End If
    End Sub

    Partial Public Class GetDrivesInfos
        ''' <summary>
        ''' Lists every ready drive as its letter ("C:") in ListBox1 and its volume name in
        ''' ListBox2, and returns how many there are. A failure returns the last count.
        ''' </summary>
        Shared Function RetriveDrivesLetter() As Integer
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            Try
                For Each hdd As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    If hdd.IsReady Then
                        ListBox1.Items.Add(hdd.Name.Split("\"c)(0))
                        ListBox2.Items.Add(hdd.VolumeLabel)
                    End If
                Next
                lstct = ListBox1.Items.Count
            Catch ex As Exception
            End Try
            Return lstct
        End Function
    End Class

End Class
End Namespace
