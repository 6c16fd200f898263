' Shows a small browser form at a screen point and keeps it open only while the cursor stays over
' it. TryW8ExplorerLoad places the form, stores a hover rectangle from GetMouseRectPos.RetRectg,
' and shows the form if W8Start.RemovingMouseCHandler returns True. Timer1 then polls the cursor
' and calls MyFClose once it leaves that rectangle. Hiding the form also runs MyFClose.
Namespace Gadget1
Public Class W8Explorer
    Private drRectg As Rectangle
    Private Declare Auto Function GetCursorPos Lib "User32.dll" (ByRef lpPoint As Point) As Integer
    Private Sub W8Explorer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, Panel2.MouseEnter
        Me.Visible = True
        Timer1.Start()
    End Sub
    Public Sub TryW8ExplorerLoad(ByVal pt As Point)
        If W8_Orb.wexplorerPanelOpt = "Show Mini Explorer" Then
            Me.Location = pt
            ' The rectangle depends only on pt and the form's current size, so the size must be
            ' final before this call.
            drRectg = GetMouseRectPos.RetRectg(pt)
            Dim con As Boolean = W8Start.RemovingMouseCHandler()
            If con = True Then
                AdminTool.Visible = False
                Me.Visible = True
            End If
        End If
    End Sub
    Private Sub wb_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Visible = True
    End Sub
    Private Sub wb_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Visible = False
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim pp As Point
        Dim FuncRet As Long = GetCursorPos(pp)
        ' The comparisons are strict, so a cursor exactly on an edge counts as outside and closes
        ' the form.
        If pp.X > drRectg.Left And pp.X < drRectg.Right And pp.Y > drRectg.Top And pp.Y < drRectg.Bottom Then
            Me.Visible = True
            W8Start.Visible = True
        Else
            MyFClose()
        End If
    End Sub
    Public Sub MyFClose()
        Timer1.Stop()
        W8Start.AddMMClk()
        Me.Close()
    End Sub
    Private Sub GetFilesLinks()
    End Sub
    Private Sub WebBrowser1_NewWindow(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
    End Sub
    ''' <summary>
    ''' Returns True when no extension is found, including when FileInfo throws and ext stays empty;
    ''' "C:\docs" gives True, "a.txt" gives False.
    ''' </summary>
    Private Function TryGetTargetExtension(ByVal trg As String) As Boolean
        Dim ext As String = ""
        Try
            Dim fmyD As New System.IO.FileInfo(trg)
            ext = fmyD.Extension
        Catch ex As Exception
        End Try
        If ext = "" Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub WebBrowser1_Navigating(sender As Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        Try
            Dim br As String = e.Url.ToString
            Dim n As Integer = If(br.StartsWith("http://", StringComparison.OrdinalIgnoreCase), 7, 8)
            TextBox1.Text = br.Substring(Math.Min(n, br.Length))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonBack_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBack.Click
        Try
            WebBrowser1.GoBack()
        Catch ex As Exception
            Try
                WebBrowser1.GoHome()
            Catch ex2 As Exception
            End Try
        End Try

    End Sub
    Private Sub WebBrowser1_CanGoBackChanged(sender As Object, e As System.EventArgs) Handles WebBrowser1.CanGoBackChanged
        ButtonBack.Enabled = WebBrowser1.CanGoBack
    End Sub
    Private Sub W8Explorer_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then
            Try
                WebBrowser1.Stop()
            Catch ex As Exception
            End Try

            Try
                Timer1.Stop()
            Catch ex As Exception
            End Try

            Try
                ' Resetting to an empty rectangle makes any later bounds test fail.
                drRectg = Nothing
            Catch ex As Exception
            End Try

            MyFClose()
            Application.DoEvents()
        ElseIf Me.Visible = True Then
            Try
                AdminTool.Visible = False
            Catch ex As Exception
            End Try
        End If
    End Sub
    Public Class GetMouseRectPos
        Public Shared Function RetRectg(ByVal pct As Point) As Rectangle
            ' Widens the form by 5 pixels on each side. For example, pt (100,200) with a 300x400
            ' form gives X 95, Y 200, width 310 and height 400.
            Dim tmpRect As New System.Drawing.Rectangle((pct.X - 5), (pct.Y), (My.Forms.W8Explorer.Width + (5 * 2)), (My.Forms.W8Explorer.Height))
            Return tmpRect
        End Function
    End Class
End Class
End Namespace
