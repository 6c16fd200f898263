' Centers every paragraph of a RichTextBox and sets its line spacing by filling a native
' paragraph-format structure and sending it to the control's window handle with EM_SETPARAFORMAT.
Imports System.Runtime.InteropServices

Namespace W8_Sidebar
Public NotInheritable Class RTBLabSettings

    Private Const PFM_SPACEBEFORE As Integer = 64
    Private Const PFM_SPACEAFTER As Integer = 128
    Private Const PFM_LINESPACING As Integer = 256
    Private Const SCF_DEFAULT As Integer = 4
    Private Const EM_SETPARAFORMAT As Integer = &H447
    Private Const PFM_ALIGNMENT As Integer = 8
    Private Const PFA_CENTER As Integer = 3
    Dim spaces As Integer = 0

    Private Sub New()
    End Sub

    Public Shared Sub setLineFormat(rtb As RichTextBox, ByVal rule As Byte, ByVal spaces As Integer)
        Dim fmt As NativeMethods.PARAFORMAT
        fmt = New NativeMethods.PARAFORMAT()
        fmt.cbSize = Marshal.SizeOf(fmt)
        ' Only the alignment and line-spacing bits are in the mask, so only those members of fmt
        ' are applied to the paragraphs.
        fmt.dwMask = (PFM_ALIGNMENT Or PFM_LINESPACING)
        fmt.wAlignment = PFA_CENTER
        fmt.dyLineSpacing = spaces
        fmt.bLineSpacingRule = rule

        ' HandleRef keeps rtb from being collected until SendMessage has returned.
        Dim hr As New HandleRef(rtb, rtb.Handle)
        NativeMethods.SendMessage(hr, EM_SETPARAFORMAT, SCF_DEFAULT, fmt)
    End Sub

End Class
End Namespace
