Namespace W8_Sidebar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Remember
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents SoundPlayer1 As System.Media.SoundPlayer
    Friend WithEvents POpup As System.Windows.Forms.Timer
    Friend WithEvents LabelRepT As System.Windows.Forms.Label
    Friend WithEvents LabelHrs As System.Windows.Forms.Label
    Friend WithEvents LabelAnnounce As System.Windows.Forms.Label
    Friend WithEvents LabelPending As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ButtonCancelRepeat As System.Windows.Forms.Button
    Friend WithEvents ButtonMessages As System.Windows.Forms.Button
End Class
End Namespace
