' Searches a registry subtree for a piece of text and adds a grid row for each key name, value
' name or value data that contains it. SeaRegCUR walks down to nine levels below the key it is
' given, using one nested block per depth, and opens every key read-only. It turns each value's
' data into text through RegistryDataText and passes each hit to AddRegistryRow on the grid's
' thread through Invoke. A failure is absorbed at the depth where it happens, so an unreadable key
' skips only its own part of the walk. After the walk, ReportHKCUSearchDone is queued on the
' thread pool and marshals CountHKCUSearchDone onto the control's thread, so the finish is
' reported only after every row has been added.
Imports System.IO.Path
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.Management
Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Searches the subtree under clase for TX and reports every match to the grid through AddRegistryRow. A
    ''' matching key name gives a row with empty value name and data. A matching value name gives a
    ''' row with empty data. Matching value data gives a row with both.
    ''' </summary>
    Private Sub SeaRegCUR(clase As Microsoft.Win32.RegistryKey, ByVal TTX As String)
        ' TX is compared against lowered copies of names and data but is never lowered itself, so
        ' the caller must pass lowercase text or nothing can match. An empty TX matches every key
        ' name, value name and data string, because every string contains the empty string.
        Dim TX As String = TTX
        ' G1 through G9 hold the open key at depths one through nine below clase. Each variable is
        ' reused for every sibling at its depth, so it refers to the most recently opened key at
        ' that depth.
        Dim G4, G2, G1, G3, G5, G6, G7 As Microsoft.Win32.RegistryKey
        G2 = Nothing
        G3 = Nothing
        G1 = Nothing
        G4 = Nothing
        G5 = Nothing
        G6 = Nothing
        G7 = Nothing
        Dim G8 As Microsoft.Win32.RegistryKey = Nothing
        Dim G9 As Microsoft.Win32.RegistryKey = Nothing
        ' AR, AR5, AR9, AR13, AR17, AR21, AR25, AR31 and AR30 hold the relative paths from clase
        ' at depths one to nine. The other AR strings hold the current subkey name, value name or
        ' data text at some depth.
        Dim AR As String
        Dim AR2 As String
        Dim AR3 As String
        Dim AR4 As String
        Dim AR5 As String
        Dim AR6 As String
        Dim AR7 As String
        Dim AR8 As String
        Dim AR9 As String
        Dim AR10 As String
        Dim AR11 As String
        Dim AR12 As String
        Dim AR13 As String
        Dim AR14 As String
        Dim AR15 As String
        Dim AR16 As String
        Dim AR17 As String
        Dim AR18 As String
        Dim AR19 As String
        Dim AR20 As String
        Dim AR21 As String
        Dim AR22 As String
        Dim AR23 As String
        Dim AR24 As String
        Dim AR25 As String
        Dim AR26 As String
        Dim AR27 As String
        Dim AR28 As String
        Dim AR29 As String
        Dim AR30 As String
        Dim AR31 As String
        Dim AR32 As String
        Dim AR33 As String
        Dim AR34 As String
        Dim AR35 As String
        Dim EX1 As Exception
        Dim EX2 As Exception
        Dim EX3 As Exception
        Dim EX4 As Exception
        Dim EX5 As Exception
        Dim EX6 As Exception
        Dim EX7 As Exception
        Dim EX8 As Exception
        Dim EX9 As Exception
        Dim EX10 As Exception
        Dim EX11 As Exception
        Dim EX12 As Exception
        Dim EX13 As Exception
        Dim EX14 As Exception
        Dim EX15 As Exception
        Dim EX16 As Exception
        Dim EX17 As Exception
        Dim EX18 As Exception
        Dim EX19 As Exception
        Try
            ' The upper bound is read once when the loop starts, but the name at each index comes
            ' from a fresh GetSubKeyNames call. If keys under clase disappear during the walk, the
            ' index can run past the shorter list. That read sits outside the inner Try, so the
            ' outer Catch then ends the whole walk.
            For i As Integer = 0 To clase.GetSubKeyNames.Length - 1 Step 1
                AR = clase.GetSubKeyNames(i)
                If AR.ToLower.Contains(TX) Then
                    ' Invoke runs AddRegistryRow on the grid's thread and waits for it to return, so this
                    ' method can run off the UI thread and each row is in the grid before the walk
                    ' goes on.
                    DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR, "", "")
                End If
                Try
                    ' Opening with False gives a read-only key, so the walk never writes. If the
                    ' key disappeared after it was listed, OpenSubKey returns Nothing and the
                    ' GetValueNames call below throws. That lands in the Catch, which skips this
                    ' key.
                    G1 = clase.OpenSubKey(AR, False)
                    Try
                        ' Each value can give up to two rows, one when its name matches and one
                        ' when its data matches. Example with TX "run": value "Runner" holding
                        ' "C:\Run.exe" gives (path, "Runner", "") and then (path, "Runner",
                        ' "C:\Run.exe"). The data row keeps the original case because only the
                        ' compared copy is lowered.
                        For Each AR2 In G1.GetValueNames
                            If AR2.ToLower.Contains(TX) Then
                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR, AR2, "")
                            End If
                            ' Data is compared through its text; binary and multi-string values
                            ' through their contents, as RegistryDataText gives them.
                            AR3 = RegistryDataText(G1.GetValue(AR2))
                            If AR3.ToLower.Contains(TX) Then
                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR, AR2, AR3)
                            End If
                        Next
                    Catch ex As Exception
                        ' Any failure while reading this key's values closes the key, and Continue
                        ' For moves to the next index of the enclosing loop. This includes a value
                        ' deleted mid-read, whose GetValue gives Nothing. The key's remaining
                        ' values and its whole subtree are then left unsearched.
                        EX1 = ex
                        If G1 IsNot Nothing Then G1.Close()
                        Continue For
                    End Try
                    If G1.SubKeyCount = 0 Then
                        G1.Close()
                    End If
                    ' The walk is depth first: a key's name row comes from its parent's loop, then
                    ' its value rows, then its children's rows, before the next sibling's name is
                    ' checked.
                    For Each AR4 In G1.GetSubKeyNames
                        ' Paths are built as text relative to clase, joined with backslashes. For
                        ' example, AR "A" and AR4 "B" give "A\B", and each row prefixes that with
                        ' CurReturnShortHiveCurr(clase.Name) and a backslash.
                        AR5 = AR + "\" + AR4
                        ' A key whose name matches still has its values and subkeys searched, so
                        ' one key can give a name row followed by value rows.
                        If AR4.ToLower.Contains(TX) Then
                            DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR5, "", "")
                        End If

                        Try
                            ' Each deeper key is opened from clase with its full relative path,
                            ' not from G1, so G1 only supplies child names. The same pattern
                            ' repeats at every depth below.
                            G2 = clase.OpenSubKey(AR5, False)
                            Try
                                For Each AR6 In G2.GetValueNames
                                    If AR6.ToLower.Contains(TX) Then
                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR5, AR6, "")
                                    End If
                                    AR7 = RegistryDataText(G2.GetValue(AR6))
                                    If AR7.ToLower.Contains(TX) Then
                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR5, AR6, AR7)
                                    End If
                                Next
                            Catch ex As Exception
                                ' As at the first depth, a failure here closes this key and moves
                                ' on to the next name in G1's list, leaving this key's subtree
                                ' unsearched.
                                EX2 = ex
                                If G2 IsNot Nothing Then G2.Close()
                                Continue For
                            End Try
                            If G2.SubKeyCount = 0 Then
                                G2.Close()
                            End If
                            For Each AR8 In G2.GetSubKeyNames
                                AR9 = AR5 + "\" + AR8
                                If AR8.ToLower.Contains(TX) Then
                                    DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR9, "", "")
                                End If

                                Try
                                    ' This is the third depth. From here down to the ninth, each
                                    ' block repeats the one above with the next G variable and the
                                    ' next set of AR variables.
                                    G3 = clase.OpenSubKey(AR9, False)
                                    Try
                                        For Each AR10 In G3.GetValueNames
                                            If AR10.ToLower.Contains(TX) Then
                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR9, AR10, "")
                                            End If
                                            AR11 = RegistryDataText(G3.GetValue(AR10))
                                            If AR11.ToLower.Contains(TX) Then
                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR9, AR10, AR11)
                                            End If
                                        Next
                                    Catch ex As Exception
                                        EX3 = ex
                                        If G3 IsNot Nothing Then G3.Close()
                                        Continue For
                                    End Try

                                    If G3.SubKeyCount = 0 Then
                                        G3.Close()
                                    End If
                                    For Each AR12 In G3.GetSubKeyNames
                                        ' At depth four a path looks like "A\B\C\D", each name
                                        ' added to the path from the depth above.
                                        AR13 = AR9 + "\" + AR12
                                        If AR12.ToLower.Contains(TX) Then
                                            DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR13, "", "")
                                        End If

                                        Try
                                            G4 = clase.OpenSubKey(AR13, False)
                                            Try
                                                For Each AR14 In G4.GetValueNames
                                                    If AR14.ToLower.Contains(TX) Then
                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR13, AR14, "")
                                                    End If
                                                    AR15 = RegistryDataText(G4.GetValue(AR14))
                                                    If AR15.ToLower.Contains(TX) Then
                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR13, AR14, AR15)
                                                    End If
                                                Next
                                            Catch ex As Exception
                                                EX4 = ex
                                                If G4 IsNot Nothing Then G4.Close()
                                                Continue For
                                            End Try
                                            If G4.SubKeyCount = 0 Then
                                                G4.Close()
                                            End If
                                            For Each AR16 In G4.GetSubKeyNames
                                                AR17 = AR13 + "\" + AR16
                                                If AR16.ToLower.Contains(TX) Then
                                                    DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR17, "", "")
                                                End If

                                                Try
                                                    ' Fifth depth: the rows for this key's values go to
                                                    ' the grid before any of its subkeys are opened.
                                                    G5 = clase.OpenSubKey(AR17, False)
                                                    Try
                                                        For Each AR18 In G5.GetValueNames
                                                            If AR18.ToLower.Contains(TX) Then
                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR17, AR18, "")
                                                            End If
                                                            AR19 = RegistryDataText(G5.GetValue(AR18))
                                                            If AR19.ToLower.Contains(TX) Then
                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR17, AR18, AR19)
                                                            End If
                                                        Next
                                                    Catch ex As Exception
                                                        EX5 = ex
                                                        If G5 IsNot Nothing Then G5.Close()
                                                        Continue For
                                                    End Try
                                                    If G5.SubKeyCount = 0 Then
                                                        G5.Close()
                                                    End If
                                                    For Each AR20 In G5.GetSubKeyNames
                                                        AR21 = AR17 + "\" + AR20
                                                        If AR20.ToLower.Contains(TX) Then
                                                            DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR21, "", "")
                                                        End If

                                                        Try
                                                            ' Sixth depth: a key that cannot be opened is
                                                            ' recorded in the matching Catch below, and the loop
                                                            ' goes on with the next sibling.
                                                            G6 = clase.OpenSubKey(AR21, False)
                                                            Try
                                                                For Each AR22 In G6.GetValueNames
                                                                    If AR22.ToLower.Contains(TX) Then
                                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR21, AR22, "")
                                                                    End If
                                                                    AR23 = RegistryDataText(G6.GetValue(AR22))
                                                                    If AR23.ToLower.Contains(TX) Then
                                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR21, AR22, AR23)
                                                                    End If
                                                                Next
                                                            Catch ex As Exception
                                                                EX6 = ex
                                                                If G6 IsNot Nothing Then G6.Close()
                                                                Continue For
                                                            End Try
                                                            If G6.SubKeyCount = 0 Then
                                                                G6.Close()
                                                            End If
                                                            For Each AR24 In G6.GetSubKeyNames
                                                                AR25 = AR21 + "\" + AR24
                                                                If AR24.ToLower.Contains(TX) Then
                                                                    DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR25, "", "")
                                                                End If

                                                                Try
                                                                    G7 = clase.OpenSubKey(AR25, False)
                                                                    Try
                                                                        For Each AR26 In G7.GetValueNames
                                                                            If AR26.ToLower.Contains(TX) Then
                                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR25, AR26, "")
                                                                            End If
                                                                            AR27 = RegistryDataText(G7.GetValue(AR26))
                                                                            If AR27.ToLower.Contains(TX) Then
                                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR25, AR26, AR27)
                                                                            End If
                                                                        Next
                                                                    Catch ex As Exception
                                                                        EX7 = ex
                                                                        If G7 IsNot Nothing Then G7.Close()
                                                                        Continue For
                                                                    End Try
                                                                    If G7.SubKeyCount = 0 Then
                                                                        G7.Close()
                                                                    End If
                                                                    For Each AR28 In G7.GetSubKeyNames
                                                                        ' AR31, not AR29, holds the eighth-depth path. AR29
                                                                        ' and AR30 are the name and path one level further
                                                                        ' down.
                                                                        AR31 = AR25 + "\" + AR28
                                                                        If AR28.ToLower.Contains(TX) Then
                                                                            DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR31, "", "")
                                                                        End If

                                                                        Try
                                                                            G8 = clase.OpenSubKey(AR31, False)
                                                                            Try
                                                                                For Each AR32 In G8.GetValueNames
                                                                                    If AR32.ToLower.Contains(TX) Then
                                                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR31, AR32, "")
                                                                                    End If
                                                                                    AR33 = RegistryDataText(G8.GetValue(AR32))
                                                                                    If AR33.ToLower.Contains(TX) Then
                                                                                        DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR31, AR32, AR33)
                                                                                    End If
                                                                                Next
                                                                            Catch ex As Exception
                                                                                EX8 = ex
                                                                                If G8 IsNot Nothing Then G8.Close()
                                                                                Continue For
                                                                            End Try
                                                                            If G8.SubKeyCount = 0 Then
                                                                                G8.Close()
                                                                            End If
                                                                            ' Key names at the ninth depth are matched here, in
                                                                            ' G8's loop, before each of those keys is opened.
                                                                            For Each AR29 In G8.GetSubKeyNames
                                                                                AR30 = AR31 + "\" + AR29
                                                                                If AR29.ToLower.Contains(TX) Then
                                                                                    DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR30, "", "")
                                                                                End If

                                                                                Try
                                                                                    ' This is the ninth and deepest depth. G9's values
                                                                                    ' are searched but its subkeys are never listed, so
                                                                                    ' keys ten or more levels below clase, with their
                                                                                    ' names and values, are never reached.
                                                                                    G9 = clase.OpenSubKey(AR30, False)
                                                                                    Try
                                                                                        For Each AR34 In G9.GetValueNames
                                                                                            If AR34.ToLower.Contains(TX) Then
                                                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR30, AR34, "")
                                                                                            End If
                                                                                            AR35 = RegistryDataText(G9.GetValue(AR34))
                                                                                            If AR35.ToLower.Contains(TX) Then
                                                                                                DGVmCleaner.Invoke(New CurRegClbck(AddressOf AddRegistryRow), CurReturnShortHiveCurr(clase.Name) + "\" + AR30, AR34, AR35)
                                                                                            End If
                                                                                        Next
                                                                                    Catch ex As Exception
                                                                                        ' Unlike the shallower depths, this Catch has no
                                                                                        ' Continue For. Control falls through to close G9,
                                                                                        ' and the loop goes on with G8's next subkey.
                                                                                        EX18 = ex
                                                                                    End Try
                                                                                    If G9 IsNot Nothing Then G9.Close()

                                                                                Catch ex As Exception
                                                                                    ' A failure opening a ninth-depth key, such as a
                                                                                    ' SecurityException when access is denied, is
                                                                                    ' recorded here, and the walk moves to the next
                                                                                    ' sibling.
                                                                                    EX19 = ex
                                                                                End Try

                                                                            Next
                                                                            ' Each key is closed once all its children have been
                                                                            ' searched, so normally only the keys along the
                                                                            ' current path are open.
                                                                            G8.Close()

                                                                        Catch ex As Exception
                                                                            ' A failure opening an eighth-depth key or listing
                                                                            ' its subkeys lands here. It skips that key's
                                                                            ' remaining work and also skips the G8.Close above.
                                                                            EX9 = ex
                                                                        End Try

                                                                    Next
                                                                    G7.Close()

                                                                Catch ex As Exception
                                                                    ' The same applies one level up: an exception from
                                                                    ' G7's subkey listing jumps past G7.Close and lands
                                                                    ' here.
                                                                    EX10 = ex
                                                                End Try
                                                            Next
                                                            G6.Close()

                                                        Catch ex As Exception
                                                            EX11 = ex
                                                        End Try
                                                    Next
                                                    G5.Close()

                                                Catch ex As Exception
                                                    EX12 = ex
                                                End Try
                                            Next
                                            G4.Close()

                                        Catch ex As Exception
                                            EX13 = ex
                                        End Try
                                    Next
                                    G3.Close()

                                Catch ex As Exception
                                    EX14 = ex
                                End Try
                            Next
                            ' G2 is closed here only after all of its descendants down to the
                            ' ninth depth have been handled.
                            G2.Close()

                        Catch ex As Exception
                            EX15 = ex
                        End Try
                    Next
                    ' A first-depth key is closed only after its entire subtree, up to nine levels
                    ' deep, has been walked.
                    G1.Close()

                Catch ex As Exception
                    EX16 = ex
                End Try
            Next
            ' Each variable still holds the last key opened at its depth, which may already be
            ' closed. These calls also reach a key whose Close above was skipped because an
            ' exception jumped past it.
            If G9 IsNot Nothing Then G9.Close()
            If G8 IsNot Nothing Then G8.Close()
            If G7 IsNot Nothing Then G7.Close()
            If G6 IsNot Nothing Then G6.Close()
            If G5 IsNot Nothing Then G5.Close()
            If G4 IsNot Nothing Then G4.Close()
            If G3 IsNot Nothing Then G3.Close()
            If G2 IsNot Nothing Then G2.Close()
            If G1 IsNot Nothing Then G1.Close()

        Catch ex As Exception
            ' Failures outside every inner Try land here, and the walk stops at that point.
            ' Examples are clase being Nothing or already closed, or the index read running past a
            ' shortened name list.
            EX17 = ex
        End Try

        ' This is queued only after the walk returns. Because every Invoke waited for its row, the
        ' grid holds all matches found by the time ReportHKCUSearchDone starts on a pool thread. It starts
        ' whether the search finished or stopped early.
        ThreadPool.QueueUserWorkItem(AddressOf ReportHKCUSearchDone)
    End Sub

    ''' <summary>
    ''' Counts the HKCU search as finished, on the UI thread.
    ''' </summary>
    Private Sub ReportHKCUSearchDone(ByVal state As Object)
        ' The state argument exists only to match the WaitCallback shape that QueueUserWorkItem
        ' needs; nothing reads it.
        Try
            ' Invoke blocks this pool thread until CountHKCUSearchDone has run on the control's
            ' thread. If the control is disposed or has no handle yet, Invoke throws and the empty
            ' Catch swallows it. Without that Catch, an exception left unhandled on a pool thread
            ' would end the process.
            Me.Invoke(New AllSchDoneClbck(AddressOf CountHKCUSearchDone))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A value's data as searched and listed: multi-string lines joined by spaces, binary bytes as
    ''' hex pairs, any other data through ToString.
    ''' </summary>
    Private Shared Function RegistryDataText(ByVal data As Object) As String
        ' Multi-string example: {"a", "b c"} becomes "a b c". A search for "a b" therefore matches
        ' across the line boundary.
        If TypeOf data Is String() Then Return String.Join(" ", CType(data, String()))
        ' BitConverter gives uppercase pairs joined by dashes, so bytes {&H0A, &HFF} become
        ' "0A-FF" and then "0A FF". The caller lowers that to "0a ff" before comparing, so a hex
        ' search must use lowercase pairs separated by spaces. An empty array gives an empty
        ' string, which only an empty search text matches.
        If TypeOf data Is Byte() Then Return BitConverter.ToString(CType(data, Byte())).Replace("-", " ")
        ' DWORD and QWORD data arrive as numbers and compare by their decimal text, so 255 becomes
        ' "255", never "ff". GetValue without options returns expandable strings with their
        ' environment references already expanded, so those compare in expanded form. Nothing, as
        ' for a value removed before it was read, throws here, and the caller's Catch handles it.
        Return data.ToString
    End Function
End Class
End Namespace
