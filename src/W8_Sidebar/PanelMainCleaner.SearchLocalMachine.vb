' Searches a registry key tree for a piece of text and adds each hit as a row in the DGVmCleaner
' grid. It also counts finished searches so the registry search can be closed out once the count
' reaches four. SeaRegLMCH walks up to nine levels below the key it is given, matching key names,
' value names and value data, and hands every match to Add through DGVmCleaner.Invoke. When the
' walk ends, it queues ReportHKLMSearchDone on the thread pool, which invokes CountHKLMSearchDone
' on the UI thread. Each Count...SearchDone adds one to FIXFIN, and FinishRegistrySearchIfAllDone
' finishes the search at four. The rest of the file stops workers when the panel is hidden,
' empties lists before disposal and starts a registry backup when the grid has rows.
Imports System.Threading
Imports Microsoft.Win32

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Walks clase depth-first. Its children are level one, and the deepest loop reads the values
    ''' of level-nine keys but never lists their subkeys, so nothing further down is seen. Every key
    ''' below clase is opened from clase by its joined relative path, not from its parent's handle.
    ''' Only the registry side is lowered before Contains, so TTX must already be lowercase to match
    ''' names such as "Run". Each hit becomes a row of (short hive name\path, value name, data),
    ''' with empty strings for the parts that did not match.
    ''' </summary>
    Private Sub SeaRegLMCH(clase As RegistryKey, TTX As String)
        ' One reusable handle per depth, CurSubKey for level one through
        ' ICurSubSubSubSubSubSubSubSubSubKey for level nine. Each handle is closed before the next
        ' sibling at that depth is opened, and whatever is left is closed after the walk.
        Dim CurSubKey As RegistryKey = Nothing
        Dim CurSubSubKey As RegistryKey = Nothing
        Dim BCurSubSubSubKey As RegistryKey = Nothing
        Dim DCurSubSubSubSubKey As RegistryKey = Nothing
        Dim ECurSubSubSubSubSubKey As RegistryKey = Nothing
        Dim GCurSubSubSubSubSubSubKey As RegistryKey = Nothing
        Dim FCurSubSubSubSubSubSubSubKey As RegistryKey = Nothing
        Dim HCurSubSubSubSubSubSubSubSubKey As RegistryKey = Nothing
        Dim ICurSubSubSubSubSubSubSubSubSubKey As RegistryKey = Nothing
        Dim TextToSearch As String = TTX
        Try
            ' A failure outside the per-key Try ends the whole walk in the outermost Catch. For
            ' example, a TTX of Nothing makes Contains throw on the first name. Completion is
            ' still reported at the end of the method.
            For Each subKeyName In clase.GetSubKeyNames
                ' Key-name hit: the row carries the key path only, with no value name and no data.
                If subKeyName.ToLower.Contains(TextToSearch) Then
                    ' Invoke runs Add on the thread that owns the grid and blocks this thread
                    ' until the row is added, so rows arrive in walk order. The path prefix is
                    ' LMReturnShortHiveLM applied to clase's full name.
                    DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & subKeyName, String.Empty, String.Empty})
                End If
                Try
                    If CurSubKey IsNot Nothing Then CurSubKey.Close()
                    ' Opened read-only. A key that has vanished comes back as Nothing, and
                    ' GetValueNames below then throws into the inner Catch. A refused open throws
                    ' into the Catch that ends this iteration, and the walk moves on to the next
                    ' sibling.
                    CurSubKey = clase.OpenSubKey(subKeyName, False)
                    Try
                        For Each subValueName In CurSubKey.GetValueNames
                            ' A single value can produce two rows. With text "run", a value named
                            ' "runpath" holding "c:\run\a.exe" gets one row for its name, with
                            ' data left empty, and one row for its data.
                            If subValueName.ToLower.Contains(TextToSearch) Then
                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & subKeyName, subValueName, String.Empty})
                            End If
                            ' GetValue returns an object. Binary and multi-string values are
                            ' searched as their contents' text. DWORD and QWORD values are matched
                            ' as decimal text, e.g. 16 as "16". A value deleted after GetValueNames
                            ' comes back as Nothing, and ToString then throws into the Catch below.
                            Dim CurSubValue As String = RegistryDataText(CurSubKey.GetValue(subValueName))
                            ' Only the comparison uses the lowered copy; the row receives the data
                            ' text in its original case.
                            If CurSubValue.ToLower.Contains(TextToSearch) Then
                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & subKeyName, subValueName, CurSubValue})
                            End If
                        Next
                    Catch ex As Exception
                        ' This Continue For belongs to the For Each over subKeyName, because the
                        ' value loop sits inside the Try. One failing value therefore skips the
                        ' rest of this key's values and its whole subtree.
                        Continue For
                    End Try
                    ' A key with no subkeys is closed here. GetSubKeyNames on the closed handle
                    ' then throws, the Catch at the end of this iteration takes it, and the walk
                    ' goes on with the next sibling. The second Close at the top of the next
                    ' iteration has no further effect.
                    If CurSubKey.SubKeyCount = 0 Then CurSubKey.Close()

                    ' Level two: child names are listed from CurSubKey, but each child is opened
                    ' from clase using the joined path.
                    For Each subSubKeyName In CurSubKey.GetSubKeyNames
                        ' For example, subKeyName "Software" and subSubKeyName "Classes" give
                        ' "Software\Classes". The row path is the short hive name, a backslash,
                        ' then this joined path.
                        Dim XCurSubKey As String = subKeyName & "\" & subSubKeyName
                        If subSubKeyName.ToLower.Contains(TextToSearch) Then
                            DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & XCurSubKey, String.Empty, String.Empty})
                        End If
                        Try
                            If CurSubSubKey IsNot Nothing Then CurSubSubKey.Close()
                            ' Same steps as level one: close the handle left from the previous
                            ' sibling at this depth, then open read-only by the relative path.
                            CurSubSubKey = clase.OpenSubKey(XCurSubKey, False)
                            Try
                                For Each subValueName In CurSubSubKey.GetValueNames
                                    If subValueName.ToLower.Contains(TextToSearch) Then
                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & XCurSubKey, subValueName, String.Empty})
                                    End If
                                    Dim CurSubValue As String = RegistryDataText(CurSubSubKey.GetValue(subValueName))
                                    If CurSubValue.ToLower.Contains(TextToSearch) Then
                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & XCurSubKey, subValueName, CurSubValue})
                                    End If
                                Next
                            Catch ex As Exception
                                ' Continues the loop over subSubKeyName, so this key's remaining
                                ' values and subkeys are skipped while its siblings are still
                                ' searched.
                                Continue For
                            End Try
                            ' As at level one, a key with no subkeys is closed, and its empty
                            ' subkey listing ends in the Catch below.
                            If CurSubSubKey.SubKeyCount = 0 Then CurSubSubKey.Close()

                            ' Level three. Every deeper level repeats these steps with the path
                            ' one segment longer and its own handle variable.
                            For Each BsubSubSubKeyName In CurSubSubKey.GetSubKeyNames
                                ' At this depth the path has three segments, such as
                                ' "Software\Classes\Folder".
                                Dim BCurSubKey As String = XCurSubKey & "\" & BsubSubSubKeyName
                                If BsubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                    DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & BCurSubKey, String.Empty, String.Empty})
                                End If
                                Try
                                    If BCurSubSubSubKey IsNot Nothing Then BCurSubSubSubKey.Close()
                                    BCurSubSubSubKey = clase.OpenSubKey(BCurSubKey, False)
                                    Try
                                        For Each subValueName In BCurSubSubSubKey.GetValueNames
                                            If subValueName.ToLower.Contains(TextToSearch) Then
                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & BCurSubKey, subValueName, String.Empty})
                                            End If
                                            Dim CurSubValue As String = RegistryDataText(BCurSubSubSubKey.GetValue(subValueName))
                                            If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & BCurSubKey, subValueName, CurSubValue})
                                            End If
                                        Next
                                    Catch ex As Exception
                                        ' Continues the loop over BsubSubSubKeyName, so an error
                                        ' while reading values drops only this level-three
                                        ' subtree.
                                        Continue For
                                    End Try
                                    If BCurSubSubSubKey.SubKeyCount = 0 Then BCurSubSubSubKey.Close()

                                    ' Level four.
                                    For Each CsubSubSubKeyName In BCurSubSubSubKey.GetSubKeyNames
                                        Dim CCurSubKey As String = BCurSubKey & "\" & CsubSubSubKeyName
                                        If CsubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                            DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & CCurSubKey, String.Empty, String.Empty})
                                        End If
                                        Try
                                            If DCurSubSubSubSubKey IsNot Nothing Then DCurSubSubSubSubKey.Close()
                                            ' Returns Nothing for a key removed since its parent
                                            ' was listed, which the inner Catch then absorbs.
                                            DCurSubSubSubSubKey = clase.OpenSubKey(CCurSubKey, False)
                                            Try
                                                For Each subValueName In DCurSubSubSubSubKey.GetValueNames
                                                    If subValueName.ToLower.Contains(TextToSearch) Then
                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & CCurSubKey, subValueName, String.Empty})
                                                    End If
                                                    Dim CurSubValue As String = RegistryDataText(DCurSubSubSubSubKey.GetValue(subValueName))
                                                    If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & CCurSubKey, subValueName, CurSubValue})
                                                    End If
                                                Next
                                            Catch ex As Exception
                                                Continue For
                                            End Try
                                            If DCurSubSubSubSubKey.SubKeyCount = 0 Then DCurSubSubSubSubKey.Close()

                                            ' Level five.
                                            For Each DsubSubSubKeyName In DCurSubSubSubSubKey.GetSubKeyNames
                                                Dim DCurSubKey As String = CCurSubKey & "\" & DsubSubSubKeyName
                                                If DsubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                                    DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & DCurSubKey, String.Empty, String.Empty})
                                                End If
                                                Try
                                                    If ECurSubSubSubSubSubKey IsNot Nothing Then ECurSubSubSubSubSubKey.Close()
                                                    ' Opened by a five-segment path from clase.
                                                    ECurSubSubSubSubSubKey = clase.OpenSubKey(DCurSubKey, False)
                                                    Try
                                                        For Each subValueName In ECurSubSubSubSubSubKey.GetValueNames
                                                            If subValueName.ToLower.Contains(TextToSearch) Then
                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & DCurSubKey, subValueName, String.Empty})
                                                            End If
                                                            Dim CurSubValue As String = RegistryDataText(ECurSubSubSubSubSubKey.GetValue(subValueName))
                                                            If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & DCurSubKey, subValueName, CurSubValue})
                                                            End If
                                                        Next
                                                    Catch ex As Exception
                                                        Continue For
                                                    End Try
                                                    If ECurSubSubSubSubSubKey.SubKeyCount = 0 Then ECurSubSubSubSubSubKey.Close()

                                                    ' Level six.
                                                    For Each ESubSubSubKeyName In ECurSubSubSubSubSubKey.GetSubKeyNames
                                                        Dim ECurSubKey As String = DCurSubKey & "\" & ESubSubSubKeyName
                                                        If ESubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                                            DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & ECurSubKey, String.Empty, String.Empty})
                                                        End If
                                                        Try
                                                            If GCurSubSubSubSubSubSubKey IsNot Nothing Then GCurSubSubSubSubSubSubKey.Close()
                                                            GCurSubSubSubSubSubSubKey = clase.OpenSubKey(ECurSubKey, False)
                                                            Try
                                                                For Each subValueName In GCurSubSubSubSubSubSubKey.GetValueNames
                                                                    If subValueName.ToLower.Contains(TextToSearch) Then
                                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & ECurSubKey, subValueName, String.Empty})
                                                                    End If
                                                                    Dim CurSubValue As String = RegistryDataText(GCurSubSubSubSubSubSubKey.GetValue(subValueName))
                                                                    If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & ECurSubKey, subValueName, CurSubValue})
                                                                    End If
                                                                Next
                                                            Catch ex As Exception
                                                                Continue For
                                                            End Try
                                                            If GCurSubSubSubSubSubSubKey.SubKeyCount = 0 Then GCurSubSubSubSubSubSubKey.Close()

                                                            ' Level seven.
                                                            For Each FSubSubSubKeyName In GCurSubSubSubSubSubSubKey.GetSubKeyNames
                                                                Dim FCurSubKey As String = ECurSubKey & "\" & FSubSubSubKeyName
                                                                If FSubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                                                    DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & FCurSubKey, String.Empty, String.Empty})
                                                                End If
                                                                Try
                                                                    If FCurSubSubSubSubSubSubSubKey IsNot Nothing Then FCurSubSubSubSubSubSubSubKey.Close()
                                                                    FCurSubSubSubSubSubSubSubKey = clase.OpenSubKey(FCurSubKey, False)
                                                                    Try
                                                                        For Each subValueName In FCurSubSubSubSubSubSubSubKey.GetValueNames
                                                                            If subValueName.ToLower.Contains(TextToSearch) Then
                                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & FCurSubKey, subValueName, String.Empty})
                                                                            End If
                                                                            Dim CurSubValue As String = RegistryDataText(FCurSubSubSubSubSubSubSubKey.GetValue(subValueName))
                                                                            If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & FCurSubKey, subValueName, CurSubValue})
                                                                            End If
                                                                        Next
                                                                    Catch ex As Exception
                                                                        Continue For
                                                                    End Try
                                                                    If FCurSubSubSubSubSubSubSubKey.SubKeyCount = 0 Then FCurSubSubSubSubSubSubSubKey.Close()

                                                                    ' Level eight.
                                                                    For Each GSubSubSubKeyName In FCurSubSubSubSubSubSubSubKey.GetSubKeyNames
                                                                        Dim GCurSubKey As String = FCurSubKey & "\" & GSubSubSubKeyName
                                                                        If GSubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                                                            DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & GCurSubKey, String.Empty, String.Empty})
                                                                        End If
                                                                        Try
                                                                            If HCurSubSubSubSubSubSubSubSubKey IsNot Nothing Then HCurSubSubSubSubSubSubSubSubKey.Close()
                                                                            HCurSubSubSubSubSubSubSubSubKey = clase.OpenSubKey(GCurSubKey, False)
                                                                            Try
                                                                                For Each subValueName In HCurSubSubSubSubSubSubSubSubKey.GetValueNames
                                                                                    If subValueName.ToLower.Contains(TextToSearch) Then
                                                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & GCurSubKey, subValueName, String.Empty})
                                                                                    End If
                                                                                    Dim CurSubValue As String = RegistryDataText(HCurSubSubSubSubSubSubSubSubKey.GetValue(subValueName))
                                                                                    If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                                                        DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & GCurSubKey, subValueName, CurSubValue})
                                                                                    End If
                                                                                Next
                                                                            Catch ex As Exception
                                                                                Continue For
                                                                            End Try
                                                                            If HCurSubSubSubSubSubSubSubSubKey.SubKeyCount = 0 Then HCurSubSubSubSubSubSubSubSubKey.Close()

                                                                            ' Level nine, the last level whose key names are
                                                                            ' matched.
                                                                            For Each HSubSubSubKeyName In HCurSubSubSubSubSubSubSubSubKey.GetSubKeyNames
                                                                                Dim HCurSubKey As String = GCurSubKey & "\" & HSubSubSubKeyName
                                                                                If HSubSubSubKeyName.ToLower.Contains(TextToSearch) Then
                                                                                    DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & HCurSubKey, String.Empty, String.Empty})
                                                                                End If
                                                                                Try
                                                                                    If ICurSubSubSubSubSubSubSubSubSubKey IsNot Nothing Then ICurSubSubSubSubSubSubSubSubSubKey.Close()
                                                                                    ' The deepest handle. Only the values of this key
                                                                                    ' are read; its subkeys are never listed or matched,
                                                                                    ' so a match deeper than this is not reported.
                                                                                    ICurSubSubSubSubSubSubSubSubSubKey = clase.OpenSubKey(HCurSubKey, False)
                                                                                    Try
                                                                                        For Each subValueName In ICurSubSubSubSubSubSubSubSubSubKey.GetValueNames
                                                                                            If subValueName.ToLower.Contains(TextToSearch) Then
                                                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & HCurSubKey, subValueName, String.Empty})
                                                                                            End If
                                                                                            Dim CurSubValue As String = RegistryDataText(ICurSubSubSubSubSubSubSubSubSubKey.GetValue(subValueName))
                                                                                            If CurSubValue.ToLower.Contains(TextToSearch) Then
                                                                                                DGVmCleaner.Invoke(DirectCast(AddressOf Add, LCMRegClbck), New Object() {LMReturnShortHiveLM(clase.Name) & "\" & HCurSubKey, subValueName, CurSubValue})
                                                                                            End If
                                                                                        Next
                                                                                    Catch ex As Exception
                                                                                        ' Continues the loop over HSubSubSubKeyName and goes
                                                                                        ' on to the next level-nine sibling.
                                                                                        Continue For
                                                                                    End Try
                                                                                Catch ex As Exception
                                                                                End Try
                                                                            Next
                                                                        Catch ex As Exception
                                                                        End Try
                                                                    Next
                                                                Catch ex As Exception
                                                                End Try
                                                            Next
                                                        Catch ex As Exception
                                                        End Try
                                                    Next
                                                Catch ex As Exception
                                                End Try
                                            Next
                                        Catch ex As Exception
                                        End Try
                                    Next
                                Catch ex As Exception
                                End Try
                            Next
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
            Next
            ' Closes the last handle still held at each depth, deepest first. Some may already be
            ' closed by the check for keys with no subkeys, and closing them again changes
            ' nothing.
            If ICurSubSubSubSubSubSubSubSubSubKey IsNot Nothing Then ICurSubSubSubSubSubSubSubSubSubKey.Close()
            If HCurSubSubSubSubSubSubSubSubKey IsNot Nothing Then HCurSubSubSubSubSubSubSubSubKey.Close()
            If FCurSubSubSubSubSubSubSubKey IsNot Nothing Then FCurSubSubSubSubSubSubSubKey.Close()
            If GCurSubSubSubSubSubSubKey IsNot Nothing Then GCurSubSubSubSubSubSubKey.Close()
            If ECurSubSubSubSubSubKey IsNot Nothing Then ECurSubSubSubSubSubKey.Close()
            If DCurSubSubSubSubKey IsNot Nothing Then DCurSubSubSubSubKey.Close()
            If BCurSubSubSubKey IsNot Nothing Then BCurSubSubSubKey.Close()
            If CurSubSubKey IsNot Nothing Then CurSubSubKey.Close()
            If CurSubKey IsNot Nothing Then CurSubKey.Close()

        Catch ex As Exception
        End Try
        ' Reached whether the walk finished or its outermost Catch ended it early, so the
        ' completion count is taken in both cases. Queuing lets this method return without waiting
        ' for the UI thread to record the count.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf ReportHKLMSearchDone))
    End Sub

    ''' <summary>
    ''' Has the three-string shape that is cast to LCMRegClbck. a is the row's key path, b the value
    ''' name and c the data, with empty strings for unmatched parts. It only forwards to
    ''' AddRegistryRow, on the thread Invoke runs it on.
    ''' </summary>
    Private Sub Add(a As String, b As String, c As String)
        AddRegistryRow(a, b, c)
    End Sub

    ''' <summary>
    ''' Counts the HKLM search as finished, on the UI thread.
    ''' </summary>
    Private Sub ReportHKLMSearchDone(ByVal state As Object)
        Try
            ' Invoke waits until CountHKLMSearchDone has run on the UI thread. If the control can
            ' no longer be invoked, the exception is swallowed and this search never adds its
            ' count, so FIXFIN stays short of 4.
            Me.Invoke(New AllSchDoneClbck(AddressOf CountHKLMSearchDone))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each Count...SearchDone below adds one to FIXFIN and lets FinishRegistrySearchIfAllDone
    ''' check for the finishing count.
    ''' </summary>
    Private Sub CountHKCUSearchDone()
        ' CountHKLMSearchDone is reached through Me.Invoke. Increments made on the UI thread run
        ' one at a time, so two finishing searches cannot both read the same old FIXFIN.
        FIXFIN += 1
        FinishRegistrySearchIfAllDone()
    End Sub

    Private Sub CountHKUSSearchDone()
        FIXFIN += 1
        FinishRegistrySearchIfAllDone()
    End Sub

    Private Sub CountHKCRSearchDone()
        FIXFIN += 1
        FinishRegistrySearchIfAllDone()
    End Sub

    Private Sub CountHKLMSearchDone()
        ' Reached from ReportHKLMSearchDone after SeaRegLMCH ends, whether or not its walk threw.
        FIXFIN += 1
        FinishRegistrySearchIfAllDone()
    End Sub

    Private Sub FinishRegistrySearchIfAllDone()
        Try
            ' Finishes only when the count is exactly 4, i.e. after all four Count...SearchDone calls.
            ' FIXFIN is Shared and is never reset here, so it must be set back to 0 before a new
            ' search, or this check never matches again.
            If FIXFIN = 4 Then
                ' Steps run in order: stop both timers, reset the label, remove the mouse-enter
                ' handlers, sort, then clear the selection. An exception in any step silently
                ' skips the steps after it.
                RegSearchTime.Stop()
                TimerCheckThruRegistry.Stop()
                ' Resets the label text and colour to their idle state once the search is over.
                LabelSearchReg.Text = "Search"
                LabelSearchReg.ForeColor = Color.MediumSeaGreen
                RemoveMouseEnterHandlers()
                ' Rows arrive in walk order during the search; RowComparer decides their ascending
                ' order here, once, after all four counts are in.
                DGVmCleaner.Sort(New RowComparer(SortOrder.Ascending))
                ' Clears any selection left after the sort, one row at a time. If nothing is
                ' selected, the loop changes nothing.
                For i As Integer = 0 To DGVmCleaner.Rows.Count - 1
                    If DGVmCleaner.Rows(i).Selected Then
                        DGVmCleaner.Rows(i).Selected = False
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub PanelMainCleaner_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Only hiding the panel stops work; becoming visible does nothing here. Errors from
        ' stopping are swallowed, so the visibility change still completes.
        If Not Me.Visible Then
            Try
                TryStopAllWorkingThreads()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub TryStopAllWorkingThreads()
        ' Order: the registry search stops first, then CloseAllThreads.TryClosingThreads, then
        ' StopShowLasted, then the search mouse-enter handlers are removed.
        StopSearchingThruRegistry()
        Dim CloseAllThreadsResult As Boolean = CloseAllThreads.TryClosingThreads()
        StopShowLasted()
        SrchRemoveMuseEnterHandlers()
    End Sub

    Public Sub PrepareDisposing()
        ' Clear followed by TrimExcess shrinks each collection's storage down to its now-empty
        ' count, rather than only setting the count to zero.
        ResDGV.Clear()
        ResDGV.TrimExcess()
        ListOfJunkRegForMain.Clear()
        ListOfJunkRegForMain.TrimExcess()
        ReservedRegistryList.Clear()
        ReservedRegistryList.TrimExcess()
        ' The grid's rows are cleared last, after the three lists.
        DGVmCleaner.Rows.Clear()
    End Sub

    Private Sub PrepareRegistryBackUp()
        ' Does nothing for an empty grid. With at least one row, it attaches the mouse-enter
        ' handlers and empties BACKUPRGLIST before BackUpRegKeyValNameValue runs, so entries from
        ' an earlier backup are not carried over.
        If DGVmCleaner.Rows.Count >= 1 Then
            AddwMouseEnterHandlers()
            BACKUPRGLIST.Clear()
            BackUpRegKeyValNameValue()
        End If
    End Sub

End Class
End Namespace
