' Walks the subtree of a registry key with one nested loop per depth, and reports each key name,
' value name or value data that contains a search string as a row in DGVmCleaner. SeaRegROOT hands
' each match to the UI thread with DGVmCleaner.Invoke, and AddRotRegRowToView forwards it to
' AddRegistryRow. When the walk ends, ReportHKCRSearchDone runs on a thread-pool thread and uses
' Me.Invoke to run CountHKCRSearchDone on the UI thread. Nine RegistryKey handles, one per depth,
' are local to SeaRegROOT, and each is reused for all sibling keys at its depth.
Imports Microsoft.Win32

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Searches every key, value name and value data under clase down to nine levels of subkeys.
    ''' The values of clase itself are not examined. Each match adds one row through the UI thread,
    ''' and ReportHKCRSearchDone is queued once at the end.
    ''' </summary>
    Private Sub SeaRegROOT(clase As RegistryKey, ByVal TTX As String) 'Full Registry Search
        ' Matching lowercases the registry text with ToLower but uses strSearch exactly as passed,
        ' so strSearch must occur inside the lowercased text. For example "abc" finds a key named
        ' "XABCX", and "ABC" does not. An empty TTX matches every name and data string reached. A
        ' TTX of Nothing makes the first Contains throw, so nothing is reported.
        Dim strSearch As String
        strSearch = TTX
        ' RegSearchN holds the key currently open at depth N. It is closed before the next key at
        ' that depth is opened, so the walk holds at most nine handles at once.
        Dim RegSearch1 As RegistryKey = Nothing
        Dim RegSearch2 As RegistryKey = Nothing
        Dim RegSearch3 As RegistryKey = Nothing
        Dim RegSearch4 As RegistryKey = Nothing
        Dim RegSearch5 As RegistryKey = Nothing
        Dim RegSearch6 As RegistryKey = Nothing
        Dim RegSearch7 As RegistryKey = Nothing
        Dim RegSearch8 As RegistryKey = Nothing
        Dim RegSearch9 As RegistryKey = Nothing
        Try
            ' If the subkeys of clase cannot be listed, the outer Catch takes over. Nothing is
            ' searched, but ReportHKCRSearchDone is still queued.
            For Each SubKeyName In clase.GetSubKeyNames
                ' A key's name is tested before the key is opened, so a key that later fails to
                ' open can still appear as a name match.
                Dim MyKeys As String = SubKeyName
                ' This test and its Invoke sit outside the per-level Try. An exception from either
                ' one therefore ends the whole walk through the outer Catch, and not just this
                ' key.
                If MyKeys.ToLower.Contains(strSearch) Then
                    ' Key-name rows carry an empty value name and empty data. The shown path is
                    ' RotReturnShortHiveRot(clase.Name), a backslash, and the key's path relative
                    ' to clase. Invoke waits until the row has been added on the UI thread, so
                    ' rows appear in the order they were found.
                    DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & MyKeys, "", "")
                End If
                Try ' first level
                    If RegSearch1 IsNot Nothing Then RegSearch1.Close()
                    ' The key is opened read-only by its path relative to clase. OpenSubKey
                    ' returns Nothing for a key that no longer exists, and GetValueNames below
                    ' then throws into the Catch that skips the key. A key that cannot be opened
                    ' for permission reasons throws here, and this level's empty Catch skips it
                    ' the same way.
                    RegSearch1 = clase.OpenSubKey(MyKeys, False)
                    Try
                        For Each value As String In RegSearch1.GetValueNames
                            ' The name and the data are tested separately. A value whose name and
                            ' data both contain the search string adds two rows: one with empty
                            ' data and one with the data text.
                            If value.ToLower.Contains(strSearch) Then
                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & MyKeys, value, "")
                            End If
                            ' RegistryDataText turns GetValue's result into text. That same text
                            ' is both what gets matched and what the row shows.
                            Dim valueData As String = RegistryDataText(RegSearch1.GetValue(value))
                            If valueData.ToLower.Contains(strSearch) Then
                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & MyKeys, value, valueData)
                            End If
                        Next
                    Catch ex As Exception
                        ' Continue For resumes the loop over clase's subkeys. A key whose values
                        ' cannot be read is therefore not descended into, and rows already added
                        ' for its earlier values stay in the view.
                        Continue For
                    End Try
                    ' A key with no subkeys is closed here, so GetSubKeyNames on the next line
                    ' throws on the closed handle. This level's empty Catch then moves on to the
                    ' next sibling, which ends a leaf key just as an empty subkey list would.
                    If RegSearch1.SubKeyCount = 0 Then RegSearch1.Close()
                    For Each SubKeyName1 In RegSearch1.GetSubKeyNames
                        Dim MyKeys1 As String = SubKeyName1
                        ' Paths grow by one segment per level, for example a, then a\b, then
                        ' a\b\c. Each deeper level opens its key from clase with the full path,
                        ' not from the parent handle.
                        Dim SubKeys1 = MyKeys & "\" & MyKeys1
                        If MyKeys1.ToLower.Contains(strSearch) Then
                            DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys1, "", "")
                        End If
                        ' The second level repeats the first-level steps on the children of the
                        ' current first-level key. Its Continue For and its empty Catch move on to
                        ' the next child of that same key, not to the next first-level key.
                        Try ' Second Level
                            If RegSearch2 IsNot Nothing Then RegSearch2.Close()
                            RegSearch2 = clase.OpenSubKey(SubKeys1, False)
                            Try
                                For Each value As String In RegSearch2.GetValueNames
                                    If value.ToLower.Contains(strSearch) Then
                                        ' Value rows use the owning key's own path, which at this
                                        ' depth is SubKeys1.
                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys1, value, "")
                                    End If
                                    Dim valueData As String = RegistryDataText(RegSearch2.GetValue(value))
                                    If valueData.ToLower.Contains(strSearch) Then
                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys1, value, valueData)
                                    End If
                                Next
                            Catch ex As Exception
                                Continue For
                            End Try
                            If RegSearch2.SubKeyCount = 0 Then RegSearch2.Close()
                            ' For a leaf closed on the line above, this call is what throws.
                            For Each SubKeyName2 In RegSearch2.GetSubKeyNames
                                Dim MyKeys2 As String = SubKeyName2
                                Dim SubKeys2 = SubKeys1 & "\" & MyKeys2
                                If MyKeys2.ToLower.Contains(strSearch) Then
                                    DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys2, "", "")
                                End If
                                ' The third level follows the same rules. Rows for its values use
                                ' SubKeys2, and its key-name matches use SubKeys3 one step further
                                ' in.
                                Try ' Third Level
                                    If RegSearch3 IsNot Nothing Then RegSearch3.Close()
                                    RegSearch3 = clase.OpenSubKey(SubKeys2, False)
                                    Try
                                        For Each value As String In RegSearch3.GetValueNames
                                            If value.ToLower.Contains(strSearch) Then
                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys2, value, "")
                                            End If
                                            Dim valueData As String = RegistryDataText(RegSearch3.GetValue(value))
                                            If valueData.ToLower.Contains(strSearch) Then
                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys2, value, valueData)
                                            End If
                                        Next
                                    Catch ex As Exception
                                        ' A failure reading a third-level key's values skips to
                                        ' the next child of the current second-level key.
                                        Continue For
                                    End Try
                                    If RegSearch3.SubKeyCount = 0 Then RegSearch3.Close()
                                    For Each SubKeyName3 In RegSearch3.GetSubKeyNames
                                        Dim MyKeys3 As String = SubKeyName3
                                        Dim SubKeys3 = SubKeys2 & "\" & MyKeys3
                                        If MyKeys3.ToLower.Contains(strSearch) Then
                                            DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys3, "", "")
                                        End If
                                        ' At the fourth level the path is four segments long, for
                                        ' example a\b\c\d, and it is still opened from clase.
                                        Try ' Fourth Level
                                            If RegSearch4 IsNot Nothing Then RegSearch4.Close()
                                            RegSearch4 = clase.OpenSubKey(SubKeys3, False)
                                            Try
                                                For Each value As String In RegSearch4.GetValueNames
                                                    If value.ToLower.Contains(strSearch) Then
                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys3, value, "")
                                                    End If
                                                    Dim valueData As String = RegistryDataText(RegSearch4.GetValue(value))
                                                    If valueData.ToLower.Contains(strSearch) Then
                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys3, value, valueData)
                                                    End If
                                                Next
                                            Catch ex As Exception
                                                Continue For
                                            End Try
                                            ' RegSearch4 stays open while its children are walked
                                            ' and is closed only when the next fourth-level key is
                                            ' opened, when it proves to be a leaf, or by the final
                                            ' clean-up.
                                            If RegSearch4.SubKeyCount = 0 Then RegSearch4.Close()
                                            For Each SubKeyName4 In RegSearch4.GetSubKeyNames
                                                Dim MyKeys4 As String = SubKeyName4
                                                Dim SubKeys4 = SubKeys3 & "\" & MyKeys4
                                                If MyKeys4.ToLower.Contains(strSearch) Then
                                                    DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys4, "", "")
                                                End If
                                                ' The fifth level uses the same pattern. Failures
                                                ' here are contained to the current fifth-level key
                                                ' by its own Catch.
                                                Try ' Fifth Level
                                                    If RegSearch5 IsNot Nothing Then RegSearch5.Close()
                                                    RegSearch5 = clase.OpenSubKey(SubKeys4, False)
                                                    Try
                                                        For Each value As String In RegSearch5.GetValueNames
                                                            If value.ToLower.Contains(strSearch) Then
                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys4, value, "")
                                                            End If
                                                            Dim valueData As String = RegistryDataText(RegSearch5.GetValue(value))
                                                            If valueData.ToLower.Contains(strSearch) Then
                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys4, value, valueData)
                                                            End If
                                                        Next
                                                    Catch ex As Exception
                                                        Continue For
                                                    End Try
                                                    If RegSearch5.SubKeyCount = 0 Then RegSearch5.Close()
                                                    For Each SubKeyName5 In RegSearch5.GetSubKeyNames
                                                        Dim MyKeys5 As String = SubKeyName5
                                                        Dim SubKeys5 = SubKeys4 & "\" & MyKeys5
                                                        If MyKeys5.ToLower.Contains(strSearch) Then
                                                            DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys5, "", "")
                                                        End If
                                                        ' The sixth level uses the same pattern; SubKeys5 is
                                                        ' the path of the sixth-level key being read.
                                                        Try 'Sixth Level
                                                            If RegSearch6 IsNot Nothing Then RegSearch6.Close()
                                                            RegSearch6 = clase.OpenSubKey(SubKeys5, False)
                                                            Try
                                                                For Each value As String In RegSearch6.GetValueNames
                                                                    If value.ToLower.Contains(strSearch) Then
                                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys5, value, "")
                                                                    End If
                                                                    Dim valueData As String = RegistryDataText(RegSearch6.GetValue(value))
                                                                    If valueData.ToLower.Contains(strSearch) Then
                                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys5, value, valueData)
                                                                    End If
                                                                Next
                                                            Catch ex As Exception
                                                                Continue For
                                                            End Try
                                                            If RegSearch6.SubKeyCount = 0 Then RegSearch6.Close()
                                                            For Each SubKeyName6 In RegSearch6.GetSubKeyNames
                                                                Dim MyKeys6 As String = SubKeyName6
                                                                Dim SubKeys6 = SubKeys5 & "\" & MyKeys6
                                                                If MyKeys6.ToLower.Contains(strSearch) Then
                                                                    DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys6, "", "")
                                                                End If
                                                                ' At the seventh level, a key with no subkeys again
                                                                ' ends through the closed-handle exception in its
                                                                ' Catch.
                                                                Try 'Seventh Level
                                                                    If RegSearch7 IsNot Nothing Then RegSearch7.Close()
                                                                    RegSearch7 = clase.OpenSubKey(SubKeys6, False)
                                                                    Try
                                                                        For Each value As String In RegSearch7.GetValueNames
                                                                            If value.ToLower.Contains(strSearch) Then
                                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys6, value, "")
                                                                            End If
                                                                            Dim valueData As String = RegistryDataText(RegSearch7.GetValue(value))
                                                                            If valueData.ToLower.Contains(strSearch) Then
                                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys6, value, valueData)
                                                                            End If
                                                                        Next
                                                                    Catch ex As Exception
                                                                        Continue For
                                                                    End Try
                                                                    If RegSearch7.SubKeyCount = 0 Then RegSearch7.Close()
                                                                    For Each SubKeyName7 In RegSearch7.GetSubKeyNames
                                                                        Dim MyKeys7 As String = SubKeyName7
                                                                        Dim SubKeys7 = SubKeys6 & "\" & MyKeys7
                                                                        If MyKeys7.ToLower.Contains(strSearch) Then
                                                                            DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys7, "", "")
                                                                        End If
                                                                        ' At the eighth level, the names of its children are
                                                                        ' still tested on the lines below, so key names are
                                                                        ' matched down to the ninth level.
                                                                        Try 'Eighth Level
                                                                            If RegSearch8 IsNot Nothing Then RegSearch8.Close()
                                                                            RegSearch8 = clase.OpenSubKey(SubKeys7, False)
                                                                            Try
                                                                                For Each value As String In RegSearch8.GetValueNames
                                                                                    If value.ToLower.Contains(strSearch) Then
                                                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys7, value, "")
                                                                                    End If
                                                                                    Dim valueData As String = RegistryDataText(RegSearch8.GetValue(value))
                                                                                    If valueData.ToLower.Contains(strSearch) Then
                                                                                        DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys7, value, valueData)
                                                                                    End If
                                                                                Next
                                                                            Catch ex As Exception
                                                                                Continue For
                                                                            End Try
                                                                            If RegSearch8.SubKeyCount = 0 Then RegSearch8.Close()
                                                                            For Each SubKeyName8 In RegSearch8.GetSubKeyNames
                                                                                Dim MyKeys8 As String = SubKeyName8
                                                                                Dim SubKeys8 = SubKeys7 & "\" & MyKeys8
                                                                                If MyKeys8.ToLower.Contains(strSearch) Then
                                                                                    DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys8, "", "")
                                                                                End If
                                                                                ' The ninth level reads only values. The subkeys of
                                                                                ' a ninth-level key are never listed, so names and
                                                                                ' values ten or more levels below clase are not
                                                                                ' searched.
                                                                                Try 'Ninth Level
                                                                                    If RegSearch9 IsNot Nothing Then RegSearch9.Close()
                                                                                    ' RegSearch9 is never checked for subkeys, so it
                                                                                    ' stays open until the next ninth-level key is
                                                                                    ' opened or the final clean-up runs.
                                                                                    RegSearch9 = clase.OpenSubKey(SubKeys8, False)
                                                                                    Try
                                                                                        For Each value As String In RegSearch9.GetValueNames
                                                                                            If value.ToLower.Contains(strSearch) Then
                                                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys8, value, "")
                                                                                            End If
                                                                                            Dim valueData As String = RegistryDataText(RegSearch9.GetValue(value))
                                                                                            If valueData.ToLower.Contains(strSearch) Then
                                                                                                DGVmCleaner.Invoke(New ROTRegClbck(AddressOf AddRotRegRowToView), RotReturnShortHiveRot(clase.Name) & "\" & SubKeys8, value, valueData)
                                                                                            End If
                                                                                        Next
                                                                                    Catch ex As Exception
                                                                                        ' Continue For here moves on to the next child of
                                                                                        ' the current eighth-level key.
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
            ' These lines run only after the loop over clase's subkeys finishes. They close
            ' whatever key each depth still holds, deepest first. A handle that was already closed
            ' as a leaf is closed again without effect.
            If RegSearch9 IsNot Nothing Then RegSearch9.Close()
            If RegSearch8 IsNot Nothing Then RegSearch8.Close()
            If RegSearch7 IsNot Nothing Then RegSearch7.Close()
            If RegSearch6 IsNot Nothing Then RegSearch6.Close()
            If RegSearch5 IsNot Nothing Then RegSearch5.Close()
            If RegSearch4 IsNot Nothing Then RegSearch4.Close()
            If RegSearch3 IsNot Nothing Then RegSearch3.Close()
            If RegSearch2 IsNot Nothing Then RegSearch2.Close()
            If RegSearch1 IsNot Nothing Then RegSearch1.Close()
        Catch ex As Exception

        End Try
        ' This line is reached whether the walk finished or the outer Catch stopped it. Queuing
        ' puts the blocking Me.Invoke on a pool thread, so SeaRegROOT returns without waiting for
        ' CountHKCRSearchDone.
        Threading.ThreadPool.QueueUserWorkItem(AddressOf ReportHKCRSearchDone)
    End Sub

    ''' <summary>
    ''' Every ROTRegClbck built in SeaRegROOT targets this method, so it runs on DGVmCleaner's UI
    ''' thread. It passes the path, value name and data text to AddRegistryRow unchanged and in that
    ''' order, with empty strings for the parts that were not matched.
    ''' </summary>
    Private Sub AddRotRegRowToView(a As String, b As String, c As String)
        AddRegistryRow(a, b, c)
    End Sub

    ''' <summary>
    ''' Counts the HKCR search as finished, on the UI thread.
    ''' </summary>
    Private Sub ReportHKCRSearchDone(ByVal state As Object)
        ' An exception from Invoke is swallowed, for example when the control has been disposed or
        ' has no handle yet. In that case CountHKCRSearchDone does not run for this search.
        Try
            ' Me.Invoke blocks this pool thread until CountHKCRSearchDone has run on the UI
            ' thread. The state argument is ignored.
            Me.Invoke(New AllSchDoneClbck(AddressOf CountHKCRSearchDone))
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
