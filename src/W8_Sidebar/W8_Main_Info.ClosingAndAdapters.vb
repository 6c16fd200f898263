' Builds the main info form's shutdown sequence, its task-search and task context-menu handlers, a
' few hover tooltips, and two nested classes that fill the network adapter lists. Closing runs an
' optional junk-detection hook and then a chain of cleanup steps, each isolated so that one
' failure does not skip the rest. The task handlers read the file name of the row at tsk__indx and
' pass the rename, disable or delete on to Form1 and its reminder panel. Each adapter class does
' all of its work in its constructor, so creating an instance clears and rebuilds its list from
' NetworkInterface data.
Imports W8_Sidebar.HardwareDetectionFuncs
Imports System.Runtime.InteropServices
Imports System.Collections.ObjectModel
Imports System.Management
Imports System.Net.NetworkInformation


Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits System.Windows.Forms.Form

#Region "Form Closing Sub (End of Application)"


    Private Sub W8_Main_Info_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The junk-file hook runs before the cleanup chain and outside any Try, so an exception
        ' thrown here escapes this handler and myBaseClosing is not reached.
        If Form1.AutomaticJunkFilesDetection Then Form1.SetFSWCDClassInvoker()
        myBaseClosing()
    End Sub

    ''' <summary>
    ''' Each step has its own empty Try/Catch, so a failing step is skipped silently and the later
    ''' ones still run. StartWaitToCleanMemory is placed last, after timers are stopped and the
    ''' searcher panel is released.
    ''' </summary>
    Private Sub myBaseClosing()
        Try
            ' The flag is set before rCheckEnabledTask is called, so that call sees the delayed
            ' task-list clean requested.
            Form1.reminder__Pan.delay__TskLstClean = True
            Form1.reminder__Pan.rCheckEnabledTask()
        Catch generatedExceptionName As Exception
        End Try
        Try
            RTBABTNewVersLog.Clear()
        Catch generatedExceptionName As Exception
        End Try
        Try
            ' Walks the designer component container and stops every Timer in it, so no tick
            ' handler fires on a form that is closing. If the container is Nothing, the loop
            ' throws and the Catch skips this step.
            For Each computerComponent In components.Components
                If TypeOf computerComponent Is Timer Then
                    Dim myTimer As Timer = DirectCast(computerComponent, Timer)
                    myTimer.Stop()
                End If
            Next
        Catch generatedExceptionName As Exception
        End Try
        Try
            ' The field is reset to Nothing and the tab is emptied after Dispose, so a second pass
            ' through this code finds Nothing and does no second dispose.
            If pan__searcher IsNot Nothing Then
                pan__searcher.Dispose()
                pan__searcher = Nothing
                TabPageSearcher.Controls.Clear()
            End If
        Catch generatedExceptionName As Exception
        End Try

        Try
            ' The instance is created and its reference dropped at once, so only the work its
            ' constructor does has any effect.
            Dim myWMIProvider As New TCloseWMIProvider
            myWMIProvider = Nothing
        Catch generatedExceptionName As Exception
        End Try
        Try
            Form1.StartWaitToCleanMemory()
        Catch generatedExceptionName As Exception
        End Try
    End Sub

#End Region


#Region "Specific Search Options"


#End Region

#Region "Specific Search Options"
    ''' <summary>
    ''' Empty grids return at once. A non-blank SpecificSearch selects every row whose column 2 text
    ''' contains it and clears the selection on the others. A blank one restores single selection,
    ''' scrolls to the top and re-sorts by name.
    ''' </summary>
    Private Sub SearchForSpecificSchedule()
        If DGVTasks.Rows.Count = 0 Then Return
        If Not String.IsNullOrWhiteSpace(SpecificSearch) Then
            DGVTasks.MultiSelect = True
            For rw As Int32 = 0 To DGVTasks.Rows.Count - 1
                ' Only the cell text is lowercased before the Contains test; SpecificSearch is
                ' used as it stands.
                Dim mySearch As String = DGVTasks.Rows(rw).Cells(2).Value.ToString
                If mySearch.ToLower.Contains(SpecificSearch) Then
                    DGVTasks.Rows(rw).Selected = True
                    ' The view scrolls again after each match, so when the loop ends it rests on
                    ' the last matching row. For example, matches at rows 3 and 9 leave row 9 as
                    ' the first row shown.
                    If DGVTasks.SelectedRows.Count > 0 Then
                        Dim myLIndx As Int32 = DGVTasks.SelectedRows(DGVTasks.SelectedRows.Count - 1).Index
                        DGVTasks.FirstDisplayedScrollingRowIndex = myLIndx
                    End If
                Else
                    DGVTasks.Rows(rw).Selected = False
                End If
            Next
            ' The count covers every selected row, so with matches at rows 3 and 9 the label reads
            ' "2 tasks found".
            LblTskFoundResult.Text = DGVTasks.SelectedRows.Count.ToString & " tasks found"
        Else
            DGVTasks.MultiSelect = False
            LblTskFoundResult.Text = ""
            DGVTasks.FirstDisplayedScrollingRowIndex = 0
            DGVTasks.Sort(New NameRowComparer(SortOrder.Ascending))
        End If
    End Sub

    ''' <summary>
    ''' A click turns multi-select off, so after a search the grid goes back to single-row
    ''' selection.
    ''' </summary>
    Private Sub DGVTasks_CellMouseDown(sender As Object, e As Windows.Forms.DataGridViewCellMouseEventArgs) _
                       Handles DGVTasks.CellMouseDown
        DGVTasks.MultiSelect = False
    End Sub

    Private Sub EnableTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                      Handles EnableTaskToolStripMenuItem.Click
        ' Column 6 holds the task file name without its extension, which is why it is compared
        ' with GetFileNameWithoutExtension below.
        Dim myTaskFileName As String = DGVTasks.Rows(tsk__indx).Cells(6).Value.ToString
        If myTaskFileName.Contains("-Disabled") Then
            ' The name is cut at the last "-Disabled", so "Meeting-Disabled" becomes
            ' "Meeting-Enabled.txt".
            Dim myLength As String = myTaskFileName.Substring(0, myTaskFileName.LastIndexOf("-Disabled"))
            Dim myNewFileName As String = myLength & "-Enabled.txt"
            ' Every file in schedule__txt is scanned, and each one whose base name matches is
            ' renamed. RenameFile takes the new name only, so the file stays in the same folder
            ' and always ends in ".txt".
            Dim alltasks As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(schedule__txt)
            For Each txtFile In alltasks
                Try
                    If IO.Path.GetFileNameWithoutExtension(txtFile) = myTaskFileName Then
                        My.Computer.FileSystem.RenameFile(txtFile, myNewFileName)
                    End If
                Catch ex As Exception
                    ' A failed rename is reported in a message box, and the loop moves on to the
                    ' remaining files.
                    MessageBox.Show(ex.Message)
                End Try
            Next
            ' The task list is re-read after the renames, so the grid and the reminders pick up
            ' the new -Enabled state.
            Form1.ReCheckAllScheduledTasks()
        End If
    End Sub

    Private Sub DisableTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                      Handles DisableTaskToolStripMenuItem.Click
        Dim myTaskFileName As String = DGVTasks.Rows(tsk__indx).Cells(6).Value.ToString
        ' Only names that contain "-Enabled" are passed on; for any other name the click does
        ' nothing.
        If myTaskFileName.Contains("-Enabled") Then
            Form1.reminder__Pan.DisableSelectedTask(myTaskFileName)
        End If
    End Sub

    Private Sub DeleteTaskToolStripMenuItem_Click(sender As Object, e As EventArgs) _
                      Handles DeleteTaskToolStripMenuItem.Click
        Dim myTaskFileName As String = DGVTasks.Rows(tsk__indx).Cells(6).Value.ToString
        ' Unlike disable and enable, delete passes the name on without checking its state suffix.
        Form1.reminder__Pan.DeleteTheTask(myTaskFileName)
    End Sub

    Private Sub CBxShowTemperaturesPanel_MouseEnter(sender As Object, e As EventArgs) _
                Handles CBxShowTemperaturesPanel.MouseEnter
        ' The tooltip is set only when the process lacks administrator rights; for an
        ' administrator no text is set here.
        If Not IsAdministrator() Then ToolTipMinfo.SetToolTip(CBxShowTemperaturesPanel, _
                                "'Temperatures Panel' require" & vbNewLine & _
                                "elevated rights")
    End Sub

    Private Sub CBoxSettShowConfirmation_MouseEnter(sender As Object, e As EventArgs) _
                Handles CBoxSettShowConfirmation.MouseEnter
        ' Focus is moved to the control before the tooltip is set, and the tooltip text is set
        ' again on each hover.
        CBoxSettShowConfirmation.Focus()
        ToolTipMinfo.SetToolTip(CBoxSettShowConfirmation, _
                                "Useful to protect against" & vbNewLine & _
                                "unintentionally click on power buttons")
    End Sub

    Private Sub CBoxSettRestrictConfirmation_MouseEnter(sender As Object, e As EventArgs) _
                Handles CBoxSettRestrictConfirmation.MouseEnter
        CBoxSettRestrictConfirmation.Focus()
        ToolTipMinfo.SetToolTip(CBoxSettRestrictConfirmation, _
                                "It gives you the opportunity" & vbNewLine & _
                                "to set a wake up timer")
    End Sub

    Private Sub ButtonSettNetAdapter_MouseEnter(sender As Object, e As EventArgs) _
                Handles ButtonSettNetAdapter.MouseEnter
        ButtonSettNetAdapter.Focus()
        ToolTipMinfo.SetToolTip(ButtonSettNetAdapter, _
                                "Click to change the selected Network Adapter")
    End Sub
#End Region


#Region "Read Information Of Adapters"
    ''' <summary>
    ''' Protected and NotInheritable, and all of its work happens in the constructor, so each New
    ''' rebuilds NetworkAdaptersPropsList.
    ''' </summary>
    Protected NotInheritable Class GetAdaptersPropertiesDetails

        Public Sub New()
            RecallAllNetworks()
        End Sub

        ''' <summary>
        ''' For each adapter it adds a "Network Interface:" header row, then rows indented by ten
        ''' spaces for its DNS, anycast, multicast, unicast and gateway addresses, then a separator
        ''' row. The outer Try swallows any failure, which can leave the list half filled.
        ''' </summary>
        Protected Sub RecallAllNetworks()
            Try
                W8_Main_Info.NetworkAdaptersPropsList.Items.Clear()
                Dim myAdapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
                For Each adp In myAdapters
                    W8_Main_Info.NetworkAdaptersPropsList.Items.Add("Network Interface: " + adp.Name)
                    Dim properties As IPInterfaceProperties = adp.GetIPProperties()
                    For Each dns In properties.DnsAddresses
                        W8_Main_Info.NetworkAdaptersPropsList.Items.Add(Space(10) & "DNS: " & dns.ToString)
                    Next
                    For Each IP In properties.AnycastAddresses
                        W8_Main_Info.NetworkAdaptersPropsList.Items.Add(Space(10) & "AnyCast: " & IP.Address.ToString)
                    Next
                    For Each IP In properties.MulticastAddresses
                        W8_Main_Info.NetworkAdaptersPropsList.Items.Add(Space(10) & "MultiCast: " & IP.Address.ToString)
                    Next
                    For Each IP In properties.UnicastAddresses
                        W8_Main_Info.NetworkAdaptersPropsList.Items.Add(Space(10) & "UniCast: " & IP.Address.ToString)
                    Next
                    For Each Gate In properties.GatewayAddresses
                        W8_Main_Info.NetworkAdaptersPropsList.Items.Add(Space(10) & "Gateway: " & Gate.Address.ToString)
                    Next
                    W8_Main_Info.NetworkAdaptersPropsList.Items.Add("___________________________________________________")
                Next
                ' Drops the separator after the last adapter. With no adapters the list is empty,
                ' RemoveAt(-1) throws, and the Catch also skips the styling pass.
                W8_Main_Info.NetworkAdaptersPropsList.Items.RemoveAt(W8_Main_Info.NetworkAdaptersPropsList.Items.Count - 1)
                ' Styling is chosen by the row's text: header rows get Verdana 8.25 in silver,
                ' separator rows get dim gray, and indented detail rows get silver in the default
                ' font.
                For Each trg As ListViewItem In W8_Main_Info.NetworkAdaptersPropsList.Items
                    trg.UseItemStyleForSubItems = False
                    If trg.Text.StartsWith("Network Interface: ") AndAlso Not trg.Text.StartsWith("_") Then
                        trg.Font = New Font("Verdana", 8.25F, FontStyle.Regular)
                        trg.ForeColor = Color.Silver
                    ElseIf trg.Text.StartsWith("_") Then
                        trg.ForeColor = Color.DimGray
                    Else
                        trg.ForeColor = Color.Silver
                    End If
                Next
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Partial Protected NotInheritable Class GetAdaptersTrafficDetails

        ''' <summary>
        ''' Creating an instance refreshes NetworkAdaptersTrafficListView and LabelAllTrafficValue
        ''' straight away.
        ''' </summary>
        Public Sub New()
            ListAdapters()
        End Sub

        ''' <summary>
        ''' dlvalue and ulvalue collect the received and sent bytes over every adapter whose IPv4
        ''' statistics can be read. Each such adapter adds five rows: its description, then
        ''' received, sent and combined traffic formatted by NetSizeReadable, then a separator.
        ''' </summary>
        Private Sub ListAdapters()
            Dim dlvalue As Long = 0
            Dim ulvalue As Long = 0
            Dim adpcaption As String = Nothing
            W8_Main_Info.NetworkAdaptersTrafficListView.Items.Clear()
            W8_Main_Info.NetworkAdaptersTrafficListView.Refresh()
            Try
                Dim myAdapters As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
                For Each adp In myAdapters
                    ' The inner Try skips just one adapter whose statistics cannot be read; its
                    ' bytes are not added to the totals.
                    Try
                        Dim myStats As IPv4InterfaceStatistics = adp.GetIPv4Statistics
                        adpcaption = adp.Description
                        Dim downloaded As Long = myStats.BytesReceived
                        Dim uploaded As Long = myStats.BytesSent
                        dlvalue += downloaded
                        ulvalue += uploaded
                        W8_Main_Info.NetworkAdaptersTrafficListView.Items.Add(adpcaption & ":")
                        ' The space counts after each label line up the values: "Received:" plus
                        ' 2, "Sent:" plus 6 and "Traffic:" plus 3 are all 11 characters.
                        W8_Main_Info.NetworkAdaptersTrafficListView.Items.Add(Space(15) & "Received:" & Space(2) & NetSizeReadable(downloaded))
                        W8_Main_Info.NetworkAdaptersTrafficListView.Items.Add(Space(15) & "Sent:" & Space(6) & NetSizeReadable(uploaded))
                        W8_Main_Info.NetworkAdaptersTrafficListView.Items.Add(Space(15) & "Traffic:" & Space(3) & NetSizeReadable(downloaded + uploaded))
                        W8_Main_Info.NetworkAdaptersTrafficListView.Items.Add("___________________________________________________")
                    Catch ex As Exception
                    End Try
                Next
                ' Removes the trailing separator. If no adapter produced rows, this throws, and
                ' the outer Catch leaves LabelAllTrafficValue unchanged.
                W8_Main_Info.NetworkAdaptersTrafficListView.Items.RemoveAt(W8_Main_Info.NetworkAdaptersTrafficListView.Items.Count - 1)
                For Each trg As ListViewItem In W8_Main_Info.NetworkAdaptersTrafficListView.Items
                    trg.UseItemStyleForSubItems = False
                    ' Rows that start with neither a space nor an underscore are the adapter
                    ' description rows.
                    If Not trg.Text.StartsWith(" ") AndAlso Not trg.Text.StartsWith("_") Then
                        trg.Font = New Font("Verdana", 8.25F, FontStyle.Regular)
                        trg.ForeColor = Color.Silver
                    ElseIf trg.Text.StartsWith("_") Then
                        trg.ForeColor = Color.DimGray
                    Else
                        trg.ForeColor = Color.Silver
                    End If
                Next
                W8_Main_Info.LabelAllTrafficValue.Text = NetSizeReadable(dlvalue + ulvalue)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Queries Win32_NetworkAdapter by name and maps NetConnectionStatus codes 0 to 12 to text.
        ''' A code outside that range, no match or a failed query all return Nothing, and if several
        ''' adapters match, the last one wins.
        ''' </summary>
        Private Function GetAdapterStatus(ByRef ntadp As String) As String
            ' Backslashes and single quotes are escaped so the adapter name stays inside the
            ' quoted WQL literal.
            Dim resultstr As String = "Select * from Win32_NetworkAdapter Where Name = '" & Replace(Replace(ntadp, "\", "\\"), "'", "\'") & "'"
            Dim searcher As ManagementObjectSearcher = Nothing
            Dim result As String = Nothing
            Try
                searcher = New ManagementObjectSearcher("root\CIMV2", resultstr)

                Dim strResult As Object
                Dim queryCollection As ManagementObjectCollection = searcher.Get()
                For Each m As ManagementObject In queryCollection
                    strResult = m("NetConnectionStatus")
                    Select Case m("NetConnectionStatus")
                        Case 0
                            result = "Disconnected"
                        Case 1
                            result = "Connecting"
                        Case 2
                            result = "Connected"
                        Case 3
                            result = "Disconnecting"
                        Case 4
                            result = "Hardware not present"
                        Case 5
                            result = "Hardware disabled"
                        Case 6
                            result = "Hardware malfunction"
                        Case 7
                            result = "Media disconnected"
                        Case 8
                            result = "Authenticating"
                        Case 9
                            result = "Authentication succeeded"
                        Case 10
                            result = "Authentication failed"
                        Case 11
                            result = "Invalid address"
                        Case 12
                            result = "Credentials required"
                    End Select
                Next

            Catch generatedExceptionName As Exception
            Finally
                ' The nested Try covers the case where the searcher was never created and is still
                ' Nothing.
                Try
                    searcher.Dispose()
                Catch generatedExceptionName As Exception
                End Try
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Each branch shifts away 10 bits fewer than the unit needs, and the common division by
        ''' 1024 after the branches supplies the rest. For example, 5,242,880 bytes is at least
        ''' &amp;H100000, so it shifts to 5120, divides to 5.0, and ArrangeStringText gives "
        ''' 5.000 MB". The shift drops the low bits, so fractions are limited to steps of 1/1024 of
        ''' the unit.
        ''' </summary>
        Protected Function NetSizeReadable(i As Long) As String
            Dim sign__ As String = (If(i < 0, "-", ""))
            Dim readable__ As Double = (If(i < 0, -i, i))
            Dim [suffix] As String = Nothing

            If i >= &H1000000000000000 Then
                [suffix] = "EB"
                readable__ = i >> 50
            ElseIf i >= &H4000000000000 Then
                [suffix] = "PB"
                readable__ = i >> 40
            ElseIf i >= &H10000000000 Then
                [suffix] = "TB"
                readable__ = i >> 30
            ElseIf i >= TTGB Then
                [suffix] = "GB"
                readable__ = i >> 20
            ElseIf i >= &H100000 Then
                [suffix] = "MB"
                readable__ = i >> 10
            ElseIf i >= &H400 Then
                [suffix] = "KB"
                readable__ = i
            Else
                ' Values below 1024 skip the division and the sign prefix, and are formatted by
                ' ArrangeZeroText with a " B" unit.
                Return [String].Concat(ArrangeZeroText(i), " B")
            End If
            readable__ /= 1024

            Return [String].Concat(sign__, ArrangeStringText(readable__), " ", [suffix])
        End Function

        ''' <summary>
        ''' Adds leading spaces so that numbers of different sizes line up in the list: none at 1024
        ''' or above, one above 100, two above 10, and three otherwise. FormatNumber always gives
        ''' three decimals; if it throws, a custom format string with the same padding is used
        ''' instead.
        ''' </summary>
        Private Function ArrangeStringText(x As Double) As String
            Dim nm_of_ As String
            If x >= 1024 Then
                Try
                    nm_of_ = FormatNumber(x, 3)
                Catch generatedExceptionName As Exception
                    nm_of_ = x.ToString("0.### ")
                End Try
            ElseIf x > 100 Then
                Try
                    nm_of_ = " " + FormatNumber(x, 3)
                Catch generatedExceptionName As Exception
                    nm_of_ = x.ToString(" 0.### ")
                End Try
            ElseIf x > 10 Then
                Try
                    nm_of_ = "  " + FormatNumber(x, 3)
                Catch generatedExceptionName As Exception
                    nm_of_ = x.ToString("  0.### ")
                End Try
            ElseIf x > 0 Then
                Try
                    nm_of_ = "   " + FormatNumber(x, 3)
                Catch generatedExceptionName As Exception
                    nm_of_ = x.ToString("   0.### ")
                End Try
            Else
                Try
                    nm_of_ = "   " + FormatNumber(x, 3)
                Catch generatedExceptionName As Exception
                    nm_of_ = x.ToString("   0.### ")
                End Try
            End If
            Return nm_of_
        End Function
    End Class
#End Region

End Class
End Namespace
