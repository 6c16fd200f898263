' Scans fixed Windows, browser and application locations for disposable files and folders, and
' turns each hit into one comma-separated text row. The public scan methods each append rows to an
' ArrayList supplied by the caller. The fill methods then take a list of those ArrayLists, drop
' repeated rows by checking a ListBox, split each row with RowSplitter and sum its byte field into
' XSZ. State passes through Shared fields, so CurrUsrDirPath must be set before the per-user
' scans, and GTDRIR must fill didarray before ATFF, which empties it. While IsMVisible is true,
' progress counters and a running byte total on PanelMainCleaner change as the work proceeds.
' Nearly every step has its own Try with an empty Catch, so an unreadable location is skipped and
' the rest of the scan goes on.
Namespace W8_Sidebar
''' <summary>
''' Every member is Shared, so the fields below form one process-wide state. A scan and a fill
''' running at the same time read and write the same XX, XSZ, R and didarray.
''' </summary>
<Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust"), Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust"), Security.Permissions.PermissionSet(Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> Public NotInheritable Class GetJunkFilesAndFolders
    ''' <summary>
    ''' Public backing field of IsMVisible. The setter adds no logic, so writing this field directly
    ''' has the same effect as setting the property.
    ''' </summary>
    Public Shared _IsMainVisible As Boolean
    ''' <summary>
    ''' Gate for all writes to PanelMainCleaner in this class. When it is false, scans and fills
    ''' still build and count rows but leave that panel's counters and totals untouched.
    ''' </summary>
    Public Shared Property IsMVisible As Boolean

        Get

            Return _IsMainVisible

        End Get
        Set(ByVal value As Boolean)

            _IsMainVisible = value

        End Set

    End Property
    ''' <summary>
    ''' Directory list filled by GTDRIR and read by AllTempFileFinder, which clears it when done.
    ''' Folders that ExcludeDirs rejects are still in it, because GetDirectories adds a whole level
    ''' before testing which entries to descend into.
    ''' </summary>
    Public Shared didarray As New ArrayList
    Private Shared filarray As New ArrayList
    Private Shared filinf As IO.FileInfo
    ''' <summary>
    ''' Suffixes tested against the lowercased path, so each entry must be lowercase and include its
    ''' leading dot, or a leading backslash when it names a whole file.
    ''' </summary>
    Private Shared dsz As String() = {".tmp", ".bak", ".chk", ".dmp", ".old", ".err", ".errorlog", "\thumbs.db", ".db$", ".$db", ".temp"}

    ''' <summary>
    ''' Turns the byte field of a split row into a Long for the XSZ total, and maps anything it
    ''' cannot parse to 0 instead of failing.
    ''' </summary>
    Private NotInheritable Class GetNumerSize

        ''' <summary>
        ''' This private helper hides the Visual Basic IsNumeric inside this class. It accepts only
        ''' strings that parse as a 64-bit Long.
        ''' </summary>
        Private Shared Function IsNumeric(ByVal dstr As String) As Boolean

            Dim dComp As Long = 0

            Return Long.TryParse(dstr, dComp)

        End Function

        ''' <summary>
        ''' Worked cases: "2048" gives 2048, while "", "1.5" or a number beyond the Long range fail
        ''' TryParse and give 0. The Try around CLng covers the second conversion, and any exception
        ''' there also gives 0.
        ''' </summary>
        Public Shared Function TryLong(ByVal sb As String) As Long
            Dim sba As Long = 0

            ' Long.TryParse accepts any 64-bit value. An empty byte column, as in folder rows,
            ' yields 0 here, so such rows add nothing to XSZ.
            If IsNumeric(sb) Then

                Try

                    sba = CLng(sb)
                    Return sba

                Catch ex As Exception

                    sba = 0

                    Return sba

                End Try

            Else

                sba = 0

                Return sba

            End If

        End Function

    End Class

    ''' <summary>
    ''' Count of distinct rows held by the ListBox during the latest fill. It is copied to
    ''' PanelMainCleaner.PGBmax, so the bar's maximum grows as rows arrive.
    ''' </summary>
    Public Shared XX As Integer = 0
    ''' <summary>
    ''' Byte total of the latest fill: the sum of the fifth field over rows that were new to the
    ''' ListBox. Each fill method resets it to 0 before starting.
    ''' </summary>
    Public Shared XSZ As Long = 0
    ''' <summary>
    ''' Splits a row back into exactly five fields, even when the file or folder path inside it
    ''' contains commas.
    ''' </summary>
    Private NotInheritable Class RowSplitter

        ''' <summary>
        ''' Scratch arrays shared by all calls. ReturnRealR reassigns both on every call, so no call
        ''' depends on their earlier contents.
        ''' </summary>
        Private Shared rets As String() = {}
        Private Shared ensars As String() = {}

        Private Sub New()
        End Sub
        ''' <summary>
        ''' If sr is Nothing, Split throws inside the Try and the empty array assigned first is
        ''' returned. Otherwise the row is used as split when it has at most five fields, or rebuilt
        ''' when a comma in the path produced extra fields.
        ''' </summary>
        Public Shared Function ReturnRealR(ByVal sr As String) As String()
            rets = {}
            Try
                ensars = sr.Split(","c)
                ' Five or fewer fields are taken as is, so a row with fewer than five fields comes
                ' back with fewer than five entries.
                If ensars.Count <= 5 Then
                    rets = sr.Split(","c)
                ElseIf ensars.Count > 5 Then
                    rets = ComposeTooManyCommaString(ensars)
                End If
            Catch ex As Exception

            End Try
            Return rets
        End Function

        ''' <summary>
        ''' Example: ",C:\a,b\x.tmp,T,1 KB,1024" splits into six parts: "", "C:\a", "b\x.tmp", "T",
        ''' "1 KB", "1024". The last three are taken from the end, the middle parts rejoin as
        ''' "C:\a,b\x.tmp", and the result is {"", "C:\a,b\x.tmp", "T", "1 KB", "1024"}.
        ''' </summary>
        Private Shared Function ComposeTooManyCommaString(ByVal _msr As String()) As String()
            Dim sbl As String = Nothing
            Dim psz As String = _msr(_msr.Count - 1)
            Dim sbr As String = _msr(_msr.Count - 2)
            Dim var As String = _msr(_msr.Count - 3)
            ' Index 0 is the empty leading field and the last three indexes are time, readable
            ' size and bytes. Only indexes 1 through Count-4 belong to the path, and each gets its
            ' comma back.
            For i = 1 To _msr.Count - 4
                sbl &= _msr(i) & ","
            Next
            ' Removes the comma appended after the last path piece. With more than five fields the
            ' loop runs at least twice, so sbl is never Nothing here.
            sbl = sbl.Substring(0, (sbl.Length - 1))
            Return {"", sbl, var, sbr, psz}
        End Function
        ''' <summary>
        ''' Called after each row by mFormFillPrimDGV to release the scratch arrays between rows.
        ''' </summary>
        Public Shared Sub Clear__Strs()

            ensars = Nothing
            rets = Nothing

        End Sub
    End Class
    ''' <summary>
    ''' Last row split by a fill method. fdgv stores this same array reference, so the next split
    ''' must create a new array rather than reuse this one. ReturnRealR does create a new one on
    ''' every call.
    ''' </summary>
    Public Shared R As String() = {}
    ''' <summary>
    ''' Base folder for every per-user scan. Paths are built by appending text such as "Local\..."
    ''' or "Roaming\...", so it must end with a backslash and name the folder that holds Local,
    ''' LocalLow and Roaming. While it is empty, those paths are taken relative to the current
    ''' directory.
    ''' </summary>
    Public Shared CurrUsrDirPath As String = ""
    Public Delegate Sub fdgv(ByRef S As String())
    ''' <summary>
    ''' Row builder used by AllTempFileFinder. The other builder classes below share its body, each
    ''' serving one scan method, so a change to the row layout must be made in all of them.
    ''' </summary>
    Private NotInheritable Class RettFRow

        Private Sub New()

        End Sub
        Public Shared Function gtROWRAS(ByVal FFIL As String) As String

            ' The FileInfo is created outside the Try, so a malformed path throws to the caller,
            ' whose own Try absorbs it. Inside the Try, reading Length on a file deleted since it
            ' was listed throws and ends up in the Catch.
            Dim fi As New IO.FileInfo(FFIL)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                ' Row layout is ",path,last write time,readable size,bytes", with a leading empty
                ' field that RowSplitter relies on for the five-field count. fqr is raised before the
                ' row is returned, so it runs ahead as a live total during the scan.
                Return Chr(44) & "" & FFIL & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                ' An empty string stands in for the row, and the caller adds it to its list as it
                ' does any other result.
                Return ""

            End Try


        End Function

    End Class

    ''' <summary>
    ''' Builds rows for TMInterFF in the same five-field layout, adding each file's length to
    ''' PanelMainCleaner.fqr while the panel is visible.
    ''' </summary>
    Private NotInheritable Class GetTpIntF

        Private Sub New()
        End Sub
        Public Shared Function IntROW(ByVal sr As String) As String

            Dim fi As New IO.FileInfo(sr)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & sr & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function

    End Class

    ''' <summary>
    ''' Builds rows for allFplusF, covering temp folders and Google Earth caches, in the shared
    ''' five-field layout.
    ''' </summary>
    Private NotInheritable Class GetAllFplF

        Private Sub New()

        End Sub
        Public Shared Function RwBq(ByVal dg As String) As String

            Dim fi As New IO.FileInfo(dg)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & dg & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function

    End Class

    ''' <summary>
    ''' Builds rows for AllHistOry in the shared five-field layout.
    ''' </summary>
    Private NotInheritable Class HSTRow

        Private Sub New()

        End Sub
        Public Shared Function GTHSTRow(ByVal rs As String) As String

            Dim fi As New IO.FileInfo(rs)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & rs & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function

    End Class

    ''' <summary>
    ''' Builds rows for AllCooKys and also holds the helpers that find Firefox profile subfolders
    ''' and pick out its database files by name.
    ''' </summary>
    Private NotInheritable Class GCOOK
        Private Sub New()
        End Sub

        Public Shared Function GetCok(ByVal str As String) As String

            Dim fi As New IO.FileInfo(str)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & str & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function

        ''' <summary>
        ''' Adds every descendant folder of StartPath to DirectoryList. Each level's children are
        ''' added before recursing, so direct children come first in the list. Each recursive call
        ''' has its own Try, so a folder that cannot be listed loses only its own subtree.
        ''' </summary>
        Public Shared Sub GetFFoxDirectories(ByVal StartPath As String, ByRef DirectoryList As ArrayList)
            Try
                Dim RetArray() As String = IO.Directory.GetDirectories(StartPath)
                DirectoryList.AddRange(RetArray)

                For Each Item As String In RetArray

                    GetFFoxDirectories(Item, DirectoryList)

                Next

            Catch ex As Exception

            End Try

        End Sub
        ''' <summary>
        ''' Returns the first path in list order that ends with drname. The match is case-sensitive
        ''' and may be at any depth. When nothing matches it returns "", which IO.Directory.Exists
        ''' reports as missing, so the caller skips that location.
        ''' </summary>
        Public Shared Function GetFFoxOfflineCache(ByVal ffoxArray As ArrayList, ByVal drname As String) As String
            Dim rsa As String = ""
            Try
                For Each dst As String In ffoxArray
                    If dst.EndsWith(drname) = True Then
                        rsa = dst
                        Exit For

                    End If
                    dst = Nothing
                Next
            Catch ex As Exception
            End Try

            Return rsa

        End Function

        ''' <summary>
        ''' Matches the three database file names by suffix wherever they appear under the profile.
        ''' Or evaluates all three tests, which is harmless because EndsWith has no side effects.
        ''' </summary>
        Public Shared Function GetFirefoxSQLites(ByVal sqstr As String) As Boolean
            If sqstr.EndsWith("content-prefs.sqlite") = True Or sqstr.EndsWith("permissions.sqlite") = True Or sqstr.EndsWith("formhistory.sqlite") = True Then
                Return True
            Else
                Return False

            End If
        End Function
    End Class

    ''' <summary>
    ''' Builds rows for AllErrorFiles in the shared five-field layout.
    ''' </summary>
    Private NotInheritable Class ErrGetS

        Private Sub New()

        End Sub
        Public Shared Function GetErrS(ByVal str As String) As String

            Dim fi As New IO.FileInfo(str)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & str & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function


    End Class

    ''' <summary>
    ''' Builds rows for AllWPlusLog in the shared five-field layout.
    ''' </summary>
    Private NotInheritable Class GetLGAlF

        Private Sub New()

        End Sub

        Public Shared Function LogMain(ByVal pstr As String) As String

            Dim fi As New IO.FileInfo(pstr)
            Try
                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & pstr & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString

            Catch ex As Exception

                Return ""

            End Try


        End Function


    End Class

    ''' <summary>
    ''' Builds rows for AllDownloadedWUpdateFiles in the shared five-field layout.
    ''' </summary>
    Private NotInheritable Class GetDWUpdF

        Private Sub New()

        End Sub
        Public Shared Function DWMain(ByVal tr As String) As String

            Dim fi As New IO.FileInfo(tr)

            Try

                If IsMVisible Then
                    PanelMainCleaner.fqr += fi.Length
                End If

                Return Chr(44) & "" & tr & Chr(44) & "" & fi.LastWriteTime.ToString & Chr(44) & "" & mGetSizeReadable(fi.Length) &
                       Chr(44) & "" & fi.Length.ToString


            Catch ex As Exception

                Return ""

            End Try

        End Function


    End Class

    ''' <summary>
    ''' Must run before ATFF, which reads and then empties didarray. Clearing first keeps folders
    ''' from an earlier run from being scanned again.
    ''' </summary>
    Public Shared Sub GTDRIR(ByVal StGth As String)

        didarray.Clear()
        GetDirectories(StGth, didarray)

    End Sub
    ''' <summary>
    ''' Depth-first walk that adds each level to DirectoryList before descending. An exception at
    ''' one level ends that level's loop in the Catch, while the parent's loop carries on with its
    ''' next child.
    ''' </summary>
    Private Shared Sub GetDirectories(ByVal StartPath As String, ByRef DirectoryList As ArrayList)

        Try
            Dim RetArray() As String = IO.Directory.GetDirectories(StartPath)
            DirectoryList.AddRange(RetArray)

            ' FirstPGB rises once per folder listed and once per child visited. It later becomes
            ' the starting value of SecondPGB in AllTempFileFinder.
            If IsMVisible Then
                PanelMainCleaner.FirstPGB += 1
            End If


            For Each Item As String In RetArray

                ' A True result means descend. Folders failing the test are already in the list
                ' from AddRange, so their own top-level files are still scanned, but their
                ' subfolders are not.
                If ExcludeDirs(Item) = True Then

                    GetDirectories(Item, DirectoryList)

                End If

                If IsMVisible Then
                    PanelMainCleaner.FirstPGB += 1
                End If

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tests the path from its tenth character onward. Example: for "C:\Users\Default",
    ''' Substring(9) is "Default", so the result is False and the walk does not descend. A path
    ''' shorter than nine characters makes Substring throw, and GetDirectories' Catch ends the loop
    ''' over that level.
    ''' </summary>
    Private Shared Function ExcludeDirs(ByVal item As String) As Boolean

        If item.Substring(9).StartsWith("Administrator") = False And item.Substring(9).StartsWith("Default") = False And
            item.Substring(9).StartsWith("Default User") = False Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Converts a byte count to binary units with up to three decimals. Example: 1572864 is at
    ''' least 1048576, so the MB branch gives 1572864 &gt;&gt; 10 = 1536, and 1536 / 1024 = 1.5,
    ''' returned as "1.5 MB".
    ''' </summary>
    Private Shared Function mGetSizeReadable(ByVal i As Long) As String

        Dim sign As String = If((i < 0), "-", "")

        Dim readable As Double = If(((i < 0)), (-i), i)

        Dim suffix As String = Nothing


        ' The thresholds are 2^60, 2^50, 2^40, 2^30, 2^20 and 2^10. Each branch shifts right by
        ' ten bits fewer than its unit, so the single division by 1024 below finishes the scaling
        ' and keeps a fractional part.
        If i >= &H1000000000000000 Then

            suffix = "EB"

            readable = (i >> 50)

        ElseIf i >= &H4000000000000 Then

            suffix = "PB"

            readable = (i >> 40)

        ElseIf i >= &H10000000000 Then

            suffix = "TB"

            readable = (i >> 30)

        ElseIf i >= &H40000000 Then

            suffix = "GB"

            readable = (i >> 20)

        ElseIf i >= &H100000 Then

            suffix = "MB"

            readable = (i >> 10)

        ElseIf i >= &H400 Then

            suffix = "KB"

            ' For KB no shift is needed: i / 1024 is already the value in kilobytes. Example: 1536
            ' gives 1.5, returned as "1.5 KB".
            readable = i

        Else

            ' Below 1024 the count is returned as a whole number of bytes. Example: 512 gives "512
            ' B".
            Return i.ToString((sign & "0 B"))  ' Byte

        End If

        readable = (readable / 1024)

        ' The "0.### " pattern keeps up to three decimals and drops trailing zeros, then a space
        ' precedes the suffix. The decimal separator is always a dot, so it never adds a comma.
        Return ((sign & readable.ToString("0.### ", Globalization.CultureInfo.InvariantCulture)) & suffix)

    End Function

    ''' <summary>
    ''' Rows come out in input order: list by list, then row by row within each list.
    ''' </summary>
    Public Shared Sub FillInPrimDGV(ByVal lbx As ListBox, ByVal ary As List(Of ArrayList), ByVal fdgv As List(Of String()))

        SortAndFillPrimDGV(lbx, ary, fdgv)

    End Sub

    ''' <summary>
    ''' Fills a list of field arrays instead of a grid. Unlike mFormFillPrimDGV, it leaves the input
    ''' lists and the ListBox filled after it returns.
    ''' </summary>
    Public Shared Sub SortAndFillPrimDGV(ByVal lbx As ListBox, ByVal ary As List(Of ArrayList), ByVal fdgv As List(Of String()))

        XX = 0
        XSZ = 0


        ' ThirdPGB starts from the current SecondPGB, so the fill continues the scan's progress
        ' value instead of restarting it.
        PanelMainCleaner.ThirdPGB = PanelMainCleaner.SecondPGB

        ' _junkCount stays at -1 throughout the fill, and is set back to -1 after every row. It
        ' receives XSZ only after all lists are done, or 0 if the outer loop fails.
        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1

        Try
            Dim temp_ As ArrayList

            For Each temp_ In ary
                Try
                    If temp_.Count > 0 Then
                        Try
                            For Each se As String In temp_

                                Try


                                    ' The ListBox serves as the set of rows already seen, so a row
                                    ' produced twice is kept once. Because it is not cleared here,
                                    ' rows added by an earlier call are also skipped.
                                    If Not lbx.Items.Contains(se) = True Then
                                        R = RowSplitter.ReturnRealR(se)
                                        lbx.Items.Add(se)

                                        fdgv.Add(R)

                                        XX = lbx.Items.Count

                                        If IsMVisible Then
                                            PanelMainCleaner.PGBmax = XX
                                        End If

                                        If IsMVisible Then
                                            PanelMainCleaner.ThirdPGB += 1
                                        End If

                                        ' The fifth field holds the byte count. Folder rows carry
                                        ' "0" there, so only file rows raise XSZ.
                                        XSZ += GetNumerSize.TryLong(R(4))

                                    End If

                                Catch ex As Exception

                                End Try

                                FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1


                            Next
                        Catch ex As Exception

                        End Try


                    End If

                Catch ex As Exception

                End Try

            Next

            ' Replaces the running total built up during the scan with the total over distinct
            ' rows. A file listed twice was added to fqr twice during scanning but adds to XSZ
            ' only once.
            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = XSZ

            If IsMVisible Then
                PanelMainCleaner.fqr = XSZ
            End If


        Catch ex As Exception

            ' Reached only for failures outside the inner Trys, such as ary being Nothing. A
            ' Nothing inner list fails within its own Try and is skipped.
            If IsMVisible Then
                PanelMainCleaner.SecondPGB = 0
            End If

            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = 0

        End Try

    End Sub

    ''' <summary>
    ''' Returns XSZ as it stands when the fill returns. After an outer failure, that is the partial
    ''' sum reached before the failure.
    ''' </summary>
    Public Shared Function MainPrimDGV(ByVal lbx As ListBox, ByVal ary As List(Of ArrayList), ByVal bdgv As DataGridView) As Long

        mFormFillPrimDGV(lbx, ary, bdgv)
        Return XSZ

    End Function
    ''' <summary>
    ''' Same merge as SortAndFillPrimDGV, but it adds rows to the grid and then empties the caller's
    ''' lists and the ListBox. Repeats are therefore dropped only within one call.
    ''' </summary>
    Public Shared Sub mFormFillPrimDGV(ByVal lbx As ListBox, ByVal ary As List(Of ArrayList), ByVal bdgv As DataGridView)

        XX = 0
        XSZ = 0

        FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1

        Try
            Dim temp_ As ArrayList

            For Each temp_ In ary
                Try
                    If temp_.Count > 0 Then
                        Try
                            For Each se As String In temp_

                                Try

                                    If Not lbx.Items.Contains(se) = True Then
                                        R = RowSplitter.ReturnRealR(se)
                                        lbx.Items.Add(se)

                                        ' The field array is passed as the row's cell values, so
                                        ' the five fields fill cells in column order.
                                        bdgv.Rows.Add(R)

                                        XX = lbx.Items.Count

                                        If IsMVisible Then
                                            PanelMainCleaner.PGBmax = XX
                                        End If

                                        If IsMVisible Then
                                            PanelMainCleaner.ThirdPGB += 1
                                        End If

                                        XSZ += GetNumerSize.TryLong(R(4))

                                    End If

                                Catch ex As Exception

                                End Try

                                R = Nothing
                                se = Nothing
                                ' R has already been set to Nothing, and the grid holds its own
                                ' cells, so releasing the scratch arrays after each row does not
                                ' affect the grid.
                                RowSplitter.Clear__Strs()

                                FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = -1
                            Next
                        Catch ex As Exception

                        End Try

                    End If

                Catch ex As Exception

                End Try


                ' Each inner list is emptied after its rows are processed, so the ArrayLists the
                ' scan methods filled come back empty to their owners.
                temp_.Clear()
                temp_.Capacity = 1
                temp_.TrimToSize()


            Next

            ' The outer list is emptied as well, so calling again with the same list adds nothing.
            ary.Clear()
            ary.Capacity = 1
            ary.TrimExcess()

            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = XSZ

            If IsMVisible Then
                PanelMainCleaner.fqr = XSZ
            End If

        Catch ex As Exception

            If IsMVisible Then
                PanelMainCleaner.SecondPGB = 0
            End If


            FSWOnCreatedOnDeletion.ConstructFSW.FTMonitor._junkCount = 0

        End Try

        ' Outside the Try, so the ListBox is cleared even after an outer failure.
        lbx.Items.Clear()


    End Sub


    Public Shared Sub ATFF(ByVal firet As ArrayList)
        AllTempFileFinder(firet)
    End Sub

    ''' <summary>
    ''' Reads didarray, so GTDRIR must have filled it first. After this runs didarray is empty, and
    ''' a second call without GTDRIR finds nothing.
    ''' </summary>
    Private Shared Sub AllTempFileFinder(ByVal firet As ArrayList)

        If IsMVisible Then
            ' SecondPGB continues from the value FirstPGB reached during the directory walk.
            PanelMainCleaner.SecondPGB = PanelMainCleaner.FirstPGB
        End If

        Try

            For Each item As String In didarray

                Try

                    ' Only top-level files are read, because every subfolder to be scanned is
                    ' already a separate entry in didarray.
                    For Each sk In My.Computer.FileSystem.GetFiles(item, FileIO.SearchOption.SearchTopLevelOnly)

                        Try

                            For Each ds As String In dsz
                                ' The path is lowercased before testing, so "A.TMP" matches
                                ' ".tmp". No entry of dsz is a suffix of another, so a file
                                ' matches at most one entry and is added at most once, even though
                                ' the loop does not stop after a match.
                                If sk.ToLower.EndsWith(ds) = True Then

                                    firet.Add(RettFRow.gtROWRAS(sk))

                                    If IsMVisible Then
                                        PanelMainCleaner.SecondPGB += 1
                                    End If

                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If
                                End If
                                ds = Nothing
                            Next

                        Catch ex As Exception

                        End Try
                        sk = Nothing

                    Next

                Catch ex As Exception

                End Try
                item = Nothing


            Next

            ' Empties the shared directory list once the scan finishes, even if some folders
            ' failed.
            didarray.Clear()
            didarray.TrimToSize()



        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub InterFF(ByVal ARYNT As ArrayList)
        TMInterFF(ARYNT)
    End Sub

    ''' <summary>
    ''' Lists the browser cache folder as folder rows and its files as file rows, then lists the
    ''' low-integrity cache tree.
    ''' </summary>
    Private Shared Sub TMInterFF(ByVal ARYNT As ArrayList)

        Try

            Dim tr As String = CurrUsrDirPath & "Local\Microsoft\Windows\Temporary Internet Files\Content.IE5"

            If IO.Directory.Exists(tr) = True Then
                Try

                    Dim drr() As String = IO.Directory.GetDirectories(tr)

                    For Each rdr As String In drr

                        Dim dir As New IO.DirectoryInfo(rdr)

                        ' Only subfolders with at least one top-level file get a folder row. A
                        ' folder row has an empty readable size and "0" bytes, so it adds nothing
                        ' to XSZ.
                        If dir.GetFiles.Count > 0 Then
                            ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If
                        End If

                        rdr = Nothing
                    Next


                Catch ex As Exception

                End Try

                Try
                    For Each fil In My.Computer.FileSystem.GetFiles(tr, FileIO.SearchOption.SearchAllSubDirectories)


                        ' Skips any path containing "container.dat" anywhere. The test is
                        ' case-sensitive.
                        If fil.Contains("container.dat") = False Then
                            Try
                                ARYNT.Add(GetTpIntF.IntROW(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try


                        End If

                        fil = Nothing
                    Next

                Catch ex As Exception

                End Try

                tr = Nothing

            End If

            Dim tr2 As String = CurrUsrDirPath & "Local\Microsoft\Windows\INetCache\Low\IE"

            If IO.Directory.Exists(tr2) = True Then

                Try


                    ' Lists every file under this tree. The pass that follows lists the same files
                    ' again, apart from container.dat, so those rows appear twice. The fill step
                    ' keeps one copy of each.
                    For Each fil As String In My.Computer.FileSystem.GetFiles(tr2, FileIO.SearchOption.SearchAllSubDirectories)
                        Try

                            ARYNT.Add(GetTpIntF.IntROW(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                        fil = Nothing
                    Next

                Catch ex As Exception

                End Try


                Try
                    For Each fil In My.Computer.FileSystem.GetFiles(tr2, FileIO.SearchOption.SearchAllSubDirectories)


                        If fil.Contains("container.dat") = False Then
                            Try
                                ARYNT.Add(GetTpIntF.IntROW(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try


                        End If

                        fil = Nothing
                    Next

                Catch ex As Exception

                End Try

                tr2 = Nothing

            End If

        Catch ex As Exception

        End Try

        If IsMVisible Then
            ' Each scan category adds a fixed 100 to SecondPGB when it ends, whatever it found.
            PanelMainCleaner.SecondPGB += 100
        End If


    End Sub


    Public Shared Sub AllFiAndFo(ByVal ARYNT As ArrayList)

        allFplusF(ARYNT)

    End Sub

    ''' <summary>
    ''' Lists the reports folder as folder rows only. For the user Temp folder and C:\Temp it lists
    ''' folders and files, and for the Google Earth caches only files.
    ''' </summary>
    Private Shared Sub allFplusF(ByVal ARYNT As ArrayList)

        Try

            ' Only the subfolders of this folder are listed, as folder rows. Their files never get
            ' rows of their own.
            Dim ExDir As String = "C:\Windows\System32\oodag\reports"
            Dim dir As IO.DirectoryInfo
            If IO.Directory.Exists(ExDir) = True Then

                Dim aaw() As String = IO.Directory.GetDirectories(ExDir)
                Array.Sort(aaw, New mFileInfoComparerS)
                Try
                    Dim drr() As String = IO.Directory.GetDirectories(ExDir)

                    For Each rdr As String In drr

                        dir = New IO.DirectoryInfo(rdr)

                        If dir.GetFiles.Count > 0 Then

                            ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        End If

                        rdr = Nothing
                    Next


                Catch ex As Exception

                Finally

                    aaw = Nothing
                    ExDir = Nothing

                End Try


            End If


            Dim sdtr As String = CurrUsrDirPath + "Local\Temp"

            Try

                ' Every subfolder of the user Temp folder gets a folder row, including empty ones,
                ' unlike most folder listings in this class.
                For Each dr In IO.Directory.GetDirectories(sdtr)
                    Try

                        dir = New IO.DirectoryInfo(dr)

                        ARYNT.Add("," & CStr(dr) & "," & dir.LastWriteTime.ToString & ",,0")
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    dr = Nothing
                Next

            Catch ex As Exception

            End Try


            Try

                ' The recursive file search also lists files inside the folders just added, so
                ' such a file appears both under its folder row and in a row of its own.
                For Each fil In My.Computer.FileSystem.GetFiles(sdtr, FileIO.SearchOption.SearchAllSubDirectories)
                    Try

                        ARYNT.Add(GetAllFplF.RwBq(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next

            Catch ex As Exception

            End Try

            Try

                ' Unlike the user Temp folder, only subfolders that have top-level files get
                ' folder rows here.
                If IO.Directory.Exists("C:\Temp") = True Then
                    Try

                        For Each dr In IO.Directory.GetDirectories("C:\Temp")

                            dir = New IO.DirectoryInfo(dr)
                            If dir.GetFiles.Count > 0 Then
                                ARYNT.Add("," & CStr(dr) & "," & dir.LastWriteTime.ToString & ",,0")
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            End If

                            dr = Nothing
                        Next


                    Catch ex As Exception

                    End Try

                    Try
                        For Each fil In My.Computer.FileSystem.GetFiles("C:\Temp", FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(GetAllFplF.RwBq(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    End Try


                End If

            Catch ex As Exception

            End Try

            Try

                Dim googl As String = CurrUsrDirPath & "LocalLow\Google\GoogleEarth"

                If IO.Directory.Exists(googl) = True Then

                    ' When no matching folder exists, the helper returns Nothing, and the GetFiles
                    ' call below throws into its Catch, so that cache is skipped.
                    Dim unq = GetGoogleEarthUnifiedCacheAndWebDataFolder("unified_cache")
                    Dim wbq As String = GetGoogleEarthUnifiedCacheAndWebDataFolder("webdata")

                    Try

                        For Each fil In My.Computer.FileSystem.GetFiles(unq, FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(GetAllFplF.RwBq(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    End Try


                    Try

                        For Each fil In My.Computer.FileSystem.GetFiles(wbq, FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(GetAllFplF.RwBq(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    End Try

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If


    End Sub

    ''' <summary>
    ''' Returns the full path of a Google Earth subfolder whose lowercased name starts with _subdir.
    ''' The last match wins because the loop does not stop early. It returns Nothing when the base
    ''' folder or a match is missing. _subdir must be lowercase to match at all.
    ''' </summary>
    Private Shared Function GetGoogleEarthUnifiedCacheAndWebDataFolder(ByVal _subdir As String) As String
        Dim str As String = CurrUsrDirPath & "LocalLow\Google\GoogleEarth"
        Dim klr As String = Nothing

        If IO.Directory.Exists(str) = True Then

            Try

                For Each kr As String In IO.Directory.GetDirectories(str)
                    Dim rd As New IO.DirectoryInfo(kr)
                    If rd.Name.ToLower.StartsWith(_subdir) = True Then
                        klr = rd.FullName
                    End If
                Next

            Catch ex As Exception

            End Try

        End If

        Return klr

    End Function

    Public Shared Sub AllHist(ByVal ARYNT As ArrayList)

        AllHistOry(ARYNT)

    End Sub

    ''' <summary>
    ''' Covers the history folder and the browser's Recovery\Active folder.
    ''' </summary>
    Private Shared Sub AllHistOry(ByVal ARYNT As ArrayList)

        Try

            Dim ExDir As String = CurrUsrDirPath & "Local\Microsoft\Windows\History"

            If IO.Directory.Exists(ExDir) = True Then

                Try

                    Dim drr() As String = IO.Directory.GetDirectories(ExDir)

                    For Each rdr As String In drr

                        Dim dir As New IO.DirectoryInfo(rdr)

                        If dir.GetFiles.Count > 0 Then
                            ' Paths containing "History.IE5" get no folder row, but their files
                            ' are still listed by the loop below.
                            If rdr.ToString.Contains("History.IE5") = False Then
                                ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            End If

                            Try

                                ' Files are read only inside subfolders that have top-level files,
                                ' so a subfolder whose files sit deeper down is skipped whole.
                                For Each fil In My.Computer.FileSystem.GetFiles(rdr, FileIO.SearchOption.SearchAllSubDirectories)

                                    If fil.Contains("container.dat") = False Then
                                        Try
                                            ARYNT.Add(HSTRow.GTHSTRow(fil))

                                            If IsMVisible Then
                                                PanelMainCleaner.CNTER += 1
                                            End If

                                        Catch ex As Exception

                                        End Try

                                    End If

                                    fil = Nothing
                                Next

                            Catch ex As Exception

                            End Try

                        End If

                        rdr = Nothing
                    Next


                Catch ex As Exception

                Finally

                    ExDir = Nothing

                End Try

            End If

            Try

                Dim ExDir2 As String = CurrUsrDirPath & "Local\Microsoft\Internet Explorer\Recovery\Active"


                ' Every file here is listed, with no container.dat exclusion.
                If IO.Directory.Exists(ExDir2) = True Then

                    Try


                        For Each fil In My.Computer.FileSystem.GetFiles(ExDir2, FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(HSTRow.GTHSTRow(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    Finally

                        ExDir2 = Nothing

                    End Try

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If


    End Sub

    Public Shared Sub AllCoooky(ByVal ARYNT As ArrayList)

        AllCooKys(ARYNT)

    End Sub

    ''' <summary>
    ''' Covers cookie folders, thumbnail caches, and Firefox caches, crash data, telemetry and three
    ''' database files.
    ''' </summary>
    Private Shared Sub AllCooKys(ByVal ARYNT As ArrayList)

        Try

            Dim COokDir As String = CurrUsrDirPath & "Roaming\Microsoft\Windows\Cookies"

            If IO.Directory.Exists(COokDir) = True Then

                Try

                    Dim drr() As String = IO.Directory.GetDirectories(COokDir)


                    For Each rdr As String In drr

                        Dim dir As New IO.DirectoryInfo(rdr)

                        If dir.GetFiles.Count > 0 Then
                            ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        End If

                        rdr = Nothing
                    Next


                Catch ex As Exception

                End Try

                Try

                    For Each fil In My.Computer.FileSystem.GetFiles(COokDir, FileIO.SearchOption.SearchAllSubDirectories)
                        If fil.Contains("container.dat") = False Then
                            Try
                                ARYNT.Add(GCOOK.GetCok(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try
                        End If

                        fil = Nothing
                    Next

                Catch ex As Exception

                End Try

                COokDir = Nothing

            End If

            Try

                Dim ExCok As String = CurrUsrDirPath & "Local\Microsoft\Windows\INetCookies\Low"

                If IO.Directory.Exists(ExCok) = True Then

                    Try


                        For Each fil In My.Computer.FileSystem.GetFiles(ExCok, FileIO.SearchOption.SearchAllSubDirectories)


                            If fil.Contains("container.dat") = False Then
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try
                            End If

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    Finally

                        ExCok = Nothing

                    End Try


                End If

            Catch ex As Exception

            End Try

            Try

                Dim ExCok2 As String = CurrUsrDirPath & "Local\Microsoft\Windows\Explorer"

                If IO.Directory.Exists(ExCok2) = True Then

                    Try


                        For Each fil In My.Computer.FileSystem.GetFiles(ExCok2, FileIO.SearchOption.SearchAllSubDirectories)


                            ' Only files whose path contains "thumbcache" are taken from this
                            ' folder. The test is case-sensitive.
                            If fil.Contains("thumbcache") = True Then
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                            End If

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    Finally

                        ExCok2 = Nothing

                    End Try


                End If

            Catch ex As Exception

            End Try

            Dim cooklist As New ArrayList

            Try

                Dim ffox As String = CurrUsrDirPath & "Local\Mozilla\Firefox\Profiles"

                If IO.Directory.Exists(ffox) = True Then

                    ' Gathers every folder below the local profiles folder so that a cache folder
                    ' is found at any depth.
                    GCOOK.GetFFoxDirectories(ffox, cooklist)

                    ' Uses the first folder, in the walk's order, whose path ends with
                    ' "OfflineCache". Later matches are ignored.
                    Dim ffcok_ As String = GCOOK.GetFFoxOfflineCache(cooklist, "OfflineCache")

                    If IO.Directory.Exists(ffcok_) = True Then
                        Try

                            For Each fil In My.Computer.FileSystem.GetFiles(ffcok_, FileIO.SearchOption.SearchAllSubDirectories)
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                                fil = Nothing
                            Next
                        Catch ex As Exception

                        End Try

                    End If

                    ffox = Nothing
                    ffcok_ = Nothing

                End If
            Catch ex As Exception

            Finally

                cooklist.Clear()
                cooklist.TrimToSize()


            End Try

            Dim cooklist2 As New ArrayList

            Try
                Dim ffox As String = CurrUsrDirPath & "Local\Mozilla\Firefox\Profiles"

                If IO.Directory.Exists(ffox) = True Then

                    ' The folder tree is walked again into a fresh list, and the first folder
                    ' ending with "safebrowsing" is taken.
                    GCOOK.GetFFoxDirectories(ffox, cooklist2)

                    Dim ffcok_ As String = GCOOK.GetFFoxOfflineCache(cooklist2, "safebrowsing")

                    If IO.Directory.Exists(ffcok_) = True Then
                        Try


                            For Each fil In My.Computer.FileSystem.GetFiles(ffcok_, FileIO.SearchOption.SearchAllSubDirectories)
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                                fil = Nothing
                            Next

                        Catch ex As Exception

                        End Try

                    End If

                    ffox = Nothing
                    ffcok_ = Nothing

                End If

            Catch ex As Exception

            Finally

                cooklist2.Clear()
                cooklist2.TrimToSize()
                cooklist2.Clear()

            End Try

            Try

                Dim CrashReports As String = CurrUsrDirPath & "Roaming\Mozilla\Firefox\Crash Reports"

                If IO.Directory.Exists(CrashReports) = True Then

                    Try


                        For Each fil In My.Computer.FileSystem.GetFiles(CrashReports, FileIO.SearchOption.SearchAllSubDirectories)
                            Try
                                ARYNT.Add(GCOOK.GetCok(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    Finally
                        CrashReports = Nothing

                    End Try

                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        ' Roaming profile data is handled outside the outer Try, in a Try of its own, so failures
        ' above do not prevent it.
        Dim ffoxar As New ArrayList

        Try
            Dim ffox As String = CurrUsrDirPath & "Roaming\Mozilla\Firefox\Profiles"

            If IO.Directory.Exists(ffox) = True Then

                GCOOK.GetFFoxDirectories(ffox, ffoxar)

                ' Takes the first folder, in walk order, whose path ends with ".default". Direct
                ' children of Profiles come first in the list, so a profile folder at that level
                ' is chosen over a deeper folder with the same ending.
                Dim ffcok_ As String = GCOOK.GetFFoxOfflineCache(ffoxar, ".default")

                If IO.Directory.Exists(ffcok_) = True Then

                    Dim kswsz As String = ffcok_ & "\datareporting\archived"

                    If IO.Directory.Exists(kswsz) = True Then
                        Try

                            ' Only files inside subfolders of archived are listed. Files lying
                            ' directly in archived get no rows.
                            For Each kt In IO.Directory.GetDirectories(kswsz)

                                Try


                                    For Each fil In My.Computer.FileSystem.GetFiles(kt, FileIO.SearchOption.SearchAllSubDirectories)
                                        Try
                                            ARYNT.Add(GCOOK.GetCok(fil))
                                            If IsMVisible Then
                                                PanelMainCleaner.CNTER += 1
                                            End If

                                        Catch ex As Exception

                                        End Try

                                        fil = Nothing
                                    Next

                                Catch ex As Exception

                                End Try

                            Next


                        Catch ex As Exception

                        End Try

                    End If


                    Dim ksws As String = ffcok_ & "\saved-telemetry-pings"

                    If IO.Directory.Exists(ksws) = True Then
                        Try


                            For Each fil In My.Computer.FileSystem.GetFiles(ksws, FileIO.SearchOption.SearchAllSubDirectories)
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                                fil = Nothing
                            Next

                        Catch ex As Exception

                        End Try

                    End If

                    Dim ksws2 As String = ffcok_ & "\minidumps"

                    If IO.Directory.Exists(ksws2) = True Then
                        Try


                            For Each fil In My.Computer.FileSystem.GetFiles(ksws2, FileIO.SearchOption.SearchAllSubDirectories)
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                                fil = Nothing
                            Next
                        Catch ex As Exception

                        End Try

                    End If


                    Dim ksws3 As String = ffcok_ & "\crashes"

                    If IO.Directory.Exists(ksws3) = True Then
                        Try


                            For Each fil In My.Computer.FileSystem.GetFiles(ksws3, FileIO.SearchOption.SearchAllSubDirectories)
                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                                fil = Nothing
                            Next

                        Catch ex As Exception

                        End Try

                    End If


                    Try

                        ' Walks the whole chosen profile and keeps only the three database files
                        ' GetFirefoxSQLites matches.
                        For Each fil In My.Computer.FileSystem.GetFiles(ffcok_, FileIO.SearchOption.SearchAllSubDirectories)

                            If GCOOK.GetFirefoxSQLites(fil) = True Then

                                Try
                                    ARYNT.Add(GCOOK.GetCok(fil))
                                    If IsMVisible Then
                                        PanelMainCleaner.CNTER += 1
                                    End If

                                Catch ex As Exception

                                End Try

                            End If

                            fil = Nothing
                        Next
                    Catch ex As Exception

                    End Try

                End If

                ffcok_ = Nothing

                ffox = Nothing

            End If


        Catch ex As Exception

        Finally

            ffoxar.Clear()
            ffoxar.TrimToSize()
            ffoxar.Clear()

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If

    End Sub


    Public Shared Sub AllErrFils(ByVal ARYNT As ArrayList)

        AllErrorFiles(ARYNT)

    End Sub

    ''' <summary>
    ''' Scans ReportArchive and ReportQueue under both the per-user and the machine-wide error
    ''' report folders, listing folder rows first and then file rows for each.
    ''' </summary>
    Private Shared Sub AllErrorFiles(ByVal ARYNT As ArrayList)

        Try

            Dim ExDir As String = CurrUsrDirPath & "Local\Microsoft\Windows\WER"

            If IO.Directory.Exists(ExDir) = True Then

                Try
                    ' A missing ReportArchive makes GetDirectories throw. The Catch skips only
                    ' this block, and the next blocks still run.
                    Dim drr() As String = IO.Directory.GetDirectories(ExDir & "\ReportArchive")

                    For Each rdr As String In drr
                        Dim dir As New IO.DirectoryInfo(rdr)
                        If dir.GetFiles.Count > 0 Then
                            ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If
                        End If

                        rdr = Nothing
                    Next

                Catch ex As Exception

                End Try

                Try
                    ' Recursive search, so files inside the folders just given folder rows also
                    ' get rows of their own.
                    For Each fil In My.Computer.FileSystem.GetFiles(ExDir & "\ReportArchive", FileIO.SearchOption.SearchAllSubDirectories)
                        Try
                            ARYNT.Add(ErrGetS.GetErrS(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                        fil = Nothing
                    Next
                Catch ex As Exception

                End Try

                Try

                    Dim drr() As String = IO.Directory.GetDirectories(ExDir & "\ReportQueue")

                    For Each rdr As String In drr
                        Dim dir As New IO.DirectoryInfo(rdr)

                        If dir.GetFiles.Count > 0 Then
                            ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        End If

                        rdr = Nothing
                    Next

                Catch ex As Exception

                End Try

                Try

                    For Each fil In My.Computer.FileSystem.GetFiles(ExDir & "\ReportQueue", FileIO.SearchOption.SearchAllSubDirectories)
                        Try

                            ARYNT.Add(ErrGetS.GetErrS(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                        fil = Nothing
                    Next

                Catch ex As Exception

                End Try

                ExDir = Nothing

            End If

            Try

                ' Fixed path on drive C, independent of CurrUsrDirPath.
                Dim ExDir2 As String = "C:\ProgramData\Microsoft\Windows\WER"

                If IO.Directory.Exists(ExDir2) = True Then

                    Try
                        Dim drr() As String = IO.Directory.GetDirectories(ExDir2 & "\ReportArchive")

                        For Each rdr As String In drr
                            Dim dir As New IO.DirectoryInfo(rdr)

                            If dir.GetFiles.Count > 0 Then
                                ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            End If

                            rdr = Nothing
                        Next

                    Catch ex As Exception

                    End Try


                    Try

                        For Each fil In My.Computer.FileSystem.GetFiles(ExDir2 & "\ReportArchive", FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(ErrGetS.GetErrS(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    End Try

                    Try

                        Dim drr() As String = IO.Directory.GetDirectories(ExDir2 & "\ReportQueue")

                        For Each rdr As String In drr
                            Dim dir As New IO.DirectoryInfo(rdr)

                            If dir.GetFiles.Count > 0 Then
                                ARYNT.Add("," & rdr & "," & dir.LastWriteTime.ToString & ",,0")
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            End If

                            rdr = Nothing
                        Next


                    Catch ex As Exception

                    End Try


                    Try

                        For Each fil In My.Computer.FileSystem.GetFiles(ExDir2 & "\ReportQueue", FileIO.SearchOption.SearchAllSubDirectories)
                            Try

                                ARYNT.Add(ErrGetS.GetErrS(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                            fil = Nothing
                        Next

                    Catch ex As Exception

                    End Try

                End If

                ExDir2 = Nothing

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If

    End Sub

    Public Shared Sub AllWinPlusLogs(ByVal ARYNT As ArrayList)

        AllWPlusLog(ARYNT)

    End Sub

    ''' <summary>
    ''' Collects log and temp files from a fixed set of system folders, plus log files from the
    ''' per-user web cache.
    ''' </summary>
    Private Shared Sub AllWPlusLog(ByVal ARYNT As ArrayList)

        Try

            Dim ExDir As String = "C:\Windows\System32\LogFiles\SQM"

            If IO.Directory.Exists(ExDir) = True Then

                ' The sorted list is used only to find the entry that sorts last under
                ' mFileInfoComparerS. That file is left out of the rows.
                Dim aaw() As String = IO.Directory.GetFiles(ExDir)

                Array.Sort(aaw, New mFileInfoComparerS)

                Try

                    For Each fil As String In My.Computer.FileSystem.GetFiles(ExDir)
                        ' Entries are compared as strings against the last sorted entry. With no
                        ' files the loop body never runs, so aaw is never indexed at -1.
                        If fil <> aaw(aaw.Length - 1) Then
                            Try
                                ARYNT.Add(GetLGAlF.LogMain(fil))
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            Catch ex As Exception

                            End Try

                        End If
                        fil = Nothing
                    Next

                Catch ex As Exception

                Finally
                    aaw = Nothing
                End Try

            End If

            ExDir = Nothing

            Try

                ' Top level only, and only files whose names start with "~".
                For Each fil As String In My.Computer.FileSystem.GetFiles("C:\Windows\ServiceProfiles\LocalService\AppData\Local", FileIO.SearchOption.SearchTopLevelOnly)
                    If IO.Path.GetFileName(fil).StartsWith("~") = True Then
                        Try
                            ARYNT.Add(GetLGAlF.LogMain(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                    End If

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                ' Top-level *.log files only. The same pattern repeats for the DPX, DISM, inf and
                ' debug folders below.
                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\Logs\CBS", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\Logs\DPX", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\Logs\DISM", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If
                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\inf", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\debug", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next

            Catch ex As Exception

            End Try

            Try

                ' Subfolders of the Windows Temp folder that have top-level files get folder rows.
                ' The next block then lists every file in the tree.
                For Each ds As String In System.IO.Directory.GetDirectories("C:\Windows\Temp")

                    Try

                        Dim dir As New IO.DirectoryInfo(ds)
                        If dir.GetFiles.Count > 0 Then

                            ARYNT.Add("," & ds & "," & dir.LastWriteTime.ToString & ",,0")
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        End If

                    Catch ex As Exception

                    End Try
                    ds = Nothing
                Next

            Catch ex As Exception

            End Try

            Try

                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows\Temp", FileIO.SearchOption.SearchAllSubDirectories)
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try
                    fil = Nothing
                Next


            Catch ex As Exception

            End Try

            Try

                ' Top level only, so logs in the Windows subfolders are not picked up here.
                For Each fil In My.Computer.FileSystem.GetFiles("C:\Windows", FileIO.SearchOption.SearchTopLevelOnly, "*.log")
                    Try
                        ARYNT.Add(GetLGAlF.LogMain(fil))
                        If IsMVisible Then
                            PanelMainCleaner.CNTER += 1
                        End If

                    Catch ex As Exception

                    End Try

                    fil = Nothing
                Next
            Catch ex As Exception

            End Try

            Try

                Dim webfil As String = CurrUsrDirPath & "Local\Microsoft\Windows\WebCache"

                If IO.Directory.Exists(webfil) = True Then

                    ' One Try covers the whole loop, so a failure partway through the enumeration
                    ' ends this location's listing.
                    For Each fil In My.Computer.FileSystem.GetFiles(webfil, FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                        Try
                            ARYNT.Add(GetLGAlF.LogMain(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                        fil = Nothing
                    Next

                End If

                webfil = Nothing

            Catch ex As Exception

            End Try

            Try

                If IO.Directory.Exists("C:\Windows\Microsoft.NET") = True Then

                    ' Child folders are searched for *.log files only if they have top-level
                    ' files. A child whose logs all sit deeper is skipped.
                    For Each ds As String In System.IO.Directory.GetDirectories("C:\Windows\Microsoft.NET")
                        Try

                            Dim dir As New IO.DirectoryInfo(ds)
                            If dir.GetFiles.Count > 0 Then

                                Try


                                    For Each fil In My.Computer.FileSystem.GetFiles(ds, FileIO.SearchOption.SearchAllSubDirectories, "*.log")
                                        Try
                                            ARYNT.Add(GetLGAlF.LogMain(fil))
                                            If IsMVisible Then
                                                PanelMainCleaner.CNTER += 1
                                            End If

                                        Catch ex As Exception

                                        End Try

                                        fil = Nothing
                                    Next
                                Catch ex As Exception

                                End Try

                            End If

                        Catch ex As Exception

                        End Try

                        ds = Nothing
                    Next

                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If

    End Sub


    Public Shared Sub AllDownWinUpdateFiles(ByVal ARYNT As ArrayList)

        AllDownloadedWUpdateFiles(ARYNT)

    End Sub

    ''' <summary>
    ''' Lists each non-empty subfolder of the update download folder as a folder row, then every
    ''' file in that tree as a file row.
    ''' </summary>
    Private Shared Sub AllDownloadedWUpdateFiles(ByVal ARYNT As ArrayList)

        Try

            Dim ExDir As String = "C:\Windows\SoftwareDistribution\Download"

            If IO.Directory.Exists(ExDir) = True Then

                Try

                    For Each ds As String In System.IO.Directory.GetDirectories(ExDir)

                        Try

                            Dim dir As New IO.DirectoryInfo(ds)
                            If dir.GetFiles.Count > 0 Then

                                ARYNT.Add("," & ds & "," & dir.LastWriteTime.ToString & ",,0")
                                If IsMVisible Then
                                    PanelMainCleaner.CNTER += 1
                                End If

                            End If

                        Catch ex As Exception

                        End Try

                        ds = Nothing
                    Next


                Catch ex As Exception

                End Try


                Try

                    ' Recursive, so files inside the subfolders already listed also get rows of
                    ' their own.
                    For Each fil In My.Computer.FileSystem.GetFiles(ExDir, FileIO.SearchOption.SearchAllSubDirectories)

                        Try

                            ARYNT.Add(GetDWUpdF.DWMain(fil))
                            If IsMVisible Then
                                PanelMainCleaner.CNTER += 1
                            End If

                        Catch ex As Exception

                        End Try

                        fil = Nothing
                    Next
                Catch ex As Exception

                End Try



            End If

            ExDir = Nothing

        Catch ex As Exception

        End Try

        If IsMVisible Then
            PanelMainCleaner.SecondPGB += 100
        End If

    End Sub
End Class

End Namespace
