' Holds helper types nested in the search form: a routine that stops the form's worker threads, a
' comparer for grid rows, recycle-bin flag values and a set of delegate signatures. The comparer
' is constructed with a SortOrder and then passed to a sort. The thread routine keeps going past a
' thread that is finished, unset or fails to abort, so it can be called at any point.
Imports Microsoft.Win32
Imports System
Imports System.Management
Imports System.Windows.Forms
Imports System.IO.Path
Imports AutoUpdating
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports System.Net.NetworkInformation
Imports System.Net.Dns
Imports System.Math
Imports System.ServiceProcess

Namespace Gadget1
Partial Public Class Searcher
    Inherits Form

    Private Class CloseAllThreads

        ''' <summary>
        ''' Tries to abort each listed thread in turn. Every attempt has its own Try, so an
        ''' exception from one thread, including a NullReferenceException when a field is Nothing,
        ''' does not stop the attempts on the threads after it.
        ''' </summary>
        Public Shared Function TryClosingThreads() As Boolean
            Try
                Try
                    ' IsAlive is checked first so that threads that have already ended are left
                    ' alone.
                    If FillJnkDGV.IsAlive Then FillJnkDGV.Abort()
                Catch ex As Exception
                End Try
                Try
                    If ADFG.IsAlive Then ADFG.Abort()
                Catch ex As Exception
                End Try
                Try
                    If AllTemporaryFiles.IsAlive Then AllTemporaryFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If TempIntFilesTH.IsAlive Then TempIntFilesTH.Abort()
                Catch ex As Exception
                End Try
                Try
                    If HistoryFiles.IsAlive Then HistoryFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If CookiFiles.IsAlive Then CookiFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If ErrorFiles.IsAlive Then ErrorFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If WinlogFiles.IsAlive Then WinlogFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If DownWinUpdateFiles.IsAlive Then DownWinUpdateFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If TemporaryJFiles.IsAlive Then TemporaryJFiles.Abort()
                Catch ex As Exception
                End Try
                Try
                    If SortingJunkLST.IsAlive Then SortingJunkLST.Abort()
                Catch ex As Exception
                End Try
                Try
                    If RemDupl.IsAlive Then RemDupl.Abort()
                Catch ex As Exception
                End Try
                ' The inner handlers catch every exception, so reaching this line is the normal
                ' outcome; False is returned only if an exception gets past them.
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Sorts by the text in column 1, then by column 0 on a tie.
    ''' </summary>
    Private NotInheritable Class RowComparer
        Implements IComparer

        ''' <summary>
        ''' Multiplies the raw comparison result, so 1 keeps ascending order and -1 flips it;
        ''' Ascending and None both leave it at 1.
        ''' </summary>
        Private sortOrderModifier As Integer = 1

        Public Sub New(ByVal sortOrder As SortOrder)
            If sortOrder = SortOrder.Descending Then
                sortOrderModifier = -1
            End If
        End Sub

        ''' <summary>
        ''' Both arguments must be DataGridViewRow, or CType throws. A cell whose Value is Nothing
        ''' makes ToString throw, so every row being sorted needs values in columns 0 and 1.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim DataGridViewRow1 As DataGridViewRow = CType(x, DataGridViewRow)
            Dim DataGridViewRow2 As DataGridViewRow = CType(y, DataGridViewRow)
            ' String.Compare here uses the current culture. For example, "b" against "a" gives a
            ' positive result, which becomes negative after multiplying by -1 in descending order.
            Dim CompareResult As Integer = String.Compare(DataGridViewRow1.Cells(1).Value.ToString(), DataGridViewRow2.Cells(1).Value.ToString())
            If CompareResult = 0 Then
                CompareResult = String.Compare(DataGridViewRow1.Cells(0).Value.ToString(), DataGridViewRow2.Cells(0).Value.ToString())
            End If
            ' The modifier is applied after the tie-break, so column 0 is reversed together with
            ' column 1 in descending order.
            Return CompareResult * sortOrderModifier
        End Function
    End Class

    ''' <summary>
    ''' Only signatures are declared here. Several take ByRef parameters, so a matching method can
    ''' write a new value back into the caller's variable.
    ''' </summary>
    Private Delegate Sub AllSchDoneClbck()
    Private Delegate Sub ComposeDBClbck(ByVal schpath As String)
    Private Delegate Sub CurRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)
    Private Delegate Sub DGVSORT(ByRef dgv As DataGridView)
    Private Delegate Function Dupl(ByVal dgvp As String) As Boolean
    Public Delegate Sub EndFillWithREG()
    Public Delegate Sub FILLBACKFL()
    Public Delegate Sub FILLBACKFLNN()
    Public Delegate Sub FillVALUEForDeleting(ByRef valstr As String)
    Private Delegate Sub FlCabck()
    Private Delegate Sub GHPLBD()
    Private Delegate Sub JunkDirCallback(ByRef dh As String, ByRef dtmh As String)
    Private Delegate Sub JunkFlCallback(ByRef dh As String, ByRef dtmh As String, ByRef xzx As Long)
    Public Delegate Sub JunkRegClbck(ByRef a As String, ByRef b As String, ByRef c As String)
    Private Delegate Sub LBL6Callback(ByVal tP As Long)
    Private Delegate Sub LCMRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)
    Private Delegate Function MySize(ByRef text As String) As Long
    Private Delegate Function MyTime(ByRef text As String) As String
    Private Delegate Sub LoadBKKDgvCallback()
    Private Delegate Sub ROTRegClbck(ByVal a As String, ByVal b As String, ByVal c As String)
    Private Delegate Sub RealSrcRegClbck()

    ''' <summary>
    ''' Bit flags that are meant to be combined with Or; setting all three gives 1 Or 2 Or 4 = 7.
    ''' </summary>
    Private Enum RecycleFlags As UInteger
        SHRB_NOCONFIRMATION = 1UI
        SHRB_NOPROGRESSUI = 2UI
        SHRB_NOSOUND = 4UI
    End Enum

    Private Delegate Sub ReportClbck()
    Private Delegate Sub SpecialDirectoryCallback(ByRef DRPATH As String)
    Private Delegate Sub SpecialFileCallback(ByRef FLEPATH As String)
    Private Delegate Sub USERegClbck(ByVal a As String, ByVal b As String, ByVal c As String)
    Private Delegate Sub UpdateDataGridViewDirectoryCallback(ByVal dirky As String, ByVal tm As String)
    Private Delegate Sub UpdateDataGridViewFilesCallback(ByVal strky As String)
    Private Delegate Sub UpdateListBoxCallback(ByVal lstww As ListBox, ByVal strww As String, ByVal a As String, ByVal b As Long)
    Private Delegate Sub WRITEDB()
    Private Delegate Sub AddResultRowCallback(ByRef ads As String())
    Private Delegate Sub FinishSearchCallback()
    Private Delegate Sub AutoCompRefillCallback()

End Class

End Namespace
