' Keeps the cleaner's checkbox settings in a file and switches one grid between a file listing and
' a registry listing. When the form closes, the text of each checked box in Panel1 is written to
' Form1.settincleaner, and setchkback later checks boxes whose text matches a saved line.
' CheckBox11 and CheckBox12 act as an opposing pair, and their handlers pass the choice on to
' Form1. Button8 and Button9 swap DataGridView1's columns between the two views. REGYCln starts a
' background registry scan, timed by RegSearchTime and shown on Label11 by Timer9.
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Set by WriteToRegistry's Select Case to the root key of the requested hive, and kept as a
    ''' field between calls.
    ''' </summary>
    Dim objParentKey As RegistryKey
    ''' <summary>
    ''' Shared, so one byte total serves every instance; GetSizeReadable turns it into Label6's size
    ''' text.
    ''' </summary>
    Public Shared fqr As Long
    ''' <summary>
    ''' REGYCln resets and starts it, GTRegFill stops it, and Timer9 reads it on each tick.
    ''' </summary>
    Dim RegSearchTime As New System.Diagnostics.Stopwatch


    ''' <summary>
    ''' Checking one box unchecks the other, which raises the other's handler; that handler sets
    ''' this box to the state it already has, so no further event fires and the chain stops.
    ''' </summary>
    Private Sub CheckBox11_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckStateChanged
        If CheckBox11.CheckState = CheckState.Checked Then
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox12.Text = "Delete Files Forever"
            Form1.clnrecbin.Text = "OKGO"
            Form1.clnforevtorec.Text = ""
            Form1.UnCheckCHK12()
            ' In this state the summary adds Form1.GOZSZ bytes and Form1.GozCount items to the
            ' grid's totals. For example, fqr 1000 and GOZSZ 500 with 3 rows and GozCount 2 show
            ' the readable size of 1500 in 5 items.
            Label6.Text = (GetSizeReadable(fqr + Form1.GOZSZ)).ToString + " in " + (DataGridView1.Rows.Count + Form1.GozCount).ToString + " items"
        ElseIf CheckBox11.CheckState = CheckState.Unchecked Then
            CheckBox12.CheckState = CheckState.Checked
            Form1.clnrecbin.Text = ""
            Form1.clnforevtorec.Text = "OKGO"
            Form1.CheckForCHK12()
            ' This branch shows only the grid's own totals.
            Label6.Text = GetSizeReadable(fqr).ToString + " in " + DataGridView1.Rows.Count.ToString + " items"

        End If

    End Sub
    ''' <summary>
    ''' The text switches between two labels, and it matters beyond display: SaveCleanerSettings
    ''' stores box texts, and chekdelrec searches the file for the recycle bin text.
    ''' </summary>
    Private Sub CheckBox12_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckStateChanged
        If CheckBox12.CheckState = CheckState.Checked Then
            CheckBox11.CheckState = CheckState.Unchecked
            CheckBox12.Text = "Delete Files to Recycle Bin"
            Form1.clnforevtorec.Text = "OKGO"
            Form1.CheckForCHK12()

        ElseIf CheckBox12.CheckState = CheckState.Unchecked Then
            CheckBox11.CheckState = CheckState.Checked
            CheckBox12.Text = "Delete Files Forever"
            Form1.clnforevtorec.Text = ""
            Form1.UnCheckCHK12()
        End If

    End Sub
    ''' <summary>
    ''' Overwrites the file (append False) with one line for each checked CheckBox that sits
    ''' directly in Panel1. Unchecked boxes and controls inside nested containers are not written.
    ''' Because text is stored, CheckBox12's current label decides which string is saved for it.
    ''' </summary>
    Sub SaveCleanerSettings()


        Dim sw As New StreamWriter(Form1.settincleaner, False)
        Dim item As Object
        Dim name As String
        ' item is typed Object, so item.Text and item.CheckState below are late-bound calls.
        For Each item In Panel1.Controls

            If TypeOf item Is CheckBox Then
                name = item.Text
                If item.CheckState = CheckState.Checked Then
                    sw.WriteLine(name)

                End If
            End If
        Next
        sw.Close()
    End Sub
    ''' <summary>
    ''' Saving on every close keeps the file in step with whatever boxes the user left checked.
    ''' </summary>
    Private Sub Searcher_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveCleanerSettings()
    End Sub
    ''' <summary>
    ''' Every box is unchecked first, so a box whose text is absent from the file ends up unchecked.
    ''' </summary>
    Public Sub setchkback()
        Try
            For Each fice As Control In Panel1.Controls
                If TypeOf fice Is CheckBox Then
                    DirectCast(fice, CheckBox).CheckState = CheckState.Unchecked
                End If
            Next
        Catch ex As Exception
        End Try


        Dim LR As String()
        LR = File.ReadAllLines(Form1.settincleaner)
        For Each cit As Control In Panel1.Controls
            If TypeOf cit Is CheckBox Then


                ' Matching uses exact whole-line text, so changing a checkbox's text loses its
                ' saved state.
                If LR.Contains(cit.Text.ToString) Then

                    DirectCast(cit, CheckBox).CheckState = CheckState.Checked


                End If
            End If
        Next

        ' chekdelrec runs last because the loop above can only match CheckBox12 under the text it
        ' shows now; chekdelrec sets that box from the file directly.
        chekdelrec()

    End Sub
    Public Sub chekdelrec()
        Try
            Dim LR As String()
            LR = File.ReadAllLines(Form1.settincleaner)

            ' If the recycle bin line is present, CheckBox12 is checked and Form1 is told; if it
            ' is absent, the box is unchecked. A missing or unreadable file ends in the empty
            ' Catch, and the state stays as it was.
            If LR.Contains("Delete Files to Recycle Bin") Then
                CheckBox12.CheckState = CheckState.Checked
                Form1.clnforevtorec.Text = "OKGO"
                Form1.CheckForCHK12()

            ElseIf Not LR.Contains("Delete Files to Recycle Bin") Then
                CheckBox12.CheckState = CheckState.Unchecked
                Form1.clnforevtorec.Text = ""
                Form1.UnCheckCHK12()

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles both Button7 and Label3. It opens a web page through the shell and disposes the
    ''' returned Process at once.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, Label3.Click
        Using p As Process = Process.Start("https://product.example/home/?ref=Searcher")
        End Using
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Acts only while the registry view (Panel2) is showing, and turns the grid back to file
        ' columns.
        If Panel2.Visible = True Then
            Label11.Text = "00:00:00:000"
            Panel2.Visible = False
            CheckBox14.Visible = False
            DataGridView1.Rows.Clear()
            DataGridView1.Columns(1).Width = 506
            DataGridView1.Columns(1).HeaderText = "Directory / File   Name"
            DataGridView1.Columns(2).HeaderText = "Last Modified"
            DataGridView1.Columns(3).Width = 95
            DataGridView1.Columns(3).HeaderText = "Size"
            DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Update()
            DataGridView1.Refresh()
            ' DoEvents lets the cleared grid repaint before the file list is reloaded.
            Application.DoEvents()
            ' Either count comparison leads to the same steps: reset Label6, start Timer7 and
            ' reload from FirstFileListBackUp.
            If FirstFileListBackUp.Rows.Count >= FilesReservedList.Count Then
                Label6.Text = "0 Bytes in 0 items"
                Timer7.Start()
                LoadFirstFileListBackUp()
            ElseIf FirstFileListBackUp.Rows.Count < FilesReservedList.Count Then
                Label6.Text = "0 Bytes in 0 items"
                Timer7.Start()
                LoadFirstFileListBackUp()
            End If
        End If
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' The reverse of Button8: shows Panel2, stops Timer7 and reshapes the columns for registry
        ' data.
        If Panel2.Visible = False Then
            CheckBox14.Visible = True
            Panel2.Visible = True
            Timer7.Stop()
            Label6.Text = ""
            RemoveMouseEnterHandlers()
            Application.DoEvents()
            DataGridView1.Rows.Clear()
            DataGridView1.Columns(1).Width = 400
            DataGridView1.Columns(1).HeaderText = "Data Location"
            DataGridView1.Columns(2).HeaderText = "Value Name"
            DataGridView1.Columns(3).Width = 201
            DataGridView1.Columns(3).HeaderText = "Value Data"
            DataGridView1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Update()
            DataGridView1.Refresh()
            Label6.Text = "0  Invalid Registry Keys"
            ' Refills the grid from the cached list only when an earlier scan left entries.
            If ReservedRegistryList.Count > 0 Then
                LoadReservedList()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Maps the hive enum to a root key, opens the subkey for writing or creates it if missing,
    ''' then writes the value. Any exception, such as denied access, returns False instead of
    ''' propagating.
    ''' </summary>
    Function WriteToRegistry(ByVal ParentKeyHive As RegistryHive, ByVal SubKeyName As String, ByVal ValueName As String, ByVal Value As Object) As Boolean
        Try
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    objParentKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    objParentKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    objParentKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    objParentKey = Registry.PerformanceData
                Case RegistryHive.LocalMachine
                    objParentKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    objParentKey = Registry.PerformanceData
                Case RegistryHive.Users
                    objParentKey = Registry.Users
            End Select

            Dim SubKeyObj As RegistryKey = objParentKey.OpenSubKey(SubKeyName, True)
            If SubKeyObj Is Nothing Then
                SubKeyObj = objParentKey.CreateSubKey(SubKeyName)
            End If

            Try
                SubKeyObj.SetValue(ValueName, Value)
            Finally
                ' The Finally closes the key even when SetValue throws; the outer Catch then
                ' returns False.
                If SubKeyObj IsNot Nothing Then SubKeyObj.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Each row holds four strings with a blank first cell, so the values fill columns 1 to 3. The
    ''' same array goes into ReservedRegistryList, so LoadReservedList can rebuild the grid after a
    ''' view switch.
    ''' </summary>
    Private Sub DGVFillRegistry(ByRef dataLocation As String, ByRef valueName As String, ByRef valueData As String)
        Dim AddToRegistryTableDef() As String = New String() {"", dataLocation, valueName, valueData}
        ReservedRegistryList.Add(AddToRegistryTableDef)
        DataGridView1.Rows.Add(AddToRegistryTableDef)
        Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"
        AddToRegistryTableDef = New String() {""}
    End Sub
    ''' <summary>
    ''' Final step of a registry scan. Stopping the stopwatch and Timer9 freezes Label11 at the last
    ''' elapsed time; the method also shows the count and restores Button5.
    ''' </summary>
    Private Sub GTRegFill()

        RemoveMouseEnterHandlers()
        RegSearchTime.Stop()
        Timer9.Stop()
        Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"
        DataGridView1.Update()
        Button5.Text = "Analyze"
        Button5.ForeColor = Color.MediumSeaGreen


    End Sub

    ''' <summary>
    ''' Runs once: it stops itself on the first tick, then restores Button10's text and color.
    ''' </summary>
    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        Timer8.Stop()
        Button10.Text = "BackUp"
        Button10.ForeColor = Me.ForeColor
        RemoveMouseEnterHandlers()
    End Sub

    ''' <summary>
    ''' Label10 is the hint lying over the empty registry keyword box. Emptying the box shows it
    ''' again and clears the grid and the value a right click picked, so no stale row stays targeted.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text = "" Then
            Label10.Visible = True
            DataGridView1.Rows.Clear()
            RightClickRegValToDel = Nothing
        Else
            Label10.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Also handles a click on, or the mouse entering, the hint label; it hides the hint and
    ''' focuses the box.
    ''' </summary>
    Private Sub TextBox2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.MouseHover, Label10.Click, Label10.MouseEnter
        Label10.Visible = False
        TextBox2.Select()
    End Sub

    Private Sub TextBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.MouseLeave
        If TextBox2.Text = "" Then
            Label10.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A right click on the hint acts the same as hovering over the box.
    ''' </summary>
    Private Sub Label10_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Label10.MouseUp
        If e.Button = MouseButtons.Right Then
            TextBox2_MouseHover(sender, e)
        End If
    End Sub

    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        Dim ts As TimeSpan = RegSearchTime.Elapsed
        ' TotalHours is floored, so runs longer than a day keep counting hours. {3:00} pads
        ' milliseconds only to two digits, so 1 h 2 min 3.045 s shows as 01:02:03:45.
        Label11.Text = String.Format("{0:00}:{1:00}:{2:00}:{3:00}", Math.Floor(ts.TotalHours), ts.Minutes, ts.Seconds, ts.Milliseconds)
    End Sub

    ''' <summary>
    ''' Clears both cached lists and builds a background thread on JunkRegFinder, so the thread does
    ''' not keep the process alive. checkerwho records visibility: 0 with the UI reset when the form
    ''' is shown, 1 when it is hidden.
    ''' </summary>
    Private Sub REGYCln()
        ReservedRegistryList.Clear()
        ListOfJunkRegForMain.Clear()
        Dim t = New Thread(AddressOf JunkRegFinder)
        t.IsBackground = True
        t.Priority = ThreadPriority.Highest
        If Me.Visible Then
            checkerwho = 0
            DataGridView1.Rows.Clear()
            RegSearchTime.Reset()
            Label11.Text = "00:00:00:000"
            Label11.Visible = True
            Button5.Text = "Wait..."
            Button5.ForeColor = Color.Red
            AddwMouseEnterHandlers()
        ElseIf Not Me.Visible Then
            checkerwho = 1
        End If
        ' The stopwatch and Timer9 start in both cases, so elapsed time builds up even while the
        ' form is hidden.
        RegSearchTime.Start()

        Timer9.Start()
        t.Start()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from ReservedRegistryList in list order. Label6 is updated for each row
    ''' and ends showing the total.
    ''' </summary>
    Private Sub LoadReservedList()
        DataGridView1.Rows.Clear()

        For Each LOADLI As String() In ReservedRegistryList
            DataGridView1.Rows.Add(LOADLI)
            Label6.Text = DataGridView1.Rows.Count.ToString + " Invalid Registry Keys"

        Next

    End Sub

End Class
End Namespace
