' Backs a sidebar information form: it formats a traffic limit in gigabytes, custom-paints the
' column headers of the network-adapter lists, looks up the public IP address on a
' BackgroundWorker and shows it on the UI thread, and drives the WMI browsing lists. The IP result
' passes through two fields before MEndOfGTIP writes the label: the worker writes _mreturnedIP and
' the completion handler copies it to exPublicIP. Status travels through label text. When
' LabelWait reads "OK", a query has finished and the stop-button timer stops; any other text
' starts it. Each WMI category pairs a combo, a button, a checkbox and a list, and every category
' uses the same stop-then-load sequence.
Imports System.IO
Imports System.Net

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
    Inherits Form


    ''' <summary>
    ''' Treats Form1.LongLimited as bytes and divides by 1024 three times with VB's floating-point
    ''' "/", then formats with up to three decimals and no trailing zeros. Example: 1610612736 gives
    ''' 1.5 and returns "1.5". A zero limit skips the block and returns Nothing, and so does a
    ''' result that is not above zero. Only an exception returns an empty string.
    ''' </summary>
    Friend Function TXTforLimitTB() As String
        Dim strg As String = Nothing
        Dim ss As Double
        Try

            If Not Form1.LongLimited = 0 Then
                Try
                    ss = (Form1.LongLimited / 1024 / 1024 / 1024)
                    If ss > 0 Then
                        strg = ss.ToString("0.###")
                    End If
                Catch ex As Exception
                    strg = ""
                End Try

            End If

        Catch ex As Exception
            strg = ""
        End Try

        Return strg
    End Function


    Private Sub LabelUpdateTraffic_Click(sender As Object, e As EventArgs) Handles LabelUpdateTraffic.Click
        ' Constructing GetAdaptersTrafficDetails is the whole click action; the reference is
        ' dropped at once, so the click's only effect is whatever that constructor does.
        Dim adp As New GetAdaptersTrafficDetails
        adp = Nothing
    End Sub

    Private Sub NetworkAdaptersTrafficListView_MouseEnter(sender As Object, e As EventArgs) Handles NetworkAdaptersTrafficListView.MouseEnter
        ' Taking focus on hover lets wheel scrolling reach this list without a click first; the
        ' properties list below does the same.
        NetworkAdaptersTrafficListView.Focus()
    End Sub

    Private Sub NetworkAdaptersPropsList_MouseEnter(sender As Object, e As EventArgs) Handles NetworkAdaptersPropsList.MouseEnter
        NetworkAdaptersPropsList.Focus()
    End Sub

    Private Sub LabelUpdateTraffic_MouseEnter(sender As Object, e As EventArgs) Handles LabelUpdateTraffic.MouseEnter
        ' Paired with the MouseLeave handler below, which puts the colour back to white.
        LabelUpdateTraffic.ForeColor = Color.Orange
    End Sub

    Private Sub LabelUpdateTraffic_MouseLeave(sender As Object, e As EventArgs) Handles LabelUpdateTraffic.MouseLeave
        LabelUpdateTraffic.ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Paints each column header of the adapter properties list. It fills with _mtbBackColor, draws
    ''' the header text in blue at 122 px and a gray italic "(all adapters)" note at 165 px, then
    ''' draws a one-pixel DimGray rule across the full list width. Fonts, pen and brush are created
    ''' on every repaint and disposed at the end.
    ''' </summary>
    Private Sub NetworkAdaptersPropsList_DrawColumnHeader(sender As Object, e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles NetworkAdaptersPropsList.DrawColumnHeader
        Dim lineY, lMargin As Integer

        Dim gcolor As New System.Drawing.SolidBrush(_mtbBackColor)
        e.Graphics.FillRectangle(gcolor, e.Bounds)

        Dim font = New Font("Verdana", 8.25F, FontStyle.Regular)
        Dim font2 = New Font("Verdana", 8.25F, FontStyle.Italic)
        Dim Italic As String = "(all adapters)"
        Dim p = New Point((e.Bounds.X) + 122, (e.Bounds.Y) + 4)
        Dim p2 = New Point((e.Bounds.X) + 165, (e.Bounds.Y) + 4)
        Dim P2ndL As New Pen(Brushes.DimGray, 1)
        lMargin = Me.NetworkAdaptersPropsList.Width
        ' Bounds.Y + Height - 1 is the header's last pixel row. Example: Y 0 and Height 20 put the
        ' rule on row 19, inside the area just filled.
        lineY = e.Bounds.Y + e.Bounds.Height - 1
        e.Graphics.DrawString(e.Header.Text, font, Brushes.DeepSkyBlue, p)
        e.Graphics.DrawString(Italic, font2, Brushes.Gray, p2)
        e.Graphics.DrawLine(P2ndL, 0, lineY, lMargin, lineY)

        P2ndL.Dispose()
        font.Dispose()
        font2.Dispose()
        gcolor.Dispose()
    End Sub

    Private Sub NetworkAdaptersPropsList_DrawItem(sender As Object, e As System.Windows.Forms.DrawListViewItemEventArgs) Handles NetworkAdaptersPropsList.DrawItem
        ' With owner drawing in use, rows still need a draw decision; DrawDefault = True hands
        ' items and sub-items back to the standard renderer, so only the header looks custom.
        e.DrawDefault = True
    End Sub

    Private Sub NetworkAdaptersPropsList_DrawSubItem(sender As Object, e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles NetworkAdaptersPropsList.DrawSubItem
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Same painting as the properties list header, except the header text starts at 124 px instead
    ''' of 122.
    ''' </summary>
    Private Sub NetworkAdaptersTrafficListView_DrawColumnHeader(sender As Object, e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles NetworkAdaptersTrafficListView.DrawColumnHeader
        Dim lineY, lMargin As Integer

        Dim gcolor As New System.Drawing.SolidBrush(_mtbBackColor)
        e.Graphics.FillRectangle(gcolor, e.Bounds)
        Dim font = New Font("Verdana", 8.25F, FontStyle.Regular)
        Dim font2 = New Font("Verdana", 8.25F, FontStyle.Italic)
        Dim Italic As String = "(all adapters)"
        Dim p = New Point((e.Bounds.X) + 124, (e.Bounds.Y) + 4)
        Dim p2 = New Point((e.Bounds.X) + 165, (e.Bounds.Y) + 4)
        Dim P2ndL As New Pen(Brushes.DimGray, 1)
        lMargin = Me.NetworkAdaptersTrafficListView.Width
        lineY = e.Bounds.Y + e.Bounds.Height - 1
        e.Graphics.DrawString(e.Header.Text, font, Brushes.DeepSkyBlue, p)
        e.Graphics.DrawString(Italic, font2, Brushes.Gray, p2)
        e.Graphics.DrawLine(P2ndL, 0, lineY, lMargin, lineY)

        P2ndL.Dispose()
        font.Dispose()
        font2.Dispose()
        gcolor.Dispose()
    End Sub

    Private Sub NetworkAdaptersTrafficListView_DrawItem(sender As Object, e As System.Windows.Forms.DrawListViewItemEventArgs) Handles NetworkAdaptersTrafficListView.DrawItem
        e.DrawDefault = True
    End Sub

    Private Sub NetworkAdaptersTrafficListView_DrawSubItem(sender As Object, e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles NetworkAdaptersTrafficListView.DrawSubItem
        e.DrawDefault = True
    End Sub

#Region " GET PUBLIC IP "

    ''' <summary>
    ''' Creates, wires and starts the lookup worker only while mbgrGetIP is Nothing, so a later call
    ''' does nothing as long as the field stays set. Handlers are attached once, together with the
    ''' new worker, so repeated calls cannot stack duplicate handlers. The IsBusy test runs on a
    ''' worker that was just created, so it passes here.
    ''' </summary>
    Public Sub mStartGIP()
        If mbgrGetIP Is Nothing Then
            mbgrGetIP = New System.ComponentModel.BackgroundWorker
            AddHandler mbgrGetIP.DoWork,
                       AddressOf Me.mbgrGetIP_DoWork
            AddHandler mbgrGetIP.RunWorkerCompleted,
                       AddressOf Me.mbgrGetIP_RunWorkerCompleted
            mbgrGetIP.WorkerSupportsCancellation = True
            If Not mbgrGetIP.IsBusy Then
                mbgrGetIP.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. Downloads the check page through the system proxy, using the
    ''' current user's default network credentials. The parsed address goes into the shared field
    ''' _mreturnedIP, not e.Result, for the completion handler to read. Exceptions from the request
    ''' and the read are caught and dropped.
    ''' </summary>
    Private Sub mbgrGetIP_DoWork(ByVal sender As Object,
                               ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim headtitle As String = ""
        Dim iipval As String = ""
        Dim myWebClient As WebClient = New WebClient()
        Dim myStream As Stream = Nothing
        Dim url As String = "http://checkip.dyndns.org/"

        Try
            myWebClient.Headers.Add("user-agent", "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; .NET CLR1.0.3705;)")
            Dim webproxy As IWebProxy = WebRequest.GetSystemWebProxy
            webproxy.Credentials = CredentialCache.DefaultNetworkCredentials
            myWebClient.Proxy = webproxy
            Try
                ' A failed request is caught here and leaves myStream as Nothing, so the read
                ' below is skipped and iipval stays empty.
                myStream = myWebClient.OpenRead(url)
            Catch ex As Exception

            End Try

            If Not myStream Is Nothing Then

                Using readme As New StreamReader(myStream)
                    iipval = readme.ReadToEnd
                End Using

            End If

        Catch ex As Exception

        Finally

            ' Parsing sits in Finally so it runs whatever happened above. With an empty or
            ' whitespace body, _mreturnedIP keeps whatever value it already held.
            If Not String.IsNullOrWhiteSpace(iipval) Then
                headtitle = mSetHeadTitleString(iipval)
                _mreturnedIP = headtitle
                iipval = Nothing
            End If

            ' Cleanup runs on success and failure alike: the stream is closed, the proxy is
            ' detached and the client is disposed.
            If Not myStream Is Nothing Then
                myStream.Close()
            End If

            myWebClient.Proxy = Nothing
            url = Nothing
            myWebClient.Dispose()
        End Try

        Return

    End Sub

    Private Sub mbgrGetIP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Copies the worker's result into exPublicIP, which MEndOfGTIP reads, then routes the
        ' label update through AvoidCrossBackThreads.
        exPublicIP = _mreturnedIP
        AvoidCrossBackThreads()
    End Sub

    ''' <summary>
    ''' Runs MEndOfGTIP directly on the UI thread. From any other thread it marshals EndOfGTIPEntry through
    ''' Invoke. All exceptions are swallowed, so a failed update leaves the label unchanged.
    ''' </summary>
    Public Sub AvoidCrossBackThreads()
        Try
            If Me.InvokeRequired Then
                Try

                    Dim action As MethodInvoker = New MethodInvoker(AddressOf EndOfGTIPEntry)
                    Me.Invoke(action)

                Catch ex As Exception

                End Try


            Else
                Try
                    MEndOfGTIP()
                Catch ex As Exception
                End Try

            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Removes the fixed HTML wrapper and returns the text between the first and second colon.
    ''' Example: "&lt;html&gt;...&lt;body&gt;Address: value&lt;/body&gt;&lt;/html&gt;" becomes
    ''' "Address: value", and the split gives " value" with its leading space kept. With no colon,
    ''' index 1 is out of range and the Catch returns an empty string, which MEndOfGTIP then shows
    ''' as "No Internet Access".
    ''' </summary>
    Private Function mSetHeadTitleString(ByVal headtitle As String) As String
        Dim tstring As String = ""
        Try
            tstring = headtitle.Replace("<html><head><title>Current IP Check</title></head><body>", "").Replace("</body></html>", "")
            Return tstring.Split(":"c)(1)
        Catch ex As Exception
            Return ""
        Finally
            tstring = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the string holds visible text and False for Nothing, empty or
    ''' whitespace-only input, the reverse of how the name reads.
    ''' </summary>
    Private Function CheckStringIsNullEmpty(ByVal tksrt As String) As Boolean
        Return Not String.IsNullOrWhiteSpace(tksrt)
    End Function

    ''' <summary>
    ''' Parameterless wrapper so MEndOfGTIP can be wrapped in a MethodInvoker and passed to Invoke.
    ''' </summary>
    Private Sub EndOfGTIPEntry()
        MEndOfGTIP()
    End Sub

    Private Sub MEndOfGTIP()
        ' Nothing, empty and whitespace-only values all show as no connection.
        If Not String.IsNullOrWhiteSpace(exPublicIP) Then
            LabelPublicIPvalue.Text = exPublicIP
        Else
            LabelPublicIPvalue.Text = "No Internet Access"
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Builds the performance panel lazily. A PanelMainPerformance with the page's back colour is
    ''' added only when the tab page holds no controls, so later calls leave an existing panel
    ''' alone. CreateControl asks for the page and its visible children to be created now instead of
    ''' on first display.
    ''' </summary>
    Public Sub TryShowTabPerformance()

        If Me.TabPagePerformance.Controls.Count = 0 Then
            Dim bck As System.Drawing.Bitmap = My.Resources.Resources.background
            pan__performance = New PanelMainPerformance(TabPagePerformance.BackColor)
            TabPagePerformance.Controls.Add(pan__performance)
            TabPagePerformance.CreateControl()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the probe text box into LabelWait, whose TextChanged handler treats "OK" as the
    ''' finished state. Exceptions are dropped, so a failed update leaves the label as it was.
    ''' </summary>
    Public Sub myprobTxTboxTextChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.SyncTxChange(myprobTxTbox.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' txs is passed ByRef but only read, so the caller's variable is never changed.
    ''' </summary>
    Public Sub SyncTxChange(ByRef txs As String)
        LabelWait.Text = txs
    End Sub

    ''' <summary>
    ''' Mirrors the error text box into errLbl through SyncErrorTxChng and drops any exception the
    ''' same way.
    ''' </summary>
    Public Sub errorTxTboxTextChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.SyncErrorTxChng(errorTxTbox.Text)

        Catch ex As Exception

        End Try
    End Sub

    Public Sub SyncErrorTxChng(ByRef txs As String)
        ' "Thread was being aborted." is the standard English message of a ThreadAbortException,
        ' so an aborted query shows as "Request Cancelled", which errLbl_TextChanged then reacts
        ' to. The comparison is exact, so any other wording passes through unchanged.
        If txs = "Thread was being aborted." Then
            errLbl.Text = "Request Cancelled"
        Else
            errLbl.Text = txs
        End If

    End Sub


    ''' <summary>
    ''' forceTimChecker counts ticks since LabelWait last showed something other than "OK".
    ''' LabelWait_TextChanged zeroes it and stops this timer on "OK", and starts the timer on any
    ''' other text. Each tick then calls ShowStopTHRButton.
    ''' </summary>
    Private Sub TimerForceStopTHR_Tick(sender As Object, e As EventArgs) Handles TimerForceStopTHR.Tick
        forceTimChecker += 1
        ShowStopTHRButton()
    End Sub

    Private Sub TimerWatchButtons_Tick(sender As Object, e As EventArgs) Handles TimerWatchButtons.Tick
        ' Each tick hands off to WatchForEnabledButtons; the timer itself holds no state here.
        WatchForEnabledButtons()
    End Sub

    Public Sub LabelWait_TextChanged(sender As Object, e As EventArgs) Handles LabelWait.TextChanged
        ' "OK" is the only completed state; any other text, including an empty one, counts as work
        ' in progress and turns the label orange-red.
        If LabelWait.Text = "OK" Then

            ' EnableComboButtons runs both before and after DoEvents, so the controls are enabled
            ' again after queued messages have been processed.
            EnableComboButtons()
            Application.DoEvents()
            LabelWait.ForeColor = Color.MediumSeaGreen
            EnableComboButtons()
            forceTimChecker = 0
            forceTimChecker = 0
            ButtonStopSearch.Visible = False
            ' Clears the error box only when CheckIfNoThreadRunning returns False and
            ' TryGetWMIdata.newLST holds no items.
            If Not CheckIfNoThreadRunning() Then
                If TryGetWMIdata.newLST.Items.Count = 0 Then
                    errorTxTbox.Text = ""
                    ButtonStopSearch.Visible = False
                End If
            End If
            TimerForceStopTHR.Stop()
        Else
            LabelWait.ForeColor = Color.OrangeRed
            TimerForceStopTHR.Start()
        End If

    End Sub

    Public Sub errLbl_TextChanged(sender As Object, e As EventArgs) Handles errLbl.TextChanged
        ' Re-enables the combos only for a cancellation and only once the stop button is hidden.
        ' Refresh repaints the form at once instead of waiting for the next paint.
        If errLbl.Text = "Request Cancelled" And
         Not ButtonStopSearch.Visible Then
            EnableComboButtons()
            Me.Refresh()
        End If
    End Sub

    Private Sub ButtonStopSearch_Click(sender As Object, e As EventArgs) Handles ButtonStopSearch.Click
        ' Acts only while buttCheck is 0. It sets TryGetWMIdata.tgwmStopper to 1, then disposes
        ' the WMI provider process and stops the clone thread, in that order.
        If buttCheck = 0 Then
            TryGetWMIdata.tgwmStopper = 1
            DisposeWMIProviderProcess()
            StopCloneThreadFormat()
        End If
    End Sub

#Region " NOT POWERED MENU "
    ''' <summary>
    ''' All seven category combos share this sequence. Stop the background thread, continue only
    ''' when CheckIfNoThreadRunning returns False, finish the pending list update and pump messages.
    ''' Then, if an item is selected and CleaningProvizLVWs returns True, set the button caption and
    ''' load the WMI class named "Win32_" plus the item. Example: an item "Processor" queries
    ''' "Win32_Processor". A cleared selection resets the caption to "Select an item" and empties
    ''' the list.
    ''' </summary>
    Private Sub cmbxHardware_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxHardware.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxHardware.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstDisplayHardware) Then
                    Try
                        btnHardware.Text = cmbxHardware.SelectedItem.ToString
                        ClearCombo(cmbxHardware)
                        ' The checkbox's current state goes to InsertInfo, so the same option
                        ' applies to the freshly loaded class. Exceptions from these three calls
                        ' are swallowed.
                        InsertInfo("Win32_" + cmbxHardware.SelectedItem.ToString, lstDisplayHardware, chkHardware.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnHardware.Text = "Select an item"
                lstDisplayHardware.Items.Clear()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checking filters the rows already in the list through RemoveNullValue without a new query.
    ''' Unchecking reloads the class through InsertInfo with False instead of restoring rows
    ''' locally. Unlike the combo handler, this path does not stop the background thread first.
    ''' </summary>
    Private Sub chkHardware_CheckedChanged(sender As Object, e As EventArgs) Handles chkHardware.CheckedChanged
        If chkHardware.Checked Then
            RemoveNullValue(lstDisplayHardware)
        Else
            If cmbxHardware.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxHardware.SelectedItem.ToString, lstDisplayHardware, False)
            Else
                lstDisplayHardware.Items.Clear()
            End If
        End If
    End Sub

    Private Sub btnHardware_Click(sender As Object, e As EventArgs) Handles btnHardware.Click
        ' Hands the paired combo to ExpandCBX; the combo's handler later writes the chosen item
        ' back as this button's caption.
        ExpandCBX(cmbxHardware)
    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstStorage with chkDataStorage's state.
    ''' </summary>
    Private Sub cmbxStorage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxStorage.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxStorage.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstStorage) Then
                    Try
                        btnStorage.Text = cmbxStorage.SelectedItem.ToString
                        ClearCombo(cmbxStorage)
                        InsertInfo("Win32_" + cmbxStorage.SelectedItem.ToString, lstStorage, chkDataStorage.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnStorage.Text = "Select an item"
                lstStorage.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkDataStorage_CheckedChanged(sender As Object, e As EventArgs) Handles chkDataStorage.CheckedChanged
        If chkDataStorage.Checked Then
            RemoveNullValue(lstStorage)
        Else
            If cmbxStorage.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxStorage.SelectedItem.ToString, lstStorage, False)
            Else
                lstStorage.Items.Clear()
            End If
        End If
    End Sub

    Private Sub btnStorage_Click(sender As Object, e As EventArgs) Handles btnStorage.Click
        ExpandCBX(cmbxStorage)
    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstMemory with chkMemory's state.
    ''' </summary>
    Private Sub cmbxMemory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxMemory.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxMemory.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstMemory) Then
                    Try
                        btnMemory.Text = cmbxMemory.SelectedItem.ToString
                        ClearCombo(cmbxMemory)
                        InsertInfo("Win32_" + cmbxMemory.SelectedItem.ToString, lstMemory, chkMemory.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnMemory.Text = "Select an item"
                lstMemory.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkMemory_CheckedChanged(sender As Object, e As EventArgs) Handles chkMemory.CheckedChanged
        If chkMemory.Checked Then
            RemoveNullValue(lstMemory)
        Else
            If cmbxMemory.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxMemory.SelectedItem.ToString, lstMemory, False)
            Else
                lstMemory.Items.Clear()
            End If
        End If
    End Sub

    Private Sub lstMemory_MouseEnter(sender As Object, e As EventArgs) Handles lstMemory.MouseEnter
    End Sub

    Private Sub btnMemory_Click(sender As Object, e As EventArgs) Handles btnMemory.Click
        ExpandCBX(cmbxMemory)
    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstSystemInfo with chkSystemInfo's state.
    ''' </summary>
    Private Sub cmbxSystemInfo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxSystemInfo.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxSystemInfo.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstSystemInfo) Then
                    Try
                        btnSystemInfo.Text = cmbxSystemInfo.SelectedItem.ToString
                        ClearCombo(cmbxSystemInfo)
                        InsertInfo("Win32_" + cmbxSystemInfo.SelectedItem.ToString, lstSystemInfo, chkSystemInfo.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnSystemInfo.Text = "Select an item"
                lstSystemInfo.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkSystemInfo_CheckedChanged(sender As Object, e As EventArgs) Handles chkSystemInfo.CheckedChanged
        If chkSystemInfo.Checked Then
            RemoveNullValue(lstSystemInfo)
        Else
            If cmbxSystemInfo.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxSystemInfo.SelectedItem.ToString, lstSystemInfo, False)
            Else
                lstSystemInfo.Items.Clear()
            End If
        End If
    End Sub

    Private Sub lstSystemInfo_MouseEnter(sender As Object, e As EventArgs) Handles lstSystemInfo.MouseEnter
    End Sub

    Private Sub btnSystemInfo_Click(sender As Object, e As EventArgs) Handles btnSystemInfo.Click
        ExpandCBX(cmbxSystemInfo)

    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstNetwork with chkNetwork's state.
    ''' </summary>
    Private Sub cmbxNetwork_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxNetwork.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxNetwork.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstNetwork) Then
                    Try
                        btnNetwork.Text = cmbxNetwork.SelectedItem.ToString
                        ClearCombo(cmbxNetwork)
                        InsertInfo("Win32_" + cmbxNetwork.SelectedItem.ToString, lstNetwork, chkNetwork.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnNetwork.Text = "Select an item"
                lstNetwork.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles chkNetwork.CheckedChanged
        If chkNetwork.Checked Then
            RemoveNullValue(lstNetwork)
        Else
            If cmbxNetwork.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxNetwork.SelectedItem.ToString, lstNetwork, False)
            Else
                lstNetwork.Items.Clear()

            End If
        End If
    End Sub

    Private Sub lstNetwork_MouseEnter(sender As Object, e As EventArgs) Handles lstNetwork.MouseEnter
        ' Only this category list takes focus on hover; the other category lists have empty
        ' MouseEnter handlers.
        lstNetwork.Select()
    End Sub

    Private Sub btnNetwork_Click(sender As Object, e As EventArgs) Handles btnNetwork.Click
        ExpandCBX(cmbxNetwork)
    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstUserAccount with chkUserAccount's state.
    ''' </summary>
    Private Sub cmbxUserAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxUserAccount.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxUserAccount.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstUserAccount) Then
                    Try
                        btnUserAccount.Text = cmbxUserAccount.SelectedItem.ToString
                        ClearCombo(cmbxUserAccount)
                        InsertInfo("Win32_" + cmbxUserAccount.SelectedItem.ToString, lstUserAccount, chkUserAccount.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnUserAccount.Text = "Select an item"
                lstUserAccount.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkUserAccount_CheckedChanged(sender As Object, e As EventArgs) Handles chkUserAccount.CheckedChanged
        If chkUserAccount.Checked Then
            RemoveNullValue(lstUserAccount)
        Else
            If cmbxUserAccount.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxUserAccount.SelectedItem.ToString, lstUserAccount, False)
            Else
                lstUserAccount.Items.Clear()
            End If
        End If
    End Sub

    Private Sub lstUserAccount_MouseEnter(sender As Object, e As EventArgs) Handles lstUserAccount.MouseEnter
    End Sub

    Private Sub btnUserAccount_Click(sender As Object, e As EventArgs) Handles btnUserAccount.Click
        ExpandCBX(cmbxUserAccount)
    End Sub

    ''' <summary>
    ''' Same flow as the hardware combo, loading into lstDeveloper with chkDeveloper's state.
    ''' </summary>
    Private Sub cmbxDeveloper_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbxDeveloper.SelectedIndexChanged
        StopRunningBkThread()
        If Not CheckIfNoThreadRunning() Then
            EndOfUpdateLst()

            Application.DoEvents()
            If cmbxDeveloper.SelectedIndex >= 0 Then
                If CleaningProvizLVWs(lstDeveloper) Then
                    Try
                        btnDeveloper.Text = cmbxDeveloper.SelectedItem.ToString
                        ClearCombo(cmbxDeveloper)
                        InsertInfo("Win32_" + cmbxDeveloper.SelectedItem.ToString, lstDeveloper, chkDeveloper.Checked)
                    Catch ex As Exception

                    End Try
                End If
            Else
                btnDeveloper.Text = "Select an item"
                lstDeveloper.Items.Clear()
            End If
        End If

    End Sub

    Private Sub chkDeveloper_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeveloper.CheckedChanged
        If chkDeveloper.Checked Then
            RemoveNullValue(lstDeveloper)
        Else
            If cmbxDeveloper.SelectedIndex >= 0 Then
                InsertInfo("Win32_" + cmbxDeveloper.SelectedItem.ToString, lstDeveloper, False)
            Else
                lstDeveloper.Items.Clear()
            End If
        End If
    End Sub

    Private Sub lstDeveloper_MouseEnter(sender As Object, e As EventArgs) Handles lstDeveloper.MouseEnter

    End Sub

    Private Sub btnDeveloper_Click(sender As Object, e As EventArgs) Handles btnDeveloper.Click
        ExpandCBX(cmbxDeveloper)
    End Sub

    ''' <summary>
    ''' One handler paints the headers of all seven category lists. It uses a fixed dark fill (38,
    ''' 40, 42) rather than _mtbBackColor, and draws the header text in MediumSeaGreen at 105 px
    ''' with the list's own font. There is no italic note and no bottom rule. Only the brush is
    ''' created here, so it is the only object disposed.
    ''' </summary>
    Private Sub lstDisplayHardware_DrawColumnHeader(sender As Object, _
                                              e As DrawListViewColumnHeaderEventArgs) Handles lstDisplayHardware.DrawColumnHeader, _
        lstStorage.DrawColumnHeader, lstMemory.DrawColumnHeader, _
        lstNetwork.DrawColumnHeader, lstSystemInfo.DrawColumnHeader, _
        lstUserAccount.DrawColumnHeader, lstDeveloper.DrawColumnHeader
        Dim gcolor As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(38, 40, 42))
        e.Graphics.FillRectangle(gcolor, e.Bounds)
        Dim p = New Point((e.Bounds.X) + 105, (e.Bounds.Y) + 4)
        e.Graphics.DrawString(e.Header.Text, e.Font, Brushes.MediumSeaGreen, p)
        gcolor.Dispose()

    End Sub

    Private Sub lstDisplayHardware_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles lstDisplayHardware.DrawItem, _
        lstStorage.DrawItem, lstMemory.DrawItem, _
        lstNetwork.DrawItem, lstSystemInfo.DrawItem, _
        lstUserAccount.DrawItem, lstDeveloper.DrawItem

        ' Rows of all seven category lists fall back to the default renderer, so only their
        ' headers are custom-painted.
        e.DrawDefault = True
    End Sub

    Private Sub lstDisplayHardware_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles lstDisplayHardware.DrawSubItem, _
        lstStorage.DrawSubItem, lstMemory.DrawSubItem, _
        lstNetwork.DrawSubItem, lstSystemInfo.DrawSubItem, _
        lstUserAccount.DrawSubItem, lstDeveloper.DrawSubItem
        ' Sub-items follow the same default drawing as the rows above.
        e.DrawDefault = True

    End Sub

#End Region


End Class
End Namespace
