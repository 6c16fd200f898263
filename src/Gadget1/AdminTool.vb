Imports System.IO
Imports System.Runtime.InteropServices

Namespace Gadget1
''' <summary>
''' Flyout beside the start menu that lists the Administrative Tools of the all-users and the
''' user's Start Menu. A click starts the tool and hides the menu.
''' </summary>
Public Class AdminTool

    ''' <summary>
    ''' The list is read on the first call and kept; later calls only move and show the flyout.
    ''' </summary>
    Public Sub TryAdminToolLoad(ByVal pt As Point)
        Me.Location = pt
        If ListView1.Items.Count = 0 Then
            For Each dir As String In {Environment.GetFolderPath(Environment.SpecialFolder.CommonAdminTools), Environment.GetFolderPath(Environment.SpecialFolder.AdminTools)}
                If Directory.Exists(dir) Then
                    For Each fil As String In Directory.GetFiles(dir)
                        Dim ext As String = Path.GetExtension(fil).ToLower
                        If ext = ".lnk" Or ext = ".msc" Or ext = ".exe" Then
                            Dim bmp As Bitmap = GTSHPICT.GetSpecialIconsToBitmap(fil)
                            If bmp IsNot Nothing Then ImageList1.Images.Add(fil, bmp)
                            ListView1.Items.Add(New ListViewItem(Path.GetFileNameWithoutExtension(fil), fil) With {.Tag = fil})
                        End If
                    Next
                End If
            Next
        End If
        Me.Visible = True
    End Sub

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate
        Try
            Process.Start(ListView1.SelectedItems(0).Tag.ToString).Dispose()
        Catch ex As Exception
        End Try
        Me.Visible = False
        W8Start.Visible = False
    End Sub

    ''' <summary>
    ''' The shell's small icon of a file or folder as a bitmap: for a ".msc" console the icon the
    ''' console shows, which its associated icon is not. Nothing where the shell gives none.
    ''' </summary>
    Public Class GTSHPICT

        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
        Private Structure SHFILEINFO
            Public hIcon As IntPtr
            Public iIcon As Integer
            Public dwAttributes As UInteger
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
            <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
        End Structure

        Private Const SHGFI_ICON As UInteger = &H100
        Private Const SHGFI_SMALLICON As UInteger = &H1

        <DllImport("shell32.dll", CharSet:=CharSet.Auto)> _
        Private Shared Function SHGetFileInfo(ByVal pszPath As String, ByVal dwFileAttributes As UInteger, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As UInteger, ByVal uFlags As UInteger) As IntPtr
        End Function
        <DllImport("user32.dll")> _
        Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
        End Function

        Public Shared Function GetSpecialIconsToBitmap(ByVal pth As String) As Bitmap
            Try
                Dim shinfo As New SHFILEINFO
                SHGetFileInfo(pth, 0, shinfo, CUInt(Marshal.SizeOf(shinfo)), SHGFI_ICON Or SHGFI_SMALLICON)
                If shinfo.hIcon = IntPtr.Zero Then Return Nothing
                Try
                    Return Icon.FromHandle(shinfo.hIcon).ToBitmap
                Finally
                    DestroyIcon(shinfo.hIcon)
                End Try
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Class

End Class
End Namespace
