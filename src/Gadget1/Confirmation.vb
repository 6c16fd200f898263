' A confirmation dialog whose meaning comes from the captions of Button1 and Button2, which are
' set before it is shown. The accept handler compares those captions with fixed strings and calls
' the matching action on Form1 or Searcher. The decline handler either steps back from the wake-up
' timer prompt to the sleep prompt or closes the dialog. Every close resets the captions, hides
' two buttons and asks Form1 to recount the recycle bin.
Imports System.Runtime.InteropServices

Namespace Gadget1
Public Class Confirmation
    <DllImport("Shell32.dll", CharSet:=CharSet.Unicode)> _
Private Shared Function SHEmptyRecycleBin(ByVal hwnd As IntPtr, _
    ByVal pszRootPath As String, _
    ByVal dwFlags As RecycleFlags) As UInteger
    End Function

    Dim SH As New Shell32.Shell
    Dim RecycleBin As Shell32.Folder = SH.NameSpace(Shell32.ShellSpecialFolderConstants.ssfBITBUCKET)

    Private Sub Confirmation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Label1 shows only when both captions match the update notice exactly.
        If Button1.Text = "A new version of" AndAlso Button2.Text = "W8 Sidebar is ready !" Then
            Label1.Visible = True
        Else
            Label1.Visible = False
        End If

        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' The checks are independent and the captions must match exactly, leading spaces included.
    ''' Only the sleep, wake-up, deletion, sound and update branches close the dialog themselves.
    ''' </summary>
    Private Sub RoundButton3_Click(sender As System.Object, e As System.EventArgs) Handles RoundButton3.Click
        If Button2.Text = " Log off ?" Then
            Form1.LogoffComputer()
        End If

        If Button2.Text = " Shutdown ?" Then
            Form1.ShutdownComputer()
        End If

        If Button2.Text = " Restart ?" Then
            Form1.RestartComputer()
        End If

        If Button2.Text = " Sleep ?" Then
            Form1.SleepComputer()
            Me.Close()
        End If

        If Button2.Text = "WakeUp Timer ?" Then
            Form1.CloseConfShowWakeUp()
            Me.Close()
        End If

        If Button2.Text = " Hibernation ?" Then
            Form1.HibernateComputer()
        End If

        If Button2.Text = "Confirm Deletion ?" Then
            ' The dialog closes before the deletion runs, so the FormClosing reset and recount
            ' happen first.
            Me.Close()
            Searcher.DeletionConfirm()
        End If

        If Button2.Text = "Stop Playing Sound ?" Then
            My.Computer.Audio.[Stop]()
            Me.Close()
        End If

        If Button2.Text = "W8 Sidebar is ready !" Then
            Process.Start("https://updates.example/home/?ref=W8_Sidebar_Update")
            Me.Close()
        End If

        ' This branch tests Button1, not Button2 like the others.
        If Button1.Text = " Empty Recycle Bin ?" Then
            Form1.EmptyRCLBYN()
        End If



    End Sub

    Private Sub RoundButton4_Click(sender As System.Object, e As System.EventArgs) Handles RoundButton4.Click

        ' Declining the wake-up timer prompt returns to the sleep prompt instead of closing.
        If Button2.Text = "WakeUp Timer ?" Then
            Button1.Text = "Confirm"
            Button2.Text = " Sleep ?"

        Else

            Button1.Text = "Confirm"
            Me.Close()
        End If

    End Sub

    'EMPTY RECYCLE BIN
    Private Enum RecycleFlags As UInteger
        ''' <summary>
        ''' These are bit flags and can be combined with Or.
        ''' </summary>
        SHRB_NOCONFIRMATION = &H1
        SHRB_NOPROGRESSUI = &H2
        SHRB_NOSOUND = &H4
    End Enum


    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Open the Recycle bin
        Process.Start("explorer.exe", "/n, ::{645FF040-5081-101B-9F08-00AA002F954E}")
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close path, whichever button closed the dialog.
    ''' </summary>
    Private Sub Confirmation_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Button1.Text = "Confirm"
        Button4.Visible = False
        Button5.Visible = False
        Form1.RecountRecycleBin()
    End Sub

End Class
End Namespace
