' Declares part of a Windows Forms user control: its dispose sequence and the fields that the
' control's other code works with, including worker thread references, registry keys, stopwatches,
' counters and sort-order values. On disposal, user option settings are written, running threads
' are asked to stop, and a further preparation call runs before the component container and base
' control are disposed. Many thread and registry fields are Shared, so every instance of the
' control reads and writes the same references.
Imports System.Threading
Imports System.Management
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.Environment
Imports System.Security.Permissions

Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<PermissionSet(SecurityAction.Demand, Name:="FullTrust")> _
<PermissionSet(SecurityAction.LinkDemand, Name:="FullTrust")> _
<PermissionSet(SecurityAction.InheritanceDemand, Name:="FullTrust")> _
Partial Public Class PanelMainCleaner
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Settings are written and threads are asked to stop before any control is disposed, so
        ' the steps still run while child controls exist. Finalization, on its own thread, skips them.
        Try
            If Not disposing Then Exit Sub
            Call WriteCleanerUserOptionSettings()
            Call TryStopAllWorkingThreads()
            Call PrepareDisposing()
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this call sits in Finally, the base control is still disposed when any of
            ' the earlier calls throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents LabelTBXRegMask As Label
    Friend WithEvents OpFileDlgRestoreReg As OpenFileDialog
    Friend WithEvents PanelWarningDeletion As Panel
    Friend WithEvents LblEscapeWarn As Label
    Friend WithEvents LblConfirmDelete As Label
    Friend WithEvents LblWarn As Label
    Friend WithEvents Column0 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields are Public, so code outside the control can read and overwrite them directly.
    ''' </summary>
    Public __clpbSize As Int64
    Public __clpbCount As Integer
    Private _mbkColor As System.Drawing.Color
    Private _mJunkSize As Int64
    Private __cleanMemAfterJorR As clearJMemory
    Protected _firstCBxCheck As Boolean
    Private fpcurusdat As String
    Private sJunkOrder As Integer
    Private sDateOrder As Integer
    Private sNameOrder As Integer
    Private dgvINdX As Integer
    ''' <summary>
    ''' Shared fields hold one reference for the whole type. A thread stored here by one instance
    ''' can be seen or replaced by any other instance, and the field stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private Shared RemDupl As Thread
    Public XTIM As DateTime
    Private Shared FillJnkDGV As Thread
    Public Shared ADFG As Thread
    Public Shared AllTemporaryFiles As Thread
    Public Shared TempIntFilesTH As Thread
    Public Shared HistoryFiles As Thread
    Public Shared CookiFiles As Thread
    Public Shared ErrorFiles As Thread
    Public Shared WinlogFiles As Thread
    Public Shared DownWinUpdateFiles As Thread
    Public Shared TemporaryJFiles As Thread
    Public Shared SortingJunkLST As Thread
    Private Shared kdel As String
    Private Shared RightClickRegValToDel As String
    Private Shared ridx As Integer
    Private Shared regkey As Microsoft.Win32.RegistryKey
    Private zetx As List(Of String)
    Private Shared RKeyToOpen As RegistryKey
    Private Shared ItemToDelete As String
    ''' <summary>
    ''' Each instance gets its own stopwatch, created stopped. Timing here is therefore per control,
    ''' unlike the shared thread fields.
    ''' </summary>
    Private RegSearchTime As New Diagnostics.Stopwatch
    Private Shared SearchJRegCurentUser As Threading.Thread
    Private Shared SearchJRegUsers As Thread
    Private Shared SearchJRegRoot As Thread
    Private Shared SearchJRegLocalMachine As Thread
    Public Shared clase As RegistryKey
    Public Shared qwr As String
    Public Shared FIXFIN As Integer
    Public Shared combobackstring As String
    Private Shared RestoreHKDGVkey As Boolean
    Private Shared Names() As String
    Private Shared regKeyToDel As Microsoft.Win32.RegistryKey
    Public errassStop As String
    Public errassCounterStop As String
    Private JunkSearchStopwatch As New Diagnostics.Stopwatch
    Private ErasserStopwatch As New Diagnostics.Stopwatch
    Public stopfp As String
    Public counterstop As String
    Private _bgwk As System.ComponentModel.BackgroundWorker
    Private _regStoper As Integer
    Private sException As String
    Private objParentKey As RegistryKey
End Class
End Namespace
