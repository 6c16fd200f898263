' Declares the fields, Win32 imports and lifetime code of a Windows Forms window: menu items,
' labels, buttons, check boxes, grid columns, timers and dialogs, plus public and private state
' that the form's other members share. The constructor must run InitializeComponent before any of
' these control fields are used, and Dispose releases the components container before the base
' form cleans up.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace Gadget1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class W8Start
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other members of the class attach handlers to these controls with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents RestartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SleepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HibernateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelVelvaNo As System.Windows.Forms.Label
    Friend WithEvents LabelDonate As System.Windows.Forms.Label
    Friend WithEvents OpenLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxStartFromDesktop As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonPinFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialogPinFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MyToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelBackAP As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CheckBoxConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMExplorer As System.Windows.Forms.CheckBox
    Friend WithEvents PanelDonation As System.Windows.Forms.Panel
    Friend WithEvents LabelTY As System.Windows.Forms.Label
    Friend WithEvents MaxDonate As System.Windows.Forms.Button
    Friend WithEvents Donate3Dol As System.Windows.Forms.Button
    Friend WithEvents Pay2USD As System.Windows.Forms.Button
    Friend WithEvents LabelFreeDon As System.Windows.Forms.Label

#Region "Const"
    ''' <summary>
    ''' These values match the standard Win32 identifiers: WM_ACTIVATE is 6, WM_CLOSE is 0x10 (16),
    ''' and WA_INACTIVE (0) is the WM_ACTIVATE wParam for a window losing activation.
    ''' </summary>
    Private Const WA_INACTIVE As Integer = 0
    Private Const WM_ACTIVATE As Integer = 6
    Private Const WM_CLOSE As Integer = 16
#End Region

#Region "DECLARATION"
    ''' <summary>
    ''' PostMessage queues the message on the target window's thread and returns at once without
    ''' waiting; a zero return means failure, with the error kept because SetLastError is True.
    ''' </summary>
    <DllImport("user32", EntryPoint:="PostMessageA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function PostMessage(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' These public fields start as zero or empty strings and can be read or set from outside the
    ''' form.
    ''' </summary>
    Public ShortCutToDel As Integer = 0
    Public PathToBeOpen As String = ""
    Public FullPathToBeOpen As String = ""
    Public ParentOfFullPath As String = ""
    Public CheckChild As Integer = 0
    Public runToStart As String = ""
    Public trexToStart As String = ""
    Public NameItemToStart As String = ""
    Public ItemToStartMenu As String = ""

    ''' <summary>
    ''' Starts as Nothing until some code assigns it, so readers must check for Nothing first.
    ''' </summary>
    Public AllFoldersPicture As Bitmap = Nothing
    Private previousNode As TreeNode = Nothing
    Private fromIndex As Integer
    Private dragIndex As Integer
    Private dragRect As Rectangle

    ''' <summary>
    ''' Starts at zero, and the two strings below start empty.
    ''' </summary>
    Private traktransp As Integer = 0
    Private NewFileToBePinned As String = "" 'STRING VARIABLE TO STORE LINKS FILE NAME
    Private ExeFileToPin As String = ""

    ''' <summary>
    ''' Fills lpPoint with the cursor position in screen coordinates and returns nonzero on success.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="GetCursorPos", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function GetCursorPos(ByRef lpPoint As Point) As Integer
    End Function

#End Region

    ''' <summary>
    ''' InitializeComponent must run first so that every control field is created before any handler
    ''' touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not from the
            ' finalizer path where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
