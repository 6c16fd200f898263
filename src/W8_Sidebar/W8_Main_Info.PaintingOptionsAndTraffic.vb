' Draws the separator lines on the settings and network pages and keeps display options in step
' between this window's checkboxes or preview bars and the main form (Form1). It also lets the
' borderless window be dragged from its background and builds tab content when a tab is selected.
' Option properties that take an _apply argument always update the local control and the cached
' field, but they pass the value on to Form1 only when _apply is True. The traffic limit uses a
' textbox and a label that acts as a button. The label shows a delete caption when the textbox
' matches the stored limit and a set caption otherwise. A click either writes a new byte limit or
' clears the current one, then saves through PanelsChoice and restarts Form1's refresh.
Imports System.Net.NetworkInformation
Imports System.Threading

Namespace W8_Sidebar
Partial Public Class W8_Main_Info
	Inherits System.Windows.Forms.Form

#Region "FORM PAINTING"
	''' <summary>
	''' Draws a one-pixel separator along the bottom edge. Height - 1 is the last visible pixel row,
	''' because a line at Height would fall outside the panel.
	''' </summary>
	Private Sub PanelNetCard_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelNetCard.Paint
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelNetCard.Width
		Dim lh As Integer = PanelNetCard.Height - 1
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		panpen.Dispose()
	End Sub

	''' <summary>
	''' Draws the bottom separator as in PanelNetCard_Paint, plus a darker divider at a fixed y of
	''' 101, inset 18 pixels from each side.
	''' </summary>
	Private Sub PanelAutoSHTD_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelAutoSHTD.Paint
		Dim dark1 As Color = Color.FromArgb(86, 83, 90)
		Dim lpen As New Pen(dark1, 1)
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelAutoSHTD.Width
		Dim lh As Integer = PanelAutoSHTD.Height - 1
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		Dim l3y As Integer = 101
		e.Graphics.DrawLine(lpen, 18, l3y, lw - 18, l3y)
		panpen.Dispose()
		lpen.Dispose()
	End Sub

	Private Sub PanelStartWith_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelStartWith.Paint
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelStartWith.Width
		Dim lh As Integer = PanelStartWith.Height - 1
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		panpen.Dispose()
	End Sub

	Private Sub PanelSettingsOfVisiblePanels_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelSettingsOfVisiblePanels.Paint
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelSettingsOfVisiblePanels.Width
		Dim lh As Integer = PanelSettingsOfVisiblePanels.Height - 1
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		panpen.Dispose()
	End Sub

	''' <summary>
	''' Draws a vertical divider at a fixed x of 430, from y 9 to y 429 of the tab page.
	''' </summary>
	Private Sub TabPageSettings_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles TabPageSettings.Paint
		Dim kpanpen As New Pen(SettingsPanelsLowerLineColor, 1)
		e.Graphics.DrawLine(kpanpen, 430, 9, 430, 429)
		kpanpen.Dispose()
	End Sub

	''' <summary>
	''' Draws four darker row dividers 38 pixels apart (59, 97, 135, 173), inset 10 pixels from each
	''' side, then the bottom separator. Each paint creates new pens, so both are disposed
	''' afterwards.
	''' </summary>
	Private Sub PanelSetAppearance_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelSetAppearance.Paint
		Dim dark1 As Color = Color.FromArgb(86, 83, 90)
		Dim lpen As New Pen(dark1, 1)
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelSetAppearance.Width
		Dim lh As Integer = PanelSetAppearance.Height - 1
		Dim l1y As Integer = 59
		Dim l2y As Integer = 97
		Dim l3y As Integer = 135
		Dim l4y As Integer = 173
		e.Graphics.DrawLine(lpen, 10, l1y, lw - 10, l1y)
		e.Graphics.DrawLine(lpen, 10, l2y, lw - 10, l2y)
		e.Graphics.DrawLine(lpen, 10, l3y, lw - 10, l3y)
		e.Graphics.DrawLine(lpen, 10, l4y, lw - 10, l4y)
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		panpen.Dispose()
		lpen.Dispose()
	End Sub

	''' <summary>
	''' Uses the same layout as PanelSetAppearance_Paint, but the dividers are 21 pixels apart
	''' starting at y 44 and inset 45 pixels.
	''' </summary>
	Private Sub PanelSettFunctionality_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelSettFunctionality.Paint
		Dim dark1 As Color = Color.FromArgb(86, 83, 90)
		Dim lpen As New Pen(dark1, 1)
		Dim panpen As New Pen(SettingsPanelsLowerLineColor, 1)
		Dim lw As Integer = PanelSettFunctionality.Width
		Dim lh As Integer = PanelSettFunctionality.Height - 1
		Dim l1y As Integer = 44
		Dim l2y As Integer = 65
		Dim l3y As Integer = 86
		Dim l4y As Integer = 107
		e.Graphics.DrawLine(lpen, 45, l1y, lw - 45, l1y)
		e.Graphics.DrawLine(lpen, 45, l2y, lw - 45, l2y)
		e.Graphics.DrawLine(lpen, 45, l3y, lw - 45, l3y)
		e.Graphics.DrawLine(lpen, 45, l4y, lw - 45, l4y)
		e.Graphics.DrawLine(panpen, 0, lh, lw, lh)
		panpen.Dispose()
		lpen.Dispose()
	End Sub

	''' <summary>
	''' Besides the vertical divider shared with the settings page, draws two horizontal lines from
	''' x 460 to x 830 at y 340 and y 410.
	''' </summary>
	Private Sub TabPageNetwork_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles TabPageNetwork.Paint
		Dim kpanpen As New Pen(SettingsPanelsLowerLineColor, 1)
		e.Graphics.DrawLine(kpanpen, 430, 9, 430, 429)
		e.Graphics.DrawLine(kpanpen, 460, 340, 830, 340)
		e.Graphics.DrawLine(kpanpen, 460, 410, 830, 410)
		kpanpen.Dispose()
	End Sub

#End Region

	''' <summary>
	''' This is the Default property, so Me(True) reaches it. The setter always recolours the
	''' preview bar and the cached field, but pushes the colour to Form1 only when _apply is True,
	''' so a colour can be previewed before it is committed. The getter ignores _apply.
	''' </summary>
	Default Friend Property WCPUCoreProgressBarColor(_apply As Boolean) As Color
		Get
			Return __wcpuCoreColor
		End Get
		Set(value As Color)
			SPBarCoreOPT.ProgressBarColor = value
			If _apply Then Form1.CPUCoreProgressBarColor = value
			__wcpuCoreColor = value
		End Set
	End Property

	Friend Property WRamProgressBarFREEColor(_apply As Boolean) As Color
		Get
			Return __wramFREEBarColor
		End Get
		Set(value As Color)
			SPBarRFreeOPT.ProgressBarColor = value
			If _apply Then Form1.RamProgressBarFREEColor = value
			__wramFREEBarColor = value
		End Set
	End Property

	Friend Property WRamUSEDProgressBarColor(_apply As Boolean) As Color
		Get
			Return __wramUSEDBarColor
		End Get
		Set(value As Color)
			SPBarRUsedOPT.ProgressBarColor = value
			If _apply Then Form1.RamUSEDProgressBarColor = value
			__wramUSEDBarColor = value
		End Set
	End Property

	Friend Property WDrivesProgressBarColor(_apply As Boolean) As Color
		Get
			Return __wdrvBarColor
		End Get
		Set(value As Color)
			SPBarDriveOPT.ProgressBarColor = value
			If _apply Then Form1.DrivesProgressBarColor = value
			__wdrvBarColor = value
		End Set
	End Property

	''' <summary>
	''' Keeps the free and used checkboxes mutually exclusive. A box is written only when it differs
	''' from the target. For value True, an unchecked CBXFreeRam becomes checked and a checked
	''' CBXUsedRam becomes unchecked, while boxes already in the right state are left alone.
	''' </summary>
	Friend Property WShowFreeRAM(_apply As Boolean) As Boolean
		Get
			Return __wshow_freeram
		End Get
		Set(value As Boolean)
			If CBXFreeRam.Checked = Not value Then CBXFreeRam.Checked = value
			If CBXUsedRam.Checked = value Then CBXUsedRam.Checked = Not value
			If _apply Then Form1.ShowFreeRAM = value
			__wshow_freeram = value
		End Set
	End Property

	''' <summary>
	''' Uses the same exclusive-checkbox pattern as WShowFreeRAM, with Fahrenheit against Celsius.
	''' </summary>
	Friend Property WShowFahrenheit(_apply As Boolean) As Boolean
		Get
			Return _wshowFahrenheit
		End Get
		Set(value As Boolean)
			If CBXTempFahrenheit.Checked = Not value Then CBXTempFahrenheit.Checked = value
			If CBXTempCelsius.Checked = value Then CBXTempCelsius.Checked = Not value
			If _apply Then Form1.ShowFahrenheit = value
			_wshowFahrenheit = value
		End Set
	End Property

	Friend Property WShowDrivesUsedSpace(_apply As Boolean) As Boolean
		Get
			Return _wshowusedspace
		End Get
		Set(value As Boolean)
			If CBXDriveUsedSpace.Checked = Not value Then CBXDriveUsedSpace.Checked = value
			If CBXDriveFreeSpace.Checked = value Then CBXDriveFreeSpace.Checked = Not value
			If _apply Then Form1.ShowDrivesUsedSpace = value
			_wshowusedspace = value
		End Set
	End Property

	''' <summary>
	''' There is no backing field, so the checkbox itself holds the state. The same is true of each
	''' wShow...Panel property below.
	''' </summary>
	Public Property wShowDrivesPanel() As Boolean
		Get

			Return CBxShowDrivesPanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowDrivesPanel.CheckState = CheckState.Checked
			If value = False Then CBxShowDrivesPanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	Public Property wShowNetPanel() As Boolean
		Get

			Return CBxShowNetPanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowNetPanel.CheckState = CheckState.Checked
			If value = False Then CBxShowNetPanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	Public Property wShowAutoShutDownPanel() As Boolean
		Get

			Return CBxShowAutoShutDownPanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowAutoShutDownPanel.CheckState = CheckState.Checked
			If value = False Then CBxShowAutoShutDownPanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	Public Property wShowReminderPanel() As Boolean
		Get

			Return CBxShowReminderPanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowReminderPanel.CheckState = CheckState.Checked
			If value = False Then CBxShowReminderPanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	Public Property wShowPerformancePanel() As Boolean
		Get

			Return CBxShowPerformancePanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowPerformancePanel.CheckState = CheckState.Checked
			If value = False Then CBxShowPerformancePanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	Public Property wShowTemperaturesPanel() As Boolean
		Get

			Return CBxShowTemperaturesPanel.Checked

		End Get
		Set(value As Boolean)

			If value Then CBxShowTemperaturesPanel.CheckState = CheckState.Checked
			If value = False Then CBxShowTemperaturesPanel.CheckState = CheckState.Unchecked

		End Set
	End Property

	''' <summary>
	''' An empty combobox is filled directly, while a filled one is cleared first so entries are not
	''' duplicated. Errors during the refill are swallowed, and the list is stored either way.
	''' </summary>
	Public Property myNetAdaptersCollection() As List(Of String)
		Get

			Return _nadapterList

		End Get
		Set(value As List(Of String))

			If CBoxSettingsNetAdap.Items.Count = 0 Then
				CBoxSettingsNetAdap.Items.AddRange(value.ToArray)
			Else
				Try
					CBoxSettingsNetAdap.Items.Clear()
					CBoxSettingsNetAdap.Items.AddRange(value.ToArray)
				Catch ex As Exception

				End Try
			End If
			_nadapterList = value

		End Set
	End Property

	''' <summary>
	''' When no entry matches, FindStringExact returns -1, which clears the selection and empties
	''' the button text. A blank value or an empty combobox skips the selection, but the value is
	''' stored in every case.
	''' </summary>
	Public Property UserNetAdapterSettings() As String
		Get

			Return __userNetAdapterSettings

		End Get
		Set(value As String)

			If Not String.IsNullOrWhiteSpace(value) Then

				If CBoxSettingsNetAdap.Items.Count > 0 Then

					Try
						CBoxSettingsNetAdap.SelectedIndex = CBoxSettingsNetAdap.FindStringExact(value)
						ButtonSettNetAdapter.Text = CBoxSettingsNetAdap.SelectedItem
					Catch ex As Exception

					End Try

				End If

			End If

			__userNetAdapterSettings = value

		End Set
	End Property

	''' <summary>
	''' The setter reads value.Description before storing, so Nothing throws and the previous
	''' adapter stays in place.
	''' </summary>
	Public Property mySelectedNetAdapter() As NetworkInterface
		Get
			Return _mselAdapter
		End Get
		Set(value As NetworkInterface)
			mSetWInfoCbxSelectedItem(value.Description)
			_mselAdapter = value
		End Set
	End Property

	''' <summary>
	''' Each set pushes the flag to Form1 and to the checkbox. Setting Checked from code does not
	''' raise Click, so CbxShowTraffic_Click does not call back into this setter.
	''' </summary>
	Friend Property nShowTraffic() As Boolean
		Get
			Return n__show_traffic
		End Get
		Set(value As Boolean)
			Form1.ShowTraffic = value
			CbxShowTraffic.Checked = value
			n__show_traffic = value
		End Set
	End Property

	''' <summary>
	''' Holds the limit as a byte count in text form (from ConvertLimitToLong) and forwards it to
	''' Form1. An empty string means no limit.
	''' </summary>
	Friend Property nWarnTraffic() As String
		Get
			Return __nwarntraffic
		End Get
		Set(value As String)
			Form1.TrafficLimit = value
			__nwarntraffic = value
		End Set
	End Property

	''' <summary>
	''' The textbox is written before the field, so a TextChanged raised by that write still sees
	''' the previous stored value.
	''' </summary>
	Friend Property nTrafficValue() As String
		Get
			Return __nvaluetraffic
		End Get
		Set(value As String)
			TbxTrafficValue.Text = value
			__nvaluetraffic = value
		End Set
	End Property

	Friend Property nLimitedAdapter() As String
		Get
			Return __xnlimitedadapter
		End Get
		Set(value As String)
			__xnlimitedadapter = value
		End Set
	End Property

	Friend ReadOnly Property IsSameTextVal() As Boolean
		Get
			Return TbxTrafficValue.Text = nTrafficValue
		End Get
	End Property

	''' <summary>
	''' Reading this property changes the refresh controls to match Form1.refresh__usrSettings. For
	''' 15, the box is checked and reads "Refresh Desktop every 15 minutes". A value outside the
	''' NumericUpDown's range throws on the Value assignment before anything else changes, and the
	''' result is False.
	''' </summary>
	Public ReadOnly Property DesktopRefresher() As Boolean
		Get
			Dim refreshOn As Boolean
			If Form1.refresh__usrSettings <> 0 Then
				Try
					NumUpDownSetRefresh.Value = Form1.refresh__usrSettings
					CkBoxSettRefresh.CheckState = CheckState.Checked
					CkBoxSettRefresh.Text = "Refresh Desktop every " & Form1.refresh__usrSettings.ToString() & " minutes"
					refreshOn = True
				Catch ex As Exception
					refreshOn = False
				End Try
			Else
				CkBoxSettRefresh.CheckState = CheckState.Unchecked
				CkBoxSettRefresh.Text = "Refresh Desktop every 00 minutes"
				refreshOn = False
			End If
			Return refreshOn
		End Get
	End Property

	''' <summary>
	''' Non-client double-clicks return before the base handler, so they get no default handling.
	''' </summary>
	Protected Overrides Sub WndProc(ByRef m As Message)
		If m.Msg = WM_NCLBUTTONDBLCLK Then
			Return
		End If
		If m.Msg = WM_NCHITTEST Then
			If m.Result = New IntPtr(HTCLIENT) Then m.Result = New IntPtr(HTCAPTION)
		End If
		MyBase.WndProc(m)
	End Sub

	''' <summary>
	''' Draws the tooltip with a white fill, a border and centred single-line text. HotkeyPrefix
	''' None shows '&amp;' as a literal character. The Finally block disposes the brushes and the
	''' format even if drawing throws.
	''' </summary>
	Private Sub ToolTipMinfo_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ToolTipMinfo.Draw
		Dim backBrush As New SolidBrush(Color.White)
		Dim tipFormat As StringFormat
		Dim textBrush As New SolidBrush(Color.Black)
		e.Graphics.FillRectangle(backBrush, e.Bounds)
		e.DrawBorder()
		tipFormat = New StringFormat()
		Try
			tipFormat.Alignment = StringAlignment.Center
			tipFormat.LineAlignment = StringAlignment.Center
			tipFormat.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
			tipFormat.FormatFlags = StringFormatFlags.NoWrap
			Using tipFont As New Font("Tahoma", 8.25F)
				e.Graphics.DrawString(e.ToolTipText, tipFont, textBrush, e.Bounds, tipFormat)
			End Using
		Catch ex As Exception
		Finally
			tipFormat.Dispose()
			backBrush.Dispose()
			textBrush.Dispose()
		End Try
	End Sub

	Private Sub LabelClose_Click(sender As Object, e As EventArgs) Handles LabelClose.Click
		If pan__cleaner IsNot Nothing Then
			pan__cleaner.Dispose()
			pan__cleaner = Nothing
		End If
		myBaseClosing()
		Me.Dispose()
		Me.Close()
	End Sub

	Private Sub W8_Main_Info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		AddingFormHandlers()
	End Sub

	''' <summary>
	''' Hooks the drag handler on the form, a few named controls, each tab page, panels placed
	''' directly on a page, and panels one level inside those. Deeper panels and non-panel controls
	''' keep their normal mouse behaviour.
	''' </summary>
	Private Sub AddingFormHandlers()
		AddHandler Me.MouseDown, AddressOf FormControls_MouseDown
		AddHandler MyBaseTransparentControl.MouseDown, AddressOf FormControls_MouseDown
		AddHandler TabMainInfo.MouseDown, AddressOf FormControls_MouseDown
		AddHandler TskTransparentDimmer.MouseDown, AddressOf FormControls_MouseDown
		For Each tabPg As TabPage In TabMainInfo.TabPages
			AddHandler tabPg.MouseDown, AddressOf FormControls_MouseDown
			For Each ctrl As Control In tabPg.Controls
				If TypeOf ctrl Is Panel Then
					AddHandler CType(ctrl, Panel).MouseDown, AddressOf FormControls_MouseDown
					For Each subCtrl As Control In ctrl.Controls
						If TypeOf subCtrl Is Panel Then AddHandler CType(subCtrl, Panel).MouseDown, AddressOf FormControls_MouseDown
					Next
				End If
			Next
		Next
	End Sub

	''' <summary>
	''' Releases the capture that the clicked control took, then sends WM_NCLBUTTONDOWN with
	''' HTCAPTION, so Windows moves the form as if its caption were dragged. Any mouse button starts
	''' the move.
	''' </summary>
	Private Sub FormControls_MouseDown(sender As Object, e As MouseEventArgs)
		Try
			NativeMethods.ReleaseCapture()
			NativeMethods.SendMessage(Me.Handle, WM_NCLBUTTONDOWN, New IntPtr(HTCAPTION), IntPtr.Zero)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub TabMainInfo_Selected(sender As Object, e As TabControlEventArgs) Handles TabMainInfo.Selected
		ChangingTabMainInfoSelectedTab()
	End Sub

	''' <summary>
	''' Dispatches on the tab's Name, so a tab page whose name is not listed gets no loader.
	''' _firstShow is set after every selection.
	''' </summary>
	Private Sub ChangingTabMainInfoSelectedTab()
		Select Case TabMainInfo.SelectedTab.Name
			Case "TabPageCleaner"
				TryShowTabCleaner()
			Case "TabPageSearcher"
				TryShowTabSearcher()
			Case "TabPageNetwork"
				LaunchTabPageNetTraffic()
			Case "TabPagePerformance"
				TryShowTabPerformance()
			Case "TabPageSysInfos"
				LaunchSysInfos()
			Case "TabPageReminder"
				ShowReminderTasks()
			Case "TabPageSettings"
				SetPanViewOptCBXvalues()
			Case "TabPageAbout"
				ShowOldNewVersionTabPage()
		End Select
		_firstShow = True
	End Sub

	''' <summary>
	''' Removing the handler before adding it keeps a single subscription however often the tab is
	''' revisited. The texts are set after hooking so that any change reaches the handlers before
	''' MySysInfos.Main runs.
	''' </summary>
	Private Sub LaunchSysInfos()
		RemoveHandler myprobTxTbox.TextChanged, AddressOf myprobTxTboxTextChange
		AddHandler myprobTxTbox.TextChanged, AddressOf myprobTxTboxTextChange
		myprobTxTbox.Text = "OK"
		RemoveHandler errorTxTbox.TextChanged, AddressOf errorTxTboxTextChange
		AddHandler errorTxTbox.TextChanged, AddressOf errorTxTboxTextChange
		errorTxTbox.Text = ""
		MySysInfos.Main()
	End Sub

	''' <summary>
	''' Setting SelectedTab raises Selected only when the tab actually changes. The explicit call
	''' makes sure the loader runs even when the page was already selected.
	''' </summary>
	Public Sub MeShowTabPageSysInfos(tab__PageName As String)
		TabMainInfo.SelectedTab = TabMainInfo.TabPages(tab__PageName)
		ChangingTabMainInfoSelectedTab()
		Me.Show()
	End Sub

	''' <summary>
	''' Invoke runs the selection on the UI thread and blocks the caller until it finishes.
	''' </summary>
	Private Sub StartWaitForPage(stab__PageName As String)
		If Me.InvokeRequired Then
			Me.Invoke(New tmi_Sel(Sub() EndWaitLaunchPage(stab__PageName)))
		Else
			EndWaitLaunchPage(stab__PageName)
		End If
	End Sub

	Private Sub EndWaitLaunchPage(ktab__PageName As String)
		TabMainInfo.SelectedTab = TabMainInfo.TabPages(ktab__PageName)
	End Sub

	''' <summary>
	''' An empty Controls collection marks a page that has not been built yet, so the panel is
	''' created only once. CreateControl forces the handles to exist right away.
	''' </summary>
	Public Sub TryShowTabCleaner()
		If TabPageCleaner.Controls.Count = 0 Then
			pan__cleaner = New PanelMainCleaner(TabPageCleaner.BackColor)
			TabPageCleaner.Controls.Add(pan__cleaner)
			TabPageCleaner.CreateControl()
		End If
	End Sub

	Public Sub TryShowTabSearcher()
		If TabPageSearcher.Controls.Count = 0 Then
			pan__searcher = New PanelMainSearcher(TabPageSearcher.BackColor)
			TabPageSearcher.Controls.Add(pan__searcher)
			TabPageSearcher.CreateControl()
		End If
	End Sub

	''' <summary>
	''' Returns the delete caption while the textbox still equals the stored limit, and the set
	''' caption otherwise.
	''' </summary>
	Private Function SetTBXLIMITEDTEXT() As String
		If IsSameTextVal Then
			Return __ISREADY_FOR_DELETION
		Else
			Return __ISREADY_TOSET
		End If
	End Function

	''' <summary>
	''' Acts only when a limit is stored. An emptied box is refilled with that limit, which puts the
	''' label back into delete mode.
	''' </summary>
	Private Sub TbxTrafficValue_LostFocus(sender As Object, e As EventArgs) Handles TbxTrafficValue.LostFocus
		If String.IsNullOrWhiteSpace(nTrafficValue) Then Return
		If String.IsNullOrWhiteSpace(TbxTrafficValue.Text) Then
			TbxTrafficValue.Text = nTrafficValue
			LblSetLimitTrafffic.Text = SetTBXLIMITEDTEXT()
		End If
	End Sub

	''' <summary>
	''' With no stored limit, the label is left alone. Otherwise an empty box shows the set caption,
	''' and other text shows delete only when it matches the stored limit.
	''' </summary>
	Private Sub TbxTrafficValue_TextChanged(sender As Object, e As EventArgs) Handles TbxTrafficValue.TextChanged
		If String.IsNullOrWhiteSpace(nTrafficValue) Then Return
		If Not String.IsNullOrWhiteSpace(TbxTrafficValue.Text) Then
			LblSetLimitTrafffic.Text = SetTBXLIMITEDTEXT()
		Else
			LblSetLimitTrafffic.Text = __ISREADY_TOSET
		End If
	End Sub

	''' <summary>
	''' Multiplies the typed amount by TTGB and accepts it only if the result is at least this
	''' month's traffic plus __ADDPRESERVE. Convert.ToInt64 rounds half to even. Text such as
	''' "1.2.3", which KeyPress lets through, fails CDec, and that failure or an overflow returns
	''' False.
	''' </summary>
	Private Function CheckIfLimitIsBigger() As Boolean
		Try
			Dim currentTraffic, limitBytes As Long
			Dim limitValue As Decimal = CDec(TbxTrafficValue.Text)
			limitBytes = Convert.ToInt64(limitValue * TTGB)
			currentTraffic = Form1.net__PNLK.AdapterMonthlyTraffic + __ADDPRESERVE
			Return limitBytes >= currentTraffic
		Catch ex As Exception
			Return False
		End Try
	End Function

	Private Function CheckIsNumeric() As Boolean
		Return IsNumeric(TbxTrafficValue.Text)
	End Function

	''' <summary>
	''' Compares Form1's adapter name with the Description of the adapter chosen here. If no adapter
	''' is chosen, the exception is caught and the result is False.
	''' </summary>
	Private Function VerifyActualAdapter() As Boolean
		Try
			Return Form1.selected__NtwAdapter = mySelectedNetAdapter.Description
		Catch ex As Exception
			Return False
		End Try
	End Function

	Private Function CheckIfRealTraffic() As Boolean
		Return CheckIsNumeric() AndAlso VerifyActualAdapter()
	End Function

	Private Function IsGoodToDelete() As Boolean
		Return IsSameTextVal AndAlso LblSetLimitTrafffic.Text = __ISREADY_FOR_DELETION
	End Function

	''' <summary>
	''' Accepts digits, control keys such as Backspace, and '.'. Any other key is discarded by
	''' setting Handled.
	''' </summary>
	Private Sub TbxTrafficValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TbxTrafficValue.KeyPress
		If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not (CStr(e.KeyChar) = ".") Then e.Handled = True
	End Sub

	Private Sub CbxShowTraffic_Click(sender As Object, e As EventArgs) Handles CbxShowTraffic.Click
		nShowTraffic = CbxShowTraffic.Checked
	End Sub

	Private Sub LblSetLimitTrafffic_Click(sender As Object, e As EventArgs) Handles LblSetLimitTrafffic.Click
		If Not String.IsNullOrWhiteSpace(TbxTrafficValue.Text) Then SetTrafficLimit()
	End Sub

	Private Sub SetTrafficLimit()
		If IsGoodToDelete() Then
			DeleteSelectedLimit()
		Else
			SendTrafficLimitToWritter()
		End If
	End Sub

	''' <summary>
	''' Does the same conversion as CheckIfLimitIsBigger but returns the byte count as text, or an
	''' empty string on any failure.
	''' </summary>
	Private Function ConvertLimitToLong() As String
		Try
			Dim limitBytes As Long
			Dim limitValue As Decimal = CDec(TbxTrafficValue.Text)
			limitBytes = Convert.ToInt64(limitValue * TTGB)
			Return limitBytes.ToString()
		Catch ex As Exception
			Return ""
		End Try
	End Function

	''' <summary>
	''' Does nothing when the limit is below current traffic plus the margin. Otherwise it stores
	''' the byte limit and the adapter, and keeps the label disabled during the write. WriteTheLimit
	''' resets the label to the set caption, and the last line switches it back to delete when the
	''' box matches a non-empty stored limit.
	''' </summary>
	Private Sub SendTrafficLimitToWritter()
		If CheckIfLimitIsBigger() Then
			nWarnTraffic = ConvertLimitToLong()
			nLimitedAdapter = Form1.selected__NtwAdapter
			LblSetLimitTrafffic.Enabled = False
			Thread.Sleep(200)
			WriteTheLimit()
			If IsSameTextVal AndAlso Not String.IsNullOrWhiteSpace(nTrafficValue) Then LblSetLimitTrafffic.Text = __ISREADY_FOR_DELETION
		End If
	End Sub

	''' <summary>
	''' The textbox is cleared before nTrafficValue, so its TextChanged still sees a stored limit
	''' and shows the set caption. Clearing the stored value first would make that handler return
	''' early.
	''' </summary>
	Private Sub DeleteSelectedLimit()
		If IsSameTextVal AndAlso LblSetLimitTrafffic.Text = __ISREADY_FOR_DELETION Then
			nWarnTraffic = ""
			Form1.IsNetTrafficLimited = False
			Form1.__reallongLimit = 0L
			Form1.TrafficLimit = ""
			LblSetLimitTrafffic.Enabled = False
			Thread.Sleep(200)
			TbxTrafficValue.Text = ""
			nTrafficValue = ""
			WriteTheLimit()
		End If
	End Sub

	''' <summary>
	''' Saves through PanelsChoice, then re-enables the label with the set caption and restarts
	''' Form1's rolling refresh. The pauses block the calling thread.
	''' </summary>
	Private Sub WriteTheLimit()
		Dim panelsWriter As New PanelsChoice()
		panelsWriter.WriteVisiblePanelsOption()
		panelsWriter = Nothing
		Thread.Sleep(500)
		LblSetLimitTrafffic.Enabled = True
		LblSetLimitTrafffic.Text = __ISREADY_TOSET
		Form1.StartRollRefresh()
	End Sub

	''' <summary>
	''' Sets the list backgrounds to match the tab, constructs the two detail objects without
	''' keeping them, and applies Explorer theming to both lists, ignoring theming errors.
	''' </summary>
	Public Sub LaunchTabPageNetTraffic()
		NetworkAdaptersPropsList.BackColor = TabPageNetwork.BackColor
		NetworkAdaptersTrafficListView.BackColor = TabPageNetwork.BackColor
		Dim trafficDetails As GetAdaptersTrafficDetails
		Dim propsDetails As New GetAdaptersPropertiesDetails()
		propsDetails = Nothing
		trafficDetails = New GetAdaptersTrafficDetails()
		trafficDetails = Nothing
		Try
			NativeMethods.SetWindowTheme(NetworkAdaptersPropsList.Handle, "explorer", Nothing)
			NativeMethods.SetWindowTheme(NetworkAdaptersTrafficListView.Handle, "explorer", Nothing)
		Catch ex As Exception
		End Try
		nShowTraffic = Form1.ShowTraffic
		' Clearing and then reloading raises TextChanged twice. The setter writes the textbox
		' before the field, so the handler sees no stored limit both times and returns. That is
		' why the next statement sets the delete caption itself.
		nTrafficValue = ""
		nTrafficValue = TXTforLimitTB()
		If IsSameTextVal AndAlso Not String.IsNullOrWhiteSpace(nTrafficValue) Then LblSetLimitTrafffic.Text = __ISREADY_FOR_DELETION
		mStartGIP()
	End Sub

End Class
End Namespace
