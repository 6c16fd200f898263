Namespace Gadget1
''' <summary>
''' The cleaner's junk categories. W8_Sidebar's GetJunkFilesAndFolders scans each category and adds
''' one row ",path,last write time,readable size,bytes" a file or folder to the list it is given;
''' this class points it at the user's folder, moves Searcher's progress counters, and fills the
''' junk grids and list from the rows found.
''' </summary>
Public NotInheritable Class GettingFilesAndFolders
    ''' <summary>
    ''' The folders GTDRIR lists for ATFF: the same list object that GetJunkFilesAndFolders uses.
    ''' </summary>
    Public Shared didarray As ArrayList = GetJunkFilesAndFolders.didarray
    ''' <summary>
    ''' The cells of the last row FillInPrimDGV took.
    ''' </summary>
    Public Shared R As String() = {}

    Private Sub New()
    End Sub

    Public Shared Sub GTDRIR(ByVal StGth As String)
        GetJunkFilesAndFolders.GTDRIR(StGth)
        Searcher.FirstPGB = didarray.Count
    End Sub

    Public Shared Sub ATFF(ByVal firet As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.ATFF, firet)
    End Sub

    Public Shared Sub InterFF(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.InterFF, ARYNT)
    End Sub

    Public Shared Sub AllHist(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllHist, ARYNT)
    End Sub

    Public Shared Sub AllCoooky(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllCoooky, ARYNT)
    End Sub

    Public Shared Sub AllErrFils(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllErrFils, ARYNT)
    End Sub

    Public Shared Sub AllWinPlusLogs(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllWinPlusLogs, ARYNT)
    End Sub

    Public Shared Sub AllDownWinUpdateFiles(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllDownWinUpdateFiles, ARYNT)
    End Sub

    Public Shared Sub AllFiAndFo(ByVal ARYNT As ArrayList)
        Scan(AddressOf GetJunkFilesAndFolders.AllFiAndFo, ARYNT)
    End Sub

    ''' <summary>
    ''' Runs one category on the user's folder (Searcher.fpcurusdat, set when Searcher loads), then
    ''' counts the rows it added on the second bar and in CNTER.
    ''' </summary>
    Private Shared Sub Scan(ByVal category As Action(Of ArrayList), ByVal found As ArrayList)
        GetJunkFilesAndFolders.CurrUsrDirPath = Searcher.fpcurusdat
        Dim before As Integer = found.Count
        category(found)
        Searcher.SecondPGB += found.Count - before
        Searcher.CNTER += found.Count - before
    End Sub

    ''' <summary>
    ''' Takes each path found once: lbx (Searcher's JunkList) holds the paths already taken. Its
    ''' row goes into both backup grids and its path into the junk list that Form1 erases, and the
    ''' byte column adds up to Searcher.fqr. A row of more than five pieces held commas in its path,
    ''' which are put back; a row that is not five cells (an unreadable file gives "") is left out.
    ''' </summary>
    Public Shared Sub FillInPrimDGV(ByVal lbx As ListBox, ByVal ary As List(Of ArrayList), ByVal firstdgv As DataGridView, ByVal bkdgv As DataGridView, ByVal garb As ListBox)
        Dim total As Long = 0
        Searcher.ThirdPGB = Searcher.SecondPGB
        For Each found As ArrayList In ary
            For Each row As String In found
                Try
                    Dim cells As String() = row.Split(","c)
                    If cells.Length > 5 Then
                        cells = New String() {"", String.Join(",", cells, 1, cells.Length - 4), cells(cells.Length - 3), cells(cells.Length - 2), cells(cells.Length - 1)}
                    End If
                    If cells.Length = 5 AndAlso Not lbx.Items.Contains(cells(1)) Then
                        R = cells
                        lbx.Items.Add(cells(1))
                        firstdgv.Rows.Add(cells)
                        bkdgv.Rows.Add(cells)
                        garb.Items.Add(cells(1))
                        If cells(4) <> "" Then total += CLng(cells(4))
                        Searcher.ThirdPGB += 1
                    End If
                Catch ex As Exception
                End Try
            Next
        Next
        Searcher.PGBmax = lbx.Items.Count
        Searcher.fqr = total
    End Sub

End Class
End Namespace
