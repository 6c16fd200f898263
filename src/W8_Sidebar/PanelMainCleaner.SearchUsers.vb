' Compares lowercased registry key names, value names and value data against a search text and
' feeds each hit to DGVmCleaner, then signals completion. SeaRegUS walks the subtree with one
' nested For Each per depth and keeps one RegistryKey per depth, which is closed and reopened for
' each sibling. It opens every key from clase by its backslash-joined relative path, not from its
' parent handle. Each hit goes through Invoke to AddRegistryRow with a display path built by
' UsReturnShortHiveUs, so rows arrive in walk order. Failures are swallowed level by level and
' skip only the branch they occur in. Afterwards ReportHKUSSearchDone runs on a pool thread and
' hands CountHKUSSearchDone to the control's thread.
Imports System.Threading
Imports Microsoft.Win32
Imports System.Management
Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Searches clase and its subkeys down to nine levels for TTX in key names, value names and
    ''' value data. It adds one grid row per match, then queues ReportHKUSSearchDone.
    ''' </summary>
    Private Sub SeaRegUS(ByVal clase As Microsoft.Win32.RegistryKey, ByVal TTX As String)
        ' Only the registry side is lowercased before each Contains, so filas must already be
        ' lowercase. With filas "run" the key name RunOnce becomes "runonce" and matches, but with
        ' filas "Run" nothing can match. A Nothing TTX makes the first key-name Contains throw.
        ' The outer Catch takes that exception, so the search ends with no rows but still queues
        ' ReportHKUSSearchDone.
        Dim filas As String = TTX
        ' There is one handle per depth below clase: clsid for depth 1, clsid1 for depth 2 through
        ' clsid6 for depth 7, then clsid8 for depth 8 and clsid9 for depth 9. Each is reused for
        ' every key at its depth and closed just before the next sibling is opened.
        Dim clsid As RegistryKey = Nothing
        Dim clsid1 As RegistryKey = Nothing
        Dim clsid2 As RegistryKey = Nothing
        Dim clsid3 As RegistryKey = Nothing
        Dim clsid4 As RegistryKey = Nothing
        Dim clsid5 As RegistryKey = Nothing
        Dim clsid6 As RegistryKey = Nothing
        Dim clsid9 As RegistryKey = Nothing
        Dim clsid8 As RegistryKey = Nothing

        Try
            Dim entrada As String
            ' The walk starts with clase's subkeys, so clase's own name and values are never
            ' compared. If clase is Nothing or cannot be enumerated, the exception goes to the
            ' outer Catch and no rows are added.
            For Each entrada In clase.GetSubKeyNames

                ' Invoke runs AddRegistryRow on the thread that owns the grid and waits for it to return, so
                ' each match is in the grid before the search goes on. A key-name match passes an
                ' empty value name and empty data. An exception on this line is outside the inner
                ' Try and ends the whole search.
                If entrada.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & entrada, "", ""})
                ' All work for one depth-1 key sits in this Try. If OpenSubKey throws, for
                ' instance a SecurityException for a key the process may not read, or a later step
                ' at this depth fails, the empty Catch at its end drops the rest of this key's
                ' subtree. The loop then moves to the next name.
                Try
                    If clsid IsNot Nothing Then clsid.Close()
                    ' The key is opened read-only by its path relative to clase. If it vanished
                    ' after GetSubKeyNames listed it, OpenSubKey returns Nothing and GetValueNames
                    ' then throws, so the Catch below skips the key.
                    clsid = clase.OpenSubKey(entrada, False)
                    Try
                        Dim entrada0 As String
                        ' GetValueNames includes an empty name for the key's default value when
                        ' one is set; that name cannot match a non-empty filas, but its data is
                        ' still compared.
                        For Each entrada0 In clsid.GetValueNames

                            ' A value-name match passes the value name with empty data. The data
                            ' is checked separately, so a value named RunPath whose data also
                            ' contains "run" yields two rows for the same value.
                            If entrada0.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & entrada, entrada0, ""})
                            ' RegistryDataText decides what data is searched. A DWORD of 255
                            ' becomes "255" and matches "25". Multi-string and binary data are
                            ' compared by their contents.
                            Dim sx As String = RegistryDataText(clsid.GetValue(entrada0))

                            ' A data match carries sx, the converted text, in the data column
                            ' rather than the raw registry value.
                            If sx.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & entrada, entrada0, sx})

                        Next
                    Catch
                        ' Continue For here resumes the loop over clase's subkeys, not the value
                        ' loop, because this Try wraps the whole value loop. One value that fails
                        ' to read or convert therefore drops the key's remaining values and its
                        ' entire subtree.
                        Continue For
                    End Try
                    ' A key with no subkeys is closed here. GetSubKeyNames on the closed key then
                    ' throws ObjectDisposedException, and the Catch of the depth-1 Try takes it.
                    ' The loop moves to the next sibling, the same outcome an empty subkey list
                    ' would give.
                    If clsid.SubKeyCount = 0 Then clsid.Close()
                    Dim sknc As String
                    For Each sknc In clsid.GetSubKeyNames
                        ' Paths grow by appending each name. With entrada Software and sknc App,
                        ' serv2 is Software\App and the row path is
                        ' UsReturnShortHiveUs(clase.Name) & "\Software\App".
                        Dim serv2 As String = entrada & "\" & sknc

                        ' Unlike the depth-1 name check, this one is inside the depth-1 Try, so an
                        ' exception here ends only entrada's subtree rather than the whole search.
                        If sknc.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv2, "", ""})
                        Try
                            If clsid1 IsNot Nothing Then clsid1.Close()
                            ' The key is opened from clase by the full relative path, not from
                            ' clsid, so this handle does not depend on clsid staying open.
                            clsid1 = clase.OpenSubKey(serv2, False)
                            Try
                                Dim entrada3 As String
                                For Each entrada3 In clsid1.GetValueNames

                                    If entrada3.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv2, entrada3, ""})
                                    Dim s3 As String = RegistryDataText(clsid1.GetValue(entrada3))

                                    If s3.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv2, entrada3, s3})

                                Next
                            Catch
                                ' Continue For here goes on with the next name in the sknc loop,
                                ' skipping this key's unread values and its subkeys. Each deeper
                                ' level's Continue For works the same way for that level's name
                                ' loop.
                                Continue For
                            End Try
                            If clsid1.SubKeyCount = 0 Then clsid1.Close()
                            Dim sknc3 As String
                            For Each sknc3 In clsid1.GetSubKeyNames
                                Dim serv3 As String = serv2 & "\" & sknc3

                                If sknc3.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv3, "", ""})
                                Try
                                    If clsid2 IsNot Nothing Then clsid2.Close()
                                    ' Depth 3. From here down, each level repeats the depth-2
                                    ' steps with the next handle and the next longer path.
                                    clsid2 = clase.OpenSubKey(serv3, False)
                                    Try
                                        Dim entrada4 As String
                                        For Each entrada4 In clsid2.GetValueNames

                                            If entrada4.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv3, entrada4, ""})

                                            Dim s4 As String = RegistryDataText(clsid2.GetValue(entrada4))

                                            If s4.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv3, entrada4, s4})

                                        Next
                                    Catch
                                        Continue For
                                    End Try
                                    If clsid2.SubKeyCount = 0 Then clsid2.Close()
                                    Dim sknc4 As String
                                    For Each sknc4 In clsid2.GetSubKeyNames
                                        Dim serv4 As String = serv3 & "\" & sknc4

                                        If sknc4.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv4, "", ""})
                                        Try
                                            If clsid3 IsNot Nothing Then clsid3.Close()
                                            clsid3 = clase.OpenSubKey(serv4, False)

                                            Try
                                                Dim entrada5 As String
                                                For Each entrada5 In clsid3.GetValueNames

                                                    If entrada5.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv4, entrada5, ""})

                                                    Dim s5 As String = RegistryDataText(clsid3.GetValue(entrada5))

                                                    If s5.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv4, entrada5, s5})

                                                Next
                                            Catch
                                                Continue For
                                            End Try
                                            If clsid3.SubKeyCount = 0 Then clsid3.Close()
                                            Dim sknc5 As String
                                            For Each sknc5 In clsid3.GetSubKeyNames
                                                Dim serv5 As String = serv4 & "\" & sknc5

                                                If sknc5.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv5, "", ""})
                                                Try
                                                    If clsid4 IsNot Nothing Then clsid4.Close()
                                                    clsid4 = clase.OpenSubKey(serv5, False)
                                                    Try
                                                        Dim entrada6 As String
                                                        For Each entrada6 In clsid4.GetValueNames

                                                            If entrada6.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv5, entrada6, ""})

                                                            Dim s6 As String = RegistryDataText(clsid4.GetValue(entrada6))

                                                            If s6.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv5, entrada6, s6})

                                                        Next
                                                    Catch
                                                        Continue For
                                                    End Try
                                                    If clsid4.SubKeyCount = 0 Then clsid4.Close()
                                                    Dim sknc6 As String
                                                    For Each sknc6 In clsid4.GetSubKeyNames
                                                        Dim serv6 As String = serv5 & "\" & sknc6

                                                        If sknc6.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv6, "", ""})
                                                        Try
                                                            If clsid5 IsNot Nothing Then clsid5.Close()
                                                            clsid5 = clase.OpenSubKey(serv6, False)
                                                            Try
                                                                Dim entrada7 As String
                                                                For Each entrada7 In clsid5.GetValueNames

                                                                    If entrada7.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv6, entrada7, ""})

                                                                    Dim s7 As String = RegistryDataText(clsid5.GetValue(entrada7))

                                                                    If s7.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv6, entrada7, s7})

                                                                Next
                                                            Catch
                                                                Continue For
                                                            End Try
                                                            If clsid5.SubKeyCount = 0 Then clsid5.Close()
                                                            Dim sknc7 As String
                                                            For Each sknc7 In clsid5.GetSubKeyNames
                                                                Dim serv7 As String = serv6 & "\" & sknc7

                                                                If sknc7.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv7, "", ""})
                                                                Try
                                                                    If clsid6 IsNot Nothing Then clsid6.Close()
                                                                    clsid6 = clase.OpenSubKey(serv7, False)
                                                                    Try
                                                                        Dim entrada8 As String
                                                                        For Each entrada8 In clsid6.GetValueNames

                                                                            If entrada8.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv7, entrada8, ""})

                                                                            Dim s8 As String = RegistryDataText(clsid6.GetValue(entrada8))

                                                                            If s8.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv7, entrada8, s8})

                                                                        Next
                                                                    Catch
                                                                        Continue For
                                                                    End Try
                                                                    If clsid6.SubKeyCount = 0 Then clsid6.Close()
                                                                    Dim sknc8 As String
                                                                    For Each sknc8 In clsid6.GetSubKeyNames
                                                                        Dim serv8 As String = serv7 & "\" & sknc8

                                                                        If sknc8.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv8, "", ""})
                                                                        Try
                                                                            If clsid8 IsNot Nothing Then clsid8.Close()
                                                                            clsid8 = clase.OpenSubKey(serv8, False)
                                                                            Try
                                                                                Dim entrada9 As String
                                                                                For Each entrada9 In clsid8.GetValueNames

                                                                                    If entrada9.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv8, entrada9, ""})

                                                                                    Dim s9 As String = RegistryDataText(clsid8.GetValue(entrada9))

                                                                                    If s9.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv8, entrada9, s9})

                                                                                Next
                                                                            Catch
                                                                                Continue For
                                                                            End Try
                                                                            If clsid8.SubKeyCount = 0 Then clsid8.Close()
                                                                            Dim sknc9 As String
                                                                            ' This is the deepest list that gets enumerated;
                                                                            ' serv9 keys are nine levels below clase. Their
                                                                            ' names and values are compared, but their subkeys
                                                                            ' are never listed, so nothing deeper than nine
                                                                            ' levels is searched.
                                                                            For Each sknc9 In clsid8.GetSubKeyNames
                                                                                Dim serv9 As String = serv8 & "\" & sknc9

                                                                                If sknc9.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv9, "", ""})
                                                                                Try
                                                                                    If clsid9 IsNot Nothing Then clsid9.Close()
                                                                                    ' clsid9 is read for values only; no SubKeyCount
                                                                                    ' check or subkey loop follows.
                                                                                    clsid9 = clase.OpenSubKey(serv9, False)
                                                                                    Try
                                                                                        Dim entrada10 As String
                                                                                        For Each entrada10 In clsid9.GetValueNames

                                                                                            If entrada10.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv9, entrada10, ""})

                                                                                            Dim s10 As String = RegistryDataText(clsid9.GetValue(entrada10))

                                                                                            If s10.ToLower.Contains(filas) Then Me.DGVmCleaner.Invoke(New USERegClbck(AddressOf AddRegistryRow), New Object() {UsReturnShortHiveUs(clase.Name) & "\" & serv9, entrada10, s10})

                                                                                        Next
                                                                                    Catch
                                                                                        ' Continue For moves on to the next sknc9 name.
                                                                                        Continue For
                                                                                    End Try
                                                                                Catch

                                                                                End Try
                                                                            Next
                                                                        Catch

                                                                        End Try
                                                                    Next
                                                                Catch

                                                                End Try
                                                            Next
                                                        Catch

                                                        End Try
                                                    Next
                                                Catch

                                                End Try
                                            Next
                                        Catch

                                        End Try
                                    Next
                                Catch

                                End Try
                            Next
                        Catch

                        End Try
                    Next
                Catch

                End Try

            Next

            ' Each depth still holds the last key it opened, and these Close calls release them,
            ' deepest first. They run only if the depth-1 loop finishes, since an exception
            ' reaching the outer Catch jumps past them.
            If clsid9 IsNot Nothing Then clsid9.Close()
            If clsid8 IsNot Nothing Then clsid8.Close()
            If clsid6 IsNot Nothing Then clsid6.Close()
            If clsid5 IsNot Nothing Then clsid5.Close()
            If clsid4 IsNot Nothing Then clsid4.Close()
            If clsid3 IsNot Nothing Then clsid3.Close()
            If clsid2 IsNot Nothing Then clsid2.Close()
            If clsid1 IsNot Nothing Then clsid1.Close()
            If clsid IsNot Nothing Then clsid.Close()
        Catch

        End Try
        ' This is outside the outer Try, so ReportHKUSSearchDone is queued on a pool thread whether the search
        ' finished or an exception cut it short.
        ThreadPool.QueueUserWorkItem(AddressOf ReportHKUSSearchDone)

    End Sub

    ''' <summary>
    ''' Counts the HKUS search as finished, on the UI thread.
    ''' </summary>
    Private Sub ReportHKUSSearchDone(ByVal state As Object)
        ' Me.Invoke blocks this pool thread until CountHKUSSearchDone has run on the thread that
        ' owns the control. If the control's handle has not been created or the control is
        ' disposed, Invoke throws and the empty Catch drops the exception, so the search is then
        ' not counted.
        Try
            Me.Invoke(New AllSchDoneClbck(AddressOf CountHKUSSearchDone))
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
