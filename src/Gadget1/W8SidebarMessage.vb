' A message window that the user can drag from any blank client area, and whose caption ignores
' double-clicks. Its three rich text boxes behave like static text: mouse handlers clear their
' selection and hand focus to Panel1. Clicking a link opens a web page. On closing, the form
' overwrites the first six lines of the second box with fixed wording.
Namespace Gadget1
Public Class W8SidebarMessage

    Const WM_NCHITTEST As Integer = &H84
    Const HTCLIENT As Integer = &H1
    Const HTCAPTION As Integer = &H2
    Const WM_NCLBUTTONDBLCLK As Integer = &HA3

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Non-client double-clicks are dropped before base handling; because client hits are
        ' reported as caption below, a double-click anywhere would otherwise maximize or restore
        ' the form.
        If m.Msg = WM_NCLBUTTONDBLCLK Then Return
        MyBase.WndProc(m)

        ' Runs after the base hit test, so only points the base classed as client area (e.g.
        ' result 1) are changed to caption (2), letting Windows drag the form from there.
        Select Case m.Msg
            Case WM_NCHITTEST
                If m.Result = HTCLIENT Then m.Result = HTCAPTION
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        ' Clearing the selection and moving focus to Panel1 keeps highlight and caret out of the
        ' box.
        RichTextBox1.SelectionLength = 0
        Panel1.Select()
    End Sub

    ''' <summary>
    ''' Boxes 2 and 3 only move focus on press; their selection is cleared on move and release.
    ''' </summary>
    Private Sub RichTextBox2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseDown
        Panel1.Select()
    End Sub

    Private Sub RichTextBox3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseDown
        Panel1.Select()
    End Sub

    Private Sub RichTextBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseMove
        RichTextBox1.SelectionLength = 0
        Panel1.Select()
    End Sub

    Private Sub RichTextBox2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseMove
        RichTextBox2.SelectionLength = 0
        Panel1.Select()
    End Sub

    Private Sub RichTextBox3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseMove
        RichTextBox3.SelectionLength = 0
        Panel1.Select()
    End Sub

    Private Sub RichTextBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseUp
        ' Left and right releases are treated alike; other buttons leave the selection and focus
        ' unchanged.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RichTextBox1.SelectionLength = 0
            Panel1.Select()
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RichTextBox1.SelectionLength = 0
            Panel1.Select()
        End If
    End Sub

    Private Sub RichTextBox1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        ' Every link in this box opens the same fixed address through the shell; which link was
        ' clicked is not used.
        Process.Start("https://sidebar-project.example/home/?ref=W8_Updater")
        Panel1.Select()
    End Sub

    Private Sub RichTextBox2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RichTextBox2.SelectionLength = 0
        End If
        ' Unlike box 1, focus moves to Panel1 on release of any button.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RichTextBox2.SelectionLength = 0
        End If
        Panel1.Select()
    End Sub

    Private Sub RichTextBox3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox3.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RichTextBox3.SelectionLength = 0
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            RichTextBox3.SelectionLength = 0
        End If
        Panel1.Select()
    End Sub

    Private Sub W8SidebarMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning SelectedText replaces whatever is currently selected with nothing.
        RichTextBox1.SelectedText = ""
        RichTextBox2.SelectedText = ""
    End Sub

    Private Sub W8SidebarMessage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Lines gives an array, so edits take effect only when it is assigned back; the box must
        ' already hold six or more lines or the indexing throws.
        Dim lines As String() = RichTextBox2.Lines
        lines(0) = "You already have W8 Sidebar (v.*) installed in :"
        ' Single-space lines leave blank rows in the message.
        lines(1) = " "
        lines(2) = " "
        lines(3) = "Please close this instance and run W8 Sidebar from the path above."
        lines(4) = "If an update is available, you will be notified (internet access required),"
        lines(5) = "or you can follow the same procedure to update and read the change log."
        RichTextBox2.Lines = lines
    End Sub


End Class
End Namespace
