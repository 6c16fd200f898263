' Searches one registry key's subtree for a text and reports each hit to the form's grid.
' SeaRegCUR walks the subkeys of the key it is given, down to nine levels. It tests lowercased key
' names, value names and value data against the search text. Every match goes through
' DataGridView1.Invoke to wd as a path, value name and data triple. RegistryDataText turns each
' value's data into the text that is tested and listed, and HiveSearchDone is queued on the thread
' pool when the walk ends.
Imports System.Threading
Imports System.Management
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Microsoft.Win32

Imports System.ServiceProcess

Namespace Gadget1
Partial Public Class Searcher
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every Searcher instance. Within SeaRegCUR the parameter of the same name hides
    ''' this field, so nothing in this file reads or sets it.
    ''' </summary>
    Public Shared clase As Microsoft.Win32.RegistryKey


    ''' <summary>
    ''' Reports three kinds of rows. A key whose name holds the text gives (path, "", ""). A value
    ''' whose name holds it gives (path, name, ""). A value whose data text holds it gives (path,
    ''' name, data), so a value matching on both name and data yields two rows. The path is
    ''' CurReturnShortHiveCurr(clase.Name), a backslash, then the path relative to clase; relative
    ''' Software\A gives that prefix followed by "\Software\A".
    ''' </summary>
    Private Sub SeaRegCUR(ByVal clase As Microsoft.Win32.RegistryKey, ByVal TTX As String)

        ' Names and data are lowercased before Contains but rrv is not, so an upper-case letter in
        ' TTX matches nothing. An empty TTX is contained in every string, so every key within
        ' reach is reported, and every readable value is reported twice.
        Dim rrv As String = TTX

        ' Values held directly by clase are not searched, only its subkeys and what lies below
        ' them. If clase has no subkeys, the loop is skipped and HiveSearchDone is still queued.
        For Each subkeyName As String In clase.GetSubKeyNames()

            ' Invoke runs wd on the thread that owns DataGridView1 and waits for it to finish, so
            ' rows arrive in walk order. This report sits outside the Try below, so an exception
            ' from it leaves SeaRegCUR before HiveSearchDone is queued.
            If subkeyName.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & subkeyName, "", "")

            Try
                Dim subkey As Microsoft.Win32.RegistryKey
                ' Opened read-only. A key that cannot be opened for lack of rights throws into the
                ' Catch at the end of this iteration, which skips its whole subtree. A key removed
                ' since it was listed gives Nothing, and GetValueNames then throws into the inner
                ' Catch.
                subkey = clase.OpenSubKey(subkeyName, False)

                Try
                    For Each subkeyvalues As String In subkey.GetValueNames
                        ' The default value has an empty name, so it only matches by name when rrv
                        ' is empty; otherwise it can be found only through its data.
                        If subkeyvalues.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & subkeyName, subkeyvalues, "")

                        Dim value2 As String
                        ' GetValue gives Nothing for a value removed since the names were listed,
                        ' and ToString then throws into the Catch. Binary and multi-string data
                        ' are compared by their contents.
                        value2 = RegistryDataText(subkey.GetValue(subkeyvalues))
                        ' The row shows value2 as RegistryDataText built it, keeping its case;
                        ' only the test uses the lowercased copy.
                        If value2.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & subkeyName, subkeyvalues, value2)
                    Next
                Catch ex As Exception
                    ' This Continue For belongs to the subkeyName loop, not to the value loop it
                    ' interrupts. One unreadable value therefore drops the rest of this key's
                    ' values and its whole subtree, and the walk goes on with the next sibling.
                    ' Each deeper level does the same with its own loop.
                    Continue For
                End Try

                ' A key with no subkeys is closed here. GetSubKeyNames below then throws on the
                ' closed key, and the enclosing Catch ends the iteration, so the later Close for
                ' this level is not reached for a leaf.
                If subkey.SubKeyCount = 0 Then subkey.Close()

                ' The names are fetched once into an array, so closing subkey deeper in the walk
                ' does not disturb this loop.
                For Each mums As String In subkey.GetSubKeyNames()

                    ' The path stays relative to clase, not to subkey, because each level opens
                    ' its key from clase. Each level appends one name: Software, then Software\A,
                    ' then Software\A\B.
                    Dim defstr = subkeyName & "\" & mums
                    If mums.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr, "", "")

                    Try
                        Dim subke As Microsoft.Win32.RegistryKey
                        ' Opened from clase by its full relative path rather than from subke's
                        ' parent. The next key is always opened from clase, which is never closed
                        ' here, so the walk continues after the deepest level closes every key in
                        ' its chain.
                        subke = clase.OpenSubKey(defstr, False)

                        Try
                            For Each subkeyval As String In subke.GetValueNames
                                If subkeyval.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr, subkeyval, "")

                                Dim val2 As String
                                val2 = RegistryDataText(subke.GetValue(subkeyval))
                                If val2.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr, subkeyval, val2)
                            Next
                        Catch ex As Exception
                            Continue For
                        End Try

                        If subke.SubKeyCount = 0 Then subke.Close()

                        For Each mums3 As String In subke.GetSubKeyNames()

                            Dim defstr3 = defstr & "\" & mums3
                            If mums3.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr3, "", "")

                            Try
                                Dim subke3 As Microsoft.Win32.RegistryKey
                                subke3 = clase.OpenSubKey(defstr3, False)

                                Try
                                    For Each subkeyval3 As String In subke3.GetValueNames
                                        If subkeyval3.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr3, subkeyval3, "")

                                        Dim val3 As String
                                        val3 = RegistryDataText(subke3.GetValue(subkeyval3))
                                        If val3.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr3, subkeyval3, val3)
                                    Next
                                Catch ex As Exception
                                    Continue For
                                End Try

                                If subke3.SubKeyCount = 0 Then subke3.Close()

                                For Each mums5 As String In subke3.GetSubKeyNames()

                                    Dim defstr5 = defstr3 & "\" & mums5
                                    If mums5.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr5, "", "")

                                    Try
                                        Dim subke5 As Microsoft.Win32.RegistryKey
                                        subke5 = clase.OpenSubKey(defstr5, False)

                                        Try
                                            For Each subkeyval5 As String In subke5.GetValueNames
                                                If subkeyval5.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr5, subkeyval5, "")

                                                Dim val5 As String
                                                val5 = RegistryDataText(subke5.GetValue(subkeyval5))
                                                If val5.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr5, subkeyval5, val5)
                                            Next
                                        Catch ex As Exception
                                            Continue For
                                        End Try

                                        If subke5.SubKeyCount = 0 Then subke5.Close()

                                        For Each mums7 As String In subke5.GetSubKeyNames()

                                            Dim defstr7 = defstr5 & "\" & mums7
                                            If mums7.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr7, "", "")

                                            Try
                                                Dim subke7 As Microsoft.Win32.RegistryKey
                                                subke7 = clase.OpenSubKey(defstr7, False)

                                                Try
                                                    For Each subkeyval7 As String In subke7.GetValueNames
                                                        If subkeyval7.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr7, subkeyval7, "")

                                                        Dim val7 As String
                                                        val7 = RegistryDataText(subke7.GetValue(subkeyval7))
                                                        If val7.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr7, subkeyval7, val7)
                                                    Next
                                                Catch ex As Exception
                                                    Continue For
                                                End Try

                                                If subke7.SubKeyCount = 0 Then subke7.Close()

                                                ' From here down the same steps repeat: report the
                                                ' name, open from clase, search the values, close a
                                                ' leaf, then list the children.
                                                For Each mums11 As String In subke7.GetSubKeyNames()

                                                    Dim defstr11 = defstr7 & "\" & mums11
                                                    If mums11.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr11, "", "")

                                                    Try
                                                        Dim subke11 As Microsoft.Win32.RegistryKey
                                                        subke11 = clase.OpenSubKey(defstr11, False)

                                                        Try
                                                            For Each subkeyval11 As String In subke11.GetValueNames
                                                                If subkeyval11.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr11, subkeyval11, "")

                                                                Dim val11 As String
                                                                val11 = RegistryDataText(subke11.GetValue(subkeyval11))
                                                                If val11.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr11, subkeyval11, val11)
                                                            Next
                                                        Catch ex As Exception
                                                            Continue For
                                                        End Try



                                                        If subke11.SubKeyCount = 0 Then subke11.Close()

                                                        For Each mums13 As String In subke11.GetSubKeyNames()

                                                            Dim defstr13 = defstr11 & "\" & mums13
                                                            If mums13.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr13, "", "")

                                                            Try
                                                                Dim subke13 As Microsoft.Win32.RegistryKey
                                                                subke13 = clase.OpenSubKey(defstr13, False)

                                                                Try
                                                                    For Each subkeyval13 As String In subke13.GetValueNames
                                                                        If subkeyval13.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr13, subkeyval13, "")

                                                                        Dim val13 As String
                                                                        val13 = RegistryDataText(subke13.GetValue(subkeyval13))
                                                                        If val13.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr13, subkeyval13, val13)
                                                                    Next
                                                                Catch ex As Exception
                                                                    Continue For
                                                                End Try


                                                                If subke13.SubKeyCount = 0 Then subke13.Close()

                                                                For Each mums15 As String In subke13.GetSubKeyNames()

                                                                    Dim defstr15 = defstr13 & "\" & mums15
                                                                    If mums15.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr15, "", "")

                                                                    Try
                                                                        Dim subke15 As Microsoft.Win32.RegistryKey
                                                                        subke15 = clase.OpenSubKey(defstr15, False)

                                                                        Try
                                                                            For Each subkeyval15 As String In subke15.GetValueNames
                                                                                If subkeyval15.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr15, subkeyval15, "")

                                                                                Dim val15 As String
                                                                                val15 = RegistryDataText(subke15.GetValue(subkeyval15))
                                                                                If val15.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr15, subkeyval15, val15)
                                                                            Next
                                                                        Catch ex As Exception
                                                                            Continue For
                                                                        End Try

                                                                        If subke15.SubKeyCount = 0 Then subke15.Close()

                                                                        ' This is the ninth and last level below clase. Its
                                                                        ' keys have their names and values searched, but
                                                                        ' their own subkeys are never listed. With clase at
                                                                        ' a hive root, Software\A\B\C\D\E\F\G\H is searched
                                                                        ' and anything below it is not.
                                                                        For Each mums17 As String In subke15.GetSubKeyNames()

                                                                            Dim defstr17 = defstr15 & "\" & mums17
                                                                            If mums17.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr17, "", "")

                                                                            Try
                                                                                Dim subke17 As Microsoft.Win32.RegistryKey
                                                                                subke17 = clase.OpenSubKey(defstr17, False)

                                                                                Try
                                                                                    ' A failure here falls into an empty Catch. It ends
                                                                                    ' only this key's values and skips the Close calls
                                                                                    ' below, and the mums17 loop then moves to the next
                                                                                    ' sibling.
                                                                                    For Each subkeyval17 As String In subke17.GetValueNames
                                                                                        If subkeyval17.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr17, subkeyval17, "")

                                                                                        Dim val17 As String
                                                                                        val17 = RegistryDataText(subke17.GetValue(subkeyval17))
                                                                                        If val17.ToLower.Contains(rrv) Then DataGridView1.Invoke(New CurRegClbck(AddressOf wd), CurReturnShortHiveCurr(clase.Name) & "\" & defstr17, subkeyval17, val17)
                                                                                    Next

                                                                                    ' After each ninth-level key, every key in its chain
                                                                                    ' is closed, ancestors included. Later siblings at
                                                                                    ' every level still open, because they are opened
                                                                                    ' from clase. The Close calls on these same keys on
                                                                                    ' the way back up have no further effect.
                                                                                    subke17.Close()
                                                                                    subke15.Close()
                                                                                    subke13.Close()
                                                                                    subke11.Close()
                                                                                    subke7.Close()
                                                                                    subke5.Close()
                                                                                    subke3.Close()
                                                                                    subke.Close()
                                                                                    subkey.Close()
                                                                                Catch ex As Exception

                                                                                End Try

                                                                            Catch ex As Exception

                                                                            End Try
                                                                        Next
                                                                        ' Reached once all children of subke15 are walked.
                                                                        ' The key may already have been closed at the
                                                                        ' deepest level.
                                                                        subke15.Close()
                                                                    Catch ex As Exception

                                                                    End Try
                                                                Next
                                                                subke13.Close()
                                                            Catch ex As Exception

                                                            End Try
                                                        Next
                                                        subke11.Close()
                                                    Catch ex As Exception

                                                    End Try
                                                Next
                                                subke7.Close()
                                            Catch ex As Exception

                                            End Try
                                        Next
                                        subke5.Close()
                                    Catch ex As Exception

                                    End Try
                                Next
                                subke3.Close()
                            Catch ex As Exception

                            End Try
                        Next
                        subke.Close()
                    Catch ex As Exception

                    End Try
                Next
                ' Keys whose subtree never reached the ninth level were not closed there, and they
                ' are closed at this point on the way back up.
                subkey.Close()


            Catch ex As Exception

            End Try

        Next

        ' Queued only after every subtree has been walked. Each Invoke has already returned by
        ' then, so all rows are in the grid when HiveSearchDone starts. HiveSearchDone runs on a
        ' pool thread, not the interface thread.
        ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf HiveSearchDone))
    End Sub

    ''' <summary>
    ''' A value's data as searched and listed: multi-string lines joined by spaces, binary bytes as
    ''' hex pairs, any other data through ToString.
    ''' </summary>
    Private Shared Function RegistryDataText(ByVal data As Object) As String
        ' A multi-string value becomes its lines joined by single spaces. For example, {"a", "b"}
        ' gives "a b", so a search text can match across two lines.
        If TypeOf data Is String() Then Return String.Join(" ", CType(data, String()))
        ' BitConverter gives uppercase pairs joined by dashes, which become spaces here: bytes 10
        ' and 255 give "0A FF". The test then sees "0a ff", so hex text matches only with a space
        ' between pairs. An empty array gives an empty string.
        If TypeOf data Is Byte() Then Return BitConverter.ToString(CType(data, Byte())).Replace("-", " ")
        ' Other kinds go through ToString, so a DWORD or QWORD shows as a decimal number: 255
        ' becomes "255", and hex search text does not find it. An expandable string comes from
        ' GetValue with its environment variables already expanded, so the expanded text is what
        ' gets matched and listed.
        Return data.ToString
    End Function

End Class
End Namespace
