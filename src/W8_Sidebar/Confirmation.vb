' Presents a yes/no prompt for an action requested elsewhere and performs that action when the
' user answers Yes. A caller sets the prompt text and the wake-up option through
' LaunchedByMainSidebar, which also stamps the current time and shows the form. The Yes handler
' chooses the action by matching the prompt text exactly, so the caller's strings must equal its
' cases. Each handled answer closes the form, and closing resets the labels to their default
' texts.
Imports System.Drawing.Drawing2D

Namespace W8_Sidebar
Public Class Confirmation

    Protected Overloads Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim g As Graphics = e.Graphics
        Dim col As Color = Color.FromArgb(68, 67, 75)
        ' The outer rectangle is one pixel smaller than the client area so its right and bottom
        ' edges stay visible; for example, a 300x200 client area gives a 299x199 rectangle.
        Dim rct As Rectangle = New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
        Dim p As Pen = New Pen(Color.Black, 2)
        Dim p2 As Pen = New Pen(col, 1)

        ' Inset by one pixel and drawn after the black border, this gray line shows over the black
        ' stroke where the two overlap.
        Dim rct2 As Rectangle = New Rectangle(1, 1, Me.ClientSize.Width - 2, Me.ClientSize.Height - 2)
        g.DrawRectangle(p, rct)
        g.DrawRectangle(p2, rct2)

        ' Pens hold GDI resources, so they are released once both rectangles are drawn.
        p.Dispose()
        p2.Dispose()
        MyBase.OnPaint(e)

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()



    End Sub

    Public Sub LaunchedByMainSidebar(ByVal _txtLbl As String, ByVal _showWake As Boolean)

        LabelConfirmAction.Text = _txtLbl
        LabelConfirmWakeUp.Visible = _showWake
        ' Date and time are formatted separately and joined with a space: day, abbreviated month
        ' name and year, then the 24-hour time.
        LabelTimeNow.Text = Date.Now.ToString("dd-MMM-yyyy") & " " & Date.Now.ToString("HH:mm:ss")
        ' Pending messages are processed so the new label values are handled before the form is
        ' shown.
        Application.DoEvents()
        Me.Show()

    End Sub

    Private Sub LabelCancelAct_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCancelAct.MouseEnter
        ' Hover highlighting: the label turns orange on enter and goes back to dark slate gray on
        ' leave.
        LabelCancelAct.BackColor = Color.DarkOrange
    End Sub

    Private Sub LabelCancelAct_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCancelAct.MouseLeave
        LabelCancelAct.BackColor = Color.DarkSlateGray
    End Sub


    Private Sub LabelDoIt_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDoIt.MouseEnter
        LabelDoIt.BackColor = Color.DarkOrange
    End Sub

    Private Sub LabelDoIt_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDoIt.MouseLeave
        LabelDoIt.BackColor = Color.DarkSlateGray
    End Sub


    Private Sub LabelConfirmWakeUp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelConfirmWakeUp.MouseEnter
        LabelConfirmWakeUp.ForeColor = Color.Orange
    End Sub

    Private Sub LabelConfirmWakeUp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelConfirmWakeUp.MouseLeave
        LabelConfirmWakeUp.ForeColor = Color.White
    End Sub


    Private Sub LabelCancelAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCancelAct.Click
       
        Me.Close()
        
    End Sub

    Private Sub LabelConfirmWakeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelConfirmWakeUp.Click

        ' The wake-up form is shown before this prompt closes.
        WakeUp.Show()
        Me.Close()

    End Sub

    Private Sub LabelDoIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDoIt.Click

        ' Text that matches no case does nothing and leaves the form open.
        Select Case LabelConfirmAction.Text

            Case "Confirm Shut down ?"
                Form1.ShutdownComputer()
                Me.Close()

            Case "Confirm Restart ?"
                Form1.RestartComputer()
                Me.Close()

            Case "Confirm Log off ?"
                Form1.LogoffComputer()
                Me.Close()

            Case "Confirm Hibernation ?"
                Form1.HibernateComputer()
                Me.Close()

            Case "Confirm Sleep ?"
                Form1.SleepComputer()
                Me.Close()

            Case "Stop Playing Sound ?"
                My.Computer.Audio.Stop()
                Me.Close()

        End Select

    End Sub

    ''' <summary>
    ''' Texts are restored on every close so the next launch starts from the same labels; visibility
    ''' of the wake-up label is set again by LaunchedByMainSidebar.
    ''' </summary>
    Private Sub Confirmation_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LabelConfirmAction.Text = ""
        LabelConfirmWakeUp.Text = "Set WakeUp Timer"
        LabelDoIt.Text = "Yes"
        LabelCancelAct.Text = "No"
    End Sub

End Class
End Namespace
