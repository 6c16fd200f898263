' Helpers for the start-menu form: small text files under the Documents "W8 Sidebar\StartMenu"
' folder hold the transparency value and the start-up preference, and another method writes or
' deletes a shell command file. Screen arithmetic places the mini explorer window to the left or
' right of the form, on one screen or across a wider virtual desktop. A NativeWindow subclass
' forwards each window message to subscribers before default handling. The form's own methods add
' programs to two grids, open the mini explorer on label hover when the checkbox allows it, and
' tear the explorer down when the form hides or closes.
Imports System.IO
Namespace Gadget1
Partial Public Class W8Start
    Inherits System.Windows.Forms.Form

    'This handles the mouse motion 

    Public Class SetTransparency
        'sets the transparency for the WAverage
        Private Shared dirSMTRSPY As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu"
        ''' <summary>
        ''' Full path of the one-line transparency file inside the folder above; both fields are
        ''' built once, when the class is first used.
        ''' </summary>
        Private Shared SMTRSPY As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu\Transparency.txt"
        ''' <summary>
        ''' Returns 100 when the file is missing, unreadable or not an integer. When the file is
        ''' missing it is first created holding 100, so the next call reads that value back.
        ''' Out-of-range numbers are returned as they are, with no clamping.
        ''' </summary>
        Public Shared Function GetStartMenuTransparency() As Integer
            Dim mptr As Integer = 100
            Try
                If File.Exists(SMTRSPY) Then
                    Try
                        Dim rdline As String = ""
                        Using sr As New StreamReader(SMTRSPY)
                            ' Only the first line is read, so any later lines in the file have no
                            ' effect.
                            rdline = sr.ReadLine
                        End Using
                        ' CType throws on text such as "abc" or on Nothing from an empty file, and
                        ' the inner Catch then keeps the default of 100.
                        mptr = CType(rdline, Integer)
                    Catch ex As Exception

                    End Try
                Else
                    ' This test is always true in the Else branch, so a missing file always leads
                    ' to a write of 100.
                    If File.Exists(SMTRSPY) = False Then
                        Dim ckrite As Boolean = WriteTransparency(100)
                    End If
                End If
            Catch ex As Exception

            End Try
            Return mptr
        End Function
        ''' <summary>
        ''' Creates the folder and the file when needed, then overwrites the file with the number on
        ''' one line. It returns True when the write raises nothing. Errors from creating the folder
        ''' or file are not caught here and reach the caller.
        ''' </summary>
        Public Shared Function WriteTransparency(ByVal intrp As Integer) As Boolean
            If Directory.Exists(dirSMTRSPY) = False Then
                My.Computer.FileSystem.CreateDirectory(dirSMTRSPY)
            End If
            If File.Exists(SMTRSPY) = False Then
                ' File.Create returns an open stream, so it is disposed at once to free the file
                ' for the StreamWriter below.
                File.Create(SMTRSPY).Dispose()
            End If
            Try
                If File.Exists(SMTRSPY) Then
                    ' StreamWriter built from a path overwrites, so the file only ever holds the
                    ' latest value.
                    Using sw As New StreamWriter(SMTRSPY)
                        sw.WriteLine(intrp.ToString)
                    End Using
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Stores the start-up choice as one of the words "Zero" or "StartWith" in a text file that
    ''' sits in the same StartMenu folder as the transparency file.
    ''' </summary>
    Public Class StartMenuWithW8
        'Stores the Start Menu Preference of Type
        'Desktop OR Metro 
        Private Shared SMstup As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\StartMenu\StartMenu StartUp.txt"
        ''' <summary>
        ''' Creates the file if it is missing and then delegates the write. It does not create the
        ''' folder. If creation fails, the failure is swallowed and the write step finds no file.
        ''' </summary>
        Public Shared Function WriteStartUpWay(ByVal chkstat As String) As Boolean
            Try
                If File.Exists(SMstup) = False Then
                    File.Create(SMstup).Dispose()
                End If
            Catch ex As Exception

            End Try
            Return WriteToFileStartUpWay(chkstat)
        End Function
        ''' <summary>
        ''' Returns True whenever no exception is raised, including the case where the file is
        ''' absent and nothing is written.
        ''' </summary>
        Private Shared Function WriteToFileStartUpWay(ByVal ckstat As String) As Boolean
            'WRITING AFTER CREATING IT
            Try
                If File.Exists(SMstup) Then
                    Using sw As New StreamWriter(SMstup)
                        sw.WriteLine(ckstat)
                    End Using
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function
        ''' <summary>
        ''' Maps the first line to the checkbox state: "StartWith" gives True. "Zero", any other
        ''' text, a missing file or a read error all give False.
        ''' </summary>
        Public Shared Function CheckStartUp() As Boolean
            Dim checkBoxStartUpState As Boolean = False
            Try
                If File.Exists(SMstup) Then
                    'READING --> PREFERENCE FOR THE CHKSTARTUP CHECKBOX
                    Dim rdSTUP As String = ""
                    ' The reader is closed before the comparison, so the file is not held open.
                    Using sr As New StreamReader(SMstup)
                        rdSTUP = sr.ReadLine
                    End Using
                    'FINALLY DETERMINED.
                    If rdSTUP = "Zero" Then
                        checkBoxStartUpState = False
                    ElseIf rdSTUP = "StartWith" Then
                        checkBoxStartUpState = True
                    End If
                End If
            Catch ex As Exception

            End Try
            Return checkBoxStartUpState
        End Function
        '/////////////////////////////////
        Public Shared Function RetriveTypeOfStart(ByVal StartExplorerFirst As String) As String
            'READS THE TYPE OF RECORED START BUTTON LINK
            Dim typeOfMenu As String = ""
            If File.Exists(StartExplorerFirst) = False Then
                typeOfMenu = "metro"
            ElseIf File.Exists(StartExplorerFirst) Then
                typeOfMenu = "desktop"
            End If
            Return typeOfMenu
        End Function
        'DESKTOP
        Public Shared Function WriteForDesktopStart(ByVal dregval As String) As Boolean
            'CREATES A SHORTCUT
            'SHELL TARGETS THE [DESKTOP LOCATION]
            If File.Exists(dregval) = False Then
                ' Dispose closes the handle from File.Create so the StreamWriter can open the same
                ' file.
                File.Create(dregval).Dispose()
            End If
            'NOW WRITE
            Try
                If File.Exists(dregval) Then
                    Using sw As New StreamWriter(dregval, False)
                        'showing
                        sw.WriteLine("[Shell]")
                        sw.WriteLine("Command=2")
                        'icon
                        sw.WriteLine("IconFile=%SystemRoot%\System32\imageres.dll,105")
                        'leaves taskbar
                        sw.WriteLine("[Taskbar]")
                        sw.WriteLine("Command=ToggleDesktop")
                    End Using
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Deletes the file when it exists. A missing file still counts as success, so the method
        ''' returns False only if File.Delete throws.
        ''' </summary>
        Public Shared Function DeleteFromDesktopFirst(ByVal sregval As String) As Boolean
            'METHOD DELETES THE SHORTCUT DEPENDING ON PREFERENCE OF STARTUP WITH W8 WHICH IS USELESS DUE TO WINDOWS8
            Try
                If File.Exists(sregval) Then
                    File.Delete(sregval)
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class


    ''' <summary>
    ''' Works out where the form should start: either a saved "x,y" pair or a default spot at the
    ''' bottom-left of the primary screen.
    ''' </summary>
    Private Class SettLocat
        ''' <summary>
        ''' Primary-screen size is captured once when the class is first used, so a later resolution
        ''' change is not seen by this class.
        ''' </summary>
        Private Shared screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Private Shared screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        '\\\\\\\\\\\\\\ 
        'uses two methods respectively
        Public Shared Function SReadOldLocation() As Point
            'meth reads setting location saved from the form properties..
            Dim sttloc As New Point()
            Try
                ' With this empty string, Split yields a single element, so reading values(1)
                ' throws and the Catch returns the default location instead.
                Dim s As String = ""
                If s IsNot Nothing Then
                    ' A string such as "120,340" would split into "120" and "340" and give
                    ' Point(120, 340); text that is not a number makes CType throw and also leads
                    ' to the default.
                    Dim values As String() = s.Split(New Char() {","c})
                    'CONVERTS
                    Dim p1 As Integer = CType(values(0), Integer)
                    Dim p2 As Integer = CType(values(1), Integer)
                    'PASSES
                    sttloc = New Point(p1, p2)
                End If
            Catch ex As Exception
                sttloc = SDefaultDesktopLocation()
            End Try
            Return sttloc
        End Function
        ''' <summary>
        ''' Places the form at X = 0 and high enough that its bottom sits 38 pixels above the screen
        ''' bottom. Example: screen height 1080 and form height 600 give Y = 1080 - 638 = 442. It
        ''' reads the Height of the default W8Start instance.
        ''' </summary>
        Public Shared Function SDefaultDesktopLocation() As Point
            'this is the default starting location
            Dim pd2 As New Point()
            Dim taskbarM As Integer = 38
            Dim former As Integer = (W8Start.Height + taskbarM)
            Dim pxX As Integer = 0
            Dim pxY As Integer = (screenHeight - former)
            pd2 = New Point(pxX, pxY)
            Return pd2
        End Function
        '////////////
    End Class
    '\\\\\\\\\\\\\\\\\\\=========================================================================================================================
    Public Class CalculateScreens
        ''' <summary>
        ''' Primary-screen size is fixed at first use of the class and is the reference for all
        ''' position checks below.
        ''' </summary>
        Private Shared screenWidth As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Private Shared screenHeight As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        ''' <summary>
        ''' True when the form's left edge is at or past the primary screen's width, that is, when
        ''' the form sits on an area to the right of the primary screen. Example: width 1920 and X =
        ''' 2000 give True. If reading the location throws, X stays 0 and the result is False.
        ''' </summary>
        Public Shared Function GetWIDTH() As Boolean
            Dim retrgw As Boolean = False
            Dim currentLocation As Point = Nothing
            Dim currx As Integer = 0
            Try
                currentLocation = W8Start.Bounds.Location
                currx = currentLocation.X
            Catch ex As Exception

            End Try
            If currx >= screenWidth Then
                retrgw = True
            ElseIf currx < screenWidth Then
                retrgw = False
            End If
            Return retrgw
        End Function
        ''' <summary>
        ''' Places the explorer to the form's left when the form is in the right half of the primary
        ''' screen, and to its right otherwise. Example: width 1920, so the cut-off is 960. With X =
        ''' 1200 the explorer's X is 945 (1200 - 255). With X = 100 it is 515 (100 + 415). Y is the
        ''' form's Y plus the picture box's Y inside the form.
        ''' </summary>
        Public Shared Function SingleScreen() As Point
            'calculates the accurate location of the explorer .. supposed to appear at the exact point at which start was clicked...
            Dim calLocation As New Point()
            Dim newLocation As Point = Nothing
            Dim newLocY As Integer = Nothing
            Dim ccLocation As Point = Nothing
            Try
                newLocation = W8Start.Bounds.Location
                Dim pX As Integer = newLocation.X
                Dim pY As Integer = newLocation.Y
                newLocY = W8Start.PictureBox1.Location.Y
                ccLocation = W8Start.Location
                ' In VB, "/" is floating-point division, so an odd width such as 1365 gives a
                ' cut-off of 682.5.
                If ccLocation.X >= (screenWidth / 2) Then
                    Return New Point(pX - 255, newLocY + pY)
                ElseIf ccLocation.X < (screenWidth / 2) Then
                    ' If an exception occurs, control leaves the Try without a Return and the
                    ' function yields the default Point, (0, 0).
                    Return New Point((pX + 415), newLocY + pY)
                End If
            Catch ex As Exception
            End Try
        End Function
        ''' <summary>
        ''' Always places the explorer 415 pixels right of the form's left edge and 4 pixels above
        ''' its top. If reading the bounds fails, it returns (0, 0).
        ''' </summary>
        Public Shared Function w8ExplorerPos() As Point
            Dim startExplorerPos As New Point()
            Try
                Dim newLocation As Point = W8Start.Bounds.Location
                Dim pX As Integer = newLocation.X
                Dim pY As Integer = newLocation.Y
                startExplorerPos = New Point(pX + 415, pY - 4)
            Catch ex As Exception
            End Try
            Return startExplorerPos
        End Function
        'DIFFERENT SCREENS
        Public Shared Function DualScreen() As Point
            'CALCULATES THE ACCURATE LOCATION OF THE EXPLORER
            Dim calLocation As New Point()
            Dim newLocation As Point = Nothing
            Dim newLocY As Integer = Nothing
            Dim ccLocation As Point = Nothing
            Try
                'WIDTH
                Dim ibmaX As Integer = System.Windows.Forms.SystemInformation.VirtualScreen.Width
                ' fdq is the width of everything in the virtual desktop except the primary screen;
                ' with one screen it is 0.
                Dim fdq As Integer = System.Windows.Forms.SystemInformation.VirtualScreen.Width - screenWidth
                'STARTMENU
                newLocation = W8Start.Bounds.Location
                Dim pX As Integer = newLocation.X
                Dim pY As Integer = newLocation.Y
                newLocY = W8Start.LabAdmTools.Location.Y
                ccLocation = W8Start.Location
                If (ccLocation.X - (screenWidth)) >= (fdq / 2) Then
                    Return New Point(pX - 255, newLocY + pY - 1)
                ElseIf (ccLocation.X - (screenWidth)) < (fdq / 2) Then
                    ' As in SingleScreen, an exception here makes the function return (0, 0).
                    Return New Point((pX + 415), newLocY + pY - 1)
                End If
            Catch ex As Exception
            End Try
        End Function
    End Class

#Region "Foo"
    ''' <summary>
    ''' Hooks an existing window by handle and raises CallBackProc for each message that window
    ''' receives.
    ''' </summary>
    Public Class MouseHandleClass
        'Inherits NativeWindow, standard library
        Inherits NativeWindow

        ''' <summary>
        ''' Hooking the handle at construction means subscribers start receiving messages at once;
        ''' ReleaseHandle ends that, and is what RemovingMouseCHandler calls.
        ''' </summary>
        Public Sub New(ByVal intWindowHandle As IntPtr)

            'You could wrap this AssignHandle function in a public function
            'or sub to associate this class with more than one window handle,
            'just don't forget to call the ReleaseHandle function to remove
            'any association before attempting to reassign a handle.
            'If you call this method twice in a row without first calling
            'ReleaseHandle, you'll get an error.

            'Handle is a property of the NativeWindow class which 
            'contains the handle of the window that is currently
            'associated with this NativeWindow object.
            Me.AssignHandle(intWindowHandle)
        End Sub

        Public Delegate Sub CallBackProcEventHandler(ByRef m As System.Windows.Forms.Message)
        Public Event CallBackProc As CallBackProcEventHandler

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' The event runs before default processing, and m is passed ByRef, so a handler can
            ' change the message that MyBase.WndProc then handles.
            RaiseEvent CallBackProc(m)
            MyBase.WndProc(m)
        End Sub
    End Class
#End Region

    '............./......................................-------------------------------------------------------------------------------------
    Private Sub AddingExtraFileToSM(ByVal fPat As String, ByVal fNam As String)
        'checks for the type of file
        RemoveMMCLK()
        ' A name already in the grid is selected instead of added again, so the same name never
        ' gets a second row.
        If SeeIfDGVContainsSH(fNam) = False Then
            ' 1 means .exe or .msc, 2 means .lnk or .url, and 0 means anything else; nothing is
            ' added for 0.
            Dim extraint As Integer = GettingExtraFileExtension(fPat)
            If extraint = 1 Then
                'exe or msc
                Dim previousAddedB As Boolean = FileIsExOrMsc(fPat, fNam)
                AddMMClk()
            ElseIf extraint = 2 Then
                'link or url
                Dim previoustAddedB As Boolean = FileIsLinkOrUrl(fPat, fNam)
                AddMMClk()
            Else
                AddMMClk()
                Return
            End If
        ElseIf SeeIfDGVContainsSH(fNam) Then
            'SELECT THAT VALUE
            Dim intx As Integer = CheckDGVContaingSH(fNam)
            Try
                ' CheckDGVContaingSH can return 0 for an unmatched name or a full list, so row 0
                ' may be selected in those cases. An out-of-range index is caught, and AddMMClk
                ' still runs.
                DGVFirstProg.Rows(intx).Selected = True
                AddMMClk()
            Catch ex As Exception
                AddMMClk()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the index of the first row whose second cell equals the name, otherwise 0. It also
    ''' returns 0 when there are 15 or more rows, so large lists are never searched. Example: with
    ''' rows "A", "B", "C", the name "C" gives 2 and "D" gives 0.
    ''' </summary>
    Private Function CheckDGVContaingSH(ByVal xrw As String) As Integer
        Try
            If DGVFirstProg.Rows.Count > 0 Then
                '=======================================================================
                'LEAVE MAX 15 VALS
                If DGVFirstProg.Rows.Count >= 15 Then
                    Return 0
                End If
                '========================================================================
                For bc As Integer = 0 To DGVFirstProg.Rows.Count - 1
                    ' A row whose second cell holds Nothing makes ToString throw, and the Catch
                    ' then returns 0.
                    Dim readB As String = DGVFirstProg.Rows(bc).Cells(1).Value.ToString
                    If readB = xrw Then
                        'EXPLICIT INITIALIZATION NEEDED!
                        Return bc
                    End If
                Next
            Else
                'THIS MEANS NO ROWS ARE PRESENT BUT SOMEHOW ENDED UP HERE , WHICH SHOULDN'T BE THE CASE I.E FILE BELONGS TO TOP SH ..
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Builds one row of icon, name, path and path, and adds the same value array to this form's
    ''' grid and to W8_Orb's programs grid before CreateStartMenuTX runs. Returns False if anything
    ''' throws. A failure after the first Add can leave the two grids with different row counts.
    ''' </summary>
    Private Function FileIsExOrMsc(ByVal fPat As String, ByVal fNam As String) As Boolean
        Dim execB As Boolean
        Try
            Dim dpb1 As System.Drawing.Bitmap = FormFill.CheckIfIcoBitmapLarge(fPat, fNam, True)
            Dim objaddRA() As Object = New Object() {dpb1, fNam, fPat, fPat}
            DGVFirstProg.Rows.Add(objaddRA)
            W8_Orb.ProgramsDGV.Rows.Add(objaddRA)
            CreateStartMenuTX()
            objaddRA = Nothing
            execB = True
        Catch ex As Exception
            execB = False
        End Try
        Return execB
    End Function
    ''' <summary>
    ''' Like FileIsExOrMsc, but the fourth column comes from TryToGetExePath for the link, not from
    ''' the link path itself.
    ''' </summary>
    Private Function FileIsLinkOrUrl(ByVal fPat As String, ByVal fNam As String) As Boolean
        Dim linkB As Boolean
        Try
            Dim bmp09 As System.Drawing.Bitmap = FormFill.CheckIfIcoBitmapLarge(fPat, fNam, True)
            Dim forex As String = TryToGetExePath(fPat)
            Dim objaddRA() As Object = New Object() {bmp09, fNam, fPat, forex}
            DGVFirstProg.Rows.Add(objaddRA)
            W8_Orb.ProgramsDGV.Rows.Add(objaddRA)
            CreateStartMenuTX()
            objaddRA = Nothing
            bmp09 = Nothing
            forex = Nothing
            linkB = True
        Catch ex As Exception
            linkB = False
        End Try
        Return linkB
    End Function
    ''' <summary>
    ''' Compares the extension in lower case, so ".EXE" and ".exe" both give 1. A path that FileInfo
    ''' rejects gives 0 through the empty Catch.
    ''' </summary>
    Private Function GettingExtraFileExtension(ByVal pth As String) As Integer
        Dim Zx As Integer = 0
        Try
            Dim fInfoA As New FileInfo(pth)
            Dim extx As String = fInfoA.Extension.ToLowerInvariant()
            If extx = ".exe" Or extx = ".msc" Then
                Zx = 1
            ElseIf extx = ".lnk" Or extx = ".url" Then
                Zx = 2
            Else
                Zx = 0
            End If
            extx = Nothing
        Catch ex As Exception
        End Try
        Return Zx
    End Function
    ''' <summary>
    ''' Runs for every row added, including rows added by FileIsExOrMsc and FileIsLinkOrUrl, so
    ''' EnableDisableShortcutsAdd sees each change.
    ''' </summary>
    Private Sub DGVFirstProg_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVFirstProg.RowsAdded
        EnableDisableShortcutsAdd()
    End Sub
    'MOUSE ENTER EVENTS OF MINI EXPLORER
    Private Sub LabelDoc_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The position is computed before the window hook is released, so it uses the form's
        ' current bounds. The other five label handlers follow the same order.
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        ' The explorer is opened only when ReleaseHandle raised no exception.
        If prevB Then
            Try
                Dim documentsDirX As String = TryObtainDocuDirectory()
                ' New Uri throws for an empty or relative path, and the Catch then skips loading
                ' the explorer.
                W8Explorer.WebBrowser1.Navigate(New Uri(documentsDirX))
                ' The explorer form is shown only after navigation has started.
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LabelUser_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        If prevB Then
            Try
                Dim documentsDirX As String = GetHomeDir()
                W8Explorer.WebBrowser1.Navigate(New Uri(documentsDirX))
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LabelDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        If prevB Then
            Try
                Dim documentsDirX As String = TryObtainDownloadsLocation()
                W8Explorer.WebBrowser1.Navigate(New Uri(documentsDirX))
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LabelMusic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        If prevB Then
            Try
                Dim musicLibraryDir As String = TryGetRealMusicLibrary()
                W8Explorer.WebBrowser1.Navigate(New Uri(musicLibraryDir))
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LabelPictures_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        If prevB Then
            Try
                Dim picturesLibraryDir As String = TryObtPicturesLibrary()
                W8Explorer.WebBrowser1.Navigate(New Uri(picturesLibraryDir))
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub LabelVideos_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim explorerLocation As Point = CalculateScreens.w8ExplorerPos()
        Dim prevB As Boolean = RemovingMouseCHandler()
        If prevB Then
            Try
                Dim videosLibraryDir As String = TryRealVideosLibrary()
                W8Explorer.WebBrowser1.Navigate(New Uri(videosLibraryDir))
                W8Explorer.TryW8ExplorerLoad(explorerLocation)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' These handlers are attached to MouseHover even though their names say MouseEnter. Checking
    ''' attaches all six and saves the option; unchecking closes the explorer, detaches them and
    ''' saves "NoExplorer".
    ''' </summary>
    Private Sub CheckBoxMExplorer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMExplorer.CheckedChanged
        If CheckBoxMExplorer.CheckState = CheckState.Checked Then
            'EVENT HANDLERS ATTACHED >> AND OPTION SAVED TO FILE .. TO INDICATE EXPLORER PANEL OPTION
            AddHandler LabelDoc.MouseHover, AddressOf LabelDoc_MouseEnter
            AddHandler LabelUser.MouseHover, AddressOf LabelUser_MouseEnter
            AddHandler LabelDown.MouseHover, AddressOf LabelDown_MouseEnter
            AddHandler LabelMusic.MouseHover, AddressOf LabelMusic_MouseEnter
            AddHandler LabelPictures.MouseHover, AddressOf LabelPictures_MouseEnter
            AddHandler LabelVideos.MouseHover, AddressOf LabelVideos_MouseEnter

            'WRITES BOOLEAN PREF TO FILE .. "SHOW EXPLORER"
            W8_Orb.WExplorerOption.OptionWriteExplorer("Show Mini Explorer")
        ElseIf CheckBoxMExplorer.CheckState = CheckState.Unchecked Then
            'SINCE EXPLORER NO LONGER INTERESTS .. STORE THE OPTION AND CLOSE THE EXISTING EXPLORER IF EXISTS AL

            W8_Orb.wexplorerPanelOpt = "NoExplorer"
            ' The close result is not checked, so the handlers are removed and the option is saved
            ' even if closing fails.
            Dim dalBV As Boolean = TryCloseW8MExplorer()
            'CLOSES THE EXISTING W8EXPLORER
            RemoveHandler LabelDoc.MouseHover, AddressOf LabelDoc_MouseEnter
            RemoveHandler LabelUser.MouseHover, AddressOf LabelUser_MouseEnter
            RemoveHandler LabelDown.MouseHover, AddressOf LabelDown_MouseEnter
            RemoveHandler LabelMusic.MouseHover, AddressOf LabelMusic_MouseEnter
            RemoveHandler LabelPictures.MouseHover, AddressOf LabelPictures_MouseEnter
            RemoveHandler LabelVideos.MouseHover, AddressOf LabelVideos_MouseEnter
            ' DoEvents processes pending window messages before the option file is written.
            Application.DoEvents()
            W8_Orb.WExplorerOption.OptionWriteExplorer("NoExplorer")
        End If
    End Sub
    ''' <summary>
    ''' Returns False when ReleaseHandle throws, for example when moosMouseHandleClass is Nothing,
    ''' and the hover handlers then do nothing.
    ''' </summary>
    Public Function RemovingMouseCHandler() As Boolean
        Try
            moosMouseHandleClass.ReleaseHandle()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stops the browser, hides the explorer and closes it. Returns True only if none of these
    ''' steps throws.
    ''' </summary>
    Public Function TryCloseW8MExplorer() As Boolean
        Try
            W8Explorer.WebBrowser1.Stop()
            If W8Explorer.Visible Then
                W8Explorer.Visible = False
            End If
            W8Explorer.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' When hidden, the form removes its click handler and stops, hides and disposes the explorer
    ''' and its browser. Each step has its own Try so one failure does not skip the rest. Becoming
    ''' visible re-adds the handler.
    ''' </summary>
    Private Sub W8Start_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then
            'explores all the potential memleaks save and add events
            RemoveMMCLK()
            ' Stopping the browser first ends any page load before the browser and the explorer
            ' form are disposed below.
            Try
                W8Explorer.WebBrowser1.Stop()
            Catch ex As Exception
            End Try
            Try
                If W8Explorer.Visible Then
                    W8Explorer.Visible = False
                End If
            Catch ex As Exception
            End Try
            Try
                W8Explorer.WebBrowser1.Dispose()
                W8Explorer.Dispose()
            Catch ex As Exception
            End Try
            Try
                ' The donation panel is hidden so it is not visible the next time the form is
                ' shown.
                If Me.PanelDonation.Visible Then
                    PanelDonation.Visible = False
                End If
            Catch ex As Exception
            End Try
            Me.Finalize()
            Me.Dispose()
            GC.Collect()
        ElseIf Me.Visible = True Then
            AddMMClk()
        End If
    End Sub
    ''' <summary>
    ''' Performs the same explorer and panel cleanup as hiding, but leaves the click handler in
    ''' place, and each step is again wrapped on its own.
    ''' </summary>
    Private Sub W8Start_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            W8Explorer.WebBrowser1.Stop()
        Catch ex As Exception
        End Try
        Try
            W8Explorer.WebBrowser1.Dispose()
            W8Explorer.Dispose()
        Catch ex As Exception
        End Try
        Try
            If Me.PanelDonation.Visible Then
                PanelDonation.Visible = False
            End If
        Catch ex As Exception
        End Try

        GC.Collect()
    End Sub
    Private Sub LabelDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDonate.Click
        'THIS IS FOR DISPLAYING THE DONATION PANEL -- BUTTON DOES NOTHING .. JUST DISPLAYS OR CONCEALS THE DONATION PANEL
        If PanelDonation.Visible = False Then
            ' Each click flips the panel between shown and hidden.
            PanelDonation.Visible = True
        ElseIf PanelDonation.Visible = True Then
            PanelDonation.Visible = False
        End If
    End Sub
    'DONATION PAYING - CHECKOUTS
    Private Sub Pay2USD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pay2USD.Click
        Try
            ' Opens the payment link with the system's default handler and disposes the returned
            ' Process. Any exception is swallowed, including one raised when no Process object
            ' comes back.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_1").Dispose()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Donate3Dol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Donate3Dol.Click
        Try
            ' Same pattern as the first payment button, with a different link.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_2").Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MaxDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxDonate.Click
        Try
            ' Same pattern again, for the third amount's link.
            Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID_3").Dispose()
        Catch ex As Exception
        End Try
    End Sub
    'vIEWTHEEOL
    Private Sub LabelXEol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelXEol.Click
        Try
            ' Opens the project home page with a referral query, following the same
            ' start-and-dispose pattern as the payment buttons.
            Process.Start("https://sidebar-home.example/home/?ref=W8_StartMenu").Dispose()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
