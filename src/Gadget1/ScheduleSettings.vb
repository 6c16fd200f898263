' Lets the user set a scheduled reminder on a borderless-style form. WndProc swallows
' double-clicks on the non-client area and lets the client area drag the window. The load handler
' sets up the pickers and starts a clock label that Timer1 refreshes. The CheckBox1 and CheckBox2
' handlers make their choice exclusive: they clear the other top-row boxes and every box in Panel3
' and Panel4, then disable those panels. The CheckColor handlers recolor boxes whenever a state
' changes. The Shared fields belong to the class, so every open instance of the form sees the same
' values.
Namespace Gadget1
Partial Public Class ScheduleSettings
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents RichTextBoxTaskLab As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents LabelMinute As System.Windows.Forms.Label
    Friend WithEvents LabelHour As System.Windows.Forms.Label
    Friend WithEvents ComboBoxHour As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxMinute As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

    Public Shared SchedList As New ListBox
    ''' <summary>
    ''' Built once, when the class is first touched, from the user's Documents folder plus a fixed
    ''' subfolder.
    ''' </summary>
    Private Shared fol As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\W8 Sidebar\Reminder"
    Private Shared awr As New List(Of Integer)
    Private Shared NWLBL As New ListBox
    ''' <summary>
    ''' Line of the label box that holds the caret, as GetTCursY returns it.
    ''' </summary>
    Private RTBLineIdent As Integer

    Protected Overrides Sub WndProc(ByRef m As Message)
        ''Prevent maximizing with Doubleclick
        If m.Msg = &HA3 Then '' WM_NCLBUTTONDBLCLK
            ' Returning before MyBase.WndProc drops the message entirely, so the default maximize
            ' on double-click never runs.
            Return
        End If
        ' The base call must come first, because m.Result only holds the hit-test answer after
        ' default processing.
        MyBase.WndProc(m)
        Select Case m.Msg
            Case 132 '' WM_NCHITTEST
                ' 1 is HTCLIENT and 2 is HTCAPTION; border and caption results pass through
                ' unchanged, so edge resizing still works.
                If m.Result = New IntPtr(1) Then
                    'treat client area as caption so the window can be dragged
                    m.Result = New IntPtr(2)
                End If
        End Select
    End Sub

    Public Shared EditedTask As String = ""

    ''' <summary>
    ''' Handles both Load and Shown, so the whole body runs twice when the form opens; each step
    ''' gives the same result when repeated.
    ''' </summary>
    Private Sub ScheduleSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, Me.Shown
        ' When Scheduler.ovrwrite is 1, both time combos reset to their first entry and Label8 is
        ' shown on top.
        If Scheduler.ovrwrite = 1 Then
            RichTextBoxTaskLab.AppendText("")
            ComboBoxHour.SelectedIndex = 0
            ComboBoxMinute.SelectedIndex = 0
            Label8.Visible = True
            Label8.BringToFront()
        End If
        ' Setting MinDate to today keeps the date picker from offering past days.
        DateTimePicker3.MinDate = Date.Today
        DateTimePicker3.Format = DateTimePickerFormat.Custom
        DateTimePicker3.CustomFormat = "dd, MMMM, yyyy"
        Label10.Text = Date.Now.ToLongTimeString & "  -  " & Date.Now.ToLongDateString
        Label9.Visible = False
        DateTimePicker1.Focus()
        ' The two assignments cancel out, so the value ends where it started. Each one still
        ' changes Value, so ValueChanged is raised twice.
        DateTimePicker1.Value = DateTimePicker1.Value.AddHours(1)
        DateTimePicker1.Value = DateTimePicker1.Value.AddHours(-1)
        ' As in Remember, a failure to set the line spacing is ignored so the form still loads.
        Try
            RTBLabSettings.setLineFormat(RichTextBoxTaskLab, 3, 20)
        Catch ex As Exception
        End Try
        ' Once started, Timer1 rewrites Label10 on every tick, so the clock text stays current.
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label10.Text = Date.Now.ToLongTimeString & "  -  " & Date.Now.ToLongDateString
    End Sub

    ''' <summary>
    ''' Recolors every check box in Panel1, not just the sender. A box in the Indeterminate state
    ''' matches neither branch and keeps its color. The name test keeps CheckBoxRepeat out of the
    ''' recoloring.
    ''' </summary>
    Private Sub CheckColor1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged, CheckBox2.CheckStateChanged, CheckBox3.CheckStateChanged, CheckBox4.CheckStateChanged
        For Each ctl In Panel1.Controls
            If TypeOf ctl Is CheckBox And Not ctl.Name = "CheckBoxRepeat" Then
                If ctl.CheckState = Windows.Forms.CheckState.Checked Then
                    ctl.ForeColor = Color.DeepSkyBlue
                End If
                If ctl.CheckState = Windows.Forms.CheckState.Unchecked Then
                    ctl.ForeColor = Color.Orange
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same pattern as CheckColor1 but for Panel3, where unchecked boxes turn gray instead of
    ''' orange.
    ''' </summary>
    Private Sub CheckColor2(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckStateChanged, CheckBox6.CheckStateChanged, CheckBox7.CheckStateChanged, CheckBox8.CheckStateChanged, CheckBox9.CheckStateChanged, CheckBox10.CheckStateChanged, CheckBox11.CheckStateChanged
        For Each ctl In Panel3.Controls
            If TypeOf ctl Is CheckBox And Not ctl.Name = "CheckBoxRepeat" Then
                If ctl.CheckState = Windows.Forms.CheckState.Checked Then
                    ctl.ForeColor = Color.DeepSkyBlue
                End If
                If ctl.CheckState = Windows.Forms.CheckState.Unchecked Then
                    ctl.ForeColor = Color.Gray
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same pattern for the twelve boxes in Panel4.
    ''' </summary>
    Private Sub CheckColor3(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckStateChanged, CheckBox13.CheckStateChanged, CheckBox14.CheckStateChanged, CheckBox15.CheckStateChanged, CheckBox16.CheckStateChanged, CheckBox17.CheckStateChanged, CheckBox18.CheckStateChanged, CheckBox19.CheckStateChanged, CheckBox20.CheckStateChanged, CheckBox21.CheckStateChanged, CheckBox22.CheckStateChanged, CheckBox23.CheckStateChanged
        For Each ctl In Panel4.Controls
            If TypeOf ctl Is CheckBox And Not ctl.Name = "CheckBoxRepeat" Then
                If ctl.CheckState = Windows.Forms.CheckState.Checked Then
                    ctl.ForeColor = Color.DeepSkyBlue
                End If
                If ctl.CheckState = Windows.Forms.CheckState.Unchecked Then
                    ctl.ForeColor = Color.Gray
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Bound to Click, CheckedChanged and CheckStateChanged, so one click can run this up to three
    ''' times. Every step only sets fixed states, so repeats change nothing further.
    ''' </summary>
    Private Sub CheckBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.Click, CheckBox1.CheckedChanged, CheckBox1.CheckStateChanged
        If CheckBox1.CheckState = Windows.Forms.CheckState.Checked Then
            For Each ctl In Me.Panel3.Controls
                If TypeOf ctl Is CheckBox Then
                    ' Unchecking these boxes raises their CheckStateChanged events, so CheckColor2
                    ' and CheckColor3 recolor them gray.
                    ctl.CheckState = CheckState.Unchecked
                End If
            Next
            For Each ctl In Me.Panel4.Controls
                If TypeOf ctl Is CheckBox Then
                    ctl.CheckState = CheckState.Unchecked
                End If
            Next
            ' Setting a different value and then Now forces ValueChanged even when the picker
            ' already shows the current time.
            DateTimePicker1.Value = System.DateTime.Now.AddMinutes(1)
            DateTimePicker1.Value = System.DateTime.Now
            ' Clearing the sibling boxes raises their own handlers. Because they are now
            ' unchecked, their bodies skip the Checked branch and re-enter nothing.
            If CheckBox2.CheckState = Windows.Forms.CheckState.Checked Or CheckBox3.CheckState = Windows.Forms.CheckState.Checked Or CheckBox4.CheckState = Windows.Forms.CheckState.Checked Then
                CheckBox2.CheckState = Windows.Forms.CheckState.Unchecked
                CheckBox3.CheckState = Windows.Forms.CheckState.Unchecked
                CheckBox4.CheckState = Windows.Forms.CheckState.Unchecked
            End If
            ' Nothing in this code re-enables Panel3 and Panel4 once they are disabled.
            Panel3.Enabled = False
            Panel4.Enabled = False
            DateTimePicker2.Visible = False
            ' DateTimePicker3 replaces DateTimePicker2 so a date can be picked. Its MinDate from
            ' load still holds, and the pink background marks it.
            DateTimePicker3.Visible = True
            DateTimePicker3.BackColor = Color.Pink
            Label2.Visible = False
            Label5.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Mirrors CheckBox1_Click, but it also enables Button2 and hides both DateTimePicker2 and
    ''' DateTimePicker3 along with Label5.
    ''' </summary>
    Private Sub CheckBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged, CheckBox2.CheckStateChanged, CheckBox2.Click
        If CheckBox2.CheckState = Windows.Forms.CheckState.Checked Then
            For Each ctl In Me.Panel3.Controls
                If TypeOf ctl Is CheckBox Then
                    ctl.CheckState = CheckState.Unchecked
                End If
            Next
            For Each ctl In Me.Panel4.Controls
                If TypeOf ctl Is CheckBox Then
                    ctl.CheckState = CheckState.Unchecked
                End If
            Next
            ' Clears CheckBox1 as well, so checking this box undoes CheckBox1's choice; their
            ' colors update through CheckColor1.
            If CheckBox1.CheckState = Windows.Forms.CheckState.Checked Or CheckBox3.CheckState = Windows.Forms.CheckState.Checked Or CheckBox4.CheckState = Windows.Forms.CheckState.Checked Then
                CheckBox1.CheckState = Windows.Forms.CheckState.Unchecked
                CheckBox3.CheckState = Windows.Forms.CheckState.Unchecked
                CheckBox4.CheckState = Windows.Forms.CheckState.Unchecked
            End If
            Button2.Enabled = True
            Panel3.Enabled = False
            Panel4.Enabled = False
            DateTimePicker2.Visible = False
            DateTimePicker3.Visible = False
            Label2.Visible = False
            Label5.Visible = False
        End If
    End Sub
End Class
End Namespace
