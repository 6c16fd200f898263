' Deletes the registry entries queued in the shared junk list, then empties that list and restarts
' the junk registry scan on a background thread. FinishDelFromMain expects each queued item to
' hold a prefixed key path followed by up to two value strings. It stages these in shared fields,
' deletes the entry, then clears the fields again. The file also holds three row comparers for
' sorting grids by name, date or size, a helper that copies one grid's rows into another, and a
' routine that aborts the class's worker threads. A small class asks Windows to trim the process
' working set.
Imports System.Net.Sockets
Imports System.Threading
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Security.Cryptography

Namespace W8_Sidebar
Partial Public Class PanelMainCleaner
    Inherits UserControl

#Region "  delegates "

    Private Delegate Sub DGVSORT(ByVal dgv As DataGridView)

    Private Delegate Sub CurRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)

    Private Delegate Sub RealSrcRegClbck()

    Private Delegate Sub AllSchDoneClbck()

    Private Delegate Sub USERegClbck(ByVal a As String, ByVal b As String, ByVal c As String)

    Private Delegate Sub ROTRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)

    Private Delegate Sub LCMRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)

    Public Delegate Sub EndFillWithREG()

    ''' <summary>
    ''' ByRef lets the invoked method replace the caller's string.
    ''' </summary>
    Public Delegate Sub FillVALUEForDeleting(ByRef valstr As String)

    Public Delegate Sub JunkRegClbck(ByRef a As String, ByRef b As String, ByRef c As String)

#End Region

    ''' <summary>
    ''' Each item is split into key, value name and second value, which are staged in shared fields.
    ''' The hive prefix selects the call to DeleteHKCUJunkReg. Once the whole list is processed, the
    ''' mouse-enter handlers are removed and a fresh scan begins.
    ''' </summary>
    Private Sub FinishDelFromMain()
        Dim vlname As String = ""
        Dim secvalu As String = ""

        For Each itm In PanelMainCleaner.ListOfJunkRegForMain
            Dim itms As Integer = itm.Count
            ' Element 0 is the key with its hive prefix, so an item with no elements throws here.
            Dim wrapkey As String = itm(0)

            ' Missing positions become empty strings; for example, a one-element item yields
            ' vlname "" and secvalu "".
            If itms >= 2 Then vlname = itm(1) Else vlname = ""

            If itms >= 3 Then secvalu = itm(2) Else secvalu = ""

            PanelMainCleaner.wrapkey = wrapkey
            ' Substring(6) strips the five-character prefix plus its space, so "HKCU: Software\X"
            ' becomes "Software\X". A key shorter than six characters would throw.
            PanelMainCleaner.kkkey = PanelMainCleaner.wrapkey.Substring(6)

            ' "Invalid" and "Empty" are marker words rather than real names, so they are passed on
            ' as empty strings.
            If vlname = "Invalid" Or vlname = "Empty" Then
                PanelMainCleaner.vlname = ""
            Else
                PanelMainCleaner.vlname = vlname
            End If

            If secvalu = "Invalid" Or secvalu = "Empty" Then
                PanelMainCleaner.secvalu = ""
            Else
                PanelMainCleaner.secvalu = secvalu
            End If

            ' Only these four prefixes are dispatched, and an entry with any other prefix is
            ' skipped. Every branch calls the same DeleteHKCUJunkReg and differs only in the hive
            ' string passed first.
            If PanelMainCleaner.wrapkey.StartsWith("HKCU: ") Then

                DeleteHKCUJunkReg("HKCU", PanelMainCleaner.kkkey, PanelMainCleaner.vlname, PanelMainCleaner.secvalu)

            ElseIf PanelMainCleaner.wrapkey.StartsWith("HKCR: ") Then

                DeleteHKCUJunkReg("HKCR", PanelMainCleaner.kkkey, PanelMainCleaner.vlname, PanelMainCleaner.secvalu)

            ElseIf PanelMainCleaner.wrapkey.StartsWith("HKUS: ") Then

                DeleteHKCUJunkReg("HKUS", PanelMainCleaner.kkkey, PanelMainCleaner.vlname, PanelMainCleaner.secvalu)

            ElseIf PanelMainCleaner.wrapkey.StartsWith("HKLM: ") Then

                DeleteHKCUJunkReg("HKLM", PanelMainCleaner.kkkey, PanelMainCleaner.vlname, PanelMainCleaner.secvalu)
            End If

            ' Locals and shared fields are reset so that a value from one entry cannot carry into
            ' the next.
            itms = Nothing
            wrapkey = Nothing
            vlname = ""
            secvalu = ""
            PanelMainCleaner.wrapkey = ""
            PanelMainCleaner.vlname = ""
            PanelMainCleaner.secvalu = ""
            PanelMainCleaner.kkkey = ""
        Next

        RemoveMouseEnterHandlers()
        ResBackGroundRegSearch()
    End Sub

    ''' <summary>
    ''' Both lists are cleared before the rescan so that it fills them from empty. As a background
    ''' thread, the scan does not keep the process alive at exit.
    ''' </summary>
    Private Sub ResBackGroundRegSearch()
        ReservedRegistryList.Clear()
        PanelMainCleaner.ListOfJunkRegForMain.Clear()
        Dim bcbcb As New Thread(AddressOf ReCheckBackGroundReg)
        bcbcb.IsBackground = True
        bcbcb.Start()
    End Sub

    ''' <summary>
    ''' Thread entry point that runs JunkRegFinder on the worker thread.
    ''' </summary>
    Private Sub ReCheckBackGroundReg()
        JunkRegFinder()
    End Sub

#Region "  comparers  "

    ''' <summary>
    ''' Orders grid rows by the text in cell 1 and breaks ties with cell 0. Descending sets the
    ''' modifier to -1, which flips every result. Any other SortOrder, such as None, keeps the
    ''' default of 1 and sorts ascending.
    ''' </summary>
    Private NotInheritable Class RowComparer
        Implements IComparer

        Private sortOrderModifier As Integer = 1

        Public Sub New(ByVal sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim CompareResult As Integer
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' String.Compare here is culture-sensitive and case-sensitive. A cell whose Value is
            ' Nothing throws at ToString.
            CompareResult = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())

            If CompareResult = 0 Then
                CompareResult = String.Compare(DataGridViewRow1.Cells(0).Value.ToString(), DataGridViewRow2.Cells(0).Value.ToString())
            End If

            ' For example, comparing "b" with "a" gives a positive result, and with a modifier of
            ' -1 it turns negative, so "b" sorts first.
            Return CompareResult * sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders rows by the date in cell 2 and breaks ties with the text in cell 1; the same modifier
    ''' rule as RowComparer reverses the order.
    ''' </summary>
    Private NotInheritable Class DateRowComparer
        Implements IComparer

        Private sortOrderModifier As Integer = 1

        Public Sub New(ByVal sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            ElseIf sortOrder = SortOrder.Ascending Then
                sortOrderModifier = 1
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim CompareResult As Integer
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' Convert.ToDateTime parses with the current culture, so a cell text that does not
            ' parse as a date throws FormatException during the sort.
            CompareResult = DateTime.Compare(Convert.ToDateTime(DataGridViewRow1.Cells(2).Value.ToString()), Convert.ToDateTime(DataGridViewRow2.Cells(2).Value.ToString()))

            If CompareResult = 0 Then
                CompareResult = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())
            End If

            Return CompareResult * sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Orders rows by the number in cell 4 and breaks ties with the text in cell 1. For example,
    ''' sizes 2048 and 512 compare positive, so ascending puts 512 first and descending puts 2048
    ''' first.
    ''' </summary>
    Private NotInheritable Class SizeRowComparer
        Implements IComparer

        Private sortSizeOrderModifier As Integer = 1

        Public Sub New(ByVal sortSizeOrder As SortOrder)
            If sortSizeOrder = SortOrder.Descending Then
                sortSizeOrderModifier = -1
            ElseIf sortSizeOrder = SortOrder.Ascending Then
                sortSizeOrderModifier = 1
            End If
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim CompareResult As Integer
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)

            ' CLng works on the raw Value: a Nothing cell converts to 0, while non-numeric text
            ' throws.
            CompareResult = CLng(DataGridViewRow1.Cells(4).Value).CompareTo(CLng(DataGridViewRow2.Cells(4).Value))

            If CompareResult = 0 Then
                CompareResult = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())
            End If

            Return CompareResult * sortSizeOrderModifier
        End Function

        ''' <summary>
        ''' Reads cell 4 as text and returns 0 whenever conversion fails, including when the cell is
        ''' Nothing and ToString throws.
        ''' </summary>
        Private Function GetVal(ByVal rw As DataGridViewRow) As Long
            Dim result As Long
            Try
                result = CLng(rw.Cells(4).Value.ToString())
            Catch ex As Exception
                result = 0L
            End Try
            Return result
        End Function
    End Class

#End Region

#Region "  dgv backup  "

    ''' <summary>
    ''' A private constructor leaves the shared Main as the only way to use this class.
    ''' </summary>
    Public NotInheritable Class FirstLoadDGVFilesBackUp

        Private Sub New()
        End Sub

        Public Shared Sub Main(ByVal firstdgv As DataGridView, ByVal seconddgv As DataGridView)
            Dim i As Integer
            Dim row As DataGridViewRow
            Dim cell As DataGridViewCell

            ' Any exception ends the copy part-way and is discarded, so the rows copied before it
            ' remain.
            Try
                For i = 0 To firstdgv.Rows.Count - 1
                    row = firstdgv.Rows(i)
                    ' Clone copies the row's layout but not its values, which the inner loop
                    ' assigns. Writing to Rows(i) relies on the second grid holding no rows
                    ' beforehand, so that the i-th added row sits at index i.
                    seconddgv.Rows.Add(TryCast(row.Clone(), DataGridViewRow))

                    For Each cell In row.Cells
                        seconddgv.Rows(i).Cells(cell.ColumnIndex).Value = cell.Value
                    Next
                Next
            Catch ex As Exception

            End Try
        End Sub

    End Class

#End Region

#Region "  mem clear  "

    ''' <summary>
    ''' Each worker thread field is checked in turn and aborted if it is alive or running. Each
    ''' check has its own Try, so a failure on one thread, such as a field never assigned, does not
    ''' stop the others.
    ''' </summary>
    Private NotInheritable Class CloseAllThreads

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Returns True once every check has run. It returns False only if an exception escapes the
        ''' inner handlers.
        ''' </summary>
        Public Shared Function TryClosingThreads() As Boolean
            Try

                Dim rocks As Boolean

                Try
                    ' The VB Or evaluates both tests, and the thread counts as running if either
                    ' one is true.
                    rocks = FillJnkDGV.IsAlive Or FillJnkDGV.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        FillJnkDGV.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = ADFG.IsAlive Or ADFG.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        ADFG.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = AllTemporaryFiles.IsAlive Or AllTemporaryFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        AllTemporaryFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = TempIntFilesTH.IsAlive Or TempIntFilesTH.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        TempIntFilesTH.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = HistoryFiles.IsAlive Or HistoryFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        HistoryFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = CookiFiles.IsAlive Or CookiFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        CookiFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = ErrorFiles.IsAlive Or ErrorFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        ErrorFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = WinlogFiles.IsAlive Or WinlogFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        WinlogFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = DownWinUpdateFiles.IsAlive Or DownWinUpdateFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        DownWinUpdateFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = TemporaryJFiles.IsAlive Or TemporaryJFiles.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        TemporaryJFiles.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = SortingJunkLST.IsAlive Or SortingJunkLST.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        SortingJunkLST.Abort()
                    End If
                Catch ex As Exception

                End Try

                Try
                    rocks = RemDupl.IsAlive Or RemDupl.ThreadState = Threading.ThreadState.Running

                    If rocks Then
                        RemDupl.Abort()
                    End If
                Catch ex As Exception

                End Try

                Return True

            Catch ex As Exception

                Return False

            End Try

        End Function

    End Class

#End Region

End Class

#Region "   end class line  "

''' <summary>
''' Constructing an instance is the whole action: the constructor trims the current process's
''' working set at once.
''' </summary>
Public Class clearJMemory

    Public Sub New()
        ' GetCurrentProcess returns a pseudo handle, which does not need to be closed.
        Dim MainHandle As IntPtr = NativeMethods.GetCurrentProcess()
        ' Passing -1 as both the minimum and the maximum asks Windows to remove as many pages as
        ' possible from the working set. The Boolean result is not checked.
        NativeMethods.SetProcessWorkingSetSize(MainHandle, New IntPtr(-1), New IntPtr(-1))
    End Sub

    ''' <summary>
    ''' SetLastError on these declarations lets Marshal.GetLastWin32Error read the failure code
    ''' after a call.
    ''' </summary>
    Private Class NativeMethods
        '<summary>
        'Sets the working set size, in bytes, for the specified process
        'http://www.pinvoke.net/default.aspx/kernel32.setprocessworkingsetsize
        '</summary>
        'BOOL SetProcessWorkingSetSize(
        '  __in  HANDLE hProcess, 
        '  __in  SIZE_T dwMinimumWorkingSetSize, 
        '  __in  SIZE_T dwMaximumWorkingSetSize 
        ');
        <DllImport("KERNEL32.DLL", EntryPoint:="SetProcessWorkingSetSize", _
        SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
        Friend Shared Function SetProcessWorkingSetSize(ByVal pProcess As IntPtr, _
                                                        ByVal dwMinimumWorkingSetSize As IntPtr,
                                                        ByVal dwMaximumWorkingSetSize As IntPtr) As Boolean
        End Function

        '<summary>
        'Retrieves a pseudo handle for the calling process.
        '</summary>
        'HANDLE WINAPI GetCurrentProcess(void);
        <DllImport("KERNEL32.DLL", EntryPoint:="GetCurrentProcess", _
        SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
        Friend Shared Function GetCurrentProcess() As IntPtr
        End Function

    End Class

End Class

#End Region

End Namespace
