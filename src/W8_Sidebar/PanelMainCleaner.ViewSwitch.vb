' Switches one shared DataGridView between a files view and a registry view, resetting column
' widths, headers and alignment, then either refilling from cached results or starting a new
' search. The files switch hides the registry panel and sets _regStoper to 1, and the registry
' switch shows it and sets it back to 0. Registry loading detaches and reattaches Ctrl_MouseClick
' on the controls reached by GetNextControl, so clicks move focus to PanFilDirCleaner. A new
' registry search runs JunkRegFinder on a background thread while RegSearchTime and
' TimerCheckThruRegistry run on the UI thread, gated by label text.
Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

#Region "/// SET PANEL 14 - RUNS WHEN PAN OPENS ///"

    Private Sub SetDGVforFiles()

        ' The body runs only while the registry panel is visible, so calling this when the files
        ' view is already showing does nothing.
        If PanCleanReg.Visible Then
            _regStoper = 1
            PanCleanReg.Visible = False
            CBxBackUpRegistry.Visible = False

            GTRegFill()

            LabelCleanerTitle.Text = "Directory / Files Cleaner"
            LabelCleanerTitle.Location = New Point(370, 2)
            DGVmCleaner.Rows.Clear()

            ' Columns 1 to 3 are shared with the registry view, which gives them other widths,
            ' headers and alignment, so each switch must set all of them again.
            DGVmCleaner.Columns(1).Width = 545
            DGVmCleaner.Columns(1).HeaderText = "Directory / File   Name"
            DGVmCleaner.Columns(2).HeaderText = "Last Modified"
            DGVmCleaner.Columns(3).Width = 100
            DGVmCleaner.Columns(3).HeaderText = "Size"
            DGVmCleaner.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DGVmCleaner.Update()
            DGVmCleaner.Refresh()

            ' Resets the three order fields to 0 before any rows are refilled.
            sJunkOrder = 0
            sDateOrder = 0
            sNameOrder = 0
            Application.DoEvents()

            ' Cached file results in ResDGV are reused, and only an empty cache starts a new
            ' search through StartSchAllTmp.
            If ResDGV.Count > 0 Then
                ReFillDGVRowsFromList()
            Else
                StartSchAllTmp()
            End If

        End If
    End Sub

    Private Sub SetDGVforRegistry()
        ' Mirror of SetDGVforFiles, guarded the other way, so it acts only when the files view is
        ' showing.
        If Not PanCleanReg.Visible Then
            PanCleanReg.Visible = True
            CBxBackUpRegistry.Visible = True
            LabelCleanerTitle.Text = "Registry Cleaner"
            LabelCleanerTitle.Location = New Point(388, 2)
            LabelCFoundBytes.Text = ""
            RemoveMouseEnterHandlers()
            Application.DoEvents()
            DGVmCleaner.Rows.Clear()

            DGVmCleaner.Columns(1).Width = 420
            DGVmCleaner.Columns(1).HeaderText = "Data Location"
            DGVmCleaner.Columns(2).HeaderText = "Value Name"
            DGVmCleaner.Columns(3).Width = 225
            DGVmCleaner.Columns(3).HeaderText = "Value Data"
            DGVmCleaner.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DGVmCleaner.Update()
            DGVmCleaner.Refresh()

            _regStoper = 0
            LabelCFoundBytes.Text = "  Invalid Registry Keys"
            Application.DoEvents()
            ' A non-empty ReservedRegistryList is shown again as it is, and only an empty one
            ' starts a registry search.
            If ReservedRegistryList.Count > 0 Then
                LoadReservedList()
            Else
                StartToCheckThruRegistry()
            End If
        End If
    End Sub

    Private Function CreateRegistryReserveListLoad() As Boolean
        Try
            ' Removes or adds MouseEnterHandlers depends Visibility
            RemoveMouseEnterHandlers()
            ' Removing before adding keeps Ctrl_MouseClick from stacking on a control. Each
            ' RemoveHandler detaches at most one earlier subscription and does nothing if none
            ' exists.
            RemoveMouseEnterHandlers()
            AddwMouseEnterHandlers()
            Return True

        Catch ex As Exception
            RemoveMouseEnterHandlers()

            Return False
        End Try
    End Function

    Private Sub LoadReservedList()
        Dim passer As Boolean 'Sub Variables
        passer = CreateRegistryReserveListLoad() ' Function Initiated

        If passer Then ' = True
            Try
                ' Populating DataGridView With Reservae list
                For Each row As String() In ReservedRegistryList
                    ' Each stored string array becomes one grid row, and the count label is
                    ' updated after every row.
                    DGVmCleaner.Rows.Add(row)
                    LabelCFoundBytes.Text = DGVmCleaner.Rows.Count.ToString + " Invalid Registry Keys"
                Next

            Catch ex As Exception
                Exit Sub
            Finally
                ' Runs on success and on failure, so the click handlers are detached again once
                ' the list has been loaded.
                RemoveMouseEnterHandlers()
            End Try
        End If
    End Sub

    Private Sub AddwMouseEnterHandlers()
        ' Nothing is attached while this control is hidden, because the whole walk is skipped.
        If Me.Visible = True Then

            ' Walks the child controls in tab order, starting from this control, until
            ' GetNextControl returns Nothing.
            Dim _myCtrl As Control = Me.GetNextControl(Me, True)
            Do Until _myCtrl Is Nothing
                ' The grid is skipped, so its own mouse clicks are not redirected.
                If Not _myCtrl.Name = "DGVmCleaner" Then
                    AddHandler _myCtrl.MouseDown, AddressOf Ctrl_MouseClick
                    AddHandler _myCtrl.MouseDoubleClick, AddressOf Ctrl_MouseClick
                End If
                _myCtrl = Me.GetNextControl(_myCtrl, True)
            Loop
        End If
    End Sub

    Private Sub RemoveMouseEnterHandlers()
        If Me.Visible = True Then
            Dim _myCtrl As Control = Me.GetNextControl(Me, True)
            Do Until _myCtrl Is Nothing
                If Not _myCtrl.Name = "DGVmCleaner" Then
                    RemoveHandler _myCtrl.MouseDown, AddressOf Ctrl_MouseClick
                    RemoveHandler _myCtrl.MouseDoubleClick, AddressOf Ctrl_MouseClick
                End If
                _myCtrl = Me.GetNextControl(_myCtrl, True)
            Loop
        End If
    End Sub

    Private Sub Ctrl_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Controll As Control = CType(sender, Control)
        ' Any mouse-down or double-click on a hooked control moves focus to PanFilDirCleaner.
        PanFilDirCleaner.Select()
    End Sub

#End Region

    Private Function CheckIfSearchJunkRegistryCondition() As Boolean
        ' REGYCln sets LabelCAnalyzeFiles to "Wait...", so this returns False during a search
        ' until that label is changed.
        If LabelSearchReg.Text = "Search" AndAlso Not LabelCAnalyzeFiles.Text = "Wait..." Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub StartToCheckThruRegistry()
        If CheckIfSearchJunkRegistryCondition() Then
            checkerwho = 0
            _regStoper = 0
            LblEntriesFound.Visible = False
            TextBoxSearchReg.Text = ""
            LabelCFoundBytes.Text = " 0 Invalid Registry Keys"
            DGVmCleaner.Rows.Clear()
            ReservedRegistryList.Clear()
            ListOfJunkRegForMain.Clear()
            REGYCln()
        End If
    End Sub

    ' FIND AND LIST REGISTRY JUNK FILES 
    Private Sub REGYCln()
        ReservedRegistryList.Clear()
        ListOfJunkRegForMain.Clear()

        ' The thread is created here but started last, after the stopwatch and the timer are
        ' running. As a background thread, it does not keep the process alive.
        Dim regThred As New System.Threading.Thread(AddressOf JunkRegFinder)
        regThred.IsBackground = True
        regThred.Priority = System.Threading.ThreadPriority.Highest
        If Me.Visible = True Then
            checkerwho = 0
            DGVmCleaner.Rows.Clear()

            RegSearchTime.Reset()
            LblTimRegSrc.Text = "00:00:00:000"
            LblTimRegSrc.Visible = True
            LabelCAnalyzeFiles.Text = "Wait..."
            LabelCAnalyzeFiles.ForeColor = Color.Red

            AddwMouseEnterHandlers()
        ElseIf Me.Visible = False Then
            checkerwho = 1
            RegSearchTime.Reset()
        End If
        Application.DoEvents()
        RegSearchTime.Start()

        TimerCheckThruRegistry.Start()

        regThred.Start()
    End Sub

End Class
End Namespace
