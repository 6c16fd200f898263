' A reminder window that fades in when activated and fades out or hides when dismissed.
' ScheduleTimerRunning fills its labels, text box and shared fields before calling Show. The field
' ScheduleTimerRun builds a ScheduleTimerRunning, whose constructor runs one full countdown pass
' over the task grid.
Imports System.Media
Imports System.Windows.Forms
Imports System.Windows


Namespace W8_Sidebar
Public Class Remember

    ''' <summary>
    ''' Set to the column-6 text of the task row whose reminder is being shown.
    ''' </summary>
    Public Shared theTaskName As String
    ''' <summary>
    ''' Rebuilt on each reminder that has waiting messages: it keeps entries whose element 1 differs
    ''' from the due task's, with each element-7 value listed once. When it is empty,
    ''' ScheduleTimerRunning starts the task's files itself.
    ''' </summary>
    Friend Shared allPendingTasks As New List(Of String())

    Dim WithEvents ScheduleTimerRun As New ScheduleTimerRunning


    Private Sub Remember_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Dim mWindow As FormWindowState = Me.WindowState
        If mWindow = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
            ' Steps opacity through 0, 15, and so on up to 255, each divided by 255, so it ends
            ' fully opaque at 1.0. A maximized window is restored first.
            For cntr As Integer = 0 To 255 Step 15
                Me.Opacity = cntr / 255
            Next
        ElseIf mWindow = FormWindowState.Normal Then
            For cntr As Integer = 0 To 255 Step 15
                Me.Opacity = cntr / 255
            Next
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Counts down from 255 to 0, leaving the hidden form at opacity 0; the next activation
        ' fades it back in from 0.
        For trans As Integer = 255 To 0 Step -15
            Me.Opacity = trans / 255
        Next
        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        Me.Hide()
    End Sub

    Private Sub RichTextBox1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDoubleClick

    End Sub

    Private Sub LabelHrs_Click(sender As System.Object, e As System.EventArgs) Handles LabelHrs.Click, RichTextBox1.Click, LabelRepT.Click, LabelAnnounce.Click

    End Sub

    ''' <summary>
    ''' Changes only this form's controls, matching what EnOrDisButton shows for "00:00".
    ''' </summary>
    Private Sub ButtonCancelRepeat_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancelRepeat.Click
        LabelRepT.Text = "00 : 00"
        LabelRepT.Enabled = False
        LabelHrs.Enabled = False
        LabelAnnounce.Text = ScheduleTimerRunning.TrySetLabelAnounce("00:00")
        ButtonCancelRepeat.Enabled = False

    End Sub



    Private Sub ButtonMessages_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMessages.Click
        RunningTasksMessages.Show()
    End Sub
End Class
End Namespace
